' Part of a Windows Forms dialog holding the control fields, some form-level state, the
' constructor and the disposal logic. The constructor builds the controls through
' InitializeComponent, and Dispose releases the components container before the base form cleans
' up.
Partial Public Class vsehubblock
    Inherits System.Windows.Forms.Form

    Private Const eanz1 As Int16 = 3

    ''' <summary>
    ''' Both arrays stay Nothing until assigned, so indexing them before then throws.
    ''' </summary>
    Private efelder1 As String()
    Private erlaubt1 As String()

    ''' <summary>
    ''' Starts as True for every new instance.
    ''' </summary>
    Private NichtAusfuehren As Boolean = True

    ''' <summary>
    ''' Declared with upper bound 10, so it holds 11 strings, indices 0 through 10, each Nothing
    ''' until assigned.
    ''' </summary>
    Private VSE_Info(10) As String

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1_4 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_7 As System.Windows.Forms.Label
    Friend WithEvents Label1_6 As System.Windows.Forms.Label
    Friend WithEvents Label1_8 As System.Windows.Forms.Label
    Friend WithEvents Label1_9 As System.Windows.Forms.Label
    Friend WithEvents Label1_5 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_13 As System.Windows.Forms.Label
    Friend WithEvents Label1_15 As System.Windows.Forms.Label
    Friend WithEvents Label1_11 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_12 As System.Windows.Forms.Label
    Friend WithEvents Label1_14 As System.Windows.Forms.Label
    Friend WithEvents Label1_10 As ActiveDev.ADLabelEx
    Friend WithEvents RTB1 As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelUnit1_0 As System.Windows.Forms.Label
    Friend WithEvents Label1_0 As ActiveDev.ADLabelEx
    Friend WithEvents Text1_0 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelUnit1_1 As System.Windows.Forms.Label
    Friend WithEvents Text1_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_1 As ActiveDev.ADLabelEx
    Friend WithEvents LabelUnit1_2 As System.Windows.Forms.Label
    Friend WithEvents Label1_2 As ActiveDev.ADLabelEx

    ''' <summary>
    ''' InitializeComponent must run before any code touching the WithEvents control fields, since
    ''' those fields are Nothing until it creates them.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    ''' <summary>
    ''' The components container is disposed only when disposing is True, meaning a call through
    ''' Dispose() rather than from the finalizer. The null check covers a form whose container was
    ''' never created.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths and comes last, so the base form can release its own resources after
        ' the container.
        MyBase.Dispose(disposing)
    End Sub

End Class
