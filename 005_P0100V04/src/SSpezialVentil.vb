' Declares a Windows Forms window: the fields for its designer-managed controls, plus three
' private fields and a constant. The controls are a toolbar with one button, an image list, a
' tooltip, a help provider, a panel, a check box, five group boxes, many labels and seven text
' boxes. Because the class is Partial, these fields join the class's other declarations to make
' one type. Anything that reads or changes them goes through the form instance, since none of the
' fields is Shared.
Partial Public Class SSpezialVentil

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A Short constant fixed at zero, so it takes no storage per instance and cannot be changed at
    ''' run time.
    ''' </summary>
    Private Const eanz1 As Int16 = 0
    ''' <summary>
    ''' Declared without a size, so this array is Nothing until something assigns it. Indexing it or
    ''' reading its Length before then throws a NullReferenceException.
    ''' </summary>
    Dim efelder1() As String
    ''' <summary>
    ''' Like the array above, this stays Nothing until it is assigned, so code must assign it before
    ''' it indexes it.
    ''' </summary>
    Dim erlaubt1() As String
    ''' <summary>
    ''' A Boolean field, False when the form is constructed. It keeps its value for the life of the
    ''' instance unless it is set again.
    ''' </summary>
    Dim NichtAusfuehren As Boolean

#Region "Vom Windows Form-Designer generierter Code"

    ''' <summary>
    ''' Holds components that must be disposed together with the form. It stays Nothing until it is
    ''' assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach event handlers to these controls. Assigning a new
    ''' object to one of these fields moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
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
    Friend WithEvents linie1 As System.Windows.Forms.Label
    Friend WithEvents linie2 As System.Windows.Forms.Label
    Friend WithEvents linie3 As System.Windows.Forms.Label
    Friend WithEvents linie4 As System.Windows.Forms.Label
    ''' <summary>
    ''' The text boxes are separate fields rather than a control array, so any loop over them has to
    ''' name each field explicitly.
    ''' </summary>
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
    Friend WithEvents Text2_9 As System.Windows.Forms.TextBox
    Friend WithEvents Text2_8 As System.Windows.Forms.TextBox
#End Region

End Class
