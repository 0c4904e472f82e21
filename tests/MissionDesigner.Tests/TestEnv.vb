' Shared set-up for the tests: GDM is shared state, so the tests run one at a time, each on a
' fresh copy of the shipped data, and modal windows are answered by a timer.
Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module TestEnv

    ''' <summary>
    ''' Clears the in-memory tables, points GDM's folders at a new copy of the shipped databases
    ''' and reads them as the program's start does. Returns the copy's folder (ending in "\").
    ''' </summary>
    Public Function Fresh_Data() As String
        Dim strBase As String = AppDomain.CurrentDomain.BaseDirectory
        Dim strDir As String = Path.Combine(Path.GetTempPath(), "md_tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strDir)
        For Each strFile As String In Directory.GetFiles(Path.Combine(strBase, "Database"))
            File.Copy(strFile, Path.Combine(strDir, Path.GetFileName(strFile)))
        Next
        ' An exception in an event the message loop dispatches (a timer tick, a BeginInvoke) leaves
        ' the modal loop and fails its own test, with no dialog left open for the next one.
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
        Tools.Tools.Create_Reg_Key("Encryption", "1")
        Tools.Tools.Create_Reg_Key("MDFirst_Use", "1")
        GDM.RFE.Enabled = True
        GDM.strDatabase_DIR = strDir & "\"
        GDM.strDatabase_Backup_DIR = strDir & "\Backups\"
        GDM.strGraphics_DIR = Path.Combine(strBase, "Graphics") & "\"
        GDM.strMD_DIR = GDM.strGraphics_DIR & "MD\"
        GDM.strPeople_DIR = GDM.strGraphics_DIR & "People\"
        For Each tbl As Array In New Array() {GDM.Data_People, GDM.Data_Servers, GDM.Data_MCFiles, GDM.Data_File_Presets,
                                              GDM.Data_Companies, GDM.Data_Dialogs, GDM.Data_Missions, GDM.Data_Ports}
            Array.Clear(tbl, 0, tbl.Length)
        Next
        Assert.True(Read_DB.db_Data_People() And Read_DB.db_Data_Servers() And Read_DB.db_Data_MCFiles() And
                    Read_DB.db_Data_File_Presets() And Read_DB.db_Data_Companies() And Read_DB.db_Data_Dialogs() And
                    Read_DB.db_Data_Missions() And Read_DB.db_Data_Ports() And Read_DB.db_Data_Passwords())
        Return GDM.strDatabase_DIR
    End Function

End Module

''' <summary>
''' Answers the modal windows the program opens during a test: message boxes get Answer and their
''' text is kept in Messages; a form of a type given to [On] is handed to the test's action once.
''' </summary>
Public Class Answers
    Implements IDisposable

    Private WithEvents tmrAnswer As New Timer With {.Interval = 50}
    Private ReadOnly Seen As New HashSet(Of Form)
    Private ReadOnly Actions As New Dictionary(Of Type, Action(Of Form))
    Public ReadOnly Messages As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK

    Public Sub New()
        tmrAnswer.Start()
    End Sub

    Public Sub [On](Of T As Form)(ByVal act As Action(Of T))
        Actions(GetType(T)) = Sub(f) act(DirectCast(f, T))
    End Sub

    ''' <summary>As [On](Of T), for a form type a test can't name, such as Mono's file dialog form.</summary>
    Public Sub [On](ByVal formType As Type, ByVal act As Action(Of Form))
        Actions(formType) = act
    End Sub

    ''' <summary>
    ''' Answers the next file dialogs as a user would: types strPath as the file name and clicks
    ''' Open or Save. Mono shows a file dialog as a form of its own, CommonDialog's DialogForm.
    ''' </summary>
    Public Sub OnFile(ByVal strPath As String)
        Actions(GetType(CommonDialog).GetNestedType("DialogForm", BindingFlags.NonPublic)) =
            Sub(f)
                Dim dlg As Object = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                DirectCast(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlg), ComboBox).Text = strPath
                DirectCast(GetType(FileDialog).GetField("openSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlg), Button).PerformClick()
                ' The dialog shows the same form again next time: answer that showing too.
                AddHandler f.VisibleChanged, AddressOf Forget_When_Hidden
            End Sub
    End Sub

    Private Sub Forget_When_Hidden(ByVal sender As Object, ByVal e As EventArgs)
        Dim frm As Form = DirectCast(sender, Form)
        If frm.Visible Then Return
        Seen.Remove(frm)
        RemoveHandler frm.VisibleChanged, AddressOf Forget_When_Hidden
    End Sub

    Private Sub tmrAnswer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrAnswer.Tick
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not frm.Visible OrElse Seen.Contains(frm) Then Continue For
            If frm.GetType().Name = "MessageBoxForm" Then
                Seen.Add(frm)
                Messages.Add(CStr(frm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm)))
                frm.DialogResult = Answer
            ElseIf Actions.ContainsKey(frm.GetType()) AndAlso frm.Modal Then
                Seen.Add(frm)
                Actions(frm.GetType())(frm)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmrAnswer.Stop()
        tmrAnswer.Dispose()
    End Sub
End Class
