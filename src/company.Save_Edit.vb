' Saves and edits company records on this form, working on the shared Data_Companies,
' Data_Missions and Data_MCFiles tables through Nav, Search and Write_DB, whose loops here use
' idxData_Companies, idxData_Missions and idxData_MCFiles as cursors. btnEdit_Click switches the
' form between browsing and editing and uses its own caption as the mode flag. btnSave_Click reads
' that caption to decide between updating the selected company and filling the slot that
' Nav.db_Data_Companies("null") selects. Renaming a company carries the new name into missions and
' rewrites the preset tag in MC file relations, and only then are those two tables written. Both
' save paths end by restoring the browse layout and clearing blnCreating_New_Company.
Option Strict Off
Option Explicit On 
Partial Public Class company
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Horizontal sliders whose Value is copied into the matching Aff30 to Aff40 fields when a new
	''' company is saved in btnSave_Click.
	''' </summary>
	Friend WithEvents aff40 As HScrollBar
	Friend WithEvents aff39 As HScrollBar
	Friend WithEvents aff38 As HScrollBar
	Friend WithEvents aff37 As HScrollBar
	Friend WithEvents aff36 As HScrollBar
	Friend WithEvents aff35 As HScrollBar
	Friend WithEvents aff34 As HScrollBar
	Friend WithEvents aff33 As HScrollBar
	Friend WithEvents aff32 As HScrollBar
	Friend WithEvents aff31 As HScrollBar
	Friend WithEvents aff30 As HScrollBar
	
	''' <summary>
	''' Saves either an update to the company selected in lstCompanies or a new company, depending
	''' on btnEdit's caption. Each failed check shows Message_Prompt and returns before any table is
	''' changed.
	''' </summary>
	Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
		Dim blnNew_Company_Created As Boolean
		
		' This check comes before the mode test, so it covers both modes. A rename to fewer than 8
		' characters is refused before any mission or MC file is touched. The 8-character minimum
		' also matches the width of the preset tag derived below.
		If Len(txtCompanyName.Text) < 8 Then
			Message_Prompt("The Company name " & txtCompanyName.Text & " is too short. Company names must be at least 8 characters in length.", False, 1, False, True)
			Exit Sub
		End If
		
		' btnEdit_Click sets this caption to "Cancel" while an edit is open, so this branch
		' updates an existing record. Any other caption means a new company is being created.
		If btnEdit.Text = "Cancel" Then
			' lstCompanies is hidden during an edit but still holds the old name, which is used to
			' look up the record. If the lookup fails, nothing is saved and control falls through
			' to the end, because blnNew_Company_Created stays False.
			If Search.db_Data_Companies(lstCompanies.Text, False, True) Then
				' References are rewritten only when the name actually changed. This must happen
				' before strName is overwritten below, because the old name is the value matched
				' in missions and MC files.
				If Data_Companies(idxData_Companies).strName <> txtCompanyName.Text Then
					' Walks every mission with Nav's first/next cursor. Do...Loop While runs the
					' body once after a successful "first" and only then tests "next".
					If Nav.db_Data_Missions("first") Then
						Do 
							
							' A mission can be both funded by and aimed at the same company, so
							' the two fields are checked separately and both are renamed.
							If Data_Missions(idxData_Missions).strFunded_By = Data_Companies(idxData_Companies).strName Then
								Data_Missions(idxData_Missions).strFunded_By = txtCompanyName.Text
							End If
							
							If Data_Missions(idxData_Missions).strTarget_Company = Data_Companies(idxData_Companies).strName Then
								Data_Missions(idxData_Missions).strTarget_Company = txtCompanyName.Text
							End If
							
						Loop While Nav.db_Data_Missions("next")
					End If
					
					Dim strOld_Company_Preset_Tag, strNew_Company_Preset_Tag As String
					' Each tag is the name cut to 8 characters by Truncate.Truncate, then trimmed
					' and lower-cased. For example, "Acme Industries" becomes "acme ind". A name
					' whose eighth character is a space trims to a 7-character tag.
					strOld_Company_Preset_Tag = Truncate.Truncate(Data_Companies(idxData_Companies).strName, 8).Trim.ToLower
					strNew_Company_Preset_Tag = Truncate.Truncate(txtCompanyName.Text, 8).Trim.ToLower
					
					If Nav.db_Data_MCFiles("first") Then
						Do 
							' Mid is 1-based, so Mid(s, 3, 8) reads characters 3 to 10, after a
							' two-character prefix. A tag shorter than 8 after trimming matches
							' only if the stored text is equally short at that point.
							If Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 3, 8) = strOld_Company_Preset_Tag Then
								' The string is rebuilt as the two-character prefix followed by
								' the new tag. Any text stored after position 10 is not carried
								' into the new value.
								Data_MCFiles(idxData_MCFiles).strProgram_Relations = Mid(Data_MCFiles(idxData_MCFiles).strProgram_Relations, 1, 2) & strNew_Company_Preset_Tag
							End If
						Loop While Nav.db_Data_MCFiles("next")
					End If
					' Both tables are written only in the rename case, once every reference in
					' them has been updated.
					Write_DB.db_Data_Missions()
					Write_DB.db_Data_MCFiles()
				End If
				
				' On edit, only the name, sector, agents, assets and the four server labels are
				' copied. The Aff fields of an existing company keep their stored values.
				Data_Companies(idxData_Companies).strName = txtCompanyName.Text
				Data_Companies(idxData_Companies).strSector = lstSectors.Text
				Data_Companies(idxData_Companies).strAgent1 = btnSelect_Agent1.Text
				Data_Companies(idxData_Companies).strAgent2 = btnSelect_Agent2.Text
				Data_Companies(idxData_Companies).strAgent3 = btnSelect_Agent3.Text
				Data_Companies(idxData_Companies).intAssets = Company_Assets.Value
				Data_Companies(idxData_Companies).strServer1 = lblServer_IP1.Text
				Data_Companies(idxData_Companies).strServer2 = lblServer_IP2.Text
				Data_Companies(idxData_Companies).strServer3 = lblServer_IP3.Text
				Data_Companies(idxData_Companies).strServer4 = lblServer_IP4.Text
				
				' Putting the caption back to "Edit" ends edit mode. The next save is then treated
				' as a new-company save unless Edit is pressed again.
				btnEdit.Text = "Edit"
				
				txtCompanyName.Clear
				lstCompanies.Visible = True
				lstCompanies.Enabled = True
				lstSectors.Enabled = False
				lstSectors.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
				
				' The same two calls, in the same order, end the new-company path. The Exit Sub
				' that follows keeps the edit path away from the new-record code below.
				Prepare_Company_Creation()
				Company_Sliders(False)
				
				blnCreating_New_Company = False
				Exit Sub
			End If
		Else
			' Checks run in order and stop at the first failure, so only one prompt is shown. An
			' agent button still captioned "Select" means no agent was picked for that position.
			If txtCompanyName.Text = "" Then
				Message_Prompt("Please Enter a Company Name", False, 1, False, True)
				Exit Sub
			ElseIf btnSelect_Agent1.Text = "Select" Then 
				Message_Prompt("Please Select this companies Representative Agents", False, 1, False, True)
				Exit Sub
			ElseIf btnSelect_Agent2.Text = "Select" Then 
				Message_Prompt("Please Select this companies Representative Agents", False, 1, False, True)
				Exit Sub
			ElseIf btnSelect_Agent3.Text = "Select" Then 
				Message_Prompt("Please Select this companies Representative Agents", False, 1, False, True)
				Exit Sub
			ElseIf lstSectors.Text = "" Then 
				Message_Prompt("Please Type or Select a Company Sector", False, 1, False, True)
				Exit Sub
			ElseIf Len(txtCompanyName.Text) < 8 Then 
				Message_Prompt("The Company name " & txtCompanyName.Text & " is too short. Company names must be at least 8 characters in length.", False, 1, False, True)
				Exit Sub
			Else
				' When Nav.db_Data_Companies("null") returns True, idxData_Companies is the slot
				' filled below. If it returns False, or 40 records already exist,
				' blnNew_Company_Created stays False: nothing is stored and the form is not reset.
				If Nav.db_Data_Companies("null") Then
					' The limit of 40 matches the 40 affinity fields Aff1 to Aff40 and the sliders
					' aff1 to aff40. The record count and the actual-record count are raised
					' together.
					If intData_Companies_Actual_Records < 40 Then
						intData_Companies_Records = intData_Companies_Records + 1
						intData_Companies_Actual_Records = intData_Companies_Actual_Records + 1
						blnNew_Company_Created = True
					End If
				End If
			End If
		End If
		
		If blnNew_Company_Created Then
			
			Data_Companies(idxData_Companies).blnActive_Record = True
			Data_Companies(idxData_Companies).strName = txtCompanyName.Text
			Data_Companies(idxData_Companies).strSector = lstSectors.Text
			Data_Companies(idxData_Companies).strAgent1 = btnSelect_Agent1.Text
			Data_Companies(idxData_Companies).strAgent2 = btnSelect_Agent2.Text
			Data_Companies(idxData_Companies).strAgent3 = btnSelect_Agent3.Text
			Data_Companies(idxData_Companies).intAssets = Company_Assets.Value
			' Each slider value goes into the Aff field with the same number. The block below
			' treats Aff(n+1) as the column belonging to the company in slot n.
			Data_Companies(idxData_Companies).Aff1 = aff1.Value
			Data_Companies(idxData_Companies).Aff2 = aff2.Value
			Data_Companies(idxData_Companies).Aff3 = aff3.Value
			Data_Companies(idxData_Companies).Aff4 = aff4.Value
			Data_Companies(idxData_Companies).Aff5 = aff5.Value
			Data_Companies(idxData_Companies).Aff6 = aff6.Value
			Data_Companies(idxData_Companies).Aff7 = aff7.Value
			Data_Companies(idxData_Companies).Aff8 = aff8.Value
			Data_Companies(idxData_Companies).Aff9 = aff9.Value
			Data_Companies(idxData_Companies).Aff10 = aff10.Value
			Data_Companies(idxData_Companies).Aff11 = aff11.Value
			Data_Companies(idxData_Companies).Aff12 = aff12.Value
			Data_Companies(idxData_Companies).Aff13 = aff13.Value
			Data_Companies(idxData_Companies).Aff14 = aff14.Value
			Data_Companies(idxData_Companies).Aff15 = aff15.Value
			Data_Companies(idxData_Companies).Aff16 = aff16.Value
			Data_Companies(idxData_Companies).Aff17 = aff17.Value
			Data_Companies(idxData_Companies).Aff18 = aff18.Value
			Data_Companies(idxData_Companies).Aff19 = aff19.Value
			Data_Companies(idxData_Companies).Aff20 = aff20.Value
			Data_Companies(idxData_Companies).Aff21 = aff21.Value
			Data_Companies(idxData_Companies).Aff22 = aff22.Value
			Data_Companies(idxData_Companies).Aff23 = aff23.Value
			Data_Companies(idxData_Companies).Aff24 = aff24.Value
			Data_Companies(idxData_Companies).Aff25 = aff25.Value
			Data_Companies(idxData_Companies).Aff26 = aff26.Value
			Data_Companies(idxData_Companies).Aff27 = aff27.Value
			Data_Companies(idxData_Companies).Aff28 = aff28.Value
			Data_Companies(idxData_Companies).Aff29 = aff29.Value
			Data_Companies(idxData_Companies).Aff30 = aff30.Value
			Data_Companies(idxData_Companies).Aff31 = aff31.Value
			Data_Companies(idxData_Companies).Aff32 = aff32.Value
			Data_Companies(idxData_Companies).Aff33 = aff33.Value
			Data_Companies(idxData_Companies).Aff34 = aff34.Value
			Data_Companies(idxData_Companies).Aff35 = aff35.Value
			Data_Companies(idxData_Companies).Aff36 = aff36.Value
			Data_Companies(idxData_Companies).Aff37 = aff37.Value
			Data_Companies(idxData_Companies).Aff38 = aff38.Value
			Data_Companies(idxData_Companies).Aff39 = aff39.Value
			Data_Companies(idxData_Companies).Aff40 = aff40.Value
			
			' The branch is chosen once, from the new record's index, before the loops move the
			' cursor. A company in slot n sets Aff(n+1) to 50 in every company, including itself,
			' which replaces the slider value just copied for that field. For example, a company
			' saved into slot 3 sets Aff4 to 50 in all records. An index outside 1 to 39 matches
			' no branch, and no column is reset.
			If idxData_Companies = 1 Then
				If Nav.db_Data_Companies("first") Then
					Do 
						' Inside each loop, idxData_Companies is the company Nav is currently
						' visiting, not the new record.
						Data_Companies(idxData_Companies).Aff2 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 2 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff3 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 3 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff4 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 4 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff5 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 5 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff6 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 6 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff7 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 7 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff8 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 8 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff9 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 9 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff10 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 10 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff11 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 11 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff12 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 12 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff13 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 13 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff14 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 14 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff15 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 15 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff16 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 16 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff17 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 17 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff18 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 18 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff19 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 19 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff20 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 20 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff21 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 21 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff22 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 22 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff23 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 23 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff24 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 24 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff25 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 25 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff26 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 26 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff27 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 27 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff28 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 28 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff29 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 29 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff30 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 30 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff31 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 31 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff32 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 32 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff33 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 33 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff34 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 34 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff35 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 35 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff36 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 36 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff37 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 37 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff38 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 38 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff39 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			ElseIf idxData_Companies = 39 Then 
				If Nav.db_Data_Companies("first") Then
					Do 
						Data_Companies(idxData_Companies).Aff40 = 50
					Loop While Nav.db_Data_Companies("next")
				End If
				
			End If
			
			' The form is reset the same way as after an edit, except that btnNew's caption is
			' restored instead of btnEdit's. blnCreating_New_Company is cleared last.
			btnNew.Text = "New"
			txtCompanyName.Clear
			lstCompanies.Visible = True
			lstCompanies.Enabled = True
			lstSectors.Enabled = False
			lstSectors.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
			
			Prepare_Company_Creation()
			Company_Sliders(False)
			
			blnCreating_New_Company = False
		End If
	End Sub
	
	''' <summary>
	''' Toggles edit mode, and the caption it sets is the flag btnSave_Click reads. Entering edit
	''' mode copies the selected name into txtCompanyName and hides the list so the name can be
	''' retyped in its place. It also switches the sector combo to DropDown so a new sector can be
	''' typed.
	''' </summary>
	Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
		If btnEdit.Text = "Edit" Then
			UnLock_Controls()
			btnEdit.Text = "Cancel"
			btnEdit.Enabled = True
			btnDelete.Enabled = True
			lstCompanies.Visible = False
			txtCompanyName.Visible = True
			txtCompanyName.Text = lstCompanies.Text
			lstSectors.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
			lstSectors.Enabled = True
		Else
			' Cancelling leaves Data_Companies untouched, so anything typed is simply dropped when
			' the controls are locked again. Here the sector combo becomes Simple, whereas both
			' save paths set it to DropDownList.
			btnEdit.Text = "Edit"
			lstCompanies.Visible = True
			txtCompanyName.Visible = False
			lstSectors.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
			lstSectors.Enabled = False
			btnEdit.Enabled = True
			btnDelete.Enabled = True
			Lock_Controls()
		End If
	End Sub
End Class
