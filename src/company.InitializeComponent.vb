Partial Public Class company
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblAffiliations_Caption = New System.Windows.Forms.Label
        Me.lstCompanies = New System.Windows.Forms.ComboBox
        Me.aff40 = New System.Windows.Forms.HScrollBar
        Me.lblcomp40 = New System.Windows.Forms.Label
        Me.aff39 = New System.Windows.Forms.HScrollBar
        Me.lblcomp39 = New System.Windows.Forms.Label
        Me.aff38 = New System.Windows.Forms.HScrollBar
        Me.lblcomp38 = New System.Windows.Forms.Label
        Me.aff37 = New System.Windows.Forms.HScrollBar
        Me.lblcomp37 = New System.Windows.Forms.Label
        Me.aff36 = New System.Windows.Forms.HScrollBar
        Me.lblcomp36 = New System.Windows.Forms.Label
        Me.aff35 = New System.Windows.Forms.HScrollBar
        Me.lblcomp35 = New System.Windows.Forms.Label
        Me.aff34 = New System.Windows.Forms.HScrollBar
        Me.lblcomp34 = New System.Windows.Forms.Label
        Me.aff33 = New System.Windows.Forms.HScrollBar
        Me.lblcomp33 = New System.Windows.Forms.Label
        Me.aff32 = New System.Windows.Forms.HScrollBar
        Me.lblcomp32 = New System.Windows.Forms.Label
        Me.aff31 = New System.Windows.Forms.HScrollBar
        Me.lblcomp31 = New System.Windows.Forms.Label
        Me.aff30 = New System.Windows.Forms.HScrollBar
        Me.lblcomp30 = New System.Windows.Forms.Label
        Me.aff29 = New System.Windows.Forms.HScrollBar
        Me.lblcomp29 = New System.Windows.Forms.Label
        Me.aff28 = New System.Windows.Forms.HScrollBar
        Me.lblcomp28 = New System.Windows.Forms.Label
        Me.aff27 = New System.Windows.Forms.HScrollBar
        Me.lblcomp27 = New System.Windows.Forms.Label
        Me.aff26 = New System.Windows.Forms.HScrollBar
        Me.lblcomp26 = New System.Windows.Forms.Label
        Me.aff25 = New System.Windows.Forms.HScrollBar
        Me.lblcomp25 = New System.Windows.Forms.Label
        Me.aff24 = New System.Windows.Forms.HScrollBar
        Me.lblcomp24 = New System.Windows.Forms.Label
        Me.aff23 = New System.Windows.Forms.HScrollBar
        Me.lblcomp23 = New System.Windows.Forms.Label
        Me.aff22 = New System.Windows.Forms.HScrollBar
        Me.lblcomp22 = New System.Windows.Forms.Label
        Me.aff21 = New System.Windows.Forms.HScrollBar
        Me.lblcomp21 = New System.Windows.Forms.Label
        Me.aff20 = New System.Windows.Forms.HScrollBar
        Me.lblcomp20 = New System.Windows.Forms.Label
        Me.aff19 = New System.Windows.Forms.HScrollBar
        Me.lblcomp19 = New System.Windows.Forms.Label
        Me.aff18 = New System.Windows.Forms.HScrollBar
        Me.lblcomp18 = New System.Windows.Forms.Label
        Me.aff17 = New System.Windows.Forms.HScrollBar
        Me.lblcomp17 = New System.Windows.Forms.Label
        Me.aff16 = New System.Windows.Forms.HScrollBar
        Me.lblcomp16 = New System.Windows.Forms.Label
        Me.aff15 = New System.Windows.Forms.HScrollBar
        Me.lblcomp15 = New System.Windows.Forms.Label
        Me.aff14 = New System.Windows.Forms.HScrollBar
        Me.lblcomp14 = New System.Windows.Forms.Label
        Me.aff13 = New System.Windows.Forms.HScrollBar
        Me.lblcomp13 = New System.Windows.Forms.Label
        Me.aff12 = New System.Windows.Forms.HScrollBar
        Me.lblcomp12 = New System.Windows.Forms.Label
        Me.aff11 = New System.Windows.Forms.HScrollBar
        Me.lblcomp11 = New System.Windows.Forms.Label
        Me.aff10 = New System.Windows.Forms.HScrollBar
        Me.lblcomp10 = New System.Windows.Forms.Label
        Me.aff9 = New System.Windows.Forms.HScrollBar
        Me.lblcomp9 = New System.Windows.Forms.Label
        Me.aff8 = New System.Windows.Forms.HScrollBar
        Me.lblcomp8 = New System.Windows.Forms.Label
        Me.aff7 = New System.Windows.Forms.HScrollBar
        Me.lblcomp7 = New System.Windows.Forms.Label
        Me.aff6 = New System.Windows.Forms.HScrollBar
        Me.lblcomp6 = New System.Windows.Forms.Label
        Me.aff5 = New System.Windows.Forms.HScrollBar
        Me.lblcomp5 = New System.Windows.Forms.Label
        Me.aff4 = New System.Windows.Forms.HScrollBar
        Me.lblcomp4 = New System.Windows.Forms.Label
        Me.aff3 = New System.Windows.Forms.HScrollBar
        Me.lblcomp3 = New System.Windows.Forms.Label
        Me.aff2 = New System.Windows.Forms.HScrollBar
        Me.lblcomp2 = New System.Windows.Forms.Label
        Me.aff1 = New System.Windows.Forms.HScrollBar
        Me.lblcomp1 = New System.Windows.Forms.Label
        Me.lblCompany_Assets = New System.Windows.Forms.Label
        Me.Company_Assets = New System.Windows.Forms.HScrollBar
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.txtCompanyName = New System.Windows.Forms.TextBox
        Me.lblServer1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblServer2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblServer3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblServer4 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblServer_IP4 = New System.Windows.Forms.Label
        Me.lblServer_IP3 = New System.Windows.Forms.Label
        Me.lblServer_IP2 = New System.Windows.Forms.Label
        Me.lblServer_IP1 = New System.Windows.Forms.Label
        Me.MainMenu = New System.Windows.Forms.MainMenu
        Me.btnOptions = New System.Windows.Forms.MenuItem
        Me.btnNew = New System.Windows.Forms.MenuItem
        Me.btnSave = New System.Windows.Forms.MenuItem
        Me.btnEdit = New System.Windows.Forms.MenuItem
        Me.btnDelete = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.btnMCFiles = New System.Windows.Forms.MenuItem
        Me.btnStats = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.btnAdd_Server = New System.Windows.Forms.MenuItem
        Me.btnEdit_Servers = New System.Windows.Forms.MenuItem
        Me.btnEdit_Server1 = New System.Windows.Forms.MenuItem
        Me.btnEdit_Server2 = New System.Windows.Forms.MenuItem
        Me.btnEdit_Server3 = New System.Windows.Forms.MenuItem
        Me.btnEdit_Server4 = New System.Windows.Forms.MenuItem
        Me.btnRemove_Servers = New System.Windows.Forms.MenuItem
        Me.btnRemove_Server1 = New System.Windows.Forms.MenuItem
        Me.btnRemove_Server2 = New System.Windows.Forms.MenuItem
        Me.btnRemove_Server3 = New System.Windows.Forms.MenuItem
        Me.btnRemove_Server4 = New System.Windows.Forms.MenuItem
        Me.picAgent = New System.Windows.Forms.PictureBox
        Me.btnSelect_Agent3 = New System.Windows.Forms.Button
        Me.lstSectors = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnSelect_Agent2 = New System.Windows.Forms.Button
        Me.btnSelect_Agent1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblAffiliations_Caption
        '
        Me.lblAffiliations_Caption.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblAffiliations_Caption.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAffiliations_Caption.ForeColor = System.Drawing.Color.White
        Me.lblAffiliations_Caption.Location = New System.Drawing.Point(16, 208)
        Me.lblAffiliations_Caption.Name = "lblAffiliations_Caption"
        Me.lblAffiliations_Caption.Size = New System.Drawing.Size(480, 23)
        Me.lblAffiliations_Caption.TabIndex = 21
        Me.lblAffiliations_Caption.Text = "Company Affiliations For"
        Me.lblAffiliations_Caption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lstCompanies
        '
        Me.lstCompanies.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lstCompanies.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstCompanies.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCompanies.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lstCompanies.Location = New System.Drawing.Point(192, 8)
        Me.lstCompanies.MaxDropDownItems = 20
        Me.lstCompanies.Name = "lstCompanies"
        Me.lstCompanies.Size = New System.Drawing.Size(410, 24)
        Me.lstCompanies.TabIndex = 0
        '
        'aff40
        '
        Me.aff40.LargeChange = 1
        Me.aff40.Location = New System.Drawing.Point(596, 536)
        Me.aff40.Maximum = 99
        Me.aff40.Minimum = 1
        Me.aff40.Name = "aff40"
        Me.aff40.Size = New System.Drawing.Size(176, 16)
        Me.aff40.TabIndex = 200
        Me.aff40.TabStop = True
        Me.aff40.Value = 50
        '
        'lblcomp40
        '
        Me.lblcomp40.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp40.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp40.ForeColor = System.Drawing.Color.White
        Me.lblcomp40.Location = New System.Drawing.Point(596, 520)
        Me.lblcomp40.Name = "lblcomp40"
        Me.lblcomp40.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp40.TabIndex = 199
        Me.lblcomp40.Text = "Company"
        Me.lblcomp40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff39
        '
        Me.aff39.LargeChange = 1
        Me.aff39.Location = New System.Drawing.Point(596, 504)
        Me.aff39.Maximum = 99
        Me.aff39.Minimum = 1
        Me.aff39.Name = "aff39"
        Me.aff39.Size = New System.Drawing.Size(176, 16)
        Me.aff39.TabIndex = 198
        Me.aff39.TabStop = True
        Me.aff39.Value = 50
        '
        'lblcomp39
        '
        Me.lblcomp39.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp39.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp39.ForeColor = System.Drawing.Color.White
        Me.lblcomp39.Location = New System.Drawing.Point(596, 488)
        Me.lblcomp39.Name = "lblcomp39"
        Me.lblcomp39.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp39.TabIndex = 197
        Me.lblcomp39.Text = "Company"
        Me.lblcomp39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff38
        '
        Me.aff38.LargeChange = 1
        Me.aff38.Location = New System.Drawing.Point(596, 472)
        Me.aff38.Maximum = 99
        Me.aff38.Minimum = 1
        Me.aff38.Name = "aff38"
        Me.aff38.Size = New System.Drawing.Size(176, 16)
        Me.aff38.TabIndex = 196
        Me.aff38.TabStop = True
        Me.aff38.Value = 50
        '
        'lblcomp38
        '
        Me.lblcomp38.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp38.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp38.ForeColor = System.Drawing.Color.White
        Me.lblcomp38.Location = New System.Drawing.Point(596, 456)
        Me.lblcomp38.Name = "lblcomp38"
        Me.lblcomp38.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp38.TabIndex = 195
        Me.lblcomp38.Text = "Company"
        Me.lblcomp38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff37
        '
        Me.aff37.LargeChange = 1
        Me.aff37.Location = New System.Drawing.Point(596, 440)
        Me.aff37.Maximum = 99
        Me.aff37.Minimum = 1
        Me.aff37.Name = "aff37"
        Me.aff37.Size = New System.Drawing.Size(176, 16)
        Me.aff37.TabIndex = 194
        Me.aff37.TabStop = True
        Me.aff37.Value = 50
        '
        'lblcomp37
        '
        Me.lblcomp37.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp37.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp37.ForeColor = System.Drawing.Color.White
        Me.lblcomp37.Location = New System.Drawing.Point(596, 424)
        Me.lblcomp37.Name = "lblcomp37"
        Me.lblcomp37.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp37.TabIndex = 193
        Me.lblcomp37.Text = "Company"
        Me.lblcomp37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff36
        '
        Me.aff36.LargeChange = 1
        Me.aff36.Location = New System.Drawing.Point(596, 408)
        Me.aff36.Maximum = 99
        Me.aff36.Minimum = 1
        Me.aff36.Name = "aff36"
        Me.aff36.Size = New System.Drawing.Size(176, 16)
        Me.aff36.TabIndex = 192
        Me.aff36.TabStop = True
        Me.aff36.Value = 50
        '
        'lblcomp36
        '
        Me.lblcomp36.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp36.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp36.ForeColor = System.Drawing.Color.White
        Me.lblcomp36.Location = New System.Drawing.Point(596, 392)
        Me.lblcomp36.Name = "lblcomp36"
        Me.lblcomp36.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp36.TabIndex = 191
        Me.lblcomp36.Text = "Company"
        Me.lblcomp36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff35
        '
        Me.aff35.LargeChange = 1
        Me.aff35.Location = New System.Drawing.Point(596, 376)
        Me.aff35.Maximum = 99
        Me.aff35.Minimum = 1
        Me.aff35.Name = "aff35"
        Me.aff35.Size = New System.Drawing.Size(176, 16)
        Me.aff35.TabIndex = 190
        Me.aff35.TabStop = True
        Me.aff35.Value = 50
        '
        'lblcomp35
        '
        Me.lblcomp35.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp35.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp35.ForeColor = System.Drawing.Color.White
        Me.lblcomp35.Location = New System.Drawing.Point(596, 360)
        Me.lblcomp35.Name = "lblcomp35"
        Me.lblcomp35.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp35.TabIndex = 189
        Me.lblcomp35.Text = "Company"
        Me.lblcomp35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff34
        '
        Me.aff34.LargeChange = 1
        Me.aff34.Location = New System.Drawing.Point(596, 344)
        Me.aff34.Maximum = 99
        Me.aff34.Minimum = 1
        Me.aff34.Name = "aff34"
        Me.aff34.Size = New System.Drawing.Size(176, 16)
        Me.aff34.TabIndex = 188
        Me.aff34.TabStop = True
        Me.aff34.Value = 50
        '
        'lblcomp34
        '
        Me.lblcomp34.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp34.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp34.ForeColor = System.Drawing.Color.White
        Me.lblcomp34.Location = New System.Drawing.Point(596, 328)
        Me.lblcomp34.Name = "lblcomp34"
        Me.lblcomp34.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp34.TabIndex = 187
        Me.lblcomp34.Text = "Company"
        Me.lblcomp34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff33
        '
        Me.aff33.LargeChange = 1
        Me.aff33.Location = New System.Drawing.Point(596, 312)
        Me.aff33.Maximum = 99
        Me.aff33.Minimum = 1
        Me.aff33.Name = "aff33"
        Me.aff33.Size = New System.Drawing.Size(176, 16)
        Me.aff33.TabIndex = 186
        Me.aff33.TabStop = True
        Me.aff33.Value = 50
        '
        'lblcomp33
        '
        Me.lblcomp33.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp33.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp33.ForeColor = System.Drawing.Color.White
        Me.lblcomp33.Location = New System.Drawing.Point(596, 296)
        Me.lblcomp33.Name = "lblcomp33"
        Me.lblcomp33.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp33.TabIndex = 185
        Me.lblcomp33.Text = "Company"
        Me.lblcomp33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff32
        '
        Me.aff32.LargeChange = 1
        Me.aff32.Location = New System.Drawing.Point(596, 280)
        Me.aff32.Maximum = 99
        Me.aff32.Minimum = 1
        Me.aff32.Name = "aff32"
        Me.aff32.Size = New System.Drawing.Size(176, 16)
        Me.aff32.TabIndex = 184
        Me.aff32.TabStop = True
        Me.aff32.Value = 50
        '
        'lblcomp32
        '
        Me.lblcomp32.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp32.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp32.ForeColor = System.Drawing.Color.White
        Me.lblcomp32.Location = New System.Drawing.Point(596, 264)
        Me.lblcomp32.Name = "lblcomp32"
        Me.lblcomp32.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp32.TabIndex = 183
        Me.lblcomp32.Text = "Company"
        Me.lblcomp32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff31
        '
        Me.aff31.LargeChange = 1
        Me.aff31.Location = New System.Drawing.Point(596, 248)
        Me.aff31.Maximum = 99
        Me.aff31.Minimum = 1
        Me.aff31.Name = "aff31"
        Me.aff31.Size = New System.Drawing.Size(176, 16)
        Me.aff31.TabIndex = 182
        Me.aff31.TabStop = True
        Me.aff31.Value = 50
        '
        'lblcomp31
        '
        Me.lblcomp31.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp31.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp31.ForeColor = System.Drawing.Color.White
        Me.lblcomp31.Location = New System.Drawing.Point(596, 232)
        Me.lblcomp31.Name = "lblcomp31"
        Me.lblcomp31.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp31.TabIndex = 181
        Me.lblcomp31.Text = "Company"
        Me.lblcomp31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff30
        '
        Me.aff30.LargeChange = 1
        Me.aff30.Location = New System.Drawing.Point(404, 536)
        Me.aff30.Maximum = 99
        Me.aff30.Minimum = 1
        Me.aff30.Name = "aff30"
        Me.aff30.Size = New System.Drawing.Size(176, 16)
        Me.aff30.TabIndex = 180
        Me.aff30.TabStop = True
        Me.aff30.Value = 50
        '
        'lblcomp30
        '
        Me.lblcomp30.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp30.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp30.ForeColor = System.Drawing.Color.White
        Me.lblcomp30.Location = New System.Drawing.Point(404, 520)
        Me.lblcomp30.Name = "lblcomp30"
        Me.lblcomp30.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp30.TabIndex = 179
        Me.lblcomp30.Text = "Company"
        Me.lblcomp30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff29
        '
        Me.aff29.LargeChange = 1
        Me.aff29.Location = New System.Drawing.Point(404, 504)
        Me.aff29.Maximum = 99
        Me.aff29.Minimum = 1
        Me.aff29.Name = "aff29"
        Me.aff29.Size = New System.Drawing.Size(176, 16)
        Me.aff29.TabIndex = 178
        Me.aff29.TabStop = True
        Me.aff29.Value = 50
        '
        'lblcomp29
        '
        Me.lblcomp29.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp29.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp29.ForeColor = System.Drawing.Color.White
        Me.lblcomp29.Location = New System.Drawing.Point(404, 488)
        Me.lblcomp29.Name = "lblcomp29"
        Me.lblcomp29.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp29.TabIndex = 177
        Me.lblcomp29.Text = "Company"
        Me.lblcomp29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff28
        '
        Me.aff28.LargeChange = 1
        Me.aff28.Location = New System.Drawing.Point(404, 472)
        Me.aff28.Maximum = 99
        Me.aff28.Minimum = 1
        Me.aff28.Name = "aff28"
        Me.aff28.Size = New System.Drawing.Size(176, 16)
        Me.aff28.TabIndex = 176
        Me.aff28.TabStop = True
        Me.aff28.Value = 50
        '
        'lblcomp28
        '
        Me.lblcomp28.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp28.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp28.ForeColor = System.Drawing.Color.White
        Me.lblcomp28.Location = New System.Drawing.Point(404, 456)
        Me.lblcomp28.Name = "lblcomp28"
        Me.lblcomp28.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp28.TabIndex = 175
        Me.lblcomp28.Text = "Company"
        Me.lblcomp28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff27
        '
        Me.aff27.LargeChange = 1
        Me.aff27.Location = New System.Drawing.Point(404, 440)
        Me.aff27.Maximum = 99
        Me.aff27.Minimum = 1
        Me.aff27.Name = "aff27"
        Me.aff27.Size = New System.Drawing.Size(176, 16)
        Me.aff27.TabIndex = 174
        Me.aff27.TabStop = True
        Me.aff27.Value = 50
        '
        'lblcomp27
        '
        Me.lblcomp27.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp27.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp27.ForeColor = System.Drawing.Color.White
        Me.lblcomp27.Location = New System.Drawing.Point(404, 424)
        Me.lblcomp27.Name = "lblcomp27"
        Me.lblcomp27.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp27.TabIndex = 173
        Me.lblcomp27.Text = "Company"
        Me.lblcomp27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff26
        '
        Me.aff26.LargeChange = 1
        Me.aff26.Location = New System.Drawing.Point(404, 408)
        Me.aff26.Maximum = 99
        Me.aff26.Minimum = 1
        Me.aff26.Name = "aff26"
        Me.aff26.Size = New System.Drawing.Size(176, 16)
        Me.aff26.TabIndex = 172
        Me.aff26.TabStop = True
        Me.aff26.Value = 50
        '
        'lblcomp26
        '
        Me.lblcomp26.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp26.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp26.ForeColor = System.Drawing.Color.White
        Me.lblcomp26.Location = New System.Drawing.Point(404, 392)
        Me.lblcomp26.Name = "lblcomp26"
        Me.lblcomp26.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp26.TabIndex = 171
        Me.lblcomp26.Text = "Company"
        Me.lblcomp26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff25
        '
        Me.aff25.LargeChange = 1
        Me.aff25.Location = New System.Drawing.Point(404, 376)
        Me.aff25.Maximum = 99
        Me.aff25.Minimum = 1
        Me.aff25.Name = "aff25"
        Me.aff25.Size = New System.Drawing.Size(176, 16)
        Me.aff25.TabIndex = 170
        Me.aff25.TabStop = True
        Me.aff25.Value = 50
        '
        'lblcomp25
        '
        Me.lblcomp25.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp25.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp25.ForeColor = System.Drawing.Color.White
        Me.lblcomp25.Location = New System.Drawing.Point(404, 360)
        Me.lblcomp25.Name = "lblcomp25"
        Me.lblcomp25.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp25.TabIndex = 169
        Me.lblcomp25.Text = "Company"
        Me.lblcomp25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff24
        '
        Me.aff24.LargeChange = 1
        Me.aff24.Location = New System.Drawing.Point(404, 344)
        Me.aff24.Maximum = 99
        Me.aff24.Minimum = 1
        Me.aff24.Name = "aff24"
        Me.aff24.Size = New System.Drawing.Size(176, 16)
        Me.aff24.TabIndex = 168
        Me.aff24.TabStop = True
        Me.aff24.Value = 50
        '
        'lblcomp24
        '
        Me.lblcomp24.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp24.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp24.ForeColor = System.Drawing.Color.White
        Me.lblcomp24.Location = New System.Drawing.Point(404, 328)
        Me.lblcomp24.Name = "lblcomp24"
        Me.lblcomp24.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp24.TabIndex = 167
        Me.lblcomp24.Text = "Company"
        Me.lblcomp24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff23
        '
        Me.aff23.LargeChange = 1
        Me.aff23.Location = New System.Drawing.Point(404, 312)
        Me.aff23.Maximum = 99
        Me.aff23.Minimum = 1
        Me.aff23.Name = "aff23"
        Me.aff23.Size = New System.Drawing.Size(176, 16)
        Me.aff23.TabIndex = 166
        Me.aff23.TabStop = True
        Me.aff23.Value = 50
        '
        'lblcomp23
        '
        Me.lblcomp23.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp23.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp23.ForeColor = System.Drawing.Color.White
        Me.lblcomp23.Location = New System.Drawing.Point(404, 296)
        Me.lblcomp23.Name = "lblcomp23"
        Me.lblcomp23.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp23.TabIndex = 165
        Me.lblcomp23.Text = "Company"
        Me.lblcomp23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff22
        '
        Me.aff22.LargeChange = 1
        Me.aff22.Location = New System.Drawing.Point(404, 280)
        Me.aff22.Maximum = 99
        Me.aff22.Minimum = 1
        Me.aff22.Name = "aff22"
        Me.aff22.Size = New System.Drawing.Size(176, 16)
        Me.aff22.TabIndex = 164
        Me.aff22.TabStop = True
        Me.aff22.Value = 50
        '
        'lblcomp22
        '
        Me.lblcomp22.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp22.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp22.ForeColor = System.Drawing.Color.White
        Me.lblcomp22.Location = New System.Drawing.Point(404, 264)
        Me.lblcomp22.Name = "lblcomp22"
        Me.lblcomp22.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp22.TabIndex = 163
        Me.lblcomp22.Text = "Company"
        Me.lblcomp22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff21
        '
        Me.aff21.LargeChange = 1
        Me.aff21.Location = New System.Drawing.Point(404, 248)
        Me.aff21.Maximum = 99
        Me.aff21.Minimum = 1
        Me.aff21.Name = "aff21"
        Me.aff21.Size = New System.Drawing.Size(176, 16)
        Me.aff21.TabIndex = 162
        Me.aff21.TabStop = True
        Me.aff21.Value = 50
        '
        'lblcomp21
        '
        Me.lblcomp21.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp21.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp21.ForeColor = System.Drawing.Color.White
        Me.lblcomp21.Location = New System.Drawing.Point(404, 232)
        Me.lblcomp21.Name = "lblcomp21"
        Me.lblcomp21.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp21.TabIndex = 161
        Me.lblcomp21.Text = "Company"
        Me.lblcomp21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff20
        '
        Me.aff20.LargeChange = 1
        Me.aff20.Location = New System.Drawing.Point(212, 536)
        Me.aff20.Maximum = 99
        Me.aff20.Minimum = 1
        Me.aff20.Name = "aff20"
        Me.aff20.Size = New System.Drawing.Size(176, 16)
        Me.aff20.TabIndex = 160
        Me.aff20.TabStop = True
        Me.aff20.Value = 50
        '
        'lblcomp20
        '
        Me.lblcomp20.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp20.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp20.ForeColor = System.Drawing.Color.White
        Me.lblcomp20.Location = New System.Drawing.Point(212, 520)
        Me.lblcomp20.Name = "lblcomp20"
        Me.lblcomp20.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp20.TabIndex = 159
        Me.lblcomp20.Text = "Company"
        Me.lblcomp20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff19
        '
        Me.aff19.LargeChange = 1
        Me.aff19.Location = New System.Drawing.Point(212, 504)
        Me.aff19.Maximum = 99
        Me.aff19.Minimum = 1
        Me.aff19.Name = "aff19"
        Me.aff19.Size = New System.Drawing.Size(176, 16)
        Me.aff19.TabIndex = 158
        Me.aff19.TabStop = True
        Me.aff19.Value = 50
        '
        'lblcomp19
        '
        Me.lblcomp19.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp19.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp19.ForeColor = System.Drawing.Color.White
        Me.lblcomp19.Location = New System.Drawing.Point(212, 488)
        Me.lblcomp19.Name = "lblcomp19"
        Me.lblcomp19.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp19.TabIndex = 157
        Me.lblcomp19.Text = "Company"
        Me.lblcomp19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff18
        '
        Me.aff18.LargeChange = 1
        Me.aff18.Location = New System.Drawing.Point(212, 472)
        Me.aff18.Maximum = 99
        Me.aff18.Minimum = 1
        Me.aff18.Name = "aff18"
        Me.aff18.Size = New System.Drawing.Size(176, 16)
        Me.aff18.TabIndex = 156
        Me.aff18.TabStop = True
        Me.aff18.Value = 50
        '
        'lblcomp18
        '
        Me.lblcomp18.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp18.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp18.ForeColor = System.Drawing.Color.White
        Me.lblcomp18.Location = New System.Drawing.Point(212, 456)
        Me.lblcomp18.Name = "lblcomp18"
        Me.lblcomp18.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp18.TabIndex = 155
        Me.lblcomp18.Text = "Company"
        Me.lblcomp18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff17
        '
        Me.aff17.LargeChange = 1
        Me.aff17.Location = New System.Drawing.Point(212, 440)
        Me.aff17.Maximum = 99
        Me.aff17.Minimum = 1
        Me.aff17.Name = "aff17"
        Me.aff17.Size = New System.Drawing.Size(176, 16)
        Me.aff17.TabIndex = 154
        Me.aff17.TabStop = True
        Me.aff17.Value = 50
        '
        'lblcomp17
        '
        Me.lblcomp17.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp17.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp17.ForeColor = System.Drawing.Color.White
        Me.lblcomp17.Location = New System.Drawing.Point(212, 424)
        Me.lblcomp17.Name = "lblcomp17"
        Me.lblcomp17.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp17.TabIndex = 153
        Me.lblcomp17.Text = "Company"
        Me.lblcomp17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff16
        '
        Me.aff16.LargeChange = 1
        Me.aff16.Location = New System.Drawing.Point(212, 408)
        Me.aff16.Maximum = 99
        Me.aff16.Minimum = 1
        Me.aff16.Name = "aff16"
        Me.aff16.Size = New System.Drawing.Size(176, 16)
        Me.aff16.TabIndex = 152
        Me.aff16.TabStop = True
        Me.aff16.Value = 50
        '
        'lblcomp16
        '
        Me.lblcomp16.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp16.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp16.ForeColor = System.Drawing.Color.White
        Me.lblcomp16.Location = New System.Drawing.Point(212, 392)
        Me.lblcomp16.Name = "lblcomp16"
        Me.lblcomp16.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp16.TabIndex = 151
        Me.lblcomp16.Text = "Company"
        Me.lblcomp16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff15
        '
        Me.aff15.LargeChange = 1
        Me.aff15.Location = New System.Drawing.Point(212, 376)
        Me.aff15.Maximum = 99
        Me.aff15.Minimum = 1
        Me.aff15.Name = "aff15"
        Me.aff15.Size = New System.Drawing.Size(176, 16)
        Me.aff15.TabIndex = 150
        Me.aff15.TabStop = True
        Me.aff15.Value = 50
        '
        'lblcomp15
        '
        Me.lblcomp15.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp15.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp15.ForeColor = System.Drawing.Color.White
        Me.lblcomp15.Location = New System.Drawing.Point(212, 360)
        Me.lblcomp15.Name = "lblcomp15"
        Me.lblcomp15.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp15.TabIndex = 149
        Me.lblcomp15.Text = "Company"
        Me.lblcomp15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff14
        '
        Me.aff14.LargeChange = 1
        Me.aff14.Location = New System.Drawing.Point(212, 344)
        Me.aff14.Maximum = 99
        Me.aff14.Minimum = 1
        Me.aff14.Name = "aff14"
        Me.aff14.Size = New System.Drawing.Size(176, 16)
        Me.aff14.TabIndex = 148
        Me.aff14.TabStop = True
        Me.aff14.Value = 50
        '
        'lblcomp14
        '
        Me.lblcomp14.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp14.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp14.ForeColor = System.Drawing.Color.White
        Me.lblcomp14.Location = New System.Drawing.Point(212, 328)
        Me.lblcomp14.Name = "lblcomp14"
        Me.lblcomp14.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp14.TabIndex = 147
        Me.lblcomp14.Text = "Company"
        Me.lblcomp14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff13
        '
        Me.aff13.LargeChange = 1
        Me.aff13.Location = New System.Drawing.Point(212, 312)
        Me.aff13.Maximum = 99
        Me.aff13.Minimum = 1
        Me.aff13.Name = "aff13"
        Me.aff13.Size = New System.Drawing.Size(176, 16)
        Me.aff13.TabIndex = 146
        Me.aff13.TabStop = True
        Me.aff13.Value = 50
        '
        'lblcomp13
        '
        Me.lblcomp13.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp13.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp13.ForeColor = System.Drawing.Color.White
        Me.lblcomp13.Location = New System.Drawing.Point(212, 296)
        Me.lblcomp13.Name = "lblcomp13"
        Me.lblcomp13.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp13.TabIndex = 145
        Me.lblcomp13.Text = "Company"
        Me.lblcomp13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff12
        '
        Me.aff12.LargeChange = 1
        Me.aff12.Location = New System.Drawing.Point(212, 280)
        Me.aff12.Maximum = 99
        Me.aff12.Minimum = 1
        Me.aff12.Name = "aff12"
        Me.aff12.Size = New System.Drawing.Size(176, 16)
        Me.aff12.TabIndex = 144
        Me.aff12.TabStop = True
        Me.aff12.Value = 50
        '
        'lblcomp12
        '
        Me.lblcomp12.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp12.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp12.ForeColor = System.Drawing.Color.White
        Me.lblcomp12.Location = New System.Drawing.Point(212, 264)
        Me.lblcomp12.Name = "lblcomp12"
        Me.lblcomp12.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp12.TabIndex = 143
        Me.lblcomp12.Text = "Company"
        Me.lblcomp12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff11
        '
        Me.aff11.LargeChange = 1
        Me.aff11.Location = New System.Drawing.Point(212, 248)
        Me.aff11.Maximum = 99
        Me.aff11.Minimum = 1
        Me.aff11.Name = "aff11"
        Me.aff11.Size = New System.Drawing.Size(176, 16)
        Me.aff11.TabIndex = 142
        Me.aff11.TabStop = True
        Me.aff11.Value = 50
        '
        'lblcomp11
        '
        Me.lblcomp11.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp11.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp11.ForeColor = System.Drawing.Color.White
        Me.lblcomp11.Location = New System.Drawing.Point(212, 232)
        Me.lblcomp11.Name = "lblcomp11"
        Me.lblcomp11.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp11.TabIndex = 141
        Me.lblcomp11.Text = "Company"
        Me.lblcomp11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff10
        '
        Me.aff10.LargeChange = 1
        Me.aff10.Location = New System.Drawing.Point(20, 536)
        Me.aff10.Maximum = 99
        Me.aff10.Minimum = 1
        Me.aff10.Name = "aff10"
        Me.aff10.Size = New System.Drawing.Size(176, 16)
        Me.aff10.TabIndex = 140
        Me.aff10.TabStop = True
        Me.aff10.Value = 50
        '
        'lblcomp10
        '
        Me.lblcomp10.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp10.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp10.ForeColor = System.Drawing.Color.White
        Me.lblcomp10.Location = New System.Drawing.Point(20, 520)
        Me.lblcomp10.Name = "lblcomp10"
        Me.lblcomp10.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp10.TabIndex = 139
        Me.lblcomp10.Text = "Company"
        Me.lblcomp10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff9
        '
        Me.aff9.LargeChange = 1
        Me.aff9.Location = New System.Drawing.Point(20, 504)
        Me.aff9.Maximum = 99
        Me.aff9.Minimum = 1
        Me.aff9.Name = "aff9"
        Me.aff9.Size = New System.Drawing.Size(176, 16)
        Me.aff9.TabIndex = 138
        Me.aff9.TabStop = True
        Me.aff9.Value = 50
        '
        'lblcomp9
        '
        Me.lblcomp9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp9.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp9.ForeColor = System.Drawing.Color.White
        Me.lblcomp9.Location = New System.Drawing.Point(20, 488)
        Me.lblcomp9.Name = "lblcomp9"
        Me.lblcomp9.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp9.TabIndex = 137
        Me.lblcomp9.Text = "Company"
        Me.lblcomp9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff8
        '
        Me.aff8.LargeChange = 1
        Me.aff8.Location = New System.Drawing.Point(20, 472)
        Me.aff8.Maximum = 99
        Me.aff8.Minimum = 1
        Me.aff8.Name = "aff8"
        Me.aff8.Size = New System.Drawing.Size(176, 16)
        Me.aff8.TabIndex = 136
        Me.aff8.TabStop = True
        Me.aff8.Value = 50
        '
        'lblcomp8
        '
        Me.lblcomp8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp8.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp8.ForeColor = System.Drawing.Color.White
        Me.lblcomp8.Location = New System.Drawing.Point(20, 456)
        Me.lblcomp8.Name = "lblcomp8"
        Me.lblcomp8.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp8.TabIndex = 135
        Me.lblcomp8.Text = "Company"
        Me.lblcomp8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff7
        '
        Me.aff7.LargeChange = 1
        Me.aff7.Location = New System.Drawing.Point(20, 440)
        Me.aff7.Maximum = 99
        Me.aff7.Minimum = 1
        Me.aff7.Name = "aff7"
        Me.aff7.Size = New System.Drawing.Size(176, 16)
        Me.aff7.TabIndex = 134
        Me.aff7.TabStop = True
        Me.aff7.Value = 50
        '
        'lblcomp7
        '
        Me.lblcomp7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp7.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp7.ForeColor = System.Drawing.Color.White
        Me.lblcomp7.Location = New System.Drawing.Point(20, 424)
        Me.lblcomp7.Name = "lblcomp7"
        Me.lblcomp7.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp7.TabIndex = 133
        Me.lblcomp7.Text = "Company"
        Me.lblcomp7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff6
        '
        Me.aff6.LargeChange = 1
        Me.aff6.Location = New System.Drawing.Point(20, 408)
        Me.aff6.Maximum = 99
        Me.aff6.Minimum = 1
        Me.aff6.Name = "aff6"
        Me.aff6.Size = New System.Drawing.Size(176, 16)
        Me.aff6.TabIndex = 132
        Me.aff6.TabStop = True
        Me.aff6.Value = 50
        '
        'lblcomp6
        '
        Me.lblcomp6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp6.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp6.ForeColor = System.Drawing.Color.White
        Me.lblcomp6.Location = New System.Drawing.Point(20, 392)
        Me.lblcomp6.Name = "lblcomp6"
        Me.lblcomp6.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp6.TabIndex = 131
        Me.lblcomp6.Text = "Company"
        Me.lblcomp6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff5
        '
        Me.aff5.LargeChange = 1
        Me.aff5.Location = New System.Drawing.Point(20, 376)
        Me.aff5.Maximum = 99
        Me.aff5.Minimum = 1
        Me.aff5.Name = "aff5"
        Me.aff5.Size = New System.Drawing.Size(176, 16)
        Me.aff5.TabIndex = 130
        Me.aff5.TabStop = True
        Me.aff5.Value = 50
        '
        'lblcomp5
        '
        Me.lblcomp5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp5.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp5.ForeColor = System.Drawing.Color.White
        Me.lblcomp5.Location = New System.Drawing.Point(20, 360)
        Me.lblcomp5.Name = "lblcomp5"
        Me.lblcomp5.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp5.TabIndex = 129
        Me.lblcomp5.Text = "Company"
        Me.lblcomp5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff4
        '
        Me.aff4.LargeChange = 1
        Me.aff4.Location = New System.Drawing.Point(20, 344)
        Me.aff4.Maximum = 99
        Me.aff4.Minimum = 1
        Me.aff4.Name = "aff4"
        Me.aff4.Size = New System.Drawing.Size(176, 16)
        Me.aff4.TabIndex = 128
        Me.aff4.TabStop = True
        Me.aff4.Value = 50
        '
        'lblcomp4
        '
        Me.lblcomp4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp4.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp4.ForeColor = System.Drawing.Color.White
        Me.lblcomp4.Location = New System.Drawing.Point(20, 328)
        Me.lblcomp4.Name = "lblcomp4"
        Me.lblcomp4.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp4.TabIndex = 127
        Me.lblcomp4.Text = "Company"
        Me.lblcomp4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff3
        '
        Me.aff3.LargeChange = 1
        Me.aff3.Location = New System.Drawing.Point(20, 312)
        Me.aff3.Maximum = 99
        Me.aff3.Minimum = 1
        Me.aff3.Name = "aff3"
        Me.aff3.Size = New System.Drawing.Size(176, 16)
        Me.aff3.TabIndex = 126
        Me.aff3.TabStop = True
        Me.aff3.Value = 50
        '
        'lblcomp3
        '
        Me.lblcomp3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp3.ForeColor = System.Drawing.Color.White
        Me.lblcomp3.Location = New System.Drawing.Point(20, 296)
        Me.lblcomp3.Name = "lblcomp3"
        Me.lblcomp3.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp3.TabIndex = 125
        Me.lblcomp3.Text = "Company"
        Me.lblcomp3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff2
        '
        Me.aff2.LargeChange = 1
        Me.aff2.Location = New System.Drawing.Point(20, 280)
        Me.aff2.Maximum = 99
        Me.aff2.Minimum = 1
        Me.aff2.Name = "aff2"
        Me.aff2.Size = New System.Drawing.Size(176, 16)
        Me.aff2.TabIndex = 124
        Me.aff2.TabStop = True
        Me.aff2.Value = 50
        '
        'lblcomp2
        '
        Me.lblcomp2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp2.ForeColor = System.Drawing.Color.White
        Me.lblcomp2.Location = New System.Drawing.Point(20, 264)
        Me.lblcomp2.Name = "lblcomp2"
        Me.lblcomp2.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp2.TabIndex = 123
        Me.lblcomp2.Text = "Company"
        Me.lblcomp2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aff1
        '
        Me.aff1.LargeChange = 1
        Me.aff1.Location = New System.Drawing.Point(20, 248)
        Me.aff1.Maximum = 99
        Me.aff1.Minimum = 1
        Me.aff1.Name = "aff1"
        Me.aff1.Size = New System.Drawing.Size(176, 16)
        Me.aff1.TabIndex = 122
        Me.aff1.TabStop = True
        Me.aff1.Value = 50
        '
        'lblcomp1
        '
        Me.lblcomp1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblcomp1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomp1.ForeColor = System.Drawing.Color.White
        Me.lblcomp1.Location = New System.Drawing.Point(20, 232)
        Me.lblcomp1.Name = "lblcomp1"
        Me.lblcomp1.Size = New System.Drawing.Size(176, 16)
        Me.lblcomp1.TabIndex = 121
        Me.lblcomp1.Text = "Company"
        Me.lblcomp1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCompany_Assets
        '
        Me.lblCompany_Assets.BackColor = System.Drawing.Color.Navy
        Me.lblCompany_Assets.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompany_Assets.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblCompany_Assets.Location = New System.Drawing.Point(192, 61)
        Me.lblCompany_Assets.Name = "lblCompany_Assets"
        Me.lblCompany_Assets.Size = New System.Drawing.Size(232, 20)
        Me.lblCompany_Assets.TabIndex = 13
        Me.lblCompany_Assets.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Company_Assets
        '
        Me.Company_Assets.LargeChange = 20
        Me.Company_Assets.Location = New System.Drawing.Point(192, 84)
        Me.Company_Assets.Maximum = 750
        Me.Company_Assets.Minimum = 150
        Me.Company_Assets.Name = "Company_Assets"
        Me.Company_Assets.Size = New System.Drawing.Size(232, 20)
        Me.Company_Assets.TabIndex = 12
        Me.Company_Assets.TabStop = True
        Me.Company_Assets.Value = 350
        '
        'Label49
        '
        Me.Label49.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label49.Location = New System.Drawing.Point(8, 69)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(176, 16)
        Me.Label49.TabIndex = 20
        Me.Label49.Text = "Initial Market Assets"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label48
        '
        Me.Label48.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label48.Location = New System.Drawing.Point(8, 34)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(176, 23)
        Me.Label48.TabIndex = 15
        Me.Label48.Text = "Representative Agent"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label45.Location = New System.Drawing.Point(8, 8)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(176, 23)
        Me.Label45.TabIndex = 14
        Me.Label45.Text = "Company Name"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCompanyName
        '
        Me.txtCompanyName.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtCompanyName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCompanyName.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyName.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.txtCompanyName.Location = New System.Drawing.Point(192, 8)
        Me.txtCompanyName.MaxLength = 30
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(408, 23)
        Me.txtCompanyName.TabIndex = 115
        Me.txtCompanyName.Text = ""
        Me.txtCompanyName.Visible = False
        '
        'lblServer1
        '
        Me.lblServer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblServer1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServer1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblServer1.Location = New System.Drawing.Point(192, 108)
        Me.lblServer1.Name = "lblServer1"
        Me.lblServer1.Size = New System.Drawing.Size(272, 23)
        Me.lblServer1.TabIndex = 4
        Me.lblServer1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(8, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(176, 23)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Corporate Server 1"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblServer2
        '
        Me.lblServer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblServer2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServer2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblServer2.Location = New System.Drawing.Point(192, 132)
        Me.lblServer2.Name = "lblServer2"
        Me.lblServer2.Size = New System.Drawing.Size(272, 23)
        Me.lblServer2.TabIndex = 6
        Me.lblServer2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(8, 132)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(176, 23)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Corporate Server 2"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblServer3
        '
        Me.lblServer3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblServer3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServer3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblServer3.Location = New System.Drawing.Point(192, 156)
        Me.lblServer3.Name = "lblServer3"
        Me.lblServer3.Size = New System.Drawing.Size(272, 23)
        Me.lblServer3.TabIndex = 8
        Me.lblServer3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(8, 156)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(176, 23)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Corporate Server 3"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblServer4
        '
        Me.lblServer4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblServer4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServer4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblServer4.Location = New System.Drawing.Point(192, 180)
        Me.lblServer4.Name = "lblServer4"
        Me.lblServer4.Size = New System.Drawing.Size(272, 23)
        Me.lblServer4.TabIndex = 10
        Me.lblServer4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(8, 180)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(176, 23)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Corporate Server 4"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(496, 208)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(288, 23)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "(Red = Hostile   |   Blue = Friendly)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblServer_IP4
        '
        Me.lblServer_IP4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblServer_IP4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServer_IP4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblServer_IP4.Location = New System.Drawing.Point(464, 180)
        Me.lblServer_IP4.Name = "lblServer_IP4"
        Me.lblServer_IP4.Size = New System.Drawing.Size(136, 23)
        Me.lblServer_IP4.TabIndex = 11
        Me.lblServer_IP4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblServer_IP3
        '
        Me.lblServer_IP3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblServer_IP3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServer_IP3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblServer_IP3.Location = New System.Drawing.Point(464, 156)
        Me.lblServer_IP3.Name = "lblServer_IP3"
        Me.lblServer_IP3.Size = New System.Drawing.Size(136, 23)
        Me.lblServer_IP3.TabIndex = 9
        Me.lblServer_IP3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblServer_IP2
        '
        Me.lblServer_IP2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblServer_IP2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServer_IP2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblServer_IP2.Location = New System.Drawing.Point(464, 132)
        Me.lblServer_IP2.Name = "lblServer_IP2"
        Me.lblServer_IP2.Size = New System.Drawing.Size(136, 23)
        Me.lblServer_IP2.TabIndex = 7
        Me.lblServer_IP2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblServer_IP1
        '
        Me.lblServer_IP1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblServer_IP1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServer_IP1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblServer_IP1.Location = New System.Drawing.Point(464, 108)
        Me.lblServer_IP1.Name = "lblServer_IP1"
        Me.lblServer_IP1.Size = New System.Drawing.Size(136, 23)
        Me.lblServer_IP1.TabIndex = 5
        Me.lblServer_IP1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.btnOptions, Me.MenuItem2})
        '
        'btnOptions
        '
        Me.btnOptions.Index = 0
        Me.btnOptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.btnNew, Me.btnSave, Me.btnEdit, Me.btnDelete, Me.MenuItem4, Me.btnMCFiles, Me.btnStats})
        Me.btnOptions.Text = "Company Options"
        '
        'btnNew
        '
        Me.btnNew.Index = 0
        Me.btnNew.Text = "New"
        '
        'btnSave
        '
        Me.btnSave.Enabled = False
        Me.btnSave.Index = 1
        Me.btnSave.Text = "Save"
        '
        'btnEdit
        '
        Me.btnEdit.Enabled = False
        Me.btnEdit.Index = 2
        Me.btnEdit.Text = "Edit"
        '
        'btnDelete
        '
        Me.btnDelete.Enabled = False
        Me.btnDelete.Index = 3
        Me.btnDelete.Text = "Delete"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 4
        Me.MenuItem4.Text = "-"
        '
        'btnMCFiles
        '
        Me.btnMCFiles.Enabled = False
        Me.btnMCFiles.Index = 5
        Me.btnMCFiles.Text = "Company File Pool"
        '
        'btnStats
        '
        Me.btnStats.Index = 6
        Me.btnStats.Text = "Proccess Statistics"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.btnAdd_Server, Me.btnEdit_Servers, Me.btnRemove_Servers})
        Me.MenuItem2.Text = "Server Options"
        '
        'btnAdd_Server
        '
        Me.btnAdd_Server.Enabled = False
        Me.btnAdd_Server.Index = 0
        Me.btnAdd_Server.Text = "Create Server"
        '
        'btnEdit_Servers
        '
        Me.btnEdit_Servers.Enabled = False
        Me.btnEdit_Servers.Index = 1
        Me.btnEdit_Servers.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.btnEdit_Server1, Me.btnEdit_Server2, Me.btnEdit_Server3, Me.btnEdit_Server4})
        Me.btnEdit_Servers.Text = "Edit Servers"
        '
        'btnEdit_Server1
        '
        Me.btnEdit_Server1.Index = 0
        Me.btnEdit_Server1.Text = "Edit Server 1"
        Me.btnEdit_Server1.Visible = False
        '
        'btnEdit_Server2
        '
        Me.btnEdit_Server2.Index = 1
        Me.btnEdit_Server2.Text = "Edit Server 2"
        Me.btnEdit_Server2.Visible = False
        '
        'btnEdit_Server3
        '
        Me.btnEdit_Server3.Index = 2
        Me.btnEdit_Server3.Text = "Edit Server 3"
        Me.btnEdit_Server3.Visible = False
        '
        'btnEdit_Server4
        '
        Me.btnEdit_Server4.Index = 3
        Me.btnEdit_Server4.Text = "Edit Server 4"
        Me.btnEdit_Server4.Visible = False
        '
        'btnRemove_Servers
        '
        Me.btnRemove_Servers.Enabled = False
        Me.btnRemove_Servers.Index = 2
        Me.btnRemove_Servers.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.btnRemove_Server1, Me.btnRemove_Server2, Me.btnRemove_Server3, Me.btnRemove_Server4})
        Me.btnRemove_Servers.Text = "Remove Server"
        '
        'btnRemove_Server1
        '
        Me.btnRemove_Server1.Index = 0
        Me.btnRemove_Server1.Text = "Remove Server1"
        Me.btnRemove_Server1.Visible = False
        '
        'btnRemove_Server2
        '
        Me.btnRemove_Server2.Index = 1
        Me.btnRemove_Server2.Text = "Remove Server1"
        Me.btnRemove_Server2.Visible = False
        '
        'btnRemove_Server3
        '
        Me.btnRemove_Server3.Index = 2
        Me.btnRemove_Server3.Text = "Remove Server1"
        Me.btnRemove_Server3.Visible = False
        '
        'btnRemove_Server4
        '
        Me.btnRemove_Server4.Index = 3
        Me.btnRemove_Server4.Text = "Remove Server1"
        Me.btnRemove_Server4.Visible = False
        '
        'picAgent
        '
        Me.picAgent.BackColor = System.Drawing.Color.Gray
        Me.picAgent.Location = New System.Drawing.Point(608, 0)
        Me.picAgent.Name = "picAgent"
        Me.picAgent.Size = New System.Drawing.Size(175, 208)
        Me.picAgent.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picAgent.TabIndex = 224
        Me.picAgent.TabStop = False
        '
        'btnSelect_Agent3
        '
        Me.btnSelect_Agent3.BackColor = System.Drawing.Color.Navy
        Me.btnSelect_Agent3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelect_Agent3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSelect_Agent3.Location = New System.Drawing.Point(464, 34)
        Me.btnSelect_Agent3.Name = "btnSelect_Agent3"
        Me.btnSelect_Agent3.Size = New System.Drawing.Size(136, 23)
        Me.btnSelect_Agent3.TabIndex = 3
        Me.btnSelect_Agent3.Text = "Select"
        '
        'lstSectors
        '
        Me.lstSectors.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lstSectors.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstSectors.Enabled = False
        Me.lstSectors.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSectors.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lstSectors.Location = New System.Drawing.Point(424, 83)
        Me.lstSectors.MaxDropDownItems = 20
        Me.lstSectors.MaxLength = 20
        Me.lstSectors.Name = "lstSectors"
        Me.lstSectors.Size = New System.Drawing.Size(177, 24)
        Me.lstSectors.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Navy
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Location = New System.Drawing.Point(424, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 20)
        Me.Label1.TabIndex = 225
        Me.Label1.Text = "Market Sector"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSelect_Agent2
        '
        Me.btnSelect_Agent2.BackColor = System.Drawing.Color.Navy
        Me.btnSelect_Agent2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelect_Agent2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSelect_Agent2.Location = New System.Drawing.Point(328, 34)
        Me.btnSelect_Agent2.Name = "btnSelect_Agent2"
        Me.btnSelect_Agent2.Size = New System.Drawing.Size(136, 23)
        Me.btnSelect_Agent2.TabIndex = 226
        Me.btnSelect_Agent2.Text = "Select"
        '
        'btnSelect_Agent1
        '
        Me.btnSelect_Agent1.BackColor = System.Drawing.Color.Navy
        Me.btnSelect_Agent1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelect_Agent1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSelect_Agent1.Location = New System.Drawing.Point(192, 34)
        Me.btnSelect_Agent1.Name = "btnSelect_Agent1"
        Me.btnSelect_Agent1.Size = New System.Drawing.Size(136, 23)
        Me.btnSelect_Agent1.TabIndex = 227
        Me.btnSelect_Agent1.Text = "Select"
        '
        'company
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(792, 573)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblServer_IP4, Me.lblServer_IP3, Me.lblServer_IP2, Me.lblServer_IP1, Me.lblServer4, Me.Label8, Me.lblServer3, Me.Label6, Me.lblServer2, Me.Label4, Me.lblServer1, Me.Label2, Me.Company_Assets, Me.picAgent, Me.btnSelect_Agent1, Me.btnSelect_Agent2, Me.Label1, Me.lstSectors, Me.btnSelect_Agent3, Me.Label9, Me.lblAffiliations_Caption, Me.lstCompanies, Me.aff40, Me.lblcomp40, Me.aff39, Me.lblcomp39, Me.aff38, Me.lblcomp38, Me.aff37, Me.lblcomp37, Me.aff36, Me.lblcomp36, Me.aff35, Me.lblcomp35, Me.aff34, Me.lblcomp34, Me.aff33, Me.lblcomp33, Me.aff32, Me.lblcomp32, Me.aff31, Me.lblcomp31, Me.aff30, Me.lblcomp30, Me.aff29, Me.lblcomp29, Me.aff28, Me.lblcomp28, Me.aff27, Me.lblcomp27, Me.aff26, Me.lblcomp26, Me.aff25, Me.lblcomp25, Me.aff24, Me.lblcomp24, Me.aff23, Me.lblcomp23, Me.aff22, Me.lblcomp22, Me.aff21, Me.lblcomp21, Me.aff20, Me.lblcomp20, Me.aff19, Me.lblcomp19, Me.aff18, Me.lblcomp18, Me.aff17, Me.lblcomp17, Me.aff16, Me.lblcomp16, Me.aff15, Me.lblcomp15, Me.aff14, Me.lblcomp14, Me.aff13, Me.lblcomp13, Me.aff12, Me.lblcomp12, Me.aff11, Me.lblcomp11, Me.aff10, Me.lblcomp10, Me.aff9, Me.lblcomp9, Me.aff8, Me.lblcomp8, Me.aff7, Me.lblcomp7, Me.aff6, Me.lblcomp6, Me.aff5, Me.lblcomp5, Me.aff4, Me.lblcomp4, Me.aff3, Me.lblcomp3, Me.aff2, Me.lblcomp2, Me.aff1, Me.lblcomp1, Me.lblCompany_Assets, Me.Label49, Me.Label48, Me.Label45, Me.txtCompanyName})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.MaximumSize = New System.Drawing.Size(800, 600)
        Me.Menu = Me.MainMenu
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "company"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Setup & Build a Corporation"
        Me.ResumeLayout(False)

    End Sub

End Class
