' Drives the company form's events: loading prepares it for creating a company and fills the
' sector list, and closing writes the company data out through Write_DB. Choosing an entry in
' lstCompanies loads that company and enables Edit and Delete, while the New button switches
' between a create mode (free-text name and sector) and a browse mode (company list, locked
' controls). The three agent buttons open an Agent dialog only in editing mode and keep the chosen
' agent only if Unrepresented_Agent accepts it. The asset scroll bar writes straight into
' Data_Companies at idxData_Companies unless Loading_Company_Data is set, so that index must point
' at the shown company first.
Option Strict Off
Option Explicit On 
Partial Public Class company
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Set True when New switches to create mode and False when the same button cancels it.
	''' </summary>
	Private blnCreating_New_Company As Boolean
	
	''' <summary>
	''' The agent buttons show no dialog unless this is True.
	''' </summary>
	Private blnEditing_Mode As Boolean
	
	Friend WithEvents lstCompanies As System.Windows.Forms.ComboBox
	
	Private Sub company_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Prepare_Company_Creation()
		Fill_Sectors(lstSectors.Text)
	End Sub
	
	Private Sub company_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		' Saves on every close, whether or not anything changed.
		Write_DB.db_Data_Companies()
	End Sub
	
	Private Sub btnSelect_Agent1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect_Agent1.Click
		Dim Agent_Dialog_Result As MsgBoxResult
		
		Dim Assigning_Agent As New Agent
		
		' Outside editing mode the dialog is created and disposed without being shown.
		If blnEditing_Mode = True Then
			
			' The button's current text is passed in, which may still be the "Select" placeholder.
			Assigning_Agent.Prepare_Existing_Agent(btnSelect_Agent1.Text)
			Agent_Dialog_Result = Assigning_Agent.ShowDialog
			If Agent_Dialog_Result = MsgBoxResult.Ok Then
				
				' Stops one agent from representing two companies. On refusal the button keeps its
				' previous text.
				If Unrepresented_Agent(Assigning_Agent.Rep_Agent) = True Then
					btnSelect_Agent1.Text = Assigning_Agent.Rep_Agent
				Else
					Message_Prompt(Assigning_Agent.Rep_Agent & " is already representing another company.", False, MsgBoxStyle.OkCancel, False, True)
				End If
				
			End If
		End If
		' A form shown with ShowDialog is not disposed when it closes, so it is released here.
		Assigning_Agent.Dispose()
	End Sub
	
	Private Sub btnSelect_Agent2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect_Agent2.Click
		Dim Agent_Dialog_Result As MsgBoxResult
		
		Dim Assigning_Agent As New Agent
		
		If blnEditing_Mode = True Then
			
			' Slots fill in order. If slot 1 still shows "Select", clicking button 2 assigns the
			' agent to slot 1 instead.
			If btnSelect_Agent1.Text = "Select" Then
				Assigning_Agent.Prepare_Existing_Agent(btnSelect_Agent1.Text)
				Agent_Dialog_Result = Assigning_Agent.ShowDialog
				If Agent_Dialog_Result = MsgBoxResult.Ok Then
					
					If Unrepresented_Agent(Assigning_Agent.Rep_Agent) = True Then
						btnSelect_Agent1.Text = Assigning_Agent.Rep_Agent
					Else
						Message_Prompt(Assigning_Agent.Rep_Agent & " is already representing another company.", False, MsgBoxStyle.OkCancel, False, True)
					End If
					
				End If
			Else
				Assigning_Agent.Prepare_Existing_Agent(btnSelect_Agent2.Text)
				Agent_Dialog_Result = Assigning_Agent.ShowDialog
				If Agent_Dialog_Result = MsgBoxResult.Ok Then
					
					If Unrepresented_Agent(Assigning_Agent.Rep_Agent) = True Then
						btnSelect_Agent2.Text = Assigning_Agent.Rep_Agent
					Else
						Message_Prompt(Assigning_Agent.Rep_Agent & " is already representing another company.", False, MsgBoxStyle.OkCancel, False, True)
					End If
					
				End If
				
			End If
		End If
		Assigning_Agent.Dispose()
	End Sub
	
	Private Sub btnSelect_Agent3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect_Agent3.Click
		Dim Agent_Dialog_Result As MsgBoxResult
		
		Dim Assigning_Agent As New Agent
		
		If blnEditing_Mode = True Then
			
			' The same cascade over three slots. The first of slots 1 and 2 still showing "Select"
			' receives the agent, and slot 3 is edited only once both are filled.
			If btnSelect_Agent1.Text = "Select" Then
				Assigning_Agent.Prepare_Existing_Agent(btnSelect_Agent1.Text)
				Agent_Dialog_Result = Assigning_Agent.ShowDialog
				If Agent_Dialog_Result = MsgBoxResult.Ok Then
					
					If Unrepresented_Agent(Assigning_Agent.Rep_Agent) = True Then
						btnSelect_Agent1.Text = Assigning_Agent.Rep_Agent
					Else
						Message_Prompt(Assigning_Agent.Rep_Agent & " is already representing another company.", False, MsgBoxStyle.OkCancel, False, True)
					End If
					
				End If
			ElseIf btnSelect_Agent2.Text = "Select" Then 
				Assigning_Agent.Prepare_Existing_Agent(btnSelect_Agent2.Text)
				Agent_Dialog_Result = Assigning_Agent.ShowDialog
				If Agent_Dialog_Result = MsgBoxResult.Ok Then
					
					If Unrepresented_Agent(Assigning_Agent.Rep_Agent) = True Then
						btnSelect_Agent2.Text = Assigning_Agent.Rep_Agent
					Else
						Message_Prompt(Assigning_Agent.Rep_Agent & " is already representing another company.", False, MsgBoxStyle.OkCancel, False, True)
					End If
					
				End If
			Else
				Assigning_Agent.Prepare_Existing_Agent(btnSelect_Agent3.Text)
				Agent_Dialog_Result = Assigning_Agent.ShowDialog
				If Agent_Dialog_Result = MsgBoxResult.Ok Then
					
					If Unrepresented_Agent(Assigning_Agent.Rep_Agent) = True Then
						btnSelect_Agent3.Text = Assigning_Agent.Rep_Agent
					Else
						Message_Prompt(Assigning_Agent.Rep_Agent & " is already representing another company.", False, MsgBoxStyle.OkCancel, False, True)
					End If
					
				End If
				
			End If
		End If
		Assigning_Agent.Dispose()
	End Sub
	
	Private Sub btnSelect_Agent1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect_Agent1.MouseEnter
		' A successful search is expected to leave idxData_People at the matching person, whose
		' photo index picks the picture.
		If Search.db_Data_People(btnSelect_Agent1.Text, False) = True Then
			picAgent.Image = Photo_People(Data_People(idxData_People).intPicture_File)
		End If
	End Sub
	
	Private Sub btnSelect_Agent2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect_Agent2.MouseEnter
		If Search.db_Data_People(btnSelect_Agent2.Text, False) = True Then
			picAgent.Image = Photo_People(Data_People(idxData_People).intPicture_File)
		End If
	End Sub
	
	Private Sub btnSelect_Agent3_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect_Agent3.MouseEnter
		If Search.db_Data_People(btnSelect_Agent3.Text, False) = True Then
			picAgent.Image = Photo_People(Data_People(idxData_People).intPicture_File)
		End If
	End Sub
	
	Private Sub txtCompanyName_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompanyName.Leave
		' Cleans the typed name once focus leaves the box, before it can be stored.
		txtCompanyName.Text = Illegal_Text_Scanner(txtCompanyName.Text, False, False, True)
	End Sub
	
	Private Sub lstSectors_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSectors.Leave
		lstSectors.Text = Illegal_Text_Scanner(lstSectors.Text, False, False, True)
	End Sub
	
	Private Sub lstCompanies_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstCompanies.SelectedIndexChanged
		' SelectedIndex is -1 when nothing is selected, and that case is ignored.
		If lstCompanies.SelectedIndex >= 0 Then
			
			Download_Company_Info(lstCompanies.SelectedItem)
			Server_Option_Buttons()
			
			btnEdit.Enabled = True
			btnDelete.Enabled = True
			
		End If
	End Sub
	
	Private Sub Company_Assets_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Company_Assets.Scroll
		
		' Shows the value as whole units of the current culture's currency, so a value of 250
		' reads as 250 Million with the local symbol.
		lblCompany_Assets.Text = FormatCurrency(Company_Assets.Value, 0) & " Million"
		
		' Keeps the record from being overwritten while the form is being filled from it.
		If Loading_Company_Data = False Then
			' CShort throws an OverflowException above 32767, so the bar's Maximum has to stay
			' within that range.
			Data_Companies(idxData_Companies).intAssets = CShort(Company_Assets.Value)
		End If
		
	End Sub
	
	''' <summary>
	''' Repeats the Scroll logic because ValueChanged also fires for changes made in code, which
	''' Scroll does not report.
	''' </summary>
	Private Sub Company_Assets_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Company_Assets.ValueChanged
		
		lblCompany_Assets.Text = FormatCurrency(Company_Assets.Value, 0) & " Million"
		
		If Loading_Company_Data = False Then
			Data_Companies(idxData_Companies).intAssets = CShort(Company_Assets.Value)
		End If
		
	End Sub
	
	Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
		
		' The button's caption holds the mode: "New" means browsing and "Cancel" means a company
		' is being created.
		If btnNew.Text = "New" Then
			btnNew.Text = "Cancel"
			blnCreating_New_Company = True
			Reset_Form_Data()
			UnLock_Controls()
			
			
			Nav.db_Data_Companies("null")
			
			btnNew.Enabled = True
			btnAdd_Server.Enabled = False
			lstCompanies.Visible = False
			txtCompanyName.Visible = True
			txtCompanyName.Clear()
			lstSectors.DropDownStyle = ComboBoxStyle.DropDown
			lstSectors.Text = ""
			lstSectors.Enabled = True
			
		Else
			
			btnNew.Text = "New"
			blnCreating_New_Company = False
			Lock_Controls()
			' Reloads the selected company so the fields cleared by Reset_Form_Data show its data
			' again.
			Download_Company_Info(lstCompanies.SelectedItem)
			btnNew.Enabled = True
			' With no companies there is nothing to act on, so the per-company buttons stay off.
			If lstCompanies.Items.Count = 0 Then
				btnAdd_Server.Enabled = False
				btnMCFiles.Enabled = False
				btnEdit.Enabled = False
				btnDelete.Enabled = False
			Else
				btnAdd_Server.Enabled = True
			End If
			
			lstCompanies.Visible = True
			txtCompanyName.Visible = False
			txtCompanyName.Clear()
			' The Simple style with the control disabled shows the sector without letting it be
			' changed.
			lstSectors.DropDownStyle = ComboBoxStyle.Simple
			lstSectors.Enabled = False
			
			Fill_Sectors(lstSectors.Text)
			
		End If
	End Sub
End Class
