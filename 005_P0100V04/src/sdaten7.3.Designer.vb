Partial Class sdaten7
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(sdaten7))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LabelAnzahl2 = New System.Windows.Forms.Label()
        Me.LBMassenstrom = New System.Windows.Forms.ListBox()
        Me.LabelAnzahl1 = New System.Windows.Forms.Label()
        Me.LBMatcode = New System.Windows.Forms.ListBox()
        Me.LabelVentilDNAzoll = New System.Windows.Forms.Label()
        Me.LabelVentilDNEzoll = New System.Windows.Forms.Label()
        Me.LabelVentilSerie = New System.Windows.Forms.Label()
        Me.LabelVentilStellring = New System.Windows.Forms.Label()
        Me.LabelVentilClass_A = New System.Windows.Forms.Label()
        Me.LabelVentilClass_E = New System.Windows.Forms.Label()
        Me.LabelVentilDS = New System.Windows.Forms.Label()
        Me.LabelVentilHaube = New System.Windows.Forms.Label()
        Me.LabelVentilStatus = New System.Windows.Forms.Label()
        Me.LabelVentilDNA = New System.Windows.Forms.Label()
        Me.LabelVentilSerieIntern = New System.Windows.Forms.Label()
        Me.LabelVentilPos = New System.Windows.Forms.Label()
        Me.LabelVentilBez = New System.Windows.Forms.Label()
        Me.LabelVentilMatcodeEinsetzbar = New System.Windows.Forms.Label()
        Me.LabelVentilStatus1 = New System.Windows.Forms.Label()
        Me.LabelVentilifeld = New System.Windows.Forms.Label()
        Me.LabelVentiliwahl = New System.Windows.Forms.Label()
        Me.LabelVentilMatCode = New System.Windows.Forms.Label()
        Me.LabelVentilSKB = New System.Windows.Forms.Label()
        Me.LabelVentilMenge = New System.Windows.Forms.Label()
        Me.LabelVentilDNE = New System.Windows.Forms.Label()
        Me.LabelVentilOptimal = New System.Windows.Forms.Label()
        Me.LabelVentilAusfuehrung = New System.Windows.Forms.Label()
        Me.LabelVentilDSa = New System.Windows.Forms.Label()
        Me.LabelVentilSchweissende = New System.Windows.Forms.Label()
        Me.LabelRegelwerk = New System.Windows.Forms.Label()
        Me.LabelSortiment = New System.Windows.Forms.Label()
        Me.LabelAlpha_fluess_ist = New System.Windows.Forms.Label()
        Me.LabelAlpha_gas_ist = New System.Windows.Forms.Label()
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.LV_SAPI_B = New System.Windows.Forms.ListView()
        Me.SAPI1_B = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SAPI2_B = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SAPI3_B = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SAPI4_B = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SAPI5_B = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SAPI6_B = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SAPI7_B = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.LV_SDIN_B = New System.Windows.Forms.ListView()
        Me.SDIN1_B = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SDIN2_B = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SDIN3_B = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SDIN4_B = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SDIN5_B = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SDIN6_B = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SDIN7_B = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PB4 = New System.Windows.Forms.PictureBox()
        Me.PB3 = New System.Windows.Forms.PictureBox()
        Me.PB2 = New System.Windows.Forms.PictureBox()
        Me.PB1 = New System.Windows.Forms.PictureBox()
        Me.CB4 = New System.Windows.Forms.CheckBox()
        Me.CB3 = New System.Windows.Forms.CheckBox()
        Me.CB2 = New System.Windows.Forms.CheckBox()
        Me.CB1 = New System.Windows.Forms.CheckBox()
        Me.RTB1 = New System.Windows.Forms.RichTextBox()
        Me.GroupBoxErgebnis = New System.Windows.Forms.GroupBox()
        Me.LabelErgebnisOK1 = New System.Windows.Forms.Label()
        Me.PBergebnisOK1 = New System.Windows.Forms.PictureBox()
        Me.PBErgebnisNO = New System.Windows.Forms.PictureBox()
        Me.LabelErgebnisOK = New System.Windows.Forms.Label()
        Me.LabelErgebnisWARN = New System.Windows.Forms.Label()
        Me.PBergebnisWARN = New System.Windows.Forms.PictureBox()
        Me.PBErgebnisOK = New System.Windows.Forms.PictureBox()
        Me.LabelErgebnisINFO = New System.Windows.Forms.Label()
        Me.PBErgebnisINFO = New System.Windows.Forms.PictureBox()
        Me.LabelErgebnisNO = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.SAPI_TP = New System.Windows.Forms.TabPage()
        Me.TCSAPI = New System.Windows.Forms.TabControl()
        Me.SAPI_HAUBE_TP1 = New System.Windows.Forms.TabPage()
        Me.LV_SAPI_O = New System.Windows.Forms.ListView()
        Me.SAPI1_O = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SAPI2_O = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SAPI3_O = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SAPI4_O = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SAPI5_O = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SAPI6_O = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SAPI7_O = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.SAPI_HAUBE_TP2 = New System.Windows.Forms.TabPage()
        Me.LV_SAPI_C = New System.Windows.Forms.ListView()
        Me.SAPI1_C = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SAPI2_C = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SAPI3_C = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SAPI4_C = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SAPI5_C = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SAPI6_C = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SAPI7_C = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.SAPI_HAUBE_TP3 = New System.Windows.Forms.TabPage()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.SDIN_TP = New System.Windows.Forms.TabPage()
        Me.TCSDIN = New System.Windows.Forms.TabControl()
        Me.SDIN_HAUBE_TP1 = New System.Windows.Forms.TabPage()
        Me.LV_SDIN_O = New System.Windows.Forms.ListView()
        Me.SDIN1_O = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SDIN2_O = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SDIN3_O = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SDIN4_O = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SDIN5_O = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SDIN6_O = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SDIN7_O = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.SDIN_HAUBE_TP2 = New System.Windows.Forms.TabPage()
        Me.LV_SDIN_C = New System.Windows.Forms.ListView()
        Me.SDIN1_C = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SDIN2_C = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SDIN3_C = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SDIN4_C = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SDIN5_C = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SDIN6_C = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SDIN7_C = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.SDIN_HAUBE_TP3 = New System.Windows.Forms.TabPage()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.VSE_TP = New System.Windows.Forms.TabPage()
        Me.TCVSE = New System.Windows.Forms.TabControl()
        Me.VSE_HAUBE_TP1 = New System.Windows.Forms.TabPage()
        Me.LV_VSE_0 = New System.Windows.Forms.ListView()
        Me.VSE1_0 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE2_0 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE3_0 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE4_0 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE5_0 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE6_0 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE7_0 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.VSE_HAUBE_TP2 = New System.Windows.Forms.TabPage()
        Me.LV_VSE_1 = New System.Windows.Forms.ListView()
        Me.VSE1_1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE2_1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE3_1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE4_1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE5_1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE6_1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE7_1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.VSE_HAUBE_TP3 = New System.Windows.Forms.TabPage()
        Me.LV_VSE_2 = New System.Windows.Forms.ListView()
        Me.VSE1_2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE2_2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE3_2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE4_2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE5_2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE6_2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE7_2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.VSE_HAUBE_TP4 = New System.Windows.Forms.TabPage()
        Me.LV_VSE_4 = New System.Windows.Forms.ListView()
        Me.VSE1_4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE2_4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE3_4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE4_4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE5_4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE6_4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE7_4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.VSE_HAUBE_TP5 = New System.Windows.Forms.TabPage()
        Me.LV_VSE_5 = New System.Windows.Forms.ListView()
        Me.VSE1_5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE2_5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE3_5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE4_5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE5_5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE6_5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VSE7_5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.SM_TP = New System.Windows.Forms.TabPage()
        Me.TCSM = New System.Windows.Forms.TabControl()
        Me.SM_HAUBE_TP1 = New System.Windows.Forms.TabPage()
        Me.LV_SM_C = New System.Windows.Forms.ListView()
        Me.SM1_C = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SM2_C = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SM3_C = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SM4_C = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SM5_C = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SM6_C = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SM7_C = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.SM_HAUBE_TP2 = New System.Windows.Forms.TabPage()
        Me.LV_SM_B = New System.Windows.Forms.ListView()
        Me.SM1_B = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SM2_B = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SM3_B = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SM4_B = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SM5_B = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SM6_B = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SM7_B = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.SEP_TP = New System.Windows.Forms.TabPage()
        Me.TCSEP = New System.Windows.Forms.TabControl()
        Me.SEP_HAUBE_TP1 = New System.Windows.Forms.TabPage()
        Me.LV_SEP_O = New System.Windows.Forms.ListView()
        Me.SEP1_O = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SEP2_O = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SEP3_O = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SEP4_O = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SEP5_O = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SEP6_O = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SEP7_O = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SEP8_O = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelInfo = New System.Windows.Forms.Panel()
        Me.LVInfo = New System.Windows.Forms.ListView()
        Me.ColumnHeader55 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader56 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader57 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LabelVentilBaureihe = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PB4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxErgebnis.SuspendLayout()
        CType(Me.PBergebnisOK1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBErgebnisNO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBergebnisWARN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBErgebnisOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBErgebnisINFO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.SAPI_TP.SuspendLayout()
        Me.TCSAPI.SuspendLayout()
        Me.SAPI_HAUBE_TP1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SAPI_HAUBE_TP2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SAPI_HAUBE_TP3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SDIN_TP.SuspendLayout()
        Me.TCSDIN.SuspendLayout()
        Me.SDIN_HAUBE_TP1.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SDIN_HAUBE_TP2.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SDIN_HAUBE_TP3.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.VSE_TP.SuspendLayout()
        Me.TCVSE.SuspendLayout()
        Me.VSE_HAUBE_TP1.SuspendLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.VSE_HAUBE_TP2.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.VSE_HAUBE_TP3.SuspendLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.VSE_HAUBE_TP4.SuspendLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.VSE_HAUBE_TP5.SuspendLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SM_TP.SuspendLayout()
        Me.TCSM.SuspendLayout()
        Me.SM_HAUBE_TP1.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SM_HAUBE_TP2.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SEP_TP.SuspendLayout()
        Me.TCSEP.SuspendLayout()
        Me.SEP_HAUBE_TP1.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "zurueck.ico")
        Me.ImageList1.Images.SetKeyName(1, "PfeilHoch.ico")
        Me.ImageList1.Images.SetKeyName(2, "PfeilTief.ico")
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'LabelAnzahl2
        '
        Me.LabelAnzahl2.BackColor = System.Drawing.Color.Yellow
        Me.LabelAnzahl2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAnzahl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAnzahl2.Location = New System.Drawing.Point(676, 108)
        Me.LabelAnzahl2.Name = "LabelAnzahl2"
        Me.LabelAnzahl2.Size = New System.Drawing.Size(120, 20)
        Me.LabelAnzahl2.TabIndex = 151
        Me.LabelAnzahl2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelAnzahl2, "Anzahl der Durchläufe zum bestimmen des Massenstroms")
        '
        'LBMassenstrom
        '
        Me.LBMassenstrom.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBMassenstrom.HorizontalScrollbar = True
        Me.LBMassenstrom.ItemHeight = 14
        Me.LBMassenstrom.Location = New System.Drawing.Point(676, 4)
        Me.LBMassenstrom.Name = "LBMassenstrom"
        Me.LBMassenstrom.Size = New System.Drawing.Size(120, 88)
        Me.LBMassenstrom.TabIndex = 150
        Me.ToolTip1.SetToolTip(Me.LBMassenstrom, "LBMassenstrom nur für SDIN (SKB|qmrech|pansprechwirk|pewirk|pawirk)")
        '
        'LabelAnzahl1
        '
        Me.LabelAnzahl1.BackColor = System.Drawing.Color.Yellow
        Me.LabelAnzahl1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAnzahl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAnzahl1.Location = New System.Drawing.Point(800, 108)
        Me.LabelAnzahl1.Name = "LabelAnzahl1"
        Me.LabelAnzahl1.Size = New System.Drawing.Size(120, 20)
        Me.LabelAnzahl1.TabIndex = 149
        Me.LabelAnzahl1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelAnzahl1, "Anzahl der Durchläufe zum bestimmen der Materialcodes")
        '
        'LBMatcode
        '
        Me.LBMatcode.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBMatcode.HorizontalScrollbar = True
        Me.LBMatcode.ItemHeight = 14
        Me.LBMatcode.Location = New System.Drawing.Point(800, 4)
        Me.LBMatcode.Name = "LBMatcode"
        Me.LBMatcode.Size = New System.Drawing.Size(120, 88)
        Me.LBMatcode.TabIndex = 148
        Me.ToolTip1.SetToolTip(Me.LBMatcode, "LBMatcode nur für SDIN")
        '
        'LabelVentilDNAzoll
        '
        Me.LabelVentilDNAzoll.BackColor = System.Drawing.Color.Yellow
        Me.LabelVentilDNAzoll.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVentilDNAzoll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVentilDNAzoll.Location = New System.Drawing.Point(564, 28)
        Me.LabelVentilDNAzoll.Name = "LabelVentilDNAzoll"
        Me.LabelVentilDNAzoll.Size = New System.Drawing.Size(75, 20)
        Me.LabelVentilDNAzoll.TabIndex = 147
        Me.LabelVentilDNAzoll.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelVentilDNAzoll, "DNA in Zoll")
        '
        'LabelVentilDNEzoll
        '
        Me.LabelVentilDNEzoll.BackColor = System.Drawing.Color.Yellow
        Me.LabelVentilDNEzoll.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVentilDNEzoll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVentilDNEzoll.Location = New System.Drawing.Point(484, 28)
        Me.LabelVentilDNEzoll.Name = "LabelVentilDNEzoll"
        Me.LabelVentilDNEzoll.Size = New System.Drawing.Size(75, 20)
        Me.LabelVentilDNEzoll.TabIndex = 146
        Me.LabelVentilDNEzoll.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelVentilDNEzoll, "DNE in Zoll")
        '
        'LabelVentilSerie
        '
        Me.LabelVentilSerie.BackColor = System.Drawing.Color.Yellow
        Me.LabelVentilSerie.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVentilSerie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVentilSerie.Location = New System.Drawing.Point(484, 4)
        Me.LabelVentilSerie.Name = "LabelVentilSerie"
        Me.LabelVentilSerie.Size = New System.Drawing.Size(75, 20)
        Me.LabelVentilSerie.TabIndex = 137
        Me.LabelVentilSerie.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelVentilSerie, "Ventilserie")
        '
        'LabelVentilStellring
        '
        Me.LabelVentilStellring.BackColor = System.Drawing.Color.Yellow
        Me.LabelVentilStellring.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVentilStellring.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVentilStellring.Location = New System.Drawing.Point(4, 100)
        Me.LabelVentilStellring.Name = "LabelVentilStellring"
        Me.LabelVentilStellring.Size = New System.Drawing.Size(75, 20)
        Me.LabelVentilStellring.TabIndex = 136
        Me.LabelVentilStellring.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelVentilStellring, "Stellring")
        '
        'LabelVentilClass_A
        '
        Me.LabelVentilClass_A.BackColor = System.Drawing.Color.Yellow
        Me.LabelVentilClass_A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVentilClass_A.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVentilClass_A.Location = New System.Drawing.Point(404, 52)
        Me.LabelVentilClass_A.Name = "LabelVentilClass_A"
        Me.LabelVentilClass_A.Size = New System.Drawing.Size(75, 20)
        Me.LabelVentilClass_A.TabIndex = 135
        Me.LabelVentilClass_A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelVentilClass_A, "Class/PN am Austritt")
        '
        'LabelVentilClass_E
        '
        Me.LabelVentilClass_E.BackColor = System.Drawing.Color.Yellow
        Me.LabelVentilClass_E.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVentilClass_E.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVentilClass_E.Location = New System.Drawing.Point(324, 52)
        Me.LabelVentilClass_E.Name = "LabelVentilClass_E"
        Me.LabelVentilClass_E.Size = New System.Drawing.Size(75, 20)
        Me.LabelVentilClass_E.TabIndex = 134
        Me.LabelVentilClass_E.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelVentilClass_E, "Class/PN am Eintritt")
        '
        'LabelVentilDS
        '
        Me.LabelVentilDS.BackColor = System.Drawing.Color.Yellow
        Me.LabelVentilDS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVentilDS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVentilDS.Location = New System.Drawing.Point(84, 28)
        Me.LabelVentilDS.Name = "LabelVentilDS"
        Me.LabelVentilDS.Size = New System.Drawing.Size(75, 20)
        Me.LabelVentilDS.TabIndex = 133
        Me.LabelVentilDS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelVentilDS, "Druckstufe")
        '
        'LabelVentilHaube
        '
        Me.LabelVentilHaube.BackColor = System.Drawing.Color.Yellow
        Me.LabelVentilHaube.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVentilHaube.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVentilHaube.Location = New System.Drawing.Point(4, 28)
        Me.LabelVentilHaube.Name = "LabelVentilHaube"
        Me.LabelVentilHaube.Size = New System.Drawing.Size(75, 20)
        Me.LabelVentilHaube.TabIndex = 129
        Me.LabelVentilHaube.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelVentilHaube, "Haube")
        '
        'LabelVentilStatus
        '
        Me.LabelVentilStatus.BackColor = System.Drawing.Color.Yellow
        Me.LabelVentilStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVentilStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVentilStatus.Location = New System.Drawing.Point(4, 4)
        Me.LabelVentilStatus.Name = "LabelVentilStatus"
        Me.LabelVentilStatus.Size = New System.Drawing.Size(75, 20)
        Me.LabelVentilStatus.TabIndex = 132
        Me.LabelVentilStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelVentilStatus, "Status")
        '
        'LabelVentilDNA
        '
        Me.LabelVentilDNA.BackColor = System.Drawing.Color.Yellow
        Me.LabelVentilDNA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVentilDNA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVentilDNA.Location = New System.Drawing.Point(404, 28)
        Me.LabelVentilDNA.Name = "LabelVentilDNA"
        Me.LabelVentilDNA.Size = New System.Drawing.Size(75, 20)
        Me.LabelVentilDNA.TabIndex = 131
        Me.LabelVentilDNA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelVentilDNA, "DNA")
        '
        'LabelVentilSerieIntern
        '
        Me.LabelVentilSerieIntern.BackColor = System.Drawing.Color.Yellow
        Me.LabelVentilSerieIntern.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVentilSerieIntern.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVentilSerieIntern.Location = New System.Drawing.Point(564, 4)
        Me.LabelVentilSerieIntern.Name = "LabelVentilSerieIntern"
        Me.LabelVentilSerieIntern.Size = New System.Drawing.Size(75, 20)
        Me.LabelVentilSerieIntern.TabIndex = 128
        Me.LabelVentilSerieIntern.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelVentilSerieIntern, "Ventilserie Intern")
        '
        'LabelVentilPos
        '
        Me.LabelVentilPos.BackColor = System.Drawing.Color.Yellow
        Me.LabelVentilPos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVentilPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVentilPos.Location = New System.Drawing.Point(164, 52)
        Me.LabelVentilPos.Name = "LabelVentilPos"
        Me.LabelVentilPos.Size = New System.Drawing.Size(75, 20)
        Me.LabelVentilPos.TabIndex = 127
        Me.LabelVentilPos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelVentilPos, "Welche Position im Structure-Feld")
        '
        'LabelVentilBez
        '
        Me.LabelVentilBez.BackColor = System.Drawing.Color.Yellow
        Me.LabelVentilBez.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVentilBez.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVentilBez.Location = New System.Drawing.Point(324, 4)
        Me.LabelVentilBez.Name = "LabelVentilBez"
        Me.LabelVentilBez.Size = New System.Drawing.Size(156, 20)
        Me.LabelVentilBez.TabIndex = 0
        Me.LabelVentilBez.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelVentilBez, "Ventilbezeichnung")
        '
        'LabelVentilMatcodeEinsetzbar
        '
        Me.LabelVentilMatcodeEinsetzbar.BackColor = System.Drawing.Color.Yellow
        Me.LabelVentilMatcodeEinsetzbar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVentilMatcodeEinsetzbar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVentilMatcodeEinsetzbar.Location = New System.Drawing.Point(404, 76)
        Me.LabelVentilMatcodeEinsetzbar.Name = "LabelVentilMatcodeEinsetzbar"
        Me.LabelVentilMatcodeEinsetzbar.Size = New System.Drawing.Size(236, 44)
        Me.LabelVentilMatcodeEinsetzbar.TabIndex = 145
        Me.LabelVentilMatcodeEinsetzbar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelVentilMatcodeEinsetzbar, "Einsetzbare Materialcodes")
        '
        'LabelVentilStatus1
        '
        Me.LabelVentilStatus1.BackColor = System.Drawing.Color.Yellow
        Me.LabelVentilStatus1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVentilStatus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVentilStatus1.Location = New System.Drawing.Point(84, 4)
        Me.LabelVentilStatus1.Name = "LabelVentilStatus1"
        Me.LabelVentilStatus1.Size = New System.Drawing.Size(75, 20)
        Me.LabelVentilStatus1.TabIndex = 144
        Me.LabelVentilStatus1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelVentilStatus1, "Status1")
        '
        'LabelVentilifeld
        '
        Me.LabelVentilifeld.BackColor = System.Drawing.Color.Yellow
        Me.LabelVentilifeld.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVentilifeld.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVentilifeld.Location = New System.Drawing.Point(84, 52)
        Me.LabelVentilifeld.Name = "LabelVentilifeld"
        Me.LabelVentilifeld.Size = New System.Drawing.Size(75, 20)
        Me.LabelVentilifeld.TabIndex = 143
        Me.LabelVentilifeld.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelVentilifeld, "IFeld (Position im Datenfeld)")
        '
        'LabelVentiliwahl
        '
        Me.LabelVentiliwahl.BackColor = System.Drawing.Color.Yellow
        Me.LabelVentiliwahl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVentiliwahl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVentiliwahl.Location = New System.Drawing.Point(4, 52)
        Me.LabelVentiliwahl.Name = "LabelVentiliwahl"
        Me.LabelVentiliwahl.Size = New System.Drawing.Size(75, 20)
        Me.LabelVentiliwahl.TabIndex = 142
        Me.LabelVentiliwahl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelVentiliwahl, "IWahl (1=O , 2=C , 3=B)")
        '
        'LabelVentilMatCode
        '
        Me.LabelVentilMatCode.BackColor = System.Drawing.Color.Yellow
        Me.LabelVentilMatCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVentilMatCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVentilMatCode.Location = New System.Drawing.Point(324, 76)
        Me.LabelVentilMatCode.Name = "LabelVentilMatCode"
        Me.LabelVentilMatCode.Size = New System.Drawing.Size(75, 44)
        Me.LabelVentilMatCode.TabIndex = 141
        Me.LabelVentilMatCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelVentilMatCode, "Materialcode aus Berechnung")
        '
        'LabelVentilSKB
        '
        Me.LabelVentilSKB.BackColor = System.Drawing.Color.Yellow
        Me.LabelVentilSKB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVentilSKB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVentilSKB.Location = New System.Drawing.Point(164, 28)
        Me.LabelVentilSKB.Name = "LabelVentilSKB"
        Me.LabelVentilSKB.Size = New System.Drawing.Size(75, 20)
        Me.LabelVentilSKB.TabIndex = 139
        Me.LabelVentilSKB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelVentilSKB, "SKB")
        '
        'LabelVentilMenge
        '
        Me.LabelVentilMenge.BackColor = System.Drawing.Color.Yellow
        Me.LabelVentilMenge.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVentilMenge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVentilMenge.Location = New System.Drawing.Point(4, 124)
        Me.LabelVentilMenge.Name = "LabelVentilMenge"
        Me.LabelVentilMenge.Size = New System.Drawing.Size(75, 20)
        Me.LabelVentilMenge.TabIndex = 138
        Me.LabelVentilMenge.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelVentilMenge, "Ventilmenge")
        '
        'LabelVentilDNE
        '
        Me.LabelVentilDNE.BackColor = System.Drawing.Color.Yellow
        Me.LabelVentilDNE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVentilDNE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVentilDNE.Location = New System.Drawing.Point(324, 28)
        Me.LabelVentilDNE.Name = "LabelVentilDNE"
        Me.LabelVentilDNE.Size = New System.Drawing.Size(75, 20)
        Me.LabelVentilDNE.TabIndex = 130
        Me.LabelVentilDNE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelVentilDNE, "DNE")
        '
        'LabelVentilOptimal
        '
        Me.LabelVentilOptimal.BackColor = System.Drawing.Color.Yellow
        Me.LabelVentilOptimal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVentilOptimal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVentilOptimal.Location = New System.Drawing.Point(244, 52)
        Me.LabelVentilOptimal.Name = "LabelVentilOptimal"
        Me.LabelVentilOptimal.Size = New System.Drawing.Size(75, 20)
        Me.LabelVentilOptimal.TabIndex = 163
        Me.LabelVentilOptimal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelVentilOptimal, "Welches Ventil wurde vom Programm als Optimal gewählt")
        '
        'LabelVentilAusfuehrung
        '
        Me.LabelVentilAusfuehrung.BackColor = System.Drawing.Color.Yellow
        Me.LabelVentilAusfuehrung.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVentilAusfuehrung.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVentilAusfuehrung.Location = New System.Drawing.Point(164, 4)
        Me.LabelVentilAusfuehrung.Name = "LabelVentilAusfuehrung"
        Me.LabelVentilAusfuehrung.Size = New System.Drawing.Size(75, 20)
        Me.LabelVentilAusfuehrung.TabIndex = 152
        Me.LabelVentilAusfuehrung.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelVentilAusfuehrung, "VentilAusführung")
        '
        'LabelVentilDSa
        '
        Me.LabelVentilDSa.BackColor = System.Drawing.Color.Yellow
        Me.LabelVentilDSa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVentilDSa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVentilDSa.Location = New System.Drawing.Point(4, 76)
        Me.LabelVentilDSa.Name = "LabelVentilDSa"
        Me.LabelVentilDSa.Size = New System.Drawing.Size(75, 20)
        Me.LabelVentilDSa.TabIndex = 156
        Me.LabelVentilDSa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelVentilDSa, "Druckstufe Austritt")
        '
        'LabelVentilSchweissende
        '
        Me.LabelVentilSchweissende.BackColor = System.Drawing.Color.Yellow
        Me.LabelVentilSchweissende.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVentilSchweissende.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVentilSchweissende.Location = New System.Drawing.Point(244, 4)
        Me.LabelVentilSchweissende.Name = "LabelVentilSchweissende"
        Me.LabelVentilSchweissende.Size = New System.Drawing.Size(75, 20)
        Me.LabelVentilSchweissende.TabIndex = 161
        Me.LabelVentilSchweissende.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelVentilSchweissende, "Ventil mit Schweissenden")
        '
        'LabelRegelwerk
        '
        Me.LabelRegelwerk.BackColor = System.Drawing.Color.Yellow
        Me.LabelRegelwerk.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelRegelwerk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRegelwerk.Location = New System.Drawing.Point(164, 124)
        Me.LabelRegelwerk.Name = "LabelRegelwerk"
        Me.LabelRegelwerk.Size = New System.Drawing.Size(75, 20)
        Me.LabelRegelwerk.TabIndex = 159
        Me.LabelRegelwerk.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelRegelwerk, "Regelwerk")
        '
        'LabelSortiment
        '
        Me.LabelSortiment.BackColor = System.Drawing.Color.Yellow
        Me.LabelSortiment.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSortiment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSortiment.Location = New System.Drawing.Point(164, 100)
        Me.LabelSortiment.Name = "LabelSortiment"
        Me.LabelSortiment.Size = New System.Drawing.Size(75, 20)
        Me.LabelSortiment.TabIndex = 158
        Me.LabelSortiment.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelSortiment, "Sortiment")
        '
        'LabelAlpha_fluess_ist
        '
        Me.LabelAlpha_fluess_ist.BackColor = System.Drawing.Color.Yellow
        Me.LabelAlpha_fluess_ist.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAlpha_fluess_ist.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAlpha_fluess_ist.Location = New System.Drawing.Point(84, 124)
        Me.LabelAlpha_fluess_ist.Name = "LabelAlpha_fluess_ist"
        Me.LabelAlpha_fluess_ist.Size = New System.Drawing.Size(75, 20)
        Me.LabelAlpha_fluess_ist.TabIndex = 155
        Me.LabelAlpha_fluess_ist.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelAlpha_fluess_ist, "alpha_fluess_ist")
        '
        'LabelAlpha_gas_ist
        '
        Me.LabelAlpha_gas_ist.BackColor = System.Drawing.Color.Yellow
        Me.LabelAlpha_gas_ist.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAlpha_gas_ist.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAlpha_gas_ist.Location = New System.Drawing.Point(84, 100)
        Me.LabelAlpha_gas_ist.Name = "LabelAlpha_gas_ist"
        Me.LabelAlpha_gas_ist.Size = New System.Drawing.Size(75, 20)
        Me.LabelAlpha_gas_ist.TabIndex = 154
        Me.LabelAlpha_gas_ist.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelAlpha_gas_ist, "alpha_gas_ist")
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3})
        Me.ToolBar1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(1909, 46)
        Me.ToolBar1.TabIndex = 3
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.Name = "ToolBarButton1"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 1
        Me.ToolBarButton2.Name = "ToolBarButton2"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 2
        Me.ToolBarButton3.Name = "ToolBarButton3"
        '
        'LV_SAPI_B
        '
        Me.LV_SAPI_B.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.SAPI1_B, Me.SAPI2_B, Me.SAPI3_B, Me.SAPI4_B, Me.SAPI5_B, Me.SAPI6_B, Me.SAPI7_B})
        Me.LV_SAPI_B.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV_SAPI_B.ForeColor = System.Drawing.Color.DarkGray
        Me.LV_SAPI_B.FullRowSelect = True
        Me.LV_SAPI_B.GridLines = True
        Me.LV_SAPI_B.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV_SAPI_B.HideSelection = False
        Me.LV_SAPI_B.Location = New System.Drawing.Point(84, 4)
        Me.LV_SAPI_B.MultiSelect = False
        Me.LV_SAPI_B.Name = "LV_SAPI_B"
        Me.HelpProvider1.SetShowHelp(Me.LV_SAPI_B, True)
        Me.LV_SAPI_B.Size = New System.Drawing.Size(832, 284)
        Me.LV_SAPI_B.SmallImageList = Me.ImageList2
        Me.LV_SAPI_B.TabIndex = 3
        Me.LV_SAPI_B.TabStop = False
        Me.LV_SAPI_B.UseCompatibleStateImageBehavior = False
        Me.LV_SAPI_B.View = System.Windows.Forms.View.Details
        '
        'SAPI1_B
        '
        Me.SAPI1_B.Text = "~Ventil"
        Me.SAPI1_B.Width = 150
        '
        'SAPI2_B
        '
        Me.SAPI2_B.Text = "~Stück"
        Me.SAPI2_B.Width = 50
        '
        'SAPI3_B
        '
        Me.SAPI3_B.Text = "~Position"
        Me.SAPI3_B.Width = 65
        '
        'SAPI4_B
        '
        Me.SAPI4_B.Text = "~Rechn.Massenstrom"
        Me.SAPI4_B.Width = 150
        '
        'SAPI5_B
        '
        Me.SAPI5_B.Text = "~Ausnutzung"
        Me.SAPI5_B.Width = 150
        '
        'SAPI6_B
        '
        Me.SAPI6_B.Text = "~Optimum"
        Me.SAPI6_B.Width = 300
        '
        'SAPI7_B
        '
        Me.SAPI7_B.Text = "~Sortiment"
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        Me.ImageList2.Images.SetKeyName(3, "")
        '
        'LV_SDIN_B
        '
        Me.LV_SDIN_B.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.SDIN1_B, Me.SDIN2_B, Me.SDIN3_B, Me.SDIN4_B, Me.SDIN5_B, Me.SDIN6_B, Me.SDIN7_B})
        Me.LV_SDIN_B.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV_SDIN_B.ForeColor = System.Drawing.Color.DarkGray
        Me.LV_SDIN_B.FullRowSelect = True
        Me.LV_SDIN_B.GridLines = True
        Me.LV_SDIN_B.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV_SDIN_B.HideSelection = False
        Me.LV_SDIN_B.Location = New System.Drawing.Point(84, 4)
        Me.LV_SDIN_B.MultiSelect = False
        Me.LV_SDIN_B.Name = "LV_SDIN_B"
        Me.HelpProvider1.SetShowHelp(Me.LV_SDIN_B, True)
        Me.LV_SDIN_B.Size = New System.Drawing.Size(832, 284)
        Me.LV_SDIN_B.SmallImageList = Me.ImageList2
        Me.LV_SDIN_B.TabIndex = 3
        Me.LV_SDIN_B.TabStop = False
        Me.LV_SDIN_B.UseCompatibleStateImageBehavior = False
        Me.LV_SDIN_B.View = System.Windows.Forms.View.Details
        '
        'SDIN1_B
        '
        Me.SDIN1_B.Text = "~Ventil"
        Me.SDIN1_B.Width = 250
        '
        'SDIN2_B
        '
        Me.SDIN2_B.Text = "~Stück"
        Me.SDIN2_B.Width = 50
        '
        'SDIN3_B
        '
        Me.SDIN3_B.Text = "~Position"
        Me.SDIN3_B.Width = 65
        '
        'SDIN4_B
        '
        Me.SDIN4_B.Text = "~Rechn.Massenstrom"
        Me.SDIN4_B.Width = 150
        '
        'SDIN5_B
        '
        Me.SDIN5_B.Text = "~Ausnutzung"
        Me.SDIN5_B.Width = 150
        '
        'SDIN6_B
        '
        Me.SDIN6_B.Text = "~Optimum"
        Me.SDIN6_B.Width = 300
        '
        'SDIN7_B
        '
        Me.SDIN7_B.Text = "~Sortiment"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabControl2)
        Me.Panel1.Controls.Add(Me.RTB1)
        Me.Panel1.Controls.Add(Me.GroupBoxErgebnis)
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(0, 48)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1908, 633)
        Me.Panel1.TabIndex = 126
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage1)
        Me.TabControl2.ItemSize = New System.Drawing.Size(232, 18)
        Me.TabControl2.Location = New System.Drawing.Point(720, 394)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(236, 208)
        Me.TabControl2.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl2.TabIndex = 150
        Me.TabControl2.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage1.Controls.Add(Me.PB4)
        Me.TabPage1.Controls.Add(Me.PB3)
        Me.TabPage1.Controls.Add(Me.PB2)
        Me.TabPage1.Controls.Add(Me.PB1)
        Me.TabPage1.Controls.Add(Me.CB4)
        Me.TabPage1.Controls.Add(Me.CB3)
        Me.TabPage1.Controls.Add(Me.CB2)
        Me.TabPage1.Controls.Add(Me.CB1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(228, 182)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "~Einstellungen"
        '
        'PB4
        '
        Me.PB4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PB4.Location = New System.Drawing.Point(6, 93)
        Me.PB4.Name = "PB4"
        Me.PB4.Size = New System.Drawing.Size(19, 19)
        Me.PB4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PB4.TabIndex = 137
        Me.PB4.TabStop = False
        '
        'PB3
        '
        Me.PB3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PB3.Location = New System.Drawing.Point(6, 65)
        Me.PB3.Name = "PB3"
        Me.PB3.Size = New System.Drawing.Size(19, 19)
        Me.PB3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PB3.TabIndex = 136
        Me.PB3.TabStop = False
        '
        'PB2
        '
        Me.PB2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PB2.Location = New System.Drawing.Point(6, 36)
        Me.PB2.Name = "PB2"
        Me.PB2.Size = New System.Drawing.Size(19, 19)
        Me.PB2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PB2.TabIndex = 135
        Me.PB2.TabStop = False
        '
        'PB1
        '
        Me.PB1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PB1.Location = New System.Drawing.Point(6, 6)
        Me.PB1.Name = "PB1"
        Me.PB1.Size = New System.Drawing.Size(19, 19)
        Me.PB1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PB1.TabIndex = 134
        Me.PB1.TabStop = False
        '
        'CB4
        '
        Me.CB4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB4.Location = New System.Drawing.Point(31, 93)
        Me.CB4.Name = "CB4"
        Me.CB4.Size = New System.Drawing.Size(189, 20)
        Me.CB4.TabIndex = 133
        Me.CB4.Text = "~NICHT Einsetzbare Ventile"
        '
        'CB3
        '
        Me.CB3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB3.Location = New System.Drawing.Point(31, 64)
        Me.CB3.Name = "CB3"
        Me.CB3.Size = New System.Drawing.Size(189, 20)
        Me.CB3.TabIndex = 132
        Me.CB3.Text = "~Ventile mit Warnungen"
        '
        'CB2
        '
        Me.CB2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB2.Location = New System.Drawing.Point(31, 35)
        Me.CB2.Name = "CB2"
        Me.CB2.Size = New System.Drawing.Size(189, 20)
        Me.CB2.TabIndex = 130
        Me.CB2.Text = "~Bedingt Einsetzbare Ventile"
        '
        'CB1
        '
        Me.CB1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB1.Location = New System.Drawing.Point(31, 6)
        Me.CB1.Name = "CB1"
        Me.CB1.Size = New System.Drawing.Size(189, 20)
        Me.CB1.TabIndex = 0
        Me.CB1.Text = "~Einsetzbare Ventile"
        '
        'RTB1
        '
        Me.RTB1.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RTB1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RTB1.Location = New System.Drawing.Point(8, 393)
        Me.RTB1.Name = "RTB1"
        Me.RTB1.ReadOnly = True
        Me.RTB1.Size = New System.Drawing.Size(706, 209)
        Me.RTB1.TabIndex = 10
        Me.RTB1.Text = ""
        '
        'GroupBoxErgebnis
        '
        Me.GroupBoxErgebnis.Controls.Add(Me.LabelErgebnisOK1)
        Me.GroupBoxErgebnis.Controls.Add(Me.PBergebnisOK1)
        Me.GroupBoxErgebnis.Controls.Add(Me.PBErgebnisNO)
        Me.GroupBoxErgebnis.Controls.Add(Me.LabelErgebnisOK)
        Me.GroupBoxErgebnis.Controls.Add(Me.LabelErgebnisWARN)
        Me.GroupBoxErgebnis.Controls.Add(Me.PBergebnisWARN)
        Me.GroupBoxErgebnis.Controls.Add(Me.PBErgebnisOK)
        Me.GroupBoxErgebnis.Controls.Add(Me.LabelErgebnisINFO)
        Me.GroupBoxErgebnis.Controls.Add(Me.PBErgebnisINFO)
        Me.GroupBoxErgebnis.Controls.Add(Me.LabelErgebnisNO)
        Me.GroupBoxErgebnis.Location = New System.Drawing.Point(7, 598)
        Me.GroupBoxErgebnis.Name = "GroupBoxErgebnis"
        Me.GroupBoxErgebnis.Size = New System.Drawing.Size(949, 31)
        Me.GroupBoxErgebnis.TabIndex = 151
        Me.GroupBoxErgebnis.TabStop = False
        '
        'LabelErgebnisOK1
        '
        Me.LabelErgebnisOK1.Location = New System.Drawing.Point(328, 12)
        Me.LabelErgebnisOK1.Name = "LabelErgebnisOK1"
        Me.LabelErgebnisOK1.Size = New System.Drawing.Size(32, 16)
        Me.LabelErgebnisOK1.TabIndex = 130
        Me.LabelErgebnisOK1.Text = "~OK"
        '
        'PBergebnisOK1
        '
        Me.PBergebnisOK1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBergebnisOK1.Location = New System.Drawing.Point(308, 8)
        Me.PBergebnisOK1.Name = "PBergebnisOK1"
        Me.PBergebnisOK1.Size = New System.Drawing.Size(19, 19)
        Me.PBergebnisOK1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PBergebnisOK1.TabIndex = 129
        Me.PBergebnisOK1.TabStop = False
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.SAPI_TP)
        Me.TabControl1.Controls.Add(Me.SDIN_TP)
        Me.TabControl1.Controls.Add(Me.VSE_TP)
        Me.TabControl1.Controls.Add(Me.SM_TP)
        Me.TabControl1.Controls.Add(Me.SEP_TP)
        Me.TabControl1.ItemSize = New System.Drawing.Size(188, 25)
        Me.TabControl1.Location = New System.Drawing.Point(8, 3)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(948, 366)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 118
        Me.TabControl1.TabStop = False
        '
        'SAPI_TP
        '
        Me.SAPI_TP.Controls.Add(Me.TCSAPI)
        Me.SAPI_TP.Location = New System.Drawing.Point(4, 29)
        Me.SAPI_TP.Name = "SAPI_TP"
        Me.SAPI_TP.Size = New System.Drawing.Size(940, 333)
        Me.SAPI_TP.TabIndex = 0
        Me.SAPI_TP.Text = "~S-API"
        '
        'TCSAPI
        '
        Me.TCSAPI.Controls.Add(Me.SAPI_HAUBE_TP1)
        Me.TCSAPI.Controls.Add(Me.SAPI_HAUBE_TP2)
        Me.TCSAPI.Controls.Add(Me.SAPI_HAUBE_TP3)
        Me.TCSAPI.Location = New System.Drawing.Point(8, 8)
        Me.TCSAPI.Name = "TCSAPI"
        Me.TCSAPI.SelectedIndex = 0
        Me.TCSAPI.Size = New System.Drawing.Size(928, 320)
        Me.TCSAPI.TabIndex = 0
        Me.TCSAPI.TabStop = False
        '
        'SAPI_HAUBE_TP1
        '
        Me.SAPI_HAUBE_TP1.Controls.Add(Me.LV_SAPI_O)
        Me.SAPI_HAUBE_TP1.Controls.Add(Me.PictureBox1)
        Me.SAPI_HAUBE_TP1.Location = New System.Drawing.Point(4, 22)
        Me.SAPI_HAUBE_TP1.Name = "SAPI_HAUBE_TP1"
        Me.SAPI_HAUBE_TP1.Size = New System.Drawing.Size(920, 294)
        Me.SAPI_HAUBE_TP1.TabIndex = 0
        Me.SAPI_HAUBE_TP1.Text = "~O = Offnene Federhabe"
        '
        'LV_SAPI_O
        '
        Me.LV_SAPI_O.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.SAPI1_O, Me.SAPI2_O, Me.SAPI3_O, Me.SAPI4_O, Me.SAPI5_O, Me.SAPI6_O, Me.SAPI7_O})
        Me.LV_SAPI_O.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV_SAPI_O.ForeColor = System.Drawing.Color.DarkGray
        Me.LV_SAPI_O.FullRowSelect = True
        Me.LV_SAPI_O.GridLines = True
        Me.LV_SAPI_O.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV_SAPI_O.HideSelection = False
        Me.LV_SAPI_O.Location = New System.Drawing.Point(84, 4)
        Me.LV_SAPI_O.MultiSelect = False
        Me.LV_SAPI_O.Name = "LV_SAPI_O"
        Me.LV_SAPI_O.Size = New System.Drawing.Size(832, 284)
        Me.LV_SAPI_O.SmallImageList = Me.ImageList2
        Me.LV_SAPI_O.TabIndex = 0
        Me.LV_SAPI_O.TabStop = False
        Me.LV_SAPI_O.UseCompatibleStateImageBehavior = False
        Me.LV_SAPI_O.View = System.Windows.Forms.View.Details
        '
        'SAPI1_O
        '
        Me.SAPI1_O.Text = "~Ventil"
        Me.SAPI1_O.Width = 250
        '
        'SAPI2_O
        '
        Me.SAPI2_O.Text = "~Stück"
        Me.SAPI2_O.Width = 50
        '
        'SAPI3_O
        '
        Me.SAPI3_O.Text = "~Position"
        Me.SAPI3_O.Width = 65
        '
        'SAPI4_O
        '
        Me.SAPI4_O.Text = "~Rechn.Massenstrom"
        Me.SAPI4_O.Width = 150
        '
        'SAPI5_O
        '
        Me.SAPI5_O.Text = "~Ausnutzung"
        Me.SAPI5_O.Width = 150
        '
        'SAPI6_O
        '
        Me.SAPI6_O.Text = "~Optimum"
        Me.SAPI6_O.Width = 300
        '
        'SAPI7_O
        '
        Me.SAPI7_O.Text = "~Sortiment"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(75, 130)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'SAPI_HAUBE_TP2
        '
        Me.SAPI_HAUBE_TP2.Controls.Add(Me.LV_SAPI_C)
        Me.SAPI_HAUBE_TP2.Controls.Add(Me.PictureBox2)
        Me.SAPI_HAUBE_TP2.Location = New System.Drawing.Point(4, 22)
        Me.SAPI_HAUBE_TP2.Name = "SAPI_HAUBE_TP2"
        Me.SAPI_HAUBE_TP2.Size = New System.Drawing.Size(920, 294)
        Me.SAPI_HAUBE_TP2.TabIndex = 1
        Me.SAPI_HAUBE_TP2.Text = "~C = Geschlossene Federhaube"
        '
        'LV_SAPI_C
        '
        Me.LV_SAPI_C.BackColor = System.Drawing.SystemColors.Window
        Me.LV_SAPI_C.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.SAPI1_C, Me.SAPI2_C, Me.SAPI3_C, Me.SAPI4_C, Me.SAPI5_C, Me.SAPI6_C, Me.SAPI7_C})
        Me.LV_SAPI_C.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV_SAPI_C.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LV_SAPI_C.FullRowSelect = True
        Me.LV_SAPI_C.GridLines = True
        Me.LV_SAPI_C.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV_SAPI_C.HideSelection = False
        Me.LV_SAPI_C.Location = New System.Drawing.Point(84, 4)
        Me.LV_SAPI_C.MultiSelect = False
        Me.LV_SAPI_C.Name = "LV_SAPI_C"
        Me.LV_SAPI_C.Size = New System.Drawing.Size(832, 284)
        Me.LV_SAPI_C.SmallImageList = Me.ImageList2
        Me.LV_SAPI_C.TabIndex = 0
        Me.LV_SAPI_C.TabStop = False
        Me.LV_SAPI_C.UseCompatibleStateImageBehavior = False
        Me.LV_SAPI_C.View = System.Windows.Forms.View.Details
        '
        'SAPI1_C
        '
        Me.SAPI1_C.Text = "~Ventil"
        Me.SAPI1_C.Width = 150
        '
        'SAPI2_C
        '
        Me.SAPI2_C.Text = "~Stück"
        Me.SAPI2_C.Width = 50
        '
        'SAPI3_C
        '
        Me.SAPI3_C.Text = "~Position"
        Me.SAPI3_C.Width = 65
        '
        'SAPI4_C
        '
        Me.SAPI4_C.Text = "~Rechn.Massenstrom"
        Me.SAPI4_C.Width = 150
        '
        'SAPI5_C
        '
        Me.SAPI5_C.Text = "~Ausnutzung"
        Me.SAPI5_C.Width = 150
        '
        'SAPI6_C
        '
        Me.SAPI6_C.Text = "~Optimum"
        Me.SAPI6_C.Width = 300
        '
        'SAPI7_C
        '
        Me.SAPI7_C.Text = "~Sortiment"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(76, 129)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 12
        Me.PictureBox2.TabStop = False
        '
        'SAPI_HAUBE_TP3
        '
        Me.SAPI_HAUBE_TP3.Controls.Add(Me.LV_SAPI_B)
        Me.SAPI_HAUBE_TP3.Controls.Add(Me.PictureBox3)
        Me.SAPI_HAUBE_TP3.Location = New System.Drawing.Point(4, 22)
        Me.SAPI_HAUBE_TP3.Name = "SAPI_HAUBE_TP3"
        Me.SAPI_HAUBE_TP3.Size = New System.Drawing.Size(920, 294)
        Me.SAPI_HAUBE_TP3.TabIndex = 2
        Me.SAPI_HAUBE_TP3.Text = "~B = Faltenbalg"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(77, 129)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 13
        Me.PictureBox3.TabStop = False
        '
        'SDIN_TP
        '
        Me.SDIN_TP.Controls.Add(Me.TCSDIN)
        Me.SDIN_TP.Location = New System.Drawing.Point(4, 29)
        Me.SDIN_TP.Name = "SDIN_TP"
        Me.SDIN_TP.Size = New System.Drawing.Size(940, 333)
        Me.SDIN_TP.TabIndex = 1
        Me.SDIN_TP.Text = "~S-DIN"
        '
        'TCSDIN
        '
        Me.TCSDIN.Controls.Add(Me.SDIN_HAUBE_TP1)
        Me.TCSDIN.Controls.Add(Me.SDIN_HAUBE_TP2)
        Me.TCSDIN.Controls.Add(Me.SDIN_HAUBE_TP3)
        Me.TCSDIN.Location = New System.Drawing.Point(8, 8)
        Me.TCSDIN.Name = "TCSDIN"
        Me.TCSDIN.SelectedIndex = 0
        Me.TCSDIN.Size = New System.Drawing.Size(928, 320)
        Me.TCSDIN.TabIndex = 1
        Me.TCSDIN.TabStop = False
        '
        'SDIN_HAUBE_TP1
        '
        Me.SDIN_HAUBE_TP1.Controls.Add(Me.LV_SDIN_O)
        Me.SDIN_HAUBE_TP1.Controls.Add(Me.PictureBox6)
        Me.SDIN_HAUBE_TP1.Location = New System.Drawing.Point(4, 22)
        Me.SDIN_HAUBE_TP1.Name = "SDIN_HAUBE_TP1"
        Me.SDIN_HAUBE_TP1.Size = New System.Drawing.Size(920, 294)
        Me.SDIN_HAUBE_TP1.TabIndex = 0
        Me.SDIN_HAUBE_TP1.Text = "~O = Offnene Federhabe"
        '
        'LV_SDIN_O
        '
        Me.LV_SDIN_O.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.SDIN1_O, Me.SDIN2_O, Me.SDIN3_O, Me.SDIN4_O, Me.SDIN5_O, Me.SDIN6_O, Me.SDIN7_O})
        Me.LV_SDIN_O.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV_SDIN_O.ForeColor = System.Drawing.Color.DarkGray
        Me.LV_SDIN_O.FullRowSelect = True
        Me.LV_SDIN_O.GridLines = True
        Me.LV_SDIN_O.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV_SDIN_O.HideSelection = False
        Me.LV_SDIN_O.Location = New System.Drawing.Point(84, 4)
        Me.LV_SDIN_O.MultiSelect = False
        Me.LV_SDIN_O.Name = "LV_SDIN_O"
        Me.LV_SDIN_O.Size = New System.Drawing.Size(832, 284)
        Me.LV_SDIN_O.SmallImageList = Me.ImageList2
        Me.LV_SDIN_O.TabIndex = 0
        Me.LV_SDIN_O.TabStop = False
        Me.LV_SDIN_O.UseCompatibleStateImageBehavior = False
        Me.LV_SDIN_O.View = System.Windows.Forms.View.Details
        '
        'SDIN1_O
        '
        Me.SDIN1_O.Text = "~Ventil"
        Me.SDIN1_O.Width = 250
        '
        'SDIN2_O
        '
        Me.SDIN2_O.Text = "~Stück"
        Me.SDIN2_O.Width = 50
        '
        'SDIN3_O
        '
        Me.SDIN3_O.Text = "~Position"
        Me.SDIN3_O.Width = 65
        '
        'SDIN4_O
        '
        Me.SDIN4_O.Text = "~Rechn.Massenstrom"
        Me.SDIN4_O.Width = 150
        '
        'SDIN5_O
        '
        Me.SDIN5_O.Text = "~Ausnutzung"
        Me.SDIN5_O.Width = 150
        '
        'SDIN6_O
        '
        Me.SDIN6_O.Text = "~Optimum"
        Me.SDIN6_O.Width = 300
        '
        'SDIN7_O
        '
        Me.SDIN7_O.Text = "~Sortiment"
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(75, 130)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 11
        Me.PictureBox6.TabStop = False
        '
        'SDIN_HAUBE_TP2
        '
        Me.SDIN_HAUBE_TP2.Controls.Add(Me.LV_SDIN_C)
        Me.SDIN_HAUBE_TP2.Controls.Add(Me.PictureBox7)
        Me.SDIN_HAUBE_TP2.Location = New System.Drawing.Point(4, 22)
        Me.SDIN_HAUBE_TP2.Name = "SDIN_HAUBE_TP2"
        Me.SDIN_HAUBE_TP2.Size = New System.Drawing.Size(920, 294)
        Me.SDIN_HAUBE_TP2.TabIndex = 1
        Me.SDIN_HAUBE_TP2.Text = "~C = Geschlossene Federhaube"
        Me.SDIN_HAUBE_TP2.Visible = False
        '
        'LV_SDIN_C
        '
        Me.LV_SDIN_C.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.SDIN1_C, Me.SDIN2_C, Me.SDIN3_C, Me.SDIN4_C, Me.SDIN5_C, Me.SDIN6_C, Me.SDIN7_C})
        Me.LV_SDIN_C.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV_SDIN_C.ForeColor = System.Drawing.Color.DarkGray
        Me.LV_SDIN_C.FullRowSelect = True
        Me.LV_SDIN_C.GridLines = True
        Me.LV_SDIN_C.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV_SDIN_C.HideSelection = False
        Me.LV_SDIN_C.Location = New System.Drawing.Point(84, 4)
        Me.LV_SDIN_C.MultiSelect = False
        Me.LV_SDIN_C.Name = "LV_SDIN_C"
        Me.LV_SDIN_C.Size = New System.Drawing.Size(832, 284)
        Me.LV_SDIN_C.SmallImageList = Me.ImageList2
        Me.LV_SDIN_C.TabIndex = 0
        Me.LV_SDIN_C.TabStop = False
        Me.LV_SDIN_C.UseCompatibleStateImageBehavior = False
        Me.LV_SDIN_C.View = System.Windows.Forms.View.Details
        '
        'SDIN1_C
        '
        Me.SDIN1_C.Text = "~Ventil"
        Me.SDIN1_C.Width = 250
        '
        'SDIN2_C
        '
        Me.SDIN2_C.Text = "~Stück"
        Me.SDIN2_C.Width = 50
        '
        'SDIN3_C
        '
        Me.SDIN3_C.Text = "~Position"
        Me.SDIN3_C.Width = 65
        '
        'SDIN4_C
        '
        Me.SDIN4_C.Text = "~Rechn.Massenstrom"
        Me.SDIN4_C.Width = 150
        '
        'SDIN5_C
        '
        Me.SDIN5_C.Text = "~Ausnutzung"
        Me.SDIN5_C.Width = 150
        '
        'SDIN6_C
        '
        Me.SDIN6_C.Text = "~Optimum"
        Me.SDIN6_C.Width = 300
        '
        'SDIN7_C
        '
        Me.SDIN7_C.Text = "~Sortiment"
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(76, 129)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 12
        Me.PictureBox7.TabStop = False
        '
        'SDIN_HAUBE_TP3
        '
        Me.SDIN_HAUBE_TP3.Controls.Add(Me.LV_SDIN_B)
        Me.SDIN_HAUBE_TP3.Controls.Add(Me.PictureBox8)
        Me.SDIN_HAUBE_TP3.Location = New System.Drawing.Point(4, 22)
        Me.SDIN_HAUBE_TP3.Name = "SDIN_HAUBE_TP3"
        Me.SDIN_HAUBE_TP3.Size = New System.Drawing.Size(920, 294)
        Me.SDIN_HAUBE_TP3.TabIndex = 2
        Me.SDIN_HAUBE_TP3.Text = "~B = Faltenbalg"
        Me.SDIN_HAUBE_TP3.Visible = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(77, 129)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox8.TabIndex = 13
        Me.PictureBox8.TabStop = False
        '
        'VSE_TP
        '
        Me.VSE_TP.Controls.Add(Me.TCVSE)
        Me.VSE_TP.Location = New System.Drawing.Point(4, 29)
        Me.VSE_TP.Name = "VSE_TP"
        Me.VSE_TP.Size = New System.Drawing.Size(940, 333)
        Me.VSE_TP.TabIndex = 3
        Me.VSE_TP.Text = "~VSE/VSR-Serie"
        '
        'TCVSE
        '
        Me.TCVSE.Controls.Add(Me.VSE_HAUBE_TP1)
        Me.TCVSE.Controls.Add(Me.VSE_HAUBE_TP2)
        Me.TCVSE.Controls.Add(Me.VSE_HAUBE_TP3)
        Me.TCVSE.Controls.Add(Me.VSE_HAUBE_TP4)
        Me.TCVSE.Controls.Add(Me.VSE_HAUBE_TP5)
        Me.TCVSE.Location = New System.Drawing.Point(8, 8)
        Me.TCVSE.Multiline = True
        Me.TCVSE.Name = "TCVSE"
        Me.TCVSE.SelectedIndex = 0
        Me.TCVSE.Size = New System.Drawing.Size(928, 320)
        Me.TCVSE.TabIndex = 3
        Me.TCVSE.TabStop = False
        '
        'VSE_HAUBE_TP1
        '
        Me.VSE_HAUBE_TP1.Controls.Add(Me.LV_VSE_0)
        Me.VSE_HAUBE_TP1.Controls.Add(Me.PictureBox10)
        Me.VSE_HAUBE_TP1.Location = New System.Drawing.Point(4, 22)
        Me.VSE_HAUBE_TP1.Name = "VSE_HAUBE_TP1"
        Me.VSE_HAUBE_TP1.Size = New System.Drawing.Size(920, 294)
        Me.VSE_HAUBE_TP1.TabIndex = 0
        Me.VSE_HAUBE_TP1.Text = "~0=Geschlossnene Federhaube"
        '
        'LV_VSE_0
        '
        Me.LV_VSE_0.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.VSE1_0, Me.VSE2_0, Me.VSE3_0, Me.VSE4_0, Me.VSE5_0, Me.VSE6_0, Me.VSE7_0})
        Me.LV_VSE_0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV_VSE_0.ForeColor = System.Drawing.Color.DarkGray
        Me.LV_VSE_0.FullRowSelect = True
        Me.LV_VSE_0.GridLines = True
        Me.LV_VSE_0.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV_VSE_0.HideSelection = False
        Me.LV_VSE_0.Location = New System.Drawing.Point(84, 4)
        Me.LV_VSE_0.MultiSelect = False
        Me.LV_VSE_0.Name = "LV_VSE_0"
        Me.LV_VSE_0.Size = New System.Drawing.Size(832, 284)
        Me.LV_VSE_0.SmallImageList = Me.ImageList2
        Me.LV_VSE_0.TabIndex = 0
        Me.LV_VSE_0.TabStop = False
        Me.LV_VSE_0.UseCompatibleStateImageBehavior = False
        Me.LV_VSE_0.View = System.Windows.Forms.View.Details
        '
        'VSE1_0
        '
        Me.VSE1_0.Text = "~Ventil"
        Me.VSE1_0.Width = 250
        '
        'VSE2_0
        '
        Me.VSE2_0.Text = "~Stück"
        Me.VSE2_0.Width = 50
        '
        'VSE3_0
        '
        Me.VSE3_0.Text = "~Position"
        Me.VSE3_0.Width = 65
        '
        'VSE4_0
        '
        Me.VSE4_0.Text = "~Rechn.Massenstrom"
        Me.VSE4_0.Width = 150
        '
        'VSE5_0
        '
        Me.VSE5_0.Text = "~Ausnutzung"
        Me.VSE5_0.Width = 150
        '
        'VSE6_0
        '
        Me.VSE6_0.Text = "~Optimum"
        Me.VSE6_0.Width = 300
        '
        'VSE7_0
        '
        Me.VSE7_0.Text = "~Sortiment"
        '
        'PictureBox10
        '
        Me.PictureBox10.BackgroundImage = CType(resources.GetObject("PictureBox10.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(75, 130)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox10.TabIndex = 11
        Me.PictureBox10.TabStop = False
        '
        'VSE_HAUBE_TP2
        '
        Me.VSE_HAUBE_TP2.Controls.Add(Me.LV_VSE_1)
        Me.VSE_HAUBE_TP2.Controls.Add(Me.PictureBox11)
        Me.VSE_HAUBE_TP2.Location = New System.Drawing.Point(4, 22)
        Me.VSE_HAUBE_TP2.Name = "VSE_HAUBE_TP2"
        Me.VSE_HAUBE_TP2.Size = New System.Drawing.Size(920, 294)
        Me.VSE_HAUBE_TP2.TabIndex = 1
        Me.VSE_HAUBE_TP2.Text = "~1=Offnene Federhaube"
        Me.VSE_HAUBE_TP2.Visible = False
        '
        'LV_VSE_1
        '
        Me.LV_VSE_1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.VSE1_1, Me.VSE2_1, Me.VSE3_1, Me.VSE4_1, Me.VSE5_1, Me.VSE6_1, Me.VSE7_1})
        Me.LV_VSE_1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV_VSE_1.ForeColor = System.Drawing.Color.DarkGray
        Me.LV_VSE_1.FullRowSelect = True
        Me.LV_VSE_1.GridLines = True
        Me.LV_VSE_1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV_VSE_1.HideSelection = False
        Me.LV_VSE_1.Location = New System.Drawing.Point(84, 4)
        Me.LV_VSE_1.MultiSelect = False
        Me.LV_VSE_1.Name = "LV_VSE_1"
        Me.LV_VSE_1.Size = New System.Drawing.Size(832, 284)
        Me.LV_VSE_1.SmallImageList = Me.ImageList2
        Me.LV_VSE_1.TabIndex = 0
        Me.LV_VSE_1.TabStop = False
        Me.LV_VSE_1.UseCompatibleStateImageBehavior = False
        Me.LV_VSE_1.View = System.Windows.Forms.View.Details
        '
        'VSE1_1
        '
        Me.VSE1_1.Text = "~Ventil"
        Me.VSE1_1.Width = 250
        '
        'VSE2_1
        '
        Me.VSE2_1.Text = "~Stück"
        Me.VSE2_1.Width = 50
        '
        'VSE3_1
        '
        Me.VSE3_1.Text = "~Position"
        Me.VSE3_1.Width = 65
        '
        'VSE4_1
        '
        Me.VSE4_1.Text = "~Rechn.Massenstrom"
        Me.VSE4_1.Width = 150
        '
        'VSE5_1
        '
        Me.VSE5_1.Text = "~Ausnutzung"
        Me.VSE5_1.Width = 150
        '
        'VSE6_1
        '
        Me.VSE6_1.Text = "~Optimum"
        Me.VSE6_1.Width = 300
        '
        'VSE7_1
        '
        Me.VSE7_1.Text = "~Sortiment"
        '
        'PictureBox11
        '
        Me.PictureBox11.BackgroundImage = CType(resources.GetObject("PictureBox11.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(76, 129)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox11.TabIndex = 12
        Me.PictureBox11.TabStop = False
        '
        'VSE_HAUBE_TP3
        '
        Me.VSE_HAUBE_TP3.Controls.Add(Me.LV_VSE_2)
        Me.VSE_HAUBE_TP3.Controls.Add(Me.PictureBox12)
        Me.VSE_HAUBE_TP3.Location = New System.Drawing.Point(4, 22)
        Me.VSE_HAUBE_TP3.Name = "VSE_HAUBE_TP3"
        Me.VSE_HAUBE_TP3.Size = New System.Drawing.Size(920, 294)
        Me.VSE_HAUBE_TP3.TabIndex = 2
        Me.VSE_HAUBE_TP3.Text = "~2=Geschlossene Federhaube"
        Me.VSE_HAUBE_TP3.Visible = False
        '
        'LV_VSE_2
        '
        Me.LV_VSE_2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.VSE1_2, Me.VSE2_2, Me.VSE3_2, Me.VSE4_2, Me.VSE5_2, Me.VSE6_2, Me.VSE7_2})
        Me.LV_VSE_2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV_VSE_2.ForeColor = System.Drawing.Color.DarkGray
        Me.LV_VSE_2.FullRowSelect = True
        Me.LV_VSE_2.GridLines = True
        Me.LV_VSE_2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV_VSE_2.HideSelection = False
        Me.LV_VSE_2.Location = New System.Drawing.Point(84, 4)
        Me.LV_VSE_2.MultiSelect = False
        Me.LV_VSE_2.Name = "LV_VSE_2"
        Me.LV_VSE_2.Size = New System.Drawing.Size(832, 284)
        Me.LV_VSE_2.SmallImageList = Me.ImageList2
        Me.LV_VSE_2.TabIndex = 3
        Me.LV_VSE_2.TabStop = False
        Me.LV_VSE_2.UseCompatibleStateImageBehavior = False
        Me.LV_VSE_2.View = System.Windows.Forms.View.Details
        '
        'VSE1_2
        '
        Me.VSE1_2.Text = "~Ventil"
        Me.VSE1_2.Width = 250
        '
        'VSE2_2
        '
        Me.VSE2_2.Text = "~Stück"
        Me.VSE2_2.Width = 50
        '
        'VSE3_2
        '
        Me.VSE3_2.Text = "~Position"
        Me.VSE3_2.Width = 65
        '
        'VSE4_2
        '
        Me.VSE4_2.Text = "~Rechn.Massenstrom"
        Me.VSE4_2.Width = 150
        '
        'VSE5_2
        '
        Me.VSE5_2.Text = "~Ausnutzung"
        Me.VSE5_2.Width = 150
        '
        'VSE6_2
        '
        Me.VSE6_2.Text = "~Optimum"
        Me.VSE6_2.Width = 300
        '
        'VSE7_2
        '
        Me.VSE7_2.Text = "~Sortiment"
        '
        'PictureBox12
        '
        Me.PictureBox12.BackgroundImage = CType(resources.GetObject("PictureBox12.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(77, 129)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox12.TabIndex = 13
        Me.PictureBox12.TabStop = False
        '
        'VSE_HAUBE_TP4
        '
        Me.VSE_HAUBE_TP4.Controls.Add(Me.LV_VSE_4)
        Me.VSE_HAUBE_TP4.Controls.Add(Me.PictureBox13)
        Me.VSE_HAUBE_TP4.Location = New System.Drawing.Point(4, 22)
        Me.VSE_HAUBE_TP4.Name = "VSE_HAUBE_TP4"
        Me.VSE_HAUBE_TP4.Size = New System.Drawing.Size(920, 294)
        Me.VSE_HAUBE_TP4.TabIndex = 3
        Me.VSE_HAUBE_TP4.Text = "~4=Geschlossene Federhaube"
        '
        'LV_VSE_4
        '
        Me.LV_VSE_4.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.VSE1_4, Me.VSE2_4, Me.VSE3_4, Me.VSE4_4, Me.VSE5_4, Me.VSE6_4, Me.VSE7_4})
        Me.LV_VSE_4.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV_VSE_4.ForeColor = System.Drawing.Color.DarkGray
        Me.LV_VSE_4.FullRowSelect = True
        Me.LV_VSE_4.GridLines = True
        Me.LV_VSE_4.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV_VSE_4.HideSelection = False
        Me.LV_VSE_4.Location = New System.Drawing.Point(84, 4)
        Me.LV_VSE_4.MultiSelect = False
        Me.LV_VSE_4.Name = "LV_VSE_4"
        Me.LV_VSE_4.Size = New System.Drawing.Size(832, 284)
        Me.LV_VSE_4.SmallImageList = Me.ImageList2
        Me.LV_VSE_4.TabIndex = 14
        Me.LV_VSE_4.TabStop = False
        Me.LV_VSE_4.UseCompatibleStateImageBehavior = False
        Me.LV_VSE_4.View = System.Windows.Forms.View.Details
        '
        'VSE1_4
        '
        Me.VSE1_4.Text = "~Ventil"
        Me.VSE1_4.Width = 250
        '
        'VSE2_4
        '
        Me.VSE2_4.Text = "~Stück"
        Me.VSE2_4.Width = 50
        '
        'VSE3_4
        '
        Me.VSE3_4.Text = "~Position"
        Me.VSE3_4.Width = 65
        '
        'VSE4_4
        '
        Me.VSE4_4.Text = "~Rechn.Massenstrom"
        Me.VSE4_4.Width = 150
        '
        'VSE5_4
        '
        Me.VSE5_4.Text = "~Ausnutzung"
        Me.VSE5_4.Width = 150
        '
        'VSE6_4
        '
        Me.VSE6_4.Text = "~Optimum"
        Me.VSE6_4.Width = 300
        '
        'VSE7_4
        '
        Me.VSE7_4.Text = "~Sortiment"
        '
        'PictureBox13
        '
        Me.PictureBox13.BackgroundImage = CType(resources.GetObject("PictureBox13.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(4, 5)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(77, 129)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox13.TabIndex = 15
        Me.PictureBox13.TabStop = False
        '
        'VSE_HAUBE_TP5
        '
        Me.VSE_HAUBE_TP5.Controls.Add(Me.LV_VSE_5)
        Me.VSE_HAUBE_TP5.Controls.Add(Me.PictureBox14)
        Me.VSE_HAUBE_TP5.Location = New System.Drawing.Point(4, 22)
        Me.VSE_HAUBE_TP5.Name = "VSE_HAUBE_TP5"
        Me.VSE_HAUBE_TP5.Size = New System.Drawing.Size(920, 294)
        Me.VSE_HAUBE_TP5.TabIndex = 4
        Me.VSE_HAUBE_TP5.Text = "~5=Geschlossene Federhaube (Faltenbalg)"
        '
        'LV_VSE_5
        '
        Me.LV_VSE_5.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.VSE1_5, Me.VSE2_5, Me.VSE3_5, Me.VSE4_5, Me.VSE5_5, Me.VSE6_5, Me.VSE7_5})
        Me.LV_VSE_5.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV_VSE_5.ForeColor = System.Drawing.Color.DarkGray
        Me.LV_VSE_5.FullRowSelect = True
        Me.LV_VSE_5.GridLines = True
        Me.LV_VSE_5.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV_VSE_5.HideSelection = False
        Me.LV_VSE_5.Location = New System.Drawing.Point(84, 4)
        Me.LV_VSE_5.MultiSelect = False
        Me.LV_VSE_5.Name = "LV_VSE_5"
        Me.LV_VSE_5.Size = New System.Drawing.Size(832, 284)
        Me.LV_VSE_5.SmallImageList = Me.ImageList2
        Me.LV_VSE_5.TabIndex = 14
        Me.LV_VSE_5.TabStop = False
        Me.LV_VSE_5.UseCompatibleStateImageBehavior = False
        Me.LV_VSE_5.View = System.Windows.Forms.View.Details
        '
        'VSE1_5
        '
        Me.VSE1_5.Text = "~Ventil"
        Me.VSE1_5.Width = 250
        '
        'VSE2_5
        '
        Me.VSE2_5.Text = "~Stück"
        Me.VSE2_5.Width = 50
        '
        'VSE3_5
        '
        Me.VSE3_5.Text = "~Position"
        Me.VSE3_5.Width = 65
        '
        'VSE4_5
        '
        Me.VSE4_5.Text = "~Rechn.Massenstrom"
        Me.VSE4_5.Width = 150
        '
        'VSE5_5
        '
        Me.VSE5_5.Text = "~Ausnutzung"
        Me.VSE5_5.Width = 150
        '
        'VSE6_5
        '
        Me.VSE6_5.Text = "~Optimum"
        Me.VSE6_5.Width = 300
        '
        'VSE7_5
        '
        Me.VSE7_5.Text = "~Sortiment"
        '
        'PictureBox14
        '
        Me.PictureBox14.BackgroundImage = CType(resources.GetObject("PictureBox14.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox14.Location = New System.Drawing.Point(4, 5)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(77, 129)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox14.TabIndex = 15
        Me.PictureBox14.TabStop = False
        '
        'SM_TP
        '
        Me.SM_TP.Controls.Add(Me.TCSM)
        Me.SM_TP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SM_TP.Location = New System.Drawing.Point(4, 29)
        Me.SM_TP.Name = "SM_TP"
        Me.SM_TP.Size = New System.Drawing.Size(940, 333)
        Me.SM_TP.TabIndex = 2
        Me.SM_TP.Text = "~SM-Serie (Mini-S)"
        '
        'TCSM
        '
        Me.TCSM.Controls.Add(Me.SM_HAUBE_TP1)
        Me.TCSM.Controls.Add(Me.SM_HAUBE_TP2)
        Me.TCSM.Location = New System.Drawing.Point(8, 8)
        Me.TCSM.Name = "TCSM"
        Me.TCSM.SelectedIndex = 0
        Me.TCSM.Size = New System.Drawing.Size(928, 318)
        Me.TCSM.TabIndex = 1
        Me.TCSM.TabStop = False
        '
        'SM_HAUBE_TP1
        '
        Me.SM_HAUBE_TP1.Controls.Add(Me.LV_SM_C)
        Me.SM_HAUBE_TP1.Controls.Add(Me.PictureBox4)
        Me.SM_HAUBE_TP1.Location = New System.Drawing.Point(4, 22)
        Me.SM_HAUBE_TP1.Name = "SM_HAUBE_TP1"
        Me.SM_HAUBE_TP1.Size = New System.Drawing.Size(920, 292)
        Me.SM_HAUBE_TP1.TabIndex = 0
        Me.SM_HAUBE_TP1.Text = "~C = Geschlossene Federhaube"
        '
        'LV_SM_C
        '
        Me.LV_SM_C.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.SM1_C, Me.SM2_C, Me.SM3_C, Me.SM4_C, Me.SM5_C, Me.SM6_C, Me.SM7_C})
        Me.LV_SM_C.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV_SM_C.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LV_SM_C.FullRowSelect = True
        Me.LV_SM_C.GridLines = True
        Me.LV_SM_C.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV_SM_C.HideSelection = False
        Me.LV_SM_C.Location = New System.Drawing.Point(84, 4)
        Me.LV_SM_C.MultiSelect = False
        Me.LV_SM_C.Name = "LV_SM_C"
        Me.LV_SM_C.Size = New System.Drawing.Size(832, 284)
        Me.LV_SM_C.SmallImageList = Me.ImageList2
        Me.LV_SM_C.TabIndex = 0
        Me.LV_SM_C.TabStop = False
        Me.LV_SM_C.UseCompatibleStateImageBehavior = False
        Me.LV_SM_C.View = System.Windows.Forms.View.Details
        '
        'SM1_C
        '
        Me.SM1_C.Text = "~Ventil"
        Me.SM1_C.Width = 250
        '
        'SM2_C
        '
        Me.SM2_C.Text = "~Stück"
        Me.SM2_C.Width = 50
        '
        'SM3_C
        '
        Me.SM3_C.Text = "~Position"
        Me.SM3_C.Width = 65
        '
        'SM4_C
        '
        Me.SM4_C.Text = "~Rechn.Massenstrom"
        Me.SM4_C.Width = 150
        '
        'SM5_C
        '
        Me.SM5_C.Text = "~Ausnutzung"
        Me.SM5_C.Width = 150
        '
        'SM6_C
        '
        Me.SM6_C.Text = "~Optimum"
        Me.SM6_C.Width = 300
        '
        'SM7_C
        '
        Me.SM7_C.Text = "~Sortiment"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(79, 129)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 11
        Me.PictureBox4.TabStop = False
        '
        'SM_HAUBE_TP2
        '
        Me.SM_HAUBE_TP2.Controls.Add(Me.LV_SM_B)
        Me.SM_HAUBE_TP2.Controls.Add(Me.PictureBox5)
        Me.SM_HAUBE_TP2.Location = New System.Drawing.Point(4, 22)
        Me.SM_HAUBE_TP2.Name = "SM_HAUBE_TP2"
        Me.SM_HAUBE_TP2.Size = New System.Drawing.Size(920, 292)
        Me.SM_HAUBE_TP2.TabIndex = 1
        Me.SM_HAUBE_TP2.Text = "~B = Faltenbalg"
        Me.SM_HAUBE_TP2.Visible = False
        '
        'LV_SM_B
        '
        Me.LV_SM_B.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.SM1_B, Me.SM2_B, Me.SM3_B, Me.SM4_B, Me.SM5_B, Me.SM6_B, Me.SM7_B})
        Me.LV_SM_B.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV_SM_B.ForeColor = System.Drawing.Color.DarkGray
        Me.LV_SM_B.FullRowSelect = True
        Me.LV_SM_B.GridLines = True
        Me.LV_SM_B.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV_SM_B.HideSelection = False
        Me.LV_SM_B.Location = New System.Drawing.Point(84, 4)
        Me.LV_SM_B.MultiSelect = False
        Me.LV_SM_B.Name = "LV_SM_B"
        Me.LV_SM_B.Size = New System.Drawing.Size(832, 284)
        Me.LV_SM_B.SmallImageList = Me.ImageList2
        Me.LV_SM_B.TabIndex = 0
        Me.LV_SM_B.TabStop = False
        Me.LV_SM_B.UseCompatibleStateImageBehavior = False
        Me.LV_SM_B.View = System.Windows.Forms.View.Details
        '
        'SM1_B
        '
        Me.SM1_B.Text = "~Ventil"
        Me.SM1_B.Width = 250
        '
        'SM2_B
        '
        Me.SM2_B.Text = "~Stück"
        Me.SM2_B.Width = 50
        '
        'SM3_B
        '
        Me.SM3_B.Text = "~Position"
        Me.SM3_B.Width = 65
        '
        'SM4_B
        '
        Me.SM4_B.Text = "~Rechn.Massenstrom"
        Me.SM4_B.Width = 150
        '
        'SM5_B
        '
        Me.SM5_B.Text = "~Ausnutzung"
        Me.SM5_B.Width = 150
        '
        'SM6_B
        '
        Me.SM6_B.Text = "~Optimum"
        Me.SM6_B.Width = 300
        '
        'SM7_B
        '
        Me.SM7_B.Text = "~Sortiment"
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(74, 129)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 12
        Me.PictureBox5.TabStop = False
        '
        'SEP_TP
        '
        Me.SEP_TP.Controls.Add(Me.TCSEP)
        Me.SEP_TP.Location = New System.Drawing.Point(4, 29)
        Me.SEP_TP.Name = "SEP_TP"
        Me.SEP_TP.Size = New System.Drawing.Size(940, 333)
        Me.SEP_TP.TabIndex = 4
        Me.SEP_TP.Text = "~SEP"
        '
        'TCSEP
        '
        Me.TCSEP.Controls.Add(Me.SEP_HAUBE_TP1)
        Me.TCSEP.Location = New System.Drawing.Point(6, 5)
        Me.TCSEP.Name = "TCSEP"
        Me.TCSEP.SelectedIndex = 0
        Me.TCSEP.Size = New System.Drawing.Size(928, 320)
        Me.TCSEP.TabIndex = 1
        Me.TCSEP.TabStop = False
        '
        'SEP_HAUBE_TP1
        '
        Me.SEP_HAUBE_TP1.Controls.Add(Me.LV_SEP_O)
        Me.SEP_HAUBE_TP1.Controls.Add(Me.PictureBox9)
        Me.SEP_HAUBE_TP1.Location = New System.Drawing.Point(4, 22)
        Me.SEP_HAUBE_TP1.Name = "SEP_HAUBE_TP1"
        Me.SEP_HAUBE_TP1.Size = New System.Drawing.Size(920, 294)
        Me.SEP_HAUBE_TP1.TabIndex = 0
        Me.SEP_HAUBE_TP1.Text = "~O = Offnene Federhabe"
        '
        'LV_SEP_O
        '
        Me.LV_SEP_O.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.SEP1_O, Me.SEP2_O, Me.SEP3_O, Me.SEP4_O, Me.SEP5_O, Me.SEP6_O, Me.SEP7_O, Me.SEP8_O})
        Me.LV_SEP_O.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV_SEP_O.ForeColor = System.Drawing.Color.DarkGray
        Me.LV_SEP_O.FullRowSelect = True
        Me.LV_SEP_O.GridLines = True
        Me.LV_SEP_O.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV_SEP_O.HideSelection = False
        Me.LV_SEP_O.Location = New System.Drawing.Point(84, 4)
        Me.LV_SEP_O.MultiSelect = False
        Me.LV_SEP_O.Name = "LV_SEP_O"
        Me.LV_SEP_O.Size = New System.Drawing.Size(832, 284)
        Me.LV_SEP_O.SmallImageList = Me.ImageList2
        Me.LV_SEP_O.TabIndex = 0
        Me.LV_SEP_O.TabStop = False
        Me.LV_SEP_O.UseCompatibleStateImageBehavior = False
        Me.LV_SEP_O.View = System.Windows.Forms.View.Details
        '
        'SEP1_O
        '
        Me.SEP1_O.Text = "~Ventil"
        Me.SEP1_O.Width = 250
        '
        'SEP2_O
        '
        Me.SEP2_O.Text = "~Stück"
        Me.SEP2_O.Width = 50
        '
        'SEP3_O
        '
        Me.SEP3_O.Text = "~Position"
        Me.SEP3_O.Width = 65
        '
        'SEP4_O
        '
        Me.SEP4_O.Text = "~Rechn.Massenstrom"
        Me.SEP4_O.Width = 150
        '
        'SEP5_O
        '
        Me.SEP5_O.Text = "~Ausnutzung"
        Me.SEP5_O.Width = 150
        '
        'SEP6_O
        '
        Me.SEP6_O.Text = "~Optimum"
        Me.SEP6_O.Width = 300
        '
        'SEP7_O
        '
        Me.SEP7_O.Text = "~Sortiment"
        '
        'SEP8_O
        '
        Me.SEP8_O.Text = "~SortArgument"
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(75, 276)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox9.TabIndex = 11
        Me.PictureBox9.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 372)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(948, 20)
        Me.Label1.TabIndex = 147
        Me.Label1.Text = "~Informationen zu Auslegung"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelInfo
        '
        Me.PanelInfo.BackgroundImage = CType(resources.GetObject("PanelInfo.BackgroundImage"), System.Drawing.Image)
        Me.PanelInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelInfo.Controls.Add(Me.LVInfo)
        Me.PanelInfo.Controls.Add(Me.Label17)
        Me.PanelInfo.Controls.Add(Me.Label16)
        Me.PanelInfo.Controls.Add(Me.Label15)
        Me.PanelInfo.Controls.Add(Me.Label14)
        Me.PanelInfo.Controls.Add(Me.LabelVentilOptimal)
        Me.PanelInfo.Controls.Add(Me.LabelVentilBaureihe)
        Me.PanelInfo.Controls.Add(Me.LabelVentilSchweissende)
        Me.PanelInfo.Controls.Add(Me.Label10)
        Me.PanelInfo.Controls.Add(Me.LabelRegelwerk)
        Me.PanelInfo.Controls.Add(Me.LabelSortiment)
        Me.PanelInfo.Controls.Add(Me.Label7)
        Me.PanelInfo.Controls.Add(Me.LabelVentilDSa)
        Me.PanelInfo.Controls.Add(Me.LabelAlpha_fluess_ist)
        Me.PanelInfo.Controls.Add(Me.LabelAlpha_gas_ist)
        Me.PanelInfo.Controls.Add(Me.Label3)
        Me.PanelInfo.Controls.Add(Me.LabelVentilAusfuehrung)
        Me.PanelInfo.Controls.Add(Me.LabelAnzahl2)
        Me.PanelInfo.Controls.Add(Me.LBMassenstrom)
        Me.PanelInfo.Controls.Add(Me.LabelAnzahl1)
        Me.PanelInfo.Controls.Add(Me.LBMatcode)
        Me.PanelInfo.Controls.Add(Me.LabelVentilDNAzoll)
        Me.PanelInfo.Controls.Add(Me.LabelVentilDNEzoll)
        Me.PanelInfo.Controls.Add(Me.LabelVentilSerie)
        Me.PanelInfo.Controls.Add(Me.LabelVentilStellring)
        Me.PanelInfo.Controls.Add(Me.LabelVentilClass_A)
        Me.PanelInfo.Controls.Add(Me.LabelVentilClass_E)
        Me.PanelInfo.Controls.Add(Me.LabelVentilDS)
        Me.PanelInfo.Controls.Add(Me.LabelVentilHaube)
        Me.PanelInfo.Controls.Add(Me.LabelVentilStatus)
        Me.PanelInfo.Controls.Add(Me.LabelVentilDNA)
        Me.PanelInfo.Controls.Add(Me.LabelVentilSerieIntern)
        Me.PanelInfo.Controls.Add(Me.LabelVentilPos)
        Me.PanelInfo.Controls.Add(Me.LabelVentilBez)
        Me.PanelInfo.Controls.Add(Me.LabelVentilMatcodeEinsetzbar)
        Me.PanelInfo.Controls.Add(Me.LabelVentilStatus1)
        Me.PanelInfo.Controls.Add(Me.LabelVentilifeld)
        Me.PanelInfo.Controls.Add(Me.LabelVentiliwahl)
        Me.PanelInfo.Controls.Add(Me.LabelVentilMatCode)
        Me.PanelInfo.Controls.Add(Me.LabelVentilSKB)
        Me.PanelInfo.Controls.Add(Me.LabelVentilMenge)
        Me.PanelInfo.Controls.Add(Me.LabelVentilDNE)
        Me.PanelInfo.Location = New System.Drawing.Point(1045, 121)
        Me.PanelInfo.Name = "PanelInfo"
        Me.PanelInfo.Size = New System.Drawing.Size(928, 612)
        Me.PanelInfo.TabIndex = 149
        Me.PanelInfo.Visible = False
        '
        'LVInfo
        '
        Me.LVInfo.BackColor = System.Drawing.SystemColors.Window
        Me.LVInfo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader55, Me.ColumnHeader56, Me.ColumnHeader57})
        Me.LVInfo.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LVInfo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LVInfo.FullRowSelect = True
        Me.LVInfo.GridLines = True
        Me.LVInfo.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LVInfo.HideSelection = False
        Me.LVInfo.Location = New System.Drawing.Point(4, 148)
        Me.LVInfo.MultiSelect = False
        Me.LVInfo.Name = "LVInfo"
        Me.LVInfo.Size = New System.Drawing.Size(916, 456)
        Me.LVInfo.SmallImageList = Me.ImageList2
        Me.LVInfo.TabIndex = 190
        Me.LVInfo.TabStop = False
        Me.LVInfo.UseCompatibleStateImageBehavior = False
        Me.LVInfo.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader55
        '
        Me.ColumnHeader55.Text = "Was"
        Me.ColumnHeader55.Width = 674
        '
        'ColumnHeader56
        '
        Me.ColumnHeader56.Text = "Wert"
        Me.ColumnHeader56.Width = 134
        '
        'ColumnHeader57
        '
        Me.ColumnHeader57.Text = "Einheit"
        Me.ColumnHeader57.Width = 89
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Yellow
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(564, 52)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(75, 20)
        Me.Label17.TabIndex = 167
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Yellow
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(244, 124)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(75, 20)
        Me.Label16.TabIndex = 166
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Yellow
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(244, 100)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(75, 20)
        Me.Label15.TabIndex = 165
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Yellow
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(244, 76)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(75, 20)
        Me.Label14.TabIndex = 164
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelVentilBaureihe
        '
        Me.LabelVentilBaureihe.BackColor = System.Drawing.Color.Yellow
        Me.LabelVentilBaureihe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVentilBaureihe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVentilBaureihe.Location = New System.Drawing.Point(244, 28)
        Me.LabelVentilBaureihe.Name = "LabelVentilBaureihe"
        Me.LabelVentilBaureihe.Size = New System.Drawing.Size(75, 20)
        Me.LabelVentilBaureihe.TabIndex = 162
        Me.LabelVentilBaureihe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Yellow
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(484, 52)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(75, 20)
        Me.Label10.TabIndex = 160
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Yellow
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(164, 76)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 20)
        Me.Label7.TabIndex = 157
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Yellow
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(84, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 20)
        Me.Label3.TabIndex = 153
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "~Ventil"
        Me.ColumnHeader1.Width = 150
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "~Stück"
        Me.ColumnHeader2.Width = 50
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "~Position"
        Me.ColumnHeader3.Width = 65
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "~Rechn.Massenstrom"
        Me.ColumnHeader4.Width = 150
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "~Ausnutzung"
        Me.ColumnHeader5.Width = 100
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "~Optimum"
        Me.ColumnHeader6.Width = 300
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "~Ventil"
        Me.ColumnHeader7.Width = 150
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "~Stück"
        Me.ColumnHeader8.Width = 50
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "~Position"
        Me.ColumnHeader9.Width = 65
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "~Rechn.Massenstrom"
        Me.ColumnHeader10.Width = 150
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "~Ausnutzung"
        Me.ColumnHeader11.Width = 100
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "~Optimum"
        Me.ColumnHeader12.Width = 300
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "~Ventil"
        Me.ColumnHeader13.Width = 150
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "~Stück"
        Me.ColumnHeader14.Width = 50
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "~Position"
        Me.ColumnHeader15.Width = 65
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "~Rechn.Massenstrom"
        Me.ColumnHeader16.Width = 150
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "~Ausnutzung"
        Me.ColumnHeader17.Width = 100
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "~Optimum"
        Me.ColumnHeader18.Width = 300
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Location = New System.Drawing.Point(516, 12)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(120, 20)
        Me.Label18.TabIndex = 132
        Me.Label18.Text = "Form = 1024;738"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label18.Visible = False
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.Location = New System.Drawing.Point(376, 12)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 20)
        Me.Label19.TabIndex = 131
        Me.Label19.Text = "Panel1 = 968;652"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label19.Visible = False
        '
        'sdaten7
        '
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1909, 678)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelInfo)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "sdaten7"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "~sdaten7 , Mögliche Ventile aller Serien"
        Me.Panel1.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.PB4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxErgebnis.ResumeLayout(False)
        CType(Me.PBergebnisOK1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBErgebnisNO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBergebnisWARN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBErgebnisOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBErgebnisINFO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.SAPI_TP.ResumeLayout(False)
        Me.TCSAPI.ResumeLayout(False)
        Me.SAPI_HAUBE_TP1.ResumeLayout(False)
        Me.SAPI_HAUBE_TP1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SAPI_HAUBE_TP2.ResumeLayout(False)
        Me.SAPI_HAUBE_TP2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SAPI_HAUBE_TP3.ResumeLayout(False)
        Me.SAPI_HAUBE_TP3.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SDIN_TP.ResumeLayout(False)
        Me.TCSDIN.ResumeLayout(False)
        Me.SDIN_HAUBE_TP1.ResumeLayout(False)
        Me.SDIN_HAUBE_TP1.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SDIN_HAUBE_TP2.ResumeLayout(False)
        Me.SDIN_HAUBE_TP2.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SDIN_HAUBE_TP3.ResumeLayout(False)
        Me.SDIN_HAUBE_TP3.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.VSE_TP.ResumeLayout(False)
        Me.TCVSE.ResumeLayout(False)
        Me.VSE_HAUBE_TP1.ResumeLayout(False)
        Me.VSE_HAUBE_TP1.PerformLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.VSE_HAUBE_TP2.ResumeLayout(False)
        Me.VSE_HAUBE_TP2.PerformLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.VSE_HAUBE_TP3.ResumeLayout(False)
        Me.VSE_HAUBE_TP3.PerformLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.VSE_HAUBE_TP4.ResumeLayout(False)
        Me.VSE_HAUBE_TP4.PerformLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.VSE_HAUBE_TP5.ResumeLayout(False)
        Me.VSE_HAUBE_TP5.PerformLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SM_TP.ResumeLayout(False)
        Me.TCSM.ResumeLayout(False)
        Me.SM_HAUBE_TP1.ResumeLayout(False)
        Me.SM_HAUBE_TP1.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SM_HAUBE_TP2.ResumeLayout(False)
        Me.SM_HAUBE_TP2.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SEP_TP.ResumeLayout(False)
        Me.TCSEP.ResumeLayout(False)
        Me.SEP_HAUBE_TP1.ResumeLayout(False)
        Me.SEP_HAUBE_TP1.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelInfo.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
