' Declares the state and control fields of START, a window that inherits
' System.Windows.Forms.Form. The state is seven numbered groups, each pairing an Int16 count
' constant with two string arrays, plus two fields (a Boolean and an Integer). The controls are
' the panels, tab pages, labels, text boxes, unit buttons, combo box, rich text box, chart and
' list column headers that make up the window. The arrays are declared without bounds, so each one
' stays Nothing until it is given elements. The controls likewise stay Nothing until instances are
' assigned to their fields.
Partial Public Class START
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The eanz constants for groups 0 to 6 are 0, 13, 15, 21, 21, 21 and 20, each sitting beside
    ''' the efelder and erlaubt arrays with the same digit. As Const values they are fixed at
    ''' compile time, so changing one changes every place that reads it after recompiling. Group 0
    ''' has a count of zero, so a loop such as For i = 0 To eanz0 - 1 runs no times.
    ''' </summary>
    Private Const eanz0 As Int16 = 0
    ''' <summary>
    ''' Declared without bounds, so efelder0 is Nothing until it is assigned or ReDim'd. Reading an
    ''' element before then throws a NullReferenceException. The same holds for every efelder and
    ''' erlaubt array below.
    ''' </summary>
    Dim efelder0() As String
    Dim erlaubt0() As String
    ''' <summary>
    ''' eanz1 is 13, while the next group's constant is 15, so groups 1 and 2 are not
    ''' interchangeable when sized or looped by their own constant.
    ''' </summary>
    Private Const eanz1 As Int16 = 13
    Dim efelder1() As String
    Dim erlaubt1() As String
    Private Const eanz2 As Int16 = 15
    Dim efelder2() As String
    Dim erlaubt2() As String
    ''' <summary>
    ''' Groups 3, 4 and 5 all use 21, and group 6 uses 20. Code that loops one group with another
    ''' group's constant only lines up among groups 3 to 5.
    ''' </summary>
    Private Const eanz3 As Int16 = 21
    Dim efelder3() As String
    Dim erlaubt3() As String
    Private Const eanz4 As Int16 = 21
    Dim efelder4() As String
    Dim erlaubt4() As String
    Private Const eanz5 As Int16 = 21
    Dim efelder5() As String
    Dim erlaubt5() As String
    Private Const eanz6 As Int16 = 20
    Dim efelder6() As String
    Dim erlaubt6() As String

    ''' <summary>
    ''' Being a Boolean field, it starts as False, so nothing is suppressed until something sets it
    ''' to True.
    ''' </summary>
    Dim NichtAusfuehren As Boolean ' Wenn TRUE, dann aktuelle Funktion nicht ausführen
    ''' <summary>
    ''' An Integer field that starts at 0 until something assigns it.
    ''' </summary>
    Dim WORDDummyErlaubt As Integer

    ''' <summary>
    ''' Every control field is Friend WithEvents, so other classes in the same assembly can reach
    ''' it. Any method bound to it by a Handles clause is rewired to whichever object is later
    ''' assigned to the field. Assigning Nothing detaches those handlers.
    ''' </summary>
    Friend WithEvents Paneldaten As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label2_0 As System.Windows.Forms.Label
    ''' <summary>
    ''' The text boxes from TextA_qm to TextH_tb share suffixes _qm, _bez, _pb and _tb across letter
    ''' groups A to H. Group A declares only TextA_qm here, so code that walks all four suffixes for
    ''' every letter must not assume TextA_bez, TextA_pb or TextA_tb exist as fields.
    ''' </summary>
    Friend WithEvents TextC_qm As System.Windows.Forms.TextBox
    Friend WithEvents TextC_bez As System.Windows.Forms.TextBox
    Friend WithEvents TextC_pb As System.Windows.Forms.TextBox
    Friend WithEvents TextC_tb As System.Windows.Forms.TextBox
    Friend WithEvents TextB_qm As System.Windows.Forms.TextBox
    Friend WithEvents TextB_bez As System.Windows.Forms.TextBox
    Friend WithEvents TextB_pb As System.Windows.Forms.TextBox
    Friend WithEvents TextB_tb As System.Windows.Forms.TextBox
    Friend WithEvents TextA_qm As System.Windows.Forms.TextBox
    Friend WithEvents TextF_qm As System.Windows.Forms.TextBox
    Friend WithEvents TextF_bez As System.Windows.Forms.TextBox
    Friend WithEvents TextF_pb As System.Windows.Forms.TextBox
    Friend WithEvents TextF_tb As System.Windows.Forms.TextBox
    Friend WithEvents TextE_qm As System.Windows.Forms.TextBox
    Friend WithEvents TextE_bez As System.Windows.Forms.TextBox
    Friend WithEvents TextE_pb As System.Windows.Forms.TextBox
    Friend WithEvents TextE_tb As System.Windows.Forms.TextBox
    Friend WithEvents TextD_qm As System.Windows.Forms.TextBox
    Friend WithEvents TextD_bez As System.Windows.Forms.TextBox
    Friend WithEvents TextD_pb As System.Windows.Forms.TextBox
    Friend WithEvents TextD_tb As System.Windows.Forms.TextBox
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents TextG_qm As System.Windows.Forms.TextBox
    Friend WithEvents TextG_bez As System.Windows.Forms.TextBox
    Friend WithEvents TextG_pb As System.Windows.Forms.TextBox
    Friend WithEvents TextG_tb As System.Windows.Forms.TextBox
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents TextH_qm As System.Windows.Forms.TextBox
    Friend WithEvents TextH_bez As System.Windows.Forms.TextBox
    Friend WithEvents TextH_pb As System.Windows.Forms.TextBox
    Friend WithEvents TextH_tb As System.Windows.Forms.TextBox
    Friend WithEvents Text5_6 As System.Windows.Forms.TextBox
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents Label138 As System.Windows.Forms.Label
    Friend WithEvents Text5_5 As System.Windows.Forms.TextBox
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents Label140 As System.Windows.Forms.Label
    Friend WithEvents Text5_4 As System.Windows.Forms.TextBox
    Friend WithEvents Label141 As System.Windows.Forms.Label
    Friend WithEvents Label142 As System.Windows.Forms.Label
    Friend WithEvents Text5_3 As System.Windows.Forms.TextBox
    Friend WithEvents Label143 As System.Windows.Forms.Label
    Friend WithEvents Label144 As System.Windows.Forms.Label
    Friend WithEvents Text5_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label145 As System.Windows.Forms.Label
    Friend WithEvents Label146 As System.Windows.Forms.Label
    Friend WithEvents Text5_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label147 As System.Windows.Forms.Label
    Friend WithEvents Label148 As System.Windows.Forms.Label
    Friend WithEvents Text5_0 As System.Windows.Forms.TextBox
    Friend WithEvents Label149 As System.Windows.Forms.Label
    ''' <summary>
    ''' PanelDiagramm_OpenAngle and PanelDiagramm_OpenAngle1 are separate Panel fields, as are the
    ''' two PanelDiagramm_Zeta panels below. Each is its own object with its own events.
    ''' </summary>
    Friend WithEvents PanelDiagramm_OpenAngle As System.Windows.Forms.Panel
    Friend WithEvents LabelY As System.Windows.Forms.Label
    Friend WithEvents LabelX As System.Windows.Forms.Label
    Friend WithEvents PanelDiagramm_OpenAngle1 As System.Windows.Forms.Panel
    Friend WithEvents LabelBezD1 As System.Windows.Forms.Label
    Friend WithEvents LabelBezD As System.Windows.Forms.Label
    Friend WithEvents LabelBezC1 As System.Windows.Forms.Label
    Friend WithEvents LabelBezC As System.Windows.Forms.Label
    Friend WithEvents LabelBezB1 As System.Windows.Forms.Label
    Friend WithEvents LabelBezB As System.Windows.Forms.Label
    Friend WithEvents LabelBezA1 As System.Windows.Forms.Label
    Friend WithEvents LabelBezA As System.Windows.Forms.Label
    Friend WithEvents LabelBezF1 As System.Windows.Forms.Label
    Friend WithEvents LabelBezF As System.Windows.Forms.Label
    Friend WithEvents LabelBezE1 As System.Windows.Forms.Label
    Friend WithEvents LabelBezE As System.Windows.Forms.Label
    Friend WithEvents Label153 As System.Windows.Forms.Label
    Friend WithEvents Label157 As System.Windows.Forms.Label
    Friend WithEvents Label156 As System.Windows.Forms.Label
    Friend WithEvents Label155 As System.Windows.Forms.Label
    Friend WithEvents Label154 As System.Windows.Forms.Label
    Friend WithEvents Label152 As System.Windows.Forms.Label
    Friend WithEvents Label151 As System.Windows.Forms.Label
    Friend WithEvents Label150 As System.Windows.Forms.Label
    Friend WithEvents Label159 As System.Windows.Forms.Label
    Friend WithEvents Label158 As System.Windows.Forms.Label
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Chart2 comes from System.Windows.Forms.DataVisualization.Charting, so the project must
    ''' reference that assembly for this class to compile.
    ''' </summary>
    Friend WithEvents Chart2 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Label160 As System.Windows.Forms.Label
    Friend WithEvents Label161 As System.Windows.Forms.Label
    Friend WithEvents Label162 As System.Windows.Forms.Label
    Friend WithEvents Label163 As System.Windows.Forms.Label
    Friend WithEvents Label164 As System.Windows.Forms.Label
    Friend WithEvents Label165 As System.Windows.Forms.Label
    Friend WithEvents Label166 As System.Windows.Forms.Label
    Friend WithEvents Label167 As System.Windows.Forms.Label
    Friend WithEvents Label168 As System.Windows.Forms.Label
    Friend WithEvents LabelY1 As System.Windows.Forms.Label
    Friend WithEvents LabelX1 As System.Windows.Forms.Label
    Friend WithEvents PanelDiagramm_Zeta As System.Windows.Forms.Panel
    Friend WithEvents PanelDiagramm_Zeta1 As System.Windows.Forms.Panel
    Friend WithEvents LabelBezF3 As System.Windows.Forms.Label
    Friend WithEvents LabelBezF2 As System.Windows.Forms.Label
    Friend WithEvents LabelBezE3 As System.Windows.Forms.Label
    Friend WithEvents LabelBezE2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike the controls, components is Private and not WithEvents, so only code inside START can
    ''' reach it. It starts as Nothing until assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Text4_0 to Text4_5 are six separate TextBox fields rather than an array, so code that treats
    ''' them as a series has to name each one or collect them itself.
    ''' </summary>
    Friend WithEvents Text4_5 As System.Windows.Forms.TextBox
    Friend WithEvents Text4_4 As System.Windows.Forms.TextBox
    Friend WithEvents Text4_3 As System.Windows.Forms.TextBox
    Friend WithEvents Text4_2 As System.Windows.Forms.TextBox
    Friend WithEvents Text4_1 As System.Windows.Forms.TextBox
    Friend WithEvents Text4_0 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' TabAbmessung803alt is a TabPage. Its controls only show when it has been added to a
    ''' TabControl's TabPages collection.
    ''' </summary>
    Friend WithEvents TabAbmessung803alt As System.Windows.Forms.TabPage
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label2_9 As System.Windows.Forms.Label
    ''' <summary>
    ''' The fields numbered 2_8 to 2_15 come in sets of Label, TextBox, LabelUnit and ButtonUnit.
    ''' Text2_10 and Text2_11 have unit buttons like the others, so a handler that maps a unit
    ''' button to its text box must pair matching numbers.
    ''' </summary>
    Friend WithEvents Text2_9 As System.Windows.Forms.TextBox
    Friend WithEvents LabelUnit2_9 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit2_9 As System.Windows.Forms.Button
    Friend WithEvents Label2_8 As System.Windows.Forms.Label
    Friend WithEvents Text2_8 As System.Windows.Forms.TextBox
    Friend WithEvents LabelUnit2_8 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit2_8 As System.Windows.Forms.Button
    Friend WithEvents Label2_11 As System.Windows.Forms.Label
    Friend WithEvents Text2_11 As System.Windows.Forms.TextBox
    Friend WithEvents Label2_10 As System.Windows.Forms.Label
    Friend WithEvents Text2_10 As System.Windows.Forms.TextBox
    Friend WithEvents Label2_12 As System.Windows.Forms.Label
    Friend WithEvents Text2_12 As System.Windows.Forms.TextBox
    Friend WithEvents Label2_13 As System.Windows.Forms.Label
    Friend WithEvents Text2_13 As System.Windows.Forms.TextBox
    Friend WithEvents Label2_15 As System.Windows.Forms.Label
    Friend WithEvents Text2_15 As System.Windows.Forms.TextBox
    Friend WithEvents Label2_14 As System.Windows.Forms.Label
    Friend WithEvents Text2_14 As System.Windows.Forms.TextBox
    Friend WithEvents LabelUnit2_11 As System.Windows.Forms.Label
    Friend WithEvents LabelUnit2_10 As System.Windows.Forms.Label
    Friend WithEvents LabelUnit2_12 As System.Windows.Forms.Label
    Friend WithEvents LabelUnit2_13 As System.Windows.Forms.Label
    Friend WithEvents LabelUnit2_15 As System.Windows.Forms.Label
    Friend WithEvents LabelUnit2_14 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit2_11 As System.Windows.Forms.Button
    Friend WithEvents ButtonUnit2_10 As System.Windows.Forms.Button
    ''' <summary>
    ''' LabelInfo2, LabelInfo3 and LabelInfo4 are declared between the unit buttons, but their place
    ''' in this list has no effect on layout or tab order.
    ''' </summary>
    Friend WithEvents LabelInfo2 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit2_12 As System.Windows.Forms.Button
    Friend WithEvents LabelInfo3 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit2_13 As System.Windows.Forms.Button
    Friend WithEvents ButtonUnit2_15 As System.Windows.Forms.Button
    Friend WithEvents ButtonUnit2_14 As System.Windows.Forms.Button
    Friend WithEvents LabelInfo4 As System.Windows.Forms.Label
    Friend WithEvents LabelAntrieb803neu As System.Windows.Forms.Label
    ''' <summary>
    ''' Text6_0 to Text6_5 skip Text6_4, so code indexing this series by number has no field for 4.
    ''' </summary>
    Friend WithEvents Text6_5 As System.Windows.Forms.TextBox
    Friend WithEvents Text6_0 As System.Windows.Forms.TextBox
    Friend WithEvents Text6_3 As System.Windows.Forms.TextBox
    Friend WithEvents Text6_2 As System.Windows.Forms.TextBox
    Friend WithEvents Text6_1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxZusatzlast As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' RTBInfo1 is a RichTextBox, so it can hold formatted text as well as plain text through its
    ''' Text property.
    ''' </summary>
    Friend WithEvents RTBInfo1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Combo1_2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1_13 As System.Windows.Forms.Label
    Friend WithEvents Text1_13 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Each ColumnHeader describes one column of a ListView and only takes effect once added to
    ''' that ListView's Columns collection. The field names CH13 to CH165 do not by themselves say
    ''' which ListView each one belongs to.
    ''' </summary>
    Friend WithEvents CH13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH163 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH164 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH165 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH113 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH114 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH115 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH63 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH64 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH65 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' ButtonModulBezAlle is the last control field, and like the others it raises Click to any
    ''' handler bound to it through WithEvents.
    ''' </summary>
    Friend WithEvents ButtonModulBezAlle As System.Windows.Forms.Button
End Class
