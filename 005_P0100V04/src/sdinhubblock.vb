' Holds the field state and the designer-declared controls of a Windows Forms form, plus its
' constructor and disposal. The constructor calls InitializeComponent, and WithEvents on each
' control field lets methods attach to that control's events with Handles clauses. Dispose
' releases the components container only on explicit disposal, then always passes control to the
' base Form. Option Strict Off permits late binding and implicit narrowing conversions throughout
' the class.
Option Strict Off
Option Explicit On

Partial Public Class sdinhubblock
    Inherits System.Windows.Forms.Form
	Const eanz1 As Short = 3
    ''' <summary>
    ''' Declared without bounds, so this array is Nothing until it is assigned or ReDim'd, and
    ''' indexing it earlier throws.
    ''' </summary>
    Dim efelder1() As String
    Dim erlaubt1() As String
	Dim NichtAusfuehren As Boolean = True
    Dim iAnsi As Integer = 0
    ''' <summary>
    ''' The upper bound is 10, so the array has 11 elements, indices 0 through 10.
    ''' </summary>
    Dim SD_Info(10) As String

#Region "Vom Windows Form Designer generierter Code "
	Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

    'Erforderlich für den Windows Form Designer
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
    ''' The WithEvents control fields stay Nothing until they are assigned, so code that touches a
    ''' control must run after InitializeComponent returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt Dispose, um die Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call, not during finalization, so managed
        ' components are released only then.
        If disposing Then
            ' The components container can be Nothing, so it is checked before being disposed.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' Runs whatever disposing is, letting the base Form release its window handle and child
        ' controls.
        MyBase.Dispose(disposing)
    End Sub
#End Region
End Class
