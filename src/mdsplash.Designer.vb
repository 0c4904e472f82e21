Partial Class mdsplash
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

    Friend WithEvents btnEdit_Companies As System.Windows.Forms.Button
    Friend WithEvents btnEdit_Servers As System.Windows.Forms.Button
    Friend WithEvents btnEdit_Missions As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lstMissions As System.Windows.Forms.ListBox
    Friend WithEvents lstServers As System.Windows.Forms.ListBox
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents lstCompanies As System.Windows.Forms.ListBox
    Friend WithEvents OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnEdit_MISC_MCFiles As System.Windows.Forms.Button

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(mdsplash))
        Me.btnEdit_Companies = New System.Windows.Forms.Button
        Me.btnEdit_Servers = New System.Windows.Forms.Button
        Me.btnEdit_Missions = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lstMissions = New System.Windows.Forms.ListBox
        Me.lstServers = New System.Windows.Forms.ListBox
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnImport = New System.Windows.Forms.Button
        Me.btnExport = New System.Windows.Forms.Button
        Me.lstCompanies = New System.Windows.Forms.ListBox
        Me.OpenFile = New System.Windows.Forms.OpenFileDialog
        Me.SaveFile = New System.Windows.Forms.SaveFileDialog
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnEdit_MISC_MCFiles = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnEdit_Companies
        '
        Me.btnEdit_Companies.BackColor = System.Drawing.Color.Navy
        Me.btnEdit_Companies.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEdit_Companies.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(64, Byte))
        Me.btnEdit_Companies.Location = New System.Drawing.Point(8, 8)
        Me.btnEdit_Companies.Name = "btnEdit_Companies"
        Me.btnEdit_Companies.Size = New System.Drawing.Size(176, 136)
        Me.btnEdit_Companies.TabIndex = 0
        '
        'btnEdit_Servers
        '
        Me.btnEdit_Servers.BackColor = System.Drawing.Color.Navy
        Me.btnEdit_Servers.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEdit_Servers.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(64, Byte))
        Me.btnEdit_Servers.Location = New System.Drawing.Point(192, 8)
        Me.btnEdit_Servers.Name = "btnEdit_Servers"
        Me.btnEdit_Servers.Size = New System.Drawing.Size(176, 136)
        Me.btnEdit_Servers.TabIndex = 1
        '
        'btnEdit_Missions
        '
        Me.btnEdit_Missions.BackColor = System.Drawing.Color.Navy
        Me.btnEdit_Missions.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEdit_Missions.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(64, Byte))
        Me.btnEdit_Missions.Location = New System.Drawing.Point(376, 8)
        Me.btnEdit_Missions.Name = "btnEdit_Missions"
        Me.btnEdit_Missions.Size = New System.Drawing.Size(176, 136)
        Me.btnEdit_Missions.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Location = New System.Drawing.Point(16, 152)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 16)
        Me.Label1.TabIndex = 280
        Me.Label1.Text = "Edit Companies"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Location = New System.Drawing.Point(201, 152)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 16)
        Me.Label2.TabIndex = 281
        Me.Label2.Text = "Edit Servers"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Location = New System.Drawing.Point(384, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 16)
        Me.Label3.TabIndex = 282
        Me.Label3.Text = "Mission Design"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lstMissions
        '
        Me.lstMissions.BackColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.lstMissions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstMissions.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstMissions.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lstMissions.ItemHeight = 17
        Me.lstMissions.Location = New System.Drawing.Point(8, 184)
        Me.lstMissions.Name = "lstMissions"
        Me.lstMissions.Size = New System.Drawing.Size(544, 189)
        Me.lstMissions.TabIndex = 283
        Me.lstMissions.Visible = False
        '
        'lstServers
        '
        Me.lstServers.BackColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.lstServers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstServers.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstServers.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lstServers.ItemHeight = 17
        Me.lstServers.Location = New System.Drawing.Point(8, 184)
        Me.lstServers.Name = "lstServers"
        Me.lstServers.Size = New System.Drawing.Size(544, 189)
        Me.lstServers.TabIndex = 279
        Me.lstServers.Visible = False
        '
        'btnNew
        '
        Me.btnNew.BackColor = System.Drawing.Color.Navy
        Me.btnNew.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNew.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnNew.Location = New System.Drawing.Point(376, 152)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(88, 24)
        Me.btnNew.TabIndex = 285
        Me.btnNew.Text = "New"
        Me.btnNew.Visible = False
        '
        'btnImport
        '
        Me.btnImport.BackColor = System.Drawing.Color.Navy
        Me.btnImport.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImport.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnImport.Location = New System.Drawing.Point(12, 192)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(176, 24)
        Me.btnImport.TabIndex = 286
        Me.btnImport.Text = "Import Mission Data"
        '
        'btnExport
        '
        Me.btnExport.BackColor = System.Drawing.Color.Navy
        Me.btnExport.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExport.Location = New System.Drawing.Point(12, 224)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(176, 24)
        Me.btnExport.TabIndex = 287
        Me.btnExport.Text = "Export Mission Data"
        '
        'lstCompanies
        '
        Me.lstCompanies.BackColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.lstCompanies.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstCompanies.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCompanies.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lstCompanies.ItemHeight = 17
        Me.lstCompanies.Location = New System.Drawing.Point(192, 184)
        Me.lstCompanies.Name = "lstCompanies"
        Me.lstCompanies.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstCompanies.Size = New System.Drawing.Size(360, 189)
        Me.lstCompanies.TabIndex = 288
        Me.lstCompanies.Visible = False
        '
        'OpenFile
        '
        Me.OpenFile.DefaultExt = "shm"
        Me.OpenFile.Filter = "SH Mission Data|*.shm|All Files|*.*"
        Me.OpenFile.Title = "Import Street Hacker Mission Data"
        '
        'SaveFile
        '
        Me.SaveFile.DefaultExt = "shm"
        Me.SaveFile.Filter = "SH Mission Data|*.shm|All Files|*.*"
        Me.SaveFile.Title = "Export Street Hacker Mission Data"
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Navy
        Me.btnSave.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSave.Location = New System.Drawing.Point(12, 256)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(176, 24)
        Me.btnSave.TabIndex = 289
        Me.btnSave.Text = "Save Selected"
        Me.btnSave.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnCancel.Location = New System.Drawing.Point(12, 288)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(176, 24)
        Me.btnCancel.TabIndex = 290
        Me.btnCancel.Text = "Cancel Export"
        Me.btnCancel.Visible = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Navy
        Me.btnDelete.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnDelete.Location = New System.Drawing.Point(464, 152)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(88, 24)
        Me.btnDelete.TabIndex = 291
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.Visible = False
        '
        'btnEdit_MISC_MCFiles
        '
        Me.btnEdit_MISC_MCFiles.BackColor = System.Drawing.Color.Navy
        Me.btnEdit_MISC_MCFiles.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit_MISC_MCFiles.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnEdit_MISC_MCFiles.Location = New System.Drawing.Point(12, 350)
        Me.btnEdit_MISC_MCFiles.Name = "btnEdit_MISC_MCFiles"
        Me.btnEdit_MISC_MCFiles.Size = New System.Drawing.Size(176, 24)
        Me.btnEdit_MISC_MCFiles.TabIndex = 292
        Me.btnEdit_MISC_MCFiles.Text = "Edit Misc MCFiles"
        Me.btnEdit_MISC_MCFiles.Visible = False
        '
        'mdsplash
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(562, 380)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnDelete, Me.lstCompanies, Me.lstMissions, Me.lstServers, Me.btnSave, Me.btnExport, Me.btnImport, Me.btnNew, Me.Label3, Me.Label1, Me.btnEdit_Missions, Me.btnEdit_Servers, Me.btnEdit_Companies, Me.Label2, Me.btnCancel, Me.btnEdit_MISC_MCFiles})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "mdsplash"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Street Hacker Mission Designer"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
