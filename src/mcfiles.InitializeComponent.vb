Partial Class mcfiles
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstPool8 = New System.Windows.Forms.ComboBox
        Me.lstPool7 = New System.Windows.Forms.ComboBox
        Me.lstPool6 = New System.Windows.Forms.ComboBox
        Me.lstPool5 = New System.Windows.Forms.ComboBox
        Me.lstPool4 = New System.Windows.Forms.ComboBox
        Me.lstPool3 = New System.Windows.Forms.ComboBox
        Me.lstPool2 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lstPool1 = New System.Windows.Forms.ComboBox
        Me.txtType8 = New System.Windows.Forms.ComboBox
        Me.txtType7 = New System.Windows.Forms.ComboBox
        Me.txtType6 = New System.Windows.Forms.ComboBox
        Me.txtType5 = New System.Windows.Forms.ComboBox
        Me.txtType4 = New System.Windows.Forms.ComboBox
        Me.txtType3 = New System.Windows.Forms.ComboBox
        Me.txtType2 = New System.Windows.Forms.ComboBox
        Me.txtType1 = New System.Windows.Forms.ComboBox
        Me.lblDIR = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.btnAddinfo8 = New System.Windows.Forms.Button
        Me.btnCompressed8 = New System.Windows.Forms.Button
        Me.btnEncrypted8 = New System.Windows.Forms.Button
        Me.txtSize8 = New System.Windows.Forms.TextBox
        Me.txtDIR8 = New System.Windows.Forms.TextBox
        Me.txtFileName8 = New System.Windows.Forms.TextBox
        Me.btnAddinfo7 = New System.Windows.Forms.Button
        Me.btnCompressed7 = New System.Windows.Forms.Button
        Me.btnEncrypted7 = New System.Windows.Forms.Button
        Me.txtSize7 = New System.Windows.Forms.TextBox
        Me.txtDIR7 = New System.Windows.Forms.TextBox
        Me.txtFileName7 = New System.Windows.Forms.TextBox
        Me.btnAddinfo6 = New System.Windows.Forms.Button
        Me.btnCompressed6 = New System.Windows.Forms.Button
        Me.btnEncrypted6 = New System.Windows.Forms.Button
        Me.txtSize6 = New System.Windows.Forms.TextBox
        Me.txtDIR6 = New System.Windows.Forms.TextBox
        Me.txtFileName6 = New System.Windows.Forms.TextBox
        Me.btnEncrypted5 = New System.Windows.Forms.Button
        Me.btnAddinfo5 = New System.Windows.Forms.Button
        Me.txtSize5 = New System.Windows.Forms.TextBox
        Me.btnEncrypted4 = New System.Windows.Forms.Button
        Me.txtSize4 = New System.Windows.Forms.TextBox
        Me.btnEncrypted3 = New System.Windows.Forms.Button
        Me.btnCompressed5 = New System.Windows.Forms.Button
        Me.txtDIR5 = New System.Windows.Forms.TextBox
        Me.btnCompressed4 = New System.Windows.Forms.Button
        Me.txtSize3 = New System.Windows.Forms.TextBox
        Me.btnAddinfo4 = New System.Windows.Forms.Button
        Me.txtFileName5 = New System.Windows.Forms.TextBox
        Me.txtDIR4 = New System.Windows.Forms.TextBox
        Me.txtFileName4 = New System.Windows.Forms.TextBox
        Me.btnCompressed3 = New System.Windows.Forms.Button
        Me.txtDIR3 = New System.Windows.Forms.TextBox
        Me.btnAddinfo3 = New System.Windows.Forms.Button
        Me.txtFileName3 = New System.Windows.Forms.TextBox
        Me.btnAddinfo2 = New System.Windows.Forms.Button
        Me.btnCompressed2 = New System.Windows.Forms.Button
        Me.btnEncrypted2 = New System.Windows.Forms.Button
        Me.txtSize2 = New System.Windows.Forms.TextBox
        Me.txtDIR2 = New System.Windows.Forms.TextBox
        Me.txtFileName2 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.btnAddinfo1 = New System.Windows.Forms.Button
        Me.btnCompressed1 = New System.Windows.Forms.Button
        Me.btnEncrypted1 = New System.Windows.Forms.Button
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtFileName1 = New System.Windows.Forms.TextBox
        Me.txtSize1 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtDIR1 = New System.Windows.Forms.TextBox
        Me.lblPool_Label = New System.Windows.Forms.Label
        Me.lstPool_Files = New System.Windows.Forms.ListBox
        Me.File_Menu = New System.Windows.Forms.ContextMenu
        Me.btnDelete = New System.Windows.Forms.MenuItem
        Me.File_Data_Panel = New System.Windows.Forms.Panel
        Me.txtFile_Data = New System.Windows.Forms.TextBox
        Me.btnRefresh_Pool = New System.Windows.Forms.Button
        Me.btnEdit_File = New System.Windows.Forms.Button
        Me.MainMenu = New System.Windows.Forms.MainMenu
        Me.btnOptions = New System.Windows.Forms.MenuItem
        Me.btnNew_Entries = New System.Windows.Forms.MenuItem
        Me.btnSave_Entries = New System.Windows.Forms.MenuItem
        Me.btnClear_Entries = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.btnEdit_Pool_File = New System.Windows.Forms.MenuItem
        Me.btnCancel_Edit = New System.Windows.Forms.MenuItem
        Me.btnRefreshPool = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.btnImport_External = New System.Windows.Forms.MenuItem
        Me.btnFile_Data_Options = New System.Windows.Forms.MenuItem
        Me.btnSave_File_Data = New System.Windows.Forms.MenuItem
        Me.btnCancel_Add_File_Data = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.btnWordwrap = New System.Windows.Forms.MenuItem
        Me.btnSort_Filedata = New System.Windows.Forms.MenuItem
        Me.btnFormat_Data = New System.Windows.Forms.MenuItem
        Me.btnRemaining_Characters = New System.Windows.Forms.MenuItem
        Me.btnFilter = New System.Windows.Forms.ComboBox
        Me.OpenFiles = New System.Windows.Forms.OpenFileDialog
        Me.pnlReplace = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnReplace = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtWith = New System.Windows.Forms.TextBox
        Me.txtReplace = New System.Windows.Forms.TextBox
        Me.btnOS_Programs = New System.Windows.Forms.Button
        Me.btnOS_Systems = New System.Windows.Forms.Button
        Me.btnOS_Documents = New System.Windows.Forms.Button
        Me.btnOS_Default = New System.Windows.Forms.Button
        Me.btnSort_and_Remove = New System.Windows.Forms.MenuItem
        Me.File_Data_Panel.SuspendLayout()
        Me.pnlReplace.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstPool8
        '
        Me.lstPool8.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lstPool8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstPool8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstPool8.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lstPool8.Items.AddRange(New Object() {"Destroy", "Modify", "Replacee", "Replacer", "Steal"})
        Me.lstPool8.Location = New System.Drawing.Point(688, 196)
        Me.lstPool8.MaxLength = 4
        Me.lstPool8.Name = "lstPool8"
        Me.lstPool8.Size = New System.Drawing.Size(96, 24)
        Me.lstPool8.Sorted = True
        Me.lstPool8.TabIndex = 276
        '
        'lstPool7
        '
        Me.lstPool7.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lstPool7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstPool7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstPool7.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lstPool7.Items.AddRange(New Object() {"Destroy", "Modify", "Replacee", "Replacer", "Steal"})
        Me.lstPool7.Location = New System.Drawing.Point(688, 172)
        Me.lstPool7.MaxLength = 4
        Me.lstPool7.Name = "lstPool7"
        Me.lstPool7.Size = New System.Drawing.Size(96, 24)
        Me.lstPool7.Sorted = True
        Me.lstPool7.TabIndex = 275
        '
        'lstPool6
        '
        Me.lstPool6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lstPool6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstPool6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstPool6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lstPool6.Items.AddRange(New Object() {"Destroy", "Modify", "Replacee", "Replacer", "Steal"})
        Me.lstPool6.Location = New System.Drawing.Point(688, 148)
        Me.lstPool6.MaxLength = 4
        Me.lstPool6.Name = "lstPool6"
        Me.lstPool6.Size = New System.Drawing.Size(96, 24)
        Me.lstPool6.Sorted = True
        Me.lstPool6.TabIndex = 274
        '
        'lstPool5
        '
        Me.lstPool5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lstPool5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstPool5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstPool5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lstPool5.Items.AddRange(New Object() {"Destroy", "Modify", "Replacee", "Replacer", "Steal"})
        Me.lstPool5.Location = New System.Drawing.Point(688, 124)
        Me.lstPool5.MaxLength = 4
        Me.lstPool5.Name = "lstPool5"
        Me.lstPool5.Size = New System.Drawing.Size(96, 24)
        Me.lstPool5.Sorted = True
        Me.lstPool5.TabIndex = 273
        '
        'lstPool4
        '
        Me.lstPool4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lstPool4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstPool4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstPool4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lstPool4.Items.AddRange(New Object() {"Destroy", "Modify", "Replacee", "Replacer", "Steal"})
        Me.lstPool4.Location = New System.Drawing.Point(688, 100)
        Me.lstPool4.MaxLength = 4
        Me.lstPool4.Name = "lstPool4"
        Me.lstPool4.Size = New System.Drawing.Size(96, 24)
        Me.lstPool4.Sorted = True
        Me.lstPool4.TabIndex = 272
        '
        'lstPool3
        '
        Me.lstPool3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lstPool3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstPool3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstPool3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lstPool3.Items.AddRange(New Object() {"Destroy", "Modify", "Replacee", "Replacer", "Steal"})
        Me.lstPool3.Location = New System.Drawing.Point(688, 76)
        Me.lstPool3.MaxLength = 4
        Me.lstPool3.Name = "lstPool3"
        Me.lstPool3.Size = New System.Drawing.Size(96, 24)
        Me.lstPool3.Sorted = True
        Me.lstPool3.TabIndex = 271
        '
        'lstPool2
        '
        Me.lstPool2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lstPool2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstPool2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstPool2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lstPool2.Items.AddRange(New Object() {"Destroy", "Modify", "Replacee", "Replacer", "Steal"})
        Me.lstPool2.Location = New System.Drawing.Point(688, 52)
        Me.lstPool2.MaxLength = 4
        Me.lstPool2.Name = "lstPool2"
        Me.lstPool2.Size = New System.Drawing.Size(96, 24)
        Me.lstPool2.Sorted = True
        Me.lstPool2.TabIndex = 270
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(688, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 23)
        Me.Label1.TabIndex = 269
        Me.Label1.Text = "Pool Type"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lstPool1
        '
        Me.lstPool1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lstPool1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstPool1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstPool1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lstPool1.Items.AddRange(New Object() {"Destroy", "Modify", "Replacee", "Replacer", "Steal"})
        Me.lstPool1.Location = New System.Drawing.Point(688, 28)
        Me.lstPool1.MaxLength = 4
        Me.lstPool1.Name = "lstPool1"
        Me.lstPool1.Size = New System.Drawing.Size(96, 24)
        Me.lstPool1.Sorted = True
        Me.lstPool1.TabIndex = 268
        '
        'txtType8
        '
        Me.txtType8.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtType8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtType8.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtType8.Items.AddRange(New Object() {".bin", ".dat", ".dll", ".eml", ".exe", ".hlp", ".ocx", ".pdf", ".sys", ".txt"})
        Me.txtType8.Location = New System.Drawing.Point(348, 196)
        Me.txtType8.MaxDropDownItems = 15
        Me.txtType8.MaxLength = 4
        Me.txtType8.Name = "txtType8"
        Me.txtType8.Size = New System.Drawing.Size(68, 24)
        Me.txtType8.Sorted = True
        Me.txtType8.TabIndex = 267
        '
        'txtType7
        '
        Me.txtType7.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtType7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtType7.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtType7.Items.AddRange(New Object() {".bin", ".dat", ".dll", ".eml", ".exe", ".hlp", ".ocx", ".pdf", ".sys", ".txt"})
        Me.txtType7.Location = New System.Drawing.Point(348, 172)
        Me.txtType7.MaxDropDownItems = 15
        Me.txtType7.MaxLength = 4
        Me.txtType7.Name = "txtType7"
        Me.txtType7.Size = New System.Drawing.Size(68, 24)
        Me.txtType7.Sorted = True
        Me.txtType7.TabIndex = 266
        '
        'txtType6
        '
        Me.txtType6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtType6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtType6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtType6.Items.AddRange(New Object() {".bin", ".dat", ".dll", ".eml", ".exe", ".hlp", ".ocx", ".pdf", ".sys", ".txt"})
        Me.txtType6.Location = New System.Drawing.Point(348, 148)
        Me.txtType6.MaxDropDownItems = 15
        Me.txtType6.MaxLength = 4
        Me.txtType6.Name = "txtType6"
        Me.txtType6.Size = New System.Drawing.Size(68, 24)
        Me.txtType6.Sorted = True
        Me.txtType6.TabIndex = 265
        '
        'txtType5
        '
        Me.txtType5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtType5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtType5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtType5.Items.AddRange(New Object() {".bin", ".dat", ".dll", ".eml", ".exe", ".hlp", ".ocx", ".pdf", ".sys", ".txt"})
        Me.txtType5.Location = New System.Drawing.Point(348, 124)
        Me.txtType5.MaxDropDownItems = 15
        Me.txtType5.MaxLength = 4
        Me.txtType5.Name = "txtType5"
        Me.txtType5.Size = New System.Drawing.Size(68, 24)
        Me.txtType5.Sorted = True
        Me.txtType5.TabIndex = 264
        '
        'txtType4
        '
        Me.txtType4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtType4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtType4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtType4.Items.AddRange(New Object() {".bin", ".dat", ".dll", ".eml", ".exe", ".hlp", ".ocx", ".pdf", ".sys", ".txt"})
        Me.txtType4.Location = New System.Drawing.Point(348, 100)
        Me.txtType4.MaxDropDownItems = 15
        Me.txtType4.MaxLength = 4
        Me.txtType4.Name = "txtType4"
        Me.txtType4.Size = New System.Drawing.Size(68, 24)
        Me.txtType4.Sorted = True
        Me.txtType4.TabIndex = 263
        '
        'txtType3
        '
        Me.txtType3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtType3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtType3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtType3.Items.AddRange(New Object() {".bin", ".dat", ".dll", ".eml", ".exe", ".hlp", ".ocx", ".pdf", ".sys", ".txt"})
        Me.txtType3.Location = New System.Drawing.Point(348, 76)
        Me.txtType3.MaxDropDownItems = 15
        Me.txtType3.MaxLength = 4
        Me.txtType3.Name = "txtType3"
        Me.txtType3.Size = New System.Drawing.Size(68, 24)
        Me.txtType3.Sorted = True
        Me.txtType3.TabIndex = 262
        '
        'txtType2
        '
        Me.txtType2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtType2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtType2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtType2.Items.AddRange(New Object() {".bin", ".dat", ".dll", ".eml", ".exe", ".hlp", ".ocx", ".pdf", ".sys", ".txt"})
        Me.txtType2.Location = New System.Drawing.Point(348, 52)
        Me.txtType2.MaxDropDownItems = 15
        Me.txtType2.MaxLength = 4
        Me.txtType2.Name = "txtType2"
        Me.txtType2.Size = New System.Drawing.Size(68, 24)
        Me.txtType2.Sorted = True
        Me.txtType2.TabIndex = 261
        '
        'txtType1
        '
        Me.txtType1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtType1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtType1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtType1.Items.AddRange(New Object() {".bin", ".dat", ".dll", ".eml", ".exe", ".hlp", ".ocx", ".pdf", ".sys", ".txt"})
        Me.txtType1.Location = New System.Drawing.Point(348, 28)
        Me.txtType1.MaxDropDownItems = 15
        Me.txtType1.MaxLength = 4
        Me.txtType1.Name = "txtType1"
        Me.txtType1.Size = New System.Drawing.Size(68, 24)
        Me.txtType1.Sorted = True
        Me.txtType1.TabIndex = 260
        '
        'lblDIR
        '
        Me.lblDIR.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDIR.Location = New System.Drawing.Point(12, 4)
        Me.lblDIR.Name = "lblDIR"
        Me.lblDIR.Size = New System.Drawing.Size(184, 23)
        Me.lblDIR.TabIndex = 206
        Me.lblDIR.Text = "Directory"
        Me.lblDIR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(520, 28)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(8, 192)
        Me.Label24.TabIndex = 210
        Me.Label24.Text = "Encryption"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAddinfo8
        '
        Me.btnAddinfo8.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnAddinfo8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddinfo8.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnAddinfo8.Location = New System.Drawing.Point(624, 196)
        Me.btnAddinfo8.Name = "btnAddinfo8"
        Me.btnAddinfo8.Size = New System.Drawing.Size(64, 24)
        Me.btnAddinfo8.TabIndex = 259
        Me.btnAddinfo8.TabStop = False
        Me.btnAddinfo8.Text = "Add Data"
        '
        'btnCompressed8
        '
        Me.btnCompressed8.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnCompressed8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCompressed8.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnCompressed8.Location = New System.Drawing.Point(592, 196)
        Me.btnCompressed8.Name = "btnCompressed8"
        Me.btnCompressed8.Size = New System.Drawing.Size(32, 24)
        Me.btnCompressed8.TabIndex = 258
        Me.btnCompressed8.TabStop = False
        Me.btnCompressed8.Text = "0"
        '
        'btnEncrypted8
        '
        Me.btnEncrypted8.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnEncrypted8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEncrypted8.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnEncrypted8.Location = New System.Drawing.Point(536, 196)
        Me.btnEncrypted8.Name = "btnEncrypted8"
        Me.btnEncrypted8.Size = New System.Drawing.Size(32, 24)
        Me.btnEncrypted8.TabIndex = 257
        Me.btnEncrypted8.TabStop = False
        Me.btnEncrypted8.Text = "0"
        '
        'txtSize8
        '
        Me.txtSize8.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtSize8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSize8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSize8.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtSize8.Location = New System.Drawing.Point(416, 196)
        Me.txtSize8.MaxLength = 10
        Me.txtSize8.Name = "txtSize8"
        Me.txtSize8.Size = New System.Drawing.Size(96, 23)
        Me.txtSize8.TabIndex = 247
        Me.txtSize8.Text = "0"
        Me.txtSize8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDIR8
        '
        Me.txtDIR8.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtDIR8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDIR8.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtDIR8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDIR8.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtDIR8.Location = New System.Drawing.Point(12, 196)
        Me.txtDIR8.MaxLength = 49
        Me.txtDIR8.Name = "txtDIR8"
        Me.txtDIR8.Size = New System.Drawing.Size(184, 23)
        Me.txtDIR8.TabIndex = 245
        Me.txtDIR8.Text = "c:\"
        '
        'txtFileName8
        '
        Me.txtFileName8.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtFileName8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFileName8.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtFileName8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileName8.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtFileName8.Location = New System.Drawing.Point(196, 196)
        Me.txtFileName8.MaxLength = 26
        Me.txtFileName8.Name = "txtFileName8"
        Me.txtFileName8.Size = New System.Drawing.Size(152, 23)
        Me.txtFileName8.TabIndex = 246
        Me.txtFileName8.Text = ""
        '
        'btnAddinfo7
        '
        Me.btnAddinfo7.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnAddinfo7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddinfo7.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnAddinfo7.Location = New System.Drawing.Point(624, 172)
        Me.btnAddinfo7.Name = "btnAddinfo7"
        Me.btnAddinfo7.Size = New System.Drawing.Size(64, 24)
        Me.btnAddinfo7.TabIndex = 256
        Me.btnAddinfo7.TabStop = False
        Me.btnAddinfo7.Text = "Add Data"
        '
        'btnCompressed7
        '
        Me.btnCompressed7.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnCompressed7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCompressed7.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnCompressed7.Location = New System.Drawing.Point(592, 172)
        Me.btnCompressed7.Name = "btnCompressed7"
        Me.btnCompressed7.Size = New System.Drawing.Size(32, 24)
        Me.btnCompressed7.TabIndex = 255
        Me.btnCompressed7.TabStop = False
        Me.btnCompressed7.Text = "0"
        '
        'btnEncrypted7
        '
        Me.btnEncrypted7.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnEncrypted7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEncrypted7.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnEncrypted7.Location = New System.Drawing.Point(536, 172)
        Me.btnEncrypted7.Name = "btnEncrypted7"
        Me.btnEncrypted7.Size = New System.Drawing.Size(32, 24)
        Me.btnEncrypted7.TabIndex = 254
        Me.btnEncrypted7.TabStop = False
        Me.btnEncrypted7.Text = "0"
        '
        'txtSize7
        '
        Me.txtSize7.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtSize7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSize7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSize7.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtSize7.Location = New System.Drawing.Point(416, 172)
        Me.txtSize7.MaxLength = 10
        Me.txtSize7.Name = "txtSize7"
        Me.txtSize7.Size = New System.Drawing.Size(96, 23)
        Me.txtSize7.TabIndex = 243
        Me.txtSize7.Text = "0"
        Me.txtSize7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDIR7
        '
        Me.txtDIR7.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtDIR7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDIR7.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtDIR7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDIR7.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtDIR7.Location = New System.Drawing.Point(12, 172)
        Me.txtDIR7.MaxLength = 49
        Me.txtDIR7.Name = "txtDIR7"
        Me.txtDIR7.Size = New System.Drawing.Size(184, 23)
        Me.txtDIR7.TabIndex = 239
        Me.txtDIR7.Text = "c:\"
        '
        'txtFileName7
        '
        Me.txtFileName7.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtFileName7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFileName7.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtFileName7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileName7.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtFileName7.Location = New System.Drawing.Point(196, 172)
        Me.txtFileName7.MaxLength = 26
        Me.txtFileName7.Name = "txtFileName7"
        Me.txtFileName7.Size = New System.Drawing.Size(152, 23)
        Me.txtFileName7.TabIndex = 240
        Me.txtFileName7.Text = ""
        '
        'btnAddinfo6
        '
        Me.btnAddinfo6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnAddinfo6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddinfo6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnAddinfo6.Location = New System.Drawing.Point(624, 148)
        Me.btnAddinfo6.Name = "btnAddinfo6"
        Me.btnAddinfo6.Size = New System.Drawing.Size(64, 24)
        Me.btnAddinfo6.TabIndex = 253
        Me.btnAddinfo6.TabStop = False
        Me.btnAddinfo6.Text = "Add Data"
        '
        'btnCompressed6
        '
        Me.btnCompressed6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnCompressed6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCompressed6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnCompressed6.Location = New System.Drawing.Point(592, 148)
        Me.btnCompressed6.Name = "btnCompressed6"
        Me.btnCompressed6.Size = New System.Drawing.Size(32, 24)
        Me.btnCompressed6.TabIndex = 252
        Me.btnCompressed6.TabStop = False
        Me.btnCompressed6.Text = "0"
        '
        'btnEncrypted6
        '
        Me.btnEncrypted6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnEncrypted6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEncrypted6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnEncrypted6.Location = New System.Drawing.Point(536, 148)
        Me.btnEncrypted6.Name = "btnEncrypted6"
        Me.btnEncrypted6.Size = New System.Drawing.Size(32, 24)
        Me.btnEncrypted6.TabIndex = 251
        Me.btnEncrypted6.TabStop = False
        Me.btnEncrypted6.Text = "0"
        '
        'txtSize6
        '
        Me.txtSize6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtSize6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSize6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSize6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtSize6.Location = New System.Drawing.Point(416, 148)
        Me.txtSize6.MaxLength = 10
        Me.txtSize6.Name = "txtSize6"
        Me.txtSize6.Size = New System.Drawing.Size(96, 23)
        Me.txtSize6.TabIndex = 238
        Me.txtSize6.Text = "0"
        Me.txtSize6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDIR6
        '
        Me.txtDIR6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtDIR6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDIR6.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtDIR6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDIR6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtDIR6.Location = New System.Drawing.Point(12, 148)
        Me.txtDIR6.MaxLength = 49
        Me.txtDIR6.Name = "txtDIR6"
        Me.txtDIR6.Size = New System.Drawing.Size(184, 23)
        Me.txtDIR6.TabIndex = 235
        Me.txtDIR6.Text = "c:\"
        '
        'txtFileName6
        '
        Me.txtFileName6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtFileName6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFileName6.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtFileName6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileName6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtFileName6.Location = New System.Drawing.Point(196, 148)
        Me.txtFileName6.MaxLength = 26
        Me.txtFileName6.Name = "txtFileName6"
        Me.txtFileName6.Size = New System.Drawing.Size(152, 23)
        Me.txtFileName6.TabIndex = 237
        Me.txtFileName6.Text = ""
        '
        'btnEncrypted5
        '
        Me.btnEncrypted5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnEncrypted5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEncrypted5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnEncrypted5.Location = New System.Drawing.Point(536, 124)
        Me.btnEncrypted5.Name = "btnEncrypted5"
        Me.btnEncrypted5.Size = New System.Drawing.Size(32, 24)
        Me.btnEncrypted5.TabIndex = 248
        Me.btnEncrypted5.TabStop = False
        Me.btnEncrypted5.Text = "0"
        '
        'btnAddinfo5
        '
        Me.btnAddinfo5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnAddinfo5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddinfo5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnAddinfo5.Location = New System.Drawing.Point(624, 124)
        Me.btnAddinfo5.Name = "btnAddinfo5"
        Me.btnAddinfo5.Size = New System.Drawing.Size(64, 24)
        Me.btnAddinfo5.TabIndex = 250
        Me.btnAddinfo5.TabStop = False
        Me.btnAddinfo5.Text = "Add Data"
        '
        'txtSize5
        '
        Me.txtSize5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtSize5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSize5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSize5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtSize5.Location = New System.Drawing.Point(416, 124)
        Me.txtSize5.MaxLength = 10
        Me.txtSize5.Name = "txtSize5"
        Me.txtSize5.Size = New System.Drawing.Size(96, 23)
        Me.txtSize5.TabIndex = 233
        Me.txtSize5.Text = "0"
        Me.txtSize5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnEncrypted4
        '
        Me.btnEncrypted4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnEncrypted4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEncrypted4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnEncrypted4.Location = New System.Drawing.Point(536, 100)
        Me.btnEncrypted4.Name = "btnEncrypted4"
        Me.btnEncrypted4.Size = New System.Drawing.Size(32, 24)
        Me.btnEncrypted4.TabIndex = 241
        Me.btnEncrypted4.TabStop = False
        Me.btnEncrypted4.Text = "0"
        '
        'txtSize4
        '
        Me.txtSize4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtSize4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSize4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSize4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtSize4.Location = New System.Drawing.Point(416, 100)
        Me.txtSize4.MaxLength = 10
        Me.txtSize4.Name = "txtSize4"
        Me.txtSize4.Size = New System.Drawing.Size(96, 23)
        Me.txtSize4.TabIndex = 229
        Me.txtSize4.Text = "0"
        Me.txtSize4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnEncrypted3
        '
        Me.btnEncrypted3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnEncrypted3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEncrypted3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnEncrypted3.Location = New System.Drawing.Point(536, 76)
        Me.btnEncrypted3.Name = "btnEncrypted3"
        Me.btnEncrypted3.Size = New System.Drawing.Size(32, 24)
        Me.btnEncrypted3.TabIndex = 232
        Me.btnEncrypted3.TabStop = False
        Me.btnEncrypted3.Text = "0"
        '
        'btnCompressed5
        '
        Me.btnCompressed5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnCompressed5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCompressed5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnCompressed5.Location = New System.Drawing.Point(592, 124)
        Me.btnCompressed5.Name = "btnCompressed5"
        Me.btnCompressed5.Size = New System.Drawing.Size(32, 24)
        Me.btnCompressed5.TabIndex = 249
        Me.btnCompressed5.TabStop = False
        Me.btnCompressed5.Text = "0"
        '
        'txtDIR5
        '
        Me.txtDIR5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtDIR5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDIR5.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtDIR5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDIR5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtDIR5.Location = New System.Drawing.Point(12, 124)
        Me.txtDIR5.MaxLength = 49
        Me.txtDIR5.Name = "txtDIR5"
        Me.txtDIR5.Size = New System.Drawing.Size(184, 23)
        Me.txtDIR5.TabIndex = 230
        Me.txtDIR5.Text = "c:\"
        '
        'btnCompressed4
        '
        Me.btnCompressed4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnCompressed4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCompressed4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnCompressed4.Location = New System.Drawing.Point(592, 100)
        Me.btnCompressed4.Name = "btnCompressed4"
        Me.btnCompressed4.Size = New System.Drawing.Size(32, 24)
        Me.btnCompressed4.TabIndex = 242
        Me.btnCompressed4.TabStop = False
        Me.btnCompressed4.Text = "0"
        '
        'txtSize3
        '
        Me.txtSize3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtSize3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSize3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSize3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtSize3.Location = New System.Drawing.Point(416, 76)
        Me.txtSize3.MaxLength = 10
        Me.txtSize3.Name = "txtSize3"
        Me.txtSize3.Size = New System.Drawing.Size(96, 23)
        Me.txtSize3.TabIndex = 224
        Me.txtSize3.Text = "0"
        Me.txtSize3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnAddinfo4
        '
        Me.btnAddinfo4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnAddinfo4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddinfo4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnAddinfo4.Location = New System.Drawing.Point(624, 100)
        Me.btnAddinfo4.Name = "btnAddinfo4"
        Me.btnAddinfo4.Size = New System.Drawing.Size(64, 24)
        Me.btnAddinfo4.TabIndex = 244
        Me.btnAddinfo4.TabStop = False
        Me.btnAddinfo4.Text = "Add Data"
        '
        'txtFileName5
        '
        Me.txtFileName5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtFileName5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFileName5.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtFileName5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileName5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtFileName5.Location = New System.Drawing.Point(196, 124)
        Me.txtFileName5.MaxLength = 26
        Me.txtFileName5.Name = "txtFileName5"
        Me.txtFileName5.Size = New System.Drawing.Size(152, 23)
        Me.txtFileName5.TabIndex = 231
        Me.txtFileName5.Text = ""
        '
        'txtDIR4
        '
        Me.txtDIR4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtDIR4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDIR4.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtDIR4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDIR4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtDIR4.Location = New System.Drawing.Point(12, 100)
        Me.txtDIR4.MaxLength = 49
        Me.txtDIR4.Name = "txtDIR4"
        Me.txtDIR4.Size = New System.Drawing.Size(184, 23)
        Me.txtDIR4.TabIndex = 225
        Me.txtDIR4.Text = "c:\"
        '
        'txtFileName4
        '
        Me.txtFileName4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtFileName4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFileName4.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtFileName4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileName4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtFileName4.Location = New System.Drawing.Point(196, 100)
        Me.txtFileName4.MaxLength = 26
        Me.txtFileName4.Name = "txtFileName4"
        Me.txtFileName4.Size = New System.Drawing.Size(152, 23)
        Me.txtFileName4.TabIndex = 227
        Me.txtFileName4.Text = ""
        '
        'btnCompressed3
        '
        Me.btnCompressed3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnCompressed3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCompressed3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnCompressed3.Location = New System.Drawing.Point(592, 76)
        Me.btnCompressed3.Name = "btnCompressed3"
        Me.btnCompressed3.Size = New System.Drawing.Size(32, 24)
        Me.btnCompressed3.TabIndex = 234
        Me.btnCompressed3.TabStop = False
        Me.btnCompressed3.Text = "0"
        '
        'txtDIR3
        '
        Me.txtDIR3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtDIR3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDIR3.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtDIR3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDIR3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtDIR3.Location = New System.Drawing.Point(12, 76)
        Me.txtDIR3.MaxLength = 49
        Me.txtDIR3.Name = "txtDIR3"
        Me.txtDIR3.Size = New System.Drawing.Size(184, 23)
        Me.txtDIR3.TabIndex = 221
        Me.txtDIR3.Text = "c:\"
        '
        'btnAddinfo3
        '
        Me.btnAddinfo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnAddinfo3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddinfo3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnAddinfo3.Location = New System.Drawing.Point(624, 76)
        Me.btnAddinfo3.Name = "btnAddinfo3"
        Me.btnAddinfo3.Size = New System.Drawing.Size(64, 24)
        Me.btnAddinfo3.TabIndex = 236
        Me.btnAddinfo3.TabStop = False
        Me.btnAddinfo3.Text = "Add Data"
        '
        'txtFileName3
        '
        Me.txtFileName3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtFileName3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFileName3.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtFileName3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileName3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtFileName3.Location = New System.Drawing.Point(196, 76)
        Me.txtFileName3.MaxLength = 26
        Me.txtFileName3.Name = "txtFileName3"
        Me.txtFileName3.Size = New System.Drawing.Size(152, 23)
        Me.txtFileName3.TabIndex = 222
        Me.txtFileName3.Text = ""
        '
        'btnAddinfo2
        '
        Me.btnAddinfo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnAddinfo2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddinfo2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnAddinfo2.Location = New System.Drawing.Point(624, 52)
        Me.btnAddinfo2.Name = "btnAddinfo2"
        Me.btnAddinfo2.Size = New System.Drawing.Size(64, 24)
        Me.btnAddinfo2.TabIndex = 228
        Me.btnAddinfo2.TabStop = False
        Me.btnAddinfo2.Text = "Add Data"
        '
        'btnCompressed2
        '
        Me.btnCompressed2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnCompressed2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCompressed2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnCompressed2.Location = New System.Drawing.Point(592, 52)
        Me.btnCompressed2.Name = "btnCompressed2"
        Me.btnCompressed2.Size = New System.Drawing.Size(32, 24)
        Me.btnCompressed2.TabIndex = 226
        Me.btnCompressed2.TabStop = False
        Me.btnCompressed2.Text = "0"
        '
        'btnEncrypted2
        '
        Me.btnEncrypted2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnEncrypted2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEncrypted2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnEncrypted2.Location = New System.Drawing.Point(536, 52)
        Me.btnEncrypted2.Name = "btnEncrypted2"
        Me.btnEncrypted2.Size = New System.Drawing.Size(32, 24)
        Me.btnEncrypted2.TabIndex = 223
        Me.btnEncrypted2.TabStop = False
        Me.btnEncrypted2.Text = "0"
        '
        'txtSize2
        '
        Me.txtSize2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtSize2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSize2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSize2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtSize2.Location = New System.Drawing.Point(416, 52)
        Me.txtSize2.MaxLength = 10
        Me.txtSize2.Name = "txtSize2"
        Me.txtSize2.Size = New System.Drawing.Size(96, 23)
        Me.txtSize2.TabIndex = 220
        Me.txtSize2.Text = "0"
        Me.txtSize2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDIR2
        '
        Me.txtDIR2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtDIR2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDIR2.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtDIR2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDIR2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtDIR2.Location = New System.Drawing.Point(12, 52)
        Me.txtDIR2.MaxLength = 49
        Me.txtDIR2.Name = "txtDIR2"
        Me.txtDIR2.Size = New System.Drawing.Size(184, 23)
        Me.txtDIR2.TabIndex = 215
        Me.txtDIR2.Text = "c:\"
        '
        'txtFileName2
        '
        Me.txtFileName2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtFileName2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFileName2.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtFileName2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileName2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtFileName2.Location = New System.Drawing.Point(196, 52)
        Me.txtFileName2.MaxLength = 26
        Me.txtFileName2.Name = "txtFileName2"
        Me.txtFileName2.Size = New System.Drawing.Size(152, 23)
        Me.txtFileName2.TabIndex = 218
        Me.txtFileName2.Text = ""
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(572, 28)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(16, 192)
        Me.Label25.TabIndex = 211
        Me.Label25.Text = "Compression"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAddinfo1
        '
        Me.btnAddinfo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnAddinfo1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddinfo1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnAddinfo1.Location = New System.Drawing.Point(624, 28)
        Me.btnAddinfo1.Name = "btnAddinfo1"
        Me.btnAddinfo1.Size = New System.Drawing.Size(64, 24)
        Me.btnAddinfo1.TabIndex = 219
        Me.btnAddinfo1.TabStop = False
        Me.btnAddinfo1.Text = "Add Data"
        '
        'btnCompressed1
        '
        Me.btnCompressed1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnCompressed1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCompressed1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnCompressed1.Location = New System.Drawing.Point(592, 28)
        Me.btnCompressed1.Name = "btnCompressed1"
        Me.btnCompressed1.Size = New System.Drawing.Size(32, 24)
        Me.btnCompressed1.TabIndex = 217
        Me.btnCompressed1.TabStop = False
        Me.btnCompressed1.Text = "0"
        '
        'btnEncrypted1
        '
        Me.btnEncrypted1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnEncrypted1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEncrypted1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnEncrypted1.Location = New System.Drawing.Point(536, 28)
        Me.btnEncrypted1.Name = "btnEncrypted1"
        Me.btnEncrypted1.Size = New System.Drawing.Size(32, 24)
        Me.btnEncrypted1.TabIndex = 216
        Me.btnEncrypted1.TabStop = False
        Me.btnEncrypted1.Text = "0"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(196, 4)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(152, 23)
        Me.Label20.TabIndex = 207
        Me.Label20.Text = "Name"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFileName1
        '
        Me.txtFileName1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtFileName1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFileName1.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtFileName1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileName1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtFileName1.Location = New System.Drawing.Point(196, 28)
        Me.txtFileName1.MaxLength = 26
        Me.txtFileName1.Name = "txtFileName1"
        Me.txtFileName1.Size = New System.Drawing.Size(152, 23)
        Me.txtFileName1.TabIndex = 213
        Me.txtFileName1.Text = ""
        '
        'txtSize1
        '
        Me.txtSize1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtSize1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSize1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSize1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtSize1.Location = New System.Drawing.Point(416, 28)
        Me.txtSize1.MaxLength = 10
        Me.txtSize1.Name = "txtSize1"
        Me.txtSize1.Size = New System.Drawing.Size(96, 23)
        Me.txtSize1.TabIndex = 214
        Me.txtSize1.Text = "0"
        Me.txtSize1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(348, 4)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(68, 23)
        Me.Label22.TabIndex = 208
        Me.Label22.Text = "Ext."
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(416, 4)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(96, 23)
        Me.Label23.TabIndex = 209
        Me.Label23.Text = "Size Kb"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDIR1
        '
        Me.txtDIR1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtDIR1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDIR1.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtDIR1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDIR1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtDIR1.Location = New System.Drawing.Point(12, 28)
        Me.txtDIR1.MaxLength = 49
        Me.txtDIR1.Name = "txtDIR1"
        Me.txtDIR1.Size = New System.Drawing.Size(184, 23)
        Me.txtDIR1.TabIndex = 212
        Me.txtDIR1.Text = "c:\"
        '
        'lblPool_Label
        '
        Me.lblPool_Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPool_Label.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPool_Label.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblPool_Label.Location = New System.Drawing.Point(12, 228)
        Me.lblPool_Label.Name = "lblPool_Label"
        Me.lblPool_Label.Size = New System.Drawing.Size(768, 24)
        Me.lblPool_Label.TabIndex = 277
        Me.lblPool_Label.Text = "Complete Filepath                                Size       E  C  D    Pool Type"
        Me.lblPool_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lstPool_Files
        '
        Me.lstPool_Files.BackColor = System.Drawing.Color.Silver
        Me.lstPool_Files.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstPool_Files.ContextMenu = Me.File_Menu
        Me.lstPool_Files.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstPool_Files.ForeColor = System.Drawing.Color.Black
        Me.lstPool_Files.ItemHeight = 17
        Me.lstPool_Files.Location = New System.Drawing.Point(12, 252)
        Me.lstPool_Files.Name = "lstPool_Files"
        Me.lstPool_Files.ScrollAlwaysVisible = True
        Me.lstPool_Files.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstPool_Files.Size = New System.Drawing.Size(768, 291)
        Me.lstPool_Files.TabIndex = 278
        '
        'File_Menu
        '
        Me.File_Menu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.btnDelete})
        '
        'btnDelete
        '
        Me.btnDelete.Index = 0
        Me.btnDelete.Text = "Delete Selected Files"
        '
        'File_Data_Panel
        '
        Me.File_Data_Panel.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtFile_Data})
        Me.File_Data_Panel.Location = New System.Drawing.Point(552, 8)
        Me.File_Data_Panel.Name = "File_Data_Panel"
        Me.File_Data_Panel.Size = New System.Drawing.Size(56, 16)
        Me.File_Data_Panel.TabIndex = 279
        Me.File_Data_Panel.TabStop = True
        Me.File_Data_Panel.Visible = False
        '
        'txtFile_Data
        '
        Me.txtFile_Data.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtFile_Data.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFile_Data.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFile_Data.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtFile_Data.MaxLength = 25000
        Me.txtFile_Data.Multiline = True
        Me.txtFile_Data.Name = "txtFile_Data"
        Me.txtFile_Data.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtFile_Data.Size = New System.Drawing.Size(56, 16)
        Me.txtFile_Data.TabIndex = 0
        Me.txtFile_Data.Text = ""
        Me.txtFile_Data.WordWrap = False
        '
        'btnRefresh_Pool
        '
        Me.btnRefresh_Pool.BackColor = System.Drawing.Color.Navy
        Me.btnRefresh_Pool.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh_Pool.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnRefresh_Pool.Location = New System.Drawing.Point(345, 228)
        Me.btnRefresh_Pool.Name = "btnRefresh_Pool"
        Me.btnRefresh_Pool.Size = New System.Drawing.Size(102, 24)
        Me.btnRefresh_Pool.TabIndex = 282
        Me.btnRefresh_Pool.Text = "Refresh"
        '
        'btnEdit_File
        '
        Me.btnEdit_File.BackColor = System.Drawing.Color.Navy
        Me.btnEdit_File.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit_File.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnEdit_File.Location = New System.Drawing.Point(248, 228)
        Me.btnEdit_File.Name = "btnEdit_File"
        Me.btnEdit_File.Size = New System.Drawing.Size(96, 24)
        Me.btnEdit_File.TabIndex = 284
        Me.btnEdit_File.Text = "Edit"
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.btnOptions, Me.btnFile_Data_Options, Me.btnRemaining_Characters})
        '
        'btnOptions
        '
        Me.btnOptions.Index = 0
        Me.btnOptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.btnNew_Entries, Me.btnSave_Entries, Me.btnClear_Entries, Me.MenuItem5, Me.btnEdit_Pool_File, Me.btnCancel_Edit, Me.btnRefreshPool, Me.MenuItem1, Me.btnImport_External})
        Me.btnOptions.Text = "File Options"
        '
        'btnNew_Entries
        '
        Me.btnNew_Entries.Index = 0
        Me.btnNew_Entries.Text = "New Entries"
        '
        'btnSave_Entries
        '
        Me.btnSave_Entries.Index = 1
        Me.btnSave_Entries.Text = "Save Entries"
        '
        'btnClear_Entries
        '
        Me.btnClear_Entries.Index = 2
        Me.btnClear_Entries.Text = "Clear Entries"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 3
        Me.MenuItem5.Text = "-"
        '
        'btnEdit_Pool_File
        '
        Me.btnEdit_Pool_File.Index = 4
        Me.btnEdit_Pool_File.Text = "Edit Selected File"
        '
        'btnCancel_Edit
        '
        Me.btnCancel_Edit.Index = 5
        Me.btnCancel_Edit.Text = "Cancel Edit"
        '
        'btnRefreshPool
        '
        Me.btnRefreshPool.Index = 6
        Me.btnRefreshPool.Text = "Refresh Pool"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 7
        Me.MenuItem1.Text = "-"
        '
        'btnImport_External
        '
        Me.btnImport_External.Index = 8
        Me.btnImport_External.Text = "Import External Files"
        '
        'btnFile_Data_Options
        '
        Me.btnFile_Data_Options.Index = 1
        Me.btnFile_Data_Options.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.btnSave_File_Data, Me.btnCancel_Add_File_Data, Me.MenuItem3, Me.btnWordwrap, Me.btnSort_Filedata, Me.btnSort_and_Remove, Me.btnFormat_Data})
        Me.btnFile_Data_Options.Text = "File Data Options"
        Me.btnFile_Data_Options.Visible = False
        '
        'btnSave_File_Data
        '
        Me.btnSave_File_Data.Index = 0
        Me.btnSave_File_Data.Text = "Save File Data"
        '
        'btnCancel_Add_File_Data
        '
        Me.btnCancel_Add_File_Data.Index = 1
        Me.btnCancel_Add_File_Data.Text = "Cancel Add File Data"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "-"
        '
        'btnWordwrap
        '
        Me.btnWordwrap.Index = 3
        Me.btnWordwrap.Text = "Wordwrap Enabled"
        '
        'btnSort_Filedata
        '
        Me.btnSort_Filedata.Index = 4
        Me.btnSort_Filedata.Text = "Sort File Data Records"
        '
        'btnFormat_Data
        '
        Me.btnFormat_Data.Index = 6
        Me.btnFormat_Data.Text = "Format Data Fields"
        '
        'btnRemaining_Characters
        '
        Me.btnRemaining_Characters.Index = 2
        Me.btnRemaining_Characters.Text = "Remaining Characters"
        Me.btnRemaining_Characters.Visible = False
        '
        'btnFilter
        '
        Me.btnFilter.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.btnFilter.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFilter.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnFilter.Items.AddRange(New Object() {"All", "Destroy", "Modify", "Replacee", "Replacer", "Steal"})
        Me.btnFilter.Location = New System.Drawing.Point(662, 228)
        Me.btnFilter.MaxLength = 4
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(120, 124)
        Me.btnFilter.Sorted = True
        Me.btnFilter.TabIndex = 285
        Me.btnFilter.Visible = False
        '
        'OpenFiles
        '
        Me.OpenFiles.Multiselect = True
        '
        'pnlReplace
        '
        Me.pnlReplace.BackColor = System.Drawing.Color.Silver
        Me.pnlReplace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlReplace.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label4, Me.btnReplace, Me.Label3, Me.Label2, Me.txtWith, Me.txtReplace})
        Me.pnlReplace.Location = New System.Drawing.Point(212, 213)
        Me.pnlReplace.Name = "pnlReplace"
        Me.pnlReplace.Size = New System.Drawing.Size(368, 146)
        Me.pnlReplace.TabIndex = 286
        Me.pnlReplace.Visible = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(39, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(288, 24)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Search is Case SeNSitiVe"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnReplace
        '
        Me.btnReplace.BackColor = System.Drawing.Color.Navy
        Me.btnReplace.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReplace.ForeColor = System.Drawing.Color.White
        Me.btnReplace.Location = New System.Drawing.Point(99, 104)
        Me.btnReplace.Name = "btnReplace"
        Me.btnReplace.Size = New System.Drawing.Size(168, 24)
        Me.btnReplace.TabIndex = 4
        Me.btnReplace.Text = "Go"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(40, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 24)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "With"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(40, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 24)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Replace"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWith
        '
        Me.txtWith.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWith.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWith.ForeColor = System.Drawing.Color.White
        Me.txtWith.Location = New System.Drawing.Point(112, 48)
        Me.txtWith.Name = "txtWith"
        Me.txtWith.Size = New System.Drawing.Size(232, 22)
        Me.txtWith.TabIndex = 1
        Me.txtWith.Text = ""
        '
        'txtReplace
        '
        Me.txtReplace.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtReplace.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReplace.ForeColor = System.Drawing.Color.White
        Me.txtReplace.Location = New System.Drawing.Point(112, 16)
        Me.txtReplace.Name = "txtReplace"
        Me.txtReplace.Size = New System.Drawing.Size(232, 22)
        Me.txtReplace.TabIndex = 0
        Me.txtReplace.Text = ""
        '
        'btnOS_Programs
        '
        Me.btnOS_Programs.BackColor = System.Drawing.Color.Navy
        Me.btnOS_Programs.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOS_Programs.ForeColor = System.Drawing.Color.White
        Me.btnOS_Programs.Location = New System.Drawing.Point(12, 52)
        Me.btnOS_Programs.Name = "btnOS_Programs"
        Me.btnOS_Programs.Size = New System.Drawing.Size(284, 24)
        Me.btnOS_Programs.TabIndex = 6
        Me.btnOS_Programs.Text = "OS Relative Programs Directory"
        Me.btnOS_Programs.Visible = False
        '
        'btnOS_Systems
        '
        Me.btnOS_Systems.BackColor = System.Drawing.Color.Navy
        Me.btnOS_Systems.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOS_Systems.ForeColor = System.Drawing.Color.White
        Me.btnOS_Systems.Location = New System.Drawing.Point(12, 76)
        Me.btnOS_Systems.Name = "btnOS_Systems"
        Me.btnOS_Systems.Size = New System.Drawing.Size(284, 24)
        Me.btnOS_Systems.TabIndex = 287
        Me.btnOS_Systems.Text = "OS Relative Systems Directory"
        Me.btnOS_Systems.Visible = False
        '
        'btnOS_Documents
        '
        Me.btnOS_Documents.BackColor = System.Drawing.Color.Navy
        Me.btnOS_Documents.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOS_Documents.ForeColor = System.Drawing.Color.White
        Me.btnOS_Documents.Location = New System.Drawing.Point(12, 100)
        Me.btnOS_Documents.Name = "btnOS_Documents"
        Me.btnOS_Documents.Size = New System.Drawing.Size(284, 24)
        Me.btnOS_Documents.TabIndex = 288
        Me.btnOS_Documents.Text = "OS Relative Documents Directory"
        Me.btnOS_Documents.Visible = False
        '
        'btnOS_Default
        '
        Me.btnOS_Default.BackColor = System.Drawing.Color.Navy
        Me.btnOS_Default.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOS_Default.ForeColor = System.Drawing.Color.White
        Me.btnOS_Default.Location = New System.Drawing.Point(12, 28)
        Me.btnOS_Default.Name = "btnOS_Default"
        Me.btnOS_Default.Size = New System.Drawing.Size(284, 24)
        Me.btnOS_Default.TabIndex = 289
        Me.btnOS_Default.Text = "Default Directory (C:\)"
        Me.btnOS_Default.Visible = False
        '
        'btnSort_and_Remove
        '
        Me.btnSort_and_Remove.Index = 5
        Me.btnSort_and_Remove.Text = "Sort && Remove Duplicates"
        '
        'mcfiles
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(792, 573)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnOS_Default, Me.btnOS_Documents, Me.btnOS_Systems, Me.btnOS_Programs, Me.File_Data_Panel, Me.btnEdit_File, Me.btnRefresh_Pool, Me.lblPool_Label, Me.btnFilter, Me.lstPool_Files, Me.txtDIR8, Me.txtDIR7, Me.txtDIR6, Me.txtDIR5, Me.txtDIR4, Me.txtDIR3, Me.txtDIR2, Me.txtDIR1, Me.lstPool8, Me.lstPool7, Me.lstPool6, Me.lstPool5, Me.lstPool4, Me.lstPool3, Me.lstPool2, Me.Label1, Me.lstPool1, Me.txtType8, Me.txtType7, Me.txtType6, Me.txtType5, Me.txtType4, Me.txtType3, Me.txtType2, Me.txtType1, Me.lblDIR, Me.Label24, Me.btnAddinfo8, Me.btnCompressed8, Me.btnEncrypted8, Me.txtSize8, Me.txtFileName8, Me.btnAddinfo7, Me.btnCompressed7, Me.btnEncrypted7, Me.txtSize7, Me.txtFileName7, Me.btnAddinfo6, Me.btnCompressed6, Me.btnEncrypted6, Me.txtSize6, Me.txtFileName6, Me.btnEncrypted5, Me.btnAddinfo5, Me.txtSize5, Me.btnEncrypted4, Me.txtSize4, Me.btnEncrypted3, Me.btnCompressed5, Me.btnCompressed4, Me.txtSize3, Me.btnAddinfo4, Me.txtFileName5, Me.txtFileName4, Me.btnCompressed3, Me.btnAddinfo3, Me.txtFileName3, Me.btnAddinfo2, Me.btnCompressed2, Me.btnEncrypted2, Me.txtSize2, Me.txtFileName2, Me.Label25, Me.btnAddinfo1, Me.btnCompressed1, Me.btnEncrypted1, Me.Label20, Me.txtFileName1, Me.txtSize1, Me.Label22, Me.Label23, Me.pnlReplace})
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.MaximumSize = New System.Drawing.Size(800, 600)
        Me.Menu = Me.MainMenu
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "mcfiles"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create Custom Mission Critical Files for this Company"
        Me.File_Data_Panel.ResumeLayout(False)
        Me.pnlReplace.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
