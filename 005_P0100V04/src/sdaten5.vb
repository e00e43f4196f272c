' Declares the fields of a Windows Forms dialog as one part of a partial class. It holds two
' numbered families of entry controls: Text1_n and Text2_n text boxes, each with captions, unit
' labels and unit buttons. It also holds a grid of LabelQS labels, info panels, a toolbar and
' helper components. Each control is declared WithEvents, so handlers in any part of the class can
' bind to it with Handles clauses. The constants and string arrays share the suffixes 1 and 2 with
' those families.
Partial Public Class sdaten5
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

    ''' <summary>
    ''' Int16 constant fixed at 15 for the first family; being Const, it cannot change at run time.
    ''' </summary>
    Const eanz1 As Int16 = 15
    ''' <summary>
    ''' Declared without bounds, so efelder1, erlaubt1 and their group-2 twins stay Nothing until
    ''' some code assigns or ReDims them, and indexing them before that throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim efelder1() As String
    Dim erlaubt1() As String
    ''' <summary>
    ''' Second-family counterpart of eanz1, fixed at 3.
    ''' </summary>
    Const eanz2 As Int16 = 3
    Dim efelder2() As String
    Dim erlaubt2() As String

    ''' <summary>
    ''' As a class-level Boolean, NichtAusfuehren starts as False each time the form is created.
    ''' </summary>
    Dim NichtAusfuehren As Boolean


    ''' <summary>
    ''' Like the other unsized arrays, Querschnitt_Info is Nothing until it is allocated.
    ''' </summary>
    Dim Querschnitt_Info() As String

    ''' <summary>
    ''' The LabelQS labels are named by a first index 1 to 4 and a second index 0 to 2, twelve in
    ''' all.
    ''' </summary>
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelQS1_2 As System.Windows.Forms.Label
    Friend WithEvents LabelQS4_2 As System.Windows.Forms.Label
    Friend WithEvents LabelQS3_2 As System.Windows.Forms.Label
    Friend WithEvents LabelQS2_2 As System.Windows.Forms.Label
    Friend WithEvents LabelQS1_1 As System.Windows.Forms.Label
    Friend WithEvents LabelQS4_1 As System.Windows.Forms.Label
    Friend WithEvents LabelQS3_1 As System.Windows.Forms.Label
    Friend WithEvents LabelQS2_1 As System.Windows.Forms.Label
    Friend WithEvents LabelQS1_0 As System.Windows.Forms.Label
    Friend WithEvents LabelQS4_0 As System.Windows.Forms.Label
    Friend WithEvents LabelQS3_0 As System.Windows.Forms.Label
    Friend WithEvents LabelQS2_0 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Text2_1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Label2_1 is an ActiveDev.ADLabelEx like the Label1_n captions, while Label2_2 and Label2_3
    ''' are plain Labels, so the second family's captions do not share one type.
    ''' </summary>
    Friend WithEvents Label2_1 As ActiveDev.ADLabelEx
    Friend WithEvents LabelUnit2_1 As System.Windows.Forms.Label
    Friend WithEvents Text2_3 As System.Windows.Forms.TextBox
    Friend WithEvents Text2_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2_3 As System.Windows.Forms.Label
    Friend WithEvents Label2_2 As System.Windows.Forms.Label
    Friend WithEvents ButtonQS As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents CBAuslegungsdaten As System.Windows.Forms.CheckBox
    Friend WithEvents Text1_14 As System.Windows.Forms.TextBox
    Friend WithEvents LabelUnit1_14 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_14 As System.Windows.Forms.Button
    Friend WithEvents Label1_14 As ActiveDev.ADLabelEx
    Friend WithEvents Text1_15 As System.Windows.Forms.TextBox
    Friend WithEvents LabelUnit1_15 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_15 As System.Windows.Forms.Button
    Friend WithEvents GBInfo2 As System.Windows.Forms.GroupBox
    Friend WithEvents RTB3 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label1_15 As ActiveDev.ADLabelEx
    'Erforderlich für den Windows Form-Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' ToolTip1 and HelpProvider1 are extender components that attach tip text and help to other
    ''' controls rather than showing anything themselves.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' On this classic ToolBar, clicks arrive as the toolbar's ButtonClick event, with the pressed
    ''' ToolBarButton passed in the event arguments.
    ''' </summary>
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Text1_0 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_0 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_1 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_2 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_3 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_4 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_5 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_21 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_22 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_23 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_20 As ActiveDev.ADLabelEx
    Friend WithEvents Text1_1 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_2 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_3 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_10 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
#End Region

End Class
