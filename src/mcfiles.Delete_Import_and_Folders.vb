' Manages the MC-file pool on this form: it deletes selected pool records, imports up to eight
' external files into the eight entry rows, swaps the root token in the directory boxes, and moves
' the form between browsing and entry states. Deletion first blanks every mission slot whose tag
' matches the removed file. It then wipes the file record, saves missions and reloads the pool
' list. Import reads files into local arrays packed from slot 1, and only if at least one read
' succeeds does it unlock and clear the rows and fill them. Lock_Controls and Unlock_Controls are
' the two halves of the state switch that import and editing rely on.
Partial Public Class mcfiles
    Inherits System.Windows.Forms.Form

#Region "Button Functions"

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' The default button is No (Button2), so pressing Enter dismisses the prompt without
        ' deleting. Any answer other than Yes leaves all data untouched.
        If MessageBox.Show("Removing Mission Critical Files may affect already defined Missions using these files.  Are you sure you want to remove these files?", "Remove Files?", MessageBoxButtons.YesNo, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Exit Sub
        Dim intcounter As Short
        Dim strTag As String
        ' Each selected pool entry carries its record index in its last five characters. If
        ' nothing is selected the loop is skipped, but the mission save and pool reload below
        ' still run.
        For intcounter = 0 To lstPool_Files.SelectedItems.Count - 1
            ' Mid$ from position Len-4 for 5 characters takes the last five characters: an entry
            ' ending in "   17" yields "   17", trimmed and converted to 17. The index goes into
            ' the form-level idxData_MCFiles, which the record wipe below also uses.
            idxData_MCFiles = CShort(Mid$(lstPool_Files.SelectedItems.Item(intcounter), Len(lstPool_Files.SelectedItems.Item(intcounter)) - 4, 5).Trim)
            ' The tag taken from the file's stored data is what mission slots are compared
            ' against. An empty tag can match no slot, so mission scrubbing is skipped.
            strTag = Retrieve_MCFTag(Data_MCFiles(idxData_MCFiles).strFile_Data)
            If strTag = "" Then GoTo RemoveData
            ' If the mission table yields no first record there is nothing to scrub, and only the
            ' file record is wiped.
            If Nav.db_Data_Missions("first") = False Then GoTo RemoveData
' The loop body runs once per mission record and is re-entered from the "next" call below.
RemoveMissionData:
            ' Each mission has twenty tag slots, each paired with an insertion and a removal
            ' value. Every slot whose tag equals the deleted file's tag is blanked as a whole
            ' triple, so a file referenced in several slots of one mission loses all of those
            ' references.
            With Data_Missions(idxData_Missions)
                If .MCFiles.Tag1 = strTag Then
                    .MCFiles.Tag1 = ""
                    .MCFiles.Insertion1 = ""
                    .MCFiles.Removal1 = ""
                End If
                If .MCFiles.Tag2 = strTag Then
                    .MCFiles.Tag2 = ""
                    .MCFiles.Insertion2 = ""
                    .MCFiles.Removal2 = ""
                End If
                If .MCFiles.Tag3 = strTag Then
                    .MCFiles.Tag3 = ""
                    .MCFiles.Insertion3 = ""
                    .MCFiles.Removal3 = ""
                End If
                If .MCFiles.Tag4 = strTag Then
                    .MCFiles.Tag4 = ""
                    .MCFiles.Insertion4 = ""
                    .MCFiles.Removal4 = ""
                End If
                If .MCFiles.Tag5 = strTag Then
                    .MCFiles.Tag5 = ""
                    .MCFiles.Insertion5 = ""
                    .MCFiles.Removal5 = ""
                End If
                If .MCFiles.Tag6 = strTag Then
                    .MCFiles.Tag6 = ""
                    .MCFiles.Insertion6 = ""
                    .MCFiles.Removal6 = ""
                End If
                If .MCFiles.Tag7 = strTag Then
                    .MCFiles.Tag7 = ""
                    .MCFiles.Insertion7 = ""
                    .MCFiles.Removal7 = ""
                End If
                If .MCFiles.Tag8 = strTag Then
                    .MCFiles.Tag8 = ""
                    .MCFiles.Insertion8 = ""
                    .MCFiles.Removal8 = ""
                End If
                If .MCFiles.Tag9 = strTag Then
                    .MCFiles.Tag9 = ""
                    .MCFiles.Insertion9 = ""
                    .MCFiles.Removal9 = ""
                End If
                If .MCFiles.Tag10 = strTag Then
                    .MCFiles.Tag10 = ""
                    .MCFiles.Insertion10 = ""
                    .MCFiles.Removal10 = ""
                End If
                If .MCFiles.Tag11 = strTag Then
                    .MCFiles.Tag11 = ""
                    .MCFiles.Insertion11 = ""
                    .MCFiles.Removal11 = ""
                End If
                If .MCFiles.Tag12 = strTag Then
                    .MCFiles.Tag12 = ""
                    .MCFiles.Insertion12 = ""
                    .MCFiles.Removal12 = ""
                End If
                If .MCFiles.Tag13 = strTag Then
                    .MCFiles.Tag13 = ""
                    .MCFiles.Insertion13 = ""
                    .MCFiles.Removal13 = ""
                End If
                If .MCFiles.Tag14 = strTag Then
                    .MCFiles.Tag14 = ""
                    .MCFiles.Insertion14 = ""
                    .MCFiles.Removal14 = ""
                End If
                If .MCFiles.Tag15 = strTag Then
                    .MCFiles.Tag15 = ""
                    .MCFiles.Insertion15 = ""
                    .MCFiles.Removal15 = ""
                End If
                If .MCFiles.Tag16 = strTag Then
                    .MCFiles.Tag16 = ""
                    .MCFiles.Insertion16 = ""
                    .MCFiles.Removal16 = ""
                End If
                If .MCFiles.Tag17 = strTag Then
                    .MCFiles.Tag17 = ""
                    .MCFiles.Insertion17 = ""
                    .MCFiles.Removal17 = ""
                End If
                If .MCFiles.Tag18 = strTag Then
                    .MCFiles.Tag18 = ""
                    .MCFiles.Insertion18 = ""
                    .MCFiles.Removal18 = ""
                End If
                If .MCFiles.Tag19 = strTag Then
                    .MCFiles.Tag19 = ""
                    .MCFiles.Insertion19 = ""
                    .MCFiles.Removal19 = ""
                End If
                If .MCFiles.Tag20 = strTag Then
                    .MCFiles.Tag20 = ""
                    .MCFiles.Insertion20 = ""
                    .MCFiles.Removal20 = ""
                End If
            End With
            ' Scrubbing repeats while another mission record is returned. The mission edited on
            ' each pass is whatever idxData_Missions holds at that point.
            If Nav.db_Data_Missions("next") Then GoTo RemoveMissionData
RemoveData:
            ' The record stays in Data_MCFiles with blnActive_Record False and its content emptied
            ' rather than being removed, so the positions of other records do not move.
            With Data_MCFiles(idxData_MCFiles)
                .blnActive_Record = False
                .strFile_Name = ""
                .strFile_Directory = ""
                .strFile_Type = ""
                .intFile_Size = 0
                .intEncrypted = 0
                .intCompressed = 0
                .strFile_Data = ""
                .strProgram_Relations = ""
                .blnFile_System = False
            End With
        Next intcounter
        ' The cleared mission tags are saved now; the MC-file table itself is written on close.
        Write_DB.db_Data_Missions()
        ' The pool list is rebuilt after all selected records have been wiped.
        Download_File_Pool()
    End Sub

    Private Sub btnImport_External_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport_External.Click
        Dim intcounter As Short
        ' Offset counts the files that have failed to read so far, so each successful file lands
        ' in the next free slot.
        Dim Offset As Short
        ' Slots 1 to 8 line up with the eight entry rows, and slot 0 is never filled.
        Dim length(8) As Integer
        Dim strName(8) As String
        Dim strData(8) As String
        ' Cancelling the dialog leaves the form as it was.
        If OpenFiles.ShowDialog <> DialogResult.OK Then Exit Sub
        ' Only the first eight chosen files are considered, and any beyond that are ignored.
        For intcounter = 0 To 7
            If intcounter < OpenFiles.FileNames.Length Then
                ' The target slot is intcounter+1-Offset. For example, with files A, B and C where
                ' B is unreadable, A goes to slot 1. B is read toward slot 2, then Offset becomes
                ' 1, so C also maps to slot 2 (2+1-1) and overwrites whatever B's failed read left
                ' there. A failed read never sets strName, so a leftover value in a trailing slot
                ' is ignored later.
                If Read_External_File(OpenFiles.FileNames(intcounter), strData(intcounter + 1 - Offset), length(intcounter + 1 - Offset)) Then
                    ' Content is capped at 25000 characters. The size shown later comes from
                    ' length, which this truncation does not change.
                    strData(intcounter + 1 - Offset) = Truncate.Truncate(strData(intcounter + 1 - Offset), 25000)
                    ' Tabs become five spaces. The replace is skipped for empty content.
                    If strData(intcounter + 1 - Offset) <> "" Then strData(intcounter + 1 - Offset) = strData(intcounter + 1 - Offset).Replace(vbTab, "     ")
                    ' The name is the trimmed file name cut to 30 characters. A non-empty name is
                    ' what marks a slot as loaded.
                    strName(intcounter + 1 - Offset) = Truncate.Truncate(Trim_Filename(OpenFiles.FileNames(intcounter)), 30)
                Else
                    Offset += 1
                End If
            End If
        Next intcounter
        ' Slots are packed from 1, so an empty slot 1 means no file was read and the form stays
        ' unchanged. Otherwise all eight rows and the form buttons are unlocked, the controls are
        ' cleared and the form is marked as new entries rather than an edit. All of this happens
        ' before any row is filled, because clearing afterwards would wipe the imported values.
        If strName(1) <> "" Then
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
            txtFileName1.Text = strName(1)
            txtSize1.Text = length(1).ToString
            strFile_Data(1) = strData(1)
        End If
        ' Rows 2 to 8 are filled only for slots that received a file. Other rows keep the empty
        ' state left by Clear_Controls.
        If strName(2) <> "" Then
            txtFileName2.Text = strName(2)
            txtSize2.Text = length(2).ToString
            strFile_Data(2) = strData(2)
        End If
        If strName(3) <> "" Then
            txtFileName3.Text = strName(3)
            txtSize3.Text = length(3).ToString
            strFile_Data(3) = strData(3)
        End If
        If strName(4) <> "" Then
            txtFileName4.Text = strName(4)
            txtSize4.Text = length(4).ToString
            strFile_Data(4) = strData(4)
        End If
        If strName(5) <> "" Then
            txtFileName5.Text = strName(5)
            txtSize5.Text = length(5).ToString
            strFile_Data(5) = strData(5)
        End If
        If strName(6) <> "" Then
            txtFileName6.Text = strName(6)
            txtSize6.Text = length(6).ToString
            strFile_Data(6) = strData(6)
        End If
        If strName(7) <> "" Then
            txtFileName7.Text = strName(7)
            txtSize7.Text = length(7).ToString
            strFile_Data(7) = strData(7)
        End If
        If strName(8) <> "" Then
            txtFileName8.Text = strName(8)
            txtSize8.Text = length(8).ToString
            strFile_Data(8) = strData(8)
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the four root-choice buttons together, using btnOS_Programs as the indicator
    ''' of their current state.
    ''' </summary>
    Private Sub lblDIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDIR.Click
        If btnOS_Programs.Visible = True Then
            btnOS_Default.Visible = False
            btnOS_Programs.Visible = False
            btnOS_Systems.Visible = False
            btnOS_Documents.Visible = False
        Else
            btnOS_Default.Visible = True
            btnOS_Programs.Visible = True
            btnOS_Systems.Visible = True
            btnOS_Documents.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Rewrites the root token in all eight directory boxes to "c:" and then hides the choice
    ''' buttons. Each Text property is passed ByRef, so VB copies the changed string back into its
    ''' box.
    ''' </summary>
    Private Sub btnOS_Default_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOS_Default.Click
        DIR_Update(txtDIR1.Text, "c:")
        DIR_Update(txtDIR2.Text, "c:")
        DIR_Update(txtDIR3.Text, "c:")
        DIR_Update(txtDIR4.Text, "c:")
        DIR_Update(txtDIR5.Text, "c:")
        DIR_Update(txtDIR6.Text, "c:")
        DIR_Update(txtDIR7.Text, "c:")
        DIR_Update(txtDIR8.Text, "c:")
        btnOS_Default.Visible = False
        btnOS_Programs.Visible = False
        btnOS_Systems.Visible = False
        btnOS_Documents.Visible = False
    End Sub

    ''' <summary>
    ''' Works the same as the default choice, but uses the "(programs)" token.
    ''' </summary>
    Private Sub btnOS_Programs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOS_Programs.Click
        DIR_Update(txtDIR1.Text, "(programs)")
        DIR_Update(txtDIR2.Text, "(programs)")
        DIR_Update(txtDIR3.Text, "(programs)")
        DIR_Update(txtDIR4.Text, "(programs)")
        DIR_Update(txtDIR5.Text, "(programs)")
        DIR_Update(txtDIR6.Text, "(programs)")
        DIR_Update(txtDIR7.Text, "(programs)")
        DIR_Update(txtDIR8.Text, "(programs)")
        btnOS_Default.Visible = False
        btnOS_Programs.Visible = False
        btnOS_Systems.Visible = False
        btnOS_Documents.Visible = False
    End Sub

    ''' <summary>
    ''' Works the same as the default choice, but uses the "(system)" token.
    ''' </summary>
    Private Sub btnOS_Systems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOS_Systems.Click
        DIR_Update(txtDIR1.Text, "(system)")
        DIR_Update(txtDIR2.Text, "(system)")
        DIR_Update(txtDIR3.Text, "(system)")
        DIR_Update(txtDIR4.Text, "(system)")
        DIR_Update(txtDIR5.Text, "(system)")
        DIR_Update(txtDIR6.Text, "(system)")
        DIR_Update(txtDIR7.Text, "(system)")
        DIR_Update(txtDIR8.Text, "(system)")
        btnOS_Default.Visible = False
        btnOS_Programs.Visible = False
        btnOS_Systems.Visible = False
        btnOS_Documents.Visible = False
    End Sub

    ''' <summary>
    ''' Works the same as the default choice, but uses the "(documents)" token.
    ''' </summary>
    Private Sub btnOS_Documents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOS_Documents.Click
        DIR_Update(txtDIR1.Text, "(documents)")
        DIR_Update(txtDIR2.Text, "(documents)")
        DIR_Update(txtDIR3.Text, "(documents)")
        DIR_Update(txtDIR4.Text, "(documents)")
        DIR_Update(txtDIR5.Text, "(documents)")
        DIR_Update(txtDIR6.Text, "(documents)")
        DIR_Update(txtDIR7.Text, "(documents)")
        DIR_Update(txtDIR8.Text, "(documents)")
        btnOS_Default.Visible = False
        btnOS_Programs.Visible = False
        btnOS_Systems.Visible = False
        btnOS_Documents.Visible = False
    End Sub

    ''' <summary>
    ''' Tokens are checked in the order "c:", "(programs)", "(system)", "(documents)", and only the
    ''' first one the check reports is replaced, in every place it occurs. For example, when
    ''' "(system)" is found in "(system)\drivers" and Replacer is "c:", the result is "c:\drivers".
    ''' A path with none of the tokens is left unchanged.
    ''' </summary>
    Private Sub DIR_Update(ByRef Source As String, ByVal Replacer As String)
        If HAS_Embedded_Value.HAS_Embedded_Value(Source, "c:", False) Then
            Source = Source.Replace("c:", Replacer)
        ElseIf HAS_Embedded_Value.HAS_Embedded_Value(Source, "(programs)", False) Then
            Source = Source.Replace("(programs)", Replacer)
        ElseIf HAS_Embedded_Value.HAS_Embedded_Value(Source, "(system)", False) Then
            Source = Source.Replace("(system)", Replacer)
        ElseIf HAS_Embedded_Value.HAS_Embedded_Value(Source, "(documents)", False) Then
            Source = Source.Replace("(documents)", Replacer)
        End If
    End Sub

#End Region

#Region "Control Management"

    ''' <summary>
    ''' Returns the form to browsing. The pool list, new, import, delete, edit and refresh actions
    ''' are enabled, while save, clear and cancel are disabled. The cancel and edit captions are
    ''' reset, and every control in all eight entry rows is disabled.
    ''' </summary>
    Private Sub Lock_Controls()
        btnNew_Entries.Enabled = True
        btnImport_External.Enabled = True
        btnSave_Entries.Enabled = False
        btnClear_Entries.Enabled = False
        btnDelete.Enabled = True
        btnCancel_Edit.Enabled = False
        btnCancel_Edit.Text = "Cancel Edit"
        btnEdit_File.Text = "Edit"
        btnEdit_Pool_File.Enabled = True
        btnRefresh_Pool.Enabled = True
        btnRefreshPool.Enabled = True
        btnFilter.Enabled = True
        lstPool_Files.Enabled = True
        txtDIR1.Enabled = False
        txtFileName1.Enabled = False
        txtType1.Enabled = False
        txtSize1.Enabled = False
        btnEncrypted1.Enabled = False
        btnCompressed1.Enabled = False
        btnAddinfo1.Enabled = False
        lstPool1.Enabled = False
        txtDIR2.Enabled = False
        txtFileName2.Enabled = False
        txtType2.Enabled = False
        txtSize2.Enabled = False
        btnEncrypted2.Enabled = False
        btnCompressed2.Enabled = False
        btnAddinfo2.Enabled = False
        lstPool2.Enabled = False
        txtDIR3.Enabled = False
        txtFileName3.Enabled = False
        txtType3.Enabled = False
        txtSize3.Enabled = False
        btnEncrypted3.Enabled = False
        btnCompressed3.Enabled = False
        btnAddinfo3.Enabled = False
        lstPool3.Enabled = False
        txtDIR4.Enabled = False
        txtFileName4.Enabled = False
        txtType4.Enabled = False
        txtSize4.Enabled = False
        btnEncrypted4.Enabled = False
        btnCompressed4.Enabled = False
        btnAddinfo4.Enabled = False
        lstPool4.Enabled = False
        txtDIR5.Enabled = False
        txtFileName5.Enabled = False
        txtType5.Enabled = False
        txtSize5.Enabled = False
        btnEncrypted5.Enabled = False
        btnCompressed5.Enabled = False
        btnAddinfo5.Enabled = False
        lstPool5.Enabled = False
        txtDIR6.Enabled = False
        txtFileName6.Enabled = False
        txtType6.Enabled = False
        txtSize6.Enabled = False
        btnEncrypted6.Enabled = False
        btnCompressed6.Enabled = False
        btnAddinfo6.Enabled = False
        lstPool6.Enabled = False
        txtDIR7.Enabled = False
        txtFileName7.Enabled = False
        txtType7.Enabled = False
        txtSize7.Enabled = False
        btnEncrypted7.Enabled = False
        btnCompressed7.Enabled = False
        btnAddinfo7.Enabled = False
        lstPool7.Enabled = False
        txtDIR8.Enabled = False
        txtFileName8.Enabled = False
        txtType8.Enabled = False
        txtSize8.Enabled = False
        btnEncrypted8.Enabled = False
        btnCompressed8.Enabled = False
        btnAddinfo8.Enabled = False
        lstPool8.Enabled = False
    End Sub

    ''' <summary>
    ''' Record_Row 0 puts the form-level buttons into entry state by disabling the pool list and
    ''' browse actions. Values 1 to 8 each enable only that row's controls. One call handles one
    ''' value, so callers unlock rows one call at a time, and any other number changes nothing.
    ''' Captions are left for callers to set.
    ''' </summary>
    Private Sub Unlock_Controls(Optional ByVal Record_Row As Short = 0)
        If Record_Row = 0 Then
            btnNew_Entries.Enabled = False
            btnImport_External.Enabled = False
            btnSave_Entries.Enabled = True
            btnClear_Entries.Enabled = True
            btnDelete.Enabled = False
            btnCancel_Edit.Enabled = True
            btnEdit_Pool_File.Enabled = False
            btnRefresh_Pool.Enabled = False
            btnRefreshPool.Enabled = False
            btnFilter.Enabled = False
            lstPool_Files.Enabled = False
        End If
        If Record_Row = 1 Then
            txtDIR1.Enabled = True
            txtFileName1.Enabled = True
            txtType1.Enabled = True
            txtSize1.Enabled = True
            btnEncrypted1.Enabled = True
            btnCompressed1.Enabled = True
            btnAddinfo1.Enabled = True
            lstPool1.Enabled = True
        End If
        If Record_Row = 2 Then
            txtDIR2.Enabled = True
            txtFileName2.Enabled = True
            txtType2.Enabled = True
            txtSize2.Enabled = True
            btnEncrypted2.Enabled = True
            btnCompressed2.Enabled = True
            btnAddinfo2.Enabled = True
            lstPool2.Enabled = True
        End If
        If Record_Row = 3 Then
            txtDIR3.Enabled = True
            txtFileName3.Enabled = True
            txtType3.Enabled = True
            txtSize3.Enabled = True
            btnEncrypted3.Enabled = True
            btnCompressed3.Enabled = True
            btnAddinfo3.Enabled = True
            lstPool3.Enabled = True
        End If
        If Record_Row = 4 Then
            txtDIR4.Enabled = True
            txtFileName4.Enabled = True
            txtType4.Enabled = True
            txtSize4.Enabled = True
            btnEncrypted4.Enabled = True
            btnCompressed4.Enabled = True
            btnAddinfo4.Enabled = True
            lstPool4.Enabled = True
        End If
        If Record_Row = 5 Then
            txtDIR5.Enabled = True
            txtFileName5.Enabled = True
            txtType5.Enabled = True
            txtSize5.Enabled = True
            btnEncrypted5.Enabled = True
            btnCompressed5.Enabled = True
            btnAddinfo5.Enabled = True
            lstPool5.Enabled = True
        End If
        If Record_Row = 6 Then
            txtDIR6.Enabled = True
            txtFileName6.Enabled = True
            txtType6.Enabled = True
            txtSize6.Enabled = True
            btnEncrypted6.Enabled = True
            btnCompressed6.Enabled = True
            btnAddinfo6.Enabled = True
            lstPool6.Enabled = True
        End If
        If Record_Row = 7 Then
            txtDIR7.Enabled = True
            txtFileName7.Enabled = True
            txtType7.Enabled = True
            txtSize7.Enabled = True
            btnEncrypted7.Enabled = True
            btnCompressed7.Enabled = True
            btnAddinfo7.Enabled = True
            lstPool7.Enabled = True
        End If
        If Record_Row = 8 Then
            txtDIR8.Enabled = True
            txtFileName8.Enabled = True
            txtType8.Enabled = True
            txtSize8.Enabled = True
            btnEncrypted8.Enabled = True
            btnCompressed8.Enabled = True
            btnAddinfo8.Enabled = True
            lstPool8.Enabled = True
        End If
    End Sub

#End Region

End Class
