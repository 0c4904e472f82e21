' Runs the company editor's buttons: deleting a company, opening its file pool and statistics, and
' adding, editing or removing its four server slots. The handlers share the module arrays
' Data_Companies, Data_Missions and Data_MCFiles, reached through cursor indexes such as
' idxData_Companies that Nav and Search calls move. Each handler either saves and restores that
' cursor or looks the company up again by its listed name before writing. Deleting a company
' cascades to its servers, missions and file pool. It then shifts the later company records and
' the 40-by-40 Aff matrix down one place and writes all four tables. Prepare_Company_Creation
' rebuilds the company list and the button states afterwards.
Option Strict Off
Option Explicit On

Partial Public Class company
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' When True, Prepare_Company_Creation also lists companies flagged as game companies;
	''' otherwise they are hidden.
	''' </summary>
	Public blnGame_Only_Override As Boolean
#Region "Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Removes the selected company and everything tied to it. It then closes the gap it leaves in
    ''' both the record array and every company's Aff1..Aff40 columns, and saves all four tables.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim strMessage, strCompany_Preset_Tag As String
        ' Row r, columns 1..40 hold the Aff values of the r-th company visited; row 0 and column 0
        ' are never used.
        Dim aryData_Temp(40, 40) As Short
        Dim intArrayLevel, idx_bak As Short
        Dim idx_Counter, Index As Short

        strMessage = "Are you sure you want to Delete " & Data_Companies(idxData_Companies).strName & vbNewLine & "By Removing a company you also destroy all of their" & vbNewLine & "Servers, Mission File Pools, and Funded or Targeted Missions."
        intArrayLevel = 1
        ' The navigation passes below move idxData_Companies, so the deleted company's position is
        ' kept here for the shifting steps.
        idx_bak = idxData_Companies
        ' This 8-character lowercase key identifies the company's file-pool entries; btnMCFiles
        ' builds the same kind of key from the listed name.
        strCompany_Preset_Tag = Truncate.Truncate(Data_Companies(idxData_Companies).strName, 8).ToLower.Trim

        ' Button2 (No) is the default, so pressing Enter cancels the delete.
        If MessageBox.Show(strMessage, "Delete Company", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The With target is fixed when the block starts, so .strName and the server fields keep
        ' referring to the deleted company while the passes below move idxData_Companies.
        With Data_Companies(idxData_Companies)
            ' All four slots are passed, whether filled or empty.
            Delete_Data_Servers(.strServer1, "", False)
            Delete_Data_Servers(.strServer2, "", False)
            Delete_Data_Servers(.strServer3, "", False)
            Delete_Data_Servers(.strServer4, "", False)

            ' Missions funded by or targeting this company, matched by name, are only marked
            ' inactive and the live count is reduced; the records stay in place.
            If Nav.db_Data_Missions("first") = True Then
                Do
                    If Data_Missions(idxData_Missions).strFunded_By = .strName Or Data_Missions(idxData_Missions).strTarget_Company = .strName Then
                        Data_Missions(idxData_Missions).blnActive_Record = False
                        intData_Missions_Records -= 1
                    End If
                Loop Until Nav.db_Data_Missions("next") = False
            End If

            If Nav.db_Data_MCFiles("first") = True Then
                Do
                    ' Characters 3 to 10 of the relations string, trimmed, are compared with the
                    ' company key; matching file records are deactivated and every field is
                    ' blanked.
                    If Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 3, 8).Trim = strCompany_Preset_Tag Then
                        Data_MCFiles(idxData_MCFiles).blnActive_Record = False
                        Data_MCFiles(idxData_MCFiles).strFile_Name = ""
                        Data_MCFiles(idxData_MCFiles).strFile_Directory = ""
                        Data_MCFiles(idxData_MCFiles).strFile_Type = ""
                        Data_MCFiles(idxData_MCFiles).intFile_Size = 0
                        Data_MCFiles(idxData_MCFiles).intEncrypted = 0
                        Data_MCFiles(idxData_MCFiles).intCompressed = 0
                        Data_MCFiles(idxData_MCFiles).strFile_Data = ""
                        Data_MCFiles(idxData_MCFiles).strProgram_Relations = ""
                        Data_MCFiles(idxData_MCFiles).blnFile_System = False
                        intData_MCFiles_Records -= 1
                    End If
                Loop Until Nav.db_Data_MCFiles("next") = False
            End If

            ' Copies every visited company's Aff values into the matrix. The write-back below
            ' stores row r into Data_Companies(r-1), so rows match records only if this pass
            ' visits them in index order from 0.
            If Nav.db_Data_Companies("first") = True Then
                Do
                    With Data_Companies(idxData_Companies)
                        aryData_Temp(intArrayLevel, 1) = .Aff1
                        aryData_Temp(intArrayLevel, 2) = .Aff2
                        aryData_Temp(intArrayLevel, 3) = .Aff3
                        aryData_Temp(intArrayLevel, 4) = .Aff4
                        aryData_Temp(intArrayLevel, 5) = .Aff5
                        aryData_Temp(intArrayLevel, 6) = .Aff6
                        aryData_Temp(intArrayLevel, 7) = .Aff7
                        aryData_Temp(intArrayLevel, 8) = .Aff8
                        aryData_Temp(intArrayLevel, 9) = .Aff9
                        aryData_Temp(intArrayLevel, 10) = .Aff10
                        aryData_Temp(intArrayLevel, 11) = .Aff11
                        aryData_Temp(intArrayLevel, 12) = .Aff12
                        aryData_Temp(intArrayLevel, 13) = .Aff13
                        aryData_Temp(intArrayLevel, 14) = .Aff14
                        aryData_Temp(intArrayLevel, 15) = .Aff15
                        aryData_Temp(intArrayLevel, 16) = .Aff16
                        aryData_Temp(intArrayLevel, 17) = .Aff17
                        aryData_Temp(intArrayLevel, 18) = .Aff18
                        aryData_Temp(intArrayLevel, 19) = .Aff19
                        aryData_Temp(intArrayLevel, 20) = .Aff20
                        aryData_Temp(intArrayLevel, 21) = .Aff21
                        aryData_Temp(intArrayLevel, 22) = .Aff22
                        aryData_Temp(intArrayLevel, 23) = .Aff23
                        aryData_Temp(intArrayLevel, 24) = .Aff24
                        aryData_Temp(intArrayLevel, 25) = .Aff25
                        aryData_Temp(intArrayLevel, 26) = .Aff26
                        aryData_Temp(intArrayLevel, 27) = .Aff27
                        aryData_Temp(intArrayLevel, 28) = .Aff28
                        aryData_Temp(intArrayLevel, 29) = .Aff29
                        aryData_Temp(intArrayLevel, 30) = .Aff30
                        aryData_Temp(intArrayLevel, 31) = .Aff31
                        aryData_Temp(intArrayLevel, 32) = .Aff32
                        aryData_Temp(intArrayLevel, 33) = .Aff33
                        aryData_Temp(intArrayLevel, 34) = .Aff34
                        aryData_Temp(intArrayLevel, 35) = .Aff35
                        aryData_Temp(intArrayLevel, 36) = .Aff36
                        aryData_Temp(intArrayLevel, 37) = .Aff37
                        aryData_Temp(intArrayLevel, 38) = .Aff38
                        aryData_Temp(intArrayLevel, 39) = .Aff39
                        aryData_Temp(intArrayLevel, 40) = .Aff40

                        intArrayLevel += 1
                    End With
                Loop Until Nav.db_Data_Companies("next") = False
                ' intArrayLevel ends one past the last filled row; it is reset to 1 before the
                ' write-back, so this count is not used afterwards.
                intArrayLevel -= 1
                ' Example with idx_bak = 2: records 3..39 each move down one slot, so record 2 is
                ' overwritten by record 3. In each non-empty row, Aff3 takes Aff4's value and so
                ' on up to Aff39, and Aff40 becomes 50. Matrix rows 4..40 then move up one,
                ' replacing row 3.
                For Index = 1 To 39
                    If Index >= idx_bak + 1 Then
                        ' Only the named fields move here; the Aff fields move through the matrix.
                        With Data_Companies(Index - 1)
                            .blnActive_Record = Data_Companies(Index).blnActive_Record
                            .blnGame_Company = Data_Companies(Index).blnGame_Company
                            .strSector = Data_Companies(Index).strSector
                            .strName = Data_Companies(Index).strName
                            .strAgent1 = Data_Companies(Index).strAgent1
                            .strAgent2 = Data_Companies(Index).strAgent2
                            .strAgent3 = Data_Companies(Index).strAgent3
                            .strServer1 = Data_Companies(Index).strServer1
                            .strServer2 = Data_Companies(Index).strServer2
                            .strServer3 = Data_Companies(Index).strServer3
                            .strServer4 = Data_Companies(Index).strServer4

                            .intAssets = Data_Companies(Index).intAssets
                        End With
                    End If

                    ' A row whose first Aff value is 0 is treated as unused, and its columns are
                    ' not shifted.
                    If aryData_Temp(Index, 1) <> 0 Then
                        ' Column idx_bak+1 belongs to the deleted company; each later column moves
                        ' one place left.
                        For idx_Counter = idx_bak + 1 To 39
                            aryData_Temp(Index, idx_Counter) = aryData_Temp(Index, idx_Counter + 1)
                        Next
                        ' After the For loop idx_Counter is 40, so the freed last column is set to
                        ' 50.
                        aryData_Temp(Index, idx_Counter) = 50
                    End If
                Next
                ' Rows shift up over the deleted company's row. Only columns 1..39 move, and each
                ' source row is zeroed in those columns after copying.
                For Index = idx_bak + 1 To 39
                    For idx_Counter = 1 To 39
                        aryData_Temp(Index, idx_Counter) = aryData_Temp(Index + 1, idx_Counter)
                        aryData_Temp(Index + 1, idx_Counter) = 0
                    Next
                Next

                ' This clears the active flag on the record at idxData_Companies as the navigation
                ' pass left it, not at idx_bak.
                Data_Companies(idxData_Companies).blnActive_Record = False
                intData_Companies_Records -= 1

                ' Writes all 40 matrix rows back into Data_Companies(0..39), active or not.
                intArrayLevel = 1
                Do
                    With Data_Companies(intArrayLevel - 1)
                        .Aff1 = aryData_Temp(intArrayLevel, 1)
                        .Aff2 = aryData_Temp(intArrayLevel, 2)
                        .Aff3 = aryData_Temp(intArrayLevel, 3)
                        .Aff4 = aryData_Temp(intArrayLevel, 4)
                        .Aff5 = aryData_Temp(intArrayLevel, 5)
                        .Aff6 = aryData_Temp(intArrayLevel, 6)
                        .Aff7 = aryData_Temp(intArrayLevel, 7)
                        .Aff8 = aryData_Temp(intArrayLevel, 8)
                        .Aff9 = aryData_Temp(intArrayLevel, 9)
                        .Aff10 = aryData_Temp(intArrayLevel, 10)
                        .Aff11 = aryData_Temp(intArrayLevel, 11)
                        .Aff12 = aryData_Temp(intArrayLevel, 12)
                        .Aff13 = aryData_Temp(intArrayLevel, 13)
                        .Aff14 = aryData_Temp(intArrayLevel, 14)
                        .Aff15 = aryData_Temp(intArrayLevel, 15)
                        .Aff16 = aryData_Temp(intArrayLevel, 16)
                        .Aff17 = aryData_Temp(intArrayLevel, 17)
                        .Aff18 = aryData_Temp(intArrayLevel, 18)
                        .Aff19 = aryData_Temp(intArrayLevel, 19)
                        .Aff20 = aryData_Temp(intArrayLevel, 20)
                        .Aff21 = aryData_Temp(intArrayLevel, 21)
                        .Aff22 = aryData_Temp(intArrayLevel, 22)
                        .Aff23 = aryData_Temp(intArrayLevel, 23)
                        .Aff24 = aryData_Temp(intArrayLevel, 24)
                        .Aff25 = aryData_Temp(intArrayLevel, 25)
                        .Aff26 = aryData_Temp(intArrayLevel, 26)
                        .Aff27 = aryData_Temp(intArrayLevel, 27)
                        .Aff28 = aryData_Temp(intArrayLevel, 28)
                        .Aff29 = aryData_Temp(intArrayLevel, 29)
                        .Aff30 = aryData_Temp(intArrayLevel, 30)
                        .Aff31 = aryData_Temp(intArrayLevel, 31)
                        .Aff32 = aryData_Temp(intArrayLevel, 32)
                        .Aff33 = aryData_Temp(intArrayLevel, 33)
                        .Aff34 = aryData_Temp(intArrayLevel, 34)
                        .Aff35 = aryData_Temp(intArrayLevel, 35)
                        .Aff36 = aryData_Temp(intArrayLevel, 36)
                        .Aff37 = aryData_Temp(intArrayLevel, 37)
                        .Aff38 = aryData_Temp(intArrayLevel, 38)
                        .Aff39 = aryData_Temp(intArrayLevel, 39)
                        .Aff40 = aryData_Temp(intArrayLevel, 40)

                        intArrayLevel += 1
                    End With
                Loop Until intArrayLevel > 40
            End If

            ' Companies, servers, missions and file pools are saved in turn after all in-memory
            ' changes are complete.
            Write_DB.db_Data_Companies()
            Write_DB.db_Data_Servers()
            Write_DB.db_Data_Missions()
            Write_DB.db_Data_MCFiles()

            ' Rebuilds the form after the record array has changed under it;
            ' Prepare_Company_Creation also reloads the company list.
            Reset_Form_Data()
            Reset_Company_Sliders()
            Prepare_Company_Creation()
            Fill_Sectors(lstSectors.Text)
        End With

    End Sub

    ''' <summary>
    ''' Opens the file-pool editor for the listed company. The key is the first 8 characters of the
    ''' listed name, lowercased and trimmed, and the pool is loaded before the dialog is shown.
    ''' </summary>
    Private Sub btnMCFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMCFiles.Click
        Dim frm_Page As New mcfiles
        frm_Page.strCompany_Preset_Tag = Mid(lstCompanies.Text, 1, 8).ToLower.Trim
        frm_Page.Download_File_Pool()
        frm_Page.ShowDialog()
        frm_Page.Dispose()
    End Sub
    ''' <summary>
    ''' The statistics dialog may move idxData_Companies, so the cursor is restored after it closes.
    ''' </summary>
    Private Sub btnStats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStats.Click
        Dim frm_Page As New statistics
        Dim idx_bak As Short = idxData_Companies

        frm_Page.ShowDialog()
        idxData_Companies = idx_bak
        frm_Page.Dispose()
    End Sub
    ''' <summary>
    ''' Adds a server into the company's first empty slot through the server dialog.
    ''' </summary>
    Private Sub btnAdd_Server_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd_Server.Click
        Dim frm_Page As New server

        ' Slots fill in order and removals shift later slots up, so a filled fourth slot means all
        ' four are taken.
        If lblServer4.Text <> "" Then
            MessageBox.Show("This company already owns their maximum number of servers.")
            Exit Sub
        End If

        frm_Page.strOwned_by_Company = lstCompanies.Text
        ' An empty name prepares the dialog for a server not yet listed on this form.
        frm_Page.Prepare_Existing_Server("")
        If frm_Page.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The IP is written into a company record only when the company search by listed name
            ' succeeds; the labels follow the same branch.
            If Search.db_Data_Companies(lstCompanies.Text, False, True) = True Then
                ' Each label shows the server name while the record keeps the IP; the first empty
                ' label decides the slot.
                If lblServer1.Text = "" Then
                    lblServer1.Text = frm_Page.strServer_Name
                    lblServer_IP1.Text = frm_Page.strServer_IP
                    Data_Companies(idxData_Companies).strServer1 = frm_Page.strServer_IP
                ElseIf lblServer2.Text = "" Then
                    lblServer2.Text = frm_Page.strServer_Name
                    lblServer_IP2.Text = frm_Page.strServer_IP
                    Data_Companies(idxData_Companies).strServer2 = frm_Page.strServer_IP
                ElseIf lblServer3.Text = "" Then
                    lblServer3.Text = frm_Page.strServer_Name
                    lblServer_IP3.Text = frm_Page.strServer_IP
                    Data_Companies(idxData_Companies).strServer3 = frm_Page.strServer_IP
                ElseIf lblServer4.Text = "" Then
                    lblServer4.Text = frm_Page.strServer_Name
                    lblServer_IP4.Text = frm_Page.strServer_IP
                    Data_Companies(idxData_Companies).strServer4 = frm_Page.strServer_IP
                End If
            End If
            ' Runs after any OK result, even if the search failed.
            Server_Option_Buttons()
        End If
        frm_Page.Dispose()
    End Sub
    ''' <summary>
    ''' Edits the server in slot 1. Slots 2 to 4 below repeat this pattern with their own label and
    ''' field: re-find the company by its listed name, then store the returned name in the label and
    ''' the returned IP in the record.
    ''' </summary>
    Private Sub btnEdit_Server1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit_Server1.Click
        Dim frm_Page As New server

        frm_Page.strOwned_by_Company = lstCompanies.Text
        frm_Page.Prepare_Existing_Server(lblServer1.Text)
        If frm_Page.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Search.db_Data_Companies(lstCompanies.Text, False, True) Then
                lblServer1.Text = frm_Page.strServer_Name
                lblServer_IP1.Text = frm_Page.strServer_IP
                Data_Companies(idxData_Companies).strServer1 = frm_Page.strServer_IP
                Server_Option_Buttons()
            End If
        End If
        frm_Page.Dispose()
    End Sub
    Private Sub btnEdit_Server2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit_Server2.Click
        Dim frm_Page As New server

        frm_Page.strOwned_by_Company = lstCompanies.Text
        frm_Page.Prepare_Existing_Server(lblServer2.Text)
        If frm_Page.ShowDialog = Windows.Forms.DialogResult.OK Then

            If Search.db_Data_Companies(lstCompanies.Text, False, True) Then
                lblServer2.Text = frm_Page.strServer_Name
                lblServer_IP2.Text = frm_Page.strServer_IP
                Data_Companies(idxData_Companies).strServer2 = frm_Page.strServer_IP
                Server_Option_Buttons()
            End If
        End If
        frm_Page.Dispose()
    End Sub
    Private Sub btnEdit_Server3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit_Server3.Click
        Dim frm_Page As New server

        frm_Page.strOwned_by_Company = lstCompanies.Text
        frm_Page.Prepare_Existing_Server(lblServer3.Text)
        If frm_Page.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Search.db_Data_Companies(lstCompanies.Text, False, True) Then
                lblServer3.Text = frm_Page.strServer_Name
                lblServer_IP3.Text = frm_Page.strServer_IP
                Data_Companies(idxData_Companies).strServer3 = frm_Page.strServer_IP
                Server_Option_Buttons()
            End If
        End If
        frm_Page.Dispose()
    End Sub
    Private Sub btnEdit_Server4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit_Server4.Click
        Dim frm_Page As New server

        frm_Page.strOwned_by_Company = lstCompanies.Text
        frm_Page.Prepare_Existing_Server(lblServer4.Text)
        If frm_Page.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Search.db_Data_Companies(lstCompanies.Text, False, True) Then
                lblServer4.Text = frm_Page.strServer_Name
                lblServer_IP4.Text = frm_Page.strServer_IP
                Data_Companies(idxData_Companies).strServer4 = frm_Page.strServer_IP
                Server_Option_Buttons()
            End If
        End If
        frm_Page.Dispose()
    End Sub
    ''' <summary>
    ''' Removes the server in slot 1 and moves slots 2 to 4 up one place. Example: A, B, C, D
    ''' becomes B, C, D, "" and calls Delete_Data_Servers(A, B, True).
    ''' </summary>
    Private Sub btnRemove_Server1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove_Server1.Click
        Dim strMessage, strServer1 As String
        strMessage = "Deleteing this server may affect some Static Missions." & vbNewLine & "Are you sure you want to delete server (" & btnRemove_Server1.Text & ")"
        If MessageBox.Show(strMessage, "Delete Sever?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            With Data_Companies(idxData_Companies)
                ' The removed IP is kept before the shift overwrites it.
                strServer1 = .strServer1
                .strServer1 = .strServer2
                lblServer1.Text = lblServer2.Text
                lblServer_IP1.Text = lblServer_IP2.Text
                .strServer2 = .strServer3
                lblServer2.Text = lblServer3.Text
                lblServer_IP2.Text = lblServer_IP3.Text
                .strServer3 = .strServer4
                lblServer3.Text = lblServer4.Text
                lblServer_IP3.Text = lblServer_IP4.Text
                .strServer4 = ""
                lblServer4.Text = ""
                lblServer_IP4.Text = ""

                ' Runs after the shift, so the second argument is the company's new first server
                ' IP, or "" if no servers remain.
                Delete_Data_Servers(strServer1, .strServer1, True)
                Server_Option_Buttons()

                ' The server and mission tables are written here; the company's shifted server
                ' fields are saved when the editor closes.
                Write_DB.db_Data_Servers()
                Write_DB.db_Data_Missions()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Removes slot 2 and moves 3 and 4 up. Example: A, B, C, D becomes A, C, D, "" and calls
    ''' Delete_Data_Servers(B, A, True).
    ''' </summary>
    Private Sub btnRemove_Server2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove_Server2.Click
        Dim strMessage, strServer2 As String

        strMessage = "Deleteing this server may affect some Static Missions." & vbNewLine & "Are you sure you want to delete server (" & btnRemove_Server2.Text & ")"
        If MessageBox.Show(strMessage, "Delete Sever?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            With Data_Companies(idxData_Companies)
                strServer2 = .strServer2
                .strServer2 = .strServer3
                lblServer2.Text = lblServer3.Text
                lblServer_IP2.Text = lblServer_IP3.Text
                .strServer3 = .strServer4
                lblServer3.Text = lblServer4.Text
                lblServer_IP3.Text = lblServer_IP4.Text
                .strServer4 = ""
                lblServer4.Text = ""
                lblServer_IP4.Text = ""

                Delete_Data_Servers(strServer2, .strServer1, True)
                Server_Option_Buttons()
                Write_DB.db_Data_Servers()
                Write_DB.db_Data_Missions()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Removes slot 3 and moves slot 4 up. Example: A, B, C, D becomes A, B, D, "" and calls
    ''' Delete_Data_Servers(C, A, True).
    ''' </summary>
    Private Sub btnRemove_Server3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove_Server3.Click
        Dim strMessage, strServer3 As String

        strMessage = "Deleteing this server may affect some Static Missions." & vbNewLine & "Are you sure you want to delete server (" & btnRemove_Server3.Text & ")"
        If MessageBox.Show(strMessage, "Delete Sever?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            With Data_Companies(idxData_Companies)
                strServer3 = .strServer3
                .strServer3 = .strServer4
                lblServer3.Text = lblServer4.Text
                lblServer_IP3.Text = lblServer_IP4.Text
                .strServer4 = ""
                lblServer4.Text = ""
                lblServer_IP4.Text = ""

                Delete_Data_Servers(strServer3, .strServer1, True)
                Server_Option_Buttons()
                Write_DB.db_Data_Servers()
                Write_DB.db_Data_Missions()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Removes slot 4; no shift is needed because it is the last slot.
    ''' </summary>
    Private Sub btnRemove_Server4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove_Server4.Click
        Dim strMessage, strServer4 As String

        strMessage = "Deleteing this server may affect some Static Missions." & vbNewLine & "Are you sure you want to delete server (" & btnRemove_Server4.Text & ")"
        If MessageBox.Show(strMessage, "Delete Sever?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            With Data_Companies(idxData_Companies)
                strServer4 = .strServer4
                .strServer4 = ""
                lblServer4.Text = ""
                lblServer_IP4.Text = ""

                Delete_Data_Servers(strServer4, .strServer1, True)
                Server_Option_Buttons()
                Write_DB.db_Data_Servers()
                Write_DB.db_Data_Missions()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Refills the company list from the active records, keeps the previous selection position
    ''' where possible, and sets which buttons are enabled.
    ''' </summary>
    Private Sub Prepare_Company_Creation()
        Dim SelectedIndex As Short

        SelectedIndex = lstCompanies.SelectedIndex
        ' With nothing selected, the first entry is chosen after the refill.
        If SelectedIndex = -1 Then SelectedIndex = 0

        lstCompanies.Items.Clear()

        If Nav.db_Data_Companies("first") = True Then
            Do
                ' Game companies appear only when blnGame_Only_Override is set.
                If Data_Companies(idxData_Companies).blnGame_Company = False Or blnGame_Only_Override = True Then
                    lstCompanies.Items.Add(Data_Companies(idxData_Companies).strName)
                End If
            Loop Until Nav.db_Data_Companies("next") = False
            ' The saved position can be past the end once the list has shrunk, for example after a
            ' delete; the error is ignored and the list stays unselected.
            Try
                lstCompanies.SelectedIndex = SelectedIndex
            Catch
            End Try
        End If

        Lock_Controls()

        ' An empty list leaves nothing to edit, delete or add to, so those buttons are disabled.
        If lstCompanies.Items.Count = 0 Then
            btnEdit.Enabled = False
            btnDelete.Enabled = False
            btnAdd_Server.Enabled = False
            btnMCFiles.Enabled = False
        End If

        ' Statistics are enabled only when at least 4 company records are active.
        If intData_Companies_Records >= 4 Then
            btnStats.Enabled = True
        Else
            btnStats.Enabled = False
        End If
    End Sub
End Class
