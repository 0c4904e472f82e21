' Controls which parts of the company form can be used, and writes affiliation slider changes into
' the current company record. Lock_Controls puts the form into a browsing state and
' UnLock_Controls into an editing state. Both set blnEditing_Mode and use Company_Sliders to
' enable or disable the 40 affiliation sliders against the company selected in lstCompanies.
' Server_Option_Buttons copies the four server labels onto their edit and remove buttons. Each
' slider's Scroll handler writes into Data_Companies at idxData_Companies, the same shared index
' that Unrepresented_Agent moves while scanning all companies and then restores.
Option Strict Off
Option Explicit On

Partial Public Class company
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Every slider is cleared first. Only when Activated is True are some rows enabled again, so a
	''' call with False leaves all 40 disabled. A blank row, or the row for the selected company,
	''' never stays enabled from an earlier call.
	''' </summary>
	Private Sub Company_Sliders(Optional ByVal Activated As Boolean = True)
		
		aff1.Enabled = False
		aff2.Enabled = False
		aff3.Enabled = False
		aff4.Enabled = False
		aff5.Enabled = False
		aff6.Enabled = False
		aff7.Enabled = False
		aff8.Enabled = False
		aff9.Enabled = False
		aff10.Enabled = False
		aff11.Enabled = False
		aff12.Enabled = False
		aff13.Enabled = False
		aff14.Enabled = False
		aff15.Enabled = False
		aff16.Enabled = False
		aff17.Enabled = False
		aff18.Enabled = False
		aff19.Enabled = False
		aff20.Enabled = False
		aff21.Enabled = False
		aff22.Enabled = False
		aff23.Enabled = False
		aff24.Enabled = False
		aff25.Enabled = False
		aff26.Enabled = False
		aff27.Enabled = False
		aff28.Enabled = False
		aff29.Enabled = False
		aff30.Enabled = False
		aff31.Enabled = False
		aff32.Enabled = False
		aff33.Enabled = False
		aff34.Enabled = False
		aff35.Enabled = False
		aff36.Enabled = False
		aff37.Enabled = False
		aff38.Enabled = False
		aff39.Enabled = False
		aff40.Enabled = False
		
		' A row is enabled when its label text is non-empty and differs from lstCompanies.Text.
		' For example, with lblcomp7 showing B and B selected in the list, aff7 stays disabled,
		' while lblcomp8 showing C enables aff8. VB's And evaluates both comparisons, which costs
		' nothing here since both are plain text tests.
		If (Activated) Then
			
			'Control name: aff1 (slider)
			If lblcomp1.Text <> "" And lblcomp1.Text <> lstCompanies.Text Then aff1.Enabled = True
			
			'Control name: aff2 (slider)
			If lblcomp2.Text <> "" And lblcomp2.Text <> lstCompanies.Text Then aff2.Enabled = True
			
			'Control name: aff3 (slider)
			If lblcomp3.Text <> "" And lblcomp3.Text <> lstCompanies.Text Then aff3.Enabled = True
			
			'Control name: aff4 (slider)
			If lblcomp4.Text <> "" And lblcomp4.Text <> lstCompanies.Text Then aff4.Enabled = True
			
			'Control name: aff5 (slider)
			If lblcomp5.Text <> "" And lblcomp5.Text <> lstCompanies.Text Then aff5.Enabled = True
			
			'Control name: aff6 (slider)
			If lblcomp6.Text <> "" And lblcomp6.Text <> lstCompanies.Text Then aff6.Enabled = True
			
			'Control name: aff7 (slider)
			If lblcomp7.Text <> "" And lblcomp7.Text <> lstCompanies.Text Then aff7.Enabled = True
			
			'Control name: aff8 (slider)
			If lblcomp8.Text <> "" And lblcomp8.Text <> lstCompanies.Text Then aff8.Enabled = True
			
			'Control name: aff9 (slider)
			If lblcomp9.Text <> "" And lblcomp9.Text <> lstCompanies.Text Then aff9.Enabled = True
			
			'Control name: aff10 (slider)
			If lblcomp10.Text <> "" And lblcomp10.Text <> lstCompanies.Text Then aff10.Enabled = True
			
			'Control name: aff11 (slider)
			If lblcomp11.Text <> "" And lblcomp11.Text <> lstCompanies.Text Then aff11.Enabled = True
			
			'Control name: aff12 (slider)
			If lblcomp12.Text <> "" And lblcomp12.Text <> lstCompanies.Text Then aff12.Enabled = True
			
			'Control name: aff13 (slider)
			If lblcomp13.Text <> "" And lblcomp13.Text <> lstCompanies.Text Then aff13.Enabled = True
			
			'Control name: aff14 (slider)
			If lblcomp14.Text <> "" And lblcomp14.Text <> lstCompanies.Text Then aff14.Enabled = True
			
			'Control name: aff15 (slider)
			If lblcomp15.Text <> "" And lblcomp15.Text <> lstCompanies.Text Then aff15.Enabled = True
			
			'Control name: aff16 (slider)
			If lblcomp16.Text <> "" And lblcomp16.Text <> lstCompanies.Text Then aff16.Enabled = True
			
			'Control name: aff17 (slider)
			If lblcomp17.Text <> "" And lblcomp17.Text <> lstCompanies.Text Then aff17.Enabled = True
			
			'Control name: aff18 (slider)
			If lblcomp18.Text <> "" And lblcomp18.Text <> lstCompanies.Text Then aff18.Enabled = True
			
			'Control name: aff19 (slider)
			If lblcomp19.Text <> "" And lblcomp19.Text <> lstCompanies.Text Then aff19.Enabled = True
			
			'Control name: aff20 (slider)
			If lblcomp20.Text <> "" And lblcomp20.Text <> lstCompanies.Text Then aff20.Enabled = True
			
			'Control name: aff21 (slider)
			If lblcomp21.Text <> "" And lblcomp21.Text <> lstCompanies.Text Then aff21.Enabled = True
			
			'Control name: aff22 (slider)
			If lblcomp22.Text <> "" And lblcomp22.Text <> lstCompanies.Text Then aff22.Enabled = True
			
			'Control name: aff23 (slider)
			If lblcomp23.Text <> "" And lblcomp23.Text <> lstCompanies.Text Then aff23.Enabled = True
			
			'Control name: aff24 (slider)
			If lblcomp24.Text <> "" And lblcomp24.Text <> lstCompanies.Text Then aff24.Enabled = True
			
			'Control name: aff25 (slider)
			If lblcomp25.Text <> "" And lblcomp25.Text <> lstCompanies.Text Then aff25.Enabled = True
			
			'Control name: aff26 (slider)
			If lblcomp26.Text <> "" And lblcomp26.Text <> lstCompanies.Text Then aff26.Enabled = True
			
			'Control name: aff27 (slider)
			If lblcomp27.Text <> "" And lblcomp27.Text <> lstCompanies.Text Then aff27.Enabled = True
			
			'Control name: aff28 (slider)
			If lblcomp28.Text <> "" And lblcomp28.Text <> lstCompanies.Text Then aff28.Enabled = True
			
			'Control name: aff29 (slider)
			If lblcomp29.Text <> "" And lblcomp29.Text <> lstCompanies.Text Then aff29.Enabled = True
			
			'Control name: aff30 (slider)
			If lblcomp30.Text <> "" And lblcomp30.Text <> lstCompanies.Text Then aff30.Enabled = True
			
			'Control name: aff31 (slider)
			If lblcomp31.Text <> "" And lblcomp31.Text <> lstCompanies.Text Then aff31.Enabled = True
			
			'Control name: aff32 (slider)
			If lblcomp32.Text <> "" And lblcomp32.Text <> lstCompanies.Text Then aff32.Enabled = True
			
			'Control name: aff33 (slider)
			If lblcomp33.Text <> "" And lblcomp33.Text <> lstCompanies.Text Then aff33.Enabled = True
			
			'Control name: aff34 (slider)
			If lblcomp34.Text <> "" And lblcomp34.Text <> lstCompanies.Text Then aff34.Enabled = True
			
			'Control name: aff35 (slider)
			If lblcomp35.Text <> "" And lblcomp35.Text <> lstCompanies.Text Then aff35.Enabled = True
			
			'Control name: aff36 (slider)
			If lblcomp36.Text <> "" And lblcomp36.Text <> lstCompanies.Text Then aff36.Enabled = True
			
			'Control name: aff37 (slider)
			If lblcomp37.Text <> "" And lblcomp37.Text <> lstCompanies.Text Then aff37.Enabled = True
			
			'Control name: aff38 (slider)
			If lblcomp38.Text <> "" And lblcomp38.Text <> lstCompanies.Text Then aff38.Enabled = True
			
			'Control name: aff39 (slider)
			If lblcomp39.Text <> "" And lblcomp39.Text <> lstCompanies.Text Then aff39.Enabled = True
			
			'Control name: aff40 (slider)
			If lblcomp40.Text <> "" And lblcomp40.Text <> lstCompanies.Text Then aff40.Enabled = True
			
		End If
	End Sub


    ''' <summary>
    ''' Rebuilds the server buttons from the lblServer labels, so it has to run after those labels
    ''' change. The shared edit and remove buttons depend on lblServer1 alone, so an empty first
    ''' slot disables them even if a later slot has text.
    ''' </summary>
    Private Sub Server_Option_Buttons()
        If lblServer1.Text <> "" Then
            btnEdit_Servers.Enabled = True
            btnRemove_Servers.Enabled = True
        Else
            btnEdit_Servers.Enabled = False
            btnRemove_Servers.Enabled = False
        End If

        ' A slot's pair of buttons is shown only when its label has text, and both buttons take
        ' that text as their caption. An empty label hides both and blanks their captions. For
        ' example, lblServer2 showing S2 makes btnEdit_Server2 and btnRemove_Server2 visible with
        ' the caption S2.
        If lblServer1.Text <> "" Then
            btnEdit_Server1.Visible = True
            btnRemove_Server1.Visible = True
            btnEdit_Server1.Text = lblServer1.Text
            btnRemove_Server1.Text = lblServer1.Text
        Else
            btnEdit_Server1.Visible = False
            btnRemove_Server1.Visible = False
            btnEdit_Server1.Text = ""
            btnRemove_Server1.Text = ""
        End If

        If lblServer2.Text <> "" Then
            btnEdit_Server2.Visible = True
            btnRemove_Server2.Visible = True
            btnEdit_Server2.Text = lblServer2.Text
            btnRemove_Server2.Text = lblServer2.Text
        Else
            btnEdit_Server2.Visible = False
            btnRemove_Server2.Visible = False
            btnEdit_Server2.Text = ""
            btnRemove_Server2.Text = ""
        End If

        If lblServer3.Text <> "" Then
            btnEdit_Server3.Visible = True
            btnRemove_Server3.Visible = True
            btnEdit_Server3.Text = lblServer3.Text
            btnRemove_Server3.Text = lblServer3.Text
        Else
            btnEdit_Server3.Visible = False
            btnRemove_Server3.Visible = False
            btnEdit_Server3.Text = ""
            btnRemove_Server3.Text = ""
        End If

        If lblServer4.Text <> "" Then
            btnEdit_Server4.Visible = True
            btnRemove_Server4.Visible = True
            btnEdit_Server4.Text = lblServer4.Text
            btnRemove_Server4.Text = lblServer4.Text
        Else
            btnEdit_Server4.Visible = False
            btnRemove_Server4.Visible = False
            btnEdit_Server4.Text = ""
            btnRemove_Server4.Text = ""
        End If

    End Sub


	''' <summary>
	''' Returns the form to browsing. The sliders and Company_Assets are disabled, the name box is
	''' hidden in favour of the company list, and New, Edit and Delete take over from Save.
	''' </summary>
	Private Sub Lock_Controls()
		Company_Sliders(False)
		Company_Assets.Enabled = False
		
		' Clearing the name box here drops any text typed into it before the form was locked.
		txtCompanyName.Clear()
		txtCompanyName.Visible = False
		lstCompanies.Visible = True
		' An empty list is disabled so nothing can be picked from it; UnLock_Controls applies the
		' same test.
		If lstCompanies.Items.Count = 0 Then lstCompanies.Enabled = False Else lstCompanies.Enabled = True

        blnEditing_Mode = False
        ' New is allowed only while there are fewer than 40 records, the same count as the
        ' affiliation rows. With 39 records it is enabled; with 40 it is not.
        If intData_Companies_Records < 40 Then btnNew.Enabled = True Else btnNew.Enabled = False
		btnEdit.Enabled = True
		btnDelete.Enabled = True
		btnSave.Enabled = False
		
		' Add Server is enabled while the fourth server label is empty. When that label holds
		' text, this line leaves the button's existing state unchanged.
		If lblServer4.Text = "" Then btnAdd_Server.Enabled = True
        btnMCFiles.Enabled = True

        ' Unlike UnLock_Controls, locking rebuilds the server buttons from the labels instead of
        ' only disabling the shared ones.
        Server_Option_Buttons()

    End Sub


    ''' <summary>
    ''' Switches to editing. Company_Sliders runs with its default of True, so only sliders for
    ''' other companies become usable, and Save takes over from New, Edit and Delete. The shared
    ''' server edit and remove buttons are disabled directly rather than through
    ''' Server_Option_Buttons, so the per-slot buttons keep whatever visibility they had. The name
    ''' box is not touched here.
    ''' </summary>
    Private Sub UnLock_Controls()
        Company_Sliders()
        Company_Assets.Enabled = True
        lstCompanies.Visible = True
        If lstCompanies.Items.Count = 0 Then lstCompanies.Enabled = False Else lstCompanies.Enabled = True
        blnEditing_Mode = True
        btnNew.Enabled = False
        btnEdit.Enabled = False
        btnDelete.Enabled = False
        btnSave.Enabled = True
        If lblServer4.Text = "" Then btnAdd_Server.Enabled = True

        btnEdit_Servers.Enabled = False
        btnRemove_Servers.Enabled = False

        btnMCFiles.Enabled = False

    End Sub

    ''' <summary>
    ''' Returns True when no company other than the current one lists strPerson_Name as strAgent1,
    ''' strAgent2 or strAgent3. The record that was current at the call is skipped by comparing
    ''' against the saved index, so a match in that record alone still gives True.
    ''' </summary>
    Private Function Unrepresented_Agent(ByVal strPerson_Name As String) As Boolean
        Dim idxData_Companies_Backup As Short
        Dim IsUnrepresented As Boolean
        idxData_Companies_Backup = idxData_Companies
        IsUnrepresented = True
        ' The scan reads Data_Companies(idxData_Companies) after each Nav.db_Data_Companies call,
        ' so it depends on those calls moving the shared index. If the first call returns False,
        ' nothing is read and the result stays True. A match does not end the loop, so the walk
        ' continues until the "next" call returns False.
        If Nav.db_Data_Companies("first") = True Then
            Do
                With Data_Companies(idxData_Companies)
                    ' For example, if the current record is index 3 and record 5 lists the name as
                    ' strAgent2, the result is False. If only record 3 lists it, the result is
                    ' True.
                    If idxData_Companies <> idxData_Companies_Backup Then
                        If .strAgent1 = strPerson_Name Then
                            IsUnrepresented = False
                        ElseIf .strAgent2 = strPerson_Name Then
                            IsUnrepresented = False
                        ElseIf .strAgent3 = strPerson_Name Then
                            IsUnrepresented = False

                        End If
                    End If
                End With
            Loop While Nav.db_Data_Companies("next") = True
        End If
        ' Restoring the index matters because the slider handlers and other callers act on
        ' Data_Companies(idxData_Companies). Without this line the form would be left on the last
        ' record the scan reached.
        idxData_Companies = idxData_Companies_Backup
        Unrepresented_Agent = IsUnrepresented
    End Function


	''' <summary>
	''' Each aff handler stores its slider value in the matching AffN field of the current record,
	''' then colours lblcompN from the stored value, so the colour follows what was saved. For
	''' example, dragging aff1 to 3 sets Aff1 to 3 and the label colour to Affiliation_Color(3).
	''' </summary>
	Private Sub aff1_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff1.Scroll
		Data_Companies(idxData_Companies).Aff1 = aff1.Value
		lblcomp1.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff1)
	End Sub
	
	Private Sub aff2_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff2.Scroll
		Data_Companies(idxData_Companies).Aff2 = aff2.Value
		lblcomp2.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff2)
	End Sub
	
	Private Sub aff3_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff3.Scroll
		Data_Companies(idxData_Companies).Aff3 = aff3.Value
		lblcomp3.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff3)
	End Sub
	
	Private Sub aff4_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff4.Scroll
		Data_Companies(idxData_Companies).Aff4 = aff4.Value
		lblcomp4.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff4)
	End Sub
	
	''' <summary>
	''' No handler checks blnEditing_Mode. They depend on the sliders being usable only after
	''' UnLock_Controls, since Lock_Controls disables every slider.
	''' </summary>
	Private Sub aff5_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff5.Scroll
        Data_Companies(idxData_Companies).Aff5 = aff5.Value
        lblcomp5.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff5)
	End Sub
	
	Private Sub aff6_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff6.Scroll
		Data_Companies(idxData_Companies).Aff6 = aff6.Value
		lblcomp6.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff6)
	End Sub
	
	Private Sub aff7_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff7.Scroll
		Data_Companies(idxData_Companies).Aff7 = aff7.Value
		lblcomp7.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff7)
	End Sub
	
	Private Sub aff8_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff8.Scroll
		Data_Companies(idxData_Companies).Aff8 = aff8.Value
		lblcomp8.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff8)
	End Sub
	
	Private Sub aff9_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff9.Scroll
		Data_Companies(idxData_Companies).Aff9 = aff9.Value
		lblcomp9.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff9)
	End Sub
	
	Private Sub aff10_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff10.Scroll
		Data_Companies(idxData_Companies).Aff10 = aff10.Value
		lblcomp10.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff10)
	End Sub
	
	''' <summary>
	''' The Handles clause ties this method to the control named aff11. The slider, the Aff11 field
	''' and the lblcomp11 label therefore have to keep the same number.
	''' </summary>
	Private Sub aff11_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff11.Scroll
		Data_Companies(idxData_Companies).Aff11 = aff11.Value
		lblcomp11.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff11)
	End Sub
	
	Private Sub aff12_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff12.Scroll
		Data_Companies(idxData_Companies).Aff12 = aff12.Value
		lblcomp12.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff12)
	End Sub
	
	Private Sub aff13_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff13.Scroll
		Data_Companies(idxData_Companies).Aff13 = aff13.Value
		lblcomp13.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff13)
	End Sub
	
	Private Sub aff14_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff14.Scroll
		Data_Companies(idxData_Companies).Aff14 = aff14.Value
		lblcomp14.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff14)
	End Sub
	
	Private Sub aff15_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff15.Scroll
		Data_Companies(idxData_Companies).Aff15 = aff15.Value
		lblcomp15.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff15)
	End Sub
	
	Private Sub aff16_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff16.Scroll
		Data_Companies(idxData_Companies).Aff16 = aff16.Value
		lblcomp16.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff16)
	End Sub
	
	Private Sub aff17_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff17.Scroll
		Data_Companies(idxData_Companies).Aff17 = aff17.Value
		lblcomp17.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff17)
	End Sub
	
	Private Sub aff18_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff18.Scroll
		Data_Companies(idxData_Companies).Aff18 = aff18.Value
		lblcomp18.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff18)
	End Sub
	
	Private Sub aff19_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff19.Scroll
		Data_Companies(idxData_Companies).Aff19 = aff19.Value
		lblcomp19.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff19)
	End Sub
	
	Private Sub aff20_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff20.Scroll
		Data_Companies(idxData_Companies).Aff20 = aff20.Value
		lblcomp20.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff20)
	End Sub
	
	''' <summary>
	''' eventArgs is ignored, so every Scroll event writes straight into the record, including the
	''' intermediate ones raised while the thumb is being dragged.
	''' </summary>
	Private Sub aff21_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff21.Scroll
		Data_Companies(idxData_Companies).Aff21 = aff21.Value
		lblcomp21.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff21)
	End Sub
	
	Private Sub aff22_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff22.Scroll
		Data_Companies(idxData_Companies).Aff22 = aff22.Value
		lblcomp22.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff22)
	End Sub
	
	Private Sub aff23_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff23.Scroll
		Data_Companies(idxData_Companies).Aff23 = aff23.Value
		lblcomp23.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff23)
	End Sub
	
	Private Sub aff24_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff24.Scroll
		Data_Companies(idxData_Companies).Aff24 = aff24.Value
		lblcomp24.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff24)
	End Sub
	
	Private Sub aff25_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff25.Scroll
		Data_Companies(idxData_Companies).Aff25 = aff25.Value
		lblcomp25.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff25)
	End Sub
	
	Private Sub aff26_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff26.Scroll
		Data_Companies(idxData_Companies).Aff26 = aff26.Value
		lblcomp26.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff26)
	End Sub
	
	Private Sub aff27_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff27.Scroll
		Data_Companies(idxData_Companies).Aff27 = aff27.Value
		lblcomp27.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff27)
	End Sub
	
	Private Sub aff28_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff28.Scroll
		Data_Companies(idxData_Companies).Aff28 = aff28.Value
		lblcomp28.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff28)
	End Sub
	
	Private Sub aff29_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff29.Scroll
		Data_Companies(idxData_Companies).Aff29 = aff29.Value
		lblcomp29.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff29)
	End Sub
	
	''' <summary>
	''' The write goes to whichever record idxData_Companies points at when the event fires.
	''' Anything that moves that index, as Unrepresented_Agent does, has to put it back before the
	''' user can scroll again.
	''' </summary>
	Private Sub aff30_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff30.Scroll
		Data_Companies(idxData_Companies).Aff30 = aff30.Value
		lblcomp30.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff30)
	End Sub
	
	Private Sub aff31_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff31.Scroll
		Data_Companies(idxData_Companies).Aff31 = aff31.Value
		lblcomp31.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff31)
	End Sub
	
	Private Sub aff32_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff32.Scroll
		Data_Companies(idxData_Companies).Aff32 = aff32.Value
		lblcomp32.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff32)
	End Sub
	
	Private Sub aff33_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff33.Scroll
		Data_Companies(idxData_Companies).Aff33 = aff33.Value
		lblcomp33.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff33)
	End Sub
	
	Private Sub aff34_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff34.Scroll
		Data_Companies(idxData_Companies).Aff34 = aff34.Value
		lblcomp34.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff34)
	End Sub
	
	Private Sub aff35_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff35.Scroll
		Data_Companies(idxData_Companies).Aff35 = aff35.Value
		lblcomp35.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff35)
	End Sub
	
	''' <summary>
	''' As in the other handlers, the colour is read back from Data_Companies rather than taken from
	''' aff36.Value, so it reflects the value actually stored in Aff36.
	''' </summary>
	Private Sub aff36_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles aff36.Scroll
		Data_Companies(idxData_Companies).Aff36 = aff36.Value
		lblcomp36.BackColor = Affiliation_Color(Data_Companies(idxData_Companies).Aff36)
	End Sub
End Class
