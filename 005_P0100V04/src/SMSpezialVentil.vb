' Declares the fields of a Windows Forms dialog: a toolbar with one button, an image list, tooltip
' and help providers, a panel, a check box, five group boxes, seven text boxes numbered Text1_0 to
' Text1_6, six labels named linie1 to linie6, many numbered labels, and a few private state
' fields. Because every control field is WithEvents, any method with a Handles clause on it stays
' attached to whichever control the field currently holds. Importing System.Math lets Math members
' be called here without the Math prefix.
Imports System.Math
Partial Public Class SMSpezialVentil
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' As a Const this is fixed at compile time, and being Short, any value given here must lie
    ''' between -32768 and 32767.
    ''' </summary>
    Private Const eanz1 As Short = 0
    ''' <summary>
    ''' Declared without bounds, this array is Nothing until it is assigned or sized with ReDim, so
    ''' indexing it before then throws a NullReferenceException.
    ''' </summary>
    Private efelder1() As String
    ''' <summary>
    ''' Like efelder1, this is Nothing until assigned or sized with ReDim, and reading an element
    ''' earlier fails the same way.
    ''' </summary>
    Private erlaubt1() As String
    ''' <summary>
    ''' A Boolean field starts as False, so it stays False until some code sets it.
    ''' </summary>
    Private NichtAusfuehren As Boolean
    ''' <summary>
    ''' Stays Nothing until assigned; as an IContainer it can hold components so that disposing it
    ''' disposes them together.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' A HelpProvider shows help for the controls it is linked to when the user presses F1 while
    ''' one of them has focus.
    ''' </summary>
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' The linie labels run from 1 to 6 but are declared with linie6 before linie5; they are
    ''' matched by name, not by order.
    ''' </summary>
    Friend WithEvents linie1 As System.Windows.Forms.Label
    Friend WithEvents linie2 As System.Windows.Forms.Label
    Friend WithEvents linie3 As System.Windows.Forms.Label
    Friend WithEvents linie4 As System.Windows.Forms.Label
    Friend WithEvents linie6 As System.Windows.Forms.Label
    Friend WithEvents linie5 As System.Windows.Forms.Label
    ''' <summary>
    ''' The seven Text1_ boxes are declared in the order 5, 6, 4, 3, 2, 1, 0, so their declaration
    ''' order does not match their number suffixes.
    ''' </summary>
    Friend WithEvents Text1_5 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_6 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_4 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_3 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_2 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_1 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_0 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
End Class
