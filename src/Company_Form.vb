Partial Public Class company
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only when Dispose is called from code, not from the finalizer. Managed
        ' components are released only on that path.
        If disposing Then
            ' components stays Nothing when the designer adds no container-owned components, so
            ' the check is needed before calling Dispose.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' This runs whether or not disposing is True, so the base form always releases its own
        ' resources. Keep it last so the components above are gone first.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


    Friend WithEvents lblcomp36 As System.Windows.Forms.Label
    Friend WithEvents lblcomp35 As System.Windows.Forms.Label
    Friend WithEvents lblcomp34 As System.Windows.Forms.Label
    Friend WithEvents lblcomp33 As System.Windows.Forms.Label
    Friend WithEvents lblcomp32 As System.Windows.Forms.Label
    Friend WithEvents lblcomp31 As System.Windows.Forms.Label
    Friend WithEvents lblcomp30 As System.Windows.Forms.Label
#End Region

    ''' <summary>
    ''' Starts True while the other flags start False. VB runs field initializers right after
    ''' MyBase.New and before InitializeComponent, so any handler that checks this flag sees True
    ''' while the designer code assigns control values.
    ''' </summary>
    Private Loading_Company_Data As Boolean = True

End Class
