Partial Class START
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(START))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RTB1 = New System.Windows.Forms.RichTextBox()
        Me.ButtonModulBezAlle = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LabelWR = New System.Windows.Forms.Label()
        Me.LabelAnschluss = New System.Windows.Forms.Label()
        Me.LabelBilder = New System.Windows.Forms.Label()
        Me.PB1 = New System.Windows.Forms.PictureBox()
        Me.PB801 = New System.Windows.Forms.PictureBox()
        Me.PB802 = New System.Windows.Forms.PictureBox()
        Me.PB803alt = New System.Windows.Forms.PictureBox()
        Me.PB803neu = New System.Windows.Forms.PictureBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.Typ1 = New System.Windows.Forms.TabPage()
        Me.LabelAntrieb803neu = New System.Windows.Forms.Label()
        Me.ComboAntrieb803neu = New System.Windows.Forms.ComboBox()
        Me.LV803neu = New System.Windows.Forms.ListView()
        Me.CH1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Typ2 = New System.Windows.Forms.TabPage()
        Me.LV803alt = New System.Windows.Forms.ListView()
        Me.CH151 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH152 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH153 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH154 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH155 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH156 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH157 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH158 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH159 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH160 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH161 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH162 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH163 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH164 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH165 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH166 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH167 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH168 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH169 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Typ4 = New System.Windows.Forms.TabPage()
        Me.LabelAntrieb802 = New System.Windows.Forms.Label()
        Me.ComboAntrieb802 = New System.Windows.Forms.ComboBox()
        Me.LV802 = New System.Windows.Forms.ListView()
        Me.CH51 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH52 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH53 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH54 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH55 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH56 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH57 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH58 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH59 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH60 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH61 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH62 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH63 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH64 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH65 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH66 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH67 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH68 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH69 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Typ3 = New System.Windows.Forms.TabPage()
        Me.LabelAntrieb801 = New System.Windows.Forms.Label()
        Me.ComboAntrieb801 = New System.Windows.Forms.ComboBox()
        Me.LV801 = New System.Windows.Forms.ListView()
        Me.CH101 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH102 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH103 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH104 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH105 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH106 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH107 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH108 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH109 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH110 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH111 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH112 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH113 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH114 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH115 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH116 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH117 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH118 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH119 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.LabelTypBezeichnung1 = New System.Windows.Forms.Label()
        Me.LabelInfo1 = New System.Windows.Forms.Label()
        Me.LabelTypBezeichnung = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Text1_12 = New System.Windows.Forms.TextBox()
        Me.Label1_12 = New System.Windows.Forms.Label()
        Me.Text1_11 = New System.Windows.Forms.TextBox()
        Me.Label1_11 = New System.Windows.Forms.Label()
        Me.Text1_10 = New System.Windows.Forms.TextBox()
        Me.Label1_10 = New System.Windows.Forms.Label()
        Me.Text1_9 = New System.Windows.Forms.TextBox()
        Me.Label1_9 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1_3 = New System.Windows.Forms.Label()
        Me.Text1_3 = New System.Windows.Forms.TextBox()
        Me.Label1_6 = New System.Windows.Forms.Label()
        Me.Text1_6 = New System.Windows.Forms.TextBox()
        Me.Label1_2 = New System.Windows.Forms.Label()
        Me.Text1_2 = New System.Windows.Forms.TextBox()
        Me.Label1_5 = New System.Windows.Forms.Label()
        Me.Text1_5 = New System.Windows.Forms.TextBox()
        Me.Label1_1 = New System.Windows.Forms.Label()
        Me.Label1_4 = New System.Windows.Forms.Label()
        Me.Text1_0 = New System.Windows.Forms.TextBox()
        Me.Label1_0 = New System.Windows.Forms.Label()
        Me.Text1_1 = New System.Windows.Forms.TextBox()
        Me.Text1_4 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Combo1_2 = New System.Windows.Forms.ComboBox()
        Me.Label1_13 = New System.Windows.Forms.Label()
        Me.Text1_13 = New System.Windows.Forms.TextBox()
        Me.Combo1_1 = New System.Windows.Forms.ComboBox()
        Me.Label1_8 = New System.Windows.Forms.Label()
        Me.Text1_8 = New System.Windows.Forms.TextBox()
        Me.Combo1_0 = New System.Windows.Forms.ComboBox()
        Me.Label1_7 = New System.Windows.Forms.Label()
        Me.Text1_7 = New System.Windows.Forms.TextBox()
        Me.Label0_0 = New System.Windows.Forms.Label()
        Me.Text0_0 = New System.Windows.Forms.TextBox()
        Me.GroupBoxErgebnis = New System.Windows.Forms.GroupBox()
        Me.Label153 = New System.Windows.Forms.Label()
        Me.ButtonErgGross = New System.Windows.Forms.Button()
        Me.LabelAusgabesprache1 = New System.Windows.Forms.Label()
        Me.PBErgebnisNO = New System.Windows.Forms.PictureBox()
        Me.LabelErgebnisOK = New System.Windows.Forms.Label()
        Me.LabelErgebnisWARN = New System.Windows.Forms.Label()
        Me.PBergebnisWARN = New System.Windows.Forms.PictureBox()
        Me.PBErgebnisOK = New System.Windows.Forms.PictureBox()
        Me.LabelErgebnisINFO = New System.Windows.Forms.Label()
        Me.PBErgebnisINFO = New System.Windows.Forms.PictureBox()
        Me.LabelErgebnisNO = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.LabelVeraltet = New System.Windows.Forms.Label()
        Me.LabelRevision = New System.Windows.Forms.Label()
        Me.LabelNichtFreiInfo = New ActiveDev.ADLabelEx()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.RTB2 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Panel_BerechnungsMethode = New System.Windows.Forms.Panel()
        Me.GB_BerechnungsMethode = New System.Windows.Forms.GroupBox()
        Me.RB1 = New System.Windows.Forms.RadioButton()
        Me.RB0 = New System.Windows.Forms.RadioButton()
        Me.Paneldaten = New System.Windows.Forms.Panel()
        Me.CB_F = New System.Windows.Forms.CheckBox()
        Me.CB_E = New System.Windows.Forms.CheckBox()
        Me.CB_D = New System.Windows.Forms.CheckBox()
        Me.CB_C = New System.Windows.Forms.CheckBox()
        Me.CB_B = New System.Windows.Forms.CheckBox()
        Me.CB_A = New System.Windows.Forms.CheckBox()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.TextH_qm = New System.Windows.Forms.TextBox()
        Me.TextH_bez = New System.Windows.Forms.TextBox()
        Me.TextH_pb = New System.Windows.Forms.TextBox()
        Me.TextH_tb = New System.Windows.Forms.TextBox()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.TextG_qm = New System.Windows.Forms.TextBox()
        Me.TextG_bez = New System.Windows.Forms.TextBox()
        Me.TextG_pb = New System.Windows.Forms.TextBox()
        Me.TextG_tb = New System.Windows.Forms.TextBox()
        Me.TextF_qm = New System.Windows.Forms.TextBox()
        Me.TextF_bez = New System.Windows.Forms.TextBox()
        Me.TextF_pb = New System.Windows.Forms.TextBox()
        Me.TextF_tb = New System.Windows.Forms.TextBox()
        Me.TextE_qm = New System.Windows.Forms.TextBox()
        Me.TextE_bez = New System.Windows.Forms.TextBox()
        Me.TextE_pb = New System.Windows.Forms.TextBox()
        Me.TextE_tb = New System.Windows.Forms.TextBox()
        Me.TextD_qm = New System.Windows.Forms.TextBox()
        Me.TextD_bez = New System.Windows.Forms.TextBox()
        Me.TextD_pb = New System.Windows.Forms.TextBox()
        Me.TextD_tb = New System.Windows.Forms.TextBox()
        Me.TextC_qm = New System.Windows.Forms.TextBox()
        Me.TextC_bez = New System.Windows.Forms.TextBox()
        Me.TextC_pb = New System.Windows.Forms.TextBox()
        Me.TextC_tb = New System.Windows.Forms.TextBox()
        Me.TextB_qm = New System.Windows.Forms.TextBox()
        Me.TextB_bez = New System.Windows.Forms.TextBox()
        Me.TextB_pb = New System.Windows.Forms.TextBox()
        Me.TextB_tb = New System.Windows.Forms.TextBox()
        Me.TextA_qm = New System.Windows.Forms.TextBox()
        Me.TextA_bez = New System.Windows.Forms.TextBox()
        Me.TextA_pb = New System.Windows.Forms.TextBox()
        Me.TextA_tb = New System.Windows.Forms.TextBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.LabelUnit2_3 = New System.Windows.Forms.Label()
        Me.ButtonUnit2_1 = New System.Windows.Forms.Button()
        Me.LabelUnit2_1 = New System.Windows.Forms.Label()
        Me.ButtonUnit2_2 = New System.Windows.Forms.Button()
        Me.LabelUnit2_2 = New System.Windows.Forms.Label()
        Me.ButtonUnit2_3 = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label2_0 = New System.Windows.Forms.Label()
        Me.Label2_3 = New System.Windows.Forms.Label()
        Me.Label2_1 = New System.Windows.Forms.Label()
        Me.Label2_2 = New System.Windows.Forms.Label()
        Me.LabelTypBezeichnung3 = New System.Windows.Forms.Label()
        Me.LabelTypBezeichnung2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PBSkizze = New System.Windows.Forms.PictureBox()
        Me.LB1 = New System.Windows.Forms.ListBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label2_15 = New System.Windows.Forms.Label()
        Me.Text2_15 = New System.Windows.Forms.TextBox()
        Me.LabelUnit2_15 = New System.Windows.Forms.Label()
        Me.ButtonUnit2_15 = New System.Windows.Forms.Button()
        Me.Label2_14 = New System.Windows.Forms.Label()
        Me.Text2_14 = New System.Windows.Forms.TextBox()
        Me.LabelUnit2_14 = New System.Windows.Forms.Label()
        Me.ButtonUnit2_14 = New System.Windows.Forms.Button()
        Me.LabelInfo4 = New System.Windows.Forms.Label()
        Me.Label2_11 = New System.Windows.Forms.Label()
        Me.Text2_11 = New System.Windows.Forms.TextBox()
        Me.LabelUnit2_11 = New System.Windows.Forms.Label()
        Me.ButtonUnit2_11 = New System.Windows.Forms.Button()
        Me.Label2_10 = New System.Windows.Forms.Label()
        Me.Text2_10 = New System.Windows.Forms.TextBox()
        Me.LabelUnit2_10 = New System.Windows.Forms.Label()
        Me.ButtonUnit2_10 = New System.Windows.Forms.Button()
        Me.LabelInfo2 = New System.Windows.Forms.Label()
        Me.Label2_12 = New System.Windows.Forms.Label()
        Me.Text2_12 = New System.Windows.Forms.TextBox()
        Me.LabelUnit2_12 = New System.Windows.Forms.Label()
        Me.ButtonUnit2_12 = New System.Windows.Forms.Button()
        Me.LabelInfo3 = New System.Windows.Forms.Label()
        Me.Label2_13 = New System.Windows.Forms.Label()
        Me.Text2_13 = New System.Windows.Forms.TextBox()
        Me.LabelUnit2_13 = New System.Windows.Forms.Label()
        Me.ButtonUnit2_13 = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label2_5 = New System.Windows.Forms.Label()
        Me.Text2_5 = New System.Windows.Forms.TextBox()
        Me.LabelUnit2_5 = New System.Windows.Forms.Label()
        Me.ButtonUnit2_5 = New System.Windows.Forms.Button()
        Me.Label2_4 = New System.Windows.Forms.Label()
        Me.Text2_4 = New System.Windows.Forms.TextBox()
        Me.LabelUnit2_4 = New System.Windows.Forms.Label()
        Me.ButtonUnit2_4 = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label2_9 = New System.Windows.Forms.Label()
        Me.Text2_9 = New System.Windows.Forms.TextBox()
        Me.LabelUnit2_9 = New System.Windows.Forms.Label()
        Me.ButtonUnit2_9 = New System.Windows.Forms.Button()
        Me.Label2_8 = New System.Windows.Forms.Label()
        Me.Text2_8 = New System.Windows.Forms.TextBox()
        Me.LabelUnit2_8 = New System.Windows.Forms.Label()
        Me.ButtonUnit2_8 = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label2_7 = New System.Windows.Forms.Label()
        Me.Text2_7 = New System.Windows.Forms.TextBox()
        Me.LabelUnit2_7 = New System.Windows.Forms.Label()
        Me.ButtonUnit2_7 = New System.Windows.Forms.Button()
        Me.Label2_6 = New System.Windows.Forms.Label()
        Me.Text2_6 = New System.Windows.Forms.TextBox()
        Me.LabelUnit2_6 = New System.Windows.Forms.Label()
        Me.ButtonUnit2_6 = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabAbmessung803neu = New System.Windows.Forms.TabPage()
        Me.GBAbmessung803neu = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Text3_4 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Text3_2 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Text3_21 = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Text3_20 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Text3_19 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Text3_18 = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Text3_17 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Text3_16 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Text3_15 = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Text3_14 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Text3_13 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Text3_12 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Text3_11 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Text3_10 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Text3_9 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Text3_8 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Text3_7 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Text3_6 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Text3_5 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Text3_3 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Text3_1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text3_0 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CBAbmessung803neu = New System.Windows.Forms.CheckBox()
        Me.TabAbmessung803alt = New System.Windows.Forms.TabPage()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.TabAbmessung802 = New System.Windows.Forms.TabPage()
        Me.GBAbmessung802 = New System.Windows.Forms.GroupBox()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Text5_21 = New System.Windows.Forms.TextBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Text5_20 = New System.Windows.Forms.TextBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Text5_19 = New System.Windows.Forms.TextBox()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Text5_18 = New System.Windows.Forms.TextBox()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Text5_17 = New System.Windows.Forms.TextBox()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Text5_16 = New System.Windows.Forms.TextBox()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.Text5_15 = New System.Windows.Forms.TextBox()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.Text5_14 = New System.Windows.Forms.TextBox()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.Text5_13 = New System.Windows.Forms.TextBox()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.Text5_12 = New System.Windows.Forms.TextBox()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.Text5_11 = New System.Windows.Forms.TextBox()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.Text5_10 = New System.Windows.Forms.TextBox()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.Text5_9 = New System.Windows.Forms.TextBox()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.Text5_8 = New System.Windows.Forms.TextBox()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.Text5_7 = New System.Windows.Forms.TextBox()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.Text5_6 = New System.Windows.Forms.TextBox()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.Text5_5 = New System.Windows.Forms.TextBox()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.Text5_4 = New System.Windows.Forms.TextBox()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.Text5_3 = New System.Windows.Forms.TextBox()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.Text5_2 = New System.Windows.Forms.TextBox()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.Text5_1 = New System.Windows.Forms.TextBox()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.Text5_0 = New System.Windows.Forms.TextBox()
        Me.Label149 = New System.Windows.Forms.Label()
        Me.CBAbmessung802 = New System.Windows.Forms.CheckBox()
        Me.TabAbmessung801 = New System.Windows.Forms.TabPage()
        Me.GBAbmessung801 = New System.Windows.Forms.GroupBox()
        Me.Text4_20 = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Text4_21 = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Text4_19 = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Text4_18 = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Text4_17 = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Text4_16 = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Text4_15 = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Text4_14 = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Text4_13 = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Text4_12 = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Text4_11 = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Text4_10 = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Text4_9 = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Text4_8 = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Text4_7 = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Text4_6 = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Text4_5 = New System.Windows.Forms.TextBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Text4_4 = New System.Windows.Forms.TextBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Text4_3 = New System.Windows.Forms.TextBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Text4_2 = New System.Windows.Forms.TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Text4_1 = New System.Windows.Forms.TextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Text4_0 = New System.Windows.Forms.TextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.CBAbmessung801 = New System.Windows.Forms.CheckBox()
        Me.PBSkizze1 = New System.Windows.Forms.PictureBox()
        Me.GroupBoxAbmessung = New System.Windows.Forms.GroupBox()
        Me.LabelTypBezeichnung5 = New System.Windows.Forms.Label()
        Me.LabelTypBezeichnung4 = New System.Windows.Forms.Label()
        Me.RTBInfo = New System.Windows.Forms.RichTextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.GroupBoxZusatzlast = New System.Windows.Forms.GroupBox()
        Me.PBSkizze2 = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.RTBInfo1 = New System.Windows.Forms.RichTextBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Text6_18 = New System.Windows.Forms.TextBox()
        Me.Text6_20 = New System.Windows.Forms.TextBox()
        Me.Text6_19 = New System.Windows.Forms.TextBox()
        Me.Text6_15 = New System.Windows.Forms.TextBox()
        Me.Text6_17 = New System.Windows.Forms.TextBox()
        Me.Text6_16 = New System.Windows.Forms.TextBox()
        Me.Text6_12 = New System.Windows.Forms.TextBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Text6_14 = New System.Windows.Forms.TextBox()
        Me.Text6_13 = New System.Windows.Forms.TextBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Text6_8 = New System.Windows.Forms.TextBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Text6_11 = New System.Windows.Forms.TextBox()
        Me.Text6_10 = New System.Windows.Forms.TextBox()
        Me.Text6_9 = New System.Windows.Forms.TextBox()
        Me.Text6_4 = New System.Windows.Forms.TextBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Text6_7 = New System.Windows.Forms.TextBox()
        Me.Text6_6 = New System.Windows.Forms.TextBox()
        Me.Text6_5 = New System.Windows.Forms.TextBox()
        Me.Text6_0 = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Text6_3 = New System.Windows.Forms.TextBox()
        Me.Text6_2 = New System.Windows.Forms.TextBox()
        Me.Text6_1 = New System.Windows.Forms.TextBox()
        Me.LabelTypBezeichnung7 = New System.Windows.Forms.Label()
        Me.LabelTypBezeichnung6 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label159 = New System.Windows.Forms.Label()
        Me.Label158 = New System.Windows.Forms.Label()
        Me.Label157 = New System.Windows.Forms.Label()
        Me.Label156 = New System.Windows.Forms.Label()
        Me.Label155 = New System.Windows.Forms.Label()
        Me.Label154 = New System.Windows.Forms.Label()
        Me.Label152 = New System.Windows.Forms.Label()
        Me.Label151 = New System.Windows.Forms.Label()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.LabelY = New System.Windows.Forms.Label()
        Me.PanelDiagramm_OpenAngle = New System.Windows.Forms.Panel()
        Me.PanelDiagramm_OpenAngle1 = New System.Windows.Forms.Panel()
        Me.LabelBezF1 = New System.Windows.Forms.Label()
        Me.LabelBezF = New System.Windows.Forms.Label()
        Me.LabelBezE1 = New System.Windows.Forms.Label()
        Me.LabelBezE = New System.Windows.Forms.Label()
        Me.LabelBezD1 = New System.Windows.Forms.Label()
        Me.LabelBezD = New System.Windows.Forms.Label()
        Me.LabelBezC1 = New System.Windows.Forms.Label()
        Me.LabelBezC = New System.Windows.Forms.Label()
        Me.LabelBezB1 = New System.Windows.Forms.Label()
        Me.LabelBezB = New System.Windows.Forms.Label()
        Me.LabelBezA1 = New System.Windows.Forms.Label()
        Me.LabelBezA = New System.Windows.Forms.Label()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.LabelX = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.PanelDiagramm_Zeta = New System.Windows.Forms.Panel()
        Me.PanelDiagramm_Zeta1 = New System.Windows.Forms.Panel()
        Me.LabelBezF3 = New System.Windows.Forms.Label()
        Me.LabelBezF2 = New System.Windows.Forms.Label()
        Me.LabelBezE3 = New System.Windows.Forms.Label()
        Me.LabelBezE2 = New System.Windows.Forms.Label()
        Me.LabelBezD3 = New System.Windows.Forms.Label()
        Me.LabelBezD2 = New System.Windows.Forms.Label()
        Me.LabelBezC3 = New System.Windows.Forms.Label()
        Me.LabelBezC2 = New System.Windows.Forms.Label()
        Me.LabelBezB3 = New System.Windows.Forms.Label()
        Me.LabelBezB2 = New System.Windows.Forms.Label()
        Me.LabelBezA3 = New System.Windows.Forms.Label()
        Me.LabelBezA2 = New System.Windows.Forms.Label()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label160 = New System.Windows.Forms.Label()
        Me.Label161 = New System.Windows.Forms.Label()
        Me.Label162 = New System.Windows.Forms.Label()
        Me.Label163 = New System.Windows.Forms.Label()
        Me.Label164 = New System.Windows.Forms.Label()
        Me.Label165 = New System.Windows.Forms.Label()
        Me.Label166 = New System.Windows.Forms.Label()
        Me.Label167 = New System.Windows.Forms.Label()
        Me.Label168 = New System.Windows.Forms.Label()
        Me.LabelY1 = New System.Windows.Forms.Label()
        Me.LabelX1 = New System.Windows.Forms.Label()
        Me.PanelGlobal = New System.Windows.Forms.Panel()
        Me.PanelWord1 = New System.Windows.Forms.Panel()
        Me.LabelWord = New System.Windows.Forms.Label()
        Me.PBWord = New System.Windows.Forms.PictureBox()
        Me.GBWord = New System.Windows.Forms.GroupBox()
        Me.GBWordBlatt5 = New System.Windows.Forms.GroupBox()
        Me.PBWord5 = New System.Windows.Forms.ProgressBar()
        Me.GBWordBlatt4 = New System.Windows.Forms.GroupBox()
        Me.PBWord4 = New System.Windows.Forms.ProgressBar()
        Me.GBWordBlatt3 = New System.Windows.Forms.GroupBox()
        Me.PBWord3 = New System.Windows.Forms.ProgressBar()
        Me.GBWordBlatt2 = New System.Windows.Forms.GroupBox()
        Me.PBWord2 = New System.Windows.Forms.ProgressBar()
        Me.GBWordBlatt1 = New System.Windows.Forms.GroupBox()
        Me.PBWord1 = New System.Windows.Forms.ProgressBar()
        Me.LabelModulStarten01 = New System.Windows.Forms.Label()
        Me.PanelWord = New System.Windows.Forms.Panel()
        Me.LabelBerechnenNichtMoeglich = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripEXIT = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripOPTIONEN = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripMODULGRUNDLAGEN = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripINFO = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLOAD = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSAVE = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripWORDNEU1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripWORDNEU = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripWORDDRUCKEN = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripWORDANZEIGEN = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMATERIALANZEIGEN = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSPEZIFIKATIONANZEIGEN = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripBERECHNEN = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusBarPanelDateinamen = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusBarPanelSpeicherstatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusBarPanelBerechnungsstatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusBarPanelModulversion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PB1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB801, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB802, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB803alt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB803neu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.Typ1.SuspendLayout()
        Me.Typ2.SuspendLayout()
        Me.Typ4.SuspendLayout()
        Me.Typ3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBoxErgebnis.SuspendLayout()
        CType(Me.PBErgebnisNO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBergebnisWARN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBErgebnisOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBErgebnisINFO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel_BerechnungsMethode.SuspendLayout()
        Me.GB_BerechnungsMethode.SuspendLayout()
        Me.Paneldaten.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.PBSkizze, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabAbmessung803neu.SuspendLayout()
        Me.GBAbmessung803neu.SuspendLayout()
        Me.TabAbmessung803alt.SuspendLayout()
        Me.TabAbmessung802.SuspendLayout()
        Me.GBAbmessung802.SuspendLayout()
        Me.TabAbmessung801.SuspendLayout()
        Me.GBAbmessung801.SuspendLayout()
        CType(Me.PBSkizze1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxAbmessung.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBoxZusatzlast.SuspendLayout()
        CType(Me.PBSkizze2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.PanelDiagramm_OpenAngle.SuspendLayout()
        Me.PanelDiagramm_OpenAngle1.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.PanelDiagramm_Zeta.SuspendLayout()
        Me.PanelDiagramm_Zeta1.SuspendLayout()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelGlobal.SuspendLayout()
        Me.PanelWord1.SuspendLayout()
        CType(Me.PBWord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBWord.SuspendLayout()
        Me.GBWordBlatt5.SuspendLayout()
        Me.GBWordBlatt4.SuspendLayout()
        Me.GBWordBlatt3.SuspendLayout()
        Me.GBWordBlatt2.SuspendLayout()
        Me.GBWordBlatt1.SuspendLayout()
        Me.PanelWord.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        'ImageList1
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "")
        Me.ImageList1.Images.SetKeyName(9, "")
        Me.ImageList1.Images.SetKeyName(10, "")
        Me.ImageList1.Images.SetKeyName(11, "")
        'Panel1
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.RTB1)
        Me.Panel1.Controls.Add(Me.ButtonModulBezAlle)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.Label0_0)
        Me.Panel1.Controls.Add(Me.Text0_0)
        Me.Panel1.Location = New System.Drawing.Point(4, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(932, 548)
        Me.Panel1.TabIndex = 37
        'RTB1
        Me.RTB1.BackColor = System.Drawing.Color.White
        Me.RTB1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RTB1.Location = New System.Drawing.Point(440, 472)
        Me.RTB1.Name = "RTB1"
        Me.RTB1.Size = New System.Drawing.Size(484, 56)
        Me.RTB1.TabIndex = 43
        Me.RTB1.TabStop = False
        Me.RTB1.Text = ""
        Me.RTB1.WordWrap = False
        'ButtonModulBezAlle
        Me.ButtonModulBezAlle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonModulBezAlle.Location = New System.Drawing.Point(904, 4)
        Me.ButtonModulBezAlle.Name = "ButtonModulBezAlle"
        Me.ButtonModulBezAlle.Size = New System.Drawing.Size(20, 20)
        Me.ButtonModulBezAlle.TabIndex = 127
        Me.ButtonModulBezAlle.TabStop = False
        Me.ButtonModulBezAlle.Text = "..."
        'GroupBox4
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.LabelWR)
        Me.GroupBox4.Controls.Add(Me.LabelAnschluss)
        Me.GroupBox4.Controls.Add(Me.LabelBilder)
        Me.GroupBox4.Controls.Add(Me.PB1)
        Me.GroupBox4.Controls.Add(Me.PB801)
        Me.GroupBox4.Controls.Add(Me.PB802)
        Me.GroupBox4.Controls.Add(Me.PB803alt)
        Me.GroupBox4.Controls.Add(Me.PB803neu)
        Me.GroupBox4.Controls.Add(Me.Panel6)
        Me.GroupBox4.Controls.Add(Me.LabelTypBezeichnung1)
        Me.GroupBox4.Controls.Add(Me.LabelInfo1)
        Me.GroupBox4.Controls.Add(Me.LabelTypBezeichnung)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 32)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(428, 496)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        'LabelWR
        Me.LabelWR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelWR.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelWR.Location = New System.Drawing.Point(34, 294)
        Me.LabelWR.Name = "LabelWR"
        Me.LabelWR.Size = New System.Drawing.Size(27, 19)
        Me.LabelWR.TabIndex = 219
        Me.LabelWR.Text = "x"
        Me.LabelWR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelWR, "MWR=Mit Werkstoffübergangsring , OWR=Ohne Werkstoffübergangsring")
        'LabelAnschluss
        Me.LabelAnschluss.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelAnschluss.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAnschluss.Location = New System.Drawing.Point(6, 294)
        Me.LabelAnschluss.Name = "LabelAnschluss"
        Me.LabelAnschluss.Size = New System.Drawing.Size(27, 19)
        Me.LabelAnschluss.TabIndex = 218
        Me.LabelAnschluss.Text = "x"
        Me.LabelAnschluss.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelAnschluss, "Anschlussausführung S=Schweissende , D=DIN-Flansch , A=ANSI_Flansch")
        'LabelBilder
        Me.LabelBilder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelBilder.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBilder.Location = New System.Drawing.Point(62, 294)
        Me.LabelBilder.Name = "LabelBilder"
        Me.LabelBilder.Size = New System.Drawing.Size(120, 19)
        Me.LabelBilder.TabIndex = 217
        Me.LabelBilder.Text = "x"
        Me.LabelBilder.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelBilder, "Dateiname des Armaturenbildes")
        'PB1
        Me.PB1.BackColor = System.Drawing.Color.Transparent
        Me.PB1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PB1.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.PB1.Image = CType(resources.GetObject("PB1.Image"), System.Drawing.Image)
        Me.PB1.Location = New System.Drawing.Point(6, 316)
        Me.PB1.Name = "PB1"
        Me.PB1.Size = New System.Drawing.Size(176, 172)
        Me.PB1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB1.TabIndex = 216
        Me.PB1.TabStop = False
        'PB801
        Me.PB801.BackColor = System.Drawing.Color.White
        Me.PB801.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PB801.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.PB801.Location = New System.Drawing.Point(328, 324)
        Me.PB801.Name = "PB801"
        Me.PB801.Size = New System.Drawing.Size(68, 68)
        Me.PB801.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PB801.TabIndex = 112
        Me.PB801.TabStop = False
        Me.PB801.Visible = False
        'PB802
        Me.PB802.BackColor = System.Drawing.Color.White
        Me.PB802.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PB802.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.PB802.Location = New System.Drawing.Point(328, 396)
        Me.PB802.Name = "PB802"
        Me.PB802.Size = New System.Drawing.Size(68, 64)
        Me.PB802.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB802.TabIndex = 113
        Me.PB802.TabStop = False
        Me.PB802.Visible = False
        'PB803alt
        Me.PB803alt.BackColor = System.Drawing.Color.White
        Me.PB803alt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PB803alt.Location = New System.Drawing.Point(328, 252)
        Me.PB803alt.Name = "PB803alt"
        Me.PB803alt.Size = New System.Drawing.Size(68, 68)
        Me.PB803alt.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PB803alt.TabIndex = 111
        Me.PB803alt.TabStop = False
        Me.PB803alt.Visible = False
        'PB803neu
        Me.PB803neu.BackColor = System.Drawing.Color.White
        Me.PB803neu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PB803neu.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.PB803neu.Location = New System.Drawing.Point(188, 231)
        Me.PB803neu.Name = "PB803neu"
        Me.PB803neu.Size = New System.Drawing.Size(228, 257)
        Me.PB803neu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PB803neu.TabIndex = 106
        Me.PB803neu.TabStop = False
        'Panel6
        Me.Panel6.Controls.Add(Me.TabControl2)
        Me.Panel6.Location = New System.Drawing.Point(8, 16)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(412, 184)
        Me.Panel6.TabIndex = 116
        'TabControl2
        Me.TabControl2.Controls.Add(Me.Typ1)
        Me.TabControl2.Controls.Add(Me.Typ2)
        Me.TabControl2.Controls.Add(Me.Typ4)
        Me.TabControl2.Controls.Add(Me.Typ3)
        Me.TabControl2.ItemSize = New System.Drawing.Size(102, 21)
        Me.TabControl2.Location = New System.Drawing.Point(0, 0)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(408, 180)
        Me.TabControl2.TabIndex = 0
        Me.TabControl2.TabStop = False
        'Typ1
        Me.Typ1.Controls.Add(Me.LabelAntrieb803neu)
        Me.Typ1.Controls.Add(Me.ComboAntrieb803neu)
        Me.Typ1.Controls.Add(Me.LV803neu)
        Me.Typ1.Location = New System.Drawing.Point(4, 25)
        Me.Typ1.Name = "Typ1"
        Me.Typ1.Size = New System.Drawing.Size(400, 151)
        Me.Typ1.TabIndex = 0
        Me.Typ1.Text = "~Typ 803"
        'LabelAntrieb803neu
        Me.LabelAntrieb803neu.BackColor = System.Drawing.Color.Transparent
        Me.LabelAntrieb803neu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAntrieb803neu.Location = New System.Drawing.Point(4, 128)
        Me.LabelAntrieb803neu.Name = "LabelAntrieb803neu"
        Me.LabelAntrieb803neu.Size = New System.Drawing.Size(112, 21)
        Me.LabelAntrieb803neu.TabIndex = 142
        Me.LabelAntrieb803neu.Text = "~Antriebsfabrikat"
        Me.LabelAntrieb803neu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ComboAntrieb803neu
        Me.ComboAntrieb803neu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAntrieb803neu.Location = New System.Drawing.Point(116, 128)
        Me.ComboAntrieb803neu.Name = "ComboAntrieb803neu"
        Me.ComboAntrieb803neu.Size = New System.Drawing.Size(280, 21)
        Me.ComboAntrieb803neu.TabIndex = 1
        'LV803neu
        Me.LV803neu.BackColor = System.Drawing.Color.Gainsboro
        Me.LV803neu.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CH1, Me.CH2, Me.CH3, Me.CH4, Me.CH5, Me.CH6, Me.CH7, Me.CH8, Me.CH9, Me.CH10, Me.CH11, Me.CH12, Me.CH13, Me.CH14, Me.CH15, Me.CH16, Me.CH17, Me.CH18, Me.CH19})
        Me.LV803neu.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV803neu.FullRowSelect = True
        Me.LV803neu.GridLines = True
        Me.LV803neu.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV803neu.HideSelection = False
        Me.LV803neu.Location = New System.Drawing.Point(4, 4)
        Me.LV803neu.MultiSelect = False
        Me.LV803neu.Name = "LV803neu"
        Me.HelpProvider1.SetShowHelp(Me.LV803neu, True)
        Me.LV803neu.Size = New System.Drawing.Size(392, 120)
        Me.LV803neu.TabIndex = 0
        Me.LV803neu.UseCompatibleStateImageBehavior = False
        Me.LV803neu.View = System.Windows.Forms.View.Details
        'CH1
        Me.CH1.Text = "~Typ"
        'CH2
        Me.CH2.Text = "~Antrieb"
        Me.CH2.Width = 110
        'CH3
        Me.CH3.Text = "~Anschluss"
        Me.CH3.Width = 100
        'CH4
        Me.CH4.Text = "~Wegmessumformer"
        Me.CH4.Width = 100
        'CH5
        Me.CH5.Text = ""
        Me.CH5.Width = 0
        'CH6
        Me.CH6.Text = ""
        Me.CH6.Width = 0
        'CH7
        Me.CH7.Text = ""
        Me.CH7.Width = 0
        'CH8
        Me.CH8.Text = ""
        Me.CH8.Width = 0
        'CH9
        Me.CH9.Text = ""
        Me.CH9.Width = 0
        'CH10
        Me.CH10.Text = ""
        Me.CH10.Width = 0
        'CH11
        Me.CH11.Text = ""
        Me.CH11.Width = 0
        'CH12
        Me.CH12.Text = ""
        Me.CH12.Width = 0
        'CH13
        Me.CH13.Width = 0
        'CH14
        Me.CH14.Width = 0
        'CH15
        Me.CH15.Width = 0
        'CH16
        Me.CH16.Width = 0
        'CH17
        Me.CH17.Width = 0
        'CH18
        Me.CH18.Width = 0
        'CH19
        Me.CH19.Width = 0
        'Typ2
        Me.Typ2.Controls.Add(Me.LV803alt)
        Me.Typ2.Location = New System.Drawing.Point(4, 25)
        Me.Typ2.Name = "Typ2"
        Me.Typ2.Size = New System.Drawing.Size(400, 151)
        Me.Typ2.TabIndex = 1
        Me.Typ2.Text = "~Typ 803 (Alte Serie)"
        'LV803alt
        Me.LV803alt.BackColor = System.Drawing.Color.Gainsboro
        Me.LV803alt.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CH151, Me.CH152, Me.CH153, Me.CH154, Me.CH155, Me.CH156, Me.CH157, Me.CH158, Me.CH159, Me.CH160, Me.CH161, Me.CH162, Me.CH163, Me.CH164, Me.CH165, Me.CH166, Me.CH167, Me.CH168, Me.CH169})
        Me.LV803alt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV803alt.FullRowSelect = True
        Me.LV803alt.GridLines = True
        Me.LV803alt.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV803alt.HideSelection = False
        Me.LV803alt.Location = New System.Drawing.Point(4, 4)
        Me.LV803alt.MultiSelect = False
        Me.LV803alt.Name = "LV803alt"
        Me.HelpProvider1.SetShowHelp(Me.LV803alt, True)
        Me.LV803alt.Size = New System.Drawing.Size(392, 148)
        Me.LV803alt.TabIndex = 0
        Me.LV803alt.UseCompatibleStateImageBehavior = False
        Me.LV803alt.View = System.Windows.Forms.View.Details
        'CH151
        Me.CH151.Text = "~Typ"
        'CH152
        Me.CH152.Text = "~Antrieb"
        Me.CH152.Width = 110
        'CH153
        Me.CH153.Text = "~Anschluss"
        Me.CH153.Width = 100
        'CH154
        Me.CH154.Text = "~Wegmessumformer"
        Me.CH154.Width = 100
        'CH155
        Me.CH155.Text = ""
        Me.CH155.Width = 0
        'CH156
        Me.CH156.Text = ""
        Me.CH156.Width = 0
        'CH157
        Me.CH157.Text = ""
        Me.CH157.Width = 0
        'CH158
        Me.CH158.Text = ""
        Me.CH158.Width = 0
        'CH159
        Me.CH159.Text = ""
        Me.CH159.Width = 0
        'CH160
        Me.CH160.Text = ""
        Me.CH160.Width = 0
        'CH161
        Me.CH161.Text = ""
        Me.CH161.Width = 0
        'CH162
        Me.CH162.Text = ""
        Me.CH162.Width = 0
        'CH163
        Me.CH163.Width = 0
        'CH164
        Me.CH164.Width = 0
        'CH165
        Me.CH165.Width = 0
        'CH166
        Me.CH166.Width = 0
        'CH167
        Me.CH167.Width = 0
        'CH168
        Me.CH168.Width = 0
        'CH169
        Me.CH169.Width = 0
        'Typ4
        Me.Typ4.Controls.Add(Me.LabelAntrieb802)
        Me.Typ4.Controls.Add(Me.ComboAntrieb802)
        Me.Typ4.Controls.Add(Me.LV802)
        Me.Typ4.Location = New System.Drawing.Point(4, 25)
        Me.Typ4.Name = "Typ4"
        Me.Typ4.Size = New System.Drawing.Size(400, 151)
        Me.Typ4.TabIndex = 3
        Me.Typ4.Text = "~Typ 802"
        'LabelAntrieb802
        Me.LabelAntrieb802.BackColor = System.Drawing.Color.Transparent
        Me.LabelAntrieb802.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAntrieb802.Location = New System.Drawing.Point(4, 127)
        Me.LabelAntrieb802.Name = "LabelAntrieb802"
        Me.LabelAntrieb802.Size = New System.Drawing.Size(112, 21)
        Me.LabelAntrieb802.TabIndex = 144
        Me.LabelAntrieb802.Text = "~Antriebsfabrikat"
        Me.LabelAntrieb802.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ComboAntrieb802
        Me.ComboAntrieb802.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAntrieb802.Location = New System.Drawing.Point(116, 127)
        Me.ComboAntrieb802.Name = "ComboAntrieb802"
        Me.ComboAntrieb802.Size = New System.Drawing.Size(280, 21)
        Me.ComboAntrieb802.TabIndex = 143
        'LV802
        Me.LV802.BackColor = System.Drawing.Color.Gainsboro
        Me.LV802.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CH51, Me.CH52, Me.CH53, Me.CH54, Me.CH55, Me.CH56, Me.CH57, Me.CH58, Me.CH59, Me.CH60, Me.CH61, Me.CH62, Me.CH63, Me.CH64, Me.CH65, Me.CH66, Me.CH67, Me.CH68, Me.CH69})
        Me.LV802.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV802.FullRowSelect = True
        Me.LV802.GridLines = True
        Me.LV802.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV802.HideSelection = False
        Me.LV802.Location = New System.Drawing.Point(4, 4)
        Me.LV802.MultiSelect = False
        Me.LV802.Name = "LV802"
        Me.HelpProvider1.SetShowHelp(Me.LV802, True)
        Me.LV802.Size = New System.Drawing.Size(392, 120)
        Me.LV802.TabIndex = 0
        Me.LV802.UseCompatibleStateImageBehavior = False
        Me.LV802.View = System.Windows.Forms.View.Details
        'CH51
        Me.CH51.Text = "~Typ"
        'CH52
        Me.CH52.Text = "~Antrieb"
        Me.CH52.Width = 110
        'CH53
        Me.CH53.Text = "~Anschluss"
        Me.CH53.Width = 100
        'CH54
        Me.CH54.Text = "~Wegmessumformer"
        Me.CH54.Width = 100
        'CH55
        Me.CH55.Text = ""
        Me.CH55.Width = 0
        'CH56
        Me.CH56.Text = ""
        Me.CH56.Width = 0
        'CH57
        Me.CH57.Text = ""
        Me.CH57.Width = 0
        'CH58
        Me.CH58.Text = ""
        Me.CH58.Width = 0
        'CH59
        Me.CH59.Text = ""
        Me.CH59.Width = 0
        'CH60
        Me.CH60.Text = ""
        Me.CH60.Width = 0
        'CH61
        Me.CH61.Text = ""
        Me.CH61.Width = 0
        'CH62
        Me.CH62.Text = ""
        Me.CH62.Width = 0
        'CH63
        Me.CH63.Width = 0
        'CH64
        Me.CH64.Width = 0
        'CH65
        Me.CH65.Width = 0
        'CH66
        Me.CH66.Width = 0
        'CH67
        Me.CH67.Width = 0
        'CH68
        Me.CH68.Width = 0
        'CH69
        Me.CH69.Width = 0
        'Typ3
        Me.Typ3.Controls.Add(Me.LabelAntrieb801)
        Me.Typ3.Controls.Add(Me.ComboAntrieb801)
        Me.Typ3.Controls.Add(Me.LV801)
        Me.Typ3.Location = New System.Drawing.Point(4, 25)
        Me.Typ3.Name = "Typ3"
        Me.Typ3.Size = New System.Drawing.Size(400, 151)
        Me.Typ3.TabIndex = 2
        Me.Typ3.Text = "~Typ 801"
        'LabelAntrieb801
        Me.LabelAntrieb801.BackColor = System.Drawing.Color.Transparent
        Me.LabelAntrieb801.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAntrieb801.Location = New System.Drawing.Point(4, 128)
        Me.LabelAntrieb801.Name = "LabelAntrieb801"
        Me.LabelAntrieb801.Size = New System.Drawing.Size(112, 21)
        Me.LabelAntrieb801.TabIndex = 144
        Me.LabelAntrieb801.Text = "~Antriebsfabrikat"
        Me.LabelAntrieb801.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ComboAntrieb801
        Me.ComboAntrieb801.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAntrieb801.Location = New System.Drawing.Point(116, 128)
        Me.ComboAntrieb801.Name = "ComboAntrieb801"
        Me.ComboAntrieb801.Size = New System.Drawing.Size(280, 21)
        Me.ComboAntrieb801.TabIndex = 1
        'LV801
        Me.LV801.BackColor = System.Drawing.Color.Gainsboro
        Me.LV801.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CH101, Me.CH102, Me.CH103, Me.CH104, Me.CH105, Me.CH106, Me.CH107, Me.CH108, Me.CH109, Me.CH110, Me.CH111, Me.CH112, Me.CH113, Me.CH114, Me.CH115, Me.CH116, Me.CH117, Me.CH118, Me.CH119})
        Me.LV801.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV801.FullRowSelect = True
        Me.LV801.GridLines = True
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
