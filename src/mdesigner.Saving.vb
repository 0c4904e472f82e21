' Formats mission-file entries as fixed-column text rows for two list boxes, and saves the mission
' editor's fields into the mission table that GDM holds. Both Append routines read one
' GDM.Data_MCFiles entry and put that entry's array index in the last column of the row.
' Save_Mission later reads that index back from the end of each lstMCFiles row to find which file
' goes in each mission slot. A save runs Store_MCF_Keys and then Validation. It then picks a
' target record, either the edited one or a slot obtained through
' GDM.Nav.db_Data_Missions("null"), and copies the controls into GDM.Data_Missions at
' GDM.idxData_Missions. The shared indexes GDM.idxData_Missions and GDM.idxData_MCFiles are read
' or changed along the way.
Partial Public Class mdesigner
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one lstMCFiles row from GDM.Data_MCFiles(index). The columns, in order, are directory
    ''' plus file name, size with a "kb" suffix, the encrypted value, the compressed value, a
    ''' relation label and the index itself. Each is passed to Inflate with widths 50, 12, 5, 6, 15
    ''' and 4 and a space fill character. index must be a valid position in GDM.Data_MCFiles, or the
    ''' array access throws.
    ''' </summary>
    Private Sub Append_MCFiles_List(ByVal index As Short)
        Dim strTemp As String

        ' Directory and name are joined exactly as stored, with nothing added between them.
        strTemp = GDM.Inflate.Inflate(GDM.Data_MCFiles(index).strFile_Directory & GDM.Data_MCFiles(index).strFile_Name, 50, False, " "c)

        ' The "kb" suffix is added before the call, so it counts toward the 12-column width.
        strTemp &= GDM.Inflate.Inflate(GDM.Data_MCFiles(index).intFile_Size & "kb", 12, False, " "c)

        strTemp &= GDM.Inflate.Inflate(GDM.Data_MCFiles(index).intEncrypted, 5, False, " "c)
        strTemp &= GDM.Inflate.Inflate(GDM.Data_MCFiles(index).intCompressed, 6, False, " "c)

        ' Only the first two characters of strProgram_Relations choose the label: d*, m*, r*, e*
        ' and s* give Destroy, Modify, Replacer, Replacee and Steal. Any other prefix, an empty
        ' string included, adds no label column at all. Such a row is 15 columns narrower but
        ' still ends with the index.
        If Mid(GDM.Data_MCFiles(index).strProgram_Relations, 1, 2) = "d*" Then
            strTemp &= GDM.Inflate.Inflate("Destroy", 15, False, " "c)

        ElseIf Mid(GDM.Data_MCFiles(index).strProgram_Relations, 1, 2) = "m*" Then
            strTemp &= GDM.Inflate.Inflate("Modify", 15, False, " "c)

        ElseIf Mid(GDM.Data_MCFiles(index).strProgram_Relations, 1, 2) = "r*" Then
            strTemp &= GDM.Inflate.Inflate("Replacer", 15, False, " "c)

        ElseIf Mid(GDM.Data_MCFiles(index).strProgram_Relations, 1, 2) = "e*" Then
            strTemp &= GDM.Inflate.Inflate("Replacee", 15, False, " "c)

        ElseIf Mid(GDM.Data_MCFiles(index).strProgram_Relations, 1, 2) = "s*" Then
            strTemp &= GDM.Inflate.Inflate("Steal", 15, False, " "c)

        End If

        ' The index goes last so Save_Mission can recover it from the final characters of the row.
        ' The True argument is the only one that differs from the calls for the other columns.
        strTemp &= GDM.Inflate.Inflate(index, 4, True, " "c)

        ' Rows are appended in call order, and Save_Mission assigns mission slots by this list
        ' order, not by index value.
        lstMCFiles.Items.Add(strTemp)

    End Sub

    ''' <summary>
    ''' Builds the same row as Append_MCFiles_List but adds it to lstPool_Files. The two bodies are
    ''' written out separately, so a column change made in one has to be mirrored in the other to
    ''' keep both lists in the same layout.
    ''' </summary>
    Private Sub Append_MCPool_List(ByVal index As Short, Optional ByVal blnFilter As Boolean = False)
        Dim strTemp As String

        strTemp = GDM.Inflate.Inflate(GDM.Data_MCFiles(index).strFile_Directory & GDM.Data_MCFiles(index).strFile_Name, 50, False, " "c)

        strTemp &= GDM.Inflate.Inflate(GDM.Data_MCFiles(index).intFile_Size & "kb", 12, False, " "c)

        strTemp &= GDM.Inflate.Inflate(GDM.Data_MCFiles(index).intEncrypted, 5, False, " "c)
        strTemp &= GDM.Inflate.Inflate(GDM.Data_MCFiles(index).intCompressed, 6, False, " "c)

        If Mid(GDM.Data_MCFiles(index).strProgram_Relations, 1, 2) = "d*" Then
            strTemp &= GDM.Inflate.Inflate("Destroy", 15, False, " "c)

        ElseIf Mid(GDM.Data_MCFiles(index).strProgram_Relations, 1, 2) = "m*" Then
            strTemp &= GDM.Inflate.Inflate("Modify", 15, False, " "c)

        ElseIf Mid(GDM.Data_MCFiles(index).strProgram_Relations, 1, 2) = "r*" Then
            strTemp &= GDM.Inflate.Inflate("Replacer", 15, False, " "c)

        ElseIf Mid(GDM.Data_MCFiles(index).strProgram_Relations, 1, 2) = "e*" Then
            strTemp &= GDM.Inflate.Inflate("Replacee", 15, False, " "c)

        ElseIf Mid(GDM.Data_MCFiles(index).strProgram_Relations, 1, 2) = "s*" Then
            strTemp &= GDM.Inflate.Inflate("Steal", 15, False, " "c)

        End If

        strTemp &= GDM.Inflate.Inflate(index, 4, True, " "c)


        ' With blnFilter True, the row is kept only when GDM.HAS_Embedded_Value returns True for
        ' the complete formatted row and btnFilter.Text. The whole row is passed, so the filter
        ' text is checked against every column, size, flags and index included, not just the file
        ' name.
        If blnFilter = True Then
            If GDM.HAS_Embedded_Value.HAS_Embedded_Value(strTemp, btnFilter.Text, False) = True Then
                lstPool_Files.Items.Add(strTemp)
            End If
        Else
            ' Unfiltered calls, the default, always add the row.
            lstPool_Files.Items.Add(strTemp)
        End If

    End Sub

    ''' <summary>
    ''' Copies the editor's fields into a mission record and returns True only when a record was
    ''' written. It returns False, the Boolean default, in three cases: Validation fails, a new
    ''' mission's title already exists, or no record can be obtained.
    ''' </summary>
    Private Function Save_Mission() As Boolean
        Dim blnRecord_Ready As Boolean

        ' Counts the lstMCFiles rows consumed so far, starting at 0.
        Dim shtMCFile_Row As Short

        ' Runs on every save attempt before Validation, so it also runs when the save is then
        ' refused.
        Store_MCF_Keys()

        If Validation() = True Then

            ' In edit mode the original title is searched for, not the current text, so renaming a
            ' mission still finds its record. When it is found, Unique_Mission_Title_Changed
            ' receives the old and new titles. If it is not found, blnRecord_Ready stays False and
            ' the block below creates a new record instead.
            If blnEdit_Mode = True Then
                If GDM.Search.db_Data_Missions(strEdit_Mode_Original_Mission_Title, False, True) = True Then
                    Unique_Mission_Title_Changed(strEdit_Mode_Original_Mission_Title, txtMission_Title.Text)
                    blnRecord_Ready = True
                End If

            Else
                ' For a new mission, an existing title stops the save with a message, and the
                ' function returns False.
                If GDM.Search.db_Data_Missions(txtMission_Title.Text, False, True) = True Then
                    MessageBox.Show("This Mission Title Already Exists.", "Mission Already Exists", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Function
                End If

            End If


            ' A new record is taken for a new mission, and also for an edit whose original title
            ' was not found. Both record counters rise by one only when
            ' GDM.Nav.db_Data_Missions("null") returns True.
            If blnRecord_Ready = False Then
                If GDM.Nav.db_Data_Missions("null") = True Then
                    GDM.intData_Missions_Records = GDM.intData_Missions_Records + 1
                    GDM.intData_Missions_Actual_Records = GDM.intData_Missions_Actual_Records + 1
                    blnRecord_Ready = True
                End If
            End If


            If blnRecord_Ready = True Then
                ' Every field below goes to GDM.Data_Missions at the current GDM.idxData_Missions,
                ' so that index must point at the found or created record. Inserting a call that
                ' moves it between the search or navigation above and this block would write into
                ' a different record.
                With GDM.Data_Missions(GDM.idxData_Missions)
                    .blnActive_Record = True

                    .blnGame_Mission = blnGame_Only_Override

                    .strFunded_By = lstFunder.Text
                    .strTarget_Company = lstTarget_Company.Text
                    ' lstTarget_Server.SelectedIndex indexes the parallel strTarget_Server_IP
                    ' array, so a server must be selected. With no selection the index is -1 and
                    ' the array access throws.
                    .strTarget_Server_WANIP = strTarget_Server_IP(lstTarget_Server.SelectedIndex)

                    ' Button texts are assigned straight into numeric fields through implicit
                    ' conversion, here and for the deadline. Text that is not a number throws at
                    ' the assignment.
                    .intFunder_Trust_Earned = btnTrust_Earned.Text
                    .intTarget_Trust_Lost = btnTrust_Lost.Text

                    .intTarget_Market_Loss = Capital_Loss.Value

                    .strMission_Title = txtMission_Title.Text.Trim
                    .intMission_Payment = Payment.Value
                    .intMission_Deadline = btnDeadline.Text
                    .intMin_Funder_Trust = Player_Trust.Value

                    ' Exactly one of the three completion flags is set for indexes 0 to 2. Any
                    ' other SelectedIndex, such as -1 for no selection, leaves all three flags as
                    ' the record already had them.
                    If lstCompleted.SelectedIndex = 0 Then ' Server Destroyed
                        .blnWhen_Server_Destroyed = True
                        .blnWhen_Server_Taken_Offline = False
                        .blnWhen_MCFiles_Dealt = False

                    ElseIf lstCompleted.SelectedIndex = 1 Then  'Taken Offline
                        .blnWhen_Server_Destroyed = False
                        .blnWhen_Server_Taken_Offline = True
                        .blnWhen_MCFiles_Dealt = False

                    ElseIf lstCompleted.SelectedIndex = 2 Then  'Files Dealt
                        .blnWhen_Server_Destroyed = False
                        .blnWhen_Server_Taken_Offline = False
                        .blnWhen_MCFiles_Dealt = True
                    End If

                    .strContinued_Mission = lstContinued_Mission.Text.Trim
                    .strRetaliation_Mission = lstRetaliation_Mission.Text.Trim


                    ' The five multiline texts held by the form all pass through
                    ' GDM.Multiline_Converter.Converter with the same True, False arguments before
                    ' being stored.
                    .strBriefing = GDM.Multiline_Converter.Converter(strBriefing, True, False)

                    .strBroadcast_Successfull = GDM.Multiline_Converter.Converter(strBroadcast_Successfull, True, False)
                    .strBroadcast_Failure = GDM.Multiline_Converter.Converter(strBroadcast_Failure, True, False)

                    .strEMail_Successfull = GDM.Multiline_Converter.Converter(strEMail_Successfull, True, False)
                    .strEMail_Failure = GDM.Multiline_Converter.Converter(strEMail_Failure, True, False)

                    ' Slot N takes the Nth list row, because shtMCFile_Row starts at 0 and
                    ' advances once per filled slot. The key arrays are read at N itself, so
                    ' element 0 of each is never used. Both arrays need an upper bound at least
                    ' equal to the row count, up to 20.
                    If lstMCFiles.Items.Count >= 1 Then
                        ' The file's GDM.Data_MCFiles index is read back from the row's last five
                        ' characters. For a 92-character row, the column widths summed, Mid starts
                        ' at 88 and takes characters 88 to 92: the 4-wide index column plus the
                        ' character before it. Trim then drops the fill spaces, leaving a value
                        ' such as "12". The result lands in the shared GDM.idxData_MCFiles, which
                        ' after the save holds the index of the last file listed.
                        GDM.idxData_MCFiles = Mid(lstMCFiles.Items.Item(shtMCFile_Row), Len(lstMCFiles.Items.Item(shtMCFile_Row)) - 4, 5).Trim
                        shtMCFile_Row = shtMCFile_Row + 1

                        ' Retrieve_MCFTag turns the recovered file index into the tag stored in
                        ' the slot, while the key arrays are indexed by slot number, not by that
                        ' file index.
                        .MCFiles.Tag1 = GDM.Retrieve_MCFTag(GDM.idxData_MCFiles, True)
                        .MCFiles.Insertion1 = strInsertion_Keys(1)
                        .MCFiles.Removal1 = strRemoval_Keys(1)
                    Else
                        ' Unused slots are cleared to empty strings. An edited mission that now
                        ' lists fewer files therefore loses the slots past the list's end rather
                        ' than keeping their old values.
                        .MCFiles.Tag1 = ""
                        .MCFiles.Insertion1 = ""
                        .MCFiles.Removal1 = ""
                    End If


                    ' Slots 2 to 20 repeat the pattern of slot 1. Each test uses the row count, so
                    ' slots fill in order with no gaps, and list rows past the 20th are not saved.
                    If lstMCFiles.Items.Count >= 2 Then
                        GDM.idxData_MCFiles = Mid(lstMCFiles.Items.Item(shtMCFile_Row), Len(lstMCFiles.Items.Item(shtMCFile_Row)) - 4, 5).Trim
                        shtMCFile_Row = shtMCFile_Row + 1

                        .MCFiles.Tag2 = GDM.Retrieve_MCFTag(GDM.idxData_MCFiles, True)
                        .MCFiles.Insertion2 = strInsertion_Keys(2)
                        .MCFiles.Removal2 = strRemoval_Keys(2)
                    Else
                        .MCFiles.Tag2 = ""
                        .MCFiles.Insertion2 = ""
                        .MCFiles.Removal2 = ""
                    End If


                    If lstMCFiles.Items.Count >= 3 Then
                        GDM.idxData_MCFiles = Mid(lstMCFiles.Items.Item(shtMCFile_Row), Len(lstMCFiles.Items.Item(shtMCFile_Row)) - 4, 5).Trim
                        shtMCFile_Row = shtMCFile_Row + 1

                        .MCFiles.Tag3 = GDM.Retrieve_MCFTag(GDM.idxData_MCFiles, True)
                        .MCFiles.Insertion3 = strInsertion_Keys(3)
                        .MCFiles.Removal3 = strRemoval_Keys(3)
                    Else
                        .MCFiles.Tag3 = ""
                        .MCFiles.Insertion3 = ""
                        .MCFiles.Removal3 = ""
                    End If

                    If lstMCFiles.Items.Count >= 4 Then
                        GDM.idxData_MCFiles = Mid(lstMCFiles.Items.Item(shtMCFile_Row), Len(lstMCFiles.Items.Item(shtMCFile_Row)) - 4, 5).Trim
                        shtMCFile_Row = shtMCFile_Row + 1

                        .MCFiles.Tag4 = GDM.Retrieve_MCFTag(GDM.idxData_MCFiles, True)
                        .MCFiles.Insertion4 = strInsertion_Keys(4)
                        .MCFiles.Removal4 = strRemoval_Keys(4)
                    Else
                        .MCFiles.Tag4 = ""
                        .MCFiles.Insertion4 = ""
                        .MCFiles.Removal4 = ""
                    End If


                    If lstMCFiles.Items.Count >= 5 Then
                        GDM.idxData_MCFiles = Mid(lstMCFiles.Items.Item(shtMCFile_Row), Len(lstMCFiles.Items.Item(shtMCFile_Row)) - 4, 5).Trim
                        shtMCFile_Row = shtMCFile_Row + 1

                        .MCFiles.Tag5 = GDM.Retrieve_MCFTag(GDM.idxData_MCFiles, True)
                        .MCFiles.Insertion5 = strInsertion_Keys(5)
                        .MCFiles.Removal5 = strRemoval_Keys(5)
                    Else
                        .MCFiles.Tag5 = ""
                        .MCFiles.Insertion5 = ""
                        .MCFiles.Removal5 = ""
                    End If


                    If lstMCFiles.Items.Count >= 6 Then
                        GDM.idxData_MCFiles = Mid(lstMCFiles.Items.Item(shtMCFile_Row), Len(lstMCFiles.Items.Item(shtMCFile_Row)) - 4, 5).Trim
                        shtMCFile_Row = shtMCFile_Row + 1

                        .MCFiles.Tag6 = GDM.Retrieve_MCFTag(GDM.idxData_MCFiles, True)
                        .MCFiles.Insertion6 = strInsertion_Keys(6)
                        .MCFiles.Removal6 = strRemoval_Keys(6)
                    Else
                        .MCFiles.Tag6 = ""
                        .MCFiles.Insertion6 = ""
                        .MCFiles.Removal6 = ""
                    End If

                    If lstMCFiles.Items.Count >= 7 Then
                        GDM.idxData_MCFiles = Mid(lstMCFiles.Items.Item(shtMCFile_Row), Len(lstMCFiles.Items.Item(shtMCFile_Row)) - 4, 5).Trim
                        shtMCFile_Row = shtMCFile_Row + 1

                        .MCFiles.Tag7 = GDM.Retrieve_MCFTag(GDM.idxData_MCFiles, True)
                        .MCFiles.Insertion7 = strInsertion_Keys(7)
                        .MCFiles.Removal7 = strRemoval_Keys(7)
                    Else
                        .MCFiles.Tag7 = ""
                        .MCFiles.Insertion7 = ""
                        .MCFiles.Removal7 = ""
                    End If

                    If lstMCFiles.Items.Count >= 8 Then
                        GDM.idxData_MCFiles = Mid(lstMCFiles.Items.Item(shtMCFile_Row), Len(lstMCFiles.Items.Item(shtMCFile_Row)) - 4, 5).Trim
                        shtMCFile_Row = shtMCFile_Row + 1

                        .MCFiles.Tag8 = GDM.Retrieve_MCFTag(GDM.idxData_MCFiles, True)
                        .MCFiles.Insertion8 = strInsertion_Keys(8)
                        .MCFiles.Removal8 = strRemoval_Keys(8)
                    Else
                        .MCFiles.Tag8 = ""
                        .MCFiles.Insertion8 = ""
                        .MCFiles.Removal8 = ""
                    End If

                    If lstMCFiles.Items.Count >= 9 Then
                        GDM.idxData_MCFiles = Mid(lstMCFiles.Items.Item(shtMCFile_Row), Len(lstMCFiles.Items.Item(shtMCFile_Row)) - 4, 5).Trim
                        shtMCFile_Row = shtMCFile_Row + 1

                        .MCFiles.Tag9 = GDM.Retrieve_MCFTag(GDM.idxData_MCFiles, True)
                        .MCFiles.Insertion9 = strInsertion_Keys(9)
                        .MCFiles.Removal9 = strRemoval_Keys(9)
                    Else
                        .MCFiles.Tag9 = ""
                        .MCFiles.Insertion9 = ""
                        .MCFiles.Removal9 = ""
                    End If

                    If lstMCFiles.Items.Count >= 10 Then
                        GDM.idxData_MCFiles = Mid(lstMCFiles.Items.Item(shtMCFile_Row), Len(lstMCFiles.Items.Item(shtMCFile_Row)) - 4, 5).Trim
                        shtMCFile_Row = shtMCFile_Row + 1

                        .MCFiles.Tag10 = GDM.Retrieve_MCFTag(GDM.idxData_MCFiles, True)
                        .MCFiles.Insertion10 = strInsertion_Keys(10)
                        .MCFiles.Removal10 = strRemoval_Keys(10)
                    Else
                        .MCFiles.Tag10 = ""
                        .MCFiles.Insertion10 = ""
                        .MCFiles.Removal10 = ""
                    End If

                    If lstMCFiles.Items.Count >= 11 Then
                        GDM.idxData_MCFiles = Mid(lstMCFiles.Items.Item(shtMCFile_Row), Len(lstMCFiles.Items.Item(shtMCFile_Row)) - 4, 5).Trim
                        shtMCFile_Row = shtMCFile_Row + 1

                        .MCFiles.Tag11 = GDM.Retrieve_MCFTag(GDM.idxData_MCFiles, True)
                        .MCFiles.Insertion11 = strInsertion_Keys(11)
                        .MCFiles.Removal11 = strRemoval_Keys(11)
                    Else
                        .MCFiles.Tag11 = ""
                        .MCFiles.Insertion11 = ""
                        .MCFiles.Removal11 = ""
                    End If

                    If lstMCFiles.Items.Count >= 12 Then
                        GDM.idxData_MCFiles = Mid(lstMCFiles.Items.Item(shtMCFile_Row), Len(lstMCFiles.Items.Item(shtMCFile_Row)) - 4, 5).Trim
                        shtMCFile_Row = shtMCFile_Row + 1

                        .MCFiles.Tag12 = GDM.Retrieve_MCFTag(GDM.idxData_MCFiles, True)
                        .MCFiles.Insertion12 = strInsertion_Keys(12)
                        .MCFiles.Removal12 = strRemoval_Keys(12)
                    Else
                        .MCFiles.Tag12 = ""
                        .MCFiles.Insertion12 = ""
                        .MCFiles.Removal12 = ""
                    End If

                    If lstMCFiles.Items.Count >= 13 Then
                        GDM.idxData_MCFiles = Mid(lstMCFiles.Items.Item(shtMCFile_Row), Len(lstMCFiles.Items.Item(shtMCFile_Row)) - 4, 5).Trim
                        shtMCFile_Row = shtMCFile_Row + 1

                        .MCFiles.Tag13 = GDM.Retrieve_MCFTag(GDM.idxData_MCFiles, True)
                        .MCFiles.Insertion13 = strInsertion_Keys(13)
                        .MCFiles.Removal13 = strRemoval_Keys(13)
                    Else
                        .MCFiles.Tag13 = ""
                        .MCFiles.Insertion13 = ""
                        .MCFiles.Removal13 = ""
                    End If

                    If lstMCFiles.Items.Count >= 14 Then
                        GDM.idxData_MCFiles = Mid(lstMCFiles.Items.Item(shtMCFile_Row), Len(lstMCFiles.Items.Item(shtMCFile_Row)) - 4, 5).Trim
                        shtMCFile_Row = shtMCFile_Row + 1

                        .MCFiles.Tag14 = GDM.Retrieve_MCFTag(GDM.idxData_MCFiles, True)
                        .MCFiles.Insertion14 = strInsertion_Keys(14)
                        .MCFiles.Removal14 = strRemoval_Keys(14)
                    Else
                        .MCFiles.Tag14 = ""
                        .MCFiles.Insertion14 = ""
                        .MCFiles.Removal14 = ""
                    End If

                    If lstMCFiles.Items.Count >= 15 Then
                        GDM.idxData_MCFiles = Mid(lstMCFiles.Items.Item(shtMCFile_Row), Len(lstMCFiles.Items.Item(shtMCFile_Row)) - 4, 5).Trim
                        shtMCFile_Row = shtMCFile_Row + 1

                        .MCFiles.Tag15 = GDM.Retrieve_MCFTag(GDM.idxData_MCFiles, True)
                        .MCFiles.Insertion15 = strInsertion_Keys(15)
                        .MCFiles.Removal15 = strRemoval_Keys(15)
                    Else
                        .MCFiles.Tag15 = ""
                        .MCFiles.Insertion15 = ""
                        .MCFiles.Removal15 = ""
                    End If

                    If lstMCFiles.Items.Count >= 16 Then
                        GDM.idxData_MCFiles = Mid(lstMCFiles.Items.Item(shtMCFile_Row), Len(lstMCFiles.Items.Item(shtMCFile_Row)) - 4, 5).Trim
                        shtMCFile_Row = shtMCFile_Row + 1

                        .MCFiles.Tag16 = GDM.Retrieve_MCFTag(GDM.idxData_MCFiles, True)
                        .MCFiles.Insertion16 = strInsertion_Keys(16)
                        .MCFiles.Removal16 = strRemoval_Keys(16)
                    Else
                        .MCFiles.Tag16 = ""
                        .MCFiles.Insertion16 = ""
                        .MCFiles.Removal16 = ""
                    End If

                    If lstMCFiles.Items.Count >= 17 Then
                        GDM.idxData_MCFiles = Mid(lstMCFiles.Items.Item(shtMCFile_Row), Len(lstMCFiles.Items.Item(shtMCFile_Row)) - 4, 5).Trim
                        shtMCFile_Row = shtMCFile_Row + 1

                        .MCFiles.Tag17 = GDM.Retrieve_MCFTag(GDM.idxData_MCFiles, True)
                        .MCFiles.Insertion17 = strInsertion_Keys(17)
                        .MCFiles.Removal17 = strRemoval_Keys(17)
                    Else
                        .MCFiles.Tag17 = ""
                        .MCFiles.Insertion17 = ""
                        .MCFiles.Removal17 = ""
                    End If

                    If lstMCFiles.Items.Count >= 18 Then
                        GDM.idxData_MCFiles = Mid(lstMCFiles.Items.Item(shtMCFile_Row), Len(lstMCFiles.Items.Item(shtMCFile_Row)) - 4, 5).Trim
                        shtMCFile_Row = shtMCFile_Row + 1

                        .MCFiles.Tag18 = GDM.Retrieve_MCFTag(GDM.idxData_MCFiles, True)
                        .MCFiles.Insertion18 = strInsertion_Keys(18)
                        .MCFiles.Removal18 = strRemoval_Keys(18)
                    Else
                        .MCFiles.Tag18 = ""
                        .MCFiles.Insertion18 = ""
                        .MCFiles.Removal18 = ""
                    End If

                    If lstMCFiles.Items.Count >= 19 Then
                        GDM.idxData_MCFiles = Mid(lstMCFiles.Items.Item(shtMCFile_Row), Len(lstMCFiles.Items.Item(shtMCFile_Row)) - 4, 5).Trim
                        shtMCFile_Row = shtMCFile_Row + 1

                        .MCFiles.Tag19 = GDM.Retrieve_MCFTag(GDM.idxData_MCFiles, True)
                        .MCFiles.Insertion19 = strInsertion_Keys(19)
                        .MCFiles.Removal19 = strRemoval_Keys(19)
                    Else
                        .MCFiles.Tag19 = ""
                        .MCFiles.Insertion19 = ""
                        .MCFiles.Removal19 = ""
                    End If

                    ' With exactly 20 rows, shtMCFile_Row is 19 here, so this slot takes the
                    ' list's last row.
                    If lstMCFiles.Items.Count >= 20 Then
                        GDM.idxData_MCFiles = Mid(lstMCFiles.Items.Item(shtMCFile_Row), Len(lstMCFiles.Items.Item(shtMCFile_Row)) - 4, 5).Trim
                        shtMCFile_Row = shtMCFile_Row + 1

                        .MCFiles.Tag20 = GDM.Retrieve_MCFTag(GDM.idxData_MCFiles, True)
                        .MCFiles.Insertion20 = strInsertion_Keys(20)
                        .MCFiles.Removal20 = strRemoval_Keys(20)
                    Else
                        .MCFiles.Tag20 = ""
                        .MCFiles.Insertion20 = ""
                        .MCFiles.Removal20 = ""
                    End If
                End With

            Else
                ' Reached when the edit-mode search found nothing and GDM.Nav.db_Data_Missions
                ' also returned False. No field has been written, and the function returns False.
                MessageBox.Show("Unable to save Mission Record")

                Exit Function
            End If

            ' True is returned only after the With block has filled every field and all 20 slots.
            Return True

        End If

    End Function


End Class
