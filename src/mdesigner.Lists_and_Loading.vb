' Fills the mission designer form's lists from the shared company, server, mission and MCFile
' tables, and keeps the modify keys of each attached MCFile in step with the MCFile selection.
' Load_Mission drives a load. It fills the funder list, then the target company list, then the
' target server list, then the continued and retaliation lists, and each of these reads the
' selection the one before it left; it then rebuilds the mission's MCFile list with
' Fill_Loaded_MCFiles. The strRemoval_Keys and strInsertion_Keys arrays hold one key pair per
' lstMCFiles row, at slot row+1. idxPrevious_MCF records which slot the keys on screen belong to,
' so Store_MCF_Keys must run before that index moves. Download_File_Pool builds the file pool and
' then prunes entries already in lstMCFiles, while most fill routines count list rows up to the
' wanted item and then either select it or report it missing in a message box.
Option Explicit On

Partial Public Class mdesigner
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the keys on screen into the slot of the Modify file last selected in lstMCFiles.
    ''' Save_Mission and the dialog generator call it too, so keys still on screen are kept.
    ''' </summary>
    Private Sub Store_MCF_Keys()
        Dim idxOld_MCF As Int16

        ' Slots count from 1 but list rows from 0, so slot 3 is row 2. With no earlier selection
        ' the slot is 0 and the row -1, whose lookup throws; the empty Catch below swallows that,
        ' so nothing is stored.
        idxOld_MCF = idxPrevious_MCF - 1

        'Store data from previous MCFile
        Try
            ' Only entries that pass the HAS_Embedded_Value test for "Modify" carry keys; for any
            ' other entry the stored slots are left as they were.
            If HAS_Embedded_Value.HAS_Embedded_Value(lstMCFiles.Items.Item(idxOld_MCF), "Modify", False) Then
                ' The keys of the entry being left must be saved before the selection handler
                ' moves idxPrevious_MCF on, or they would land in the new entry's slot.
                strRemoval_Keys(idxPrevious_MCF) = lstRemoval_Key.Text.Trim
                ' A blank insertion box stores an empty string, otherwise the trimmed text is
                ' kept.
                If txtInsertion_Key.Text <> "" Then
                    strInsertion_Keys(idxPrevious_MCF) = txtInsertion_Key.Text.Trim
                Else
                    strInsertion_Keys(idxPrevious_MCF) = ""
                End If
            End If
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Saves the keys of the entry being left, moves idxPrevious_MCF to the new entry's slot and
    ''' loads that slot into the key controls, showing the key panel only for Modify entries.
    ''' </summary>
    Private Sub lstMCFiles_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMCFiles.SelectedIndexChanged

        Store_MCF_Keys()

        ' Key slots are numbered from 1 (SelectedIndex 0 gives slot 1), as Fill_Loaded_MCFiles
        ' fills them; no selection gives slot 0.
        idxPrevious_MCF = CShort(lstMCFiles.SelectedIndex + 1)


        'Download data to controls
        If HAS_Embedded_Value.HAS_Embedded_Value(lstMCFiles.Text, "Modify", False) Then
            ' Passing False lists keys from the file selected in lstMCFiles rather than the pool.
            ' This runs before the insertion box is set because selecting the stored removal key
            ' fires lstRemoval_Key_SelectedIndexChanged, which copies that key into
            ' txtInsertion_Key; the next step then puts the stored insertion key back.
            Fill_Removal_Keys_List(strRemoval_Keys(idxPrevious_MCF), False)
            txtInsertion_Key.Text = strInsertion_Keys(idxPrevious_MCF)
            Display_MOD_Keys(True)
        Else
            ' Other entries have no keys, so the key controls are emptied and the panel hidden.
            lstRemoval_Key.Items.Clear()
            txtInsertion_Key.Clear()
            Display_MOD_Keys(False)
        End If

    End Sub
    ''' <summary>
    ''' Picking a removal key copies it into the insertion box as a starting value; the blank first
    ''' row is ignored so the insertion key is not wiped.
    ''' </summary>
    Private Sub lstRemoval_Key_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstRemoval_Key.SelectedIndexChanged

        If lstRemoval_Key.Text.Trim <> "" Then txtInsertion_Key.Text = lstRemoval_Key.Text.Trim

    End Sub
    ''' <summary>
    ''' Clicking the pool label shows or hides the filter selector.
    ''' </summary>
    Private Sub lblPool_Label_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPool_Label.Click

        If btnFilter.Visible = True Then
            btnFilter.Visible = False
        Else
            btnFilter.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' A new filter choice rebuilds the pool with that filter and hides the selector again.
    ''' </summary>
    Private Sub btnFilter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFilter.SelectedIndexChanged

        Download_File_Pool()
        btnFilter.Visible = False

    End Sub

