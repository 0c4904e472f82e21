Partial Class server
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblOwned_by_Company As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtServer_Name As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtServer_Email As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtWANIP_Address As System.Windows.Forms.TextBox
    Friend WithEvents chkStatic_IP As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSecurity_Level As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtBenchmark As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtBandwidth As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbAntivirus As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbOS As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lstInstalled_Programs As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lstRunning_Ports As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblOwned_by_Company = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtServer_Name = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtServer_Email = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtWANIP_Address = New System.Windows.Forms.TextBox
        Me.chkStatic_IP = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtSecurity_Level = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtBenchmark = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtBandwidth = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbAntivirus = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmbOS = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.lstInstalled_Programs = New System.Windows.Forms.CheckedListBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.lstRunning_Ports = New System.Windows.Forms.CheckedListBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Company"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOwned_by_Company
        '
        Me.lblOwned_by_Company.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblOwned_by_Company.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOwned_by_Company.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblOwned_by_Company.Location = New System.Drawing.Point(160, 8)
        Me.lblOwned_by_Company.Name = "lblOwned_by_Company"
        Me.lblOwned_by_Company.Size = New System.Drawing.Size(472, 23)
        Me.lblOwned_by_Company.TabIndex = 1
        Me.lblOwned_by_Company.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(144, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Name"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtServer_Name
        '
        Me.txtServer_Name.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtServer_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtServer_Name.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServer_Name.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtServer_Name.Location = New System.Drawing.Point(160, 40)
        Me.txtServer_Name.MaxLength = 30
        Me.txtServer_Name.Name = "txtServer_Name"
        Me.txtServer_Name.Size = New System.Drawing.Size(472, 23)
        Me.txtServer_Name.TabIndex = 3
        Me.txtServer_Name.Text = ""
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(8, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(144, 23)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Description"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDescription
        '
        Me.txtDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescription.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtDescription.Location = New System.Drawing.Point(160, 64)
        Me.txtDescription.MaxLength = 70
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(472, 23)
        Me.txtDescription.TabIndex = 5
        Me.txtDescription.Text = ""
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(8, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(144, 23)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "E-Mail"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtServer_Email
        '
        Me.txtServer_Email.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtServer_Email.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtServer_Email.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServer_Email.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtServer_Email.Location = New System.Drawing.Point(160, 88)
        Me.txtServer_Email.MaxLength = 30
        Me.txtServer_Email.Name = "txtServer_Email"
        Me.txtServer_Email.Size = New System.Drawing.Size(472, 23)
        Me.txtServer_Email.TabIndex = 7
        Me.txtServer_Email.Text = ""
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(8, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(144, 23)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "WAN IP"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWANIP_Address
        '
        Me.txtWANIP_Address.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWANIP_Address.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWANIP_Address.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWANIP_Address.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtWANIP_Address.Location = New System.Drawing.Point(160, 112)
        Me.txtWANIP_Address.MaxLength = 15
        Me.txtWANIP_Address.Name = "txtWANIP_Address"
        Me.txtWANIP_Address.Size = New System.Drawing.Size(160, 23)
        Me.txtWANIP_Address.TabIndex = 9
        Me.txtWANIP_Address.Text = ""
        '
        'chkStatic_IP
        '
        Me.chkStatic_IP.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkStatic_IP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkStatic_IP.Location = New System.Drawing.Point(336, 112)
        Me.chkStatic_IP.Name = "chkStatic_IP"
        Me.chkStatic_IP.Size = New System.Drawing.Size(120, 24)
        Me.chkStatic_IP.TabIndex = 10
        Me.chkStatic_IP.Text = "Static IP"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(8, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(144, 23)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Security Level"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSecurity_Level
        '
        Me.txtSecurity_Level.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtSecurity_Level.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSecurity_Level.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSecurity_Level.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtSecurity_Level.Location = New System.Drawing.Point(160, 136)
        Me.txtSecurity_Level.MaxLength = 4
        Me.txtSecurity_Level.Name = "txtSecurity_Level"
        Me.txtSecurity_Level.Size = New System.Drawing.Size(80, 23)
        Me.txtSecurity_Level.TabIndex = 12
        Me.txtSecurity_Level.Text = ""
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(8, 160)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(144, 23)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Benchmark"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBenchmark
        '
        Me.txtBenchmark.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtBenchmark.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBenchmark.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBenchmark.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtBenchmark.Location = New System.Drawing.Point(160, 160)
        Me.txtBenchmark.MaxLength = 4
        Me.txtBenchmark.Name = "txtBenchmark"
        Me.txtBenchmark.Size = New System.Drawing.Size(80, 23)
        Me.txtBenchmark.TabIndex = 14
        Me.txtBenchmark.Text = ""
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(8, 184)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(144, 23)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Bandwidth"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBandwidth
        '
        Me.txtBandwidth.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtBandwidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBandwidth.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBandwidth.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtBandwidth.Location = New System.Drawing.Point(160, 184)
        Me.txtBandwidth.MaxLength = 4
        Me.txtBandwidth.Name = "txtBandwidth"
        Me.txtBandwidth.Size = New System.Drawing.Size(80, 23)
        Me.txtBandwidth.TabIndex = 16
        Me.txtBandwidth.Text = ""
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(8, 208)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(144, 23)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Antivirus"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbAntivirus
        '
        Me.cmbAntivirus.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmbAntivirus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAntivirus.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAntivirus.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.cmbAntivirus.Location = New System.Drawing.Point(160, 208)
        Me.cmbAntivirus.Name = "cmbAntivirus"
        Me.cmbAntivirus.Size = New System.Drawing.Size(160, 24)
        Me.cmbAntivirus.TabIndex = 18
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(8, 232)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(144, 23)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Operating System"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbOS
        '
        Me.cmbOS.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmbOS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOS.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOS.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.cmbOS.Location = New System.Drawing.Point(160, 232)
        Me.cmbOS.Name = "cmbOS"
        Me.cmbOS.Size = New System.Drawing.Size(160, 24)
        Me.cmbOS.TabIndex = 20
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(8, 264)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(304, 23)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Installed Programs"
        '
        'lstInstalled_Programs
        '
        Me.lstInstalled_Programs.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lstInstalled_Programs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstInstalled_Programs.CheckOnClick = True
        Me.lstInstalled_Programs.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstInstalled_Programs.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lstInstalled_Programs.HorizontalScrollbar = True
        Me.lstInstalled_Programs.Location = New System.Drawing.Point(8, 288)
        Me.lstInstalled_Programs.Name = "lstInstalled_Programs"
        Me.lstInstalled_Programs.Size = New System.Drawing.Size(304, 184)
        Me.lstInstalled_Programs.TabIndex = 22
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(320, 264)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(312, 23)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Running Ports"
        '
        'lstRunning_Ports
        '
        Me.lstRunning_Ports.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lstRunning_Ports.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstRunning_Ports.CheckOnClick = True
        Me.lstRunning_Ports.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstRunning_Ports.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lstRunning_Ports.HorizontalScrollbar = True
        Me.lstRunning_Ports.Location = New System.Drawing.Point(320, 288)
        Me.lstRunning_Ports.Name = "lstRunning_Ports"
        Me.lstRunning_Ports.Size = New System.Drawing.Size(312, 184)
        Me.lstRunning_Ports.TabIndex = 24
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.Location = New System.Drawing.Point(432, 480)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(96, 28)
        Me.btnSave.TabIndex = 25
        Me.btnSave.Text = "Save"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(536, 480)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(96, 28)
        Me.btnCancel.TabIndex = 26
        Me.btnCancel.Text = "Cancel"
        '
        'server
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(642, 518)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnCancel, Me.btnSave, Me.lstRunning_Ports, Me.Label12, Me.lstInstalled_Programs, Me.Label11, Me.cmbOS, Me.Label10, Me.cmbAntivirus, Me.Label9, Me.txtBandwidth, Me.Label8, Me.txtBenchmark, Me.Label7, Me.txtSecurity_Level, Me.Label6, Me.chkStatic_IP, Me.txtWANIP_Address, Me.Label5, Me.txtServer_Email, Me.Label4, Me.txtDescription, Me.Label3, Me.txtServer_Name, Me.Label2, Me.lblOwned_by_Company, Me.Label1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "server"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create or Edit a Server"
        Me.ResumeLayout(False)

    End Sub

End Class
