Partial Class agent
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
    Friend WithEvents chkCreate_New_Person As System.Windows.Forms.CheckBox
    Friend WithEvents person_details_panel As System.Windows.Forms.Panel
    Friend WithEvents txtAgent_Account As System.Windows.Forms.TextBox
    Friend WithEvents txtAgent_Phone As System.Windows.Forms.TextBox
    Friend WithEvents lstAgent_Location As System.Windows.Forms.ComboBox
    Friend WithEvents txtAgent_EMail As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtAgent_Address As System.Windows.Forms.TextBox
    Friend WithEvents txtAgent_Name As System.Windows.Forms.TextBox
    Friend WithEvents lblDomain As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnRandom As System.Windows.Forms.Button
    Friend WithEvents picCharacter1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents lstPeople As System.Windows.Forms.ListBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.chkCreate_New_Person = New System.Windows.Forms.CheckBox
        Me.person_details_panel = New System.Windows.Forms.Panel
        Me.txtAgent_Account = New System.Windows.Forms.TextBox
        Me.txtAgent_Phone = New System.Windows.Forms.TextBox
        Me.lstAgent_Location = New System.Windows.Forms.ComboBox
        Me.txtAgent_EMail = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtAgent_Address = New System.Windows.Forms.TextBox
        Me.txtAgent_Name = New System.Windows.Forms.TextBox
        Me.lblDomain = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnRandom = New System.Windows.Forms.Button
        Me.picCharacter1 = New System.Windows.Forms.PictureBox
        Me.btnBack = New System.Windows.Forms.Button
        Me.lstPeople = New System.Windows.Forms.ListBox
        Me.person_details_panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkCreate_New_Person
        '
        Me.chkCreate_New_Person.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCreate_New_Person.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkCreate_New_Person.Location = New System.Drawing.Point(16, 48)
        Me.chkCreate_New_Person.Name = "chkCreate_New_Person"
        Me.chkCreate_New_Person.Size = New System.Drawing.Size(160, 24)
        Me.chkCreate_New_Person.TabIndex = 0
        Me.chkCreate_New_Person.Text = "Create New Agent"
        '
        'person_details_panel
        '
        Me.person_details_panel.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.person_details_panel.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtAgent_Account, Me.txtAgent_Phone, Me.lstAgent_Location, Me.txtAgent_EMail, Me.Label2, Me.Label7, Me.Label4, Me.txtAgent_Address, Me.txtAgent_Name, Me.lblDomain, Me.Label6, Me.Label5, Me.Label3, Me.btnNext, Me.btnRandom, Me.picCharacter1, Me.btnBack})
        Me.person_details_panel.Enabled = False
        Me.person_details_panel.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.person_details_panel.Location = New System.Drawing.Point(16, 88)
        Me.person_details_panel.Name = "person_details_panel"
        Me.person_details_panel.Size = New System.Drawing.Size(768, 432)
        Me.person_details_panel.TabIndex = 1
        '
        'txtAgent_Account
        '
        Me.txtAgent_Account.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtAgent_Account.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAgent_Account.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgent_Account.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtAgent_Account.Location = New System.Drawing.Point(136, 56)
        Me.txtAgent_Account.MaxLength = 30
        Me.txtAgent_Account.Name = "txtAgent_Account"
        Me.txtAgent_Account.ReadOnly = True
        Me.txtAgent_Account.Size = New System.Drawing.Size(376, 23)
        Me.txtAgent_Account.TabIndex = 5
        Me.txtAgent_Account.Text = ""
        '
        'txtAgent_Phone
        '
        Me.txtAgent_Phone.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtAgent_Phone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAgent_Phone.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgent_Phone.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtAgent_Phone.Location = New System.Drawing.Point(136, 80)
        Me.txtAgent_Phone.MaxLength = 30
        Me.txtAgent_Phone.Name = "txtAgent_Phone"
        Me.txtAgent_Phone.ReadOnly = True
        Me.txtAgent_Phone.Size = New System.Drawing.Size(376, 23)
        Me.txtAgent_Phone.TabIndex = 7
        Me.txtAgent_Phone.Text = ""
        '
        'lstAgent_Location
        '
        Me.lstAgent_Location.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lstAgent_Location.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstAgent_Location.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstAgent_Location.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lstAgent_Location.Items.AddRange(New Object() {"Boston", "Chicago", "Houston", "Los Angeles", "New York", "Phoenix", "Philadelphia", "San Diego"})
        Me.lstAgent_Location.Location = New System.Drawing.Point(136, 32)
        Me.lstAgent_Location.Name = "lstAgent_Location"
        Me.lstAgent_Location.Size = New System.Drawing.Size(376, 24)
        Me.lstAgent_Location.Sorted = True
        Me.lstAgent_Location.TabIndex = 3
        '
        'txtAgent_EMail
        '
        Me.txtAgent_EMail.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtAgent_EMail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAgent_EMail.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgent_EMail.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtAgent_EMail.Location = New System.Drawing.Point(136, 128)
        Me.txtAgent_EMail.MaxLength = 19
        Me.txtAgent_EMail.Name = "txtAgent_EMail"
        Me.txtAgent_EMail.Size = New System.Drawing.Size(264, 23)
        Me.txtAgent_EMail.TabIndex = 11
        Me.txtAgent_EMail.Text = ""
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 23)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Name"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(8, 128)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 23)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "E-Mail"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(8, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 23)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Account #"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAgent_Address
        '
        Me.txtAgent_Address.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtAgent_Address.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAgent_Address.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgent_Address.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtAgent_Address.Location = New System.Drawing.Point(136, 104)
        Me.txtAgent_Address.MaxLength = 30
        Me.txtAgent_Address.Name = "txtAgent_Address"
        Me.txtAgent_Address.Size = New System.Drawing.Size(376, 23)
        Me.txtAgent_Address.TabIndex = 9
        Me.txtAgent_Address.Text = ""
        '
        'txtAgent_Name
        '
        Me.txtAgent_Name.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtAgent_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAgent_Name.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgent_Name.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtAgent_Name.Location = New System.Drawing.Point(136, 8)
        Me.txtAgent_Name.MaxLength = 20
        Me.txtAgent_Name.Name = "txtAgent_Name"
        Me.txtAgent_Name.Size = New System.Drawing.Size(376, 23)
        Me.txtAgent_Name.TabIndex = 1
        Me.txtAgent_Name.Text = ""
        '
        'lblDomain
        '
        Me.lblDomain.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblDomain.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDomain.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblDomain.Location = New System.Drawing.Point(400, 128)
        Me.lblDomain.Name = "lblDomain"
        Me.lblDomain.Size = New System.Drawing.Size(112, 23)
        Me.lblDomain.TabIndex = 12
        Me.lblDomain.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(8, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 23)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Address"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(8, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 23)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Phone #"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(8, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 23)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Location"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNext.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.ForeColor = System.Drawing.Color.White
        Me.btnNext.Location = New System.Drawing.Point(720, 8)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(40, 23)
        Me.btnNext.TabIndex = 15
        Me.btnNext.TabStop = False
        Me.btnNext.Text = "-->"
        '
        'btnRandom
        '
        Me.btnRandom.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnRandom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRandom.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRandom.ForeColor = System.Drawing.Color.White
        Me.btnRandom.Location = New System.Drawing.Point(560, 8)
        Me.btnRandom.Name = "btnRandom"
        Me.btnRandom.Size = New System.Drawing.Size(160, 23)
        Me.btnRandom.TabIndex = 14
        Me.btnRandom.TabStop = False
        Me.btnRandom.Text = "Selector"
        '
        'picCharacter1
        '
        Me.picCharacter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.picCharacter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCharacter1.Location = New System.Drawing.Point(520, 32)
        Me.picCharacter1.Name = "picCharacter1"
        Me.picCharacter1.Size = New System.Drawing.Size(240, 384)
        Me.picCharacter1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picCharacter1.TabIndex = 83
        Me.picCharacter1.TabStop = False
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.ForeColor = System.Drawing.Color.White
        Me.btnBack.Location = New System.Drawing.Point(520, 8)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(40, 23)
        Me.btnBack.TabIndex = 13
        Me.btnBack.TabStop = False
        Me.btnBack.Text = "<--"
        '
        'lstPeople
        '
        Me.lstPeople.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lstPeople.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstPeople.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstPeople.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lstPeople.HorizontalScrollbar = True
        Me.lstPeople.ItemHeight = 16
        Me.lstPeople.Location = New System.Drawing.Point(24, 248)
        Me.lstPeople.Name = "lstPeople"
        Me.lstPeople.Size = New System.Drawing.Size(504, 258)
        Me.lstPeople.TabIndex = 2
        '
        'agent
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(794, 575)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstPeople, Me.person_details_panel, Me.chkCreate_New_Person})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximumSize = New System.Drawing.Size(800, 600)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "agent"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select or Create the Company Agent"
        Me.person_details_panel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
