' Declares a Windows Forms form as a partial class, holding the constructor, disposal logic and
' the fields for its controls and working state. The constructor builds the controls through
' InitializeComponent, and Dispose releases the component container before the base form is torn
' down. Many controls are numbered 1 to 8 in their names, which groups them into matching rows of
' combo boxes, text boxes and buttons. Option Strict Off allows late binding and implicit
' narrowing conversions in this class, and the Imports let members of basMain and ModFiles be used
' without qualification.
Option Strict Off
Option Explicit On 
Imports RFE.basMain
Imports MCF.ModFiles
Imports Microsoft.Win32

Partial Public Class mcfiles
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this constructor by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        ' The base Form must be constructed before InitializeComponent creates and attaches the
        ' child controls, so any setup that touches controls belongs after that call.
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call

    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Child components are released only when disposing is True, meaning Dispose was called
        ' explicitly; on the finalizer path they are skipped because they may already have been
        ' finalized.
        If disposing Then
            ' The container stays Nothing when the designer added no components that needed one,
            ' so this check avoids a NullReferenceException.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base Dispose runs on both paths so the form's window handle and resources are
        ' released.
        MyBase.Dispose(disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets procedures attach to these controls' events through Handles clauses, and
    ''' assigning a new control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents lstPool8 As System.Windows.Forms.ComboBox
    Friend WithEvents lstPool7 As System.Windows.Forms.ComboBox
    Friend WithEvents lstPool6 As System.Windows.Forms.ComboBox
    Friend WithEvents lstPool5 As System.Windows.Forms.ComboBox
    Friend WithEvents lstPool4 As System.Windows.Forms.ComboBox
    Friend WithEvents lstPool3 As System.Windows.Forms.ComboBox
    Friend WithEvents lstPool2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstPool1 As System.Windows.Forms.ComboBox
    Friend WithEvents txtType8 As System.Windows.Forms.ComboBox
    Friend WithEvents txtType7 As System.Windows.Forms.ComboBox
    Friend WithEvents txtType6 As System.Windows.Forms.ComboBox
    Friend WithEvents txtType5 As System.Windows.Forms.ComboBox
    Friend WithEvents txtType4 As System.Windows.Forms.ComboBox
    Friend WithEvents txtType3 As System.Windows.Forms.ComboBox
    Friend WithEvents txtType2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtType1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents btnAddinfo8 As System.Windows.Forms.Button
    Friend WithEvents btnCompressed8 As System.Windows.Forms.Button
    Friend WithEvents btnEncrypted8 As System.Windows.Forms.Button
    Friend WithEvents txtSize8 As System.Windows.Forms.TextBox
    Friend WithEvents txtDIR8 As System.Windows.Forms.TextBox
    Friend WithEvents txtFileName8 As System.Windows.Forms.TextBox
    Friend WithEvents btnAddinfo7 As System.Windows.Forms.Button
    Friend WithEvents btnCompressed7 As System.Windows.Forms.Button
    Friend WithEvents btnEncrypted7 As System.Windows.Forms.Button
    Friend WithEvents txtSize7 As System.Windows.Forms.TextBox
    Friend WithEvents btnRefresh_Pool As System.Windows.Forms.Button
    Friend WithEvents btnEdit_File As System.Windows.Forms.Button
    ''' <summary>
    ''' MainMenu, MenuItem and ContextMenu are the older Windows Forms menu classes.
    ''' </summary>
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents btnNew_Entries As System.Windows.Forms.MenuItem
    Friend WithEvents btnSave_Entries As System.Windows.Forms.MenuItem
    Friend WithEvents btnClear_Entries As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents btnEdit_Pool_File As System.Windows.Forms.MenuItem
    Friend WithEvents btnRefreshPool As System.Windows.Forms.MenuItem
    Friend WithEvents btnCancel_Edit As System.Windows.Forms.MenuItem
    Friend WithEvents btnOptions As System.Windows.Forms.MenuItem
    Friend WithEvents btnFilter As System.Windows.Forms.ComboBox
    Friend WithEvents File_Menu As System.Windows.Forms.ContextMenu
    Friend WithEvents btnDelete As System.Windows.Forms.MenuItem
    Friend WithEvents btnSave_File_Data As System.Windows.Forms.MenuItem
    Friend WithEvents btnCancel_Add_File_Data As System.Windows.Forms.MenuItem
    Friend WithEvents btnRemaining_Characters As System.Windows.Forms.MenuItem
    Friend WithEvents btnSort_Filedata As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents btnFile_Data_Options As System.Windows.Forms.MenuItem
    Friend WithEvents btnWordwrap As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents btnImport_External As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFiles As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnFormat_Data As System.Windows.Forms.MenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlReplace As System.Windows.Forms.Panel
    Friend WithEvents txtReplace As System.Windows.Forms.TextBox
    Friend WithEvents txtWith As System.Windows.Forms.TextBox
    Friend WithEvents btnReplace As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnOS_Programs As System.Windows.Forms.Button
    Friend WithEvents btnOS_Systems As System.Windows.Forms.Button
    Friend WithEvents btnOS_Documents As System.Windows.Forms.Button
    Friend WithEvents lblDIR As System.Windows.Forms.Label
    Friend WithEvents btnOS_Default As System.Windows.Forms.Button
    Friend WithEvents btnSort_and_Remove As System.Windows.Forms.MenuItem
#End Region
#Region "Declarations"


    ''' <summary>
    ''' Declaring the array with (8) sets its upper bound, so it has nine elements indexed 0 to 8,
    ''' and each element starts as Nothing.
    ''' </summary>
    Dim strMCFTag(8) As String
    ''' <summary>
    ''' Has the same bounds as strMCFTag, nine elements from 0 to 8, each starting as Nothing.
    ''' </summary>
    Dim strFile_Data(8) As String
    ''' <summary>
    ''' A Short starts at 0 and holds values from -32768 to 32767.
    ''' </summary>
    Dim idxFile_Data As Short
    ''' <summary>
    ''' Public, so code outside the form can read and set it; it is Nothing until assigned.
    ''' </summary>
    Public strCompany_Preset_Tag As String
    ''' <summary>
    ''' Starts as False when the form is created.
    ''' </summary>
    Dim blnEdit_Mode As Boolean
    ''' <summary>
    ''' A Short that starts at 0 until it is assigned.
    ''' </summary>
    Dim intSize_IN_Focused As Short
#End Region
End Class
