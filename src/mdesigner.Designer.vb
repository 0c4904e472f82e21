Partial Public Class mdesigner
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.lblPlayer_Trust = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtMission_Title = New System.Windows.Forms.TextBox
        Me.lstFunder = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.MainMenu = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.btnEdit_MCFiles = New System.Windows.Forms.MenuItem
        Me.btnSave_Mission = New System.Windows.Forms.MenuItem
        Me.btnExit_MD = New System.Windows.Forms.MenuItem
        Me.Label2 = New System.Windows.Forms.Label
        Me.lstTarget_Server = New System.Windows.Forms.ComboBox
        Me.Player_Trust = New System.Windows.Forms.HScrollBar
        Me.btnDeadline = New System.Windows.Forms.Button
        Me.btnTrust_Earned = New System.Windows.Forms.Button
        Me.lblTrust_Earned = New System.Windows.Forms.Label
        Me.btnTrust_Lost = New System.Windows.Forms.Button
        Me.lblTrust_Lost = New System.Windows.Forms.Label
        Me.Capital_Loss = New System.Windows.Forms.HScrollBar
        Me.lblCapital_Loss = New System.Windows.Forms.Label
        Me.pnlMCFiles = New System.Windows.Forms.Panel
        Me.pnlKeys = New System.Windows.Forms.Panel
        Me.lstRemoval_Key = New System.Windows.Forms.ComboBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtInsertion_Key = New System.Windows.Forms.TextBox
        Me.btnRemove_MCFile = New System.Windows.Forms.Button
        Me.btnAdd_MCFile = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lstMCFiles = New System.Windows.Forms.ListBox
        Me.lblPool_Label = New System.Windows.Forms.Label
        Me.btnFilter = New System.Windows.Forms.ComboBox
        Me.lstPool_Files = New System.Windows.Forms.ListBox
        Me.Dialog_Box = New System.Windows.Forms.GroupBox
        Me.btnEMail_Successful = New System.Windows.Forms.Button
        Me.btnEMail_Failure = New System.Windows.Forms.Button
        Me.btnNews_Successfull = New System.Windows.Forms.Button
        Me.btnNews_Failure = New System.Windows.Forms.Button
        Me.txtDialog = New System.Windows.Forms.TextBox
        Me.btnDialog_Resize = New System.Windows.Forms.Label
        Me.btnEmail_Dialog = New System.Windows.Forms.Button
        Me.btnNews_Broadcast = New System.Windows.Forms.Button
        Me.btnMission_Briefing = New System.Windows.Forms.Button
        Me.btnGenerate_Dialog = New System.Windows.Forms.Button
        Me.lblDialog = New System.Windows.Forms.Label
        Me.Details_Box = New System.Windows.Forms.GroupBox
        Me.lstRetaliation_Mission = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.lstContinued_Mission = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblMission_Pays = New System.Windows.Forms.Label
        Me.Payment = New System.Windows.Forms.HScrollBar
        Me.lstCompleted = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.lstTarget_Company = New System.Windows.Forms.ComboBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.pnlMCFiles.SuspendLayout()
        Me.pnlKeys.SuspendLayout()
        Me.Dialog_Box.SuspendLayout()
        Me.Details_Box.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(416, 12)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(336, 24)
        Me.Label33.TabIndex = 10
        Me.Label33.Text = "Mission Completed When"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label30.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label30.Location = New System.Drawing.Point(312, 84)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(80, 24)
        Me.Label30.TabIndex = 7
        Me.Label30.Text = "Days"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPlayer_Trust
        '
        Me.lblPlayer_Trust.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPlayer_Trust.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlayer_Trust.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblPlayer_Trust.Location = New System.Drawing.Point(120, 116)
        Me.lblPlayer_Trust.Name = "lblPlayer_Trust"
        Me.lblPlayer_Trust.Size = New System.Drawing.Size(272, 16)
        Me.lblPlayer_Trust.TabIndex = 8
        Me.lblPlayer_Trust.Text = "Player Minimum Company Trust"
        Me.lblPlayer_Trust.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label31.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label31.Location = New System.Drawing.Point(120, 84)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(160, 24)
        Me.Label31.TabIndex = 5
        Me.Label31.Text = "Mission Deadline"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label36.Location = New System.Drawing.Point(8, 60)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(112, 23)
        Me.Label36.TabIndex = 2
        Me.Label36.Text = "Mission Pays"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(8, 36)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(112, 23)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Mission Title"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMission_Title
        '
        Me.txtMission_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtMission_Title.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMission_Title.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMission_Title.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtMission_Title.Location = New System.Drawing.Point(120, 36)
        Me.txtMission_Title.MaxLength = 60
        Me.txtMission_Title.Name = "txtMission_Title"
        Me.txtMission_Title.Size = New System.Drawing.Size(272, 23)
        Me.txtMission_Title.TabIndex = 1
        Me.txtMission_Title.Text = ""
        '
        'lstFunder
        '
        Me.lstFunder.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lstFunder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstFunder.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstFunder.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lstFunder.Location = New System.Drawing.Point(120, 24)
        Me.lstFunder.MaxDropDownItems = 15
        Me.lstFunder.Name = "lstFunder"
        Me.lstFunder.Size = New System.Drawing.Size(264, 24)
        Me.lstFunder.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(8, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Funded By"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.btnEdit_MCFiles, Me.btnSave_Mission, Me.btnExit_MD})
        Me.MenuItem1.Text = "Mission Options"
        '
        'btnEdit_MCFiles
        '
        Me.btnEdit_MCFiles.Index = 0
        Me.btnEdit_MCFiles.Text = "Edit Mission Critical Files"
        '
        'btnSave_Mission
        '
        Me.btnSave_Mission.Index = 1
        Me.btnSave_Mission.Text = "Save Mission"
        '
        'btnExit_MD
        '
        Me.btnExit_MD.Index = 2
        Me.btnExit_MD.Text = "Exit Mission Design"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(8, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 23)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Target Server"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lstTarget_Server
        '
        Me.lstTarget_Server.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lstTarget_Server.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstTarget_Server.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTarget_Server.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lstTarget_Server.Location = New System.Drawing.Point(120, 88)
        Me.lstTarget_Server.MaxDropDownItems = 15
        Me.lstTarget_Server.Name = "lstTarget_Server"
        Me.lstTarget_Server.Size = New System.Drawing.Size(264, 24)
        Me.lstTarget_Server.TabIndex = 5
        '
        'Player_Trust
        '
        Me.Player_Trust.LargeChange = 5
        Me.Player_Trust.Location = New System.Drawing.Point(120, 136)
        Me.Player_Trust.Maximum = 99
        Me.Player_Trust.Minimum = 1
        Me.Player_Trust.Name = "Player_Trust"
        Me.Player_Trust.Size = New System.Drawing.Size(272, 16)
        Me.Player_Trust.TabIndex = 9
        Me.Player_Trust.TabStop = True
        Me.Player_Trust.Value = 50
        '
        'btnDeadline
        '
        Me.btnDeadline.BackColor = System.Drawing.Color.Navy
        Me.btnDeadline.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeadline.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnDeadline.Location = New System.Drawing.Point(280, 84)
        Me.btnDeadline.Name = "btnDeadline"
        Me.btnDeadline.Size = New System.Drawing.Size(32, 24)
        Me.btnDeadline.TabIndex = 6
        Me.btnDeadline.Text = "7"
        '
        'btnTrust_Earned
        '
        Me.btnTrust_Earned.BackColor = System.Drawing.Color.Navy
        Me.btnTrust_Earned.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTrust_Earned.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnTrust_Earned.Location = New System.Drawing.Point(736, 27)
        Me.btnTrust_Earned.Name = "btnTrust_Earned"
        Me.btnTrust_Earned.Size = New System.Drawing.Size(32, 24)
        Me.btnTrust_Earned.TabIndex = 7
        Me.btnTrust_Earned.Text = "2"
        '
        'lblTrust_Earned
        '
        Me.lblTrust_Earned.BackColor = System.Drawing.Color.Transparent
        Me.lblTrust_Earned.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTrust_Earned.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrust_Earned.ForeColor = System.Drawing.Color.Black
        Me.lblTrust_Earned.Location = New System.Drawing.Point(392, 27)
        Me.lblTrust_Earned.Name = "lblTrust_Earned"
        Me.lblTrust_Earned.Size = New System.Drawing.Size(336, 24)
        Me.lblTrust_Earned.TabIndex = 6
        Me.lblTrust_Earned.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTrust_Lost
        '
        Me.btnTrust_Lost.BackColor = System.Drawing.Color.Navy
        Me.btnTrust_Lost.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTrust_Lost.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnTrust_Lost.Location = New System.Drawing.Point(736, 51)
        Me.btnTrust_Lost.Name = "btnTrust_Lost"
        Me.btnTrust_Lost.Size = New System.Drawing.Size(32, 24)
        Me.btnTrust_Lost.TabIndex = 9
        Me.btnTrust_Lost.Text = "4"
        '
        'lblTrust_Lost
        '
        Me.lblTrust_Lost.BackColor = System.Drawing.Color.Transparent
        Me.lblTrust_Lost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTrust_Lost.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrust_Lost.ForeColor = System.Drawing.Color.Black
        Me.lblTrust_Lost.Location = New System.Drawing.Point(392, 51)
        Me.lblTrust_Lost.Name = "lblTrust_Lost"
        Me.lblTrust_Lost.Size = New System.Drawing.Size(336, 24)
        Me.lblTrust_Lost.TabIndex = 8
        Me.lblTrust_Lost.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Capital_Loss
        '
        Me.Capital_Loss.LargeChange = 1
        Me.Capital_Loss.Location = New System.Drawing.Point(392, 99)
        Me.Capital_Loss.Maximum = 25
        Me.Capital_Loss.Minimum = 1
        Me.Capital_Loss.Name = "Capital_Loss"
        Me.Capital_Loss.Size = New System.Drawing.Size(376, 16)
        Me.Capital_Loss.TabIndex = 11
        Me.Capital_Loss.TabStop = True
        Me.Capital_Loss.Value = 5
        '
        'lblCapital_Loss
        '
        Me.lblCapital_Loss.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCapital_Loss.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblCapital_Loss.Location = New System.Drawing.Point(400, 83)
        Me.lblCapital_Loss.Name = "lblCapital_Loss"
        Me.lblCapital_Loss.Size = New System.Drawing.Size(360, 16)
        Me.lblCapital_Loss.TabIndex = 10
        Me.lblCapital_Loss.Text = "Market Share Loss"
        Me.lblCapital_Loss.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlMCFiles
        '
        Me.pnlMCFiles.Controls.AddRange(New System.Windows.Forms.Control() {Me.pnlKeys, Me.btnRemove_MCFile, Me.btnAdd_MCFile, Me.Label9, Me.Label8, Me.Label7, Me.lstMCFiles, Me.lblPool_Label, Me.btnFilter, Me.lstPool_Files})
        Me.pnlMCFiles.Location = New System.Drawing.Point(88, 400)
        Me.pnlMCFiles.Name = "pnlMCFiles"
        Me.pnlMCFiles.Size = New System.Drawing.Size(160, 128)
        Me.pnlMCFiles.TabIndex = 3
        Me.pnlMCFiles.Visible = False
        '
        'pnlKeys
        '
        Me.pnlKeys.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstRemoval_Key, Me.Label41, Me.Label40, Me.txtInsertion_Key})
        Me.pnlKeys.Location = New System.Drawing.Point(8, 256)
        Me.pnlKeys.Name = "pnlKeys"
        Me.pnlKeys.Size = New System.Drawing.Size(768, 64)
        Me.pnlKeys.TabIndex = 308
        Me.pnlKeys.Visible = False
        '
        'lstRemoval_Key
        '
        Me.lstRemoval_Key.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lstRemoval_Key.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstRemoval_Key.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstRemoval_Key.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lstRemoval_Key.Location = New System.Drawing.Point(120, 8)
        Me.lstRemoval_Key.MaxDropDownItems = 20
        Me.lstRemoval_Key.Name = "lstRemoval_Key"
        Me.lstRemoval_Key.Size = New System.Drawing.Size(640, 24)
        Me.lstRemoval_Key.TabIndex = 0
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label41.Location = New System.Drawing.Point(8, 8)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(112, 24)
        Me.Label41.TabIndex = 302
        Me.Label41.Text = "Removal Key"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label40.Location = New System.Drawing.Point(8, 32)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(112, 24)
        Me.Label40.TabIndex = 301
        Me.Label40.Text = "Insertion Key"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInsertion_Key
        '
        Me.txtInsertion_Key.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtInsertion_Key.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInsertion_Key.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInsertion_Key.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtInsertion_Key.Location = New System.Drawing.Point(120, 32)
        Me.txtInsertion_Key.MaxLength = 100
        Me.txtInsertion_Key.Name = "txtInsertion_Key"
        Me.txtInsertion_Key.Size = New System.Drawing.Size(640, 22)
        Me.txtInsertion_Key.TabIndex = 1
        Me.txtInsertion_Key.Text = ""
        '
        'btnRemove_MCFile
        '
        Me.btnRemove_MCFile.BackColor = System.Drawing.Color.Navy
        Me.btnRemove_MCFile.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemove_MCFile.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnRemove_MCFile.Location = New System.Drawing.Point(632, 328)
        Me.btnRemove_MCFile.Name = "btnRemove_MCFile"
        Me.btnRemove_MCFile.Size = New System.Drawing.Size(144, 24)
        Me.btnRemove_MCFile.TabIndex = 6
        Me.btnRemove_MCFile.Text = "Remove Selected"
        '
        'btnAdd_MCFile
        '
        Me.btnAdd_MCFile.BackColor = System.Drawing.Color.Navy
        Me.btnAdd_MCFile.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd_MCFile.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnAdd_MCFile.Location = New System.Drawing.Point(656, 8)
        Me.btnAdd_MCFile.Name = "btnAdd_MCFile"
        Me.btnAdd_MCFile.Size = New System.Drawing.Size(120, 24)
        Me.btnAdd_MCFile.TabIndex = 1
        Me.btnAdd_MCFile.Text = "Add Selected"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label9.Location = New System.Drawing.Point(8, 328)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(768, 24)
        Me.Label9.TabIndex = 304
        Me.Label9.Text = "Mission Critical Files To Be Dealt With For This Mission"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label8.Location = New System.Drawing.Point(8, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(768, 24)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Mission Critical Files This Company Owns"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label7.Location = New System.Drawing.Point(8, 352)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(768, 24)
        Me.Label7.TabIndex = 299
        Me.Label7.Text = "Complete Filepath                                Size       E    C    Pool Type" & _
        ""
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lstMCFiles
        '
        Me.lstMCFiles.BackColor = System.Drawing.Color.Silver
        Me.lstMCFiles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstMCFiles.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstMCFiles.ForeColor = System.Drawing.Color.Black
        Me.lstMCFiles.ItemHeight = 17
        Me.lstMCFiles.Location = New System.Drawing.Point(8, 376)
        Me.lstMCFiles.Name = "lstMCFiles"
        Me.lstMCFiles.ScrollAlwaysVisible = True
        Me.lstMCFiles.Size = New System.Drawing.Size(768, 172)
        Me.lstMCFiles.TabIndex = 5
        '
        'lblPool_Label
        '
        Me.lblPool_Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPool_Label.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPool_Label.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblPool_Label.Location = New System.Drawing.Point(8, 32)
        Me.lblPool_Label.Name = "lblPool_Label"
        Me.lblPool_Label.Size = New System.Drawing.Size(768, 24)
        Me.lblPool_Label.TabIndex = 2
        Me.lblPool_Label.Text = "Complete Filepath                                Size       E    C    Pool Type" & _
        ""
        Me.lblPool_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnFilter
        '
        Me.btnFilter.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.btnFilter.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFilter.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnFilter.Items.AddRange(New Object() {"All", "Destroy", "Modify", "Replacee", "Replacer", "Steal"})
        Me.btnFilter.Location = New System.Drawing.Point(656, 32)
        Me.btnFilter.MaxLength = 4
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(120, 124)
        Me.btnFilter.Sorted = True
        Me.btnFilter.TabIndex = 3
        Me.btnFilter.Visible = False
        '
        'lstPool_Files
        '
        Me.lstPool_Files.BackColor = System.Drawing.Color.Silver
        Me.lstPool_Files.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstPool_Files.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstPool_Files.ForeColor = System.Drawing.Color.Black
        Me.lstPool_Files.ItemHeight = 17
        Me.lstPool_Files.Location = New System.Drawing.Point(8, 56)
        Me.lstPool_Files.Name = "lstPool_Files"
        Me.lstPool_Files.ScrollAlwaysVisible = True
        Me.lstPool_Files.Size = New System.Drawing.Size(768, 257)
        Me.lstPool_Files.Sorted = True
        Me.lstPool_Files.TabIndex = 4
        '
        'Dialog_Box
        '
        Me.Dialog_Box.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Dialog_Box.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnEMail_Successful, Me.btnEMail_Failure, Me.btnNews_Successfull, Me.btnNews_Failure, Me.txtDialog, Me.btnDialog_Resize, Me.btnEmail_Dialog, Me.btnNews_Broadcast, Me.btnMission_Briefing, Me.btnGenerate_Dialog, Me.lblDialog})
        Me.Dialog_Box.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dialog_Box.ForeColor = System.Drawing.Color.Navy
        Me.Dialog_Box.Location = New System.Drawing.Point(8, 299)
        Me.Dialog_Box.Name = "Dialog_Box"
        Me.Dialog_Box.Size = New System.Drawing.Size(776, 264)
        Me.Dialog_Box.TabIndex = 2
        Me.Dialog_Box.TabStop = False
        Me.Dialog_Box.Text = "Mission Dialog"
        '
        'btnEMail_Successful
        '
        Me.btnEMail_Successful.BackColor = System.Drawing.Color.Navy
        Me.btnEMail_Successful.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEMail_Successful.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnEMail_Successful.Location = New System.Drawing.Point(240, 50)
        Me.btnEMail_Successful.Name = "btnEMail_Successful"
        Me.btnEMail_Successful.Size = New System.Drawing.Size(176, 24)
        Me.btnEMail_Successful.TabIndex = 9
        Me.btnEMail_Successful.Text = "Mission Successfull"
        Me.btnEMail_Successful.Visible = False
        '
        'btnEMail_Failure
        '
        Me.btnEMail_Failure.BackColor = System.Drawing.Color.Navy
        Me.btnEMail_Failure.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEMail_Failure.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnEMail_Failure.Location = New System.Drawing.Point(240, 75)
        Me.btnEMail_Failure.Name = "btnEMail_Failure"
        Me.btnEMail_Failure.Size = New System.Drawing.Size(176, 24)
        Me.btnEMail_Failure.TabIndex = 8
        Me.btnEMail_Failure.Text = "Mission Failure"
        Me.btnEMail_Failure.Visible = False
        '
        'btnNews_Successfull
        '
        Me.btnNews_Successfull.BackColor = System.Drawing.Color.Navy
        Me.btnNews_Successfull.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNews_Successfull.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnNews_Successfull.Location = New System.Drawing.Point(96, 50)
        Me.btnNews_Successfull.Name = "btnNews_Successfull"
        Me.btnNews_Successfull.Size = New System.Drawing.Size(176, 24)
        Me.btnNews_Successfull.TabIndex = 11
        Me.btnNews_Successfull.Text = "Mission Successfull"
        Me.btnNews_Successfull.Visible = False
        '
        'btnNews_Failure
        '
        Me.btnNews_Failure.BackColor = System.Drawing.Color.Navy
        Me.btnNews_Failure.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNews_Failure.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnNews_Failure.Location = New System.Drawing.Point(96, 75)
        Me.btnNews_Failure.Name = "btnNews_Failure"
        Me.btnNews_Failure.Size = New System.Drawing.Size(176, 24)
        Me.btnNews_Failure.TabIndex = 10
        Me.btnNews_Failure.Text = "Mission Failure"
        Me.btnNews_Failure.Visible = False
        '
        'txtDialog
        '
        Me.txtDialog.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtDialog.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDialog.Font = New System.Drawing.Font("Lucida Console", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDialog.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtDialog.Location = New System.Drawing.Point(8, 48)
        Me.txtDialog.MaxLength = 1000
        Me.txtDialog.Multiline = True
        Me.txtDialog.Name = "txtDialog"
        Me.txtDialog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDialog.Size = New System.Drawing.Size(760, 208)
        Me.txtDialog.TabIndex = 1
        Me.txtDialog.Text = ""
        '
        'btnDialog_Resize
        '
        Me.btnDialog_Resize.BackColor = System.Drawing.Color.Transparent
        Me.btnDialog_Resize.Location = New System.Drawing.Point(8, 0)
        Me.btnDialog_Resize.Name = "btnDialog_Resize"
        Me.btnDialog_Resize.Size = New System.Drawing.Size(136, 24)
        Me.btnDialog_Resize.TabIndex = 12
        '
        'btnEmail_Dialog
        '
        Me.btnEmail_Dialog.BackColor = System.Drawing.Color.Navy
        Me.btnEmail_Dialog.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmail_Dialog.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnEmail_Dialog.Location = New System.Drawing.Point(240, 24)
        Me.btnEmail_Dialog.Name = "btnEmail_Dialog"
        Me.btnEmail_Dialog.Size = New System.Drawing.Size(80, 24)
        Me.btnEmail_Dialog.TabIndex = 7
        Me.btnEmail_Dialog.Text = "E-Mail"
        '
        'btnNews_Broadcast
        '
        Me.btnNews_Broadcast.BackColor = System.Drawing.Color.Navy
        Me.btnNews_Broadcast.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNews_Broadcast.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnNews_Broadcast.Location = New System.Drawing.Point(96, 24)
        Me.btnNews_Broadcast.Name = "btnNews_Broadcast"
        Me.btnNews_Broadcast.Size = New System.Drawing.Size(144, 24)
        Me.btnNews_Broadcast.TabIndex = 6
        Me.btnNews_Broadcast.Text = "News Broadcasts"
        '
        'btnMission_Briefing
        '
        Me.btnMission_Briefing.BackColor = System.Drawing.Color.Navy
        Me.btnMission_Briefing.Enabled = False
        Me.btnMission_Briefing.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMission_Briefing.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnMission_Briefing.Location = New System.Drawing.Point(8, 24)
        Me.btnMission_Briefing.Name = "btnMission_Briefing"
        Me.btnMission_Briefing.Size = New System.Drawing.Size(88, 24)
        Me.btnMission_Briefing.TabIndex = 2
        Me.btnMission_Briefing.Text = "Briefing"
        '
        'btnGenerate_Dialog
        '
        Me.btnGenerate_Dialog.BackColor = System.Drawing.Color.Navy
        Me.btnGenerate_Dialog.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGenerate_Dialog.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnGenerate_Dialog.Location = New System.Drawing.Point(680, 24)
        Me.btnGenerate_Dialog.Name = "btnGenerate_Dialog"
        Me.btnGenerate_Dialog.Size = New System.Drawing.Size(88, 24)
        Me.btnGenerate_Dialog.TabIndex = 5
        Me.btnGenerate_Dialog.Text = "Generate"
        '
        'lblDialog
        '
        Me.lblDialog.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblDialog.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDialog.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblDialog.Location = New System.Drawing.Point(320, 24)
        Me.lblDialog.Name = "lblDialog"
        Me.lblDialog.Size = New System.Drawing.Size(360, 24)
        Me.lblDialog.TabIndex = 4
        Me.lblDialog.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Details_Box
        '
        Me.Details_Box.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Details_Box.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstRetaliation_Mission, Me.Label5, Me.lstContinued_Mission, Me.Label4, Me.lblMission_Pays, Me.Payment, Me.Label33, Me.btnDeadline, Me.Player_Trust, Me.lblPlayer_Trust, Me.Label36, Me.Label31, Me.Label30, Me.Label28, Me.txtMission_Title, Me.lstCompleted})
        Me.Details_Box.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Details_Box.ForeColor = System.Drawing.Color.Navy
        Me.Details_Box.Location = New System.Drawing.Point(8, 131)
        Me.Details_Box.Name = "Details_Box"
        Me.Details_Box.Size = New System.Drawing.Size(776, 168)
        Me.Details_Box.TabIndex = 1
        Me.Details_Box.TabStop = False
        Me.Details_Box.Text = "Mission Details"
        '
        'lstRetaliation_Mission
        '
        Me.lstRetaliation_Mission.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lstRetaliation_Mission.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstRetaliation_Mission.Enabled = False
        Me.lstRetaliation_Mission.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstRetaliation_Mission.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lstRetaliation_Mission.Location = New System.Drawing.Point(416, 132)
        Me.lstRetaliation_Mission.MaxDropDownItems = 25
        Me.lstRetaliation_Mission.Name = "lstRetaliation_Mission"
        Me.lstRetaliation_Mission.Size = New System.Drawing.Size(336, 24)
        Me.lstRetaliation_Mission.TabIndex = 15
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(416, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(336, 24)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Target Retaliation Mission"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lstContinued_Mission
        '
        Me.lstContinued_Mission.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lstContinued_Mission.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstContinued_Mission.Enabled = False
        Me.lstContinued_Mission.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstContinued_Mission.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lstContinued_Mission.Location = New System.Drawing.Point(416, 84)
        Me.lstContinued_Mission.MaxDropDownItems = 25
        Me.lstContinued_Mission.Name = "lstContinued_Mission"
        Me.lstContinued_Mission.Size = New System.Drawing.Size(336, 24)
        Me.lstContinued_Mission.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(416, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(336, 24)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "To be Continued Mission"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMission_Pays
        '
        Me.lblMission_Pays.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMission_Pays.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblMission_Pays.Location = New System.Drawing.Point(320, 60)
        Me.lblMission_Pays.Name = "lblMission_Pays"
        Me.lblMission_Pays.Size = New System.Drawing.Size(72, 23)
        Me.lblMission_Pays.TabIndex = 4
        Me.lblMission_Pays.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Payment
        '
        Me.Payment.LargeChange = 50
        Me.Payment.Location = New System.Drawing.Point(120, 63)
        Me.Payment.Maximum = 2020
        Me.Payment.Minimum = 100
        Me.Payment.Name = "Payment"
        Me.Payment.Size = New System.Drawing.Size(200, 16)
        Me.Payment.TabIndex = 3
        Me.Payment.TabStop = True
        Me.Payment.Value = 350
        '
        'lstCompleted
        '
        Me.lstCompleted.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lstCompleted.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstCompleted.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCompleted.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lstCompleted.Items.AddRange(New Object() {"Server Has Been Destroyed", "Server Has Been Taken Offline", "Mission Critical Files Have Been Dealt With"})
        Me.lstCompleted.Location = New System.Drawing.Point(416, 36)
        Me.lstCompleted.MaxDropDownItems = 25
        Me.lstCompleted.Name = "lstCompleted"
        Me.lstCompleted.Size = New System.Drawing.Size(336, 24)
        Me.lstCompleted.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(8, 59)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(108, 23)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Against"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lstTarget_Company
        '
        Me.lstTarget_Company.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lstTarget_Company.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstTarget_Company.Enabled = False
        Me.lstTarget_Company.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTarget_Company.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lstTarget_Company.Location = New System.Drawing.Point(120, 56)
        Me.lstTarget_Company.MaxDropDownItems = 15
        Me.lstTarget_Company.Name = "lstTarget_Company"
        Me.lstTarget_Company.Size = New System.Drawing.Size(264, 24)
        Me.lstTarget_Company.TabIndex = 3
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.GroupBox3.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstTarget_Server, Me.lstTarget_Company, Me.lstFunder, Me.lblTrust_Earned, Me.btnTrust_Earned, Me.Label10, Me.Label1, Me.lblTrust_Lost, Me.btnTrust_Lost, Me.Label2, Me.Capital_Loss, Me.lblCapital_Loss})
        Me.GroupBox3.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox3.Location = New System.Drawing.Point(8, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(776, 128)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Company Dealings"
        '
        'mdesigner
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(794, 575)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.pnlMCFiles, Me.Dialog_Box, Me.GroupBox3, Me.Details_Box})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximumSize = New System.Drawing.Size(800, 600)
        Me.Menu = Me.MainMenu
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "mdesigner"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mission Design"
        Me.pnlMCFiles.ResumeLayout(False)
        Me.pnlKeys.ResumeLayout(False)
        Me.Dialog_Box.ResumeLayout(False)
        Me.Details_Box.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
