Partial Class statistics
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
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents btnProccess As System.Windows.Forms.Button
    Friend WithEvents picMarket_Value As System.Windows.Forms.PictureBox
    Friend WithEvents picAffiliations As System.Windows.Forms.PictureBox
    Friend WithEvents picAffiliation_Groups As System.Windows.Forms.PictureBox
    Friend WithEvents cmbMissions As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkAnimate As System.Windows.Forms.CheckBox
    Friend WithEvents Proccessing_Times As System.Windows.Forms.HScrollBar
    Friend WithEvents btnDisplay_Groups As System.Windows.Forms.Button
    Friend WithEvents btnDomination As System.Windows.Forms.PictureBox
    Friend WithEvents btnMarket_Capital As System.Windows.Forms.PictureBox
    Friend WithEvents btnAffiliation_Groups As System.Windows.Forms.PictureBox
    Friend WithEvents btnAffiliations As System.Windows.Forms.PictureBox
    Friend WithEvents chkReset As System.Windows.Forms.CheckBox
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents chkLevel1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkLevel2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkLevel3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkRetaliations As System.Windows.Forms.CheckBox
    Friend WithEvents picDomination As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnProccess = New System.Windows.Forms.Button
        Me.Label31 = New System.Windows.Forms.Label
        Me.cmbMissions = New System.Windows.Forms.ComboBox
        Me.picMarket_Value = New System.Windows.Forms.PictureBox
        Me.picAffiliations = New System.Windows.Forms.PictureBox
        Me.picAffiliation_Groups = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkAnimate = New System.Windows.Forms.CheckBox
        Me.Proccessing_Times = New System.Windows.Forms.HScrollBar
        Me.btnDisplay_Groups = New System.Windows.Forms.Button
        Me.btnDomination = New System.Windows.Forms.PictureBox
        Me.btnMarket_Capital = New System.Windows.Forms.PictureBox
        Me.btnAffiliation_Groups = New System.Windows.Forms.PictureBox
        Me.btnAffiliations = New System.Windows.Forms.PictureBox
        Me.chkReset = New System.Windows.Forms.CheckBox
        Me.btnStop = New System.Windows.Forms.Button
        Me.chkLevel1 = New System.Windows.Forms.CheckBox
        Me.chkLevel2 = New System.Windows.Forms.CheckBox
        Me.chkLevel3 = New System.Windows.Forms.CheckBox
        Me.chkRetaliations = New System.Windows.Forms.CheckBox
        Me.picDomination = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'btnProccess
        '
        Me.btnProccess.BackColor = System.Drawing.Color.Navy
        Me.btnProccess.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProccess.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnProccess.Location = New System.Drawing.Point(272, 0)
        Me.btnProccess.Name = "btnProccess"
        Me.btnProccess.Size = New System.Drawing.Size(112, 24)
        Me.btnProccess.TabIndex = 12
        Me.btnProccess.Text = "Proccess"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label31.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(136, 24)
        Me.Label31.TabIndex = 11
        Me.Label31.Text = "Run Times"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbMissions
        '
        Me.cmbMissions.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmbMissions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMissions.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMissions.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.cmbMissions.Items.AddRange(New Object() {"1000", "900", "800", "700", "600", "500", "400", "300", "250", "200", "150", "100", "50"})
        Me.cmbMissions.Location = New System.Drawing.Point(144, 0)
        Me.cmbMissions.MaxDropDownItems = 25
        Me.cmbMissions.Name = "cmbMissions"
        Me.cmbMissions.Size = New System.Drawing.Size(122, 24)
        Me.cmbMissions.TabIndex = 14
        '
        'picMarket_Value
        '
        Me.picMarket_Value.BackColor = System.Drawing.Color.DarkGray
        Me.picMarket_Value.Location = New System.Drawing.Point(8, 104)
        Me.picMarket_Value.Name = "picMarket_Value"
        Me.picMarket_Value.Size = New System.Drawing.Size(40, 40)
        Me.picMarket_Value.TabIndex = 20
        Me.picMarket_Value.TabStop = False
        Me.picMarket_Value.Visible = False
        '
        'picAffiliations
        '
        Me.picAffiliations.BackColor = System.Drawing.Color.DarkGray
        Me.picAffiliations.Location = New System.Drawing.Point(8, 56)
        Me.picAffiliations.Name = "picAffiliations"
        Me.picAffiliations.Size = New System.Drawing.Size(40, 40)
        Me.picAffiliations.TabIndex = 21
        Me.picAffiliations.TabStop = False
        '
        'picAffiliation_Groups
        '
        Me.picAffiliation_Groups.BackColor = System.Drawing.Color.DarkGray
        Me.picAffiliation_Groups.Location = New System.Drawing.Point(8, 152)
        Me.picAffiliation_Groups.Name = "picAffiliation_Groups"
        Me.picAffiliation_Groups.Size = New System.Drawing.Size(40, 40)
        Me.picAffiliation_Groups.TabIndex = 22
        Me.picAffiliation_Groups.TabStop = False
        Me.picAffiliation_Groups.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 24)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Average Times"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkAnimate
        '
        Me.chkAnimate.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAnimate.ForeColor = System.Drawing.Color.Black
        Me.chkAnimate.Location = New System.Drawing.Point(392, 0)
        Me.chkAnimate.Name = "chkAnimate"
        Me.chkAnimate.Size = New System.Drawing.Size(96, 16)
        Me.chkAnimate.TabIndex = 23
        Me.chkAnimate.Text = "Animate"
        '
        'Proccessing_Times
        '
        Me.Proccessing_Times.LargeChange = 1
        Me.Proccessing_Times.Location = New System.Drawing.Point(144, 32)
        Me.Proccessing_Times.Maximum = 30
        Me.Proccessing_Times.Minimum = 1
        Me.Proccessing_Times.Name = "Proccessing_Times"
        Me.Proccessing_Times.Size = New System.Drawing.Size(122, 16)
        Me.Proccessing_Times.TabIndex = 24
        Me.Proccessing_Times.Value = 1
        '
        'btnDisplay_Groups
        '
        Me.btnDisplay_Groups.BackColor = System.Drawing.Color.Navy
        Me.btnDisplay_Groups.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDisplay_Groups.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnDisplay_Groups.Location = New System.Drawing.Point(272, 24)
        Me.btnDisplay_Groups.Name = "btnDisplay_Groups"
        Me.btnDisplay_Groups.Size = New System.Drawing.Size(112, 24)
        Me.btnDisplay_Groups.TabIndex = 25
        Me.btnDisplay_Groups.Text = "Groups Off"
        '
        'btnDomination
        '
        Me.btnDomination.BackColor = System.Drawing.Color.Gray
        Me.btnDomination.Location = New System.Drawing.Point(744, 0)
        Me.btnDomination.Name = "btnDomination"
        Me.btnDomination.Size = New System.Drawing.Size(48, 48)
        Me.btnDomination.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btnDomination.TabIndex = 33
        Me.btnDomination.TabStop = False
        '
        'btnMarket_Capital
        '
        Me.btnMarket_Capital.BackColor = System.Drawing.Color.Gray
        Me.btnMarket_Capital.Location = New System.Drawing.Point(696, 0)
        Me.btnMarket_Capital.Name = "btnMarket_Capital"
        Me.btnMarket_Capital.Size = New System.Drawing.Size(48, 48)
        Me.btnMarket_Capital.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btnMarket_Capital.TabIndex = 32
        Me.btnMarket_Capital.TabStop = False
        '
        'btnAffiliation_Groups
        '
        Me.btnAffiliation_Groups.BackColor = System.Drawing.Color.Gray
        Me.btnAffiliation_Groups.Location = New System.Drawing.Point(648, 0)
        Me.btnAffiliation_Groups.Name = "btnAffiliation_Groups"
        Me.btnAffiliation_Groups.Size = New System.Drawing.Size(48, 48)
        Me.btnAffiliation_Groups.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btnAffiliation_Groups.TabIndex = 31
        Me.btnAffiliation_Groups.TabStop = False
        '
        'btnAffiliations
        '
        Me.btnAffiliations.BackColor = System.Drawing.Color.Gray
        Me.btnAffiliations.Location = New System.Drawing.Point(600, 0)
        Me.btnAffiliations.Name = "btnAffiliations"
        Me.btnAffiliations.Size = New System.Drawing.Size(48, 48)
        Me.btnAffiliations.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btnAffiliations.TabIndex = 30
        Me.btnAffiliations.TabStop = False
        '
        'chkReset
        '
        Me.chkReset.Checked = True
        Me.chkReset.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReset.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkReset.ForeColor = System.Drawing.Color.Black
        Me.chkReset.Location = New System.Drawing.Point(392, 16)
        Me.chkReset.Name = "chkReset"
        Me.chkReset.Size = New System.Drawing.Size(96, 16)
        Me.chkReset.TabIndex = 34
        Me.chkReset.Text = "Reset"
        '
        'btnStop
        '
        Me.btnStop.BackColor = System.Drawing.Color.Navy
        Me.btnStop.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStop.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnStop.Location = New System.Drawing.Point(272, 0)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(112, 24)
        Me.btnStop.TabIndex = 35
        Me.btnStop.Text = "Break"
        Me.btnStop.Visible = False
        '
        'chkLevel1
        '
        Me.chkLevel1.Checked = True
        Me.chkLevel1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLevel1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLevel1.ForeColor = System.Drawing.Color.Black
        Me.chkLevel1.Location = New System.Drawing.Point(496, 0)
        Me.chkLevel1.Name = "chkLevel1"
        Me.chkLevel1.Size = New System.Drawing.Size(104, 16)
        Me.chkLevel1.TabIndex = 36
        Me.chkLevel1.Text = "L1 Crossshift"
        '
        'chkLevel2
        '
        Me.chkLevel2.Checked = True
        Me.chkLevel2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLevel2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLevel2.ForeColor = System.Drawing.Color.Black
        Me.chkLevel2.Location = New System.Drawing.Point(496, 16)
        Me.chkLevel2.Name = "chkLevel2"
        Me.chkLevel2.Size = New System.Drawing.Size(104, 16)
        Me.chkLevel2.TabIndex = 37
        Me.chkLevel2.Text = "L2 Crossshift"
        '
        'chkLevel3
        '
        Me.chkLevel3.Checked = True
        Me.chkLevel3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLevel3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLevel3.ForeColor = System.Drawing.Color.Black
        Me.chkLevel3.Location = New System.Drawing.Point(496, 32)
        Me.chkLevel3.Name = "chkLevel3"
        Me.chkLevel3.Size = New System.Drawing.Size(104, 16)
        Me.chkLevel3.TabIndex = 38
        Me.chkLevel3.Text = "L3 Crossshift"
        '
        'chkRetaliations
        '
        Me.chkRetaliations.Checked = True
        Me.chkRetaliations.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRetaliations.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRetaliations.ForeColor = System.Drawing.Color.Black
        Me.chkRetaliations.Location = New System.Drawing.Point(392, 32)
        Me.chkRetaliations.Name = "chkRetaliations"
        Me.chkRetaliations.Size = New System.Drawing.Size(96, 16)
        Me.chkRetaliations.TabIndex = 39
        Me.chkRetaliations.Text = "Retaliations"
        '
        'picDomination
        '
        Me.picDomination.BackColor = System.Drawing.Color.DarkGray
        Me.picDomination.Location = New System.Drawing.Point(8, 200)
        Me.picDomination.Name = "picDomination"
        Me.picDomination.Size = New System.Drawing.Size(40, 40)
        Me.picDomination.TabIndex = 40
        Me.picDomination.TabStop = False
        Me.picDomination.Visible = False
        '
        'statistics
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(792, 573)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.picDomination, Me.chkRetaliations, Me.chkReset, Me.chkAnimate, Me.chkLevel3, Me.chkLevel2, Me.chkLevel1, Me.picAffiliation_Groups, Me.picAffiliations, Me.picMarket_Value, Me.btnDomination, Me.btnMarket_Capital, Me.btnAffiliation_Groups, Me.btnAffiliations, Me.btnProccess, Me.btnDisplay_Groups, Me.Label2, Me.cmbMissions, Me.Label31, Me.Proccessing_Times, Me.btnStop})
        Me.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximumSize = New System.Drawing.Size(1024, 768)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "statistics"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Company Long Term Probability Statistics"
        Me.ResumeLayout(False)

    End Sub

End Class
