Imports System.Math
Imports System.Data.OleDb

Partial Public Class sdindaten1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Being a Const, the value 7 is fixed at compile time and shared by every instance. Used as a
    ''' VB array upper bound, ReDim efelder1(eanz1) would give eight slots, indices 0 through 7.
    ''' </summary>
    Const eanz1 As Short = 7
    ''' <summary>
    ''' Declared without bounds, this array stays Nothing until a ReDim or an assignment gives it a
    ''' size, so indexing it before then throws a NullReferenceException. The same holds for
    ''' erlaubt1, efelder2, erlaubt2 and SD_Info.
    ''' </summary>
    Private efelder1() As String
    Private erlaubt1() As String

    ''' <summary>
    ''' Holds the same value as eanz1 but is a separate constant, so changing one leaves the other
    ''' at 7.
    ''' </summary>
    Const eanz2 As Short = 7
    Private efelder2() As String
    Private erlaubt2() As String

    ''' <summary>
    ''' Each WithEvents field moves its Handles-clause event handlers with the field. Assigning a
    ''' different control here unhooks the old control and hooks up the new one, and setting the
    ''' field to Nothing stops those handlers.
    ''' </summary>
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Friend access lets any code in the same assembly reach these controls, not only this form.
    ''' </summary>
    Friend WithEvents LabelAusfuehrung As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LabelSpezialVentilX As System.Windows.Forms.Label
    ''' <summary>
    ''' Not declared WithEvents, so no Handles clause can attach to it. Its type is the IContainer
    ''' interface, so any container implementation can be assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' A ToolTip is a component rather than a control: it never appears in a Controls collection,
    ''' and each control's tip text is stored in it through SetToolTip.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' ToolBar and ToolBarButton exist in .NET Framework Windows Forms but not in later .NET
    ''' versions. Moving the form off the Framework means replacing them, for example with a
    ''' ToolStrip.
    ''' </summary>
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    ''' <summary>
    ''' Old-style ToolBarButtons raise no Click event of their own. A click surfaces as the
    ''' ToolBar's ButtonClick event, whose arguments carry the pressed button, so ToolBarButton1, 2
    ''' and 3 are told apart there.
    ''' </summary>
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' Like ToolTip1, this is an extender component: help text and keywords are attached to
    ''' individual controls through it rather than stored on the controls.
    ''' </summary>
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelInfo2 As System.Windows.Forms.Label
    ''' <summary>
    ''' A PictureBox holds an Image reference, and assigning a new image does not dispose the
    ''' previous one.
    ''' </summary>
    Friend WithEvents PBVentilStatus As System.Windows.Forms.PictureBox
    Friend WithEvents LabelMatCodeM As System.Windows.Forms.Label
    Friend WithEvents ButtonInfoAN As System.Windows.Forms.Button
    Friend WithEvents LabelZube8 As System.Windows.Forms.Label
    Friend WithEvents LabelZube7 As System.Windows.Forms.Label
    Friend WithEvents LabelZube6 As System.Windows.Forms.Label
    Friend WithEvents LabelZube5 As System.Windows.Forms.Label
    Friend WithEvents LabelZube4 As System.Windows.Forms.Label
    Friend WithEvents LabelZube3 As System.Windows.Forms.Label
    Friend WithEvents LabelZube2 As System.Windows.Forms.Label
    Friend WithEvents LabelZube1 As System.Windows.Forms.Label
    Friend WithEvents LabelFlangeE As System.Windows.Forms.Label
    Friend WithEvents LabelCap As System.Windows.Forms.Label
    Friend WithEvents LabelSeat As System.Windows.Forms.Label
    Friend WithEvents LabelMatcodeMark As System.Windows.Forms.Label
    Friend WithEvents LabelMatCode As System.Windows.Forms.Label
    Friend WithEvents LabelStueckzahl As System.Windows.Forms.Label
    Friend WithEvents LabelSKB As System.Windows.Forms.Label
    Friend WithEvents LabelDS As System.Windows.Forms.Label
    Friend WithEvents LabelStellring As System.Windows.Forms.Label
    Friend WithEvents LabelHaube As System.Windows.Forms.Label
    Friend WithEvents LabelSerie As System.Windows.Forms.Label
    ''' <summary>
    ''' RadioButtons with AutoCheck on uncheck each other only when they share the same parent
    ''' container, so moving one of these two into another panel or group box ends the either-or
    ''' choice.
    ''' </summary>
    Friend WithEvents option1_0 As System.Windows.Forms.RadioButton
    Friend WithEvents option1_1 As System.Windows.Forms.RadioButton
    Friend WithEvents PanelInfo As System.Windows.Forms.Panel
    Friend WithEvents ButtonInfo As System.Windows.Forms.Button
    ''' <summary>
    ''' A RichTextBox keeps formatted content in its Rtf property alongside the plain Text;
    ''' assigning Text replaces the content and drops its formatting.
    ''' </summary>
    Friend WithEvents RTB1 As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBoxErgebnis As System.Windows.Forms.GroupBox
    Friend WithEvents LabelErgebnisOK1 As System.Windows.Forms.Label
    Friend WithEvents PBergebnisOK1 As System.Windows.Forms.PictureBox
    Friend WithEvents PBErgebnisNO As System.Windows.Forms.PictureBox
    Friend WithEvents LabelErgebnisOK As System.Windows.Forms.Label
    Friend WithEvents LabelErgebnisWARN As System.Windows.Forms.Label
    Friend WithEvents PBergebnisWARN As System.Windows.Forms.PictureBox
    Friend WithEvents PBErgebnisOK As System.Windows.Forms.PictureBox
    Friend WithEvents LabelErgebnisINFO As System.Windows.Forms.Label
    Friend WithEvents PBErgebnisINFO As System.Windows.Forms.PictureBox
    Friend WithEvents LabelErgebnisNO As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A ListBox reports SelectedIndex -1 when nothing is selected, so code reading the selection
    ''' must handle that case before indexing Items.
    ''' </summary>
    Friend WithEvents List1_2 As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents List1_1 As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents List1_0 As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents List2_1a As System.Windows.Forms.ListBox
    ''' <summary>
    ''' C2_0 to C2_7 and Text2_0 to Text2_7 run through indices 0 to 7, eight of each, matching the
    ''' eight slots an upper bound of 7 gives; adding a ninth means declaring both a new CheckBox
    ''' and a new TextBox field.
    ''' </summary>
    Friend WithEvents C2_0 As System.Windows.Forms.CheckBox
    Friend WithEvents Text2_0 As System.Windows.Forms.TextBox
    Friend WithEvents C2_1 As System.Windows.Forms.CheckBox
    Friend WithEvents Text2_1 As System.Windows.Forms.TextBox
    Friend WithEvents C2_2 As System.Windows.Forms.CheckBox
    Friend WithEvents Text2_2 As System.Windows.Forms.TextBox
    Friend WithEvents C2_3 As System.Windows.Forms.CheckBox
    Friend WithEvents Text2_3 As System.Windows.Forms.TextBox
    Friend WithEvents C2_4 As System.Windows.Forms.CheckBox
    Friend WithEvents Text2_4 As System.Windows.Forms.TextBox
    Friend WithEvents C2_5 As System.Windows.Forms.CheckBox
    Friend WithEvents Text2_5 As System.Windows.Forms.TextBox
    Friend WithEvents C2_6 As System.Windows.Forms.CheckBox
    Friend WithEvents Text2_6 As System.Windows.Forms.TextBox
    Friend WithEvents C2_7 As System.Windows.Forms.CheckBox
    Friend WithEvents Text2_7 As System.Windows.Forms.TextBox
    Friend WithEvents List2_1 As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents List2_0a As System.Windows.Forms.ListBox
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents Text1_2 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_1 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_0 As System.Windows.Forms.TextBox
    Friend WithEvents List2_0 As System.Windows.Forms.ListBox
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' ADLabelEx comes from the ActiveDev namespace outside System.Windows.Forms, so these fields
    ''' compile only while the assembly defining that type is referenced.
    ''' </summary>
    Friend WithEvents LabelM1 As ActiveDev.ADLabelEx
    Friend WithEvents LabelM2 As ActiveDev.ADLabelEx
    ''' <summary>
    ''' Text1_0 to Text1_7 make eight text boxes declared out of order. Field order has no effect on
    ''' tab order or layout, which follow each control's TabIndex and position.
    ''' </summary>
    Friend WithEvents Text1_7 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_6 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_5 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_4 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_3 As System.Windows.Forms.TextBox
    Friend WithEvents LabelM7 As ActiveDev.ADLabelEx
    Friend WithEvents LabelM6 As ActiveDev.ADLabelEx
    Friend WithEvents LabelM5 As ActiveDev.ADLabelEx
    Friend WithEvents LabelM4 As ActiveDev.ADLabelEx
    Friend WithEvents LabelM3 As ActiveDev.ADLabelEx
    ''' <summary>
    ''' Label1_0 to Label1_5 stop at six, two fewer than the eight Text1 boxes, so any loop pairing
    ''' them by index must not go past 5.
    ''' </summary>
    Friend WithEvents Label1_0 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_1 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_2 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_3 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_4 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_5 As ActiveDev.ADLabelEx
    ''' <summary>
    ''' Declaration order of WithEvents fields does not matter for event wiring, since each Handles
    ''' clause binds to its field by name.
    ''' </summary>
    Friend WithEvents LabelDNE As System.Windows.Forms.Label

End Class
