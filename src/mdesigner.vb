Imports System, System.IO, System.Collections.Specialized
Imports tools.DB_Functions

Partial Public Class mdesigner
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls with Handles clauses. Assigning a different
    ''' object to a field moves those handlers onto the new object.
    ''' </summary>
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtMission_Title As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents btnSave_Mission As System.Windows.Forms.MenuItem
    Friend WithEvents btnExit_MD As System.Windows.Forms.MenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnDeadline As System.Windows.Forms.Button
    Friend WithEvents lblPlayer_Trust As System.Windows.Forms.Label
    Friend WithEvents Player_Trust As System.Windows.Forms.HScrollBar
    Friend WithEvents pnlMCFiles As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblPool_Label As System.Windows.Forms.Label
    ''' <summary>
    ''' This is declared as a ComboBox, so it raises selection events rather than a button's click.
    ''' </summary>
    Friend WithEvents btnFilter As System.Windows.Forms.ComboBox
    Friend WithEvents lstPool_Files As System.Windows.Forms.ListBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lstMCFiles As System.Windows.Forms.ListBox
    Friend WithEvents txtInsertion_Key As System.Windows.Forms.TextBox
    Friend WithEvents lstRemoval_Key As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lstFunder As System.Windows.Forms.ComboBox
    Friend WithEvents lstTarget_Server As System.Windows.Forms.ComboBox
    Friend WithEvents lstTarget_Company As System.Windows.Forms.ComboBox
    Friend WithEvents btnTrust_Earned As System.Windows.Forms.Button
    Friend WithEvents lblTrust_Earned As System.Windows.Forms.Label
    Friend WithEvents btnTrust_Lost As System.Windows.Forms.Button
    Friend WithEvents lblTrust_Lost As System.Windows.Forms.Label
    Friend WithEvents Capital_Loss As System.Windows.Forms.HScrollBar
    Friend WithEvents btnAdd_MCFile As System.Windows.Forms.Button
    Friend WithEvents btnRemove_MCFile As System.Windows.Forms.Button
    Friend WithEvents btnEdit_MCFiles As System.Windows.Forms.MenuItem
    Friend WithEvents lblMission_Pays As System.Windows.Forms.Label
    Friend WithEvents Payment As System.Windows.Forms.HScrollBar
    Friend WithEvents lstCompleted As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lstContinued_Mission As System.Windows.Forms.ComboBox
    Friend WithEvents lstRetaliation_Mission As System.Windows.Forms.ComboBox
    Friend WithEvents lblCapital_Loss As System.Windows.Forms.Label
    Friend WithEvents pnlKeys As System.Windows.Forms.Panel
    Friend WithEvents btnMission_Briefing As System.Windows.Forms.Button
    Friend WithEvents btnNews_Broadcast As System.Windows.Forms.Button
    Friend WithEvents txtDialog As System.Windows.Forms.TextBox
    Friend WithEvents btnEMail_Failure As System.Windows.Forms.Button
    Friend WithEvents btnEMail_Successful As System.Windows.Forms.Button
    Friend WithEvents btnNews_Successfull As System.Windows.Forms.Button
    Friend WithEvents btnNews_Failure As System.Windows.Forms.Button
    Friend WithEvents btnGenerate_Dialog As System.Windows.Forms.Button
    ''' <summary>
    ''' This is declared as a Label despite its prefix, so it can be clicked but cannot be reached
    ''' with the Tab key the way a Button can.
    ''' </summary>
    Friend WithEvents btnDialog_Resize As System.Windows.Forms.Label
    Friend WithEvents Dialog_Box As System.Windows.Forms.GroupBox
    Friend WithEvents Details_Box As System.Windows.Forms.GroupBox
    Friend WithEvents btnEmail_Dialog As System.Windows.Forms.Button
    Friend WithEvents lblDialog As System.Windows.Forms.Label


    ' =========================================================
    '                 Form Level Variables
    ' =========================================================
    '   These variables are used throughout the Form, as they
    ' are really properties of the form, and should be retained
    ' as long as the form is open.
    ' =========================================================


    'This variable can be set if the user wants to override
    'Design_Mode - This forces the mission editor to fork
    'into Game_Only Mode - only call Game_Mode_Select if you
    'explicitly want the user to edit GAME specific details!!
    '-------------------------------------------------------
    Public blnGame_Only_Override As Boolean


    'Used to check for unsaved changes when user tries to close
    '-------------------------------------------------------
    Dim blnSaved As Boolean


    'Flag to indicate status of form    
    '----------------------------

    'Whether we are editing an existing mission or creating 
    'a new mission. 
    Dim blnEdit_Mode As Boolean

    'Store the original mission code - to enable it to be overwritten.
    'This must be done to ensure uniqueness of Mission Titles!
    '---------------------------
    Dim strEdit_Mode_Original_Mission_Title As String


    'Set to True when the Form_Load function is initialising
    'Used in Call_lstCompanyPresets_SelectedIndexChanged to
    'determine whether or not to over write company specific 
    'details for this mission - if not during Form_Load!
    '-----------------------------------------------------
    Dim blnLoading As Boolean


    'When adding a mission, sometimes we'd like to be able
    'to use presets to choose a target company + server
    '---------------------------
    Private strCompany_Preset_Tag As String
    ''' <summary>
    ''' The bound is the upper index, so this array has four elements, 0 to 3.
    ''' </summary>
    Private strTarget_Server_IP(3) As String


    'Used if the user tries to remove a company from the mission file list
    'and it has left companies in the same Key uncovered!
    '---------------------------
    Private strInsertion_Keys(20), strRemoval_Keys(20) As String

    'flags to indicate which item has focus for the key list boxes
    '------------------------------------------------------------
    Dim idxPrevious_MCF As Short, idxPrevious_Target_Company As Short

    'Set while a No puts the previous target company back, so
    'that change does not run the target company handler again
    '------------------------------------------------------------
    Dim blnRestoring_Target_Company As Boolean




    'Mission Dialog Details Storage
    '----------------------------------------------------
    Dim intDialog_Mode As Short = Dialog_Modes.Briefing 'Flag to indicate which dialog is currently displayed
    ''' <summary>
    ''' One As clause types all five names as String. Each starts as Nothing, so code reading a text
    ''' that was never assigned must allow for Nothing rather than an empty string. Each dialog's
    ''' text is held here separately because only the single txtDialog box is declared to show them.
    ''' </summary>
    Dim strBriefing, _
        strBroadcast_Successfull, strBroadcast_Failure, _
        strEMail_Successfull, strEMail_Failure As String


    ''' <summary>
    ''' The controls declared above are Nothing until InitializeComponent assigns them, so it must
    ''' run before anything else in the constructor uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when the finalizer calls this, and managed objects must not be
        ' touched then. components stays Nothing unless something assigns it, so it is checked
        ' before use.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, even when components is Nothing, so the form and its child
        ' controls are still released.
        MyBase.Dispose(disposing)
    End Sub

End Class
