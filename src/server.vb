''' <summary>
''' Creates or edits one Data_Servers record. Prepare_Existing_Server("") sets up a new server with
''' a generated WAN IP; a server name opens that server. Save returns OK only after the record is
''' written, with strServer_Name and strServer_IP set for the caller.
''' </summary>
Public Class server
    Public strOwned_by_Company, strServer_Name, strServer_IP As String

    ' The slot being edited, or -1 for a new server. It is kept here because the searches and the
    ' uniqueness checks move the shared idxData_Servers cursor.
    Dim idxServer As Short = -1
    ' The port number of each row of lstRunning_Ports, in list order.
    Dim intList_Ports() As Short

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Fills the lists and, when the named server is found among the active records, its fields.
    ''' An empty or unknown name leaves the fields blank with a generated WAN IP for a new server.
    ''' </summary>
    Public Sub Prepare_Existing_Server(ByVal strServer As String)

        Download_Options()
        lblOwned_by_Company.Text = strOwned_by_Company
        idxServer = -1

        If strServer <> "" AndAlso Nav.db_Data_Servers("first") = True Then
            Do
                If Data_Servers(idxData_Servers).strName = strServer Then idxServer = idxData_Servers
            Loop Until idxServer > -1 OrElse Nav.db_Data_Servers("next") = False
        End If

        If idxServer = -1 Then
            txtWANIP_Address.Text = Generate_WANIP_Address()
        Else
            Download_Server_Details()
            ' Companies and missions refer to a server by its WAN IP, so it is shown but not changed.
            txtWANIP_Address.ReadOnly = True
        End If

    End Sub

    Private Sub Download_Options()

        Dim i As Short

        cmbAntivirus.Items.Clear()
        cmbAntivirus.Items.AddRange(New Object() {CFG.Antiviruses.AV0, CFG.Antiviruses.AV1, CFG.Antiviruses.AV2, CFG.Antiviruses.AV3, CFG.Antiviruses.AV4, CFG.Antiviruses.AV5})

        cmbOS.Items.Clear()
        For i = 0 To CFG.OS.GetUpperBound(0)
            cmbOS.Items.Add(CFG.OS(i).Name)
        Next

        ' One row per preset program, showing its name, in CFG.Preset_Programs order, so the row
        ' index is the Installed_Programs index.
        lstInstalled_Programs.Items.Clear()
        For i = 0 To CFG.Preset_Programs.GetLength(0) - 1
            lstInstalled_Programs.Items.Add(CFG.Preset_Programs(i, 0))
        Next

        ' Rows are padded to fixed columns and the list uses Courier New so they line up.
        lstRunning_Ports.Items.Clear()
        ReDim intList_Ports(Data_Ports.GetUpperBound(0))
        If Nav.db_Data_Ports("first") = True Then
            Do
                intList_Ports(lstRunning_Ports.Items.Count) = Data_Ports(idxData_Ports).intPort
                lstRunning_Ports.Items.Add(Inflate.Inflate(Data_Ports(idxData_Ports).intPort, 7, False, " "c) & Inflate.Inflate(Data_Ports(idxData_Ports).strName, 20, False, " "c) & Retrieve_Port_Type(Data_Ports(idxData_Ports).intPort))
            Loop Until Nav.db_Data_Ports("next") = False
        End If

    End Sub

    Private Sub Download_Server_Details()

        Dim i As Short, strPorts() As String

        With Data_Servers(idxServer)
            txtServer_Name.Text = .strName
            txtDescription.Text = .strDescription
            txtServer_Email.Text = .strServer_Email
            txtWANIP_Address.Text = .strWANIP_Address
            chkStatic_IP.Checked = .blnStatic_IP
            txtSecurity_Level.Text = .intSecurity_Level
            txtBenchmark.Text = .intBenchmark
            txtBandwidth.Text = .intBandwidth
            cmbAntivirus.SelectedItem = .strAntivirus
            cmbOS.SelectedItem = .strOS_Preset

            For i = 0 To lstInstalled_Programs.Items.Count - 1
                lstInstalled_Programs.SetItemChecked(i, .Installed_Programs(i))
            Next

            ' Running ports are stored as port numbers separated by ",".
            strPorts = Split(Trim(.strRunning_Ports), ",")
            For i = 0 To lstRunning_Ports.Items.Count - 1
                lstRunning_Ports.SetItemChecked(i, Tools.Tools.Scan_For(CStr(intList_Ports(i)), strPorts, False))
            Next
        End With

    End Sub

    ''' <summary>
    ''' Exit Function returns the Boolean default, False. The WAN IP is checked only for a new
    ''' server, since an existing server keeps its own.
    ''' </summary>
    Private Function Validation() As Boolean

        Dim strIP_Error As String

        If idxServer = -1 Then strIP_Error = Parse_IP_Address(txtWANIP_Address.Text.Trim)

        If txtServer_Name.Text.Trim = "" Then
            Message_Prompt("Enter a Server Name", False, 1, False, True)
            Exit Function
        ElseIf IS_Server_Name_Unique(txtServer_Name.Text.Trim) = False Then
            Message_Prompt("The Server Name is already in use", False, 1, False, True)
            Exit Function
        ElseIf strIP_Error <> "" Then
            Message_Prompt(strIP_Error, False, 1, False, True)
            Exit Function
        ElseIf idxServer = -1 AndAlso Search.db_Data_Servers(txtWANIP_Address.Text.Trim, True, True) = True Then
            Message_Prompt("The WAN IP Address is already in use", False, 1, False, True)
            Exit Function
        ElseIf txtServer_Email.Text.Trim <> "" AndAlso (idxServer = -1 OrElse txtServer_Email.Text.Trim <> Data_Servers(idxServer).strServer_Email) AndAlso IS_Email_Unique(txtServer_Email.Text.Trim) = False Then
            Message_Prompt("The E-mail address is already in use", False, 1, False, True)
            Exit Function
        ElseIf IS_Whole_Number(txtSecurity_Level.Text) = False Then
            Message_Prompt("Enter a whole number for the Security Level", False, 1, False, True)
            Exit Function
        ElseIf IS_Whole_Number(txtBenchmark.Text) = False Then
            Message_Prompt("Enter a whole number for the Benchmark", False, 1, False, True)
            Exit Function
        ElseIf IS_Whole_Number(txtBandwidth.Text) = False Then
            Message_Prompt("Enter a whole number for the Bandwidth", False, 1, False, True)
            Exit Function
        ElseIf cmbAntivirus.SelectedIndex < 0 Then
            Message_Prompt("Select an Antivirus", False, 1, False, True)
            Exit Function
        ElseIf cmbOS.SelectedIndex < 0 Then
            Message_Prompt("Select an Operating System", False, 1, False, True)
            Exit Function
        End If
        Return True

    End Function

    ''' <summary>
    ''' Compares names ignoring case and leaves out the server being edited. The server cursor is
    ''' left wherever the walk stopped.
    ''' </summary>
    Private Function IS_Server_Name_Unique(ByVal strName As String) As Boolean

        Dim blnResult As Boolean = True

        If Nav.db_Data_Servers("first") = True Then
            Do
                If idxData_Servers <> idxServer AndAlso LCase(Data_Servers(idxData_Servers).strName) = LCase(strName) Then
                    blnResult = False
                End If
            Loop Until blnResult = False OrElse Nav.db_Data_Servers("next") = False
        End If

        Return blnResult

    End Function

    ''' <summary>
    ''' The text boxes hold at most four characters, so a whole number fits a Short.
    ''' </summary>
    Private Function IS_Whole_Number(ByVal strValue As String) As Boolean

        If IsNumeric(strValue) = False Then Return False
        Return CDbl(strValue) = Fix(CDbl(strValue))

    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim i As Short, strPorts As String = ""

        If Validation() = False Then Exit Sub

        ' A new server takes the slot left in idxData_Servers by the "null" navigation. The fields
        ' without a control get their defaults here; an edited server keeps them.
        If idxServer = -1 Then
            If Nav.db_Data_Servers("null") = False Then
                Message_Prompt("There are no Records Slots available for another Server", False, 1, False, True)
                Exit Sub
            End If
            idxServer = idxData_Servers
            With Data_Servers(idxServer)
                .blnGame_Server = False
                .strWANIP_Address = txtWANIP_Address.Text.Trim
                .blnLANIP_Address = False
                .idxLogin_Username = RandomNumber.Generate(0, intData_Passwords_Records - 1, 0)
                .idxLogin_Password = RandomNumber.Generate(0, intData_Passwords_Records - 1, 0)
                .blnActive_Record = True
            End With
            intData_Servers_Records = intData_Servers_Records + 1
            intData_Servers_Actual_Records = intData_Servers_Actual_Records + 1
        End If

        For i = 0 To lstRunning_Ports.Items.Count - 1
            If lstRunning_Ports.GetItemChecked(i) = True Then
                If strPorts <> "" Then strPorts = strPorts & ","
                strPorts = strPorts & intList_Ports(i)
            End If
        Next

        With Data_Servers(idxServer)
            .strName = txtServer_Name.Text.Trim
            .strDescription = txtDescription.Text.Trim
            .strServer_Email = txtServer_Email.Text.Trim
            .blnStatic_IP = chkStatic_IP.Checked
            .intSecurity_Level = CShort(txtSecurity_Level.Text)
            .intBenchmark = CShort(txtBenchmark.Text)
            .intBandwidth = CShort(txtBandwidth.Text)
            .strAntivirus = cmbAntivirus.Text
            .strOS_Preset = cmbOS.Text
            ' Always allocated to the preset count, which the writer relies on.
            Dim blnInstalled_Programs(CFG.Preset_Programs.GetLength(0) - 1) As Boolean
            For i = 0 To CFG.Preset_Programs.GetLength(0) - 1
                blnInstalled_Programs(i) = lstInstalled_Programs.GetItemChecked(i)
            Next
            .Installed_Programs = blnInstalled_Programs
            .strRunning_Ports = strPorts
        End With

        Write_DB.db_Data_Servers()

        strServer_Name = Data_Servers(idxServer).strName
        strServer_IP = Data_Servers(idxServer).strWANIP_Address
        Me.DialogResult = DialogResult.OK

    End Sub

End Class
