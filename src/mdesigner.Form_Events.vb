' Handles the events of a mission editing form: picking a funding and a target company, building a
' list of up to 20 mission critical files with insertion and removal keys for each, editing five
' dialog texts, and saving on close. Selecting a funder refills the target lists. Selecting a
' target company refills servers and retaliation missions, clears the file list and both key
' arrays, and sets the preset tag before calling Download_File_Pool. strInsertion_Keys and
' strRemoval_Keys keep file n of the list (counting from 0) in slot n+1, and every add and remove
' keeps that alignment. One textbox serves all five dialogs: intDialog_Mode picks which string it
' mirrors, and each mode button saves the box under the old mode before loading the new one.
Partial Public Class mdesigner
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Docks the file panel and selects the first filter. The funder list is filled only when it is
    ''' still empty, so items already present are kept, and focus then goes to the funder list.
    ''' </summary>
    Private Sub mdesigner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        pnlMCFiles.Dock = DockStyle.Fill
        btnFilter.SelectedIndex = 0

        'Initialize the Funder list with all companies
        If lstFunder.Items.Count = 0 Then Fill_Funding_Company_List("")
        lstFunder.Focus()

    End Sub
    ''' <summary>
    ''' While the file panel is open, a close only hides the panel and is cancelled, just as the
    ''' Done Editing button does. Otherwise unsaved changes raise a Yes, No or Cancel prompt: Yes
    ''' validates and then saves, and the close is cancelled if either step fails; No closes without
    ''' saving; Cancel keeps the form open.
    ''' </summary>
    Private Sub mdesigner_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Dim intSelect As Microsoft.VisualBasic.MsgBoxResult

        If pnlMCFiles.Visible = True Then

            pnlMCFiles.Visible = False
            pnlMCFiles.Enabled = False
            btnEdit_MCFiles.Text = "Edit Mission Critical Files"

            e.Cancel = True
            Exit Sub

        Else

            If Not blnSaved Then

                ' MessageBox.Show returns a DialogResult, which is compared below with
                ' MsgBoxResult members; the two enums use the same numbers for Yes and Cancel, so
                ' the comparisons match.
                intSelect = MessageBox.Show("Would you like to save changes?", "Save Mission Changes", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Error)
                If intSelect = Microsoft.VisualBasic.MsgBoxResult.Yes Then
                    If Validation() Then
                        If Not Save_Mission() Then
                            e.Cancel = True
                        End If
                    Else
                        e.Cancel = True
                    End If
                ElseIf intSelect = Microsoft.VisualBasic.MsgBoxResult.Cancel Then
                    e.Cancel = True
                End If

            End If

            ' Every close that goes ahead, including one after No, writes the missions data
            ' through Write_DB and returns OK to the caller.
            If Not e.Cancel Then

                Write_DB.db_Data_Missions()
                Me.DialogResult = DialogResult.OK

            End If

        End If

    End Sub

    ''' <summary>
    ''' Enabled and Visible change together, so a hidden panel never takes input. The caption names
    ''' the action the next click will perform.
    ''' </summary>
    Private Sub btnEdit_MCFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit_MCFiles.Click

        If pnlMCFiles.Visible = True Then
            pnlMCFiles.Visible = False
            pnlMCFiles.Enabled = False
            btnEdit_MCFiles.Text = "Edit Mission Critical Files"
        Else
            pnlMCFiles.Enabled = True
            pnlMCFiles.Visible = True
            btnEdit_MCFiles.Text = "Done Editing MC Files"
        End If

    End Sub
    ''' <summary>
    ''' blnSaved is set only after both validation and save succeed, so the Closing handler that
    ''' Me.Close triggers skips its save prompt; if either fails the form stays open.
    ''' </summary>
    Private Sub btnSave_Mission_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave_Mission.Click

        If Validation() Then
            If Save_Mission() Then
                blnSaved = True
                Me.Close()
            End If
        End If

    End Sub
    Private Sub btnExit_MD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit_MD.Click

        Me.Close()

    End Sub

    Private Sub lstFunder_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFunder.SelectedIndexChanged

        ' A cleared selection is ignored. Both trust labels are reset for the new funder and the
        ' target lists are emptied; they are refilled only when blnLoading is off, so they stay
        ' empty here during loading.
        If lstFunder.SelectedIndex < 0 Then Exit Sub
        lblTrust_Earned.Text = lstFunder.Text & " Trust Earned"
        lblTrust_Lost.Text = ""
        lstTarget_Company.Items.Clear()
        lstTarget_Server.Items.Clear()

        If Not blnLoading Then
            Fill_Target_Company_List("")
            Fill_Continued_Missions_List("")
        End If

    End Sub
    Private Sub lstTarget_Company_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTarget_Company.SelectedIndexChanged

        If lstTarget_Company.SelectedIndex < 0 OrElse blnRestoring_Target_Company Then Exit Sub
        ' Switching target company discards the chosen files. On No, the previous selection is
        ' restored; blnRestoring_Target_Company keeps that restore from running this handler
        ' again. If restoring throws, the handler carries on and discards the files as if Yes
        ' had been chosen.
        If Not blnLoading AndAlso lstMCFiles.Items.Count > 0 Then
            If MessageBox.Show("There are Mission Critical Files already prepared for this Mission.  Switching to another target company will discard these files.  Would you like to continue?", "Mission Critical Files Discard", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Try
                    blnRestoring_Target_Company = True
                    lstTarget_Company.SelectedIndex = idxPrevious_Target_Company
                    Exit Sub
                Catch
                Finally
                    blnRestoring_Target_Company = False
                End Try
            End If
        End If

        ' The index is recorded only once a switch has been accepted, so the No branch above
        ' restores the last accepted company.
        idxPrevious_Target_Company = lstTarget_Company.SelectedIndex
        lblTrust_Lost.Text = lstTarget_Company.Text & " Trust Lost"
        Fill_Target_Servers_List("")

        Fill_Retaliation_Missions_List("")
        ' The file list and both key arrays, slot 0 included, are cleared together, because the
        ' keys belong to list positions that do not carry over to the new target.
        lstMCFiles.Items.Clear()
        Array.Clear(strInsertion_Keys, 0, strInsertion_Keys.GetLength(0))
        Array.Clear(strRemoval_Keys, 0, strRemoval_Keys.GetLength(0))

        ' With blnGame_Only_Override set, the entries [SOURCE] and [RIVAL] share the tag misc. Any
        ' other name, and every name when the override is off, gets the Inflate.Inflate result
        ' trimmed and lowercased. For example, with the override off, [RIVAL] also goes through
        ' Inflate.Inflate and does not become misc.
        If blnGame_Only_Override Then
            If lstTarget_Company.Text = "[SOURCE]" Or lstTarget_Company.Text = "[RIVAL]" Then
                strCompany_Preset_Tag = "misc"
            Else
                strCompany_Preset_Tag = Inflate.Inflate(lstTarget_Company.Text, 8, False, " "c).Trim.ToLower
            End If
        Else
            strCompany_Preset_Tag = Inflate.Inflate(lstTarget_Company.Text, 8, False, " "c).Trim.ToLower
        End If

        ' Called only after the tag is set, so the tag is already current when Download_File_Pool
        ' runs.
        Download_File_Pool()

    End Sub
    ''' <summary>
    ''' Runs the same switch steps for a ValueMemberChanged event: the same discard prompt, restore
    ''' and reset. Its entry test does not read blnRestoring_Target_Company. The restore assignment
    ''' here raises SelectedIndexChanged, and that handler skips itself while the flag is set.
    ''' </summary>
    Private Sub lstTarget_Company_ValueMemberChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTarget_Company.ValueMemberChanged

        If lstTarget_Company.SelectedIndex < 0 Then Exit Sub
        If Not blnLoading AndAlso lstMCFiles.Items.Count > 0 Then
            If MessageBox.Show("There are Mission Critical Files already prepared for this Mission.  Switching to another target company will discard these files.  Would you like to continue?", _
                                "Mission Critical Files Discard", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Try
                    blnRestoring_Target_Company = True
                    lstTarget_Company.SelectedIndex = idxPrevious_Target_Company
                    Exit Sub
                Catch
                Finally
                    blnRestoring_Target_Company = False
                End Try
            End If
        End If

        idxPrevious_Target_Company = lstTarget_Company.SelectedIndex
        lblTrust_Lost.Text = lstTarget_Company.Text & " Trust Lost"
        Fill_Target_Servers_List("")

        Fill_Retaliation_Missions_List("")
        lstMCFiles.Items.Clear()
        Array.Clear(strInsertion_Keys, 0, strInsertion_Keys.GetLength(0))
        Array.Clear(strRemoval_Keys, 0, strRemoval_Keys.GetLength(0))

        If blnGame_Only_Override Then
            If lstTarget_Company.Text = "[SOURCE]" Or lstTarget_Company.Text = "[RIVAL]" Then
                strCompany_Preset_Tag = "misc"
            Else
                strCompany_Preset_Tag = Inflate.Inflate(lstTarget_Company.Text, 8, False, " "c).Trim.ToLower
            End If
        Else
            strCompany_Preset_Tag = Inflate.Inflate(lstTarget_Company.Text, 8, False, " "c).Trim.ToLower
        End If

        Download_File_Pool()

    End Sub

    Private Sub Capital_Loss_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles Capital_Loss.Scroll
        ' Scroll and ValueChanged both rebuild the label, so it follows dragging and values set in
        ' code. The value counts as whole percent: 35 shows as 35% with no decimals.
        lblCapital_Loss.Text = lstTarget_Company.Text & " Market Loss: " & FormatPercent(Capital_Loss.Value / 100, 0)
    End Sub
    Private Sub Capital_Loss_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Capital_Loss.ValueChanged
        lblCapital_Loss.Text = lstTarget_Company.Text & " Market Loss: " & FormatPercent(Capital_Loss.Value / 100, 0)
    End Sub

    Private Sub btnTrust_Lost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrust_Lost.Click

        ' The caption holds a number. With one numeric operand, + adds instead of joining and >
        ' compares as numbers, so the caption steps from 1 to 7; a click on 7 makes 8, which wraps
        ' back to 1.
        btnTrust_Lost.Text += 1
        If btnTrust_Lost.Text > 7 Then btnTrust_Lost.Text = 1

    End Sub
    Private Sub btnTrust_Earned_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrust_Earned.Click

        ' Steps the same way as the trust lost button but over 1 to 4, so a click on 4 wraps to 1.
        btnTrust_Earned.Text += 1
        If btnTrust_Earned.Text > 4 Then btnTrust_Earned.Text = 1

    End Sub

    Private Sub txtMission_Title_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMission_Title.Leave

        ' Trims outer spaces when focus leaves; an empty title is left as it is.
        If txtMission_Title.Text <> "" Then txtMission_Title.Text = txtMission_Title.Text.Trim

    End Sub

    ''' <summary>
    ''' Builds the text for the current intDialog_Mode from the selected funder, target company,
    ''' target server and an advancement value, then shows it in the dialog box. Searches and server
    ''' navigation move the form-wide cursors, so their entry values are kept and put back on the
    ''' later exits.
    ''' </summary>
    Private Sub btnGenerate_Dialogs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerate_Dialog.Click

        Dim Generator As New Mission_Dialogs
        Dim idxEntry, idxServer_Entry, idxFunder, idxTarget_Company, idxTarget_Server, idxMCFile_Entry As Int16
        Dim intAdvancement, intHighest, idxHighest As Int16
        ' intMC_Files counts files by type in slots 1 to 4; slot 0 is not used.
        Dim intMC_Files(4) As Int16
        Dim strMCF_Tags(20) As String

        ' The keys on screen go into their slot before the briefing reads the key arrays.
        Store_MCF_Keys()

        idxEntry = idxData_Companies
        idxServer_Entry = idxData_Servers
        idxMCFile_Entry = idxData_MCFiles

        ' On success the search leaves idxData_Companies on the match, which is read on the next
        ' line.
        If Search.db_Data_Companies(lstFunder.Text, False, True) Then
            idxFunder = idxData_Companies
        Else
            Message_Prompt("Generator Requires Funding Company.", False, 1, False, True)
            Exit Sub
        End If

        If Search.db_Data_Companies(lstTarget_Company.Text, False, True) Then
            idxTarget_Company = idxData_Companies
        Else
            Message_Prompt("Generator Requires Target Company.", False, 1, False, True)
            idxData_Companies = idxEntry : idxData_Servers = idxServer_Entry
            Exit Sub
        End If

        idxTarget_Server = -1

        ' Walks the servers from the first, comparing only the name with the selected server, and
        ' stops at the first match. idxTarget_Server stays -1 if the walk ends with no match.
        If Nav.db_Data_Servers("first") Then
            Do
                If Data_Servers(idxData_Servers).strName = lstTarget_Server.Text Then idxTarget_Server = idxData_Servers
            Loop Until idxTarget_Server >= 0 OrElse Not Nav.db_Data_Servers("next")
        End If

        If idxTarget_Server = -1 Then
            Message_Prompt("Generator Requires Target Server.", False, 1, False, True)
            idxData_Companies = idxEntry : idxData_Servers = idxServer_Entry
            Exit Sub
        End If

        ' Selections 0 and 1 give fixed advancement values, selection 2 derives one from the
        ' chosen files, and any other selection leaves the value at 0.
        If lstCompleted.SelectedIndex = 0 Then
            intAdvancement = 19
        ElseIf lstCompleted.SelectedIndex = 1 Then
            intAdvancement = 17
        ElseIf lstCompleted.SelectedIndex = 2 Then
            If lstMCFiles.Items.Count > 0 Then

                For intCount As Int16 = 0 To (lstMCFiles.Items.Count - 1)
                    ' The last five characters of a list entry hold the file's record index. Mid
                    ' counts from 1, so starting at Len - 4 with length 5 takes exactly those
                    ' characters; the trimmed text is then converted into the Int16 cursor.
                    idxData_MCFiles = Mid(lstMCFiles.Items(intCount), Len(lstMCFiles.Items(intCount)) - 4, 5).Trim
                    ' Slot 0 of strMCF_Tags is never filled, so file n of the list goes in
                    ' slot n+1. The 20-file limit fits slots 1 to 20 of this 21-element array.
                    strMCF_Tags(intCount + 1) = Retrieve_MCFTag(idxData_MCFiles, True)

                    ' Counts each file by its type letter; a letter other than s, d, m or r is not
                    ' counted.
                    Select Case Retrieve_MCFTag_Type(idxData_MCFiles, True, True)
                        Case "s" : intMC_Files(1) += 1
                        Case "d" : intMC_Files(2) += 1
                        Case "m" : intMC_Files(3) += 1
                        Case "r" : intMC_Files(4) += 1
                    End Select
                Next

                ' Picks the type with the highest count. Because the test is strictly greater, a
                ' tie keeps the earlier type: 2 s files and 2 d files give idxHighest 1. If no
                ' file was counted, idxHighest stays 0, no case below matches, and intAdvancement
                ' stays 0.
                intHighest = 0
                For intCount As Int16 = 1 To 4
                    If intMC_Files(intCount) > intHighest Then
                        intHighest = intMC_Files(intCount)
                        idxHighest = intCount
                    End If
                Next

                ' Several files use one set of advancement values and a single file uses another,
                ' each chosen by the leading type.
                If lstMCFiles.Items.Count > 1 Then
                    Select Case idxHighest
                        Case 1 : intAdvancement = 8
                        Case 2 : intAdvancement = 7
                        Case 3 : intAdvancement = 11
                        Case 4 : intAdvancement = 10
                    End Select
                Else
                    Select Case idxHighest
                        Case 1 : intAdvancement = 2
                        Case 2 : intAdvancement = 1
                        Case 3 : intAdvancement = 5
                        Case 4 : intAdvancement = 4
                    End Select
                End If

            Else
                Message_Prompt("Generator Requires MCFiles have been selected.", False, 1, False, True)
                Exit Sub
            End If
        End If

        ' Only the string for the current mode is overwritten. Only the briefing receives the
        ' deadline, the file tags and the key arrays, and the failure news uses only the target
        ' company and server.
        If intDialog_Mode = Dialog_Modes.Briefing Then
            strBriefing = Multiline_Converter.Converter(Generator.Briefing(idxFunder, idxTarget_Company, idxTarget_Server, intAdvancement, btnDeadline.Text, strMCF_Tags, strInsertion_Keys, strRemoval_Keys, False), False, False)
        ElseIf intDialog_Mode = Dialog_Modes.EMail_Successfull Then
            strEMail_Successfull = Multiline_Converter.Converter(Generator.Success_Email(idxFunder, idxTarget_Company, idxTarget_Server, intAdvancement, False), False, False)
        ElseIf intDialog_Mode = Dialog_Modes.EMail_Unsuccessfull Then
            strEMail_Failure = Multiline_Converter.Converter(Generator.Failure_Email(idxFunder, idxTarget_Company, idxTarget_Server, intAdvancement, False), False, False)
        ElseIf intDialog_Mode = Dialog_Modes.News_Successfull Then
            strBroadcast_Successfull = Multiline_Converter.Converter(Generator.Successfull_News(idxFunder, idxTarget_Company, idxTarget_Server, intAdvancement, False), False, False)
        ElseIf intDialog_Mode = Dialog_Modes.News_Unsuccessfull Then
            strBroadcast_Failure = Multiline_Converter.Converter(Generator.Unsuccessfull_News(idxTarget_Company, idxTarget_Server, False), False, False)
        End If

        ' Loading replaces anything typed in the box with the new text. Setting Text raises
        ' TextChanged, which updates the title count.
        Load_Current_Mission_Dialog()

        ' Restores all three cursors, so code that runs after this handler finds them where they
        ' were before the searches.
        idxData_Companies = idxEntry
        idxData_Servers = idxServer_Entry
        idxData_MCFiles = idxMCFile_Entry

    End Sub
    Private Sub btnDeadline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeadline.Click

        ' Steps from 1 to 7 like the trust buttons. This caption text is passed to the briefing
        ' generator as the deadline.
        btnDeadline.Text += 1
        If btnDeadline.Text > 7 Then btnDeadline.Text = 1

    End Sub

    Private Sub Payment_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles Payment.Scroll
        ' Shows no decimals; the currency symbol and digit grouping follow the current culture.
        lblMission_Pays.Text = FormatCurrency(Payment.Value, 0)
    End Sub
    Private Sub Payment_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Payment.ValueChanged
        lblMission_Pays.Text = FormatCurrency(Payment.Value, 0)
    End Sub
    Private Sub Player_Trust_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles Player_Trust.Scroll
        ' The colour comes from Affiliation_Color for the current value and is set again on both
        ' Scroll and ValueChanged.
        lblPlayer_Trust.BackColor = Affiliation_Color(Player_Trust.Value)
    End Sub
    Private Sub Player_Trust_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Player_Trust.ValueChanged
        lblPlayer_Trust.BackColor = Affiliation_Color(Player_Trust.Value)
    End Sub

    Private Sub btnDialog_Resize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDialog_Resize.Click

        ' Switches between two layouts by checking whether the dialog box sits directly under the
        ' details box. For example, with details at Top 10 and Height 100 and the dialog at Top
        ' 110, the dialog moves to 10 and both it and txtDialog grow by 100; the next click undoes
        ' this exactly.
        If Dialog_Box.Top = (Details_Box.Top + Details_Box.Height) Then
            'useWhole
            Dialog_Box.Top = Details_Box.Top
            Dialog_Box.Height += Details_Box.Height
            txtDialog.Height += Details_Box.Height
        Else
            'withDetails
            Dialog_Box.Top = Details_Box.Top + Details_Box.Height
            Dialog_Box.Height -= Details_Box.Height
            txtDialog.Height -= Details_Box.Height
        End If

    End Sub
    Private Sub txtDialog_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDialog.TextChanged

        ' Each edit updates the count of remaining characters in the title.
        Refresh_Dialog_Title()

    End Sub

    Private Sub btnMission_Briefing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMission_Briefing.Click

        ' Order matters here: the box is saved under the old mode before intDialog_Mode changes,
        ' or its text would be stored under the new mode and the old text lost. The clicked button
        ' stays disabled to show which dialog is open.
        Reset_Dialog_Buttons()
        btnMission_Briefing.Enabled = False
        Save_Current_Mission_Dialog()
        intDialog_Mode = Dialog_Modes.Briefing
        Load_Current_Mission_Dialog()

    End Sub
    Private Sub btnNews_Broadcast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNews_Broadcast.Click

        ' Shows or hides the two news buttons and always hides the e-mail pair, so at most one
        ' pair of sub-buttons is visible.
        If btnNews_Successfull.Visible Then
            btnNews_Successfull.Visible = False
            btnNews_Failure.Visible = False
        Else
            btnNews_Successfull.Visible = True
            btnNews_Failure.Visible = True
        End If

        btnEMail_Successful.Visible = False
        btnEMail_Failure.Visible = False

    End Sub
    Private Sub btnNews_Successfull_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNews_Successfull.Click

        ' Uses the same save, switch and load order as the briefing button, and hides both
        ' sub-buttons once one is picked.
        Reset_Dialog_Buttons()
        btnNews_Successfull.Enabled = False
        btnNews_Successfull.Visible = False
        btnNews_Failure.Visible = False
        Save_Current_Mission_Dialog()
        intDialog_Mode = Dialog_Modes.News_Successfull
        Load_Current_Mission_Dialog()

    End Sub
    Private Sub btnNews_Failure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNews_Failure.Click

        Reset_Dialog_Buttons()
        btnNews_Failure.Enabled = False
        btnNews_Failure.Visible = False
        btnNews_Successfull.Visible = False
        Save_Current_Mission_Dialog()
        intDialog_Mode = Dialog_Modes.News_Unsuccessfull
        Load_Current_Mission_Dialog()

    End Sub

    Private Sub btnEMail_Dialog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmail_Dialog.Click

        ' Works like the news toggle: shows or hides the e-mail pair and hides the news pair.
        If btnEMail_Successful.Visible Then
            btnEMail_Successful.Visible = False
            btnEMail_Failure.Visible = False
        Else
            btnEMail_Successful.Visible = True
            btnEMail_Failure.Visible = True
        End If

        btnNews_Successfull.Visible = False
        btnNews_Failure.Visible = False

    End Sub
    Private Sub btnEMail_Successful_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEMail_Successful.Click

        Reset_Dialog_Buttons()
        btnEMail_Successful.Enabled = False
        btnEMail_Successful.Visible = False
        btnEMail_Failure.Visible = False
        Save_Current_Mission_Dialog()
        intDialog_Mode = Dialog_Modes.EMail_Successfull
        Load_Current_Mission_Dialog()

    End Sub
    Private Sub btnEMail_Failure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEMail_Failure.Click

        Reset_Dialog_Buttons()
        btnEMail_Failure.Enabled = False
        btnEMail_Failure.Visible = False
        btnEMail_Successful.Visible = False
        Save_Current_Mission_Dialog()
        intDialog_Mode = Dialog_Modes.EMail_Unsuccessfull
        Load_Current_Mission_Dialog()

    End Sub

    ''' <summary>
    ''' The title ends with the characters left before MaxLength: a MaxLength of 1000 with 250
    ''' characters typed shows 750. A mode that matches none of the five leaves the label unchanged.
    ''' </summary>
    Private Sub Refresh_Dialog_Title()

        If intDialog_Mode = Dialog_Modes.Briefing Then lblDialog.Text = "Mission Briefing Dialog " & txtDialog.MaxLength - Len(txtDialog.Text)
        If intDialog_Mode = Dialog_Modes.News_Successfull Then lblDialog.Text = "Mission Successfull News Broadcast " & txtDialog.MaxLength - Len(txtDialog.Text)
        If intDialog_Mode = Dialog_Modes.News_Unsuccessfull Then lblDialog.Text = "Mission Failure News Broadcast " & txtDialog.MaxLength - Len(txtDialog.Text)
        If intDialog_Mode = Dialog_Modes.EMail_Successfull Then lblDialog.Text = "Mission Successfull E-Mail Reply " & txtDialog.MaxLength - Len(txtDialog.Text)
        If intDialog_Mode = Dialog_Modes.EMail_Unsuccessfull Then lblDialog.Text = "Mission Failure E-Mail Reply " & txtDialog.MaxLength - Len(txtDialog.Text)

    End Sub
    ''' <summary>
    ''' Enables all seven dialog buttons again, so the caller can then disable only the one it
    ''' selects.
    ''' </summary>
    Private Sub Reset_Dialog_Buttons()

        btnMission_Briefing.Enabled = True
        btnNews_Broadcast.Enabled = True
        btnNews_Successfull.Enabled = True
        btnNews_Failure.Enabled = True
        btnEmail_Dialog.Enabled = True
        btnEMail_Successful.Enabled = True
        btnEMail_Failure.Enabled = True

    End Sub
    ''' <summary>
    ''' Copies the box into the string for the current mode. It has to run before the mode changes,
    ''' or the text is filed under the wrong dialog.
    ''' </summary>
    Private Sub Save_Current_Mission_Dialog()

        If intDialog_Mode = Dialog_Modes.Briefing Then
            strBriefing = txtDialog.Text
        ElseIf intDialog_Mode = Dialog_Modes.News_Successfull Then
            strBroadcast_Successfull = txtDialog.Text
        ElseIf intDialog_Mode = Dialog_Modes.News_Unsuccessfull Then
            strBroadcast_Failure = txtDialog.Text
        ElseIf intDialog_Mode = Dialog_Modes.EMail_Successfull Then
            strEMail_Successfull = txtDialog.Text
        ElseIf intDialog_Mode = Dialog_Modes.EMail_Unsuccessfull Then
            strEMail_Failure = txtDialog.Text
        End If

    End Sub
    Private Sub Load_Current_Mission_Dialog()

        ' The box is cleared first, so a mode that matches none of the branches leaves it empty.
        txtDialog.Clear()

        If intDialog_Mode = Dialog_Modes.Briefing Then
            txtDialog.Text = strBriefing
        ElseIf intDialog_Mode = Dialog_Modes.News_Successfull Then
            txtDialog.Text = strBroadcast_Successfull
        ElseIf intDialog_Mode = Dialog_Modes.News_Unsuccessfull Then
            txtDialog.Text = strBroadcast_Failure
        ElseIf intDialog_Mode = Dialog_Modes.EMail_Successfull Then
            txtDialog.Text = strEMail_Successfull
        ElseIf intDialog_Mode = Dialog_Modes.EMail_Unsuccessfull Then
            txtDialog.Text = strEMail_Failure
        End If

        Refresh_Dialog_Title()

    End Sub

    ''' <summary>
    ''' Moves the selected pool file into the mission list, up to 20 files. Modify files need keys,
    ''' replacer and replacee files are added together as a pair, and any other file gets empty
    ''' keys. Keys go into slot Count + 1 before the item is added, so with two files listed the new
    ''' keys land in slot 3.
    ''' </summary>
    Private Sub btnAdd_MCFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstPool_Files.DoubleClick, btnAdd_MCFile.Click

        Dim idxReplacee, idxReplacer As Int16
        Dim strFile_Path As String

        If lstPool_Files.SelectedIndex < 0 Then Exit Sub
        If lstMCFiles.Items.Count >= 20 Then
            MessageBox.Show("You have selected the maximum ammount of Mission Critical files this Mission can contain.", "Maximum Reached", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        ' A Modify file is refused when its insertion key equals the trimmed removal key. It is
        ' added only when an insertion key was typed or a removal key after the first list entry
        ' is chosen; otherwise nothing is added.
        If HAS_Embedded_Value.HAS_Embedded_Value(lstPool_Files.Text, "Modify ", False) Then
            If txtInsertion_Key.Text <> "" And txtInsertion_Key.Text = lstRemoval_Key.Text.Trim Then
                MessageBox.Show("The Removal Key you have selected is identical to the Insertion Key", "Cannot Add File to MC List", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                If (txtInsertion_Key.Text <> "") Or (lstRemoval_Key.SelectedIndex > 0) Then
                    strInsertion_Keys(lstMCFiles.Items.Count + 1) = txtInsertion_Key.Text.Trim
                    strRemoval_Keys(lstMCFiles.Items.Count + 1) = lstRemoval_Key.Text.Trim
                    lstMCFiles.Items.Add(lstPool_Files.Text)
                    lstPool_Files.Items.RemoveAt(lstPool_Files.SelectedIndex)
                    txtInsertion_Key.Clear()
                    lstRemoval_Key.Items.Clear()
                    Display_MOD_Keys(False)
                End If
            End If
        ElseIf HAS_Embedded_Value.HAS_Embedded_Value(lstPool_Files.Text, "Replacer ", False) Or HAS_Embedded_Value.HAS_Embedded_Value(lstPool_Files.Text, "Replacee ", False) Then
            ' The last five characters of the pool entry give its record index; that record's
            ' directory and file name form the path used to search for both halves of the pair.
            idxData_MCFiles = Mid(lstPool_Files.Text, Len(lstPool_Files.Text) - 4, 5).Trim
            strFile_Path = Data_MCFiles(idxData_MCFiles).strFile_Directory + Data_MCFiles(idxData_MCFiles).strFile_Name

            ' Looks for the replacee and then the replacer by that path, with a prefix of e* or r*
            ' followed by the target company name run through Inflate.Inflate and lowercased. The
            ' selected half is removed from the pool during its own search, and a missing partner
            ' stops the add.
            If Search.db_Data_MCFiles(strFile_Path, "e*" & Inflate.Inflate(lstTarget_Company.Text, 8, False, " "c).ToLower, False, True) Then
                idxReplacee = idxData_MCFiles
                If HAS_Embedded_Value.HAS_Embedded_Value(lstPool_Files.Text, "Replacee ", False) Then lstPool_Files.Items.RemoveAt(lstPool_Files.SelectedIndex)
            Else
                MessageBox.Show("There is no Replacee File to accompany the Replacer", "Missing Replacee", MessageBoxButtons.OK)
                Exit Sub
            End If
            If Search.db_Data_MCFiles(strFile_Path, "r*" & Inflate.Inflate(lstTarget_Company.Text, 8, False, " "c).ToLower, False, True) Then
                idxReplacer = idxData_MCFiles
                If HAS_Embedded_Value.HAS_Embedded_Value(lstPool_Files.Text, "Replacer ", False) Then lstPool_Files.Items.RemoveAt(lstPool_Files.SelectedIndex)
            Else
                MessageBox.Show("There is no Replacer File to accompany the Replacee", "Missing Replacer", MessageBoxButtons.OK)
                Download_File_Pool()
                Exit Sub
            End If
            ' A pair needs two slots, so it fits only while 18 or fewer files are listed: 18
            ' becomes 20, and 19 is refused. Both slots get empty keys, then Append_MCFiles_List
            ' adds the replacee and then the replacer, leaving the two next to each other in that
            ' order.
            If lstMCFiles.Items.Count < 19 Then
                strInsertion_Keys(lstMCFiles.Items.Count + 1) = ""
                strRemoval_Keys(lstMCFiles.Items.Count + 1) = ""
                strInsertion_Keys(lstMCFiles.Items.Count + 2) = ""
                strRemoval_Keys(lstMCFiles.Items.Count + 2) = ""
                Append_MCFiles_List(idxReplacee)
                Append_MCFiles_List(idxReplacer)
            Else
                MessageBox.Show("You have selected the maximum ammount of Mission Critical files this Mission can contain.", "Maximum Reached", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Download_File_Pool()
                Exit Sub
            End If
        Else
            ' Other files carry empty keys, and the key controls are cleared and hidden before the
            ' next pick.
            strInsertion_Keys(lstMCFiles.Items.Count + 1) = ""
            strRemoval_Keys(lstMCFiles.Items.Count + 1) = ""
            lstMCFiles.Items.Add(lstPool_Files.Text)
            lstPool_Files.Items.RemoveAt(lstPool_Files.SelectedIndex)
            txtInsertion_Key.Clear()
            lstRemoval_Key.Items.Clear()
            Display_MOD_Keys(False)
        End If

        Download_File_Pool()

    End Sub
    ''' <summary>
    ''' Removes the selected file and moves every later key slot down by one, so slots stay aligned
    ''' with list positions. A replacee is removed together with the entry after it, and a replacer
    ''' with the entry before it, because pairs are always added next to each other.
    ''' </summary>
    Private Sub btnRemove_MCFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstMCFiles.DoubleClick, btnRemove_MCFile.Click

        Dim idxEntry, idxSelected_Slot As Int16

        idxEntry = lstMCFiles.SelectedIndex + 1
        idxSelected_Slot = idxEntry

        If lstMCFiles.SelectedIndex >= 0 Then

            If HAS_Embedded_Value.HAS_Embedded_Value(lstMCFiles.Text, "Replacee ", False) Then

                lstMCFiles.Items.RemoveAt(idxEntry - 1)
                ' Copies each later slot one place down, up to the array's last index.
                Do Until idxEntry = strInsertion_Keys.GetLength(0) - 1
                    strInsertion_Keys(idxEntry) = strInsertion_Keys(idxEntry + 1)
                    strRemoval_Keys(idxEntry) = strRemoval_Keys(idxEntry + 1)
                    idxEntry += 1
                Loop

                ' After the first removal the partner has moved into the same position, so the
                ' same position is removed a second time.
                idxEntry = idxSelected_Slot
                lstMCFiles.Items.RemoveAt(idxEntry - 1)
                Do Until idxEntry = strInsertion_Keys.GetLength(0) - 1
                    strInsertion_Keys(idxEntry) = strInsertion_Keys(idxEntry + 1)
                    strRemoval_Keys(idxEntry) = strRemoval_Keys(idxEntry + 1)
                    idxEntry += 1
                Loop

            ElseIf HAS_Embedded_Value.HAS_Embedded_Value(lstMCFiles.Text, "Replacer ", False) Then

                ' For a replacer, the slot moves back to its replacee. With [A, replacee,
                ' replacer] and the replacer selected, idxEntry goes from 3 to 2; item 1 (the
                ' replacee) is removed, and then item 1 again, which is now the replacer.
                idxEntry -= 1
                lstMCFiles.Items.RemoveAt(idxEntry - 1)
                Do Until idxEntry = strInsertion_Keys.GetLength(0) - 1
                    strInsertion_Keys(idxEntry) = strInsertion_Keys(idxEntry + 1)
                    strRemoval_Keys(idxEntry) = strRemoval_Keys(idxEntry + 1)
                    idxEntry += 1
                Loop

                idxEntry = idxSelected_Slot - 1
                lstMCFiles.Items.RemoveAt(idxEntry - 1)
                Do Until idxEntry = strInsertion_Keys.GetLength(0) - 1
                    strInsertion_Keys(idxEntry) = strInsertion_Keys(idxEntry + 1)
                    strRemoval_Keys(idxEntry) = strRemoval_Keys(idxEntry + 1)
                    idxEntry += 1
                Loop

            Else

                lstMCFiles.Items.RemoveAt(idxEntry - 1)
                Do Until idxEntry = strInsertion_Keys.GetLength(0) - 1
                    strInsertion_Keys(idxEntry) = strInsertion_Keys(idxEntry + 1)
                    strRemoval_Keys(idxEntry) = strRemoval_Keys(idxEntry + 1)
                    idxEntry += 1
                Loop

            End If

            Download_File_Pool()
            Display_MOD_Keys(False)

        End If

    End Sub

    Private Sub lstPool_Files_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstPool_Files.SelectedIndexChanged

        ' The keys on screen are stored for the listed file before they give way to the pool
        ' file's; slot 0 then keeps a later store from writing pool keys into a listed file.
        Store_MCF_Keys()
        idxPrevious_MCF = 0

        ' Modify files fill the removal key list and show the key controls with an empty insertion
        ' key; other files clear the key controls and hide them.
        If HAS_Embedded_Value.HAS_Embedded_Value(lstPool_Files.Text, "Modify", False) Then
            Fill_Removal_Keys_List("", True)
            txtInsertion_Key.Clear()
            Display_MOD_Keys(True)
        Else
            lstRemoval_Key.Items.Clear()
            txtInsertion_Key.Clear()
            Display_MOD_Keys(False)
        End If

    End Sub

End Class
