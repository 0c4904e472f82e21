' The MC-file editor (mcfiles), jobs 17-23: the pool list and its filter, new entries, edits,
' deletes, the file-data editor, importing external files and the OS folder buttons.
Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions

Public Class MCFilesTests

    <Fact>
    Public Sub New_entries_saved_and_written_on_close_come_back_in_the_pool_with_their_fields()
        Fresh_Data()
        Using ans As New Answers()
            Using frm As mcfiles = Open_Pool("acme")
                frm.btnNew_Entries.PerformClick()
                frm.txtDIR1.Text = "c:\docs\"
                Fill_Row(frm, 1, "notes", ".txt", "12", "Steal")
                ' Each click advances the counter by one, so two clicks leave row 1 encrypted at
                ' 2.
                frm.btnEncrypted1.PerformClick() : frm.btnEncrypted1.PerformClick()
                frm.btnCompressed1.PerformClick()
                ' Opens the file-data editor for row 1; its text is stored with that row when
                ' btnSave_File_Data is pressed.
                frm.btnAddinfo1.PerformClick()
                frm.txtFile_Data.Text = "line1" & vbCrLf & "line2"
                frm.btnSave_File_Data.PerformClick()
                Fill_Row(frm, 2, "tool", ".exe", "3", "Destroy")
                ' Row 2 has no directory typed, and its path at 128 shows that it falls back to
                ' c:\.
                frm.btnSave_Entries.PerformClick()
                Assert.Equal(2, frm.lstPool_Files.Items.Count)
                frm.Close()
            End Using
            ' The pool is read back from its file after the form has closed, which proves that
            ' closing wrote it.
            Reread_Pool()
            Using frm As mcfiles = Open_Pool("acme")
                ' Single throws if no row, or more than one row, carries that path.
                Dim strRow As String = Row_Of(frm, "c:\docs\notes.txt")
                ' The columns of lblPool_Label: path, size, E, C, D, pool type, then the index.
                Assert.Equal({"c:\docs\notes.txt", "12kb", "2", "1", "1", "Steal"},
                             {strRow.Substring(0, 49).Trim, strRow.Substring(49, 11).Trim, strRow.Substring(60, 3).Trim,
                              strRow.Substring(63, 3).Trim, strRow.Substring(66, 5).Trim, strRow.Substring(71, 15).Trim})
                With Data_MCFiles(Index_Of(strRow))
                    ' The relation is the pool type's initial in lower case, then '*', then the
                    ' company tag: Steal with acme gives s*acme.
                    Assert.Equal("s*acme", .strProgram_Relations)
                    ' The stored data is [TAG], five digits, then the text with each CRLF written
                    ' as the two characters \n.
                    Assert.Matches("^\[TAG\]\d{5}line1\\nline2$", .strFile_Data)
                End With
                Assert.StartsWith("c:\tool.exe", Row_Of(frm, "c:\tool.exe"))
            End Using
            ' Neither saving, closing nor reopening raised any message.
            Assert.Empty(ans.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub Pool_lists_only_the_company_files_kept_by_the_filter_and_refreshes()
        Fresh_Data()
        Put("a", "d*acme", "")
        Put("b", "s*acme", "")
        ' A record of another company (d*misc) must not be listed.
        Put("c", "d*misc", "")
        ' A relation with 'x' in place of '*' is not matched to acme either.
        Put("d", "dxacme", "")
        Using ans As New Answers(), frm As mcfiles = Open_Pool("acme")
            Assert.Equal({"c:\a.txt", "c:\b.txt"}, Paths(frm))

            ' Destroy keeps only the d* records.
            frm.btnFilter.SelectedItem = "Destroy"
            ' The filter box has MaxLength 4: the chosen type must still be read whole.
            Assert.Equal("Destroy", frm.btnFilter.Text)
            Assert.Equal({"c:\a.txt"}, Paths(frm))
            ' The filter box hides once a type is chosen, and a click on the pool label brings it
            ' back.
            Assert.False(frm.btnFilter.Visible)
            Click(frm.lblPool_Label)
            Assert.True(frm.btnFilter.Visible)
            frm.btnFilter.SelectedItem = "All"
            Assert.Equal({"c:\a.txt", "c:\b.txt"}, Paths(frm))

            ' A record added while the form is open shows up only after the refresh.
            Put("e", "m*acme", "")
            frm.btnRefresh_Pool.PerformClick()
            Assert.Equal({"c:\a.txt", "c:\b.txt", "c:\e.txt"}, Paths(frm))
        End Using
    End Sub

    <Fact>
    Public Sub Edited_entries_go_back_over_their_own_records_and_keep_their_tags()
        Fresh_Data()
        Put("a", "d*acme", "[TAG]11111old")
        Put("b", "d*acme", "[TAG]22222")
        Using ans As New Answers(), frm As mcfiles = Open_Pool("acme")
            ' Both rows are selected so that one edit loads them into rows 1 and 2.
            frm.lstPool_Files.SetSelected(0, True)
            frm.lstPool_Files.SetSelected(1, True)
            frm.btnEdit_Pool_File.PerformClick()
            Assert.Equal({"a", "b", "Save"}, {frm.txtFileName1.Text, frm.txtFileName2.Text, frm.btnEdit_File.Text})
            frm.txtSize1.Text = "40"
            frm.lstPool2.SelectedItem = "Modify"
            ' The second click on the same button, now labelled Save, writes the rows back.
            frm.btnEdit_File.PerformClick()

            Assert.Equal("Edit", frm.btnEdit_File.Text)
            ' Record 0 keeps its file data and takes the new size of 40.
            Assert.Equal({"[TAG]11111old", "40"}, {Data_MCFiles(0).strFile_Data, CStr(Data_MCFiles(0).intFile_Size)})
            ' Record 1 keeps its tag, and its relation changes from d* to m* because Modify was
            ' chosen.
            Assert.Equal({"[TAG]22222", "m*acme"}, {Data_MCFiles(1).strFile_Data, Data_MCFiles(1).strProgram_Relations})
            ' No third record appears, so the edits went over slots 0 and 1 rather than into new
            ' ones.
            Assert.False(Data_MCFiles(2).blnActive_Record)
            Assert.Empty(ans.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub Deleted_entry_leaves_the_pool_and_the_missions_and_both_files_are_written()
        Fresh_Data()
        Put("a", "d*acme", "[TAG]11111")
        Put("b", "d*acme", "[TAG]22222")
        Nav.db_Data_Missions("null")
        With Data_Missions(idxData_Missions)
            .blnActive_Record = True
            .strMission_Title = "Heist"
            ' The mission refers to both files by tag, so deleting one must also remove that file
            ' from the mission.
            .MCFiles.Tag1 = "11111"
            .MCFiles.Tag2 = "22222"
        End With
        Write_DB.db_Data_Missions()

        Using ans As New Answers()
            Using frm As mcfiles = Open_Pool("acme")
                frm.lstPool_Files.SetSelected(0, True)
                ' The No answer cancels the first delete and leaves both rows.
                ans.Answer = DialogResult.No
                frm.btnDelete.PerformClick()
                Assert.Equal(2, frm.lstPool_Files.Items.Count)
                ans.Answer = DialogResult.Yes
                frm.btnDelete.PerformClick()
                Assert.Equal({"c:\b.txt"}, Paths(frm))
                frm.Close()
            End Using
            ' One message was counted for each of the two delete presses.
            Assert.Equal(2, ans.Messages.Count)
        End Using

        ' The missions are read back from their file to show that the delete rewrote it.
        Array.Clear(Data_Missions, 0, Data_Missions.Length)
        Assert.True(Read_DB.db_Data_Missions())
        ' The deleted tag is gone from slot 1 and the remaining tag has moved up into it.
        Assert.Equal("22222", Data_Missions(0).MCFiles.Tag1)
        ' Tag2 may be Nothing, and in VB the = operator treats Nothing as equal to "".
        Assert.True(Data_Missions(0).MCFiles.Tag2 = "")
        Reread_Pool()
        Assert.False(Search.db_Data_MCFiles_Tags("11111"))
        Assert.True(Search.db_Data_MCFiles_Tags("22222"))
    End Sub

    <Fact>
    Public Sub Validation_refuses_bad_rows_with_one_message_and_saves_nothing()
        Fresh_Data()
        Using ans As New Answers(), frm As mcfiles = Open_Pool("acme")
            frm.btnNew_Entries.PerformClick()
            ' Row 1 lacks a type, row 2 has a size that is not a number and no pool type, and row
            ' 3's directory is x:\.
            Fill_Row(frm, 1, "notes", "", "1", "Steal")
            Fill_Row(frm, 2, "tool", ".exe", "big", "")
            frm.txtDIR3.Text = "x:\"
            Fill_Row(frm, 3, "log", ".txt", "1", "Modify")
            frm.btnSave_Entries.PerformClick()

            ' Every row error arrives in a single message, and each is prefixed with its row
            ' number.
            Dim strMsg As String = Assert.Single(ans.Messages)
            Assert.Contains("Row 1: Enter a file type", strMsg)
            Assert.Contains("Row 2: The file size", strMsg)
            Assert.Contains("Row 2: Select a Pool Type", strMsg)
            Assert.Contains("Row 3: The directory", strMsg)
            ' The pool still has no first record, so nothing was saved.
            Assert.False(Nav.db_Data_MCFiles("first"))
            Assert.True(frm.btnSave_Entries.Enabled)

            frm.txtType1.Text = ".txt"
            frm.txtSize2.Text = "5"
            frm.lstPool2.SelectedItem = "Destroy"
            ' A folder placeholder such as (system)\ is accepted where x:\ was refused.
            frm.txtDIR3.Text = "(system)\"
            ' With no company tag the rows are valid but still refused, with a second message.
            frm.strCompany_Preset_Tag = ""
            frm.btnSave_Entries.PerformClick()
            Assert.Contains("No company", ans.Messages(1))
            Assert.False(Nav.db_Data_MCFiles("first"))

            frm.strCompany_Preset_Tag = "acme"
            frm.btnSave_Entries.PerformClick()
            ' The paths are sorted because the test does not fix the order the rows go in.
            Assert.Equal({"(system)\log.txt", "c:\notes.txt", "c:\tool.exe"}, Paths(frm).OrderBy(Function(s) s).ToArray())
            ' The successful save adds no third message.
            Assert.Equal(2, ans.Messages.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Closing_with_unsaved_entries_asks_stays_open_on_bad_rows_and_saves_on_Yes()
        Fresh_Data()
        Using ans As New Answers(), frm As mcfiles = Open_Pool("acme")
            frm.btnNew_Entries.PerformClick()
            Fill_Row(frm, 1, "notes", ".txt", "x", "Steal")
            ans.Answer = DialogResult.Yes
            ' Closing with unsaved rows asks first; Yes tries to save, and the bad size keeps the
            ' form open with the row error as the second message.
            frm.Close()
            Assert.True(frm.Visible)
            Assert.Contains("Row 1: The file size", ans.Messages(1))

            frm.txtSize1.Text = "7"
            ' Once the size is valid, the same Yes saves the row and the form closes.
            frm.Close()
            Assert.False(frm.Visible)
        End Using
        Reread_Pool()
        Assert.Equal("notes", Data_MCFiles(0).strFile_Name)
        Assert.Equal(7, Data_MCFiles(0).intFile_Size)
    End Sub

    <Fact>
    Public Sub Encrypted_buttons_of_every_row_cycle_0_to_5()
        Fresh_Data()
        Using ans As New Answers(), frm As mcfiles = Open_Pool("acme")
            frm.btnNew_Entries.PerformClick()
            ' The button of every row, from 1 to 8, starts at 0 and shows 1 after one click.
            For intRow As Integer = 1 To 8
                Dim btn As Button = Ctl(Of Button)(frm, "btnEncrypted" & intRow)
                btn.PerformClick()
                Assert.Equal("1", btn.Text)
            Next
            ' Four more clicks take row 3 from 1 to 5.
            For intClick As Integer = 2 To 5
                frm.btnEncrypted3.PerformClick()
            Next
            Assert.Equal("5", frm.btnEncrypted3.Text)
            ' One click past 5 wraps back to 0.
            frm.btnEncrypted3.PerformClick()
            Assert.Equal("0", frm.btnEncrypted3.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OS_folder_buttons_swap_the_placeholder_also_after_system()
        Fresh_Data()
        Using ans As New Answers(), frm As mcfiles = Open_Pool("acme")
            frm.btnNew_Entries.PerformClick()
            frm.txtDIR1.Text = "c:\docs\"
            frm.txtDIR2.Text = "(documents)\"
            Dim Choose = Sub(btn As Button, strDIR1 As String, strDIR2 As String)
                             ' The OS buttons show only after a click on the directory label, and
                             ' they hide again after one is used.
                             Click(frm.lblDIR)
                             Assert.True(btn.Visible)
                             btn.PerformClick()
                             Assert.Equal({strDIR1, strDIR2}, {frm.txtDIR1.Text, frm.txtDIR2.Text})
                             Assert.False(btn.Visible)
                         End Sub
            ' Only the leading part is replaced: c:\docs\ becomes (system)\docs\, and (documents)\
            ' becomes (system)\.
            Choose(frm.btnOS_Systems, "(system)\docs\", "(system)\")
            Choose(frm.btnOS_Programs, "(programs)\docs\", "(programs)\")
            Choose(frm.btnOS_Documents, "(documents)\docs\", "(documents)\")
            ' Going back to system from documents shows that a placeholder is swapped as well as a
            ' drive.
            Choose(frm.btnOS_Systems, "(system)\docs\", "(system)\")
            ' Default puts c:\ back in place of the placeholder.
            Choose(frm.btnOS_Default, "c:\docs\", "c:\")
        End Using
    End Sub

    <Fact>
    Public Sub File_data_editor_sorts_removes_duplicates_and_formats()
        Fresh_Data()
        Using ans As New Answers(), frm As mcfiles = Open_Pool("acme")
            frm.btnNew_Entries.PerformClick()
            frm.btnAddinfo2.PerformClick()
            Assert.True(frm.File_Data_Panel.Visible)
            frm.txtFile_Data.Text = "b" & vbCrLf & "a" & vbCrLf & "b"
            ' Sort orders the lines, keeps duplicates and ends each line with CRLF.
            frm.btnSort_Filedata.PerformClick()
            Assert.Equal("a" & vbCrLf & "b" & vbCrLf & "b" & vbCrLf, frm.txtFile_Data.Text)
            ' This sort also drops the repeated b.
            frm.btnSort_and_Remove.PerformClick()
            Assert.Equal("a" & vbCrLf & "b" & vbCrLf, frm.txtFile_Data.Text)

            ' Each column is padded to its widest word plus two; No puts the text back.
            frm.txtFile_Data.Text = "ab c" & vbCrLf & "d eee"
            ans.Answer = DialogResult.No
            frm.btnFormat_Data.PerformClick()
            Assert.Equal("ab c" & vbCrLf & "d eee", frm.txtFile_Data.Text)
            ans.Answer = DialogResult.Yes
            frm.btnFormat_Data.PerformClick()
            ' Widest words are ab or d (2) and c or eee (3), so the columns are padded to 4 and 5:
            ' "ab  c    " and "d   eee  ", with a CRLF in front of the text.
            Assert.Equal(vbCrLf & "ab  c    " & vbCrLf & "d   eee  ", frm.txtFile_Data.Text)
            ' Only the two format prompts were shown.
            Assert.Equal(2, ans.Messages.Count)
        End Using
    End Sub

    <Fact>
    Public Sub File_data_editor_replaces_inserts_random_numbers_and_cancel_keeps_nothing()
        Fresh_Data()
        Using ans As New Answers(), frm As mcfiles = Open_Pool("acme")
            frm.btnNew_Entries.PerformClick()
            ' F1..F9 outside the editor fill the size box that has the focus.
            frm.txtSize3.Focus()
            ' Outside the editor, F3 gives a number with three digits, 100 to 999.
            Press(frm, Keys.F3)
            Assert.Matches("^[1-9]\d\d$", frm.txtSize3.Text)

            frm.btnAddinfo1.PerformClick()
            frm.txtFile_Data.Text = "cat hat"
            ' Ctrl+R shows the replace panel and locks the text box until the replace is done.
            Press(frm, Keys.Control Or Keys.R)
            Assert.True(frm.pnlReplace.Visible And Not frm.txtFile_Data.Enabled)
            frm.txtReplace.Text = "at"
            frm.txtWith.Text = "og"
            ' Every occurrence is replaced, so cat hat becomes cog hog, and the panel closes
            ' again.
            frm.btnReplace.PerformClick()
            Assert.Equal("cog hog", frm.txtFile_Data.Text)
            Assert.True(Not frm.pnlReplace.Visible And frm.txtFile_Data.Enabled)
            ' A real Ctrl+H opens the panel without reaching the text box, where it is Backspace.
            frm.txtFile_Data.Focus()
            frm.txtFile_Data.SelectionStart = frm.txtFile_Data.TextLength
            ' The text is unchanged, so the Backspace meaning of Ctrl+H never reached the text
            ' box.
            Type_Keys(frm.txtFile_Data, "^h")
            Assert.True(frm.pnlReplace.Visible)
            Assert.Equal("cog hog", frm.txtFile_Data.Text)
            ' A second Ctrl+H closes the panel again.
            Type_Keys(frm, "^h")
            Assert.False(frm.pnlReplace.Visible)

            ' With the caret at the end, F5 appends a five-digit number.
            frm.txtFile_Data.SelectionStart = frm.txtFile_Data.TextLength
            Press(frm, Keys.F5)
            Assert.Matches("^cog hog[1-9]\d{4}$", frm.txtFile_Data.Text)

            Dim blnWrap As Boolean = frm.txtFile_Data.WordWrap
            frm.btnWordwrap.PerformClick()
            Assert.NotEqual(blnWrap, frm.txtFile_Data.WordWrap)

            ' Cancel drops the editor's text, so row 1 reopens empty.
            frm.btnCancel_Add_File_Data.PerformClick()
            Assert.False(frm.File_Data_Panel.Visible)
            frm.btnAddinfo1.PerformClick()
            Assert.Equal("", frm.txtFile_Data.Text)
            Assert.Equal({"Replacements if any have been made."}, ans.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub Import_external_files_fills_rows_that_save_with_the_file_text()
        ' Fresh_Data's folder ends in a separator, since names are appended to it directly.
        Dim strDir As String = Fresh_Data()
        File.WriteAllText(strDir & "alpha.txt", "x" & vbLf & "y" & vbLf)
        File.WriteAllText(strDir & "beta.dat", "z")
        Using ans As New Answers(), frm As mcfiles = Open_Pool("acme")
            ' Mono's file dialog is a managed form: type the names and press Open.
            ans.On(GetType(Form).Assembly.GetType("System.Windows.Forms.CommonDialog+DialogForm"),
                   Sub(dlg)
                       Dim lbl As Label = dlg.Controls.OfType(Of Label)().First(Function(l) l.Text = "File name:")
                       ' The combo box nearest the File name label by vertical position is taken
                       ' as the name box.
                       Dim cbo As ComboBox = dlg.Controls.OfType(Of ComboBox)().OrderBy(Function(c) Math.Abs(c.Top - lbl.Top)).First()
                       ' Several files are typed as quoted names separated by a space.
                       cbo.Text = """" & strDir & "alpha.txt"" """ & strDir & "beta.dat"""
                       dlg.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                   End Sub)
            frm.btnImport_External.PerformClick()

            ' Each file fills one row, split into name and extension; row 3 stays empty.
            Assert.Equal({"alpha", ".txt", "beta", ".dat", ""},
                         {frm.txtFileName1.Text, frm.txtType1.Text, frm.txtFileName2.Text, frm.txtType2.Text, frm.txtFileName3.Text})
            Assert.True(frm.txtFileName1.Enabled And frm.btnSave_Entries.Enabled)
            frm.lstPool1.SelectedItem = "Steal"
            frm.lstPool2.SelectedItem = "Steal"
            frm.btnSave_Entries.PerformClick()
            Assert.Empty(ans.Messages)
            ' The file's LF line ends are stored as \n after the tag, just as CRLF is in the
            ' editor.
            Assert.Matches("^\[TAG\]\d{5}x\\ny\\n$", Data_MCFiles(Index_Of(Row_Of(frm, "c:\alpha.txt"))).strFile_Data)
            Assert.Matches("^\[TAG\]\d{5}z\\n$", Data_MCFiles(Index_Of(Row_Of(frm, "c:\beta.dat"))).strFile_Data)
        End Using
        ' The files read are closed again: no handle keeps them locked.
        File.Open(strDir & "alpha.txt", FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
    End Sub

#Region "Helpers"

    ''' <summary>Opens the editor on a company tag as the company window does.</summary>
    Private Shared Function Open_Pool(ByVal strTag As String) As mcfiles
        ' The tag is set before Download_File_Pool, which builds the list, and the form is shown
        ' afterwards.
        Dim frm As New mcfiles With {.strCompany_Preset_Tag = strTag}
        frm.Download_File_Pool()
        frm.Show()
        Return frm
    End Function

    Private Shared Function Ctl(Of T As Control)(ByVal frm As Form, ByVal strName As String) As T
        ' Find searches nested containers too; a name with no match throws at the (0) index.
        Return DirectCast(frm.Controls.Find(strName, True)(0), T)
    End Function

    Private Shared Sub Fill_Row(ByVal frm As mcfiles, ByVal intRow As Integer, ByVal strName As String, ByVal strType As String, ByVal strSize As String, ByVal strPool As String)
        Ctl(Of TextBox)(frm, "txtFileName" & intRow).Text = strName
        Ctl(Of ComboBox)(frm, "txtType" & intRow).Text = strType
        Ctl(Of TextBox)(frm, "txtSize" & intRow).Text = strSize
        ' An empty pool type leaves the row's pool list unselected, as the validation test needs.
        If strPool <> "" Then Ctl(Of ComboBox)(frm, "lstPool" & intRow).SelectedItem = strPool
    End Sub

    ''' <summary>An active pool record with a ".txt" file in c:\.</summary>
    Private Shared Sub Put(ByVal strName As String, ByVal strRelation As String, ByVal strData As String)
        ' Unlike the main-window helpers, this does not raise the pool's record counters.
        Nav.db_Data_MCFiles("null")
        Data_MCFiles(idxData_MCFiles) = New sctData_MCFiles With {.blnActive_Record = True, .strFile_Name = strName, .strFile_Directory = "c:\",
            .strFile_Type = ".txt", .strProgram_Relations = strRelation, .strFile_Data = strData}
    End Sub

    Private Shared Sub Reread_Pool()
        ' The array is cleared first, so the assertions see only what the file holds.
        Array.Clear(Data_MCFiles, 0, Data_MCFiles.Length)
        Assert.True(Read_DB.db_Data_MCFiles())
    End Sub

    Private Shared Function Paths(ByVal frm As mcfiles) As String()
        ' The path takes the first 49 characters of each row.
        Return frm.lstPool_Files.Items.Cast(Of String)().Select(Function(s) s.Substring(0, 49).Trim).ToArray()
    End Function

    Private Shared Function Row_Of(ByVal frm As mcfiles, ByVal strPath As String) As String
        Return frm.lstPool_Files.Items.Cast(Of String)().Single(Function(s) s.Substring(0, 49).Trim = strPath)
    End Function

    ''' <summary>The record index a pool row ends with.</summary>
    Private Shared Function Index_Of(ByVal strRow As String) As Short
        ' The last five characters hold the slot: a row ending in "   12" gives 12; anything that
        ' is not a number makes CShort throw.
        Return CShort(strRow.Substring(strRow.Length - 5).Trim)
    End Function

    ''' <summary>A click on a label, which has no PerformClick.</summary>
    Private Shared Sub Click(ByVal ctl As Control)
        ' OnClick is protected on Control, so it is reached through reflection.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, {EventArgs.Empty})
    End Sub

    ''' <summary>A key stroke as the form's key handling sees it.</summary>
    Private Shared Sub Press(ByVal frm As mcfiles, ByVal keyData As Keys)
        ' The form's ProcessCmdKey is given an empty Message, so only keyData carries the key.
        GetType(mcfiles).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {New Message(), keyData})
    End Sub

    ''' <summary>
    ''' Keys typed into ctl through the X event queue and the message loop, as SendKeys types them
    ''' into the active window; with no window manager there is no active window.
    ''' </summary>
    Private Shared Sub Type_Keys(ByVal ctl As Control, ByVal strKeys As String)
        ' SendKeys keeps its parsed keys in a private static queue; Parse fills it from a string
        ' such as "^h".
        Dim keys As Queue = DirectCast(GetType(SendKeys).GetField("keys", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), Queue)
        GetType(SendKeys).GetMethod("Parse", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, {strKeys})
        ' SendInput posts the queued keys to ctl's own handle, because with no active window they
        ' would have nowhere to go.
        GetType(SendKeys).Assembly.GetType("System.Windows.Forms.XplatUI").GetMethod("SendInput", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, {ctl.Handle, keys})
        ' The queue is cleared so that these keys are not sent again by a later call.
        keys.Clear()
        ' DoEvents skips the key handling of the forms; the message loop of Application.Run does not.
        Using ctx As New ApplicationContext(), tmr As New Timer With {.Interval = 200}
            ' The 200 ms timer ends the message loop once the posted keys have been handled.
            AddHandler tmr.Tick, Sub() ctx.ExitThread()
            tmr.Start()
            Application.Run(ctx)
        End Using
    End Sub

#End Region

End Class
