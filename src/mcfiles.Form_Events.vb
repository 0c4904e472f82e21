Option Strict Off
Option Explicit On
Partial Public Class mcfiles
    Inherits System.Windows.Forms.Form

    Private Sub mcfiles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Lock_Controls()
        Clear_Controls()
        btnFilter.SelectedIndex = 0
        File_Data_Panel.Dock = DockStyle.Fill
    End Sub

    Private Sub mcfiles_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim rsp As MsgBoxResult
        If File_Data_Panel.Visible = True Then
            rsp = MessageBox.Show("Would you like to save changes to File Data?", "Save File Data", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Stop)
            If rsp = vbYes Then
                ' idxFile_Data must be a valid index into strFile_Data, or this write fails.
                strFile_Data(idxFile_Data) = txtFile_Data.Text
                File_Data_Panel.Visible = False
                ' Clear raises TextChanged, which already sets the counter to "Remaining
                ' Characters: 25000".
                txtFile_Data.Clear()
                btnOptions.Visible = True
                btnFile_Data_Options.Visible = False
                btnRemaining_Characters.Visible = False
                btnRemaining_Characters.Text = "Remaining Characters: 25000"
                ' The size limit is set back to 800 by 600 after the data panel filled the form.
                Me.MaximumSize = New System.Drawing.Size(800, 600)
            ElseIf rsp = vbNo Then
                File_Data_Panel.Visible = False
                ' The Clear raises TextChanged and sets the counter with a number. The next
                ' assignment replaces it with the caption without one.
                txtFile_Data.Clear()
                btnOptions.Visible = True
                btnFile_Data_Options.Visible = False
                btnRemaining_Characters.Visible = False
                btnRemaining_Characters.Text = "Remaining Characters"
            Else
                e.Cancel = True
            End If
            ' This overrides both answers, so closing from the data panel never closes the form.
            ' Yes saves and No discards, and the user must close again to save or discard the
            ' active files.
            e.Cancel = True
            Exit Sub
        Else
            If btnSave_Entries.Enabled = True Then
                rsp = MessageBox.Show("Would you like to save changes to Active Files?", "Save Active Files", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Stop)
                If rsp = vbYes Then
                    ' If validation fails, the close is cancelled so the entries are not lost.
                    If Validation() Then
                        ' Only rows with a file name are saved, in row order 1 to 8.
                        If Not txtFileName1.Text = "" Then Add_Preset_File(1)
                        If Not txtFileName2.Text = "" Then Add_Preset_File(2)
                        If Not txtFileName3.Text = "" Then Add_Preset_File(3)
                        If Not txtFileName4.Text = "" Then Add_Preset_File(4)
                        If Not txtFileName5.Text = "" Then Add_Preset_File(5)
                        If Not txtFileName6.Text = "" Then Add_Preset_File(6)
                        If Not txtFileName7.Text = "" Then Add_Preset_File(7)
                        If Not txtFileName8.Text = "" Then Add_Preset_File(8)
                    Else : e.Cancel = True
                    End If
                ElseIf rsp = vbCancel Then
                    e.Cancel = True
                End If
            End If
        End If

        ' The pool is written to the database only when the close goes ahead.
        If Not e.Cancel = True Then
            GDM.Write_DB.db_Data_MCFiles()
        End If
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim strBuffer As String

        ' These two codes toggle the find and replace panel. Comparing a string with Keys compiles
        ' only because Option Strict is Off.
        If keyData = "131154" Or keyData = "131144" Then

            If pnlReplace.Visible = True Then
                pnlReplace.Visible = False
                txtReplace.Clear()
                txtWith.Clear()
                btnFile_Data_Options.Enabled = True
                txtFile_Data.Enabled = True
            Else
                pnlReplace.BringToFront()
                pnlReplace.Visible = True
                btnFile_Data_Options.Enabled = False
                txtFile_Data.Enabled = False
            End If
            Return True

        Else
            If keyData = Keys.F1 Then
                strBuffer = Generate_RndNum(1)
            ElseIf keyData = Keys.F2 Then
                strBuffer = Generate_RndNum(2)
            ElseIf keyData = Keys.F3 Then
                strBuffer = Generate_RndNum(3)
            ElseIf keyData = Keys.F4 Then
                strBuffer = Generate_RndNum(4)
            ElseIf keyData = Keys.F5 Then
                strBuffer = Generate_RndNum(5)
            ElseIf keyData = Keys.F6 Then
                strBuffer = Generate_RndNum(6)
            ElseIf keyData = Keys.F7 Then
                strBuffer = Generate_RndNum(7)
            ElseIf keyData = Keys.F8 Then
                strBuffer = Generate_RndNum(8)
            ElseIf keyData = Keys.F9 Then
                strBuffer = Generate_RndNum(9)
            End If

            ' A key other than F1 to F9 leaves strBuffer as Nothing, which VB treats as equal to
            ' "", so the function returns False here.
            If strBuffer = "" Then Exit Function

            Try
                If txtFile_Data.Visible = True Then
                    ' Assigning SelectedText replaces the current selection, or inserts at the
                    ' caret when nothing is selected.
                    txtFile_Data.SelectedText = strBuffer
                    Exit Function
                End If

                ' Only values 1 to 8 write a size box; any other value drops the number.
                If intSize_IN_Focused = 1 Then
                    txtSize1.Text = strBuffer
                ElseIf intSize_IN_Focused = 2 Then
                    txtSize2.Text = strBuffer
                ElseIf intSize_IN_Focused = 3 Then
                    txtSize3.Text = strBuffer
                ElseIf intSize_IN_Focused = 4 Then
                    txtSize4.Text = strBuffer
                ElseIf intSize_IN_Focused = 5 Then
                    txtSize5.Text = strBuffer
                ElseIf intSize_IN_Focused = 6 Then
                    txtSize6.Text = strBuffer
                ElseIf intSize_IN_Focused = 7 Then
                    txtSize7.Text = strBuffer
                ElseIf intSize_IN_Focused = 8 Then
                    txtSize8.Text = strBuffer
                End If
            Catch
            End Try

        End If
    End Function

    Private Sub btnSave_File_Data_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave_File_Data.Click
        strFile_Data(idxFile_Data) = txtFile_Data.Text
        File_Data_Panel.Visible = False
        txtFile_Data.Clear()
        btnOptions.Visible = True
        btnFile_Data_Options.Visible = False
        btnRemaining_Characters.Visible = False
        ' The box was just cleared, so Len is 0 and this always reads "Remaining Characters:
        ' 25000".
        btnRemaining_Characters.Text = "Remaining Characters: " & (25000 - Len(txtFile_Data.Text))
        Me.MaximumSize = New System.Drawing.Size(800, 600)
    End Sub

    Private Sub btnCancel_Add_File_Data_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel_Add_File_Data.Click
        File_Data_Panel.Visible = False
        txtFile_Data.Clear()
        btnOptions.Visible = True
        btnFile_Data_Options.Visible = False
        btnRemaining_Characters.Visible = False
        btnRemaining_Characters.Text = "Remaining Characters"
    End Sub

    Private Sub btnSort_Filedata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSort_Filedata.Click
        ' The array holds 10001 lines. If Parse_to_Array returns False, the error prompt is shown
        ' and the text is left unchanged.
        Dim strFileData_Array(10000) As String
        Dim strBuffer As String = GDM.Multiline_Converter.Converter(txtFile_Data.Text, True, False)
        Dim intCount As Integer
        Dim strData As String

        If Tools.Tools.Parse_to_Array(strBuffer, strFileData_Array, "\n") = True Then
            Tools.Tools.Sort_Strings(strFileData_Array, False)
            txtFile_Data.Clear()

            ' Empty slots are skipped, so blank input lines are dropped. Each kept line ends with
            ' vbNewLine.
            For intCount = 0 To strFileData_Array.GetLength(0) - 1
                If Len(strFileData_Array(intCount)) > 0 Then
                    strData = strData & strFileData_Array(intCount) & vbNewLine
                End If
            Next

            txtFile_Data.Text = strData
        Else
            GDM.Message_Prompt("An Unknown Error has occured.  You may have to many records to be sorted", False, 1, False, True)
        End If
    End Sub

    Private Sub btnSort_and_Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSort_and_Remove.Click
        Dim strFileData_Array(10000) As String
        Dim strBuffer As String = GDM.Multiline_Converter.Converter(txtFile_Data.Text, True, False)
        Dim intCount As Integer
        Dim strData As String

        If Tools.Tools.Parse_to_Array(strBuffer, strFileData_Array, "\n") = True Then
            ' The only difference from the plain sort is the True flag passed to Sort_Strings.
            Tools.Tools.Sort_Strings(strFileData_Array, True)
            txtFile_Data.Clear()

            For intCount = 0 To strFileData_Array.GetLength(0) - 1
                If Len(strFileData_Array(intCount)) > 0 Then
                    strData = strData & strFileData_Array(intCount) & vbNewLine
                End If
            Next

            txtFile_Data.Text = strData
        Else
            GDM.Message_Prompt("An Unknown Error has occured.  You may have to many records to be sorted", False, 1, False, True)
        End If
    End Sub

    Private Sub btnFormat_Data_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFormat_Data.Click
        Dim strBuffer As String = GDM.Multiline_Converter.Converter(txtFile_Data.Text, True, True)
        Dim strFileData_Array(10000) As String
        Dim intBounds(100) As Short
        Dim intCount As Short
        Dim intCount2 As Integer
        Dim strData As String
        Dim strTag() As String
        Dim strData_Tagged() As String

        If Tools.Tools.Parse_to_Array(strBuffer, strFileData_Array, "\n") = True Then

            For intCount2 = 0 To strFileData_Array.GetLength(0) - 1
                If Not strFileData_Array(intCount2) = "" Then
                    ReDim strTag(100)
                    If Tools.Tools.Parse_to_Array(strFileData_Array(intCount2), strTag, " ") = True Then

                        ' First pass: record the widest token seen in each column across all
                        ' lines, for up to 101 columns (indexes 0 to 100).
                        For intCount = 0 To intBounds.GetLength(0) - 1
                            If Not strTag(intCount) = "" Then
                                If Len(strTag(intCount)) > intBounds(intCount) Then intBounds(intCount) = Len(strTag(intCount))
                            End If
                        Next

                    End If
                End If
            Next

            For intCount2 = 0 To strFileData_Array.GetLength(0) - 1
                If Not strFileData_Array(intCount2) = "" Then
                    ' Each line starts with a literal "\n" marker, which the converter call below
                    ' turns back into line breaks.
                    strData &= "\n"
                    ReDim strData_Tagged(100)
                    If Tools.Tools.Parse_to_Array(strFileData_Array(intCount2), strData_Tagged, " ") = True Then

                        ' Second pass: pad each token to its column's width plus two. If the
                        ' widest entry in a column is "abcd", every token in it is padded to 6.
                        For intCount = 0 To intBounds.GetLength(0) - 1
                            If Not strData_Tagged(intCount) = "" Then
                                strData &= GDM.Inflate.Inflate(strData_Tagged(intCount), intBounds(intCount) + 2, False, " "c)
                            End If
                        Next

                    End If
                End If
            Next

            txtFile_Data.Text = GDM.Multiline_Converter.Converter(strData, False, True)

            If MessageBox.Show("Would you like to keep your data formatted like this?", "Keep Formatted Data", _
                                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = _
                                DialogResult.No Then
                ' Declining restores the text from the buffer taken before formatting, not from
                ' the formatted text.
                txtFile_Data.Text = GDM.Multiline_Converter.Converter(strBuffer, False, False)
            End If

        End If
    End Sub

    Private Sub btnWordwrap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordwrap.Click
        If txtFile_Data.WordWrap = True Then
            txtFile_Data.WordWrap = False
            btnWordwrap.Text = "Wordwrap Disabled"
        Else
            txtFile_Data.WordWrap = True
            btnWordwrap.Text = "Wordwrap Enabled"
        End If
    End Sub

    Private Sub txtFile_Data_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFile_Data.TextChanged
        ' The counter is 25000 minus the current length. For example, 24000 characters shows 1000.
        btnRemaining_Characters.Text = "Remaining Characters: " & (25000 - Len(txtFile_Data.Text))
    End Sub

    Private Sub btnFilter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.SelectedIndexChanged
        Download_File_Pool()
        ' The filter list hides itself once a choice has reloaded the pool. Clicking the pool
        ' label shows it again.
        btnFilter.Visible = False
    End Sub

    Private Sub lstPool_Files_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstPool_Files.SelectedIndexChanged
        If lstPool_Files.SelectedIndex = -1 Then
            btnEdit_File.Enabled = False
            btnEdit_Pool_File.Enabled = False
            btnDelete.Enabled = False
        Else
            btnEdit_File.Enabled = True
            btnEdit_Pool_File.Enabled = True
            btnDelete.Enabled = True
        End If
    End Sub

    Private Sub lblPool_Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPool_Label.Click
        If btnFilter.Visible = True Then
            btnFilter.Visible = False
        Else
            btnFilter.Visible = True
        End If
    End Sub

    Private Sub btnReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplace.Click
        ' An empty search text is skipped because String.Replace throws on an empty old value. An
        ' empty txtWith deletes every match.
        If Not txtFile_Data.Text = "" AndAlso Not txtReplace.Text = "" Then
            txtFile_Data.Text = txtFile_Data.Text.Replace(txtReplace.Text, txtWith.Text)
            MessageBox.Show("Replacements if any have been made.")
        End If
        pnlReplace.Visible = False
        txtReplace.Clear()
        txtWith.Clear()
        btnFile_Data_Options.Enabled = True
        txtFile_Data.Enabled = True
    End Sub

    Private Sub btnNew_Entries_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew_Entries.Click
        ' Unlock_Controls is called for every index from 0 to 8.
        Unlock_Controls(0)
        Unlock_Controls(1)
        Unlock_Controls(2)
        Unlock_Controls(3)
        Unlock_Controls(4)
        Unlock_Controls(5)
        Unlock_Controls(6)
        Unlock_Controls(7)
        Unlock_Controls(8)
        Clear_Controls()
        blnEdit_Mode = False
        btnCancel_Edit.Text = "Cancel New Files"
    End Sub

    Private Sub btnSave_Entries_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave_Entries.Click
        If Validation() Then
            ' Validation covers all rows before any is saved, so a bad row blocks the whole save.
            If Not txtFileName1.Text = "" Then Add_Preset_File(1)
            If Not txtFileName2.Text = "" Then Add_Preset_File(2)
            If Not txtFileName3.Text = "" Then Add_Preset_File(3)
            If Not txtFileName4.Text = "" Then Add_Preset_File(4)
            If Not txtFileName5.Text = "" Then Add_Preset_File(5)
            If Not txtFileName6.Text = "" Then Add_Preset_File(6)
            If Not txtFileName7.Text = "" Then Add_Preset_File(7)
            If Not txtFileName8.Text = "" Then Add_Preset_File(8)
            ' The order matters: save, then lock and clear the rows, then reload the pool so the
            ' list shows the new entries.
            Lock_Controls()
            Clear_Controls()
            Download_File_Pool()
            blnEdit_Mode = False
        End If
    End Sub

    Private Sub btnClear_Entries_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear_Entries.Click
        Clear_Controls()
    End Sub

    Private Sub btnEdit_Files_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit_File.Click
        ' The button caption doubles as the edit state ("Edit" means not editing), so changing the
        ' caption text breaks this check.
        If btnEdit_File.Text = "Edit" Then
            If lstPool_Files.SelectedIndex < 0 Then Exit Sub
            blnEdit_Mode = True
            Prepare_Selected_File()
            btnEdit_File.Text = "Save"
        Else
            If Validation() Then
                If Not txtFileName1.Text = "" Then Add_Preset_File(1)
                If Not txtFileName2.Text = "" Then Add_Preset_File(2)
                If Not txtFileName3.Text = "" Then Add_Preset_File(3)
                If Not txtFileName4.Text = "" Then Add_Preset_File(4)
                If Not txtFileName5.Text = "" Then Add_Preset_File(5)
                If Not txtFileName6.Text = "" Then Add_Preset_File(6)
                If Not txtFileName7.Text = "" Then Add_Preset_File(7)
                If Not txtFileName8.Text = "" Then Add_Preset_File(8)
                Lock_Controls()
                Clear_Controls()
                Download_File_Pool()
                blnEdit_Mode = False
                btnEdit_File.Text = "Edit"
            End If
        End If

    End Sub

    Private Sub btnEdit_Pool_File_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit_Pool_File.Click
        ' This reads btnEdit_File's caption, not its own, so the menu item and the button share
        ' one edit state.
        If btnEdit_File.Text = "Edit" Then
            If lstPool_Files.SelectedIndex < 0 Then Exit Sub
            blnEdit_Mode = True
            Prepare_Selected_File()
            btnEdit_File.Text = "Save"
        Else
            If Validation() Then
                If Not txtFileName1.Text = "" Then Add_Preset_File(1)
                If Not txtFileName2.Text = "" Then Add_Preset_File(2)
                If Not txtFileName3.Text = "" Then Add_Preset_File(3)
                If Not txtFileName4.Text = "" Then Add_Preset_File(4)
                If Not txtFileName5.Text = "" Then Add_Preset_File(5)
                If Not txtFileName6.Text = "" Then Add_Preset_File(6)
                If Not txtFileName7.Text = "" Then Add_Preset_File(7)
                If Not txtFileName8.Text = "" Then Add_Preset_File(8)
                Lock_Controls()
                Clear_Controls()
                Download_File_Pool()
                blnEdit_Mode = False
                btnEdit_File.Text = "Edit"
            End If
        End If
    End Sub

    Private Sub btnCancel_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel_Edit.Click
        Lock_Controls()
        Clear_Controls()
        blnEdit_Mode = False
    End Sub

    Private Sub btnRefreshPool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshPool.Click, btnRefresh_Pool.Click
        Download_File_Pool()
        ' Clearing the selection raises SelectedIndexChanged, which disables Edit and Delete.
        lstPool_Files.SelectedIndex = -1
        blnEdit_Mode = False
    End Sub

End Class
