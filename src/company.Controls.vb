Imports System.IO.File
Imports System.IO.Directory
Partial Public Class company
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Company_Assets is a horizontal scroll bar. Like every field here, it is declared Friend
    ''' WithEvents, so methods can take its events through a Handles clause, and other code in the
    ''' same assembly can reach the control directly.
    ''' </summary>
    Friend WithEvents Company_Assets As System.Windows.Forms.HScrollBar
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' There are four server name labels, numbered 1 to 4. Each pairs by number with an IP label
    ''' declared in reverse order just below; field declaration order has no bearing on how the
    ''' controls appear.
    ''' </summary>
    Friend WithEvents lblServer1 As System.Windows.Forms.Label
    Friend WithEvents lblServer2 As System.Windows.Forms.Label
    Friend WithEvents lblServer3 As System.Windows.Forms.Label
    Friend WithEvents lblServer4 As System.Windows.Forms.Label
    Friend WithEvents lblServer_IP4 As System.Windows.Forms.Label
    Friend WithEvents lblServer_IP3 As System.Windows.Forms.Label
    Friend WithEvents lblServer_IP2 As System.Windows.Forms.Label
    Friend WithEvents lblServer_IP1 As System.Windows.Forms.Label
    Friend WithEvents lblAffiliations_Caption As System.Windows.Forms.Label
    ''' <summary>
    ''' MainMenu is the older Windows Forms menu type, which a form shows through its Menu property
    ''' rather than through its Controls collection.
    ''' </summary>
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The server menu items follow the same 1 to 4 numbering as the label pairs above, so a change
    ''' to the number of server slots touches labels and menu items together.
    ''' </summary>
    Friend WithEvents btnAdd_Server As System.Windows.Forms.MenuItem
    Friend WithEvents btnEdit_Servers As System.Windows.Forms.MenuItem
    Friend WithEvents btnEdit_Server1 As System.Windows.Forms.MenuItem
    Friend WithEvents btnEdit_Server2 As System.Windows.Forms.MenuItem
    Friend WithEvents btnEdit_Server3 As System.Windows.Forms.MenuItem
    Friend WithEvents btnEdit_Server4 As System.Windows.Forms.MenuItem
    Friend WithEvents btnRemove_Servers As System.Windows.Forms.MenuItem
    Friend WithEvents btnRemove_Server1 As System.Windows.Forms.MenuItem
    Friend WithEvents btnRemove_Server2 As System.Windows.Forms.MenuItem
    Friend WithEvents btnRemove_Server3 As System.Windows.Forms.MenuItem
    Friend WithEvents btnRemove_Server4 As System.Windows.Forms.MenuItem
    Friend WithEvents btnOptions As System.Windows.Forms.MenuItem
    Friend WithEvents btnNew As System.Windows.Forms.MenuItem
    Friend WithEvents btnEdit As System.Windows.Forms.MenuItem
    Friend WithEvents btnSave As System.Windows.Forms.MenuItem
    Friend WithEvents btnMCFiles As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' lstSectors is a ComboBox, not a ListBox, despite its prefix.
    ''' </summary>
    Friend WithEvents lstSectors As System.Windows.Forms.ComboBox
    Friend WithEvents btnDelete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnStats As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' picAgent sits with three agent selection buttons, declared from 3 down to 1.
    ''' </summary>
    Friend WithEvents picAgent As System.Windows.Forms.PictureBox
    Friend WithEvents btnSelect_Agent3 As System.Windows.Forms.Button
    Friend WithEvents btnSelect_Agent2 As System.Windows.Forms.Button
    Friend WithEvents btnSelect_Agent1 As System.Windows.Forms.Button

#End Region

End Class
