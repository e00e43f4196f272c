Partial Class daten1
#Region "Vom Windows Form-Designer generierter Code "

    Inherits System.Windows.Forms.Form


    'Erforderlich für den Windows Form-Designer
	Public WithEvents TempAustritt As System.Windows.Forms.ListBox
	Public WithEvents Temperg_0 As System.Windows.Forms.ListBox
	Public WithEvents TempEintritt As System.Windows.Forms.ListBox
	Public WithEvents Temperg_5 As System.Windows.Forms.ListBox
	Public WithEvents Temperg_4 As System.Windows.Forms.ListBox
	Public WithEvents Temperg_3 As System.Windows.Forms.ListBox
	Public WithEvents Temperg_2 As System.Windows.Forms.ListBox
	Public WithEvents Temperg_18 As System.Windows.Forms.ListBox
	Public WithEvents Temperg_6 As System.Windows.Forms.ListBox
	Public WithEvents Temperg_8 As System.Windows.Forms.ListBox
	Public WithEvents Temperg_1 As System.Windows.Forms.ListBox
	Public WithEvents Temperg_10 As System.Windows.Forms.ListBox
	Public WithEvents Temperg_11 As System.Windows.Forms.ListBox
	Public WithEvents Temperg_15 As System.Windows.Forms.ListBox
	Public WithEvents Temperg_16 As System.Windows.Forms.ListBox
	Public WithEvents Temperg_17 As System.Windows.Forms.ListBox
	Public WithEvents Temperg_20 As System.Windows.Forms.ListBox
	Public WithEvents Temperg_21 As System.Windows.Forms.ListBox
	Public WithEvents Temperg_22 As System.Windows.Forms.ListBox
	Public WithEvents Temperg_23 As System.Windows.Forms.ListBox
	Public WithEvents Temperg_24 As System.Windows.Forms.ListBox
	Public WithEvents Temperg_25 As System.Windows.Forms.ListBox
	Public WithEvents Temperg_26 As System.Windows.Forms.ListBox
	Public WithEvents Temperg_27 As System.Windows.Forms.ListBox
	Public WithEvents Temperg_19 As System.Windows.Forms.ListBox
	Public WithEvents Temperg_9 As System.Windows.Forms.ListBox
	Public WithEvents Temperg_12 As System.Windows.Forms.ListBox
	Public WithEvents Temperg_7 As System.Windows.Forms.ListBox
	Public WithEvents Temperg_13 As System.Windows.Forms.ListBox
	Public WithEvents Temperg_14 As System.Windows.Forms.ListBox
	Public WithEvents ErgLabel_3 As System.Windows.Forms.Label
	Public WithEvents ErgLabel_2 As System.Windows.Forms.Label
	Public WithEvents Temperg_Error As System.Windows.Forms.ListBox
	Public WithEvents ErgLabel_4 As System.Windows.Forms.Label
	Public WithEvents ErgLabel_35 As System.Windows.Forms.Label
    Public WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents ButtonUnit1_10 As System.Windows.Forms.Button
    Public WithEvents LabelUnit1_10 As System.Windows.Forms.Label
    Friend WithEvents Text1_10 As System.Windows.Forms.TextBox
    Public WithEvents Label1_10 As System.Windows.Forms.Label
    Public WithEvents Label1_11 As System.Windows.Forms.Label
    Public WithEvents ButtonUnit1_11 As System.Windows.Forms.Button
    Public WithEvents LabelUnit1_11 As System.Windows.Forms.Label
    Friend WithEvents Text1_11 As System.Windows.Forms.TextBox
    Public WithEvents ButtonDampftafel As System.Windows.Forms.Button
    Friend WithEvents GB5 As System.Windows.Forms.GroupBox
    Public WithEvents LB7_1 As System.Windows.Forms.ListBox
    Friend WithEvents GB6 As System.Windows.Forms.GroupBox
    Public WithEvents ButtonUnit1_8 As System.Windows.Forms.Button
    Public WithEvents LabelUnit1_8 As System.Windows.Forms.Label
    Friend WithEvents Text1_8 As System.Windows.Forms.TextBox
    Public WithEvents Label1_8 As System.Windows.Forms.Label
    Public WithEvents Label1_9 As System.Windows.Forms.Label
    Public WithEvents ButtonUnit1_9 As System.Windows.Forms.Button
    Public WithEvents LabelUnit1_9 As System.Windows.Forms.Label
    Friend WithEvents Text1_9 As System.Windows.Forms.TextBox
    Public WithEvents LabelPruefdruck As System.Windows.Forms.Label
    Public WithEvents Label1_21 As System.Windows.Forms.Label
    Public WithEvents RB2_0 As System.Windows.Forms.RadioButton
    Public WithEvents RB2_1 As System.Windows.Forms.RadioButton
    Public WithEvents Label1_16 As System.Windows.Forms.Label
    Public WithEvents LabelUnit1_1 As System.Windows.Forms.Label
    Public WithEvents LabelUnit1_0 As System.Windows.Forms.Label
    Public WithEvents Label1_1 As System.Windows.Forms.Label
    Public WithEvents Label1_0 As System.Windows.Forms.Label
    Public WithEvents ButtonUnit1_1 As System.Windows.Forms.Button
    Public WithEvents ButtonUnit1_0 As System.Windows.Forms.Button
    Public WithEvents LabelLB2_1 As System.Windows.Forms.Label
    Public WithEvents LabelLB2_0 As System.Windows.Forms.Label
    Public WithEvents LB2_1 As System.Windows.Forms.ListBox
    Public WithEvents LB2_0 As System.Windows.Forms.ListBox
    Public WithEvents LabelASME As System.Windows.Forms.Label
    Public WithEvents Label1_13 As System.Windows.Forms.Label
    Public WithEvents Label1_12 As System.Windows.Forms.Label
    Public WithEvents LB1_2 As System.Windows.Forms.ListBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents LB1_1 As System.Windows.Forms.ListBox
    Public WithEvents RB1_0 As System.Windows.Forms.RadioButton
    Public WithEvents LB1_0 As System.Windows.Forms.ListBox
    Public WithEvents CB1_0 As System.Windows.Forms.CheckBox
    Public WithEvents RB1_1 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents GBAustritt As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents RB4_4 As System.Windows.Forms.RadioButton
    Public WithEvents RB4_6 As System.Windows.Forms.RadioButton
    Public WithEvents ErgLabel_32 As System.Windows.Forms.Label
    Public WithEvents LB6_3 As System.Windows.Forms.ListBox
    Public WithEvents ErgLabel_13 As System.Windows.Forms.Label
    Public WithEvents LB6_2 As System.Windows.Forms.ListBox
    Public WithEvents ErgLabel_30 As System.Windows.Forms.Label
    Public WithEvents LB5_3 As System.Windows.Forms.ListBox
    Public WithEvents ErgLabel_12 As System.Windows.Forms.Label
    Public WithEvents LB5_2 As System.Windows.Forms.ListBox
    Public WithEvents ErgLabel_28 As System.Windows.Forms.Label
    Public WithEvents Label1_20 As System.Windows.Forms.Label
    Public WithEvents ErgLabel_27 As System.Windows.Forms.Label
    Public WithEvents ErgLabel_26 As System.Windows.Forms.Label
    Public WithEvents ErgLabelUnit_26 As System.Windows.Forms.Label
    Public WithEvents LB4_3 As System.Windows.Forms.ListBox
    Public WithEvents ErgLabel_18 As System.Windows.Forms.Label
    Public WithEvents Label1_18 As System.Windows.Forms.Label
    Public WithEvents ErgLabel_16 As System.Windows.Forms.Label
    Public WithEvents ErgLabel_11 As System.Windows.Forms.Label
    Public WithEvents ErgLabelUnit_11 As System.Windows.Forms.Label
    Public WithEvents LB4_2 As System.Windows.Forms.ListBox
    Public WithEvents ErgLabel_22 As System.Windows.Forms.Label
    Public WithEvents LB3_3 As System.Windows.Forms.ListBox
    Public WithEvents ErgLabel_10 As System.Windows.Forms.Label
    Public WithEvents LB3_2 As System.Windows.Forms.ListBox
    Public WithEvents Label1_23 As System.Windows.Forms.Label
    Public WithEvents ErgLabel_37 As ActiveDev.ADLabelEx
    Public WithEvents ErgLabel_1 As ActiveDev.ADLabelEx
    Public WithEvents Label1_15 As System.Windows.Forms.Label
    Public WithEvents ErgLabel_20 As System.Windows.Forms.Label
    Public WithEvents ErgLabelUnit_1 As System.Windows.Forms.Label
    Public WithEvents Text1_7 As System.Windows.Forms.TextBox
    Public WithEvents LabelUnit1_7 As System.Windows.Forms.Label
    Public WithEvents ButtonUnit1_7 As System.Windows.Forms.Button
    Public WithEvents Text1_6 As System.Windows.Forms.TextBox
    Public WithEvents LabelUnit1_6 As System.Windows.Forms.Label
    Public WithEvents ButtonUnit1_6 As System.Windows.Forms.Button
    Public WithEvents LabelUnit1_5 As System.Windows.Forms.Label
    Public WithEvents ButtonUnit1_5 As System.Windows.Forms.Button
    Public WithEvents Label1_5 As System.Windows.Forms.Label
    Public WithEvents Label1_6 As System.Windows.Forms.Label
    Public WithEvents Label1_7 As System.Windows.Forms.Label
    Public WithEvents RB4_5 As System.Windows.Forms.RadioButton
    Public WithEvents RB4_3 As System.Windows.Forms.RadioButton
    Public WithEvents RB4_1 As System.Windows.Forms.RadioButton
    Public WithEvents RB4_2 As System.Windows.Forms.RadioButton
    Public WithEvents RB4_0 As System.Windows.Forms.RadioButton
    Public WithEvents GBEintritt As System.Windows.Forms.GroupBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents RB3_4 As System.Windows.Forms.RadioButton
    Public WithEvents RB3_5 As System.Windows.Forms.RadioButton
    Public WithEvents RB3_3 As System.Windows.Forms.RadioButton
    Public WithEvents RB3_1 As System.Windows.Forms.RadioButton
    Public WithEvents RB3_2 As System.Windows.Forms.RadioButton
    Public WithEvents RB3_0 As System.Windows.Forms.RadioButton
    Public WithEvents ErgLabel_31 As System.Windows.Forms.Label
    Public WithEvents LB6_1 As System.Windows.Forms.ListBox
    Public WithEvents ErgLabel_8 As System.Windows.Forms.Label
    Public WithEvents LB6_0 As System.Windows.Forms.ListBox
    Public WithEvents ErgLabel_29 As System.Windows.Forms.Label
    Public WithEvents LB5_1 As System.Windows.Forms.ListBox
    Public WithEvents ErgLabel_7 As System.Windows.Forms.Label
    Public WithEvents LB5_0 As System.Windows.Forms.ListBox
    Public WithEvents ErgLabel_25 As System.Windows.Forms.Label
    Public WithEvents Label1_19 As System.Windows.Forms.Label
    Public WithEvents ErgLabel_24 As System.Windows.Forms.Label
    Public WithEvents ErgLabel_23 As System.Windows.Forms.Label
    Public WithEvents ImageList2 As System.Windows.Forms.ImageList
    Public WithEvents ErgLabelUnit_23 As System.Windows.Forms.Label
    Public WithEvents LB4_1 As System.Windows.Forms.ListBox
    Public WithEvents ErgLabel_17 As System.Windows.Forms.Label
    Public WithEvents Label1_17 As System.Windows.Forms.Label
    Public WithEvents ErgLabel_15 As System.Windows.Forms.Label
    Public WithEvents ErgLabel_6 As System.Windows.Forms.Label
    Public WithEvents ErgLabelUnit_6 As System.Windows.Forms.Label
    Public WithEvents LB4_0 As System.Windows.Forms.ListBox
    Public WithEvents ErgLabel_21 As System.Windows.Forms.Label
    Public WithEvents LB3_1 As System.Windows.Forms.ListBox
    Public WithEvents ErgLabel_5 As System.Windows.Forms.Label
    Public WithEvents LB3_0 As System.Windows.Forms.ListBox
    Public WithEvents Label1_22 As System.Windows.Forms.Label
    Public WithEvents ErgLabel_36 As ActiveDev.ADLabelEx
    Public WithEvents ErgLabel_0 As ActiveDev.ADLabelEx
    Public WithEvents Label1_14 As System.Windows.Forms.Label
    Public WithEvents ErgLabelUnit_0 As System.Windows.Forms.Label
    Public WithEvents ErgLabel_19 As System.Windows.Forms.Label
    Public WithEvents Text1_4 As System.Windows.Forms.TextBox
    Public WithEvents LabelUnit1_4 As System.Windows.Forms.Label
    Public WithEvents ButtonUnit1_4 As System.Windows.Forms.Button
    Public WithEvents Text1_3 As System.Windows.Forms.TextBox
    Public WithEvents LabelUnit1_3 As System.Windows.Forms.Label
    Public WithEvents ButtonUnit1_3 As System.Windows.Forms.Button
    Public WithEvents Text1_2 As System.Windows.Forms.TextBox
    Public WithEvents LabelUnit1_2 As System.Windows.Forms.Label
    Public WithEvents ButtonUnit1_2 As System.Windows.Forms.Button
    Public WithEvents Label1_2 As System.Windows.Forms.Label
    Public WithEvents Label1_3 As System.Windows.Forms.Label
    Public WithEvents Label1_4 As System.Windows.Forms.Label
    Friend WithEvents GB8 As System.Windows.Forms.GroupBox
    Public WithEvents LB8_1 As System.Windows.Forms.ListBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents LabelQuickAusdruck As System.Windows.Forms.Label
    Public WithEvents ButtonQuickAusdruck As System.Windows.Forms.Button
    Public WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Public WithEvents LV1 As System.Windows.Forms.ListView
    Public WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Public WithEvents GroupBoxErgebnis As System.Windows.Forms.GroupBox
    Public WithEvents ButtonErgGross As System.Windows.Forms.Button
    Public WithEvents PBErgebnisNO As System.Windows.Forms.PictureBox
    Public WithEvents LabelErgebnisOK As System.Windows.Forms.Label
    Public WithEvents LabelErgebnisWARN As System.Windows.Forms.Label
    Public WithEvents PBergebnisWARN As System.Windows.Forms.PictureBox
    Public WithEvents PBErgebnisOK As System.Windows.Forms.PictureBox
    Public WithEvents LabelErgebnisINFO As System.Windows.Forms.Label
    Public WithEvents PBErgebnisINFO As System.Windows.Forms.PictureBox
    Public WithEvents LabelErgebnisNO As System.Windows.Forms.Label
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents LabelGeschwindigkeit As System.Windows.Forms.Label
    Public WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Public WithEvents LabelZeta As System.Windows.Forms.Label
    Public WithEvents LabelAchtung As ActiveDev.ADLabelEx
    Public WithEvents LabelLegende4_0 As ActiveDev.ADLabelEx
    Public WithEvents LabelLegende5_2 As System.Windows.Forms.Label
    Public WithEvents LabelLegende5_1 As System.Windows.Forms.Label
    Public WithEvents LabelLegende5_0 As System.Windows.Forms.Label
    Public WithEvents LabelLegende4_2 As System.Windows.Forms.Label
    Public WithEvents LabelLegende4_1 As System.Windows.Forms.Label
    Public WithEvents LabelLegende2 As System.Windows.Forms.Label
    Public WithEvents LabelLegende3_2 As System.Windows.Forms.Label
    Public WithEvents LabelLegende3_1 As System.Windows.Forms.Label
    Public WithEvents LabelLegende3_0 As System.Windows.Forms.Label
    Public WithEvents LabelLegende1 As System.Windows.Forms.Label
    Public WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Public WithEvents LabelLegende2_4 As System.Windows.Forms.Label
    Public WithEvents LabelLegende2_3 As System.Windows.Forms.Label
    Public WithEvents LabelLegende2_2 As System.Windows.Forms.Label
    Public WithEvents LabelLegende2_1 As System.Windows.Forms.Label
    Public WithEvents LabelLegende2_0 As System.Windows.Forms.Label
    Public WithEvents LabelLegende1_4 As System.Windows.Forms.Label
    Public WithEvents LabelLegende1_3 As System.Windows.Forms.Label
    Public WithEvents LabelLegende1_2 As System.Windows.Forms.Label
    Public WithEvents LabelLegende1_1 As System.Windows.Forms.Label
    Public WithEvents LabelLegende1_0 As System.Windows.Forms.Label
    Public WithEvents LabelLegende As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents RTB3 As System.Windows.Forms.RichTextBox
    Friend WithEvents RTB2 As System.Windows.Forms.RichTextBox
    Public WithEvents ErgLabel_34 As System.Windows.Forms.Label
    Public WithEvents ErgLabel_33 As System.Windows.Forms.Label
    Public WithEvents ErgLabel_14 As System.Windows.Forms.Label
    Public WithEvents ErgLabel_9 As System.Windows.Forms.Label
    Public WithEvents TempergLabel_4 As System.Windows.Forms.Label
    Public WithEvents TempergLabel_3 As System.Windows.Forms.Label
    Public WithEvents TempergLabel_2 As System.Windows.Forms.Label
    Public WithEvents TempergLabel_1 As System.Windows.Forms.Label
    Public WithEvents TempergLabel_0 As System.Windows.Forms.Label
    Public WithEvents Label4_4 As System.Windows.Forms.Label
    Public WithEvents Label4_3 As System.Windows.Forms.Label
    Public WithEvents Label4_2 As System.Windows.Forms.Label
    Public WithEvents Label4_1 As System.Windows.Forms.Label
    Public WithEvents Label4_0 As System.Windows.Forms.Label
    Public WithEvents Label3_3 As System.Windows.Forms.Label
    Public WithEvents Label3_2 As System.Windows.Forms.Label
    Public WithEvents Label3_1 As System.Windows.Forms.Label
    Public WithEvents Label3_0 As System.Windows.Forms.Label
    Public WithEvents LabelUnitVgwst1 As System.Windows.Forms.Label
    Public WithEvents ButtonWstnr1 As System.Windows.Forms.Button
    Public WithEvents ComboWstnrTyp1 As System.Windows.Forms.ComboBox
    Public WithEvents TextVgwst1 As System.Windows.Forms.TextBox
    Public WithEvents LabelVgwst1 As System.Windows.Forms.Label
    Public WithEvents ComboWstnr1 As System.Windows.Forms.ComboBox
    Public WithEvents zeigerg_TempergLabel_4 As System.Windows.Forms.Label
    Public WithEvents zeigerg_TempergLabel_3 As System.Windows.Forms.Label
    Public WithEvents zeigerg_TempergLabel_2 As System.Windows.Forms.Label
    Public WithEvents zeigerg_TempergLabel_1 As System.Windows.Forms.Label
    Public WithEvents zeigerg_TempergLabel_0 As System.Windows.Forms.Label
    Public WithEvents zeigerg_tempaustritt As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_tempeintritt As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_27 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_26 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_25 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_24 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_23 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_22 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_21 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_15 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_11 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_10 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_20 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_19 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_18 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_17 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_16 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_13 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_12 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_9 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_8 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_7 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_6 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_5 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_4 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_3 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_2 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_1 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_0 As System.Windows.Forms.ListBox
    Public WithEvents zeigerg_14 As System.Windows.Forms.ListBox
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanelInfo As System.Windows.Forms.StatusBarPanel

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(daten1))
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TempAustritt = New System.Windows.Forms.ListBox()
        Me.Temperg_0 = New System.Windows.Forms.ListBox()
        Me.TempEintritt = New System.Windows.Forms.ListBox()
        Me.Temperg_5 = New System.Windows.Forms.ListBox()
        Me.Temperg_4 = New System.Windows.Forms.ListBox()
        Me.Temperg_3 = New System.Windows.Forms.ListBox()
        Me.Temperg_2 = New System.Windows.Forms.ListBox()
        Me.Temperg_18 = New System.Windows.Forms.ListBox()
        Me.Temperg_6 = New System.Windows.Forms.ListBox()
        Me.Temperg_8 = New System.Windows.Forms.ListBox()
        Me.Temperg_1 = New System.Windows.Forms.ListBox()
        Me.Temperg_10 = New System.Windows.Forms.ListBox()
        Me.Temperg_11 = New System.Windows.Forms.ListBox()
        Me.Temperg_15 = New System.Windows.Forms.ListBox()
        Me.Temperg_16 = New System.Windows.Forms.ListBox()
        Me.Temperg_17 = New System.Windows.Forms.ListBox()
        Me.Temperg_20 = New System.Windows.Forms.ListBox()
        Me.Temperg_21 = New System.Windows.Forms.ListBox()
        Me.Temperg_22 = New System.Windows.Forms.ListBox()
        Me.Temperg_23 = New System.Windows.Forms.ListBox()
        Me.Temperg_24 = New System.Windows.Forms.ListBox()
        Me.Temperg_25 = New System.Windows.Forms.ListBox()
        Me.Temperg_26 = New System.Windows.Forms.ListBox()
        Me.Temperg_27 = New System.Windows.Forms.ListBox()
        Me.Temperg_19 = New System.Windows.Forms.ListBox()
        Me.Temperg_9 = New System.Windows.Forms.ListBox()
        Me.Temperg_12 = New System.Windows.Forms.ListBox()
        Me.Temperg_7 = New System.Windows.Forms.ListBox()
        Me.Temperg_13 = New System.Windows.Forms.ListBox()
        Me.Temperg_14 = New System.Windows.Forms.ListBox()
        Me.ErgLabel_3 = New System.Windows.Forms.Label()
        Me.ErgLabel_2 = New System.Windows.Forms.Label()
        Me.Temperg_Error = New System.Windows.Forms.ListBox()
        Me.ErgLabel_4 = New System.Windows.Forms.Label()
        Me.ErgLabel_35 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GB7 = New System.Windows.Forms.GroupBox()
        Me.ButtonUnit1_10 = New System.Windows.Forms.Button()
        Me.LabelUnit1_10 = New System.Windows.Forms.Label()
        Me.Text1_10 = New System.Windows.Forms.TextBox()
        Me.Label1_10 = New System.Windows.Forms.Label()
        Me.Label1_11 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_11 = New System.Windows.Forms.Button()
        Me.LabelUnit1_11 = New System.Windows.Forms.Label()
        Me.Text1_11 = New System.Windows.Forms.TextBox()
        Me.ButtonDampftafel = New System.Windows.Forms.Button()
        Me.GB5 = New System.Windows.Forms.GroupBox()
        Me.LB7_1 = New System.Windows.Forms.ListBox()
        Me.GB6 = New System.Windows.Forms.GroupBox()
        Me.ButtonUnit1_8 = New System.Windows.Forms.Button()
        Me.LabelUnit1_8 = New System.Windows.Forms.Label()
        Me.Text1_8 = New System.Windows.Forms.TextBox()
        Me.Label1_8 = New System.Windows.Forms.Label()
        Me.Label1_9 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_9 = New System.Windows.Forms.Button()
        Me.LabelUnit1_9 = New System.Windows.Forms.Label()
        Me.Text1_9 = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabelPruefdruck = New System.Windows.Forms.Label()
        Me.Label1_21 = New System.Windows.Forms.Label()
        Me.RB2_0 = New System.Windows.Forms.RadioButton()
        Me.RB2_1 = New System.Windows.Forms.RadioButton()
        Me.GB3 = New System.Windows.Forms.GroupBox()
        Me.Label1_16 = New System.Windows.Forms.Label()
        Me.LabelUnit1_1 = New System.Windows.Forms.Label()
        Me.LabelUnit1_0 = New System.Windows.Forms.Label()
        Me.Label1_1 = New System.Windows.Forms.Label()
        Me.Label1_0 = New System.Windows.Forms.Label()
        Me.Text1_1 = New System.Windows.Forms.TextBox()
        Me.Text1_0 = New System.Windows.Forms.TextBox()
        Me.ButtonUnit1_1 = New System.Windows.Forms.Button()
        Me.ButtonUnit1_0 = New System.Windows.Forms.Button()
        Me.GB4 = New System.Windows.Forms.GroupBox()
        Me.LabelLB2_1 = New System.Windows.Forms.Label()
        Me.LabelLB2_0 = New System.Windows.Forms.Label()
        Me.LB2_1 = New System.Windows.Forms.ListBox()
        Me.LB2_0 = New System.Windows.Forms.ListBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.GB9 = New System.Windows.Forms.GroupBox()
        Me.LabelASME = New System.Windows.Forms.Label()
        Me.Label1_13 = New System.Windows.Forms.Label()
        Me.Label1_12 = New System.Windows.Forms.Label()
        Me.GB2 = New System.Windows.Forms.GroupBox()
        Me.LB1_2 = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LB1_1 = New System.Windows.Forms.ListBox()
        Me.RB1_0 = New System.Windows.Forms.RadioButton()
        Me.GB1 = New System.Windows.Forms.GroupBox()
        Me.LB1_0 = New System.Windows.Forms.ListBox()
        Me.CB1_0 = New System.Windows.Forms.CheckBox()
        Me.RB1_1 = New System.Windows.Forms.RadioButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GBAustritt = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RB4_4 = New System.Windows.Forms.RadioButton()
        Me.RB4_6 = New System.Windows.Forms.RadioButton()
        Me.PanelAustritt = New System.Windows.Forms.Panel()
        Me.GBAustrittANSIMuffen = New System.Windows.Forms.GroupBox()
        Me.ErgLabel_32 = New System.Windows.Forms.Label()
        Me.LB6_3 = New System.Windows.Forms.ListBox()
        Me.GBAustrittDINMuffen = New System.Windows.Forms.GroupBox()
        Me.ErgLabel_13 = New System.Windows.Forms.Label()
        Me.LB6_2 = New System.Windows.Forms.ListBox()
        Me.GBAustrittANSINennweiten = New System.Windows.Forms.GroupBox()
        Me.ErgLabel_30 = New System.Windows.Forms.Label()
        Me.LB5_3 = New System.Windows.Forms.ListBox()
        Me.GBAustrittDINNennweiten = New System.Windows.Forms.GroupBox()
        Me.ErgLabel_12 = New System.Windows.Forms.Label()
        Me.LB5_2 = New System.Windows.Forms.ListBox()
        Me.GBAustrittANSISchweissendeNorm = New System.Windows.Forms.GroupBox()
        Me.ErgLabel_28 = New System.Windows.Forms.Label()
        Me.Label1_20 = New System.Windows.Forms.Label()
        Me.ErgLabel_27 = New System.Windows.Forms.Label()
        Me.ErgLabel_26 = New System.Windows.Forms.Label()
        Me.ErgLabelUnit_26 = New System.Windows.Forms.Label()
        Me.LB4_3 = New System.Windows.Forms.ListBox()
        Me.GBAustrittDINSchweissendeNorm = New System.Windows.Forms.GroupBox()
        Me.ErgLabel_18 = New System.Windows.Forms.Label()
        Me.Label1_18 = New System.Windows.Forms.Label()
        Me.ErgLabel_16 = New System.Windows.Forms.Label()
        Me.ErgLabel_11 = New System.Windows.Forms.Label()
        Me.ErgLabelUnit_11 = New System.Windows.Forms.Label()
        Me.LB4_2 = New System.Windows.Forms.ListBox()
        Me.GBAustrittANSIFlansche = New System.Windows.Forms.GroupBox()
        Me.ErgLabel_22 = New System.Windows.Forms.Label()
        Me.LB3_3 = New System.Windows.Forms.ListBox()
        Me.GBAustrittDINFlansche = New System.Windows.Forms.GroupBox()
        Me.ErgLabel_10 = New System.Windows.Forms.Label()
        Me.LB3_2 = New System.Windows.Forms.ListBox()
        Me.GBAustrittSchweissende = New System.Windows.Forms.GroupBox()
        Me.Label1_23 = New System.Windows.Forms.Label()
        Me.ErgLabel_37 = New ActiveDev.ADLabelEx()
        Me.ErgLabel_1 = New ActiveDev.ADLabelEx()
        Me.Label1_15 = New System.Windows.Forms.Label()
        Me.ErgLabel_20 = New System.Windows.Forms.Label()
        Me.ErgLabelUnit_1 = New System.Windows.Forms.Label()
        Me.Text1_7 = New System.Windows.Forms.TextBox()
        Me.LabelUnit1_7 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_7 = New System.Windows.Forms.Button()
        Me.Text1_6 = New System.Windows.Forms.TextBox()
        Me.LabelUnit1_6 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_6 = New System.Windows.Forms.Button()
        Me.Text1_5 = New System.Windows.Forms.TextBox()
        Me.LabelUnit1_5 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_5 = New System.Windows.Forms.Button()
        Me.Label1_5 = New System.Windows.Forms.Label()
        Me.Label1_6 = New System.Windows.Forms.Label()
        Me.Label1_7 = New System.Windows.Forms.Label()
        Me.RB4_5 = New System.Windows.Forms.RadioButton()
        Me.RB4_3 = New System.Windows.Forms.RadioButton()
        Me.RB4_1 = New System.Windows.Forms.RadioButton()
        Me.RB4_2 = New System.Windows.Forms.RadioButton()
        Me.RB4_0 = New System.Windows.Forms.RadioButton()
        Me.GBEintritt = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RB3_4 = New System.Windows.Forms.RadioButton()
        Me.RB3_5 = New System.Windows.Forms.RadioButton()
        Me.RB3_3 = New System.Windows.Forms.RadioButton()
        Me.RB3_1 = New System.Windows.Forms.RadioButton()
        Me.RB3_2 = New System.Windows.Forms.RadioButton()
        Me.RB3_0 = New System.Windows.Forms.RadioButton()
        Me.PanelEintritt = New System.Windows.Forms.Panel()
        Me.GBEintrittANSIMuffen = New System.Windows.Forms.GroupBox()
        Me.ErgLabel_31 = New System.Windows.Forms.Label()
        Me.LB6_1 = New System.Windows.Forms.ListBox()
        Me.GBEintrittDINMuffen = New System.Windows.Forms.GroupBox()
        Me.ErgLabel_8 = New System.Windows.Forms.Label()
        Me.LB6_0 = New System.Windows.Forms.ListBox()
        Me.GBEintrittANSINennweiten = New System.Windows.Forms.GroupBox()
        Me.ErgLabel_29 = New System.Windows.Forms.Label()
        Me.LB5_1 = New System.Windows.Forms.ListBox()
        Me.GBEintrittDINNennweiten = New System.Windows.Forms.GroupBox()
        Me.ErgLabel_7 = New System.Windows.Forms.Label()
        Me.LB5_0 = New System.Windows.Forms.ListBox()
        Me.GBEintrittANSISchweissendeNorm = New System.Windows.Forms.GroupBox()
        Me.ErgLabel_25 = New System.Windows.Forms.Label()
        Me.Label1_19 = New System.Windows.Forms.Label()
        Me.ErgLabel_24 = New System.Windows.Forms.Label()
        Me.ErgLabel_23 = New System.Windows.Forms.Label()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ErgLabelUnit_23 = New System.Windows.Forms.Label()
        Me.LB4_1 = New System.Windows.Forms.ListBox()
        Me.GBEintrittDINSchweissendeNorm = New System.Windows.Forms.GroupBox()
        Me.ErgLabel_17 = New System.Windows.Forms.Label()
        Me.Label1_17 = New System.Windows.Forms.Label()
        Me.ErgLabel_15 = New System.Windows.Forms.Label()
        Me.ErgLabel_6 = New System.Windows.Forms.Label()
        Me.ErgLabelUnit_6 = New System.Windows.Forms.Label()
        Me.LB4_0 = New System.Windows.Forms.ListBox()
        Me.GBEintrittANSIFlansche = New System.Windows.Forms.GroupBox()
        Me.ErgLabel_21 = New System.Windows.Forms.Label()
        Me.LB3_1 = New System.Windows.Forms.ListBox()
        Me.GBEintrittDINFlansche = New System.Windows.Forms.GroupBox()
        Me.ErgLabel_5 = New System.Windows.Forms.Label()
        Me.LB3_0 = New System.Windows.Forms.ListBox()
        Me.GBEintrittSchweissende = New System.Windows.Forms.GroupBox()
        Me.Label1_22 = New System.Windows.Forms.Label()
        Me.ErgLabel_36 = New ActiveDev.ADLabelEx()
        Me.ErgLabel_0 = New ActiveDev.ADLabelEx()
        Me.Label1_14 = New System.Windows.Forms.Label()
        Me.ErgLabelUnit_0 = New System.Windows.Forms.Label()
        Me.ErgLabel_19 = New System.Windows.Forms.Label()
        Me.Text1_4 = New System.Windows.Forms.TextBox()
        Me.LabelUnit1_4 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_4 = New System.Windows.Forms.Button()
        Me.Text1_3 = New System.Windows.Forms.TextBox()
        Me.LabelUnit1_3 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_3 = New System.Windows.Forms.Button()
        Me.Text1_2 = New System.Windows.Forms.TextBox()
        Me.LabelUnit1_2 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_2 = New System.Windows.Forms.Button()
        Me.Label1_2 = New System.Windows.Forms.Label()
        Me.Label1_3 = New System.Windows.Forms.Label()
        Me.Label1_4 = New System.Windows.Forms.Label()
        Me.GB8 = New System.Windows.Forms.GroupBox()
        Me.LB8_1 = New System.Windows.Forms.ListBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.RTB1 = New System.Windows.Forms.RichTextBox()
        Me.LabelQuickAusdruck = New System.Windows.Forms.Label()
        Me.ButtonQuickAusdruck = New System.Windows.Forms.Button()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.LV1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader()
        Me.GroupBoxErgebnis = New System.Windows.Forms.GroupBox()
        Me.ButtonErgGross = New System.Windows.Forms.Button()
        Me.PBErgebnisNO = New System.Windows.Forms.PictureBox()
        Me.LabelErgebnisOK = New System.Windows.Forms.Label()
        Me.LabelErgebnisWARN = New System.Windows.Forms.Label()
        Me.PBergebnisWARN = New System.Windows.Forms.PictureBox()
        Me.PBErgebnisOK = New System.Windows.Forms.PictureBox()
        Me.LabelErgebnisINFO = New System.Windows.Forms.Label()
        Me.PBErgebnisINFO = New System.Windows.Forms.PictureBox()
        Me.LabelErgebnisNO = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LabelGeschwindigkeit = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.LabelZeta = New System.Windows.Forms.Label()
        Me.LabelAchtung = New ActiveDev.ADLabelEx()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.LabelLegende4_0 = New ActiveDev.ADLabelEx()
        Me.LabelLegende5_2 = New System.Windows.Forms.Label()
        Me.LabelLegende5_1 = New System.Windows.Forms.Label()
        Me.LabelLegende5_0 = New System.Windows.Forms.Label()
        Me.LabelLegende4_2 = New System.Windows.Forms.Label()
        Me.LabelLegende4_1 = New System.Windows.Forms.Label()
        Me.LabelLegende2 = New System.Windows.Forms.Label()
        Me.LabelLegende3_2 = New System.Windows.Forms.Label()
        Me.LabelLegende3_1 = New System.Windows.Forms.Label()
        Me.LabelLegende3_0 = New System.Windows.Forms.Label()
        Me.LabelLegende1 = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.LabelLegende2_4 = New System.Windows.Forms.Label()
        Me.LabelLegende2_3 = New System.Windows.Forms.Label()
        Me.LabelLegende2_2 = New System.Windows.Forms.Label()
        Me.LabelLegende2_1 = New System.Windows.Forms.Label()
        Me.LabelLegende2_0 = New System.Windows.Forms.Label()
        Me.LabelLegende1_4 = New System.Windows.Forms.Label()
        Me.LabelLegende1_3 = New System.Windows.Forms.Label()
        Me.LabelLegende1_2 = New System.Windows.Forms.Label()
        Me.LabelLegende1_1 = New System.Windows.Forms.Label()
        Me.LabelLegende1_0 = New System.Windows.Forms.Label()
        Me.LabelLegende = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.PanelDatenpool = New System.Windows.Forms.Panel()
        Me.RTB3 = New System.Windows.Forms.RichTextBox()
        Me.RTB2 = New System.Windows.Forms.RichTextBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.ErgLabel_34 = New System.Windows.Forms.Label()
        Me.ErgLabel_33 = New System.Windows.Forms.Label()
        Me.ErgLabel_14 = New System.Windows.Forms.Label()
        Me.ErgLabel_9 = New System.Windows.Forms.Label()
        Me.TempergLabel_4 = New System.Windows.Forms.Label()
        Me.TempergLabel_3 = New System.Windows.Forms.Label()
        Me.TempergLabel_2 = New System.Windows.Forms.Label()
        Me.TempergLabel_1 = New System.Windows.Forms.Label()
        Me.TempergLabel_0 = New System.Windows.Forms.Label()
        Me.Label4_4 = New System.Windows.Forms.Label()
        Me.Label4_3 = New System.Windows.Forms.Label()
        Me.Label4_2 = New System.Windows.Forms.Label()
        Me.Label4_1 = New System.Windows.Forms.Label()
        Me.Label4_0 = New System.Windows.Forms.Label()
        Me.Label3_3 = New System.Windows.Forms.Label()
        Me.Label3_2 = New System.Windows.Forms.Label()
        Me.Label3_1 = New System.Windows.Forms.Label()
        Me.Label3_0 = New System.Windows.Forms.Label()
        Me.TabWstnr1 = New System.Windows.Forms.TabControl()
        Me.TabPageWstnr1 = New System.Windows.Forms.TabPage()
        Me.LabelUnitVgwst1 = New System.Windows.Forms.Label()
        Me.ButtonWstnr1 = New System.Windows.Forms.Button()
        Me.ComboWstnrTyp1 = New System.Windows.Forms.ComboBox()
        Me.TextVgwst1 = New System.Windows.Forms.TextBox()
        Me.LabelVgwst1 = New System.Windows.Forms.Label()
        Me.ComboWstnr1 = New System.Windows.Forms.ComboBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.zeigerg_TempergLabel_4 = New System.Windows.Forms.Label()
        Me.zeigerg_TempergLabel_3 = New System.Windows.Forms.Label()
        Me.zeigerg_TempergLabel_2 = New System.Windows.Forms.Label()
        Me.zeigerg_TempergLabel_1 = New System.Windows.Forms.Label()
        Me.zeigerg_TempergLabel_0 = New System.Windows.Forms.Label()
        Me.zeigerg_tempaustritt = New System.Windows.Forms.ListBox()
        Me.zeigerg_tempeintritt = New System.Windows.Forms.ListBox()
        Me.zeigerg_27 = New System.Windows.Forms.ListBox()
        Me.zeigerg_26 = New System.Windows.Forms.ListBox()
        Me.zeigerg_25 = New System.Windows.Forms.ListBox()
        Me.zeigerg_24 = New System.Windows.Forms.ListBox()
        Me.zeigerg_23 = New System.Windows.Forms.ListBox()
        Me.zeigerg_22 = New System.Windows.Forms.ListBox()
        Me.zeigerg_21 = New System.Windows.Forms.ListBox()
        Me.zeigerg_15 = New System.Windows.Forms.ListBox()
        Me.zeigerg_11 = New System.Windows.Forms.ListBox()
        Me.zeigerg_10 = New System.Windows.Forms.ListBox()
        Me.zeigerg_20 = New System.Windows.Forms.ListBox()
        Me.zeigerg_19 = New System.Windows.Forms.ListBox()
        Me.zeigerg_18 = New System.Windows.Forms.ListBox()
        Me.zeigerg_17 = New System.Windows.Forms.ListBox()
        Me.zeigerg_16 = New System.Windows.Forms.ListBox()
        Me.zeigerg_13 = New System.Windows.Forms.ListBox()
        Me.zeigerg_12 = New System.Windows.Forms.ListBox()
        Me.zeigerg_9 = New System.Windows.Forms.ListBox()
        Me.zeigerg_8 = New System.Windows.Forms.ListBox()
        Me.zeigerg_7 = New System.Windows.Forms.ListBox()
        Me.zeigerg_6 = New System.Windows.Forms.ListBox()
        Me.zeigerg_5 = New System.Windows.Forms.ListBox()
        Me.zeigerg_4 = New System.Windows.Forms.ListBox()
        Me.zeigerg_3 = New System.Windows.Forms.ListBox()
        Me.zeigerg_2 = New System.Windows.Forms.ListBox()
        Me.zeigerg_1 = New System.Windows.Forms.ListBox()
        Me.zeigerg_0 = New System.Windows.Forms.ListBox()
        Me.zeigerg_14 = New System.Windows.Forms.ListBox()
        Me.StatusBar1 = New System.Windows.Forms.StatusBar()
        Me.StatusBarPanelInfo = New System.Windows.Forms.StatusBarPanel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripEXIT = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripBerechnen = New System.Windows.Forms.ToolStripButton()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB7.SuspendLayout()
        Me.GB5.SuspendLayout()
        Me.GB6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GB3.SuspendLayout()
        Me.GB4.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.GB9.SuspendLayout()
        Me.GB2.SuspendLayout()
        Me.GB1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBAustritt.SuspendLayout()
        Me.PanelAustritt.SuspendLayout()
        Me.GBAustrittANSIMuffen.SuspendLayout()
        Me.GBAustrittDINMuffen.SuspendLayout()
        Me.GBAustrittANSINennweiten.SuspendLayout()
        Me.GBAustrittDINNennweiten.SuspendLayout()
        Me.GBAustrittANSISchweissendeNorm.SuspendLayout()
        Me.GBAustrittDINSchweissendeNorm.SuspendLayout()
        Me.GBAustrittANSIFlansche.SuspendLayout()
        Me.GBAustrittDINFlansche.SuspendLayout()
        Me.GBAustrittSchweissende.SuspendLayout()
        Me.GBEintritt.SuspendLayout()
        Me.PanelEintritt.SuspendLayout()
        Me.GBEintrittANSIMuffen.SuspendLayout()
        Me.GBEintrittDINMuffen.SuspendLayout()
        Me.GBEintrittANSINennweiten.SuspendLayout()
        Me.GBEintrittDINNennweiten.SuspendLayout()
        Me.GBEintrittANSISchweissendeNorm.SuspendLayout()
        Me.GBEintrittDINSchweissendeNorm.SuspendLayout()
        Me.GBEintrittANSIFlansche.SuspendLayout()
        Me.GBEintrittDINFlansche.SuspendLayout()
        Me.GBEintrittSchweissende.SuspendLayout()
        Me.GB8.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxErgebnis.SuspendLayout()
        CType(Me.PBErgebnisNO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBergebnisWARN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBErgebnisOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBErgebnisINFO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.PanelDatenpool.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.TabWstnr1.SuspendLayout()
        Me.TabPageWstnr1.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.StatusBarPanelInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'TempAustritt
        '
        Me.TempAustritt.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TempAustritt.HorizontalScrollbar = True
        Me.TempAustritt.ItemHeight = 14
        Me.TempAustritt.Location = New System.Drawing.Point(4, 304)
        Me.TempAustritt.Name = "TempAustritt"
        Me.TempAustritt.Size = New System.Drawing.Size(628, 60)
        Me.TempAustritt.TabIndex = 11
        Me.TempAustritt.TabStop = False
        Me.ToolTip1.SetToolTip(Me.TempAustritt, "TempAustritt")
        '
        'Temperg_0
        '
        Me.Temperg_0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_0.HorizontalScrollbar = True
        Me.Temperg_0.ItemHeight = 14
        Me.Temperg_0.Location = New System.Drawing.Point(4, 176)
        Me.Temperg_0.Name = "Temperg_0"
        Me.Temperg_0.Size = New System.Drawing.Size(628, 60)
        Me.Temperg_0.TabIndex = 2
        Me.Temperg_0.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_0, "Temperg_0")
        '
        'TempEintritt
        '
        Me.TempEintritt.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TempEintritt.HorizontalScrollbar = True
        Me.TempEintritt.ItemHeight = 14
        Me.TempEintritt.Location = New System.Drawing.Point(4, 240)
        Me.TempEintritt.Name = "TempEintritt"
        Me.TempEintritt.Size = New System.Drawing.Size(628, 60)
        Me.TempEintritt.TabIndex = 0
        Me.TempEintritt.TabStop = False
        Me.ToolTip1.SetToolTip(Me.TempEintritt, "TempEintritt")
        '
        'Temperg_5
        '
        Me.Temperg_5.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_5.HorizontalScrollbar = True
        Me.Temperg_5.ItemHeight = 14
        Me.Temperg_5.Location = New System.Drawing.Point(216, 368)
        Me.Temperg_5.Name = "Temperg_5"
        Me.Temperg_5.Size = New System.Drawing.Size(204, 60)
        Me.Temperg_5.TabIndex = 12
        Me.Temperg_5.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_5, "Temperg_5")
        '
        'Temperg_4
        '
        Me.Temperg_4.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_4.HorizontalScrollbar = True
        Me.Temperg_4.ItemHeight = 14
        Me.Temperg_4.Location = New System.Drawing.Point(4, 368)
        Me.Temperg_4.Name = "Temperg_4"
        Me.Temperg_4.Size = New System.Drawing.Size(204, 60)
        Me.Temperg_4.TabIndex = 11
        Me.Temperg_4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_4, "Temperg_4")
        '
        'Temperg_3
        '
        Me.Temperg_3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_3.HorizontalScrollbar = True
        Me.Temperg_3.ItemHeight = 14
        Me.Temperg_3.Location = New System.Drawing.Point(640, 304)
        Me.Temperg_3.Name = "Temperg_3"
        Me.Temperg_3.Size = New System.Drawing.Size(204, 60)
        Me.Temperg_3.TabIndex = 10
        Me.Temperg_3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_3, "Temperg_3")
        '
        'Temperg_2
        '
        Me.Temperg_2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_2.HorizontalScrollbar = True
        Me.Temperg_2.ItemHeight = 14
        Me.Temperg_2.Location = New System.Drawing.Point(640, 240)
        Me.Temperg_2.Name = "Temperg_2"
        Me.Temperg_2.Size = New System.Drawing.Size(204, 60)
        Me.Temperg_2.TabIndex = 9
        Me.Temperg_2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_2, "Temperg_2")
        '
        'Temperg_18
        '
        Me.Temperg_18.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_18.HorizontalScrollbar = True
        Me.Temperg_18.ItemHeight = 14
        Me.Temperg_18.Location = New System.Drawing.Point(216, 496)
        Me.Temperg_18.Name = "Temperg_18"
        Me.Temperg_18.Size = New System.Drawing.Size(204, 60)
        Me.Temperg_18.TabIndex = 22
        Me.Temperg_18.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_18, "Temperg_18")
        '
        'Temperg_6
        '
        Me.Temperg_6.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_6.HorizontalScrollbar = True
        Me.Temperg_6.ItemHeight = 14
        Me.Temperg_6.Location = New System.Drawing.Point(428, 368)
        Me.Temperg_6.Name = "Temperg_6"
        Me.Temperg_6.Size = New System.Drawing.Size(204, 60)
        Me.Temperg_6.TabIndex = 13
        Me.Temperg_6.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_6, "Temperg_6")
        '
        'Temperg_8
        '
        Me.Temperg_8.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_8.HorizontalScrollbar = True
        Me.Temperg_8.ItemHeight = 14
        Me.Temperg_8.Location = New System.Drawing.Point(640, 368)
        Me.Temperg_8.Name = "Temperg_8"
        Me.Temperg_8.Size = New System.Drawing.Size(204, 60)
        Me.Temperg_8.TabIndex = 34
        Me.Temperg_8.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_8, "Temperg_8")
        '
        'Temperg_1
        '
        Me.Temperg_1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_1.HorizontalScrollbar = True
        Me.Temperg_1.ItemHeight = 14
        Me.Temperg_1.Location = New System.Drawing.Point(640, 176)
        Me.Temperg_1.Name = "Temperg_1"
        Me.Temperg_1.Size = New System.Drawing.Size(204, 60)
        Me.Temperg_1.TabIndex = 35
        Me.Temperg_1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_1, "Temperg_1")
        '
        'Temperg_10
        '
        Me.Temperg_10.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_10.HorizontalScrollbar = True
        Me.Temperg_10.ItemHeight = 14
        Me.Temperg_10.Location = New System.Drawing.Point(4, 432)
        Me.Temperg_10.Name = "Temperg_10"
        Me.Temperg_10.Size = New System.Drawing.Size(204, 60)
        Me.Temperg_10.TabIndex = 36
        Me.Temperg_10.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_10, "Temperg_10")
        '
        'Temperg_11
        '
        Me.Temperg_11.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_11.HorizontalScrollbar = True
        Me.Temperg_11.ItemHeight = 14
        Me.Temperg_11.Location = New System.Drawing.Point(216, 432)
        Me.Temperg_11.Name = "Temperg_11"
        Me.Temperg_11.Size = New System.Drawing.Size(204, 60)
        Me.Temperg_11.TabIndex = 37
        Me.Temperg_11.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_11, "Temperg_11")
        '
        'Temperg_15
        '
        Me.Temperg_15.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_15.HorizontalScrollbar = True
        Me.Temperg_15.ItemHeight = 14
        Me.Temperg_15.Location = New System.Drawing.Point(428, 432)
        Me.Temperg_15.Name = "Temperg_15"
        Me.Temperg_15.Size = New System.Drawing.Size(204, 60)
        Me.Temperg_15.TabIndex = 38
        Me.Temperg_15.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_15, "Temperg_15")
        '
        'Temperg_16
        '
        Me.Temperg_16.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_16.HorizontalScrollbar = True
        Me.Temperg_16.ItemHeight = 14
        Me.Temperg_16.Location = New System.Drawing.Point(640, 432)
        Me.Temperg_16.Name = "Temperg_16"
        Me.Temperg_16.Size = New System.Drawing.Size(204, 60)
        Me.Temperg_16.TabIndex = 39
        Me.Temperg_16.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_16, "Temperg_16")
        '
        'Temperg_17
        '
        Me.Temperg_17.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_17.HorizontalScrollbar = True
        Me.Temperg_17.ItemHeight = 14
        Me.Temperg_17.Location = New System.Drawing.Point(4, 496)
        Me.Temperg_17.Name = "Temperg_17"
        Me.Temperg_17.Size = New System.Drawing.Size(204, 60)
        Me.Temperg_17.TabIndex = 40
        Me.Temperg_17.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_17, "Temperg_17")
        '
        'Temperg_20
        '
        Me.Temperg_20.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_20.HorizontalScrollbar = True
        Me.Temperg_20.ItemHeight = 14
        Me.Temperg_20.Location = New System.Drawing.Point(428, 496)
        Me.Temperg_20.Name = "Temperg_20"
        Me.Temperg_20.Size = New System.Drawing.Size(204, 60)
        Me.Temperg_20.TabIndex = 41
        Me.Temperg_20.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_20, "Temperg_20")
        '
        'Temperg_21
        '
        Me.Temperg_21.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_21.HorizontalScrollbar = True
        Me.Temperg_21.ItemHeight = 14
        Me.Temperg_21.Location = New System.Drawing.Point(640, 496)
        Me.Temperg_21.Name = "Temperg_21"
        Me.Temperg_21.Size = New System.Drawing.Size(204, 60)
        Me.Temperg_21.TabIndex = 42
        Me.Temperg_21.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_21, "Temperg_21")
        '
        'Temperg_22
        '
        Me.Temperg_22.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_22.HorizontalScrollbar = True
        Me.Temperg_22.ItemHeight = 14
        Me.Temperg_22.Location = New System.Drawing.Point(4, 560)
        Me.Temperg_22.Name = "Temperg_22"
        Me.Temperg_22.Size = New System.Drawing.Size(204, 60)
        Me.Temperg_22.TabIndex = 43
        Me.Temperg_22.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_22, "Temperg_22")
        '
        'Temperg_23
        '
        Me.Temperg_23.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_23.HorizontalScrollbar = True
        Me.Temperg_23.ItemHeight = 14
        Me.Temperg_23.Location = New System.Drawing.Point(216, 560)
        Me.Temperg_23.Name = "Temperg_23"
        Me.Temperg_23.Size = New System.Drawing.Size(204, 60)
        Me.Temperg_23.TabIndex = 44
        Me.Temperg_23.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_23, "Temperg_23")
        '
        'Temperg_24
        '
        Me.Temperg_24.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_24.HorizontalScrollbar = True
        Me.Temperg_24.ItemHeight = 14
        Me.Temperg_24.Location = New System.Drawing.Point(428, 560)
        Me.Temperg_24.Name = "Temperg_24"
        Me.Temperg_24.Size = New System.Drawing.Size(204, 60)
        Me.Temperg_24.TabIndex = 45
        Me.Temperg_24.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_24, "Temperg_24")
        '
        'Temperg_25
        '
        Me.Temperg_25.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_25.HorizontalScrollbar = True
        Me.Temperg_25.ItemHeight = 14
        Me.Temperg_25.Location = New System.Drawing.Point(640, 560)
        Me.Temperg_25.Name = "Temperg_25"
        Me.Temperg_25.Size = New System.Drawing.Size(204, 60)
        Me.Temperg_25.TabIndex = 46
        Me.Temperg_25.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_25, "Temperg_25")
        '
        'Temperg_26
        '
        Me.Temperg_26.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_26.HorizontalScrollbar = True
        Me.Temperg_26.ItemHeight = 14
        Me.Temperg_26.Location = New System.Drawing.Point(4, 624)
        Me.Temperg_26.Name = "Temperg_26"
        Me.Temperg_26.Size = New System.Drawing.Size(204, 60)
        Me.Temperg_26.TabIndex = 47
        Me.Temperg_26.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_26, "Temperg_26")
        '
        'Temperg_27
        '
        Me.Temperg_27.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_27.HorizontalScrollbar = True
        Me.Temperg_27.ItemHeight = 14
        Me.Temperg_27.Location = New System.Drawing.Point(216, 624)
        Me.Temperg_27.Name = "Temperg_27"
        Me.Temperg_27.Size = New System.Drawing.Size(204, 60)
        Me.Temperg_27.TabIndex = 48
        Me.Temperg_27.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_27, "Temperg_27")
        '
        'Temperg_19
        '
        Me.Temperg_19.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_19.HorizontalScrollbar = True
        Me.Temperg_19.ItemHeight = 14
        Me.Temperg_19.Location = New System.Drawing.Point(628, 24)
        Me.Temperg_19.Name = "Temperg_19"
        Me.Temperg_19.Size = New System.Drawing.Size(216, 74)
        Me.Temperg_19.TabIndex = 10
        Me.Temperg_19.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_19, "Temperg_19")
        '
        'Temperg_9
        '
        Me.Temperg_9.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_9.HorizontalScrollbar = True
        Me.Temperg_9.ItemHeight = 14
        Me.Temperg_9.Location = New System.Drawing.Point(416, 24)
        Me.Temperg_9.Name = "Temperg_9"
        Me.Temperg_9.Size = New System.Drawing.Size(212, 74)
        Me.Temperg_9.TabIndex = 9
        Me.Temperg_9.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_9, "Temperg_9")
        '
        'Temperg_12
        '
        Me.Temperg_12.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_12.HorizontalScrollbar = True
        Me.Temperg_12.ItemHeight = 14
        Me.Temperg_12.Location = New System.Drawing.Point(56, 24)
        Me.Temperg_12.Name = "Temperg_12"
        Me.Temperg_12.Size = New System.Drawing.Size(360, 74)
        Me.Temperg_12.TabIndex = 8
        Me.Temperg_12.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_12, "Temperg_12")
        '
        'Temperg_7
        '
        Me.Temperg_7.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_7.HorizontalScrollbar = True
        Me.Temperg_7.ItemHeight = 14
        Me.Temperg_7.Location = New System.Drawing.Point(4, 24)
        Me.Temperg_7.Name = "Temperg_7"
        Me.Temperg_7.Size = New System.Drawing.Size(52, 74)
        Me.Temperg_7.TabIndex = 7
        Me.Temperg_7.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_7, "Temperg_7")
        '
        'Temperg_13
        '
        Me.Temperg_13.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_13.HorizontalScrollbar = True
        Me.Temperg_13.ItemHeight = 14
        Me.Temperg_13.Location = New System.Drawing.Point(416, 108)
        Me.Temperg_13.Name = "Temperg_13"
        Me.Temperg_13.Size = New System.Drawing.Size(216, 60)
        Me.Temperg_13.TabIndex = 17
        Me.Temperg_13.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_13, "Temperg_13")
        '
        'Temperg_14
        '
        Me.Temperg_14.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_14.HorizontalScrollbar = True
        Me.Temperg_14.ItemHeight = 14
        Me.Temperg_14.Location = New System.Drawing.Point(640, 108)
        Me.Temperg_14.Name = "Temperg_14"
        Me.Temperg_14.Size = New System.Drawing.Size(204, 60)
        Me.Temperg_14.TabIndex = 18
        Me.Temperg_14.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_14, "Temperg_14")
        '
        'ErgLabel_3
        '
        Me.ErgLabel_3.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_3.Location = New System.Drawing.Point(8, 88)
        Me.ErgLabel_3.Name = "ErgLabel_3"
        Me.ErgLabel_3.Size = New System.Drawing.Size(184, 20)
        Me.ErgLabel_3.TabIndex = 56
        Me.ErgLabel_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.ErgLabel_3, "ANSI-Tabellenname")
        '
        'ErgLabel_2
        '
        Me.ErgLabel_2.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_2.Location = New System.Drawing.Point(8, 40)
        Me.ErgLabel_2.Name = "ErgLabel_2"
        Me.ErgLabel_2.Size = New System.Drawing.Size(184, 20)
        Me.ErgLabel_2.TabIndex = 55
        Me.ErgLabel_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.ErgLabel_2, "Regelwerk")
        '
        'Temperg_Error
        '
        Me.Temperg_Error.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temperg_Error.HorizontalScrollbar = True
        Me.Temperg_Error.ItemHeight = 14
        Me.Temperg_Error.Location = New System.Drawing.Point(4, 688)
        Me.Temperg_Error.Name = "Temperg_Error"
        Me.Temperg_Error.Size = New System.Drawing.Size(840, 102)
        Me.Temperg_Error.TabIndex = 53
        Me.Temperg_Error.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Temperg_Error, "Temperg_Error")
        '
        'ErgLabel_4
        '
        Me.ErgLabel_4.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_4.Location = New System.Drawing.Point(192, 84)
        Me.ErgLabel_4.Name = "ErgLabel_4"
        Me.ErgLabel_4.Size = New System.Drawing.Size(ZetaSitzPos, 20)
        Me.ErgLabel_4.TabIndex = 164
        Me.ErgLabel_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.ErgLabel_4, "PN oder Class")
        '
        'ErgLabel_35
        '
        Me.ErgLabel_35.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_35.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_35.Location = New System.Drawing.Point(8, 40)
        Me.ErgLabel_35.Name = "ErgLabel_35"
        Me.ErgLabel_35.Size = New System.Drawing.Size(184, 64)
        Me.ErgLabel_35.TabIndex = 169
        Me.ErgLabel_35.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.ErgLabel_35, "ANSI-Tabellenname")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Location = New System.Drawing.Point(0, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(884, 600)
        Me.Panel1.TabIndex = 5
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(876, 596)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(868, 570)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "~Werkstoff/Auslegungsdaten/Mediumdaten"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel5)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Panel11)
        Me.Panel2.Location = New System.Drawing.Point(8, 8)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(748, 552)
        Me.Panel2.TabIndex = 46
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.PictureBox6)
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Controls.Add(Me.GB7)
        Me.Panel5.Controls.Add(Me.GB5)
        Me.Panel5.Controls.Add(Me.GB6)
        Me.Panel5.Location = New System.Drawing.Point(0, 396)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(744, 152)
        Me.Panel5.TabIndex = 2
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(8, 112)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 14
        Me.PictureBox6.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(44, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(692, 32)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "~Kann Eingabeblock"
        '
        'GB7
        '
        Me.GB7.Controls.Add(Me.ButtonUnit1_10)
        Me.GB7.Controls.Add(Me.LabelUnit1_10)
        Me.GB7.Controls.Add(Me.Text1_10)
        Me.GB7.Controls.Add(Me.Label1_10)
        Me.GB7.Controls.Add(Me.Label1_11)
        Me.GB7.Controls.Add(Me.ButtonUnit1_11)
        Me.GB7.Controls.Add(Me.LabelUnit1_11)
        Me.GB7.Controls.Add(Me.Text1_11)
        Me.GB7.Controls.Add(Me.ButtonDampftafel)
        Me.GB7.Location = New System.Drawing.Point(336, 8)
        Me.GB7.Name = "GB7"
        Me.GB7.Size = New System.Drawing.Size(400, 100)
        Me.GB7.TabIndex = 2
        Me.GB7.TabStop = False
        Me.GB7.Text = "~Betriebsdaten"
        '
        'ButtonUnit1_10
        '
        Me.ButtonUnit1_10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_10.Location = New System.Drawing.Point(168, 32)
        Me.ButtonUnit1_10.Name = "ButtonUnit1_10"
        Me.ButtonUnit1_10.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_10.TabIndex = 3
        Me.ButtonUnit1_10.TabStop = False
        Me.ButtonUnit1_10.Text = "..."
        '
        'LabelUnit1_10
        '
        Me.LabelUnit1_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_10.Location = New System.Drawing.Point(ZetaSitzPos, 32)
        Me.LabelUnit1_10.Name = "LabelUnit1_10"
        Me.LabelUnit1_10.Size = New System.Drawing.Size(72, 20)
        Me.LabelUnit1_10.TabIndex = 170
        Me.LabelUnit1_10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_10
        '
        Me.Text1_10.Location = New System.Drawing.Point(12, 32)
        Me.Text1_10.MaxLength = 10
        Me.Text1_10.Name = "Text1_10"
        Me.Text1_10.Size = New System.Drawing.Size(84, 20)
        Me.Text1_10.TabIndex = 0
        '
        'Label1_10
        '
        Me.Label1_10.Location = New System.Drawing.Point(12, 16)
        Me.Label1_10.Name = "Label1_10"
        Me.Label1_10.Size = New System.Drawing.Size(172, 16)
        Me.Label1_10.TabIndex = 169
        Me.Label1_10.Text = "~Temperatur"
        Me.Label1_10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1_11
        '
        Me.Label1_11.Location = New System.Drawing.Point(12, 56)
        Me.Label1_11.Name = "Label1_11"
        Me.Label1_11.Size = New System.Drawing.Size(176, 16)
        Me.Label1_11.TabIndex = 173
        Me.Label1_11.Text = "~Druck"
        Me.Label1_11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonUnit1_11
        '
        Me.ButtonUnit1_11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_11.Location = New System.Drawing.Point(168, 72)
        Me.ButtonUnit1_11.Name = "ButtonUnit1_11"
        Me.ButtonUnit1_11.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_11.TabIndex = 4
        Me.ButtonUnit1_11.TabStop = False
        Me.ButtonUnit1_11.Text = "..."
        '
        'LabelUnit1_11
        '
        Me.LabelUnit1_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_11.Location = New System.Drawing.Point(ZetaSitzPos, 72)
        Me.LabelUnit1_11.Name = "LabelUnit1_11"
        Me.LabelUnit1_11.Size = New System.Drawing.Size(72, 20)
        Me.LabelUnit1_11.TabIndex = 174
        Me.LabelUnit1_11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_11
        '
        Me.Text1_11.Location = New System.Drawing.Point(12, 72)
        Me.Text1_11.MaxLength = 10
        Me.Text1_11.Name = "Text1_11"
        Me.Text1_11.Size = New System.Drawing.Size(84, 20)
        Me.Text1_11.TabIndex = 1
        '
        'ButtonDampftafel
        '
        Me.ButtonDampftafel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonDampftafel.Location = New System.Drawing.Point(200, 44)
        Me.ButtonDampftafel.Name = "ButtonDampftafel"
        Me.ButtonDampftafel.Size = New System.Drawing.Size(184, 28)
        Me.ButtonDampftafel.TabIndex = 2
        Me.ButtonDampftafel.TabStop = False
        Me.ButtonDampftafel.Text = "~Dichte aus Dampftafel"
        '
        'GB5
        '
        Me.GB5.Controls.Add(Me.LB7_1)
        Me.GB5.Location = New System.Drawing.Point(8, 8)
        Me.GB5.Name = "GB5"
        Me.GB5.Size = New System.Drawing.Size(124, 100)
        Me.GB5.TabIndex = 0
        Me.GB5.TabStop = False
        Me.GB5.Text = "~Medium"
        '
        'LB7_1
        '
        Me.LB7_1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB7_1.ItemHeight = 14
        Me.LB7_1.Location = New System.Drawing.Point(8, 16)
        Me.LB7_1.Name = "LB7_1"
        Me.LB7_1.Size = New System.Drawing.Size(108, 74)
        Me.LB7_1.TabIndex = 0
        '
        'GB6
        '
        Me.GB6.Controls.Add(Me.ButtonUnit1_8)
        Me.GB6.Controls.Add(Me.LabelUnit1_8)
        Me.GB6.Controls.Add(Me.Text1_8)
        Me.GB6.Controls.Add(Me.Label1_8)
        Me.GB6.Controls.Add(Me.Label1_9)
        Me.GB6.Controls.Add(Me.ButtonUnit1_9)
        Me.GB6.Controls.Add(Me.LabelUnit1_9)
        Me.GB6.Controls.Add(Me.Text1_9)
        Me.GB6.Location = New System.Drawing.Point(136, 8)
        Me.GB6.Name = "GB6"
        Me.GB6.Size = New System.Drawing.Size(196, 100)
        Me.GB6.TabIndex = 1
        Me.GB6.TabStop = False
        Me.GB6.Text = "~Mediendaten"
        '
        'ButtonUnit1_8
        '
        Me.ButtonUnit1_8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_8.Location = New System.Drawing.Point(168, 32)
        Me.ButtonUnit1_8.Name = "ButtonUnit1_8"
        Me.ButtonUnit1_8.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_8.TabIndex = 2
        Me.ButtonUnit1_8.TabStop = False
        Me.ButtonUnit1_8.Text = "..."
        '
        'LabelUnit1_8
        '
        Me.LabelUnit1_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_8.Location = New System.Drawing.Point(ZetaSitzPos, 32)
        Me.LabelUnit1_8.Name = "LabelUnit1_8"
        Me.LabelUnit1_8.Size = New System.Drawing.Size(72, 20)
        Me.LabelUnit1_8.TabIndex = 170
        Me.LabelUnit1_8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_8
        '
        Me.Text1_8.Location = New System.Drawing.Point(12, 32)
        Me.Text1_8.MaxLength = 10
        Me.Text1_8.Name = "Text1_8"
        Me.Text1_8.Size = New System.Drawing.Size(84, 20)
        Me.Text1_8.TabIndex = 0
        '
        'Label1_8
        '
        Me.Label1_8.Location = New System.Drawing.Point(12, 16)
        Me.Label1_8.Name = "Label1_8"
        Me.Label1_8.Size = New System.Drawing.Size(176, 16)
        Me.Label1_8.TabIndex = 169
        Me.Label1_8.Text = "~Dichte"
        Me.Label1_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1_9
        '
        Me.Label1_9.Location = New System.Drawing.Point(12, 56)
        Me.Label1_9.Name = "Label1_9"
        Me.Label1_9.Size = New System.Drawing.Size(176, 16)
        Me.Label1_9.TabIndex = 173
        Me.Label1_9.Text = "~Massenstrom"
        Me.Label1_9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonUnit1_9
        '
        Me.ButtonUnit1_9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_9.Location = New System.Drawing.Point(168, 72)
        Me.ButtonUnit1_9.Name = "ButtonUnit1_9"
        Me.ButtonUnit1_9.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_9.TabIndex = 3
        Me.ButtonUnit1_9.TabStop = False
        Me.ButtonUnit1_9.Text = "..."
        '
        'LabelUnit1_9
        '
        Me.LabelUnit1_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_9.Location = New System.Drawing.Point(ZetaSitzPos, 72)
        Me.LabelUnit1_9.Name = "LabelUnit1_9"
        Me.LabelUnit1_9.Size = New System.Drawing.Size(72, 20)
        Me.LabelUnit1_9.TabIndex = 174
        Me.LabelUnit1_9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_9
        '
        Me.Text1_9.Location = New System.Drawing.Point(12, 72)
        Me.Text1_9.MaxLength = 10
        Me.Text1_9.Name = "Text1_9"
        Me.Text1_9.Size = New System.Drawing.Size(84, 20)
        Me.Text1_9.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Controls.Add(Me.RB2_0)
        Me.Panel3.Controls.Add(Me.RB2_1)
        Me.Panel3.Controls.Add(Me.GB3)
        Me.Panel3.Controls.Add(Me.GB4)
        Me.Panel3.Location = New System.Drawing.Point(0, 248)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(744, 140)
        Me.Panel3.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelPruefdruck)
        Me.GroupBox1.Controls.Add(Me.ErgLabel_35)
        Me.GroupBox1.Controls.Add(Me.Label1_21)
        Me.GroupBox1.Location = New System.Drawing.Point(536, 20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 112)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'LabelPruefdruck
        '
        Me.LabelPruefdruck.BackColor = System.Drawing.SystemColors.Info
        Me.LabelPruefdruck.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPruefdruck.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPruefdruck.ForeColor = System.Drawing.Color.Red
        Me.LabelPruefdruck.Location = New System.Drawing.Point(68, 88)
        Me.LabelPruefdruck.Name = "LabelPruefdruck"
        Me.LabelPruefdruck.Size = New System.Drawing.Size(184, 32)
        Me.LabelPruefdruck.TabIndex = 170
        Me.LabelPruefdruck.Text = "~Prüfdruckermittlung läuft"
        Me.LabelPruefdruck.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelPruefdruck.Visible = False
        '
        'Label1_21
        '
        Me.Label1_21.Location = New System.Drawing.Point(8, 12)
        Me.Label1_21.Name = "Label1_21"
        Me.Label1_21.Size = New System.Drawing.Size(184, 24)
        Me.Label1_21.TabIndex = 168
        Me.Label1_21.Text = "~Prüfdruckermittlung"
        Me.Label1_21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RB2_0
        '
        Me.RB2_0.ForeColor = System.Drawing.Color.Blue
        Me.RB2_0.Location = New System.Drawing.Point(4, 4)
        Me.RB2_0.Name = "RB2_0"
        Me.RB2_0.Size = New System.Drawing.Size(272, 16)
        Me.RB2_0.TabIndex = 0
        Me.RB2_0.Text = "~Temperatur und Druck"
        '
        'RB2_1
        '
        Me.RB2_1.ForeColor = System.Drawing.Color.Blue
        Me.RB2_1.Location = New System.Drawing.Point(304, 4)
        Me.RB2_1.Name = "RB2_1"
        Me.RB2_1.Size = New System.Drawing.Size(184, 16)
        Me.RB2_1.TabIndex = 1
        Me.RB2_1.Text = "Druckstufe oder Class"
        '
        'GB3
        '
        Me.GB3.Controls.Add(Me.Label1_16)
        Me.GB3.Controls.Add(Me.ErgLabel_4)
        Me.GB3.Controls.Add(Me.LabelUnit1_1)
        Me.GB3.Controls.Add(Me.LabelUnit1_0)
        Me.GB3.Controls.Add(Me.Label1_1)
        Me.GB3.Controls.Add(Me.Label1_0)
        Me.GB3.Controls.Add(Me.Text1_1)
        Me.GB3.Controls.Add(Me.Text1_0)
        Me.GB3.Controls.Add(Me.ButtonUnit1_1)
        Me.GB3.Controls.Add(Me.ButtonUnit1_0)
        Me.GB3.Location = New System.Drawing.Point(4, 20)
        Me.GB3.Name = "GB3"
        Me.GB3.Size = New System.Drawing.Size(296, 112)
        Me.GB3.TabIndex = 2
        Me.GB3.TabStop = False
        '
        'Label1_16
        '
        Me.Label1_16.Location = New System.Drawing.Point(12, 84)
        Me.Label1_16.Name = "Label1_16"
        Me.Label1_16.Size = New System.Drawing.Size(180, 20)
        Me.Label1_16.TabIndex = 180
        Me.Label1_16.Text = "~Berechnete PN oder Class"
        Me.Label1_16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelUnit1_1
        '
        Me.LabelUnit1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_1.Location = New System.Drawing.Point(196, 44)
        Me.LabelUnit1_1.Name = "LabelUnit1_1"
        Me.LabelUnit1_1.Size = New System.Drawing.Size(72, 20)
        Me.LabelUnit1_1.TabIndex = 163
        Me.LabelUnit1_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelUnit1_0
        '
        Me.LabelUnit1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_0.Location = New System.Drawing.Point(196, 16)
        Me.LabelUnit1_0.Name = "LabelUnit1_0"
        Me.LabelUnit1_0.Size = New System.Drawing.Size(72, 20)
        Me.LabelUnit1_0.TabIndex = 162
        Me.LabelUnit1_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1_1
        '
        Me.Label1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_1.Location = New System.Drawing.Point(8, 44)
        Me.Label1_1.Name = "Label1_1"
        Me.Label1_1.Size = New System.Drawing.Size(104, 20)
        Me.Label1_1.TabIndex = 161
        Me.Label1_1.Text = "~Druck"
        Me.Label1_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1_0
        '
        Me.Label1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_0.Location = New System.Drawing.Point(8, 16)
        Me.Label1_0.Name = "Label1_0"
        Me.Label1_0.Size = New System.Drawing.Size(104, 20)
        Me.Label1_0.TabIndex = 160
        Me.Label1_0.Text = "~Temperatur"
        Me.Label1_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_1
        '
        Me.Text1_1.Location = New System.Drawing.Point(112, 44)
        Me.Text1_1.MaxLength = 10
        Me.Text1_1.Name = "Text1_1"
        Me.Text1_1.Size = New System.Drawing.Size(84, 20)
        Me.Text1_1.TabIndex = 1
        '
        'Text1_0
        '
        Me.Text1_0.Location = New System.Drawing.Point(112, 16)
        Me.Text1_0.MaxLength = 10
        Me.Text1_0.Name = "Text1_0"
        Me.Text1_0.Size = New System.Drawing.Size(84, 20)
        Me.Text1_0.TabIndex = 0
        '
        'ButtonUnit1_1
        '
        Me.ButtonUnit1_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_1.Location = New System.Drawing.Point(268, 44)
        Me.ButtonUnit1_1.Name = "ButtonUnit1_1"
        Me.ButtonUnit1_1.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_1.TabIndex = 3
        Me.ButtonUnit1_1.TabStop = False
        Me.ButtonUnit1_1.Text = "..."
        '
        'ButtonUnit1_0
        '
        Me.ButtonUnit1_0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_0.Location = New System.Drawing.Point(268, 16)
        Me.ButtonUnit1_0.Name = "ButtonUnit1_0"
        Me.ButtonUnit1_0.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_0.TabIndex = 2
        Me.ButtonUnit1_0.TabStop = False
        Me.ButtonUnit1_0.Text = "..."
        '
        'GB4
        '
        Me.GB4.Controls.Add(Me.LabelLB2_1)
        Me.GB4.Controls.Add(Me.LabelLB2_0)
        Me.GB4.Controls.Add(Me.LB2_1)
        Me.GB4.Controls.Add(Me.LB2_0)
        Me.GB4.Location = New System.Drawing.Point(304, 20)
        Me.GB4.Name = "GB4"
        Me.GB4.Size = New System.Drawing.Size(228, 112)
        Me.GB4.TabIndex = 3
        Me.GB4.TabStop = False
        '
        'LabelLB2_1
        '
        Me.LabelLB2_1.Location = New System.Drawing.Point(128, 12)
        Me.LabelLB2_1.Name = "LabelLB2_1"
        Me.LabelLB2_1.Size = New System.Drawing.Size(84, 16)
        Me.LabelLB2_1.TabIndex = 5
        Me.LabelLB2_1.Text = "~Class"
        Me.LabelLB2_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelLB2_0
        '
        Me.LabelLB2_0.Location = New System.Drawing.Point(12, 12)
        Me.LabelLB2_0.Name = "LabelLB2_0"
        Me.LabelLB2_0.Size = New System.Drawing.Size(80, 16)
        Me.LabelLB2_0.TabIndex = 4
        Me.LabelLB2_0.Text = "~Druckstufe"
        Me.LabelLB2_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LB2_1
        '
        Me.LB2_1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB2_1.ItemHeight = 14
        Me.LB2_1.Location = New System.Drawing.Point(128, 28)
        Me.LB2_1.Name = "LB2_1"
        Me.LB2_1.Size = New System.Drawing.Size(92, 74)
        Me.LB2_1.TabIndex = 1
        '
        'LB2_0
        '
        Me.LB2_0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB2_0.ItemHeight = 14
        Me.LB2_0.Location = New System.Drawing.Point(12, 28)
        Me.LB2_0.Name = "LB2_0"
        Me.LB2_0.Size = New System.Drawing.Size(92, 74)
        Me.LB2_0.TabIndex = 0
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.Transparent
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel11.Controls.Add(Me.GB9)
        Me.Panel11.Controls.Add(Me.GB2)
        Me.Panel11.Controls.Add(Me.RB1_0)
        Me.Panel11.Controls.Add(Me.GB1)
        Me.Panel11.Controls.Add(Me.RB1_1)
        Me.Panel11.Location = New System.Drawing.Point(0, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(744, 240)
        Me.Panel11.TabIndex = 0
        '
        'GB9
        '
        Me.GB9.Controls.Add(Me.LabelASME)
        Me.GB9.Controls.Add(Me.ErgLabel_2)
        Me.GB9.Controls.Add(Me.Label1_13)
        Me.GB9.Controls.Add(Me.Label1_12)
        Me.GB9.Controls.Add(Me.ErgLabel_3)
        Me.GB9.Location = New System.Drawing.Point(536, 20)
        Me.GB9.Name = "GB9"
        Me.GB9.Size = New System.Drawing.Size(200, 212)
        Me.GB9.TabIndex = 168
        Me.GB9.TabStop = False
        '
        'LabelASME
        '
        Me.LabelASME.BackColor = System.Drawing.SystemColors.Info
        Me.LabelASME.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelASME.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelASME.ForeColor = System.Drawing.Color.Red
        Me.LabelASME.Location = New System.Drawing.Point(8, 164)
        Me.LabelASME.Name = "LabelASME"
        Me.LabelASME.Size = New System.Drawing.Size(184, 40)
        Me.LabelASME.TabIndex = 171
        Me.LabelASME.Text = "~ASME-Druckstufe"
        Me.LabelASME.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelASME.Visible = False
        '
        'Label1_13
        '
        Me.Label1_13.Location = New System.Drawing.Point(12, 68)
        Me.Label1_13.Name = "Label1_13"
        Me.Label1_13.Size = New System.Drawing.Size(180, 20)
        Me.Label1_13.TabIndex = 167
        Me.Label1_13.Text = "~Tabellenname ASME B16.34"
        Me.Label1_13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1_12
        '
        Me.Label1_12.Location = New System.Drawing.Point(12, 20)
        Me.Label1_12.Name = "Label1_12"
        Me.Label1_12.Size = New System.Drawing.Size(180, 20)
        Me.Label1_12.TabIndex = 166
        Me.Label1_12.Text = "~Regelwerk"
        Me.Label1_12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GB2
        '
        Me.GB2.Controls.Add(Me.LB1_2)
        Me.GB2.Controls.Add(Me.Label2)
        Me.GB2.Controls.Add(Me.LB1_1)
        Me.GB2.Location = New System.Drawing.Point(304, 20)
        Me.GB2.Name = "GB2"
        Me.GB2.Size = New System.Drawing.Size(228, 212)
        Me.GB2.TabIndex = 3
        Me.GB2.TabStop = False
        '
        'LB1_2
        '
        Me.LB1_2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB1_2.ItemHeight = 14
        Me.LB1_2.Location = New System.Drawing.Point(4, 144)
        Me.LB1_2.Name = "LB1_2"
        Me.LB1_2.Size = New System.Drawing.Size(216, 60)
        Me.LB1_2.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(4, 128)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "~ANSI-Tabelentyp"
        '
        'LB1_1
        '
        Me.LB1_1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB1_1.ItemHeight = 14
        Me.LB1_1.Location = New System.Drawing.Point(4, 16)
        Me.LB1_1.Name = "LB1_1"
        Me.LB1_1.Size = New System.Drawing.Size(216, 102)
        Me.LB1_1.TabIndex = 0
        '
        'RB1_0
        '
        Me.RB1_0.ForeColor = System.Drawing.Color.Blue
        Me.RB1_0.Location = New System.Drawing.Point(4, 4)
        Me.RB1_0.Name = "RB1_0"
        Me.RB1_0.Size = New System.Drawing.Size(216, 16)
        Me.RB1_0.TabIndex = 0
        Me.RB1_0.Text = "~DIN-Werkstoff"
        '
        'GB1
        '
        Me.GB1.Controls.Add(Me.LB1_0)
        Me.GB1.Controls.Add(Me.CB1_0)
        Me.GB1.Location = New System.Drawing.Point(4, 20)
        Me.GB1.Name = "GB1"
        Me.GB1.Size = New System.Drawing.Size(296, 212)
        Me.GB1.TabIndex = 2
        Me.GB1.TabStop = False
        '
        'LB1_0
        '
        Me.LB1_0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB1_0.ItemHeight = 14
        Me.LB1_0.Location = New System.Drawing.Point(8, 16)
        Me.LB1_0.Name = "LB1_0"
        Me.LB1_0.Size = New System.Drawing.Size(280, 172)
        Me.LB1_0.TabIndex = 0
        '
        'CB1_0
        '
        Me.CB1_0.Location = New System.Drawing.Point(8, 192)
        Me.CB1_0.Name = "CB1_0"
        Me.CB1_0.Size = New System.Drawing.Size(280, 16)
        Me.CB1_0.TabIndex = 1
        Me.CB1_0.Text = "~Begrenzung auf 100000 Stunden Lebensdauer"
        '
        'RB1_1
        '
        Me.RB1_1.ForeColor = System.Drawing.Color.Blue
        Me.RB1_1.Location = New System.Drawing.Point(304, 4)
        Me.RB1_1.Name = "RB1_1"
        Me.RB1_1.Size = New System.Drawing.Size(216, 16)
        Me.RB1_1.TabIndex = 1
        Me.RB1_1.Text = "~ASTM-Werkstoff"
        '
        'TabPage2
        '
        Me.TabPage2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage2.Controls.Add(Me.Panel4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(868, 570)
        Me.TabPage2.TabIndex = 2
        Me.TabPage2.Text = "~Anschlussart/Kontruktion"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.PictureBox8)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.GBAustritt)
        Me.Panel4.Controls.Add(Me.GBEintritt)
        Me.Panel4.Controls.Add(Me.GB8)
        Me.Panel4.Location = New System.Drawing.Point(4, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(856, 460)
        Me.Panel4.TabIndex = 0
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(428, 340)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox8.TabIndex = 130
        Me.PictureBox8.TabStop = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(448, 340)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(392, 16)
        Me.Label5.TabIndex = 131
        Me.Label5.Text = "~Die Anschlussart am Ein- und Austritt kann verschieden sein."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GBAustritt
        '
        Me.GBAustritt.Controls.Add(Me.Label4)
        Me.GBAustritt.Controls.Add(Me.RB4_4)
        Me.GBAustritt.Controls.Add(Me.RB4_6)
        Me.GBAustritt.Controls.Add(Me.PanelAustritt)
        Me.GBAustritt.Controls.Add(Me.RB4_5)
        Me.GBAustritt.Controls.Add(Me.RB4_3)
        Me.GBAustritt.Controls.Add(Me.RB4_1)
        Me.GBAustritt.Controls.Add(Me.RB4_2)
        Me.GBAustritt.Controls.Add(Me.RB4_0)
        Me.GBAustritt.Location = New System.Drawing.Point(432, 4)
        Me.GBAustritt.Name = "GBAustritt"
        Me.GBAustritt.Size = New System.Drawing.Size(416, 324)
        Me.GBAustritt.TabIndex = 2
        Me.GBAustritt.TabStop = False
        Me.GBAustritt.Text = "~Austritt"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(4, 144)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(408, 4)
        Me.Label4.TabIndex = 8
        '
        'RB4_4
        '
        Me.RB4_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB4_4.ForeColor = System.Drawing.Color.Blue
        Me.RB4_4.Location = New System.Drawing.Point(8, ZetaSitzPos)
        Me.RB4_4.Name = "RB4_4"
        Me.RB4_4.Size = New System.Drawing.Size(200, 16)
        Me.RB4_4.TabIndex = 4
        Me.RB4_4.Text = "~Schweissmuffenende (SW)"
        '
        'RB4_6
        '
        Me.RB4_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB4_6.ForeColor = System.Drawing.Color.Red
        Me.RB4_6.Location = New System.Drawing.Point(8, 116)
        Me.RB4_6.Name = "RB4_6"
        Me.RB4_6.Size = New System.Drawing.Size(200, 16)
        Me.RB4_6.TabIndex = 6
        Me.RB4_6.Text = "~wie Eintritt"
        '
        'PanelAustritt
        '
        Me.PanelAustritt.AutoScroll = True
        Me.PanelAustritt.AutoScrollMargin = New System.Drawing.Size(0, 10)
        Me.PanelAustritt.Controls.Add(Me.GBAustrittANSIMuffen)
        Me.PanelAustritt.Controls.Add(Me.GBAustrittDINMuffen)
        Me.PanelAustritt.Controls.Add(Me.GBAustrittANSINennweiten)
        Me.PanelAustritt.Controls.Add(Me.GBAustrittDINNennweiten)
        Me.PanelAustritt.Controls.Add(Me.GBAustrittANSISchweissendeNorm)
        Me.PanelAustritt.Controls.Add(Me.GBAustrittDINSchweissendeNorm)
        Me.PanelAustritt.Controls.Add(Me.GBAustrittANSIFlansche)
        Me.PanelAustritt.Controls.Add(Me.GBAustrittDINFlansche)
        Me.PanelAustritt.Controls.Add(Me.GBAustrittSchweissende)
        Me.PanelAustritt.Location = New System.Drawing.Point(4, 140)
        Me.PanelAustritt.Name = "PanelAustritt"
        Me.PanelAustritt.Size = New System.Drawing.Size(408, 176)
        Me.PanelAustritt.TabIndex = 7
        '
        'GBAustrittANSIMuffen
        '
        Me.GBAustrittANSIMuffen.Controls.Add(Me.ErgLabel_32)
        Me.GBAustrittANSIMuffen.Controls.Add(Me.LB6_3)
        Me.GBAustrittANSIMuffen.Location = New System.Drawing.Point(8, 1400)
        Me.GBAustrittANSIMuffen.Name = "GBAustrittANSIMuffen"
        Me.GBAustrittANSIMuffen.Size = New System.Drawing.Size(380, 168)
        Me.GBAustrittANSIMuffen.TabIndex = 8
        Me.GBAustrittANSIMuffen.TabStop = False
        '
        'ErgLabel_32
        '
        Me.ErgLabel_32.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_32.Location = New System.Drawing.Point(232, 16)
        Me.ErgLabel_32.Name = "ErgLabel_32"
        Me.ErgLabel_32.Size = New System.Drawing.Size(140, 144)
        Me.ErgLabel_32.TabIndex = 80
        Me.ErgLabel_32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB6_3
        '
        Me.LB6_3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB6_3.ItemHeight = 14
        Me.LB6_3.Location = New System.Drawing.Point(8, 16)
        Me.LB6_3.Name = "LB6_3"
        Me.LB6_3.Size = New System.Drawing.Size(216, 144)
        Me.LB6_3.TabIndex = 0
        '
        'GBAustrittDINMuffen
        '
        Me.GBAustrittDINMuffen.Controls.Add(Me.ErgLabel_13)
        Me.GBAustrittDINMuffen.Controls.Add(Me.LB6_2)
        Me.GBAustrittDINMuffen.Location = New System.Drawing.Point(8, 1224)
        Me.GBAustrittDINMuffen.Name = "GBAustrittDINMuffen"
        Me.GBAustrittDINMuffen.Size = New System.Drawing.Size(380, 168)
        Me.GBAustrittDINMuffen.TabIndex = 7
        Me.GBAustrittDINMuffen.TabStop = False
        '
        'ErgLabel_13
        '
        Me.ErgLabel_13.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_13.Location = New System.Drawing.Point(232, 16)
        Me.ErgLabel_13.Name = "ErgLabel_13"
        Me.ErgLabel_13.Size = New System.Drawing.Size(140, 144)
        Me.ErgLabel_13.TabIndex = 80
        Me.ErgLabel_13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB6_2
        '
        Me.LB6_2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB6_2.ItemHeight = 14
        Me.LB6_2.Location = New System.Drawing.Point(8, 16)
        Me.LB6_2.Name = "LB6_2"
        Me.LB6_2.Size = New System.Drawing.Size(216, 144)
        Me.LB6_2.TabIndex = 0
        '
        'GBAustrittANSINennweiten
        '
        Me.GBAustrittANSINennweiten.Controls.Add(Me.ErgLabel_30)
        Me.GBAustrittANSINennweiten.Controls.Add(Me.LB5_3)
        Me.GBAustrittANSINennweiten.Location = New System.Drawing.Point(8, 1048)
        Me.GBAustrittANSINennweiten.Name = "GBAustrittANSINennweiten"
        Me.GBAustrittANSINennweiten.Size = New System.Drawing.Size(232, 168)
        Me.GBAustrittANSINennweiten.TabIndex = 6
        Me.GBAustrittANSINennweiten.TabStop = False
        '
        'ErgLabel_30
        '
        Me.ErgLabel_30.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_30.Location = New System.Drawing.Point(88, 16)
        Me.ErgLabel_30.Name = "ErgLabel_30"
        Me.ErgLabel_30.Size = New System.Drawing.Size(136, 144)
        Me.ErgLabel_30.TabIndex = 50
        Me.ErgLabel_30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB5_3
        '
        Me.LB5_3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB5_3.ItemHeight = 14
        Me.LB5_3.Location = New System.Drawing.Point(8, 16)
        Me.LB5_3.Name = "LB5_3"
        Me.LB5_3.Size = New System.Drawing.Size(72, 144)
        Me.LB5_3.TabIndex = 0
        '
        'GBAustrittDINNennweiten
        '
        Me.GBAustrittDINNennweiten.Controls.Add(Me.ErgLabel_12)
        Me.GBAustrittDINNennweiten.Controls.Add(Me.LB5_2)
        Me.GBAustrittDINNennweiten.Location = New System.Drawing.Point(8, 872)
        Me.GBAustrittDINNennweiten.Name = "GBAustrittDINNennweiten"
        Me.GBAustrittDINNennweiten.Size = New System.Drawing.Size(232, 168)
        Me.GBAustrittDINNennweiten.TabIndex = 5
        Me.GBAustrittDINNennweiten.TabStop = False
        '
        'ErgLabel_12
        '
        Me.ErgLabel_12.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_12.Location = New System.Drawing.Point(88, 16)
        Me.ErgLabel_12.Name = "ErgLabel_12"
        Me.ErgLabel_12.Size = New System.Drawing.Size(136, 144)
        Me.ErgLabel_12.TabIndex = 54
        Me.ErgLabel_12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB5_2
        '
        Me.LB5_2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB5_2.ItemHeight = 14
        Me.LB5_2.Location = New System.Drawing.Point(8, 16)
        Me.LB5_2.Name = "LB5_2"
        Me.LB5_2.Size = New System.Drawing.Size(72, 144)
        Me.LB5_2.TabIndex = 0
        '
        'GBAustrittANSISchweissendeNorm
        '
        Me.GBAustrittANSISchweissendeNorm.Controls.Add(Me.ErgLabel_28)
        Me.GBAustrittANSISchweissendeNorm.Controls.Add(Me.Label1_20)
        Me.GBAustrittANSISchweissendeNorm.Controls.Add(Me.ErgLabel_27)
        Me.GBAustrittANSISchweissendeNorm.Controls.Add(Me.ErgLabel_26)
        Me.GBAustrittANSISchweissendeNorm.Controls.Add(Me.ErgLabelUnit_26)
        Me.GBAustrittANSISchweissendeNorm.Controls.Add(Me.LB4_3)
        Me.GBAustrittANSISchweissendeNorm.Location = New System.Drawing.Point(8, 696)
        Me.GBAustrittANSISchweissendeNorm.Name = "GBAustrittANSISchweissendeNorm"
        Me.GBAustrittANSISchweissendeNorm.Size = New System.Drawing.Size(380, 168)
        Me.GBAustrittANSISchweissendeNorm.TabIndex = 4
        Me.GBAustrittANSISchweissendeNorm.TabStop = False
        '
        'ErgLabel_28
        '
        Me.ErgLabel_28.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_28.Location = New System.Drawing.Point(224, ZetaSitzPos)
        Me.ErgLabel_28.Name = "ErgLabel_28"
        Me.ErgLabel_28.Size = New System.Drawing.Size(148, 64)
        Me.ErgLabel_28.TabIndex = 186
        Me.ErgLabel_28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1_20
        '
        Me.Label1_20.Location = New System.Drawing.Point(224, 16)
        Me.Label1_20.Name = "Label1_20"
        Me.Label1_20.Size = New System.Drawing.Size(148, 20)
        Me.Label1_20.TabIndex = 185
        Me.Label1_20.Text = "~Erforderliche Wanddicke"
        Me.Label1_20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ErgLabel_27
        '
        Me.ErgLabel_27.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_27.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErgLabel_27.Location = New System.Drawing.Point(224, 56)
        Me.ErgLabel_27.Name = "ErgLabel_27"
        Me.ErgLabel_27.Size = New System.Drawing.Size(148, 40)
        Me.ErgLabel_27.TabIndex = 184
        Me.ErgLabel_27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ErgLabel_26
        '
        Me.ErgLabel_26.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_26.Location = New System.Drawing.Point(224, 36)
        Me.ErgLabel_26.Name = "ErgLabel_26"
        Me.ErgLabel_26.Size = New System.Drawing.Size(92, 20)
        Me.ErgLabel_26.TabIndex = 183
        Me.ErgLabel_26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ErgLabelUnit_26
        '
        Me.ErgLabelUnit_26.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabelUnit_26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabelUnit_26.Location = New System.Drawing.Point(316, 36)
        Me.ErgLabelUnit_26.Name = "ErgLabelUnit_26"
        Me.ErgLabelUnit_26.Size = New System.Drawing.Size(56, 20)
        Me.ErgLabelUnit_26.TabIndex = 182
        Me.ErgLabelUnit_26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LB4_3
        '
        Me.LB4_3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB4_3.ItemHeight = 14
        Me.LB4_3.Location = New System.Drawing.Point(8, 16)
        Me.LB4_3.Name = "LB4_3"
        Me.LB4_3.Size = New System.Drawing.Size(208, 144)
        Me.LB4_3.TabIndex = 0
        '
        'GBAustrittDINSchweissendeNorm
        '
        Me.GBAustrittDINSchweissendeNorm.Controls.Add(Me.ErgLabel_18)
        Me.GBAustrittDINSchweissendeNorm.Controls.Add(Me.Label1_18)
        Me.GBAustrittDINSchweissendeNorm.Controls.Add(Me.ErgLabel_16)
        Me.GBAustrittDINSchweissendeNorm.Controls.Add(Me.ErgLabel_11)
        Me.GBAustrittDINSchweissendeNorm.Controls.Add(Me.ErgLabelUnit_11)
        Me.GBAustrittDINSchweissendeNorm.Controls.Add(Me.LB4_2)
        Me.GBAustrittDINSchweissendeNorm.Location = New System.Drawing.Point(8, 520)
        Me.GBAustrittDINSchweissendeNorm.Name = "GBAustrittDINSchweissendeNorm"
        Me.GBAustrittDINSchweissendeNorm.Size = New System.Drawing.Size(380, 168)
        Me.GBAustrittDINSchweissendeNorm.TabIndex = 3
        Me.GBAustrittDINSchweissendeNorm.TabStop = False
        '
        'ErgLabel_18
        '
        Me.ErgLabel_18.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_18.Location = New System.Drawing.Point(224, ZetaSitzPos)
        Me.ErgLabel_18.Name = "ErgLabel_18"
        Me.ErgLabel_18.Size = New System.Drawing.Size(148, 64)
        Me.ErgLabel_18.TabIndex = 181
        Me.ErgLabel_18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1_18
        '
        Me.Label1_18.Location = New System.Drawing.Point(232, 16)
        Me.Label1_18.Name = "Label1_18"
        Me.Label1_18.Size = New System.Drawing.Size(140, 20)
        Me.Label1_18.TabIndex = 180
        Me.Label1_18.Text = "~Erforderliche Wanddicke"
        Me.Label1_18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ErgLabel_16
        '
        Me.ErgLabel_16.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_16.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErgLabel_16.Location = New System.Drawing.Point(224, 56)
        Me.ErgLabel_16.Name = "ErgLabel_16"
        Me.ErgLabel_16.Size = New System.Drawing.Size(148, 40)
        Me.ErgLabel_16.TabIndex = 78
        Me.ErgLabel_16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ErgLabel_11
        '
        Me.ErgLabel_11.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_11.Location = New System.Drawing.Point(224, 36)
        Me.ErgLabel_11.Name = "ErgLabel_11"
        Me.ErgLabel_11.Size = New System.Drawing.Size(92, 20)
        Me.ErgLabel_11.TabIndex = 77
        Me.ErgLabel_11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ErgLabelUnit_11
        '
        Me.ErgLabelUnit_11.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabelUnit_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabelUnit_11.Location = New System.Drawing.Point(316, 36)
        Me.ErgLabelUnit_11.Name = "ErgLabelUnit_11"
        Me.ErgLabelUnit_11.Size = New System.Drawing.Size(56, 20)
        Me.ErgLabelUnit_11.TabIndex = 76
        Me.ErgLabelUnit_11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LB4_2
        '
        Me.LB4_2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB4_2.ItemHeight = 14
        Me.LB4_2.Location = New System.Drawing.Point(8, 16)
        Me.LB4_2.Name = "LB4_2"
        Me.LB4_2.Size = New System.Drawing.Size(208, 144)
        Me.LB4_2.TabIndex = 0
        '
        'GBAustrittANSIFlansche
        '
        Me.GBAustrittANSIFlansche.Controls.Add(Me.ErgLabel_22)
        Me.GBAustrittANSIFlansche.Controls.Add(Me.LB3_3)
        Me.GBAustrittANSIFlansche.Location = New System.Drawing.Point(8, 344)
        Me.GBAustrittANSIFlansche.Name = "GBAustrittANSIFlansche"
        Me.GBAustrittANSIFlansche.Size = New System.Drawing.Size(380, 168)
        Me.GBAustrittANSIFlansche.TabIndex = 2
        Me.GBAustrittANSIFlansche.TabStop = False
        '
        'ErgLabel_22
        '
        Me.ErgLabel_22.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_22.Location = New System.Drawing.Point(232, 16)
        Me.ErgLabel_22.Name = "ErgLabel_22"
        Me.ErgLabel_22.Size = New System.Drawing.Size(136, 144)
        Me.ErgLabel_22.TabIndex = 48
        Me.ErgLabel_22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB3_3
        '
        Me.LB3_3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB3_3.ItemHeight = 14
        Me.LB3_3.Location = New System.Drawing.Point(8, 16)
        Me.LB3_3.Name = "LB3_3"
        Me.LB3_3.Size = New System.Drawing.Size(216, 144)
        Me.LB3_3.TabIndex = 0
        '
        'GBAustrittDINFlansche
        '
        Me.GBAustrittDINFlansche.Controls.Add(Me.ErgLabel_10)
        Me.GBAustrittDINFlansche.Controls.Add(Me.LB3_2)
        Me.GBAustrittDINFlansche.Location = New System.Drawing.Point(8, 168)
        Me.GBAustrittDINFlansche.Name = "GBAustrittDINFlansche"
        Me.GBAustrittDINFlansche.Size = New System.Drawing.Size(380, 168)
        Me.GBAustrittDINFlansche.TabIndex = 1
        Me.GBAustrittDINFlansche.TabStop = False
        '
        'ErgLabel_10
        '
        Me.ErgLabel_10.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_10.Location = New System.Drawing.Point(244, 16)
        Me.ErgLabel_10.Name = "ErgLabel_10"
        Me.ErgLabel_10.Size = New System.Drawing.Size(124, 144)
        Me.ErgLabel_10.TabIndex = 71
        Me.ErgLabel_10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB3_2
        '
        Me.LB3_2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB3_2.ItemHeight = 14
        Me.LB3_2.Location = New System.Drawing.Point(8, 16)
        Me.LB3_2.Name = "LB3_2"
        Me.LB3_2.Size = New System.Drawing.Size(232, 144)
        Me.LB3_2.TabIndex = 0
        '
        'GBAustrittSchweissende
        '
        Me.GBAustrittSchweissende.Controls.Add(Me.Label1_23)
        Me.GBAustrittSchweissende.Controls.Add(Me.ErgLabel_37)
        Me.GBAustrittSchweissende.Controls.Add(Me.ErgLabel_1)
        Me.GBAustrittSchweissende.Controls.Add(Me.Label1_15)
        Me.GBAustrittSchweissende.Controls.Add(Me.ErgLabel_20)
        Me.GBAustrittSchweissende.Controls.Add(Me.ErgLabelUnit_1)
        Me.GBAustrittSchweissende.Controls.Add(Me.Text1_7)
        Me.GBAustrittSchweissende.Controls.Add(Me.LabelUnit1_7)
        Me.GBAustrittSchweissende.Controls.Add(Me.ButtonUnit1_7)
        Me.GBAustrittSchweissende.Controls.Add(Me.Text1_6)
        Me.GBAustrittSchweissende.Controls.Add(Me.LabelUnit1_6)
        Me.GBAustrittSchweissende.Controls.Add(Me.ButtonUnit1_6)
        Me.GBAustrittSchweissende.Controls.Add(Me.Text1_5)
        Me.GBAustrittSchweissende.Controls.Add(Me.LabelUnit1_5)
        Me.GBAustrittSchweissende.Controls.Add(Me.ButtonUnit1_5)
        Me.GBAustrittSchweissende.Controls.Add(Me.Label1_5)
        Me.GBAustrittSchweissende.Controls.Add(Me.Label1_6)
        Me.GBAustrittSchweissende.Controls.Add(Me.Label1_7)
        Me.GBAustrittSchweissende.Location = New System.Drawing.Point(8, 8)
        Me.GBAustrittSchweissende.Name = "GBAustrittSchweissende"
        Me.GBAustrittSchweissende.Size = New System.Drawing.Size(380, 164)
        Me.GBAustrittSchweissende.TabIndex = 0
        Me.GBAustrittSchweissende.TabStop = False
        '
        'Label1_23
        '
        Me.Label1_23.Location = New System.Drawing.Point(9, 141)
        Me.Label1_23.Name = "Label1_23"
        Me.Label1_23.Size = New System.Drawing.Size(261, 20)
        Me.Label1_23.TabIndex = 183
        Me.Label1_23.Text = "~Berechnete Class am Schweissende"
        Me.Label1_23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ErgLabel_37
        '
        Me.ErgLabel_37.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_37.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_37.Location = New System.Drawing.Point(276, 141)
        Me.ErgLabel_37.Name = "ErgLabel_37"
        Me.ErgLabel_37.Size = New System.Drawing.Size(92, 20)
        Me.ErgLabel_37.TabIndex = 182
        Me.ErgLabel_37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ErgLabel_1
        '
        Me.ErgLabel_1.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_1.Location = New System.Drawing.Point(208, 112)
        Me.ErgLabel_1.Name = "ErgLabel_1"
        Me.ErgLabel_1.Size = New System.Drawing.Size(92, 20)
        Me.ErgLabel_1.TabIndex = 180
        Me.ErgLabel_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1_15
        '
        Me.Label1_15.Location = New System.Drawing.Point(208, 93)
        Me.Label1_15.Name = "Label1_15"
        Me.Label1_15.Size = New System.Drawing.Size(160, 20)
        Me.Label1_15.TabIndex = 179
        Me.Label1_15.Text = "~Erforderliche Wanddicke"
        Me.Label1_15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ErgLabel_20
        '
        Me.ErgLabel_20.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_20.Location = New System.Drawing.Point(208, 32)
        Me.ErgLabel_20.Name = "ErgLabel_20"
        Me.ErgLabel_20.Size = New System.Drawing.Size(160, 59)
        Me.ErgLabel_20.TabIndex = 177
        Me.ErgLabel_20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ErgLabelUnit_1
        '
        Me.ErgLabelUnit_1.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabelUnit_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabelUnit_1.Location = New System.Drawing.Point(300, 112)
        Me.ErgLabelUnit_1.Name = "ErgLabelUnit_1"
        Me.ErgLabelUnit_1.Size = New System.Drawing.Size(68, 20)
        Me.ErgLabelUnit_1.TabIndex = 175
        Me.ErgLabelUnit_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_7
        '
        Me.Text1_7.Location = New System.Drawing.Point(12, 112)
        Me.Text1_7.MaxLength = 10
        Me.Text1_7.Name = "Text1_7"
        Me.Text1_7.Size = New System.Drawing.Size(84, 20)
        Me.Text1_7.TabIndex = 2
        '
        'LabelUnit1_7
        '
        Me.LabelUnit1_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_7.Location = New System.Drawing.Point(ZetaSitzPos, 112)
        Me.LabelUnit1_7.Name = "LabelUnit1_7"
        Me.LabelUnit1_7.Size = New System.Drawing.Size(80, 20)
        Me.LabelUnit1_7.TabIndex = 174
        Me.LabelUnit1_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_7
        '
        Me.ButtonUnit1_7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_7.Location = New System.Drawing.Point(176, 112)
        Me.ButtonUnit1_7.Name = "ButtonUnit1_7"
        Me.ButtonUnit1_7.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_7.TabIndex = 5
        Me.ButtonUnit1_7.TabStop = False
        Me.ButtonUnit1_7.Text = "..."
        '
        'Text1_6
        '
        Me.Text1_6.Location = New System.Drawing.Point(12, 69)
        Me.Text1_6.MaxLength = 10
        Me.Text1_6.Name = "Text1_6"
        Me.Text1_6.Size = New System.Drawing.Size(84, 20)
        Me.Text1_6.TabIndex = 1
        '
        'LabelUnit1_6
        '
        Me.LabelUnit1_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_6.Location = New System.Drawing.Point(ZetaSitzPos, 69)
        Me.LabelUnit1_6.Name = "LabelUnit1_6"
        Me.LabelUnit1_6.Size = New System.Drawing.Size(80, 20)
        Me.LabelUnit1_6.TabIndex = 170
        Me.LabelUnit1_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_6
        '
        Me.ButtonUnit1_6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_6.Location = New System.Drawing.Point(176, 69)
        Me.ButtonUnit1_6.Name = "ButtonUnit1_6"
        Me.ButtonUnit1_6.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_6.TabIndex = 4
        Me.ButtonUnit1_6.TabStop = False
        Me.ButtonUnit1_6.Text = "..."
        '
        'Text1_5
        '
        Me.Text1_5.Location = New System.Drawing.Point(12, 30)
        Me.Text1_5.MaxLength = 10
        Me.Text1_5.Name = "Text1_5"
        Me.Text1_5.Size = New System.Drawing.Size(84, 20)
        Me.Text1_5.TabIndex = 0
        '
        'LabelUnit1_5
        '
        Me.LabelUnit1_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_5.Location = New System.Drawing.Point(ZetaSitzPos, 30)
        Me.LabelUnit1_5.Name = "LabelUnit1_5"
        Me.LabelUnit1_5.Size = New System.Drawing.Size(80, 20)
        Me.LabelUnit1_5.TabIndex = 166
        Me.LabelUnit1_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_5
        '
        Me.ButtonUnit1_5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_5.Location = New System.Drawing.Point(176, 30)
        Me.ButtonUnit1_5.Name = "ButtonUnit1_5"
        Me.ButtonUnit1_5.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_5.TabIndex = 3
        Me.ButtonUnit1_5.TabStop = False
        Me.ButtonUnit1_5.Text = "..."
        '
        'Label1_5
        '
        Me.Label1_5.Location = New System.Drawing.Point(12, 10)
        Me.Label1_5.Name = "Label1_5"
        Me.Label1_5.Size = New System.Drawing.Size(184, 20)
        Me.Label1_5.TabIndex = 165
        Me.Label1_5.Text = "~Aussendurchmesser"
        Me.Label1_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1_6
        '
        Me.Label1_6.Location = New System.Drawing.Point(12, 49)
        Me.Label1_6.Name = "Label1_6"
        Me.Label1_6.Size = New System.Drawing.Size(184, 20)
        Me.Label1_6.TabIndex = 169
        Me.Label1_6.Text = "~Innendurchmesser"
        Me.Label1_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1_7
        '
        Me.Label1_7.Location = New System.Drawing.Point(12, 93)
        Me.Label1_7.Name = "Label1_7"
        Me.Label1_7.Size = New System.Drawing.Size(184, 20)
        Me.Label1_7.TabIndex = 173
        Me.Label1_7.Text = "~Wandstärke"
        Me.Label1_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RB4_5
        '
        Me.RB4_5.ForeColor = System.Drawing.Color.Blue
        Me.RB4_5.Location = New System.Drawing.Point(316, 52)
        Me.RB4_5.Name = "RB4_5"
        Me.RB4_5.Size = New System.Drawing.Size(88, 16)
        Me.RB4_5.TabIndex = 5
        Me.RB4_5.Text = "~Gewinde"
        Me.RB4_5.Visible = False
        '
        'RB4_3
        '
        Me.RB4_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB4_3.ForeColor = System.Drawing.Color.Blue
        Me.RB4_3.Location = New System.Drawing.Point(8, 76)
        Me.RB4_3.Name = "RB4_3"
        Me.RB4_3.Size = New System.Drawing.Size(200, 16)
        Me.RB4_3.TabIndex = 3
        Me.RB4_3.Text = "~Nennweite"
        '
        'RB4_1
        '
        Me.RB4_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB4_1.ForeColor = System.Drawing.Color.Blue
        Me.RB4_1.Location = New System.Drawing.Point(8, 36)
        Me.RB4_1.Name = "RB4_1"
        Me.RB4_1.Size = New System.Drawing.Size(200, 16)
        Me.RB4_1.TabIndex = 1
        Me.RB4_1.Text = "~Flansche"
        '
        'RB4_2
        '
        Me.RB4_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB4_2.ForeColor = System.Drawing.Color.Blue
        Me.RB4_2.Location = New System.Drawing.Point(8, 56)
        Me.RB4_2.Name = "RB4_2"
        Me.RB4_2.Size = New System.Drawing.Size(200, 16)
        Me.RB4_2.TabIndex = 2
        Me.RB4_2.Text = "~Schweissende (Norm)"
        '
        'RB4_0
        '
        Me.RB4_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB4_0.ForeColor = System.Drawing.Color.Blue
        Me.RB4_0.Location = New System.Drawing.Point(8, 16)
        Me.RB4_0.Name = "RB4_0"
        Me.RB4_0.Size = New System.Drawing.Size(196, 16)
        Me.RB4_0.TabIndex = 0
        Me.RB4_0.Text = "~Schweissende"
        '
        'GBEintritt
        '
        Me.GBEintritt.Controls.Add(Me.Label3)
        Me.GBEintritt.Controls.Add(Me.RB3_4)
        Me.GBEintritt.Controls.Add(Me.RB3_5)
        Me.GBEintritt.Controls.Add(Me.RB3_3)
        Me.GBEintritt.Controls.Add(Me.RB3_1)
        Me.GBEintritt.Controls.Add(Me.RB3_2)
        Me.GBEintritt.Controls.Add(Me.RB3_0)
        Me.GBEintritt.Controls.Add(Me.PanelEintritt)
        Me.GBEintritt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBEintritt.Location = New System.Drawing.Point(4, 4)
        Me.GBEintritt.Name = "GBEintritt"
        Me.GBEintritt.Size = New System.Drawing.Size(416, 324)
        Me.GBEintritt.TabIndex = 1
        Me.GBEintritt.TabStop = False
        Me.GBEintritt.Text = "~Eintritt"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(4, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(408, 4)
        Me.Label3.TabIndex = 7
        '
        'RB3_4
        '
        Me.RB3_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB3_4.ForeColor = System.Drawing.Color.Blue
        Me.RB3_4.Location = New System.Drawing.Point(8, ZetaSitzPos)
        Me.RB3_4.Name = "RB3_4"
        Me.RB3_4.Size = New System.Drawing.Size(200, 16)
        Me.RB3_4.TabIndex = 4
        Me.RB3_4.Text = "~Schweissmuffenende (SW)"
        '
        'RB3_5
        '
        Me.RB3_5.ForeColor = System.Drawing.Color.Blue
        Me.RB3_5.Location = New System.Drawing.Point(308, 32)
        Me.RB3_5.Name = "RB3_5"
        Me.RB3_5.Size = New System.Drawing.Size(88, 16)
        Me.RB3_5.TabIndex = 5
        Me.RB3_5.Text = "~Gewinde"
        Me.RB3_5.Visible = False
        '
        'RB3_3
        '
        Me.RB3_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB3_3.ForeColor = System.Drawing.Color.Blue
        Me.RB3_3.Location = New System.Drawing.Point(8, 76)
        Me.RB3_3.Name = "RB3_3"
        Me.RB3_3.Size = New System.Drawing.Size(200, 16)
        Me.RB3_3.TabIndex = 3
        Me.RB3_3.Text = "~Nennweite"
        '
        'RB3_1
        '
        Me.RB3_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB3_1.ForeColor = System.Drawing.Color.Blue
        Me.RB3_1.Location = New System.Drawing.Point(8, 36)
        Me.RB3_1.Name = "RB3_1"
        Me.RB3_1.Size = New System.Drawing.Size(196, 16)
        Me.RB3_1.TabIndex = 1
        Me.RB3_1.Text = "~Flansche"
        '
        'RB3_2
        '
        Me.RB3_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB3_2.ForeColor = System.Drawing.Color.Blue
        Me.RB3_2.Location = New System.Drawing.Point(8, 56)
        Me.RB3_2.Name = "RB3_2"
        Me.RB3_2.Size = New System.Drawing.Size(196, 16)
        Me.RB3_2.TabIndex = 2
        Me.RB3_2.Text = "~Schweissende (Norm)"
        '
        'RB3_0
        '
        Me.RB3_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB3_0.ForeColor = System.Drawing.Color.Blue
        Me.RB3_0.Location = New System.Drawing.Point(8, 16)
        Me.RB3_0.Name = "RB3_0"
        Me.RB3_0.Size = New System.Drawing.Size(196, 16)
        Me.RB3_0.TabIndex = 0
        Me.RB3_0.Text = "~Schweissende"
        '
        'PanelEintritt
        '
        Me.PanelEintritt.AutoScroll = True
        Me.PanelEintritt.AutoScrollMargin = New System.Drawing.Size(0, 10)
        Me.PanelEintritt.Controls.Add(Me.GBEintrittANSIMuffen)
        Me.PanelEintritt.Controls.Add(Me.GBEintrittDINMuffen)
        Me.PanelEintritt.Controls.Add(Me.GBEintrittANSINennweiten)
        Me.PanelEintritt.Controls.Add(Me.GBEintrittDINNennweiten)
        Me.PanelEintritt.Controls.Add(Me.GBEintrittANSISchweissendeNorm)
        Me.PanelEintritt.Controls.Add(Me.GBEintrittDINSchweissendeNorm)
        Me.PanelEintritt.Controls.Add(Me.GBEintrittANSIFlansche)
        Me.PanelEintritt.Controls.Add(Me.GBEintrittDINFlansche)
        Me.PanelEintritt.Controls.Add(Me.GBEintrittSchweissende)
        Me.PanelEintritt.Location = New System.Drawing.Point(4, 140)
        Me.PanelEintritt.Name = "PanelEintritt"
        Me.PanelEintritt.Size = New System.Drawing.Size(408, 176)
        Me.PanelEintritt.TabIndex = 6
        '
        'GBEintrittANSIMuffen
        '
        Me.GBEintrittANSIMuffen.Controls.Add(Me.ErgLabel_31)
        Me.GBEintrittANSIMuffen.Controls.Add(Me.LB6_1)
        Me.GBEintrittANSIMuffen.Location = New System.Drawing.Point(8, 1400)
        Me.GBEintrittANSIMuffen.Name = "GBEintrittANSIMuffen"
        Me.GBEintrittANSIMuffen.Size = New System.Drawing.Size(380, 168)
        Me.GBEintrittANSIMuffen.TabIndex = 8
        Me.GBEintrittANSIMuffen.TabStop = False
        '
        'ErgLabel_31
        '
        Me.ErgLabel_31.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_31.Location = New System.Drawing.Point(232, 16)
        Me.ErgLabel_31.Name = "ErgLabel_31"
        Me.ErgLabel_31.Size = New System.Drawing.Size(140, 144)
        Me.ErgLabel_31.TabIndex = 80
        Me.ErgLabel_31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB6_1
        '
        Me.LB6_1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB6_1.ItemHeight = 14
        Me.LB6_1.Location = New System.Drawing.Point(8, 16)
        Me.LB6_1.Name = "LB6_1"
        Me.LB6_1.Size = New System.Drawing.Size(216, 144)
        Me.LB6_1.TabIndex = 0
        '
        'GBEintrittDINMuffen
        '
        Me.GBEintrittDINMuffen.Controls.Add(Me.ErgLabel_8)
        Me.GBEintrittDINMuffen.Controls.Add(Me.LB6_0)
        Me.GBEintrittDINMuffen.Location = New System.Drawing.Point(8, 1224)
        Me.GBEintrittDINMuffen.Name = "GBEintrittDINMuffen"
        Me.GBEintrittDINMuffen.Size = New System.Drawing.Size(380, 168)
        Me.GBEintrittDINMuffen.TabIndex = 7
        Me.GBEintrittDINMuffen.TabStop = False
        '
        'ErgLabel_8
        '
        Me.ErgLabel_8.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_8.Location = New System.Drawing.Point(232, 16)
        Me.ErgLabel_8.Name = "ErgLabel_8"
        Me.ErgLabel_8.Size = New System.Drawing.Size(140, 144)
        Me.ErgLabel_8.TabIndex = 79
        Me.ErgLabel_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB6_0
        '
        Me.LB6_0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB6_0.ItemHeight = 14
        Me.LB6_0.Location = New System.Drawing.Point(8, 16)
        Me.LB6_0.Name = "LB6_0"
        Me.LB6_0.Size = New System.Drawing.Size(216, 144)
        Me.LB6_0.TabIndex = 0
        '
        'GBEintrittANSINennweiten
        '
        Me.GBEintrittANSINennweiten.Controls.Add(Me.ErgLabel_29)
        Me.GBEintrittANSINennweiten.Controls.Add(Me.LB5_1)
        Me.GBEintrittANSINennweiten.Location = New System.Drawing.Point(8, 1048)
        Me.GBEintrittANSINennweiten.Name = "GBEintrittANSINennweiten"
        Me.GBEintrittANSINennweiten.Size = New System.Drawing.Size(232, 168)
        Me.GBEintrittANSINennweiten.TabIndex = 6
        Me.GBEintrittANSINennweiten.TabStop = False
        '
        'ErgLabel_29
        '
        Me.ErgLabel_29.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_29.Location = New System.Drawing.Point(88, 16)
        Me.ErgLabel_29.Name = "ErgLabel_29"
        Me.ErgLabel_29.Size = New System.Drawing.Size(136, 144)
        Me.ErgLabel_29.TabIndex = 50
        Me.ErgLabel_29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB5_1
        '
        Me.LB5_1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB5_1.ItemHeight = 14
        Me.LB5_1.Location = New System.Drawing.Point(8, 16)
        Me.LB5_1.Name = "LB5_1"
        Me.LB5_1.Size = New System.Drawing.Size(72, 144)
        Me.LB5_1.TabIndex = 0
        '
        'GBEintrittDINNennweiten
        '
        Me.GBEintrittDINNennweiten.Controls.Add(Me.ErgLabel_7)
        Me.GBEintrittDINNennweiten.Controls.Add(Me.LB5_0)
        Me.GBEintrittDINNennweiten.Location = New System.Drawing.Point(8, 872)
        Me.GBEintrittDINNennweiten.Name = "GBEintrittDINNennweiten"
        Me.GBEintrittDINNennweiten.Size = New System.Drawing.Size(232, 168)
        Me.GBEintrittDINNennweiten.TabIndex = 5
        Me.GBEintrittDINNennweiten.TabStop = False
        '
        'ErgLabel_7
        '
        Me.ErgLabel_7.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_7.Location = New System.Drawing.Point(88, 16)
        Me.ErgLabel_7.Name = "ErgLabel_7"
        Me.ErgLabel_7.Size = New System.Drawing.Size(136, 144)
        Me.ErgLabel_7.TabIndex = 49
        Me.ErgLabel_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB5_0
        '
        Me.LB5_0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB5_0.ItemHeight = 14
        Me.LB5_0.Location = New System.Drawing.Point(8, 16)
        Me.LB5_0.Name = "LB5_0"
        Me.LB5_0.Size = New System.Drawing.Size(72, 144)
        Me.LB5_0.TabIndex = 0
        '
        'GBEintrittANSISchweissendeNorm
        '
        Me.GBEintrittANSISchweissendeNorm.Controls.Add(Me.ErgLabel_25)
        Me.GBEintrittANSISchweissendeNorm.Controls.Add(Me.Label1_19)
        Me.GBEintrittANSISchweissendeNorm.Controls.Add(Me.ErgLabel_24)
        Me.GBEintrittANSISchweissendeNorm.Controls.Add(Me.ErgLabel_23)
        Me.GBEintrittANSISchweissendeNorm.Controls.Add(Me.ErgLabelUnit_23)
        Me.GBEintrittANSISchweissendeNorm.Controls.Add(Me.LB4_1)
        Me.GBEintrittANSISchweissendeNorm.Location = New System.Drawing.Point(8, 696)
        Me.GBEintrittANSISchweissendeNorm.Name = "GBEintrittANSISchweissendeNorm"
        Me.GBEintrittANSISchweissendeNorm.Size = New System.Drawing.Size(380, 168)
        Me.GBEintrittANSISchweissendeNorm.TabIndex = 4
        Me.GBEintrittANSISchweissendeNorm.TabStop = False
        '
        'ErgLabel_25
        '
        Me.ErgLabel_25.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_25.Location = New System.Drawing.Point(224, ZetaSitzPos)
        Me.ErgLabel_25.Name = "ErgLabel_25"
        Me.ErgLabel_25.Size = New System.Drawing.Size(148, 64)
        Me.ErgLabel_25.TabIndex = 185
        Me.ErgLabel_25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1_19
        '
        Me.Label1_19.Location = New System.Drawing.Point(224, 16)
        Me.Label1_19.Name = "Label1_19"
        Me.Label1_19.Size = New System.Drawing.Size(148, 20)
        Me.Label1_19.TabIndex = 184
        Me.Label1_19.Text = "~Erforderliche Wanddicke"
        Me.Label1_19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ErgLabel_24
        '
        Me.ErgLabel_24.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_24.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErgLabel_24.Location = New System.Drawing.Point(224, 56)
        Me.ErgLabel_24.Name = "ErgLabel_24"
        Me.ErgLabel_24.Size = New System.Drawing.Size(148, 40)
        Me.ErgLabel_24.TabIndex = 183
        Me.ErgLabel_24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ErgLabel_23
        '
        Me.ErgLabel_23.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_23.ImageList = Me.ImageList2
        Me.ErgLabel_23.Location = New System.Drawing.Point(224, 36)
        Me.ErgLabel_23.Name = "ErgLabel_23"
        Me.ErgLabel_23.Size = New System.Drawing.Size(92, 20)
        Me.ErgLabel_23.TabIndex = 182
        Me.ErgLabel_23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        '
        'ErgLabelUnit_23
        '
        Me.ErgLabelUnit_23.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabelUnit_23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabelUnit_23.Location = New System.Drawing.Point(316, 36)
        Me.ErgLabelUnit_23.Name = "ErgLabelUnit_23"
        Me.ErgLabelUnit_23.Size = New System.Drawing.Size(56, 20)
        Me.ErgLabelUnit_23.TabIndex = 181
        Me.ErgLabelUnit_23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LB4_1
        '
        Me.LB4_1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB4_1.ItemHeight = 14
        Me.LB4_1.Location = New System.Drawing.Point(8, 16)
        Me.LB4_1.Name = "LB4_1"
        Me.LB4_1.Size = New System.Drawing.Size(208, 144)
        Me.LB4_1.TabIndex = 0
        '
        'GBEintrittDINSchweissendeNorm
        '
        Me.GBEintrittDINSchweissendeNorm.Controls.Add(Me.ErgLabel_17)
        Me.GBEintrittDINSchweissendeNorm.Controls.Add(Me.Label1_17)
        Me.GBEintrittDINSchweissendeNorm.Controls.Add(Me.ErgLabel_15)
        Me.GBEintrittDINSchweissendeNorm.Controls.Add(Me.ErgLabel_6)
        Me.GBEintrittDINSchweissendeNorm.Controls.Add(Me.ErgLabelUnit_6)
        Me.GBEintrittDINSchweissendeNorm.Controls.Add(Me.LB4_0)
        Me.GBEintrittDINSchweissendeNorm.Location = New System.Drawing.Point(8, 520)
        Me.GBEintrittDINSchweissendeNorm.Name = "GBEintrittDINSchweissendeNorm"
        Me.GBEintrittDINSchweissendeNorm.Size = New System.Drawing.Size(380, 168)
        Me.GBEintrittDINSchweissendeNorm.TabIndex = 3
        Me.GBEintrittDINSchweissendeNorm.TabStop = False
        '
        'ErgLabel_17
        '
        Me.ErgLabel_17.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_17.Location = New System.Drawing.Point(224, ZetaSitzPos)
        Me.ErgLabel_17.Name = "ErgLabel_17"
        Me.ErgLabel_17.Size = New System.Drawing.Size(148, 64)
        Me.ErgLabel_17.TabIndex = 180
        Me.ErgLabel_17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1_17
        '
        Me.Label1_17.Location = New System.Drawing.Point(224, 16)
        Me.Label1_17.Name = "Label1_17"
        Me.Label1_17.Size = New System.Drawing.Size(148, 20)
        Me.Label1_17.TabIndex = 179
        Me.Label1_17.Text = "~Erforderliche Wanddicke"
        Me.Label1_17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ErgLabel_15
        '
        Me.ErgLabel_15.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_15.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErgLabel_15.Location = New System.Drawing.Point(224, 56)
        Me.ErgLabel_15.Name = "ErgLabel_15"
        Me.ErgLabel_15.Size = New System.Drawing.Size(148, 40)
        Me.ErgLabel_15.TabIndex = 77
        Me.ErgLabel_15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ErgLabel_6
        '
        Me.ErgLabel_6.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_6.ImageList = Me.ImageList2
        Me.ErgLabel_6.Location = New System.Drawing.Point(224, 36)
        Me.ErgLabel_6.Name = "ErgLabel_6"
        Me.ErgLabel_6.Size = New System.Drawing.Size(92, 20)
        Me.ErgLabel_6.TabIndex = 76
        Me.ErgLabel_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ErgLabelUnit_6
        '
        Me.ErgLabelUnit_6.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabelUnit_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabelUnit_6.Location = New System.Drawing.Point(316, 36)
        Me.ErgLabelUnit_6.Name = "ErgLabelUnit_6"
        Me.ErgLabelUnit_6.Size = New System.Drawing.Size(56, 20)
        Me.ErgLabelUnit_6.TabIndex = 75
        Me.ErgLabelUnit_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LB4_0
        '
        Me.LB4_0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB4_0.ItemHeight = 14
        Me.LB4_0.Location = New System.Drawing.Point(8, 16)
        Me.LB4_0.Name = "LB4_0"
        Me.LB4_0.Size = New System.Drawing.Size(208, 144)
        Me.LB4_0.TabIndex = 0
        '
        'GBEintrittANSIFlansche
        '
        Me.GBEintrittANSIFlansche.Controls.Add(Me.ErgLabel_21)
        Me.GBEintrittANSIFlansche.Controls.Add(Me.LB3_1)
        Me.GBEintrittANSIFlansche.Location = New System.Drawing.Point(8, 344)
        Me.GBEintrittANSIFlansche.Name = "GBEintrittANSIFlansche"
        Me.GBEintrittANSIFlansche.Size = New System.Drawing.Size(380, 168)
        Me.GBEintrittANSIFlansche.TabIndex = 2
        Me.GBEintrittANSIFlansche.TabStop = False
        '
        'ErgLabel_21
        '
        Me.ErgLabel_21.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_21.Location = New System.Drawing.Point(232, 16)
        Me.ErgLabel_21.Name = "ErgLabel_21"
        Me.ErgLabel_21.Size = New System.Drawing.Size(136, 144)
        Me.ErgLabel_21.TabIndex = 48
        Me.ErgLabel_21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB3_1
        '
        Me.LB3_1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB3_1.ItemHeight = 14
        Me.LB3_1.Location = New System.Drawing.Point(8, 16)
        Me.LB3_1.Name = "LB3_1"
        Me.LB3_1.Size = New System.Drawing.Size(216, 144)
        Me.LB3_1.TabIndex = 0
        '
        'GBEintrittDINFlansche
        '
        Me.GBEintrittDINFlansche.Controls.Add(Me.ErgLabel_5)
        Me.GBEintrittDINFlansche.Controls.Add(Me.LB3_0)
        Me.GBEintrittDINFlansche.Location = New System.Drawing.Point(8, 168)
        Me.GBEintrittDINFlansche.Name = "GBEintrittDINFlansche"
        Me.GBEintrittDINFlansche.Size = New System.Drawing.Size(380, 168)
        Me.GBEintrittDINFlansche.TabIndex = 1
        Me.GBEintrittDINFlansche.TabStop = False
        '
        'ErgLabel_5
        '
        Me.ErgLabel_5.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_5.Location = New System.Drawing.Point(244, 16)
        Me.ErgLabel_5.Name = "ErgLabel_5"
        Me.ErgLabel_5.Size = New System.Drawing.Size(124, 144)
        Me.ErgLabel_5.TabIndex = 47
        Me.ErgLabel_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB3_0
        '
        Me.LB3_0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB3_0.ItemHeight = 14
        Me.LB3_0.Location = New System.Drawing.Point(8, 16)
        Me.LB3_0.Name = "LB3_0"
        Me.LB3_0.Size = New System.Drawing.Size(232, 144)
        Me.LB3_0.TabIndex = 0
        '
        'GBEintrittSchweissende
        '
        Me.GBEintrittSchweissende.Controls.Add(Me.Label1_22)
        Me.GBEintrittSchweissende.Controls.Add(Me.ErgLabel_36)
        Me.GBEintrittSchweissende.Controls.Add(Me.ErgLabel_0)
        Me.GBEintrittSchweissende.Controls.Add(Me.Label1_14)
        Me.GBEintrittSchweissende.Controls.Add(Me.ErgLabelUnit_0)
        Me.GBEintrittSchweissende.Controls.Add(Me.ErgLabel_19)
        Me.GBEintrittSchweissende.Controls.Add(Me.Text1_4)
        Me.GBEintrittSchweissende.Controls.Add(Me.LabelUnit1_4)
        Me.GBEintrittSchweissende.Controls.Add(Me.ButtonUnit1_4)
        Me.GBEintrittSchweissende.Controls.Add(Me.Text1_3)
        Me.GBEintrittSchweissende.Controls.Add(Me.LabelUnit1_3)
        Me.GBEintrittSchweissende.Controls.Add(Me.ButtonUnit1_3)
        Me.GBEintrittSchweissende.Controls.Add(Me.Text1_2)
        Me.GBEintrittSchweissende.Controls.Add(Me.LabelUnit1_2)
        Me.GBEintrittSchweissende.Controls.Add(Me.ButtonUnit1_2)
        Me.GBEintrittSchweissende.Controls.Add(Me.Label1_2)
        Me.GBEintrittSchweissende.Controls.Add(Me.Label1_3)
        Me.GBEintrittSchweissende.Controls.Add(Me.Label1_4)
        Me.GBEintrittSchweissende.Location = New System.Drawing.Point(8, 8)
        Me.GBEintrittSchweissende.Name = "GBEintrittSchweissende"
        Me.GBEintrittSchweissende.Size = New System.Drawing.Size(380, 170)
        Me.GBEintrittSchweissende.TabIndex = 0
        Me.GBEintrittSchweissende.TabStop = False
        '
        'Label1_22
        '
        Me.Label1_22.Location = New System.Drawing.Point(9, 141)
        Me.Label1_22.Name = "Label1_22"
        Me.Label1_22.Size = New System.Drawing.Size(261, 20)
        Me.Label1_22.TabIndex = 181
        Me.Label1_22.Text = "~Berechnete Class am Schweissende"
        Me.Label1_22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ErgLabel_36
        '
        Me.ErgLabel_36.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_36.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_36.Location = New System.Drawing.Point(276, 141)
        Me.ErgLabel_36.Name = "ErgLabel_36"
        Me.ErgLabel_36.Size = New System.Drawing.Size(92, 20)
        Me.ErgLabel_36.TabIndex = 180
        Me.ErgLabel_36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ErgLabel_0
        '
        Me.ErgLabel_0.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_0.Location = New System.Drawing.Point(208, 112)
        Me.ErgLabel_0.Name = "ErgLabel_0"
        Me.ErgLabel_0.Size = New System.Drawing.Size(92, 20)
        Me.ErgLabel_0.TabIndex = 179
        Me.ErgLabel_0.Text = "--"
        Me.ErgLabel_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1_14
        '
        Me.Label1_14.Location = New System.Drawing.Point(205, 93)
        Me.Label1_14.Name = "Label1_14"
        Me.Label1_14.Size = New System.Drawing.Size(160, 20)
        Me.Label1_14.TabIndex = 178
        Me.Label1_14.Text = "~Erforderliche Wanddicke"
        Me.Label1_14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ErgLabelUnit_0
        '
        Me.ErgLabelUnit_0.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabelUnit_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabelUnit_0.Location = New System.Drawing.Point(300, 112)
        Me.ErgLabelUnit_0.Name = "ErgLabelUnit_0"
        Me.ErgLabelUnit_0.Size = New System.Drawing.Size(68, 20)
        Me.ErgLabelUnit_0.TabIndex = 177
        Me.ErgLabelUnit_0.Text = "-------"
        Me.ErgLabelUnit_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ErgLabel_19
        '
        Me.ErgLabel_19.BackColor = System.Drawing.SystemColors.Info
        Me.ErgLabel_19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_19.Location = New System.Drawing.Point(208, 30)
        Me.ErgLabel_19.Name = "ErgLabel_19"
        Me.ErgLabel_19.Size = New System.Drawing.Size(160, 59)
        Me.ErgLabel_19.TabIndex = 176
        Me.ErgLabel_19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text1_4
        '
        Me.Text1_4.Location = New System.Drawing.Point(12, 112)
        Me.Text1_4.MaxLength = 10
        Me.Text1_4.Name = "Text1_4"
        Me.Text1_4.Size = New System.Drawing.Size(84, 20)
        Me.Text1_4.TabIndex = 2
        '
        'LabelUnit1_4
        '
        Me.LabelUnit1_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_4.Location = New System.Drawing.Point(ZetaSitzPos, 112)
        Me.LabelUnit1_4.Name = "LabelUnit1_4"
        Me.LabelUnit1_4.Size = New System.Drawing.Size(80, 20)
        Me.LabelUnit1_4.TabIndex = 174
        Me.LabelUnit1_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_4
        '
        Me.ButtonUnit1_4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_4.Location = New System.Drawing.Point(176, 112)
        Me.ButtonUnit1_4.Name = "ButtonUnit1_4"
        Me.ButtonUnit1_4.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_4.TabIndex = 5
        Me.ButtonUnit1_4.TabStop = False
        Me.ButtonUnit1_4.Text = "..."
        '
        'Text1_3
        '
        Me.Text1_3.Location = New System.Drawing.Point(12, 69)
        Me.Text1_3.MaxLength = 10
        Me.Text1_3.Name = "Text1_3"
        Me.Text1_3.Size = New System.Drawing.Size(84, 20)
        Me.Text1_3.TabIndex = 1
        '
        'LabelUnit1_3
        '
        Me.LabelUnit1_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_3.Location = New System.Drawing.Point(ZetaSitzPos, 69)
        Me.LabelUnit1_3.Name = "LabelUnit1_3"
        Me.LabelUnit1_3.Size = New System.Drawing.Size(80, 20)
        Me.LabelUnit1_3.TabIndex = 170
        Me.LabelUnit1_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_3
        '
        Me.ButtonUnit1_3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_3.Location = New System.Drawing.Point(176, 69)
        Me.ButtonUnit1_3.Name = "ButtonUnit1_3"
        Me.ButtonUnit1_3.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_3.TabIndex = 4
        Me.ButtonUnit1_3.TabStop = False
        Me.ButtonUnit1_3.Text = "..."
        '
        'Text1_2
        '
        Me.Text1_2.Location = New System.Drawing.Point(12, 30)
        Me.Text1_2.MaxLength = 10
        Me.Text1_2.Name = "Text1_2"
        Me.Text1_2.Size = New System.Drawing.Size(84, 20)
        Me.Text1_2.TabIndex = 0
        '
        'LabelUnit1_2
        '
        Me.LabelUnit1_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_2.Location = New System.Drawing.Point(ZetaSitzPos, 30)
        Me.LabelUnit1_2.Name = "LabelUnit1_2"
        Me.LabelUnit1_2.Size = New System.Drawing.Size(80, 20)
        Me.LabelUnit1_2.TabIndex = 166
        Me.LabelUnit1_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_2
        '
        Me.ButtonUnit1_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_2.Location = New System.Drawing.Point(176, 30)
        Me.ButtonUnit1_2.Name = "ButtonUnit1_2"
        Me.ButtonUnit1_2.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_2.TabIndex = 3
        Me.ButtonUnit1_2.TabStop = False
        Me.ButtonUnit1_2.Text = "..."
        '
        'Label1_2
        '
        Me.Label1_2.Location = New System.Drawing.Point(12, 10)
        Me.Label1_2.Name = "Label1_2"
        Me.Label1_2.Size = New System.Drawing.Size(184, 20)
        Me.Label1_2.TabIndex = 165
        Me.Label1_2.Text = "~Aussendurchmesser"
        Me.Label1_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1_3
        '
        Me.Label1_3.Location = New System.Drawing.Point(12, 49)
        Me.Label1_3.Name = "Label1_3"
        Me.Label1_3.Size = New System.Drawing.Size(184, 20)
        Me.Label1_3.TabIndex = 169
        Me.Label1_3.Text = "~Innendurchmesser"
        Me.Label1_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1_4
        '
        Me.Label1_4.Location = New System.Drawing.Point(12, 93)
        Me.Label1_4.Name = "Label1_4"
        Me.Label1_4.Size = New System.Drawing.Size(184, 20)
        Me.Label1_4.TabIndex = 173
        Me.Label1_4.Text = "~Wandstärke"
        Me.Label1_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GB8
        '
        Me.GB8.Controls.Add(Me.LB8_1)
        Me.GB8.Location = New System.Drawing.Point(4, 336)
        Me.GB8.Name = "GB8"
        Me.GB8.Size = New System.Drawing.Size(416, 112)
        Me.GB8.TabIndex = 1
        Me.GB8.TabStop = False
        Me.GB8.Text = "~Konstruktion"
        '
        'LB8_1
        '
        Me.LB8_1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB8_1.ItemHeight = 14
        Me.LB8_1.Location = New System.Drawing.Point(8, 16)
        Me.LB8_1.Name = "LB8_1"
        Me.LB8_1.Size = New System.Drawing.Size(400, 88)
        Me.LB8_1.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.BackgroundImage = CType(resources.GetObject("TabPage3.BackgroundImage"), System.Drawing.Image)
        Me.TabPage3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage3.Controls.Add(Me.Panel7)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(868, 570)
        Me.TabPage3.TabIndex = 5
        Me.TabPage3.Text = "~Ergebnis"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.RTB1)
        Me.Panel7.Controls.Add(Me.LabelQuickAusdruck)
        Me.Panel7.Controls.Add(Me.ButtonQuickAusdruck)
        Me.Panel7.Controls.Add(Me.PictureBox7)
        Me.Panel7.Controls.Add(Me.LV1)
        Me.Panel7.Controls.Add(Me.GroupBoxErgebnis)
        Me.Panel7.Controls.Add(Me.PictureBox1)
        Me.Panel7.Controls.Add(Me.LabelGeschwindigkeit)
        Me.Panel7.Controls.Add(Me.PictureBox2)
        Me.Panel7.Controls.Add(Me.LabelZeta)
        Me.Panel7.Controls.Add(Me.LabelAchtung)
        Me.Panel7.Controls.Add(Me.Panel8)
        Me.Panel7.Location = New System.Drawing.Point(4, 4)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(856, 556)
        Me.Panel7.TabIndex = 1
        '
        'RTB1
        '
        Me.RTB1.BackColor = System.Drawing.Color.White
        Me.RTB1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RTB1.Location = New System.Drawing.Point(0, 520)
        Me.RTB1.Name = "RTB1"
        Me.RTB1.ReadOnly = True
        Me.RTB1.Size = New System.Drawing.Size(855, 4)
        Me.RTB1.TabIndex = 4
        Me.RTB1.TabStop = False
        Me.RTB1.Text = ""
        Me.RTB1.WordWrap = False
        '
        'LabelQuickAusdruck
        '
        Me.LabelQuickAusdruck.BackColor = System.Drawing.Color.Transparent
        Me.LabelQuickAusdruck.Location = New System.Drawing.Point(12, 478)
        Me.LabelQuickAusdruck.Name = "LabelQuickAusdruck"
        Me.LabelQuickAusdruck.Size = New System.Drawing.Size(520, 20)
        Me.LabelQuickAusdruck.TabIndex = 133
        Me.LabelQuickAusdruck.Text = "~...."
        Me.LabelQuickAusdruck.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ButtonQuickAusdruck
        '
        Me.ButtonQuickAusdruck.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonQuickAusdruck.Image = CType(resources.GetObject("ButtonQuickAusdruck.Image"), System.Drawing.Image)
        Me.ButtonQuickAusdruck.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonQuickAusdruck.Location = New System.Drawing.Point(540, 464)
        Me.ButtonQuickAusdruck.Name = "ButtonQuickAusdruck"
        Me.ButtonQuickAusdruck.Size = New System.Drawing.Size(144, 48)
        Me.ButtonQuickAusdruck.TabIndex = 132
        Me.ButtonQuickAusdruck.TabStop = False
        Me.ButtonQuickAusdruck.Text = "~Schnell-Ausdruck"
        Me.ButtonQuickAusdruck.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox7
        '
        Me.PictureBox7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(690, 312)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(165, 204)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 131
        Me.PictureBox7.TabStop = False
        '
        'LV1
        '
        Me.LV1.BackColor = System.Drawing.SystemColors.Window
        Me.LV1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20})
        Me.LV1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LV1.FullRowSelect = True
        Me.LV1.GridLines = True
        Me.LV1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV1.HideSelection = False
        Me.LV1.Location = New System.Drawing.Point(0, 4)
        Me.LV1.MultiSelect = False
        Me.LV1.Name = "LV1"
        Me.LV1.Size = New System.Drawing.Size(852, 152)
        Me.LV1.SmallImageList = Me.ImageList2
        Me.LV1.TabIndex = 1
        Me.LV1.TabStop = False
        Me.LV1.UseCompatibleStateImageBehavior = False
        Me.LV1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "~Absperrventiltyp"
        Me.ColumnHeader1.Width = 200
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "~DN"
        Me.ColumnHeader2.Width = 50
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "~DS"
        Me.ColumnHeader3.Width = 50
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "~Sitz-ø"
        Me.ColumnHeader4.Width = 85
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "~A(pA)"
        Me.ColumnHeader5.Width = 85
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "~A(Vmax)"
        Me.ColumnHeader6.Width = 85
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "~Vmax"
        Me.ColumnHeader7.Width = 100
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "~pV"
        Me.ColumnHeader8.Width = 100
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "~Anschluss"
        Me.ColumnHeader9.Width = 90
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = ""
        Me.ColumnHeader10.Width = 0
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = ""
        Me.ColumnHeader11.Width = 0
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = ""
        Me.ColumnHeader12.Width = 0
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = ""
        Me.ColumnHeader13.Width = 0
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = ""
        Me.ColumnHeader14.Width = 0
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = ""
        Me.ColumnHeader15.Width = 0
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = ""
        Me.ColumnHeader16.Width = 0
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = ""
        Me.ColumnHeader17.Width = 0
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = ""
        Me.ColumnHeader18.Width = 0
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = ""
        Me.ColumnHeader19.Width = 0
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = ""
        Me.ColumnHeader20.Width = 0
        '
        'GroupBoxErgebnis
        '
        Me.GroupBoxErgebnis.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxErgebnis.Controls.Add(Me.ButtonErgGross)
        Me.GroupBoxErgebnis.Controls.Add(Me.PBErgebnisNO)
        Me.GroupBoxErgebnis.Controls.Add(Me.LabelErgebnisOK)
        Me.GroupBoxErgebnis.Controls.Add(Me.LabelErgebnisWARN)
        Me.GroupBoxErgebnis.Controls.Add(Me.PBergebnisWARN)
        Me.GroupBoxErgebnis.Controls.Add(Me.PBErgebnisOK)
        Me.GroupBoxErgebnis.Controls.Add(Me.LabelErgebnisINFO)
        Me.GroupBoxErgebnis.Controls.Add(Me.PBErgebnisINFO)
        Me.GroupBoxErgebnis.Controls.Add(Me.LabelErgebnisNO)
        Me.GroupBoxErgebnis.Location = New System.Drawing.Point(0, 524)
        Me.GroupBoxErgebnis.Name = "GroupBoxErgebnis"
        Me.GroupBoxErgebnis.Size = New System.Drawing.Size(852, 31)
        Me.GroupBoxErgebnis.TabIndex = 126
        Me.GroupBoxErgebnis.TabStop = False
        '
        'ButtonErgGross
        '
        Me.ButtonErgGross.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonErgGross.Location = New System.Drawing.Point(824, 8)
        Me.ButtonErgGross.Name = "ButtonErgGross"
        Me.ButtonErgGross.Size = New System.Drawing.Size(24, 20)
        Me.ButtonErgGross.TabIndex = 128
        Me.ButtonErgGross.TabStop = False
        Me.ButtonErgGross.Text = "..."
        '
        'PBErgebnisNO
        '
        Me.PBErgebnisNO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBErgebnisNO.Location = New System.Drawing.Point(72, 8)
        Me.PBErgebnisNO.Name = "PBErgebnisNO"
        Me.PBErgebnisNO.Size = New System.Drawing.Size(19, 19)
        Me.PBErgebnisNO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PBErgebnisNO.TabIndex = 87
        Me.PBErgebnisNO.TabStop = False
        '
        'LabelErgebnisOK
        '
        Me.LabelErgebnisOK.Location = New System.Drawing.Point(24, 12)
        Me.LabelErgebnisOK.Name = "LabelErgebnisOK"
        Me.LabelErgebnisOK.Size = New System.Drawing.Size(32, 16)
        Me.LabelErgebnisOK.TabIndex = 86
        Me.LabelErgebnisOK.Text = "~OK"
        '
        'LabelErgebnisWARN
        '
        Me.LabelErgebnisWARN.Location = New System.Drawing.Point(240, 12)
        Me.LabelErgebnisWARN.Name = "LabelErgebnisWARN"
        Me.LabelErgebnisWARN.Size = New System.Drawing.Size(60, 16)
        Me.LabelErgebnisWARN.TabIndex = 94
        Me.LabelErgebnisWARN.Text = "~Warnung"
        '
        'PBergebnisWARN
        '
        Me.PBergebnisWARN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBergebnisWARN.Location = New System.Drawing.Point(220, 8)
        Me.PBergebnisWARN.Name = "PBergebnisWARN"
        Me.PBergebnisWARN.Size = New System.Drawing.Size(19, 19)
        Me.PBergebnisWARN.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PBergebnisWARN.TabIndex = 93
        Me.PBergebnisWARN.TabStop = False
        '
        'PBErgebnisOK
        '
        Me.PBErgebnisOK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBErgebnisOK.Location = New System.Drawing.Point(4, 8)
        Me.PBErgebnisOK.Name = "PBErgebnisOK"
        Me.PBErgebnisOK.Size = New System.Drawing.Size(19, 19)
        Me.PBErgebnisOK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PBErgebnisOK.TabIndex = 85
        Me.PBErgebnisOK.TabStop = False
        '
        'LabelErgebnisINFO
        '
        Me.LabelErgebnisINFO.Location = New System.Drawing.Point(164, 12)
        Me.LabelErgebnisINFO.Name = "LabelErgebnisINFO"
        Me.LabelErgebnisINFO.Size = New System.Drawing.Size(52, 16)
        Me.LabelErgebnisINFO.TabIndex = 90
        Me.LabelErgebnisINFO.Text = "~Info"
        '
        'PBErgebnisINFO
        '
        Me.PBErgebnisINFO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBErgebnisINFO.Location = New System.Drawing.Point(144, 8)
        Me.PBErgebnisINFO.Name = "PBErgebnisINFO"
        Me.PBErgebnisINFO.Size = New System.Drawing.Size(19, 19)
        Me.PBErgebnisINFO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PBErgebnisINFO.TabIndex = 89
        Me.PBErgebnisINFO.TabStop = False
        '
        'LabelErgebnisNO
        '
        Me.LabelErgebnisNO.Location = New System.Drawing.Point(92, 12)
        Me.LabelErgebnisNO.Name = "LabelErgebnisNO"
        Me.LabelErgebnisNO.Size = New System.Drawing.Size(48, 16)
        Me.LabelErgebnisNO.TabIndex = 88
        Me.LabelErgebnisNO.Text = "~Fehler"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 288)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 127
        Me.PictureBox1.TabStop = False
        '
        'LabelGeschwindigkeit
        '
        Me.LabelGeschwindigkeit.BackColor = System.Drawing.Color.Transparent
        Me.LabelGeschwindigkeit.Location = New System.Drawing.Point(28, 288)
        Me.LabelGeschwindigkeit.Name = "LabelGeschwindigkeit"
        Me.LabelGeschwindigkeit.Size = New System.Drawing.Size(648, 16)
        Me.LabelGeschwindigkeit.TabIndex = 129
        Me.LabelGeschwindigkeit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(8, 308)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.TabIndex = 128
        Me.PictureBox2.TabStop = False
        '
        'LabelZeta
        '
        Me.LabelZeta.BackColor = System.Drawing.Color.Transparent
        Me.LabelZeta.Location = New System.Drawing.Point(28, 308)
        Me.LabelZeta.Name = "LabelZeta"
        Me.LabelZeta.Size = New System.Drawing.Size(648, 16)
        Me.LabelZeta.TabIndex = 130
        Me.LabelZeta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelAchtung
        '
        Me.LabelAchtung.BackColor = System.Drawing.SystemColors.Control
        Me.LabelAchtung.BackgroundImage = CType(resources.GetObject("LabelAchtung.BackgroundImage"), System.Drawing.Image)
        Me.LabelAchtung.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAchtung.Flash = True
        Me.LabelAchtung.FlashBackColor = System.Drawing.Color.Red
        Me.LabelAchtung.FlashForeColor = System.Drawing.Color.Yellow
        Me.LabelAchtung.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAchtung.ForeColor = System.Drawing.Color.Red
        Me.LabelAchtung.Location = New System.Drawing.Point(690, 256)
        Me.LabelAchtung.Name = "LabelAchtung"
        Me.LabelAchtung.Size = New System.Drawing.Size(160, 56)
        Me.LabelAchtung.TabIndex = 139
        Me.LabelAchtung.Text = "~Achtung Anschluss"
        Me.LabelAchtung.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelAchtung.Visible = False
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.LabelLegende4_0)
        Me.Panel8.Controls.Add(Me.LabelLegende5_2)
        Me.Panel8.Controls.Add(Me.LabelLegende5_1)
        Me.Panel8.Controls.Add(Me.LabelLegende5_0)
        Me.Panel8.Controls.Add(Me.LabelLegende4_2)
        Me.Panel8.Controls.Add(Me.LabelLegende4_1)
        Me.Panel8.Controls.Add(Me.LabelLegende2)
        Me.Panel8.Controls.Add(Me.LabelLegende3_2)
        Me.Panel8.Controls.Add(Me.LabelLegende3_1)
        Me.Panel8.Controls.Add(Me.LabelLegende3_0)
        Me.Panel8.Controls.Add(Me.LabelLegende1)
        Me.Panel8.Controls.Add(Me.PictureBox5)
        Me.Panel8.Controls.Add(Me.PictureBox4)
        Me.Panel8.Controls.Add(Me.PictureBox3)
        Me.Panel8.Controls.Add(Me.LabelLegende2_4)
        Me.Panel8.Controls.Add(Me.LabelLegende2_3)
        Me.Panel8.Controls.Add(Me.LabelLegende2_2)
        Me.Panel8.Controls.Add(Me.LabelLegende2_1)
        Me.Panel8.Controls.Add(Me.LabelLegende2_0)
        Me.Panel8.Controls.Add(Me.LabelLegende1_4)
        Me.Panel8.Controls.Add(Me.LabelLegende1_3)
        Me.Panel8.Controls.Add(Me.LabelLegende1_2)
        Me.Panel8.Controls.Add(Me.LabelLegende1_1)
        Me.Panel8.Controls.Add(Me.LabelLegende1_0)
        Me.Panel8.Controls.Add(Me.LabelLegende)
        Me.Panel8.Location = New System.Drawing.Point(4, 164)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(848, 108)
        Me.Panel8.TabIndex = 2
        '
        'LabelLegende4_0
        '
        Me.LabelLegende4_0.AutoHeight = True
        Me.LabelLegende4_0.BackColor = System.Drawing.SystemColors.Control
        Me.LabelLegende4_0.BackgroundImage = CType(resources.GetObject("LabelLegende4_0.BackgroundImage"), System.Drawing.Image)
        Me.LabelLegende4_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelLegende4_0.FlashBackColor = System.Drawing.Color.Red
        Me.LabelLegende4_0.FlashForeColor = System.Drawing.Color.Yellow
        Me.LabelLegende4_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegende4_0.ForeColor = System.Drawing.Color.Red
        Me.LabelLegende4_0.Location = New System.Drawing.Point(572, 24)
        Me.LabelLegende4_0.Name = "LabelLegende4_0"
        Me.LabelLegende4_0.Size = New System.Drawing.Size(32, 16)
        Me.LabelLegende4_0.TabIndex = 135
        Me.LabelLegende4_0.Text = "Error"
        Me.LabelLegende4_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLegende5_2
        '
        Me.LabelLegende5_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelLegende5_2.Location = New System.Drawing.Point(608, 56)
        Me.LabelLegende5_2.Name = "LabelLegende5_2"
        Me.LabelLegende5_2.Size = New System.Drawing.Size(240, 16)
        Me.LabelLegende5_2.TabIndex = 24
        Me.LabelLegende5_2.Text = "~Info zum überprüften Absperrventil"
        Me.LabelLegende5_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelLegende5_1
        '
        Me.LabelLegende5_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelLegende5_1.Location = New System.Drawing.Point(608, 40)
        Me.LabelLegende5_1.Name = "LabelLegende5_1"
        Me.LabelLegende5_1.Size = New System.Drawing.Size(240, 16)
        Me.LabelLegende5_1.TabIndex = 23
        Me.LabelLegende5_1.Text = "~Überprüftes Absperrventil in Ordnung"
        Me.LabelLegende5_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelLegende5_0
        '
        Me.LabelLegende5_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelLegende5_0.Location = New System.Drawing.Point(608, 24)
        Me.LabelLegende5_0.Name = "LabelLegende5_0"
        Me.LabelLegende5_0.Size = New System.Drawing.Size(240, 16)
        Me.LabelLegende5_0.TabIndex = 22
        Me.LabelLegende5_0.Text = "~ Ein oder mehere Grenzwerte überschritten"
        Me.LabelLegende5_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelLegende4_2
        '
        Me.LabelLegende4_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelLegende4_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegende4_2.ForeColor = System.Drawing.Color.Blue
        Me.LabelLegende4_2.Location = New System.Drawing.Point(572, 56)
        Me.LabelLegende4_2.Name = "LabelLegende4_2"
        Me.LabelLegende4_2.Size = New System.Drawing.Size(32, 16)
        Me.LabelLegende4_2.TabIndex = 21
        Me.LabelLegende4_2.Text = "Info"
        Me.LabelLegende4_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLegende4_1
        '
        Me.LabelLegende4_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelLegende4_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegende4_1.ForeColor = System.Drawing.Color.FromArgb(0, 192, 0)
        Me.LabelLegende4_1.Location = New System.Drawing.Point(572, 40)
        Me.LabelLegende4_1.Name = "LabelLegende4_1"
        Me.LabelLegende4_1.Size = New System.Drawing.Size(32, 16)
        Me.LabelLegende4_1.TabIndex = 20
        Me.LabelLegende4_1.Text = "OK"
        Me.LabelLegende4_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLegende2
        '
        Me.LabelLegende2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelLegende2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegende2.Location = New System.Drawing.Point(572, 4)
        Me.LabelLegende2.Name = "LabelLegende2"
        Me.LabelLegende2.Size = New System.Drawing.Size(88, 20)
        Me.LabelLegende2.TabIndex = 18
        Me.LabelLegende2.Text = "~Anschluss"
        Me.LabelLegende2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelLegende3_2
        '
        Me.LabelLegende3_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelLegende3_2.Location = New System.Drawing.Point(364, 56)
        Me.LabelLegende3_2.Name = "LabelLegende3_2"
        Me.LabelLegende3_2.Size = New System.Drawing.Size(200, 16)
        Me.LabelLegende3_2.TabIndex = 17
        Me.LabelLegende3_2.Text = "~= Unterdimensioniertes Absperrventil"
        Me.LabelLegende3_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelLegende3_1
        '
        Me.LabelLegende3_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelLegende3_1.Location = New System.Drawing.Point(364, 40)
        Me.LabelLegende3_1.Name = "LabelLegende3_1"
        Me.LabelLegende3_1.Size = New System.Drawing.Size(200, 16)
        Me.LabelLegende3_1.TabIndex = 16
        Me.LabelLegende3_1.Text = "~= Überdimensioniertes Absperrventil"
        Me.LabelLegende3_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelLegende3_0
        '
        Me.LabelLegende3_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelLegende3_0.Location = New System.Drawing.Point(364, 24)
        Me.LabelLegende3_0.Name = "LabelLegende3_0"
        Me.LabelLegende3_0.Size = New System.Drawing.Size(200, 16)
        Me.LabelLegende3_0.TabIndex = 15
        Me.LabelLegende3_0.Text = "~= Optimales Absperrventil"
        Me.LabelLegende3_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelLegende1
        '
        Me.LabelLegende1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelLegende1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegende1.Location = New System.Drawing.Point(348, 4)
        Me.LabelLegende1.Name = "LabelLegende1"
        Me.LabelLegende1.Size = New System.Drawing.Size(164, 20)
        Me.LabelLegende1.TabIndex = 14
        Me.LabelLegende1.Text = "~Status des Absperrventils"
        Me.LabelLegende1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(348, 57)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 13
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(348, 41)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 12
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(348, 25)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 11
        Me.PictureBox3.TabStop = False
        '
        'LabelLegende2_4
        '
        Me.LabelLegende2_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelLegende2_4.Location = New System.Drawing.Point(88, 88)
        Me.LabelLegende2_4.Name = "LabelLegende2_4"
        Me.LabelLegende2_4.Size = New System.Drawing.Size(252, 16)
        Me.LabelLegende2_4.TabIndex = 10
        Me.LabelLegende2_4.Text = "..."
        Me.LabelLegende2_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelLegende2_3
        '
        Me.LabelLegende2_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelLegende2_3.Location = New System.Drawing.Point(88, 72)
        Me.LabelLegende2_3.Name = "LabelLegende2_3"
        Me.LabelLegende2_3.Size = New System.Drawing.Size(252, 16)
        Me.LabelLegende2_3.TabIndex = 9
        Me.LabelLegende2_3.Text = "..."
        Me.LabelLegende2_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelLegende2_2
        '
        Me.LabelLegende2_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelLegende2_2.Location = New System.Drawing.Point(88, 56)
        Me.LabelLegende2_2.Name = "LabelLegende2_2"
        Me.LabelLegende2_2.Size = New System.Drawing.Size(252, 16)
        Me.LabelLegende2_2.TabIndex = 8
        Me.LabelLegende2_2.Text = "..."
        Me.LabelLegende2_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelLegende2_1
        '
        Me.LabelLegende2_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelLegende2_1.Location = New System.Drawing.Point(88, 40)
        Me.LabelLegende2_1.Name = "LabelLegende2_1"
        Me.LabelLegende2_1.Size = New System.Drawing.Size(252, 16)
        Me.LabelLegende2_1.TabIndex = 7
        Me.LabelLegende2_1.Text = "..."
        Me.LabelLegende2_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelLegende2_0
        '
        Me.LabelLegende2_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelLegende2_0.Location = New System.Drawing.Point(88, 24)
        Me.LabelLegende2_0.Name = "LabelLegende2_0"
        Me.LabelLegende2_0.Size = New System.Drawing.Size(252, 16)
        Me.LabelLegende2_0.TabIndex = 6
        Me.LabelLegende2_0.Text = "..."
        Me.LabelLegende2_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelLegende1_4
        '
        Me.LabelLegende1_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelLegende1_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegende1_4.Location = New System.Drawing.Point(4, 88)
        Me.LabelLegende1_4.Name = "LabelLegende1_4"
        Me.LabelLegende1_4.Size = New System.Drawing.Size(80, 16)
        Me.LabelLegende1_4.TabIndex = 5
        Me.LabelLegende1_4.Text = "~Anschluss ="
        Me.LabelLegende1_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLegende1_3
        '
        Me.LabelLegende1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelLegende1_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegende1_3.Location = New System.Drawing.Point(4, 72)
        Me.LabelLegende1_3.Name = "LabelLegende1_3"
        Me.LabelLegende1_3.Size = New System.Drawing.Size(80, 16)
        Me.LabelLegende1_3.TabIndex = 4
        Me.LabelLegende1_3.Text = "~pV ="
        Me.LabelLegende1_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLegende1_2
        '
        Me.LabelLegende1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelLegende1_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegende1_2.Location = New System.Drawing.Point(4, 56)
        Me.LabelLegende1_2.Name = "LabelLegende1_2"
        Me.LabelLegende1_2.Size = New System.Drawing.Size(80, 16)
        Me.LabelLegende1_2.TabIndex = 3
        Me.LabelLegende1_2.Text = "~Vmax ="
        Me.LabelLegende1_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLegende1_1
        '
        Me.LabelLegende1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelLegende1_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegende1_1.Location = New System.Drawing.Point(4, 40)
        Me.LabelLegende1_1.Name = "LabelLegende1_1"
        Me.LabelLegende1_1.Size = New System.Drawing.Size(80, 16)
        Me.LabelLegende1_1.TabIndex = 2
        Me.LabelLegende1_1.Text = "~A(Vmax) ="
        Me.LabelLegende1_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLegende1_0
        '
        Me.LabelLegende1_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelLegende1_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegende1_0.Location = New System.Drawing.Point(4, 24)
        Me.LabelLegende1_0.Name = "LabelLegende1_0"
        Me.LabelLegende1_0.Size = New System.Drawing.Size(80, 16)
        Me.LabelLegende1_0.TabIndex = 1
        Me.LabelLegende1_0.Text = "~A(pA) ="
        Me.LabelLegende1_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLegende
        '
        Me.LabelLegende.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelLegende.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegende.Location = New System.Drawing.Point(4, 4)
        Me.LabelLegende.Name = "LabelLegende"
        Me.LabelLegende.Size = New System.Drawing.Size(80, 20)
        Me.LabelLegende.TabIndex = 0
        Me.LabelLegende.Text = "~Legende"
        Me.LabelLegende.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.BackgroundImage = CType(resources.GetObject("TabPage4.BackgroundImage"), System.Drawing.Image)
        Me.TabPage4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage4.Controls.Add(Me.PanelDatenpool)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(868, 570)
        Me.TabPage4.TabIndex = 6
        Me.TabPage4.Text = "~Datenpool"
        '
        'PanelDatenpool
        '
        Me.PanelDatenpool.AutoScroll = True
        Me.PanelDatenpool.AutoScrollMargin = New System.Drawing.Size(0, 10)
        Me.PanelDatenpool.Controls.Add(Me.RTB3)
        Me.PanelDatenpool.Controls.Add(Me.RTB2)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_Error)
        Me.PanelDatenpool.Controls.Add(Me.Panel10)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_27)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_26)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_25)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_24)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_23)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_22)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_21)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_20)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_17)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_16)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_15)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_11)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_10)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_1)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_8)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_18)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_6)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_5)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_2)
        Me.PanelDatenpool.Controls.Add(Me.TempergLabel_4)
        Me.PanelDatenpool.Controls.Add(Me.TempergLabel_3)
        Me.PanelDatenpool.Controls.Add(Me.TempergLabel_2)
        Me.PanelDatenpool.Controls.Add(Me.TempergLabel_1)
        Me.PanelDatenpool.Controls.Add(Me.TempergLabel_0)
        Me.PanelDatenpool.Controls.Add(Me.Label4_4)
        Me.PanelDatenpool.Controls.Add(Me.Label4_3)
        Me.PanelDatenpool.Controls.Add(Me.Label4_2)
        Me.PanelDatenpool.Controls.Add(Me.Label4_1)
        Me.PanelDatenpool.Controls.Add(Me.Label4_0)
        Me.PanelDatenpool.Controls.Add(Me.TempAustritt)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_19)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_9)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_12)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_7)
        Me.PanelDatenpool.Controls.Add(Me.Label3_3)
        Me.PanelDatenpool.Controls.Add(Me.Label3_2)
        Me.PanelDatenpool.Controls.Add(Me.Label3_1)
        Me.PanelDatenpool.Controls.Add(Me.Label3_0)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_0)
        Me.PanelDatenpool.Controls.Add(Me.TempEintritt)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_13)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_14)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_3)
        Me.PanelDatenpool.Controls.Add(Me.Temperg_4)
        Me.PanelDatenpool.Location = New System.Drawing.Point(0, 0)
        Me.PanelDatenpool.Name = "PanelDatenpool"
        Me.PanelDatenpool.Size = New System.Drawing.Size(864, 560)
        Me.PanelDatenpool.TabIndex = 0
        '
        'RTB3
        '
        Me.RTB3.BackColor = System.Drawing.Color.White
        Me.RTB3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RTB3.Location = New System.Drawing.Point(4, 1260)
        Me.RTB3.Name = "RTB3"
        Me.RTB3.ReadOnly = True
        Me.RTB3.Size = New System.Drawing.Size(840, 552)
        Me.RTB3.TabIndex = 56
        Me.RTB3.TabStop = False
        Me.RTB3.Text = ""
        Me.RTB3.WordWrap = False
        '
        'RTB2
        '
        Me.RTB2.BackColor = System.Drawing.Color.White
        Me.RTB2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RTB2.Location = New System.Drawing.Point(4, 800)
        Me.RTB2.Name = "RTB2"
        Me.RTB2.ReadOnly = True
        Me.RTB2.Size = New System.Drawing.Size(840, 448)
        Me.RTB2.TabIndex = 54
        Me.RTB2.TabStop = False
        Me.RTB2.Text = ""
        Me.RTB2.WordWrap = False
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.ErgLabel_34)
        Me.Panel10.Controls.Add(Me.ErgLabel_33)
        Me.Panel10.Controls.Add(Me.ErgLabel_14)
        Me.Panel10.Controls.Add(Me.ErgLabel_9)
        Me.Panel10.Location = New System.Drawing.Point(432, 624)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(256, 60)
        Me.Panel10.TabIndex = 52
        Me.Panel10.Visible = False
        '
        'ErgLabel_34
        '
        Me.ErgLabel_34.BackColor = System.Drawing.Color.Yellow
        Me.ErgLabel_34.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_34.Location = New System.Drawing.Point(132, 32)
        Me.ErgLabel_34.Name = "ErgLabel_34"
        Me.ErgLabel_34.Size = New System.Drawing.Size(116, 20)
        Me.ErgLabel_34.TabIndex = 57
        Me.ErgLabel_34.Text = "~Gewinde Austritt"
        Me.ErgLabel_34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ErgLabel_33
        '
        Me.ErgLabel_33.BackColor = System.Drawing.Color.Yellow
        Me.ErgLabel_33.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_33.Location = New System.Drawing.Point(132, 8)
        Me.ErgLabel_33.Name = "ErgLabel_33"
        Me.ErgLabel_33.Size = New System.Drawing.Size(116, 20)
        Me.ErgLabel_33.TabIndex = 56
        Me.ErgLabel_33.Text = "~Gewinde Eintritt"
        Me.ErgLabel_33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ErgLabel_14
        '
        Me.ErgLabel_14.BackColor = System.Drawing.Color.Yellow
        Me.ErgLabel_14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_14.Location = New System.Drawing.Point(8, 32)
        Me.ErgLabel_14.Name = "ErgLabel_14"
        Me.ErgLabel_14.Size = New System.Drawing.Size(116, 20)
        Me.ErgLabel_14.TabIndex = 55
        Me.ErgLabel_14.Text = "~Gewinde Austritt"
        Me.ErgLabel_14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ErgLabel_9
        '
        Me.ErgLabel_9.BackColor = System.Drawing.Color.Yellow
        Me.ErgLabel_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErgLabel_9.Location = New System.Drawing.Point(8, 8)
        Me.ErgLabel_9.Name = "ErgLabel_9"
        Me.ErgLabel_9.Size = New System.Drawing.Size(116, 20)
        Me.ErgLabel_9.TabIndex = 50
        Me.ErgLabel_9.Text = "~Gewinde Eintritt"
        Me.ErgLabel_9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TempergLabel_4
        '
        Me.TempergLabel_4.BackColor = System.Drawing.SystemColors.Control
        Me.TempergLabel_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TempergLabel_4.Location = New System.Drawing.Point(288, 148)
        Me.TempergLabel_4.Name = "TempergLabel_4"
        Me.TempergLabel_4.Size = New System.Drawing.Size(72, 20)
        Me.TempergLabel_4.TabIndex = 32
        Me.TempergLabel_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TempergLabel_3
        '
        Me.TempergLabel_3.BackColor = System.Drawing.SystemColors.Control
        Me.TempergLabel_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TempergLabel_3.Location = New System.Drawing.Point(220, 148)
        Me.TempergLabel_3.Name = "TempergLabel_3"
        Me.TempergLabel_3.Size = New System.Drawing.Size(72, 20)
        Me.TempergLabel_3.TabIndex = 31
        Me.TempergLabel_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TempergLabel_2
        '
        Me.TempergLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me.TempergLabel_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TempergLabel_2.Location = New System.Drawing.Point(148, 148)
        Me.TempergLabel_2.Name = "TempergLabel_2"
        Me.TempergLabel_2.Size = New System.Drawing.Size(72, 20)
        Me.TempergLabel_2.TabIndex = 30
        Me.TempergLabel_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TempergLabel_1
        '
        Me.TempergLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me.TempergLabel_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TempergLabel_1.Location = New System.Drawing.Point(76, 148)
        Me.TempergLabel_1.Name = "TempergLabel_1"
        Me.TempergLabel_1.Size = New System.Drawing.Size(72, 20)
        Me.TempergLabel_1.TabIndex = 29
        Me.TempergLabel_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TempergLabel_0
        '
        Me.TempergLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me.TempergLabel_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TempergLabel_0.Location = New System.Drawing.Point(4, 148)
        Me.TempergLabel_0.Name = "TempergLabel_0"
        Me.TempergLabel_0.Size = New System.Drawing.Size(72, 20)
        Me.TempergLabel_0.TabIndex = 28
        Me.TempergLabel_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4_4
        '
        Me.Label4_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4_4.Location = New System.Drawing.Point(288, 108)
        Me.Label4_4.Name = "Label4_4"
        Me.Label4_4.Size = New System.Drawing.Size(72, 40)
        Me.Label4_4.TabIndex = 27
        Me.Label4_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4_3
        '
        Me.Label4_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4_3.Location = New System.Drawing.Point(220, 108)
        Me.Label4_3.Name = "Label4_3"
        Me.Label4_3.Size = New System.Drawing.Size(72, 40)
        Me.Label4_3.TabIndex = 26
        Me.Label4_3.Text = "ASME Tabellentyp"
        Me.Label4_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4_2
        '
        Me.Label4_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4_2.Location = New System.Drawing.Point(148, 108)
        Me.Label4_2.Name = "Label4_2"
        Me.Label4_2.Size = New System.Drawing.Size(72, 40)
        Me.Label4_2.TabIndex = 25
        Me.Label4_2.Text = "PN oder Class"
        Me.Label4_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4_1
        '
        Me.Label4_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4_1.Location = New System.Drawing.Point(76, 108)
        Me.Label4_1.Name = "Label4_1"
        Me.Label4_1.Size = New System.Drawing.Size(72, 40)
        Me.Label4_1.TabIndex = 24
        Me.Label4_1.Text = "Auslegungs druck barg"
        Me.Label4_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4_0
        '
        Me.Label4_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4_0.Location = New System.Drawing.Point(4, 108)
        Me.Label4_0.Name = "Label4_0"
        Me.Label4_0.Size = New System.Drawing.Size(72, 40)
        Me.Label4_0.TabIndex = 23
        Me.Label4_0.Text = "Anzahl Schieber"
        Me.Label4_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3_3
        '
        Me.Label3_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3_3.Location = New System.Drawing.Point(628, 4)
        Me.Label3_3.Name = "Label3_3"
        Me.Label3_3.Size = New System.Drawing.Size(216, 20)
        Me.Label3_3.TabIndex = 6
        Me.Label3_3.Text = "Interne Bezeichnung"
        Me.Label3_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3_2
        '
        Me.Label3_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3_2.Location = New System.Drawing.Point(416, 4)
        Me.Label3_2.Name = "Label3_2"
        Me.Label3_2.Size = New System.Drawing.Size(212, 20)
        Me.Label3_2.TabIndex = 5
        Me.Label3_2.Text = "Bezeichnung nach TO-Blatt "
        Me.Label3_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3_1
        '
        Me.Label3_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3_1.Location = New System.Drawing.Point(60, 4)
        Me.Label3_1.Name = "Label3_1"
        Me.Label3_1.Size = New System.Drawing.Size(356, 20)
        Me.Label3_1.TabIndex = 4
        Me.Label3_1.Text = "Einsetzbare Absperrventile"
        Me.Label3_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3_0
        '
        Me.Label3_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3_0.Location = New System.Drawing.Point(4, 4)
        Me.Label3_0.Name = "Label3_0"
        Me.Label3_0.Size = New System.Drawing.Size(52, 20)
        Me.Label3_0.TabIndex = 3
        Me.Label3_0.Text = "LNr."
        Me.Label3_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabWstnr1
        '
        Me.TabWstnr1.Controls.Add(Me.TabPageWstnr1)
        Me.TabWstnr1.Location = New System.Drawing.Point(916, 514)
        Me.TabWstnr1.Name = "TabWstnr1"
        Me.TabWstnr1.SelectedIndex = 0
        Me.TabWstnr1.Size = New System.Drawing.Size(280, 132)
        Me.TabWstnr1.TabIndex = 49
        Me.TabWstnr1.TabStop = False
        Me.TabWstnr1.Visible = False
        '
        'TabPageWstnr1
        '
        Me.TabPageWstnr1.BackgroundImage = CType(resources.GetObject("TabPageWstnr1.BackgroundImage"), System.Drawing.Image)
        Me.TabPageWstnr1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPageWstnr1.Controls.Add(Me.LabelUnitVgwst1)
        Me.TabPageWstnr1.Controls.Add(Me.ButtonWstnr1)
        Me.TabPageWstnr1.Controls.Add(Me.ComboWstnrTyp1)
        Me.TabPageWstnr1.Controls.Add(Me.TextVgwst1)
        Me.TabPageWstnr1.Controls.Add(Me.LabelVgwst1)
        Me.TabPageWstnr1.Controls.Add(Me.ComboWstnr1)
        Me.TabPageWstnr1.Location = New System.Drawing.Point(4, 22)
        Me.TabPageWstnr1.Name = "TabPageWstnr1"
        Me.TabPageWstnr1.Size = New System.Drawing.Size(272, 106)
        Me.TabPageWstnr1.TabIndex = 0
        Me.TabPageWstnr1.Text = "~Werkstoff"
        '
        'LabelUnitVgwst1
        '
        Me.LabelUnitVgwst1.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnitVgwst1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnitVgwst1.Location = New System.Drawing.Point(215, 44)
        Me.LabelUnitVgwst1.Name = "LabelUnitVgwst1"
        Me.LabelUnitVgwst1.Size = New System.Drawing.Size(45, 20)
        Me.LabelUnitVgwst1.TabIndex = 67
        Me.LabelUnitVgwst1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonWstnr1
        '
        Me.ButtonWstnr1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonWstnr1.Location = New System.Drawing.Point(12, 12)
        Me.ButtonWstnr1.Name = "ButtonWstnr1"
        Me.ButtonWstnr1.Size = New System.Drawing.Size(24, 22)
        Me.ButtonWstnr1.TabIndex = 0
        Me.ButtonWstnr1.TabStop = False
        Me.ButtonWstnr1.Text = "..."
        '
        'ComboWstnrTyp1
        '
        Me.ComboWstnrTyp1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboWstnrTyp1.Location = New System.Drawing.Point(10, 72)
        Me.ComboWstnrTyp1.Name = "ComboWstnrTyp1"
        Me.ComboWstnrTyp1.Size = New System.Drawing.Size(250, 21)
        Me.ComboWstnrTyp1.TabIndex = 3
        '
        'TextVgwst1
        '
        Me.TextVgwst1.Location = New System.Drawing.Point(152, 44)
        Me.TextVgwst1.MaxLength = 10
        Me.TextVgwst1.Name = "TextVgwst1"
        Me.TextVgwst1.Size = New System.Drawing.Size(64, 20)
        Me.TextVgwst1.TabIndex = 2
        '
        'LabelVgwst1
        '
        Me.LabelVgwst1.BackColor = System.Drawing.Color.Transparent
        Me.LabelVgwst1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVgwst1.Location = New System.Drawing.Point(12, 44)
        Me.LabelVgwst1.Name = "LabelVgwst1"
        Me.LabelVgwst1.Size = New System.Drawing.Size(140, 20)
        Me.LabelVgwst1.TabIndex = 66
        Me.LabelVgwst1.Text = "~Vergütungswandstärke"
        Me.LabelVgwst1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboWstnr1
        '
        Me.ComboWstnr1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboWstnr1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboWstnr1.Location = New System.Drawing.Point(40, 12)
        Me.ComboWstnr1.MaxDropDownItems = 20
        Me.ComboWstnr1.Name = "ComboWstnr1"
        Me.ComboWstnr1.Size = New System.Drawing.Size(220, 22)
        Me.ComboWstnr1.Sorted = True
        Me.ComboWstnr1.TabIndex = 1
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel9.Controls.Add(Me.zeigerg_TempergLabel_4)
        Me.Panel9.Controls.Add(Me.zeigerg_TempergLabel_3)
        Me.Panel9.Controls.Add(Me.zeigerg_TempergLabel_2)
        Me.Panel9.Controls.Add(Me.zeigerg_TempergLabel_1)
        Me.Panel9.Controls.Add(Me.zeigerg_TempergLabel_0)
        Me.Panel9.Controls.Add(Me.zeigerg_tempaustritt)
        Me.Panel9.Controls.Add(Me.zeigerg_tempeintritt)
        Me.Panel9.Controls.Add(Me.zeigerg_27)
        Me.Panel9.Controls.Add(Me.zeigerg_26)
        Me.Panel9.Controls.Add(Me.zeigerg_25)
        Me.Panel9.Controls.Add(Me.zeigerg_24)
        Me.Panel9.Controls.Add(Me.zeigerg_23)
        Me.Panel9.Controls.Add(Me.zeigerg_22)
        Me.Panel9.Controls.Add(Me.zeigerg_21)
        Me.Panel9.Controls.Add(Me.zeigerg_15)
        Me.Panel9.Controls.Add(Me.zeigerg_11)
        Me.Panel9.Controls.Add(Me.zeigerg_10)
        Me.Panel9.Controls.Add(Me.zeigerg_20)
        Me.Panel9.Controls.Add(Me.zeigerg_19)
        Me.Panel9.Controls.Add(Me.zeigerg_18)
        Me.Panel9.Controls.Add(Me.zeigerg_17)
        Me.Panel9.Controls.Add(Me.zeigerg_16)
        Me.Panel9.Controls.Add(Me.zeigerg_13)
        Me.Panel9.Controls.Add(Me.zeigerg_12)
        Me.Panel9.Controls.Add(Me.zeigerg_9)
        Me.Panel9.Controls.Add(Me.zeigerg_8)
        Me.Panel9.Controls.Add(Me.zeigerg_7)
        Me.Panel9.Controls.Add(Me.zeigerg_6)
        Me.Panel9.Controls.Add(Me.zeigerg_5)
        Me.Panel9.Controls.Add(Me.zeigerg_4)
        Me.Panel9.Controls.Add(Me.zeigerg_3)
        Me.Panel9.Controls.Add(Me.zeigerg_2)
        Me.Panel9.Controls.Add(Me.zeigerg_1)
        Me.Panel9.Controls.Add(Me.zeigerg_0)
        Me.Panel9.Controls.Add(Me.zeigerg_14)
        Me.Panel9.Location = New System.Drawing.Point(916, 62)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(255, 452)
        Me.Panel9.TabIndex = 50
        Me.Panel9.Visible = False
        '
        'zeigerg_TempergLabel_4
        '
        Me.zeigerg_TempergLabel_4.BackColor = System.Drawing.SystemColors.Control
        Me.zeigerg_TempergLabel_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.zeigerg_TempergLabel_4.Location = New System.Drawing.Point(164, 376)
        Me.zeigerg_TempergLabel_4.Name = "zeigerg_TempergLabel_4"
        Me.zeigerg_TempergLabel_4.Size = New System.Drawing.Size(72, 20)
        Me.zeigerg_TempergLabel_4.TabIndex = 44
        Me.zeigerg_TempergLabel_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'zeigerg_TempergLabel_3
        '
        Me.zeigerg_TempergLabel_3.BackColor = System.Drawing.SystemColors.Control
        Me.zeigerg_TempergLabel_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.zeigerg_TempergLabel_3.Location = New System.Drawing.Point(164, 352)
        Me.zeigerg_TempergLabel_3.Name = "zeigerg_TempergLabel_3"
        Me.zeigerg_TempergLabel_3.Size = New System.Drawing.Size(72, 20)
        Me.zeigerg_TempergLabel_3.TabIndex = 43
        Me.zeigerg_TempergLabel_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'zeigerg_TempergLabel_2
        '
        Me.zeigerg_TempergLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me.zeigerg_TempergLabel_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.zeigerg_TempergLabel_2.Location = New System.Drawing.Point(164, 328)
        Me.zeigerg_TempergLabel_2.Name = "zeigerg_TempergLabel_2"
        Me.zeigerg_TempergLabel_2.Size = New System.Drawing.Size(72, 20)
        Me.zeigerg_TempergLabel_2.TabIndex = 42
        Me.zeigerg_TempergLabel_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'zeigerg_TempergLabel_1
        '
        Me.zeigerg_TempergLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me.zeigerg_TempergLabel_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.zeigerg_TempergLabel_1.Location = New System.Drawing.Point(164, 304)
        Me.zeigerg_TempergLabel_1.Name = "zeigerg_TempergLabel_1"
        Me.zeigerg_TempergLabel_1.Size = New System.Drawing.Size(72, 20)
        Me.zeigerg_TempergLabel_1.TabIndex = 41
        Me.zeigerg_TempergLabel_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'zeigerg_TempergLabel_0
        '
        Me.zeigerg_TempergLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me.zeigerg_TempergLabel_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.zeigerg_TempergLabel_0.Location = New System.Drawing.Point(164, 280)
        Me.zeigerg_TempergLabel_0.Name = "zeigerg_TempergLabel_0"
        Me.zeigerg_TempergLabel_0.Size = New System.Drawing.Size(72, 20)
        Me.zeigerg_TempergLabel_0.TabIndex = 40
        Me.zeigerg_TempergLabel_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'zeigerg_tempaustritt
        '
        Me.zeigerg_tempaustritt.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_tempaustritt.ItemHeight = 14
        Me.zeigerg_tempaustritt.Location = New System.Drawing.Point(168, 232)
        Me.zeigerg_tempaustritt.Name = "zeigerg_tempaustritt"
        Me.zeigerg_tempaustritt.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_tempaustritt.TabIndex = 39
        '
        'zeigerg_tempeintritt
        '
        Me.zeigerg_tempeintritt.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_tempeintritt.ItemHeight = 14
        Me.zeigerg_tempeintritt.Location = New System.Drawing.Point(168, 196)
        Me.zeigerg_tempeintritt.Name = "zeigerg_tempeintritt"
        Me.zeigerg_tempeintritt.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_tempeintritt.TabIndex = 38
        '
        'zeigerg_27
        '
        Me.zeigerg_27.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_27.ItemHeight = 14
        Me.zeigerg_27.Location = New System.Drawing.Point(144, 116)
        Me.zeigerg_27.Name = "zeigerg_27"
        Me.zeigerg_27.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_27.TabIndex = 37
        '
        'zeigerg_26
        '
        Me.zeigerg_26.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_26.ItemHeight = 14
        Me.zeigerg_26.Location = New System.Drawing.Point(144, 80)
        Me.zeigerg_26.Name = "zeigerg_26"
        Me.zeigerg_26.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_26.TabIndex = 36
        '
        'zeigerg_25
        '
        Me.zeigerg_25.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_25.ItemHeight = 14
        Me.zeigerg_25.Location = New System.Drawing.Point(144, 44)
        Me.zeigerg_25.Name = "zeigerg_25"
        Me.zeigerg_25.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_25.TabIndex = 35
        '
        'zeigerg_24
        '
        Me.zeigerg_24.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_24.ItemHeight = 14
        Me.zeigerg_24.Location = New System.Drawing.Point(144, 8)
        Me.zeigerg_24.Name = "zeigerg_24"
        Me.zeigerg_24.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_24.TabIndex = 34
        '
        'zeigerg_23
        '
        Me.zeigerg_23.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_23.ItemHeight = 14
        Me.zeigerg_23.Location = New System.Drawing.Point(76, 404)
        Me.zeigerg_23.Name = "zeigerg_23"
        Me.zeigerg_23.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_23.TabIndex = 33
        '
        'zeigerg_22
        '
        Me.zeigerg_22.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_22.ItemHeight = 14
        Me.zeigerg_22.Location = New System.Drawing.Point(76, 368)
        Me.zeigerg_22.Name = "zeigerg_22"
        Me.zeigerg_22.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_22.TabIndex = 32
        '
        'zeigerg_21
        '
        Me.zeigerg_21.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_21.ItemHeight = 14
        Me.zeigerg_21.Location = New System.Drawing.Point(76, 332)
        Me.zeigerg_21.Name = "zeigerg_21"
        Me.zeigerg_21.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_21.TabIndex = 31
        '
        'zeigerg_15
        '
        Me.zeigerg_15.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_15.ItemHeight = 14
        Me.zeigerg_15.Location = New System.Drawing.Point(76, 116)
        Me.zeigerg_15.Name = "zeigerg_15"
        Me.zeigerg_15.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_15.TabIndex = 30
        '
        'zeigerg_11
        '
        Me.zeigerg_11.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_11.ItemHeight = 14
        Me.zeigerg_11.Location = New System.Drawing.Point(8, 404)
        Me.zeigerg_11.Name = "zeigerg_11"
        Me.zeigerg_11.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_11.TabIndex = 29
        '
        'zeigerg_10
        '
        Me.zeigerg_10.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_10.ItemHeight = 14
        Me.zeigerg_10.Location = New System.Drawing.Point(8, 368)
        Me.zeigerg_10.Name = "zeigerg_10"
        Me.zeigerg_10.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_10.TabIndex = 28
        '
        'zeigerg_20
        '
        Me.zeigerg_20.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_20.ItemHeight = 14
        Me.zeigerg_20.Location = New System.Drawing.Point(76, 296)
        Me.zeigerg_20.Name = "zeigerg_20"
        Me.zeigerg_20.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_20.TabIndex = 27
        '
        'zeigerg_19
        '
        Me.zeigerg_19.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_19.ItemHeight = 14
        Me.zeigerg_19.Location = New System.Drawing.Point(76, 260)
        Me.zeigerg_19.Name = "zeigerg_19"
        Me.zeigerg_19.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_19.TabIndex = 26
        '
        'zeigerg_18
        '
        Me.zeigerg_18.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_18.ItemHeight = 14
        Me.zeigerg_18.Location = New System.Drawing.Point(76, 224)
        Me.zeigerg_18.Name = "zeigerg_18"
        Me.zeigerg_18.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_18.TabIndex = 25
        '
        'zeigerg_17
        '
        Me.zeigerg_17.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_17.ItemHeight = 14
        Me.zeigerg_17.Location = New System.Drawing.Point(76, 188)
        Me.zeigerg_17.Name = "zeigerg_17"
        Me.zeigerg_17.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_17.TabIndex = 24
        '
        'zeigerg_16
        '
        Me.zeigerg_16.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_16.ItemHeight = 14
        Me.zeigerg_16.Location = New System.Drawing.Point(76, 152)
        Me.zeigerg_16.Name = "zeigerg_16"
        Me.zeigerg_16.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_16.TabIndex = 23
        '
        'zeigerg_13
        '
        Me.zeigerg_13.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_13.ItemHeight = 14
        Me.zeigerg_13.Location = New System.Drawing.Point(76, 44)
        Me.zeigerg_13.Name = "zeigerg_13"
        Me.zeigerg_13.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_13.TabIndex = 21
        '
        'zeigerg_12
        '
        Me.zeigerg_12.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_12.ItemHeight = 14
        Me.zeigerg_12.Location = New System.Drawing.Point(76, 8)
        Me.zeigerg_12.Name = "zeigerg_12"
        Me.zeigerg_12.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_12.TabIndex = 20
        '
        'zeigerg_9
        '
        Me.zeigerg_9.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_9.ItemHeight = 14
        Me.zeigerg_9.Location = New System.Drawing.Point(8, 332)
        Me.zeigerg_9.Name = "zeigerg_9"
        Me.zeigerg_9.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_9.TabIndex = 19
        '
        'zeigerg_8
        '
        Me.zeigerg_8.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_8.ItemHeight = 14
        Me.zeigerg_8.Location = New System.Drawing.Point(8, 296)
        Me.zeigerg_8.Name = "zeigerg_8"
        Me.zeigerg_8.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_8.TabIndex = 16
        '
        'zeigerg_7
        '
        Me.zeigerg_7.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_7.ItemHeight = 14
        Me.zeigerg_7.Location = New System.Drawing.Point(8, 260)
        Me.zeigerg_7.Name = "zeigerg_7"
        Me.zeigerg_7.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_7.TabIndex = 15
        '
        'zeigerg_6
        '
        Me.zeigerg_6.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_6.ItemHeight = 14
        Me.zeigerg_6.Location = New System.Drawing.Point(8, 224)
        Me.zeigerg_6.Name = "zeigerg_6"
        Me.zeigerg_6.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_6.TabIndex = 14
        '
        'zeigerg_5
        '
        Me.zeigerg_5.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_5.ItemHeight = 14
        Me.zeigerg_5.Location = New System.Drawing.Point(8, 188)
        Me.zeigerg_5.Name = "zeigerg_5"
        Me.zeigerg_5.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_5.TabIndex = 22
        '
        'zeigerg_4
        '
        Me.zeigerg_4.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_4.ItemHeight = 14
        Me.zeigerg_4.Location = New System.Drawing.Point(8, 152)
        Me.zeigerg_4.Name = "zeigerg_4"
        Me.zeigerg_4.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_4.TabIndex = 13
        '
        'zeigerg_3
        '
        Me.zeigerg_3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_3.ItemHeight = 14
        Me.zeigerg_3.Location = New System.Drawing.Point(8, 116)
        Me.zeigerg_3.Name = "zeigerg_3"
        Me.zeigerg_3.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_3.TabIndex = 12
        '
        'zeigerg_2
        '
        Me.zeigerg_2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_2.ItemHeight = 14
        Me.zeigerg_2.Location = New System.Drawing.Point(8, 80)
        Me.zeigerg_2.Name = "zeigerg_2"
        Me.zeigerg_2.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_2.TabIndex = 11
        '
        'zeigerg_1
        '
        Me.zeigerg_1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_1.ItemHeight = 14
        Me.zeigerg_1.Location = New System.Drawing.Point(8, 44)
        Me.zeigerg_1.Name = "zeigerg_1"
        Me.zeigerg_1.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_1.TabIndex = 10
        '
        'zeigerg_0
        '
        Me.zeigerg_0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_0.ItemHeight = 14
        Me.zeigerg_0.Location = New System.Drawing.Point(8, 8)
        Me.zeigerg_0.Name = "zeigerg_0"
        Me.zeigerg_0.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_0.TabIndex = 9
        '
        'zeigerg_14
        '
        Me.zeigerg_14.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeigerg_14.ItemHeight = 14
        Me.zeigerg_14.Location = New System.Drawing.Point(76, 80)
        Me.zeigerg_14.Name = "zeigerg_14"
        Me.zeigerg_14.Size = New System.Drawing.Size(64, 32)
        Me.zeigerg_14.TabIndex = 8
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 640)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanelInfo})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(1281, 20)
        Me.StatusBar1.SizingGrip = False
        Me.StatusBar1.TabIndex = 52
        '
        'StatusBarPanelInfo
        '
        Me.StatusBarPanelInfo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanelInfo.MinWidth = 2000
        Me.StatusBarPanelInfo.Name = "StatusBarPanelInfo"
        Me.StatusBarPanelInfo.Width = 2000
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripEXIT, Me.ToolStripSeparator1, Me.ToolStripBerechnen})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1281, 39)
        Me.ToolStrip1.TabIndex = 53
        '
        'ToolStripEXIT
        '
        Me.ToolStripEXIT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripEXIT.Image = CType(resources.GetObject("ToolStripEXIT.Image"), System.Drawing.Image)
        Me.ToolStripEXIT.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripEXIT.Name = "ToolStripEXIT"
        Me.ToolStripEXIT.Size = New System.Drawing.Size(36, 36)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripBerechnen
        '
        Me.ToolStripBerechnen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripBerechnen.Image = CType(resources.GetObject("ToolStripBerechnen.Image"), System.Drawing.Image)
        Me.ToolStripBerechnen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBerechnen.Name = "ToolStripBerechnen"
        Me.ToolStripBerechnen.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripBerechnen.Text = "ToolStripButton3"
        '
        'daten1
        '
        Me.ClientSize = New System.Drawing.Size(1281, 660)
        Me.ControlBox = False
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TabWstnr1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "daten1"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "~daten1"
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB7.ResumeLayout(False)
        Me.GB7.PerformLayout()
        Me.GB5.ResumeLayout(False)
        Me.GB6.ResumeLayout(False)
        Me.GB6.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GB3.ResumeLayout(False)
        Me.GB3.PerformLayout()
        Me.GB4.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.GB9.ResumeLayout(False)
        Me.GB2.ResumeLayout(False)
        Me.GB1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBAustritt.ResumeLayout(False)
        Me.PanelAustritt.ResumeLayout(False)
        Me.GBAustrittANSIMuffen.ResumeLayout(False)
        Me.GBAustrittDINMuffen.ResumeLayout(False)
        Me.GBAustrittANSINennweiten.ResumeLayout(False)
        Me.GBAustrittDINNennweiten.ResumeLayout(False)
        Me.GBAustrittANSISchweissendeNorm.ResumeLayout(False)
        Me.GBAustrittDINSchweissendeNorm.ResumeLayout(False)
        Me.GBAustrittANSIFlansche.ResumeLayout(False)
        Me.GBAustrittDINFlansche.ResumeLayout(False)
        Me.GBAustrittSchweissende.ResumeLayout(False)
        Me.GBAustrittSchweissende.PerformLayout()
        Me.GBEintritt.ResumeLayout(False)
        Me.PanelEintritt.ResumeLayout(False)
        Me.GBEintrittANSIMuffen.ResumeLayout(False)
        Me.GBEintrittDINMuffen.ResumeLayout(False)
        Me.GBEintrittANSINennweiten.ResumeLayout(False)
        Me.GBEintrittDINNennweiten.ResumeLayout(False)
        Me.GBEintrittANSISchweissendeNorm.ResumeLayout(False)
        Me.GBEintrittDINSchweissendeNorm.ResumeLayout(False)
        Me.GBEintrittANSIFlansche.ResumeLayout(False)
        Me.GBEintrittDINFlansche.ResumeLayout(False)
        Me.GBEintrittSchweissende.ResumeLayout(False)
        Me.GBEintrittSchweissende.PerformLayout()
        Me.GB8.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxErgebnis.ResumeLayout(False)
        CType(Me.PBErgebnisNO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBergebnisWARN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBErgebnisOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBErgebnisINFO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.PanelDatenpool.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.TabWstnr1.ResumeLayout(False)
        Me.TabPageWstnr1.ResumeLayout(False)
        Me.TabPageWstnr1.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        CType(Me.StatusBarPanelInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
