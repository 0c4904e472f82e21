Public Class agent
    Dim idxPerson_Image As Short = RandomNumber.Generate(3, 22, 0)
    Public Rep_Agent As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Yes validates and saves, No closes without saving and returns Abort, and Cancel keeps the
    ''' dialog open. A failed validation or a failed insert also cancels the close, so the user can
    ''' correct the fields.
    ''' </summary>
    Private Sub agent_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' MessageBox returns a DialogResult, and it is compared with MsgBoxResult; the check works
        ' because Yes and Cancel have the same numeric values in both enums.
        Dim intAnswer As MsgBoxResult = MessageBox.Show("Would you like to save changes?", "Save Person", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Error)
        If intAnswer = MsgBoxResult.Yes Then
            If Validation() = True Then ' validates vital blanks
                If chkCreate_New_Person.Checked = True Then
                    If Add_Person_Record() = True Then
                        Me.DialogResult = DialogResult.OK
                    Else
                        Message_Prompt("Error Creating New Person's Record", False, 1, False, True)
                        e.Cancel = True
                    End If
                Else
                    ' An existing person was picked from the list, so no new record is added; the
                    ' data is still written below.
                    Me.DialogResult = DialogResult.OK
                End If
            Else
                e.Cancel = True
            End If
        ElseIf intAnswer = MsgBoxResult.Cancel Then
            e.Cancel = True
        End If
        ' The people data is written only when the close goes ahead with OK. Answering No sets
        ' Abort, so the caller can tell that nothing was saved.
        If e.Cancel = False Then
            If Me.DialogResult = DialogResult.OK Then
                Write_DB.db_Data_People()
            Else
                Me.DialogResult = Windows.Forms.DialogResult.Abort
            End If
        End If

    End Sub

    Private Sub lstAgent_Location_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAgent_Location.SelectedIndexChanged

        ' Phone numbers are generated only for a new agent, so loading an existing record keeps
        ' its stored number. Each city has a fixed area code, giving numbers such as "(442)"
        ' followed by a three-digit and a four-digit random group.
        If chkCreate_New_Person.Checked = True Then
            If lstAgent_Location.Text = "New York" Then
                txtAgent_Phone.Text = "(" & "658" & ")" & RandomNumber.Generate(100, 999, 0) & "-" & RandomNumber.Generate(1000, 9999, 0)
            ElseIf lstAgent_Location.Text = "Philadelphia" Then
                txtAgent_Phone.Text = "(" & "501" & ")" & RandomNumber.Generate(100, 999, 0) & "-" & RandomNumber.Generate(1000, 9999, 0)
            ElseIf lstAgent_Location.Text = "Los Angeles" Then
                txtAgent_Phone.Text = "(" & "307" & ")" & RandomNumber.Generate(100, 999, 0) & "-" & RandomNumber.Generate(1000, 9999, 0)
            ElseIf lstAgent_Location.Text = "San Diego" Then
                txtAgent_Phone.Text = "(" & "282" & ")" & RandomNumber.Generate(100, 999, 0) & "-" & RandomNumber.Generate(1000, 9999, 0)
            ElseIf lstAgent_Location.Text = "Chicago" Then
                txtAgent_Phone.Text = "(" & "374" & ")" & RandomNumber.Generate(100, 999, 0) & "-" & RandomNumber.Generate(1000, 9999, 0)
            ElseIf lstAgent_Location.Text = "Houston" Then
                txtAgent_Phone.Text = "(" & "763" & ")" & RandomNumber.Generate(100, 999, 0) & "-" & RandomNumber.Generate(1000, 9999, 0)
            ElseIf lstAgent_Location.Text = "Boston" Then
                txtAgent_Phone.Text = "(" & "442" & ")" & RandomNumber.Generate(100, 999, 0) & "-" & RandomNumber.Generate(1000, 9999, 0)
            ElseIf lstAgent_Location.Text = "Phoenix" Then
                txtAgent_Phone.Text = "(" & "220" & ")" & RandomNumber.Generate(100, 999, 0) & "-" & RandomNumber.Generate(1000, 9999, 0)
            End If
        End If

    End Sub

    Private Sub txtAgent_Name_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgent_Name.TextChanged

        Rep_Agent = txtAgent_Name.Text

    End Sub

    Private Sub txtAgent_EMail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAgent_EMail.TextChanged

        txtAgent_EMail.Text = Illegal_Text_Scanner(txtAgent_EMail.Text, False, True, False) ' scans and fixes input text
        ' MaxLength is 19, so a start of 50 puts the caret at the end of the rewritten text.
        txtAgent_EMail.SelectionStart = 50

    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        idxPerson_Image = idxPerson_Image + 1
        If idxPerson_Image = 25 Then
            ' The index runs from 1 to 24, and stepping past 24 wraps back to 1.
            idxPerson_Image = 1
        End If
        picCharacter1.Image = Photo_People(idxPerson_Image)

    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click

        idxPerson_Image = idxPerson_Image - 1
        If idxPerson_Image = 0 Then
            ' Stepping below 1 wraps to 24.
            idxPerson_Image = 24
        End If
        picCharacter1.Image = Photo_People(idxPerson_Image)

    End Sub

    Private Sub btnRandom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRandom.Click

        idxPerson_Image = RandomNumber.Generate(1, 24, 0)
        picCharacter1.Image = Photo_People(idxPerson_Image)

    End Sub

    Private Sub lstPeople_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstPeople.SelectedIndexChanged

        If lstPeople.SelectedIndex > -1 Then
            Download_People_Details()
        End If

    End Sub

    Private Sub chkCreate_New_Person_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCreate_New_Person.Click

        If chkCreate_New_Person.Checked = False Then
            person_details_panel.Enabled = False
            lstPeople.Enabled = True
            ' Reselecting the first row, when there is one, refills the disabled panel with an
            ' existing person's details.
            If lstPeople.Items.Count > 0 Then lstPeople.SelectedIndex = 0
            lblDomain.Text = ""
        Else
            person_details_panel.Enabled = True
            lstPeople.Enabled = False
            ' Clearing the list selection stops its handler from overwriting the fields being
            ' entered.
            lstPeople.SelectedIndex = -1
            ' The suffix is only shown here; Add_Person_Record appends the same text to the stored
            ' address.
            lblDomain.Text = "@daemon.net"
            txtAgent_Name.Clear()
            txtAgent_Account.Text = RandomNumber.Generate(10000, 99999, 0)
            lstAgent_Location.SelectedIndex = -1
            ' Setting the index to -1 first makes sure SelectedIndexChanged fires even if the
            ' first city was already selected, so a new agent always gets a fresh phone number.
            lstAgent_Location.SelectedIndex = 0
            txtAgent_Address.Clear()
            txtAgent_EMail.Clear()
            idxPerson_Image = RandomNumber.Generate(3, 22, 0)
            picCharacter1.Image = Photo_People(idxPerson_Image)
        End If

    End Sub
    Public Sub Prepare_Existing_Agent(ByVal strAgent_Name As String)

        Download_Data_People()
        lstPeople.Enabled = True
        If Search.db_Data_People(strAgent_Name, False) = True Then
            Try
                lstPeople.SelectedIndex = idxData_People
            Catch
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Exit Function returns the Boolean default, False. Only a new agent has its fields checked;
    ''' an existing agent just needs a selected row.
    ''' </summary>
    Private Function Validation() As Boolean

        If chkCreate_New_Person.Checked = True Then
            If txtAgent_Name.Text = "" Then
                Message_Prompt("Enter an Agents Name", False, 1, False, True)
                Exit Function
            ElseIf Microsoft.VisualBasic.Len(txtAgent_Name.Text) < 5 Then
                Message_Prompt("Agents name too short", False, 1, False, True)
                Exit Function
            ElseIf lstAgent_Location.Text = "" Then
                Message_Prompt("Select a City for the agent", False, 1, False, True)
                Exit Function
            ElseIf txtAgent_Address.Text = "" Then
                Message_Prompt("Enter an Agents Street Address", False, 1, False, True)
                Exit Function
            ElseIf Microsoft.VisualBasic.Len(txtAgent_Address.Text) < 5 Then
                Message_Prompt("Agents Street Address is too short", False, 1, False, True)
                Exit Function
            ElseIf txtAgent_EMail.Text = "" Then
                Message_Prompt("Enter an E-Mail address for the agent", False, 1, False, True)
                Exit Function
            ElseIf Microsoft.VisualBasic.Len(txtAgent_EMail.Text) < 4 Then
                Message_Prompt("The Agents E-mail Address is too short", False, 1, False, True)
                Exit Function
            ElseIf IS_Email_Unique(txtAgent_EMail.Text & "@daemon.net") = False Then
                Message_Prompt("The E-mail address is already in use", False, 1, False, True)
                Exit Function
            End If
        ElseIf lstPeople.SelectedIndex < 0 Then
            Exit Function
        End If
        Return True

    End Function

    ''' <summary>
    ''' Each row is padded to fixed columns of 20, 20 and 30 characters, and the list uses Courier
    ''' New so the columns line up.
    ''' </summary>
    Private Sub Download_Data_People()

        Dim strAdd_This_To_List_Box As String

        lstPeople.Items.Clear()
        If Nav.db_Data_People("first") = True Then
            Do
                strAdd_This_To_List_Box = Inflate.Inflate(Data_People(idxData_People).strName, 20, False, " "c)
                strAdd_This_To_List_Box = strAdd_This_To_List_Box & Inflate.Inflate(Data_People(idxData_People).strLocation, 20, False, " "c)
                strAdd_This_To_List_Box = strAdd_This_To_List_Box & Inflate.Inflate(Data_People(idxData_People).strEMail_Address, 30, False, " "c)
                lstPeople.Items.Add(strAdd_This_To_List_Box)
            Loop Until Nav.db_Data_People("next") = False
            lstPeople.SelectedIndex = 0
        End If

    End Sub
    Private Sub Download_People_Details()


        ' The list position is used directly as the Data_People index, so the list rows must be
        ' added in the same order as the array.
        txtAgent_Name.Text = Data_People(lstPeople.SelectedIndex).strName
        txtAgent_Account.Text = Data_People(lstPeople.SelectedIndex).strAccount_Number
        txtAgent_Phone.Text = Data_People(lstPeople.SelectedIndex).strPhone_Number
        txtAgent_Address.Text = Data_People(lstPeople.SelectedIndex).strStreet_Address
        txtAgent_EMail.Text = Data_People(lstPeople.SelectedIndex).strEMail_Address
        lstAgent_Location.SelectedItem = Data_People(lstPeople.SelectedIndex).strLocation
        ' Only the first two characters of the stored picture value are used as the image index.
        idxPerson_Image = Mid(Data_People(lstPeople.SelectedIndex).intPicture_File, 1, 2)
        ' If the portrait cannot be loaded, the other fields still show.
        Try
            picCharacter1.Image = Photo_People(idxPerson_Image)
        Catch
            ' Do Nothing
        End Try
    End Sub
    Private Function Add_Person_Record() As Boolean

        Dim blnNull_Found As Boolean

        ' The new record goes into the slot left in idxData_People by the "null" navigation. Both
        ' counters are raised before the fields are filled, and the sort runs after, so the new
        ' entry is included in the ordering.
        If Nav.db_Data_People("null") = True Then
            intData_People_Records = intData_People_Records + 1
            intData_People_Actual_Records = intData_People_Actual_Records + 1
            Data_People(idxData_People).strName = txtAgent_Name.Text
            Data_People(idxData_People).intPicture_File = Array.IndexOf(Photo_People, picCharacter1.Image)
            Data_People(idxData_People).strLocation = lstAgent_Location.Text
            Data_People(idxData_People).strAccount_Number = txtAgent_Account.Text
            Data_People(idxData_People).strPhone_Number = txtAgent_Phone.Text
            Data_People(idxData_People).strStreet_Address = txtAgent_Address.Text
            Data_People(idxData_People).strEMail_Address = txtAgent_EMail.Text & "@daemon.net"
            Data_People(idxData_People).blnActive_Record = True
            Sort.db_Data_People()
            blnNull_Found = True
        Else
            blnNull_Found = False
        End If
        Return blnNull_Found

    End Function

End Class