#Region ":: General Subroutines"

    ''' <summary>
    ''' Sizes the pool list around the key panel. Example: with pnlKeys.Top 300, pnlKeys.Height 100
    ''' and lstPool_Files.Top 50, the list is 242 high while the panel shows (leaving an 8-pixel
    ''' gap) and 350 high while it is hidden, reaching the panel's bottom edge.
    ''' </summary>
    Private Sub Display_MOD_Keys(ByVal blnShow As Boolean)
        If blnShow = True Then
            lstPool_Files.Height = pnlKeys.Top - 8 - lstPool_Files.Top
            pnlKeys.Visible = True
        Else
            pnlKeys.Visible = False
            lstPool_Files.Height = pnlKeys.Top + pnlKeys.Height - lstPool_Files.Top
        End If
    End Sub

#Region ":: Comboboxes Subs"

    ''' <summary>
    ''' Lists every company from the company table, preceded by [SOURCE] and [RIVAL] when
    ''' blnGame_Only_Override is set, and selects strSelect_Item; intCtr counts the row the wanted
    ''' name will take.
    ''' </summary>
    Private Sub Fill_Funding_Company_List(Optional ByVal strSelect_Item As String = "")
        'Purpose: Filter out the embedded companies of missions
        Dim blnSelected As Boolean
        Dim intCtr As Int16

        lstFunder.Items.Clear()
        ' Both target lists are disabled here; Fill_Target_Company_List turns them back on.
        lstTarget_Company.Enabled = False
        lstTarget_Server.Enabled = False

        If blnGame_Only_Override = True Then
            lstFunder.Items.Add("[SOURCE]")
            lstFunder.Items.Add("[RIVAL]")

            ' The two pseudo entries take rows 0 and 1, so company rows start at 2. A pseudo name
            ' is selected by its fixed row, and blnSelected then stops the loop below from
            ' counting further.
            intCtr += 2
            If strSelect_Item = "[SOURCE]" Then
                blnSelected = True
                intCtr = 0
            ElseIf strSelect_Item = "[RIVAL]" Then
                blnSelected = True
                intCtr = 1
            End If

        End If

        ' Each company before the match adds one to intCtr. Example: override on, companies A, B,
        ' C and strSelect_Item B: intCtr goes from 2 to 3 at A, B matches, and row 3 is selected,
        ' which holds B.
        If Nav.db_Data_Companies("first") = True Then

            Do
                If Data_Companies(idxData_Companies).strName = strSelect_Item Then
                    blnSelected = True
                Else
                    If blnSelected = False Then intCtr += 1
                End If

                lstFunder.Items.Add(Data_Companies(idxData_Companies).strName)

            Loop Until Nav.db_Data_Companies("next") = False
        End If

        ' An empty list closes the form after the message; with the override on, the two pseudo
        ' rows keep the list from being empty.
        If lstFunder.Items.Count = 0 Then
            MessageBox.Show("There are no companies setup to have Static Missions.")
            Me.Close()
        End If


        ' An empty strSelect_Item with no match leaves the selection untouched and shows no
        ' message.
        If blnSelected = True Then
            lstFunder.SelectedIndex = intCtr
        ElseIf strSelect_Item <> "" Then
            MessageBox.Show("Funding Company " & strSelect_Item & " could not be found.")
            lstFunder.Text = ""
            lstFunder.SelectedIndex = -1
        End If

    End Sub

    ''' <summary>
    ''' Lists every company except the one shown in lstFunder and selects strSelect_Item, taking the
    ''' skipped funder out of the row count.
    ''' </summary>
    Private Sub Fill_Target_Company_List(Optional ByVal strSelect_Item As String = "")
        'Purpose: Filter out the chosen company into the target company list
        'Mission designers cannot choose a server from their own company.
        Dim blnSelected As Boolean
        Dim intCtr As Int16

        lstTarget_Company.Items.Clear()
        lstTarget_Company.Enabled = True
        lstTarget_Server.Enabled = True

        If blnGame_Only_Override = True Then
            lstTarget_Company.Items.Add("[SOURCE]")
            lstTarget_Company.Items.Add("[RIVAL]")

            intCtr += 2
            ' A pseudo funder forces the opposite pseudo target ([RIVAL] funder gives [SOURCE],
            ' [SOURCE] funder gives [RIVAL]) and locks the list. That pseudo row stays selected
            ' even when strSelect_Item names a real company, because blnSelected is already set.
            If strSelect_Item = "[SOURCE]" Or lstFunder.Text = "[RIVAL]" Then
                lstTarget_Company.Enabled = False
                blnSelected = True
                intCtr = 0
            ElseIf strSelect_Item = "[RIVAL]" Or lstFunder.Text = "[SOURCE]" Then
                lstTarget_Company.Enabled = False
                blnSelected = True
                intCtr = 1
            Else
                lstTarget_Company.Enabled = True
            End If

        Else
            lstTarget_Company.Enabled = True
        End If

        If Nav.db_Data_Companies("first") = True Then

            Do
                If Data_Companies(idxData_Companies).strName = strSelect_Item Then
                    blnSelected = True
                Else
                    If blnSelected = False Then intCtr += 1
                End If

                ' The funder is not added, so the count made for it just above is taken back.
                ' Example: companies A, B, C, funder A, strSelect_Item C, no override: A adds 1
                ' and then removes it, B makes 1, C matches, and row 1 of the list [B, C] is C.
                If lstFunder.Text <> Data_Companies(idxData_Companies).strName Then
                    lstTarget_Company.Items.Add(Data_Companies(idxData_Companies).strName)
                Else
                    If blnSelected = False Then intCtr -= 1
                End If
            Loop Until Nav.db_Data_Companies("next") = False
        End If


        If blnSelected = True Then
            lstTarget_Company.SelectedIndex = intCtr
        ElseIf strSelect_Item <> "" Then
            MessageBox.Show("Target Company " & strSelect_Item & " could not be found.")
            lstTarget_Company.Text = ""
            lstTarget_Company.SelectedIndex = -1
        End If


    End Sub

    ''' <summary>
    ''' Lists the servers of the company shown in lstTarget_Company and records each server's WAN IP
    ''' in strTarget_Server_IP at the same row; strSelect_Item is matched against those IPs, not
    ''' against the server names.
    ''' </summary>
    Private Sub Fill_Target_Servers_List(Optional ByVal strSelect_Item As String = "")
        Dim shtIndex As Short
        Dim shtCount As Short

        lstTarget_Server.Items.Clear()

        If blnGame_Only_Override = True Then

            ' A pseudo funder puts a single [SERVER] row first, with [SERVER] as its IP entry,
            ' selected and locked.
            If lstFunder.Text = "[SOURCE]" Or lstFunder.Text = "[RIVAL]" Then
                lstTarget_Server.Items.Add("[SERVER]")
                strTarget_Server_IP(0) = "[SERVER]"
                lstTarget_Server.SelectedIndex = 0
                lstTarget_Server.Enabled = False
            Else
                lstTarget_Server.Enabled = True
            End If

        Else
            lstTarget_Server.Enabled = True

        End If

        ' Reads lstTarget_Company.Text, so the target company list must be filled and selected
        ' before this runs.
        If lstTarget_Company.Text <> "" Then
            If Search.db_Data_Companies(lstTarget_Company.Text, False, True) = True Then
                ' The search is relied on to leave idxData_Companies on the found company, whose
                ' four server slots are read below. A server found goes to the list position it
                ' takes, so an empty or unknown slot leaves no gap.
                If Search.db_Data_Servers(Data_Companies(idxData_Companies).strServer1, False, True) = True Then
                    lstTarget_Server.Items.Add(Data_Servers(idxData_Servers).strName)
                    strTarget_Server_IP(lstTarget_Server.Items.Count - 1) = Data_Servers(idxData_Servers).strWANIP_Address
                End If

                If Search.db_Data_Servers(Data_Companies(idxData_Companies).strServer2, False, True) = True Then
                    lstTarget_Server.Items.Add(Data_Servers(idxData_Servers).strName)
                    strTarget_Server_IP(lstTarget_Server.Items.Count - 1) = Data_Servers(idxData_Servers).strWANIP_Address
                End If

                If Search.db_Data_Servers(Data_Companies(idxData_Companies).strServer3, False, True) = True Then
                    lstTarget_Server.Items.Add(Data_Servers(idxData_Servers).strName)
                    strTarget_Server_IP(lstTarget_Server.Items.Count - 1) = Data_Servers(idxData_Servers).strWANIP_Address
                End If

                If Search.db_Data_Servers(Data_Companies(idxData_Companies).strServer4, False, True) = True Then
                    lstTarget_Server.Items.Add(Data_Servers(idxData_Servers).strName)
                    strTarget_Server_IP(lstTarget_Server.Items.Count - 1) = Data_Servers(idxData_Servers).strWANIP_Address
                End If

                If strSelect_Item <> "" Then
                    shtCount = CShort(lstTarget_Server.Items.Count)
                    ' The loop runs one pass past the last row, and that extra pass is where a
                    ' missing IP is reported, only if nothing is selected by then. A later row
                    ' with the same IP replaces an earlier selection, and a prior selection such
                    ' as the [SERVER] row also suppresses the message. Example: three servers give
                    ' passes 0 to 3, with the check made at pass 3.
                    For shtIndex = 0 To shtCount
                        If shtIndex < shtCount Then
                            If strTarget_Server_IP(shtIndex) = strSelect_Item Then
                                lstTarget_Server.SelectedIndex = shtIndex
                            End If
                        ElseIf lstTarget_Server.SelectedIndex = -1 Then
                            MessageBox.Show("Target Server " & strSelect_Item & " could not be found.")
                            lstTarget_Server.Text = ""
                            lstTarget_Server.SelectedIndex = -1
                        End If

                    Next
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists, after a blank first row, the titles of missions funded by the company in lstFunder,
    ''' leaving out the title in txtMission_Title, and selects strSelect_Item; counting starts at 1
    ''' because of the blank row.
    ''' </summary>
    Private Sub Fill_Continued_Missions_List(Optional ByVal strSelect_Item As String = "")
        Dim blnSelected As Boolean
        Dim intCtr As Short

        lstContinued_Mission.Items.Clear()
        lstContinued_Mission.Items.Add("")

        intCtr += 1

        If Nav.db_Data_Missions("first") Then

            Do
                If Data_Missions(idxData_Missions).strFunded_By = lstFunder.Text Then

                    If Data_Missions(idxData_Missions).strMission_Title = strSelect_Item Then
                        blnSelected = True
                    Else
                        If blnSelected = False Then intCtr += 1
                    End If

                    ' A mission is not offered as its own continuation, and as in the target
                    ' company list the count made for the skipped title is taken back.
                    If Data_Missions(idxData_Missions).strMission_Title <> txtMission_Title.Text Then
                        lstContinued_Mission.Items.Add(Data_Missions(idxData_Missions).strMission_Title)
                    Else
                        If blnSelected = False Then intCtr -= 1
                    End If

                End If
            Loop Until Nav.db_Data_Missions("next") = False
        End If

        If blnSelected = True Then
            lstContinued_Mission.SelectedIndex = intCtr
        ElseIf strSelect_Item <> "" Then
            MessageBox.Show("To be Continued Mission " & strSelect_Item & " could not be found.")
            lstContinued_Mission.Text = ""
            lstContinued_Mission.SelectedIndex = -1
        End If

        ' A list holding only the blank row has no candidates, so it is disabled.
        If lstContinued_Mission.Items.Count = 1 Then
            lstContinued_Mission.Enabled = False
        Else
            lstContinued_Mission.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Follows the same pattern as the continued list but takes missions funded by the company in
    ''' lstTarget_Company, and no title is left out.
    ''' </summary>
    Private Sub Fill_Retaliation_Missions_List(Optional ByVal strSelect_Item As String = "")
        Dim blnSelected As Boolean
        Dim intCtr As Short

        lstRetaliation_Mission.Items.Clear()
        lstRetaliation_Mission.Items.Add("")

        intCtr += 1

        If Nav.db_Data_Missions("first") Then

            Do
                If Data_Missions(idxData_Missions).strFunded_By = lstTarget_Company.Text Then

                    If Data_Missions(idxData_Missions).strMission_Title = strSelect_Item Then
                        blnSelected = True
                    Else
                        If blnSelected = False Then intCtr += 1
                    End If

                    lstRetaliation_Mission.Items.Add(Data_Missions(idxData_Missions).strMission_Title)

                End If
            Loop Until Nav.db_Data_Missions("next") = False
        End If

        If blnSelected = True Then
            lstRetaliation_Mission.SelectedIndex = intCtr
        ElseIf strSelect_Item <> "" Then
            MessageBox.Show("Retaliation Mission " & strSelect_Item & " could not be found.")
            lstRetaliation_Mission.Text = ""
            lstRetaliation_Mission.SelectedIndex = -1
        End If

        If lstRetaliation_Mission.Items.Count = 1 Then
            lstRetaliation_Mission.Enabled = False
        Else
            lstRetaliation_Mission.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Lists, after a blank first row, the removal keys held in one MCFile's data and selects
    ''' strSelect_Item after trimming it. The file comes from the pool list by default, or from
    ''' lstMCFiles when blnFrom_Pool_List is False.
    ''' </summary>
    Private Sub Fill_Removal_Keys_List(Optional ByVal strSelect_Item As String = "", Optional ByVal blnFrom_Pool_List As Boolean = True)
        Dim blnSelected As Boolean
        Dim arrKeys(30000) As String
        Dim strMCF As String
        Dim sht, intCtr As Short

        lstRemoval_Key.Items.Clear()
        lstRemoval_Key.Items.Add("")
        intCtr += 1

        If blnFrom_Pool_List = True Then
            strMCF = lstPool_Files.Text
        Else
            strMCF = lstMCFiles.Text
        End If

        If strSelect_Item <> "" Then
            strSelect_Item = strSelect_Item.Trim()
        End If

        ' The chosen entry must end in a five-character numeric field giving the MCFile's table
        ' index. The last five characters are read and trimmed, so an entry ending in "   42"
        ' gives 42; a shorter or non-numeric tail makes CShort throw. This also moves the shared
        ' idxData_MCFiles.
        idxData_MCFiles = CShort(Mid(strMCF, Len(strMCF) - 4, 5).Trim)

        ' The file data, with its MCF tag taken off by Remove_MCFTAG, is split on the delimiter
        ' given into arrKeys, whose 30001 slots cap how many keys are read.
        If Tools.Tools.Parse_to_Array(Remove_MCFTAG(Data_MCFiles(idxData_MCFiles).strFile_Data), arrKeys, "\n") = True Then

            ' The final array slot is never read. Empty slots are skipped without counting, so
            ' intCtr stays equal to the row the matching key will take.
            For sht = 0 To arrKeys.GetLength(0) - 2
                If arrKeys(sht) <> "" Then
                    If arrKeys(sht).Trim = strSelect_Item Then
                        blnSelected = True
                    Else
                        If blnSelected = False Then intCtr += 1
                    End If

                    If arrKeys(sht) <> "" Then lstRemoval_Key.Items.Add(arrKeys(sht).Trim)
                End If
            Next
        End If

        If blnSelected = True Then
            lstRemoval_Key.SelectedIndex = intCtr
        ElseIf strSelect_Item <> "" Then
            MessageBox.Show("Removal Key " & strSelect_Item & " could not be found.")
            lstRemoval_Key.Text = " "
            lstRemoval_Key.SelectedIndex = -1
        End If

        ' A list holding only the blank row means the file has no keys, so it is disabled.
        If lstRemoval_Key.Items.Count = 1 Then
            lstRemoval_Key.Enabled = False
        Else
            lstRemoval_Key.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the MCFile list of the mission at Index from its twenty Tag fields, taken in order
    ''' 1 to 20, each with its paired insertion and removal keys.
    ''' </summary>
    Private Sub Fill_Loaded_MCFiles(ByVal Index As Int16)

        With Data_Missions(Index)
            ' A file found fills the key slot of the list row it takes (row n-1, slot n); an
            ' empty tag or a failed search adds no list entry and uses no slot.
            If .MCFiles.Tag1 <> "" Then
                If Search.db_Data_MCFiles_Tags(.MCFiles.Tag1, False, True) = True Then
                    ' Each successful tag search leaves idxData_MCFiles on the file found, and
                    ' that is the value Append_MCFiles_List receives. The keys are written before
                    ' the row is appended, so Items.Count + 1 is the slot of the row about to be
                    ' added.
                    strInsertion_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Insertion1
                    strRemoval_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Removal1
                    Append_MCFiles_List(idxData_MCFiles)
                End If
            End If

            If .MCFiles.Tag2 <> "" Then
                If Search.db_Data_MCFiles_Tags(.MCFiles.Tag2, False, True) = True Then
                    strInsertion_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Insertion2
                    strRemoval_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Removal2
                    Append_MCFiles_List(idxData_MCFiles)
                End If
            End If

            If .MCFiles.Tag3 <> "" Then
                If Search.db_Data_MCFiles_Tags(.MCFiles.Tag3, False, True) = True Then
                    strInsertion_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Insertion3
                    strRemoval_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Removal3
                    Append_MCFiles_List(idxData_MCFiles)
                End If
            End If

            If .MCFiles.Tag4 <> "" Then
                If Search.db_Data_MCFiles_Tags(.MCFiles.Tag4, False, True) = True Then
                    strInsertion_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Insertion4
                    strRemoval_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Removal4
                    Append_MCFiles_List(idxData_MCFiles)
                End If
            End If

            If .MCFiles.Tag5 <> "" Then
                If Search.db_Data_MCFiles_Tags(.MCFiles.Tag5, False, True) = True Then
                    strInsertion_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Insertion5
                    strRemoval_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Removal5
                    Append_MCFiles_List(idxData_MCFiles)
                End If
            End If

            If .MCFiles.Tag6 <> "" Then
                If Search.db_Data_MCFiles_Tags(.MCFiles.Tag6, False, True) = True Then
                    strInsertion_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Insertion6
                    strRemoval_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Removal6
                    Append_MCFiles_List(idxData_MCFiles)
                End If
            End If

            If .MCFiles.Tag7 <> "" Then
                If Search.db_Data_MCFiles_Tags(.MCFiles.Tag7, False, True) = True Then
                    strInsertion_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Insertion7
                    strRemoval_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Removal7
                    Append_MCFiles_List(idxData_MCFiles)
                End If
            End If

            If .MCFiles.Tag8 <> "" Then
                If Search.db_Data_MCFiles_Tags(.MCFiles.Tag8, False, True) = True Then
                    strInsertion_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Insertion8
                    strRemoval_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Removal8
                    Append_MCFiles_List(idxData_MCFiles)
                End If
            End If

            If .MCFiles.Tag9 <> "" Then
                If Search.db_Data_MCFiles_Tags(.MCFiles.Tag9, False, True) = True Then
                    strInsertion_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Insertion9
                    strRemoval_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Removal9
                    Append_MCFiles_List(idxData_MCFiles)
                End If
            End If

            If .MCFiles.Tag10 <> "" Then
                If Search.db_Data_MCFiles_Tags(.MCFiles.Tag10, False, True) = True Then
                    strInsertion_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Insertion10
                    strRemoval_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Removal10
                    Append_MCFiles_List(idxData_MCFiles)
                End If
            End If

            If .MCFiles.Tag11 <> "" Then
                If Search.db_Data_MCFiles_Tags(.MCFiles.Tag11, False, True) = True Then
                    strInsertion_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Insertion11
                    strRemoval_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Removal11
                    Append_MCFiles_List(idxData_MCFiles)
                End If
            End If

            If .MCFiles.Tag12 <> "" Then
                If Search.db_Data_MCFiles_Tags(.MCFiles.Tag12, False, True) = True Then
                    strInsertion_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Insertion12
                    strRemoval_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Removal12
                    Append_MCFiles_List(idxData_MCFiles)
                End If
            End If

            If .MCFiles.Tag13 <> "" Then
                If Search.db_Data_MCFiles_Tags(.MCFiles.Tag13, False, True) = True Then
                    strInsertion_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Insertion13
                    strRemoval_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Removal13
                    Append_MCFiles_List(idxData_MCFiles)
                End If
            End If

            If .MCFiles.Tag14 <> "" Then
                If Search.db_Data_MCFiles_Tags(.MCFiles.Tag14, False, True) = True Then
                    strInsertion_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Insertion14
                    strRemoval_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Removal14
                    Append_MCFiles_List(idxData_MCFiles)
                End If
            End If

            If .MCFiles.Tag15 <> "" Then
                If Search.db_Data_MCFiles_Tags(.MCFiles.Tag15, False, True) = True Then
                    strInsertion_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Insertion15
                    strRemoval_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Removal15
                    Append_MCFiles_List(idxData_MCFiles)
                End If
            End If

            If .MCFiles.Tag16 <> "" Then
                If Search.db_Data_MCFiles_Tags(.MCFiles.Tag16, False, True) = True Then
                    strInsertion_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Insertion16
                    strRemoval_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Removal16
                    Append_MCFiles_List(idxData_MCFiles)
                End If
            End If

            If .MCFiles.Tag17 <> "" Then
                If Search.db_Data_MCFiles_Tags(.MCFiles.Tag17, False, True) = True Then
                    strInsertion_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Insertion17
                    strRemoval_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Removal17
                    Append_MCFiles_List(idxData_MCFiles)
                End If
            End If

            If .MCFiles.Tag18 <> "" Then
                If Search.db_Data_MCFiles_Tags(.MCFiles.Tag18, False, True) = True Then
                    strInsertion_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Insertion18
                    strRemoval_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Removal18
                    Append_MCFiles_List(idxData_MCFiles)
                End If
            End If

            If .MCFiles.Tag19 <> "" Then
                If Search.db_Data_MCFiles_Tags(.MCFiles.Tag19, False, True) = True Then
                    strInsertion_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Insertion19
                    strRemoval_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Removal19
                    Append_MCFiles_List(idxData_MCFiles)
                End If
            End If

            If .MCFiles.Tag20 <> "" Then
                If Search.db_Data_MCFiles_Tags(.MCFiles.Tag20, False, True) = True Then
                    strInsertion_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Insertion20
                    strRemoval_Keys(lstMCFiles.Items.Count + 1) = .MCFiles.Removal20
                    Append_MCFiles_List(idxData_MCFiles)
                End If
            End If
        End With

    End Sub
#End Region

#Region ":: PoolList Subs"

    Private Sub Download_File_Pool()

        'Purpose: This function filters the mcfiles by the selected company to be added to the 'Mission Continued Pool'
        'Since companies may value a modified value, on top of the original, MCFiles may be loaded more than once, but with
        'different modify values from each companie's point of view.

        'Notes: This function is similar to the Append_MCPool_List, hence the need to send a flag to which one to use.
        'Filter = "All" = All MCFiles are added to the Unique FILE POOL
        'Otherwise only MCFiles with Modified entries are added to Unique FILE POOL
        lstPool_Files.Items.Clear()

        If Nav.db_Data_MCFiles("first") = True Then


            Do
                ' A file is pooled only when its relations field has "*" as the second character
                ' and characters 3 to 10, trimmed and lower-cased, equal strCompany_Preset_Tag.
                If Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 2, 1) = "*" Then
                    If Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 3, 8).Trim.ToLower = strCompany_Preset_Tag Then
                        If btnFilter.Text = "All" Then
                            Append_MCPool_List(idxData_MCFiles, False)
                        Else
                            Append_MCPool_List(idxData_MCFiles, True)
                        End If
                    End If
                End If
            Loop Until Nav.db_Data_MCFiles("next") = False

        End If

        ' Pruning runs after the whole pool is built, so files already attached to the mission do
        ' not stay in it.
        Remove_POOL_Duplicates()

        ' The add and remove buttons both follow the pool's size alone.
        If lstPool_Files.Items.Count = 0 Then
            btnAdd_MCFile.Enabled = False
            btnRemove_MCFile.Enabled = False
        Else
            btnAdd_MCFile.Enabled = True
            btnRemove_MCFile.Enabled = True
        End If
    End Sub

    Private Sub Remove_POOL_Duplicates()
        Dim shtMCF, shtPOOL As Short

        'Purpose: Remove any duplicates MCFiles of the Unqiue FilePool that may have
        'already been added to the Mission's associated MCFiles.


        While shtMCF < lstMCFiles.Items.Count

            ' Each MCFile entry is checked against the whole pool, starting from row 0.
            shtPOOL = 0
            While shtPOOL < lstPool_Files.Items.Count
                ' After a removal the row counter steps back, so the increment below revisits the
                ' same row, which now holds the next entry. Example: with pool [X, Y] and X
                ' removed, shtPOOL is -1, and the next pass checks row 0, now Y.
                If lstPool_Files.Items(shtPOOL) = lstMCFiles.Items(shtMCF) Then
                    lstPool_Files.Items.RemoveAt(shtPOOL)
                    shtPOOL -= 1
                End If

                If lstPool_Files.Items.Count > 0 Then
                    ' When the exact test has just removed row 0, shtPOOL is -1, and this second
                    ' test waits for the next pass.
                    If shtPOOL >= 0 Then
                        ' The second test removes pool entries that pass HAS_Embedded_Value
                        ' against the first 50 characters of the MCFile entry, trimmed.
                        If HAS_Embedded_Value.HAS_Embedded_Value(CStr(lstPool_Files.Items(shtPOOL)), Truncate.Truncate(CStr(lstMCFiles.Items(shtMCF)), 50).Trim, False) Then
                            lstPool_Files.Items.RemoveAt(shtPOOL)
                            shtPOOL -= 1
                        End If
                    End If
                End If

                shtPOOL += 1
            End While
            shtMCF += 1
        End While
    End Sub
#End Region


    ''' <summary>
    ''' Loads the mission titled strMission_Title into the form for editing; a title that is not
    ''' found changes nothing.
    ''' </summary>
    Public Sub Load_Mission(ByVal strMission_Title As String)

        If Search.db_Data_Missions(strMission_Title, False, True) = True Then
            Dim shtIndex As Int16

            ' blnLoading stays True through every fill below and is cleared only after the MCFile
            ' list is rebuilt.
            blnEdit_Mode = True
            blnLoading = True

            ' The title as loaded is kept apart from txtMission_Title, which can be edited
            ' afterwards.
            strEdit_Mode_Original_Mission_Title = Data_Missions(idxData_Missions).strMission_Title

            ' The fills below use table navigation and searches that move the shared idx indices,
            ' including idxData_Missions, so the mission's index is saved for Fill_Loaded_MCFiles.
            shtIndex = idxData_Missions

            With Data_Missions(idxData_Missions)
                ' Order matters here: the target company list skips the funder and reacts to a
                ' pseudo funder, the server list reads the target company, and the two mission
                ' lists filter by funder and target.
                Fill_Funding_Company_List(.strFunded_By)
                Fill_Target_Company_List(.strTarget_Company)
                Fill_Target_Servers_List(.strTarget_Server_WANIP)
                btnTrust_Earned.Text = CStr(.intFunder_Trust_Earned)
                btnTrust_Lost.Text = CStr(.intTarget_Trust_Lost)
                Capital_Loss.Value = CInt(.intTarget_Market_Loss)
                ' The title is set before Fill_Continued_Missions_List, which leaves out the
                ' mission whose title is in txtMission_Title.
                txtMission_Title.Text = .strMission_Title
                Payment.Value = CInt(.intMission_Payment)
                btnDeadline.Text = CStr(.intMission_Deadline)
                Player_Trust.Value = CInt(.intMin_Funder_Trust)

                ' The first set flag, checked in this order, picks the row; with no flag set the
                ' selection is left as it was.
                If .blnWhen_Server_Destroyed = True Then
                    lstCompleted.SelectedIndex = 0
                ElseIf .blnWhen_Server_Taken_Offline = True Then
                    lstCompleted.SelectedIndex = 1
                ElseIf .blnWhen_MCFiles_Dealt = True Then
                    lstCompleted.SelectedIndex = 2
                End If

                Fill_Continued_Missions_List(.strContinued_Mission)
                Fill_Retaliation_Missions_List(.strRetaliation_Mission)

                ' All five texts are kept in fields, and the briefing is shown first with the
                ' dialog mode set to match it.
                strBriefing = Multiline_Converter.Converter(.strBriefing, False, True)
                strBroadcast_Successfull = Multiline_Converter.Converter(.strBroadcast_Successfull, False, True)
                strBroadcast_Failure = Multiline_Converter.Converter(.strBroadcast_Failure, False, True)
                strEMail_Successfull = Multiline_Converter.Converter(.strEMail_Successfull, False, True)
                strEMail_Failure = Multiline_Converter.Converter(.strEMail_Failure, False, True)

                intDialog_Mode = Dialog_Modes.Briefing
                txtDialog.Text = strBriefing

                Reset_Dialog_Buttons()

            End With

            ' The briefing button is disabled, matching the briefing now on display.
            btnMission_Briefing.Enabled = False


            ' This runs last and uses the saved index, because idxData_Missions may have moved
            ' during the mission list fills.
            Fill_Loaded_MCFiles(shtIndex)

            blnLoading = False
        End If

    End Sub

#End Region

End Class
