Partial Class START
    Inherits System.Windows.Forms.Form

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(START))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DatenordnerLB1 = New System.Windows.Forms.ListBox()
        Me.DeckblattLB = New System.Windows.Forms.ListBox()
        Me.DatenordnerLB = New System.Windows.Forms.ListBox()
        Me.TabControlBABSY = New System.Windows.Forms.TabControl()
        Me.TabPageModule = New System.Windows.Forms.TabPage()
        Me.PBDriveType1 = New System.Windows.Forms.PictureBox()
        Me.PBDriveType = New System.Windows.Forms.PictureBox()
        Me.InfoLabel1_1 = New System.Windows.Forms.Label()
        Me.RTBGarantie = New System.Windows.Forms.RichTextBox()
        Me.LabelBildGross = New System.Windows.Forms.Label()
        Me.InfoLB1 = New System.Windows.Forms.ListBox()
        Me.PBNobody = New System.Windows.Forms.PictureBox()
        Me.PB1Bild = New System.Windows.Forms.PictureBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.InfoLabel5 = New System.Windows.Forms.Label()
        Me.PBar2 = New System.Windows.Forms.ProgressBar()
        Me.InfoLabel6 = New System.Windows.Forms.Label()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.InfoLabel1 = New System.Windows.Forms.Label()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.ImageList6_100Prozent = New System.Windows.Forms.ImageList(Me.components)
        Me.LabelAusgabesprache1 = New System.Windows.Forms.Label()
        Me.TabPageVorhandeneDaten = New System.Windows.Forms.TabPage()
        Me.ButtonAModus1 = New System.Windows.Forms.Button()
        Me.GB2 = New System.Windows.Forms.GroupBox()
        Me.BSortUnDo = New System.Windows.Forms.Button()
        Me.LabelAllgemeineInfos = New System.Windows.Forms.Label()
        Me.Label1_0 = New System.Windows.Forms.Label()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.InfoLabel3 = New System.Windows.Forms.Label()
        Me.TBSuchText = New System.Windows.Forms.TextBox()
        Me.ButtonAModus = New System.Windows.Forms.Button()
        Me.InfoLabel4 = New System.Windows.Forms.Label()
        Me.LabelAusgabesprache2 = New System.Windows.Forms.Label()
        Me.CB2 = New System.Windows.Forms.CheckBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LabelInfo1_9 = New System.Windows.Forms.Label()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.LabelInfo1_8 = New System.Windows.Forms.Label()
        Me.LabelInfo1_7 = New System.Windows.Forms.Label()
        Me.LabelInfo1_6 = New System.Windows.Forms.Label()
        Me.LabelInfo1_5 = New System.Windows.Forms.Label()
        Me.LabelInfo1_4 = New System.Windows.Forms.Label()
        Me.LabelInfo1_3 = New System.Windows.Forms.Label()
        Me.LabelInfo1_2 = New System.Windows.Forms.Label()
        Me.LabelInfo1_1 = New System.Windows.Forms.Label()
        Me.LabelInfo1_0 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.InfoLB6 = New System.Windows.Forms.ListBox()
        Me.InfoLB4 = New System.Windows.Forms.ListBox()
        Me.TBPosition = New System.Windows.Forms.TextBox()
        Me.InfoLB3 = New System.Windows.Forms.ListBox()
        Me.InfoLB_Babsy32_prg = New System.Windows.Forms.ListBox()
        Me.InfoLB7 = New System.Windows.Forms.ListBox()
        Me.LabelErweitert = New System.Windows.Forms.Label()
        Me.InfoLB8_2 = New System.Windows.Forms.ListBox()
        Me.FREEPDF_CB1 = New System.Windows.Forms.ComboBox()
        Me.FREEPDF_LB1 = New System.Windows.Forms.ListBox()
        Me.Einfuegen_LB = New System.Windows.Forms.ListBox()
        Me.InfoLB5 = New System.Windows.Forms.ListBox()
        Me.Infolb8_1 = New System.Windows.Forms.ListBox()
        Me.InfoLB8 = New System.Windows.Forms.ListBox()
        Me.LVReport = New System.Windows.Forms.ListView()
        Me.CH1 = New System.Windows.Forms.ColumnHeader()
        Me.CH2 = New System.Windows.Forms.ColumnHeader()
        Me.CH3 = New System.Windows.Forms.ColumnHeader()
        Me.CH4 = New System.Windows.Forms.ColumnHeader()
        Me.CH5 = New System.Windows.Forms.ColumnHeader()
        Me.CH6 = New System.Windows.Forms.ColumnHeader()
        Me.CH7 = New System.Windows.Forms.ColumnHeader()
        Me.CH8 = New System.Windows.Forms.ColumnHeader()
        Me.Ch9 = New System.Windows.Forms.ColumnHeader()
        Me.CH10 = New System.Windows.Forms.ColumnHeader()
        Me.CH11 = New System.Windows.Forms.ColumnHeader()
        Me.CH12 = New System.Windows.Forms.ColumnHeader()
        Me.CH13 = New System.Windows.Forms.ColumnHeader()
        Me.CH14 = New System.Windows.Forms.ColumnHeader()
        Me.CH15 = New System.Windows.Forms.ColumnHeader()
        Me.CH16 = New System.Windows.Forms.ColumnHeader()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.TreeView2 = New System.Windows.Forms.TreeView()
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.InfoWORD = New System.Windows.Forms.ListBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbReporterstellung = New System.Windows.Forms.CheckBox()
        Me.GB1 = New System.Windows.Forms.GroupBox()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.PBar1 = New System.Windows.Forms.ProgressBar()
        Me.TabPageWordDokumente = New System.Windows.Forms.TabPage()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.LVReport1 = New System.Windows.Forms.ListView()
        Me.CHa1 = New System.Windows.Forms.ColumnHeader()
        Me.CHa2 = New System.Windows.Forms.ColumnHeader()
        Me.CHa3 = New System.Windows.Forms.ColumnHeader()
        Me.CHa4 = New System.Windows.Forms.ColumnHeader()
        Me.CHa5 = New System.Windows.Forms.ColumnHeader()
        Me.CHa6 = New System.Windows.Forms.ColumnHeader()
        Me.CHa7 = New System.Windows.Forms.ColumnHeader()
        Me.CHa8 = New System.Windows.Forms.ColumnHeader()
        Me.CHa9 = New System.Windows.Forms.ColumnHeader()
        Me.CHa10 = New System.Windows.Forms.ColumnHeader()
        Me.CHa11 = New System.Windows.Forms.ColumnHeader()
        Me.CHa12 = New System.Windows.Forms.ColumnHeader()
        Me.CHa13 = New System.Windows.Forms.ColumnHeader()
        Me.CHa14 = New System.Windows.Forms.ColumnHeader()
        Me.CHa15 = New System.Windows.Forms.ColumnHeader()
        Me.CHa16 = New System.Windows.Forms.ColumnHeader()
        Me.RTB1 = New System.Windows.Forms.RichTextBox()
        Me.RTB2 = New System.Windows.Forms.RichTextBox()
        Me.InfoLabel2 = New System.Windows.Forms.Label()
        Me.LabelAusgabesprache = New System.Windows.Forms.Label()
        Me.InfoLabel7 = New System.Windows.Forms.Label()
        Me.LabelModulKennung = New System.Windows.Forms.Label()
        Me.LabelZeile = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CB13 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CB12 = New System.Windows.Forms.CheckBox()
        Me.CB11 = New System.Windows.Forms.CheckBox()
        Me.CB10 = New System.Windows.Forms.CheckBox()
        Me.PBar3 = New System.Windows.Forms.ProgressBar()
        Me.TabPageSuchen = New System.Windows.Forms.TabPage()
        Me.Label1_2 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.RTB3 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CB1_12 = New System.Windows.Forms.CheckBox()
        Me.CB1_11 = New System.Windows.Forms.CheckBox()
        Me.CB1_10 = New System.Windows.Forms.CheckBox()
        Me.CB1_9 = New System.Windows.Forms.CheckBox()
        Me.CB1_8 = New System.Windows.Forms.CheckBox()
        Me.CB1_7 = New System.Windows.Forms.CheckBox()
        Me.CB1_6 = New System.Windows.Forms.CheckBox()
        Me.CB1_5 = New System.Windows.Forms.CheckBox()
        Me.CB1_4 = New System.Windows.Forms.CheckBox()
        Me.CB1_3 = New System.Windows.Forms.CheckBox()
        Me.CB1_2 = New System.Windows.Forms.CheckBox()
        Me.CB1_1 = New System.Windows.Forms.CheckBox()
        Me.CB1_0 = New System.Windows.Forms.CheckBox()
        Me.PBar4 = New System.Windows.Forms.ProgressBar()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.RB1_1 = New System.Windows.Forms.RadioButton()
        Me.RB1_0 = New System.Windows.Forms.RadioButton()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Text1_0 = New System.Windows.Forms.TextBox()
        Me.LVReport2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader22 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader23 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader24 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader25 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader26 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader27 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader28 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader29 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader30 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader31 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader32 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader33 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader34 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader35 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader36 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader37 = New System.Windows.Forms.ColumnHeader()
        Me.TabPageKommissionsDaten = New System.Windows.Forms.TabPage()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.CB2_22 = New System.Windows.Forms.CheckBox()
        Me.CB2_21 = New System.Windows.Forms.CheckBox()
        Me.CB2_20 = New System.Windows.Forms.CheckBox()
        Me.CB2_19 = New System.Windows.Forms.CheckBox()
        Me.CB2_18 = New System.Windows.Forms.CheckBox()
        Me.CB2_17 = New System.Windows.Forms.CheckBox()
        Me.CB2_16 = New System.Windows.Forms.CheckBox()
        Me.CB2_15 = New System.Windows.Forms.CheckBox()
        Me.CB2_14 = New System.Windows.Forms.CheckBox()
        Me.CB2_13 = New System.Windows.Forms.CheckBox()
        Me.CB2_12 = New System.Windows.Forms.CheckBox()
        Me.CB2_11 = New System.Windows.Forms.CheckBox()
        Me.CB2_10 = New System.Windows.Forms.CheckBox()
        Me.CB2_9 = New System.Windows.Forms.CheckBox()
        Me.CB2_8 = New System.Windows.Forms.CheckBox()
        Me.CB2_7 = New System.Windows.Forms.CheckBox()
        Me.CB2_6 = New System.Windows.Forms.CheckBox()
        Me.CB2_5 = New System.Windows.Forms.CheckBox()
        Me.CB2_4 = New System.Windows.Forms.CheckBox()
        Me.CB2_3 = New System.Windows.Forms.CheckBox()
        Me.CB2_2 = New System.Windows.Forms.CheckBox()
        Me.CB2_1 = New System.Windows.Forms.CheckBox()
        Me.CB2_0 = New System.Windows.Forms.CheckBox()
        Me.LVReport3 = New System.Windows.Forms.ListView()
        Me.ColumnHeader40 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader41 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader42 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader43 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader44 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader45 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader46 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader47 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader48 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader49 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader50 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader51 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader52 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader53 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader54 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader55 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader56 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader57 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader58 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader59 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader60 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader61 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader62 = New System.Windows.Forms.ColumnHeader()
        Me.PBar5 = New System.Windows.Forms.ProgressBar()
        Me.RTB4 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Text1_1 = New System.Windows.Forms.TextBox()
        Me.ImageList6 = New System.Windows.Forms.ImageList(Me.components)
        Me.RTBUpdate = New System.Windows.Forms.RichTextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LV1 = New System.Windows.Forms.ListView()
        Me.CHVS1 = New System.Windows.Forms.ColumnHeader()
        Me.CHVS2 = New System.Windows.Forms.ColumnHeader()
        Me.CHVS3 = New System.Windows.Forms.ColumnHeader()
        Me.CHVS4 = New System.Windows.Forms.ColumnHeader()
        Me.CHVS5 = New System.Windows.Forms.ColumnHeader()
        Me.ImageList4 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RTB5 = New System.Windows.Forms.RichTextBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.ImageList5 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList6_50Prozent = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList6_75Prozent = New System.Windows.Forms.ImageList(Me.components)
        Me.BGW = New System.ComponentModel.BackgroundWorker()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripEXIT = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripOPTIONEN = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripMODULGRUNDLAGEN = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripINFO = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMATERIALERSTELLEN = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripMATERIALZEIGEN = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSPEZIFIKATIONZEIGEN = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripNEWS = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripFAQ = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMAIL = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLIZENZ = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripUpdateInternet = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripUpdateNetz = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabelVelviria = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusBarPanelDateinamen = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusBarPanelSpeicherstatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusBarPanelBerechnungsstatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusBarPanelModulversion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TimerErweitertesUpdateNetzwerk = New System.Windows.Forms.Timer(Me.components)
        Me.LabelEntwicklung = New System.Windows.Forms.Label()
        Me.TabControlBABSY.SuspendLayout()
        Me.TabPageModule.SuspendLayout()
        CType(Me.PBDriveType1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBDriveType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBNobody, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB1Bild, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageVorhandeneDaten.SuspendLayout()
        Me.GB2.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GB1.SuspendLayout()
        Me.TabPageWordDokumente.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPageSuchen.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.TabPageKommissionsDaten.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'DatenordnerLB1
        '
        Me.DatenordnerLB1.BackColor = System.Drawing.SystemColors.Info
        Me.DatenordnerLB1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DatenordnerLB1.HorizontalScrollbar = True
        Me.DatenordnerLB1.ItemHeight = 14
        Me.DatenordnerLB1.Location = New System.Drawing.Point(639, 398)
        Me.DatenordnerLB1.Name = "DatenordnerLB1"
        Me.DatenordnerLB1.ScrollAlwaysVisible = True
        Me.DatenordnerLB1.Size = New System.Drawing.Size(130, 18)
        Me.DatenordnerLB1.TabIndex = 109
        Me.ToolTip1.SetToolTip(Me.DatenordnerLB1, "Datenordner die KEINE Deckblätter enthalten")
        Me.DatenordnerLB1.Visible = False
        '
        'DeckblattLB
        '
        Me.DeckblattLB.BackColor = System.Drawing.SystemColors.Info
        Me.DeckblattLB.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeckblattLB.HorizontalScrollbar = True
        Me.DeckblattLB.ItemHeight = 14
        Me.DeckblattLB.Location = New System.Drawing.Point(639, 360)
        Me.DeckblattLB.Name = "DeckblattLB"
        Me.DeckblattLB.ScrollAlwaysVisible = True
        Me.DeckblattLB.Size = New System.Drawing.Size(130, 18)
        Me.DeckblattLB.TabIndex = 50
        Me.ToolTip1.SetToolTip(Me.DeckblattLB, "Alle gefundenen Deckblätter")
        Me.DeckblattLB.Visible = False
        '
        'DatenordnerLB
        '
        Me.DatenordnerLB.BackColor = System.Drawing.SystemColors.Info
        Me.DatenordnerLB.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DatenordnerLB.HorizontalScrollbar = True
        Me.DatenordnerLB.ItemHeight = 14
        Me.DatenordnerLB.Location = New System.Drawing.Point(639, 436)
        Me.DatenordnerLB.Name = "DatenordnerLB"
        Me.DatenordnerLB.ScrollAlwaysVisible = True
        Me.DatenordnerLB.Size = New System.Drawing.Size(130, 18)
        Me.DatenordnerLB.TabIndex = 49
        Me.ToolTip1.SetToolTip(Me.DatenordnerLB, "Alle vorhandenen Datenordner")
        Me.DatenordnerLB.Visible = False
        '
        'TabControlBABSY
        '
        Me.TabControlBABSY.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlBABSY.Controls.Add(Me.TabPageModule)
        Me.TabControlBABSY.Controls.Add(Me.TabPageVorhandeneDaten)
        Me.TabControlBABSY.Controls.Add(Me.TabPageWordDokumente)
        Me.TabControlBABSY.Controls.Add(Me.TabPageSuchen)
        Me.TabControlBABSY.Controls.Add(Me.TabPageKommissionsDaten)
        Me.TabControlBABSY.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TabControlBABSY.ImageList = Me.ImageList6
        Me.TabControlBABSY.Location = New System.Drawing.Point(4, 52)
        Me.TabControlBABSY.Name = "TabControlBABSY"
        Me.TabControlBABSY.SelectedIndex = 0
        Me.TabControlBABSY.Size = New System.Drawing.Size(1161, 630)
        Me.TabControlBABSY.TabIndex = 0
        Me.TabControlBABSY.TabStop = False
        '
        'TabPageModule
        '
        Me.TabPageModule.Controls.Add(Me.PBDriveType1)
        Me.TabPageModule.Controls.Add(Me.PBDriveType)
        Me.TabPageModule.Controls.Add(Me.InfoLabel1_1)
        Me.TabPageModule.Controls.Add(Me.RTBGarantie)
        Me.TabPageModule.Controls.Add(Me.LabelBildGross)
        Me.TabPageModule.Controls.Add(Me.InfoLB1)
        Me.TabPageModule.Controls.Add(Me.PBNobody)
        Me.TabPageModule.Controls.Add(Me.PB1Bild)
        Me.TabPageModule.Controls.Add(Me.Label16)
        Me.TabPageModule.Controls.Add(Me.InfoLabel5)
        Me.TabPageModule.Controls.Add(Me.PBar2)
        Me.TabPageModule.Controls.Add(Me.InfoLabel6)
        Me.TabPageModule.Controls.Add(Me.Button10)
        Me.TabPageModule.Controls.Add(Me.Button9)
        Me.TabPageModule.Controls.Add(Me.InfoLabel1)
        Me.TabPageModule.Controls.Add(Me.TreeView1)
        Me.TabPageModule.Controls.Add(Me.LabelAusgabesprache1)
        Me.TabPageModule.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPageModule.ImageIndex = 3
        Me.TabPageModule.Location = New System.Drawing.Point(4, 27)
        Me.TabPageModule.Name = "TabPageModule"
        Me.TabPageModule.Size = New System.Drawing.Size(1153, 599)
        Me.TabPageModule.TabIndex = 0
        Me.TabPageModule.Text = "~Module"
        '
        'PBDriveType1
        '
        Me.PBDriveType1.BackColor = System.Drawing.Color.Transparent
        Me.PBDriveType1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBDriveType1.Image = CType(resources.GetObject("PBDriveType1.Image"), System.Drawing.Image)
        Me.PBDriveType1.Location = New System.Drawing.Point(1007, 55)
        Me.PBDriveType1.Name = "PBDriveType1"
        Me.PBDriveType1.Size = New System.Drawing.Size(75, 54)
        Me.PBDriveType1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBDriveType1.TabIndex = 197
        Me.PBDriveType1.TabStop = False
        '
        'PBDriveType
        '
        Me.PBDriveType.BackColor = System.Drawing.Color.Transparent
        Me.PBDriveType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBDriveType.Image = CType(resources.GetObject("PBDriveType.Image"), System.Drawing.Image)
        Me.PBDriveType.Location = New System.Drawing.Point(997, 116)
        Me.PBDriveType.Name = "PBDriveType"
        Me.PBDriveType.Size = New System.Drawing.Size(75, 54)
        Me.PBDriveType.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PBDriveType.TabIndex = 124
        Me.PBDriveType.TabStop = False
        '
        'InfoLabel1_1
        '
        Me.InfoLabel1_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoLabel1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.InfoLabel1_1.Location = New System.Drawing.Point(645, 568)
        Me.InfoLabel1_1.Name = "InfoLabel1_1"
        Me.InfoLabel1_1.Size = New System.Drawing.Size(212, 16)
        Me.InfoLabel1_1.TabIndex = 123
        Me.InfoLabel1_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RTBGarantie
        '
        Me.RTBGarantie.BackColor = System.Drawing.SystemColors.Info
        Me.RTBGarantie.Location = New System.Drawing.Point(587, 97)
        Me.RTBGarantie.Name = "RTBGarantie"
        Me.RTBGarantie.Size = New System.Drawing.Size(235, 64)
        Me.RTBGarantie.TabIndex = 122
        Me.RTBGarantie.Text = ""
        Me.RTBGarantie.Visible = False
        '
        'LabelBildGross
        '
        Me.LabelBildGross.BackColor = System.Drawing.Color.Yellow
        Me.LabelBildGross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelBildGross.Location = New System.Drawing.Point(190, 232)
        Me.LabelBildGross.Name = "LabelBildGross"
        Me.LabelBildGross.Size = New System.Drawing.Size(560, 20)
        Me.LabelBildGross.TabIndex = 78
        Me.LabelBildGross.Visible = False
        '
        'InfoLB1
        '
        Me.InfoLB1.BackColor = System.Drawing.Color.Yellow
        Me.InfoLB1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLB1.HorizontalScrollbar = True
        Me.InfoLB1.ItemHeight = 14
        Me.InfoLB1.Location = New System.Drawing.Point(190, 255)
        Me.InfoLB1.Name = "InfoLB1"
        Me.InfoLB1.Size = New System.Drawing.Size(560, 158)
        Me.InfoLB1.TabIndex = 2
        Me.InfoLB1.Visible = False
        '
        'PBNobody
        '
        Me.PBNobody.Image = CType(resources.GetObject("PBNobody.Image"), System.Drawing.Image)
        Me.PBNobody.Location = New System.Drawing.Point(716, 68)
        Me.PBNobody.Name = "PBNobody"
        Me.PBNobody.Size = New System.Drawing.Size(100, 20)
        Me.PBNobody.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PBNobody.TabIndex = 79
        Me.PBNobody.TabStop = False
        Me.PBNobody.Visible = False
        '
        'PB1Bild
        '
        Me.PB1Bild.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB1Bild.BackgroundImage = CType(resources.GetObject("PB1Bild.BackgroundImage"), System.Drawing.Image)
        Me.PB1Bild.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.HelpProvider1.SetHelpKeyword(Me.PB1Bild, "")
        Me.PB1Bild.Location = New System.Drawing.Point(856, 56)
        Me.PB1Bild.Name = "PB1Bild"
        Me.HelpProvider1.SetShowHelp(Me.PB1Bild, True)
        Me.PB1Bild.Size = New System.Drawing.Size(291, 528)
        Me.PB1Bild.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PB1Bild.TabIndex = 75
        Me.PB1Bild.TabStop = False
        '
        'Label16
        '
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Location = New System.Drawing.Point(4, 28)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 24)
        Me.Label16.TabIndex = 121
        '
        'InfoLabel5
        '
        Me.InfoLabel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoLabel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.InfoLabel5.ForeColor = System.Drawing.Color.Blue
        Me.InfoLabel5.Location = New System.Drawing.Point(44, 8)
        Me.InfoLabel5.Name = "InfoLabel5"
        Me.InfoLabel5.Size = New System.Drawing.Size(813, 20)
        Me.InfoLabel5.TabIndex = 117
        Me.InfoLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PBar2
        '
        Me.PBar2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBar2.Location = New System.Drawing.Point(857, 8)
        Me.PBar2.Name = "PBar2"
        Me.PBar2.Size = New System.Drawing.Size(289, 20)
        Me.PBar2.TabIndex = 77
        '
        'InfoLabel6
        '
        Me.InfoLabel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoLabel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.InfoLabel6.ForeColor = System.Drawing.Color.Red
        Me.InfoLabel6.Location = New System.Drawing.Point(44, 28)
        Me.InfoLabel6.Name = "InfoLabel6"
        Me.InfoLabel6.Size = New System.Drawing.Size(813, 24)
        Me.InfoLabel6.TabIndex = 118
        Me.InfoLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button10
        '
        Me.Button10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Image = CType(resources.GetObject("Button10.Image"), System.Drawing.Image)
        Me.Button10.Location = New System.Drawing.Point(24, 8)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(20, 21)
        Me.Button10.TabIndex = 95
        Me.Button10.TabStop = False
        '
        'Button9
        '
        Me.Button9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Image = CType(resources.GetObject("Button9.Image"), System.Drawing.Image)
        Me.Button9.Location = New System.Drawing.Point(4, 8)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(20, 21)
        Me.Button9.TabIndex = 94
        Me.Button9.TabStop = False
        '
        'InfoLabel1
        '
        Me.InfoLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.InfoLabel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.InfoLabel1.Location = New System.Drawing.Point(4, 568)
        Me.InfoLabel1.Name = "InfoLabel1"
        Me.InfoLabel1.Size = New System.Drawing.Size(639, 16)
        Me.InfoLabel1.TabIndex = 3
        Me.InfoLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.BackColor = System.Drawing.Color.Linen
        Me.TreeView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpProvider1.SetHelpKeyword(Me.TreeView1, "Module")
        Me.HelpProvider1.SetHelpNavigator(Me.TreeView1, System.Windows.Forms.HelpNavigator.KeywordIndex)
        Me.HelpProvider1.SetHelpString(Me.TreeView1, "")
        Me.TreeView1.HotTracking = True
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList6_100Prozent
        Me.TreeView1.Location = New System.Drawing.Point(4, 56)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 0
        Me.HelpProvider1.SetShowHelp(Me.TreeView1, True)
        Me.TreeView1.Size = New System.Drawing.Size(853, 512)
        Me.TreeView1.TabIndex = 0
        '
        'ImageList6_100Prozent
        '
        Me.ImageList6_100Prozent.ImageStream = CType(resources.GetObject("ImageList6_100Prozent.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList6_100Prozent.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList6_100Prozent.Images.SetKeyName(0, "Folder.bmp")
        Me.ImageList6_100Prozent.Images.SetKeyName(1, "sizing.ico")
        Me.ImageList6_100Prozent.Images.SetKeyName(2, "Units.bmp")
        Me.ImageList6_100Prozent.Images.SetKeyName(3, "Open file.bmp")
        Me.ImageList6_100Prozent.Images.SetKeyName(4, "antr.ico")
        Me.ImageList6_100Prozent.Images.SetKeyName(5, "Edit page.bmp")
        Me.ImageList6_100Prozent.Images.SetKeyName(6, "Rechner.ico")
        Me.ImageList6_100Prozent.Images.SetKeyName(7, "Form.bmp")
        Me.ImageList6_100Prozent.Images.SetKeyName(8, "List.bmp")
        Me.ImageList6_100Prozent.Images.SetKeyName(9, "Gussteil1.bmp")
        Me.ImageList6_100Prozent.Images.SetKeyName(10, "")
        Me.ImageList6_100Prozent.Images.SetKeyName(11, "Writing pencil.bmp")
        Me.ImageList6_100Prozent.Images.SetKeyName(12, "or33.ico")
        '
        'LabelAusgabesprache1
        '
        Me.LabelAusgabesprache1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelAusgabesprache1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAusgabesprache1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelAusgabesprache1.ForeColor = System.Drawing.Color.Blue
        Me.LabelAusgabesprache1.Location = New System.Drawing.Point(857, 28)
        Me.LabelAusgabesprache1.Name = "LabelAusgabesprache1"
        Me.LabelAusgabesprache1.Size = New System.Drawing.Size(289, 24)
        Me.LabelAusgabesprache1.TabIndex = 91
        Me.LabelAusgabesprache1.Text = "~Ausgabesprache"
        Me.LabelAusgabesprache1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPageVorhandeneDaten
        '
        Me.TabPageVorhandeneDaten.Controls.Add(Me.ButtonAModus1)
        Me.TabPageVorhandeneDaten.Controls.Add(Me.GB2)
        Me.TabPageVorhandeneDaten.Controls.Add(Me.LabelAllgemeineInfos)
        Me.TabPageVorhandeneDaten.Controls.Add(Me.Label1_0)
        Me.TabPageVorhandeneDaten.Controls.Add(Me.Button17)
        Me.TabPageVorhandeneDaten.Controls.Add(Me.InfoLabel3)
        Me.TabPageVorhandeneDaten.Controls.Add(Me.TBSuchText)
        Me.TabPageVorhandeneDaten.Controls.Add(Me.ButtonAModus)
        Me.TabPageVorhandeneDaten.Controls.Add(Me.InfoLabel4)
        Me.TabPageVorhandeneDaten.Controls.Add(Me.LabelAusgabesprache2)
        Me.TabPageVorhandeneDaten.Controls.Add(Me.CB2)
        Me.TabPageVorhandeneDaten.Controls.Add(Me.Button11)
        Me.TabPageVorhandeneDaten.Controls.Add(Me.Button12)
        Me.TabPageVorhandeneDaten.Controls.Add(Me.PictureBox5)
        Me.TabPageVorhandeneDaten.Controls.Add(Me.Panel1)
        Me.TabPageVorhandeneDaten.Controls.Add(Me.Panel3)
        Me.TabPageVorhandeneDaten.Controls.Add(Me.Label5)
        Me.TabPageVorhandeneDaten.Controls.Add(Me.cbReporterstellung)
        Me.TabPageVorhandeneDaten.Controls.Add(Me.GB1)
        Me.TabPageVorhandeneDaten.Controls.Add(Me.PBar1)
        Me.TabPageVorhandeneDaten.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPageVorhandeneDaten.ImageIndex = 2
        Me.TabPageVorhandeneDaten.Location = New System.Drawing.Point(4, 27)
        Me.TabPageVorhandeneDaten.Name = "TabPageVorhandeneDaten"
        Me.TabPageVorhandeneDaten.Size = New System.Drawing.Size(1153, 599)
        Me.TabPageVorhandeneDaten.TabIndex = 1
        Me.TabPageVorhandeneDaten.Text = "~Vorhandene Daten"
        '
        'ButtonAModus1
        '
        Me.ButtonAModus1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonAModus1.Location = New System.Drawing.Point(4, 8)
        Me.ButtonAModus1.Name = "ButtonAModus1"
        Me.ButtonAModus1.Size = New System.Drawing.Size(17, 20)
        Me.ButtonAModus1.TabIndex = 120
        Me.ButtonAModus1.TabStop = False
        Me.ButtonAModus1.Text = "~AModus1"
        '
        'GB2
        '
        Me.GB2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GB2.Controls.Add(Me.BSortUnDo)
        Me.GB2.Location = New System.Drawing.Point(438, 536)
        Me.GB2.Name = "GB2"
        Me.GB2.Size = New System.Drawing.Size(51, 52)
        Me.GB2.TabIndex = 119
        Me.GB2.TabStop = False
        Me.GB2.Visible = False
        '
        'BSortUnDo
        '
        Me.BSortUnDo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BSortUnDo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BSortUnDo.Image = CType(resources.GetObject("BSortUnDo.Image"), System.Drawing.Image)
        Me.BSortUnDo.Location = New System.Drawing.Point(5, 10)
        Me.BSortUnDo.Name = "BSortUnDo"
        Me.BSortUnDo.Size = New System.Drawing.Size(41, 38)
        Me.BSortUnDo.TabIndex = 1
        Me.BSortUnDo.TabStop = False
        '
        'LabelAllgemeineInfos
        '
        Me.LabelAllgemeineInfos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelAllgemeineInfos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAllgemeineInfos.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAllgemeineInfos.ForeColor = System.Drawing.Color.Blue
        Me.LabelAllgemeineInfos.Image = CType(resources.GetObject("LabelAllgemeineInfos.Image"), System.Drawing.Image)
        Me.LabelAllgemeineInfos.Location = New System.Drawing.Point(488, 8)
        Me.LabelAllgemeineInfos.Name = "LabelAllgemeineInfos"
        Me.LabelAllgemeineInfos.Size = New System.Drawing.Size(457, 44)
        Me.LabelAllgemeineInfos.TabIndex = 22
        Me.LabelAllgemeineInfos.Text = "~FreePDF läuft noch"
        Me.LabelAllgemeineInfos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelAllgemeineInfos.Visible = False
        '
        'Label1_0
        '
        Me.Label1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_0.Location = New System.Drawing.Point(78, 8)
        Me.Label1_0.Name = "Label1_0"
        Me.Label1_0.Size = New System.Drawing.Size(229, 20)
        Me.Label1_0.TabIndex = 118
        Me.Label1_0.Text = "~Anzeigemodus Datenordner :"
        Me.Label1_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button17
        '
        Me.Button17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button17.Location = New System.Drawing.Point(248, 31)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(59, 21)
        Me.Button17.TabIndex = 1
        Me.Button17.TabStop = False
        Me.Button17.Text = "~Suche"
        '
        'InfoLabel3
        '
        Me.InfoLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoLabel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.InfoLabel3.ForeColor = System.Drawing.Color.Blue
        Me.InfoLabel3.Location = New System.Drawing.Point(308, 8)
        Me.InfoLabel3.Name = "InfoLabel3"
        Me.InfoLabel3.Size = New System.Drawing.Size(637, 20)
        Me.InfoLabel3.TabIndex = 13
        Me.InfoLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TBSuchText
        '
        Me.TBSuchText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBSuchText.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TBSuchText.Location = New System.Drawing.Point(78, 31)
        Me.TBSuchText.Name = "TBSuchText"
        Me.TBSuchText.Size = New System.Drawing.Size(170, 20)
        Me.TBSuchText.TabIndex = 0
        Me.TBSuchText.TabStop = False
        '
        'ButtonAModus
        '
        Me.ButtonAModus.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonAModus.Location = New System.Drawing.Point(20, 8)
        Me.ButtonAModus.Name = "ButtonAModus"
        Me.ButtonAModus.Size = New System.Drawing.Size(57, 20)
        Me.ButtonAModus.TabIndex = 114
        Me.ButtonAModus.TabStop = False
        Me.ButtonAModus.Text = "~AModus"
        '
        'InfoLabel4
        '
        Me.InfoLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoLabel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.InfoLabel4.ForeColor = System.Drawing.Color.Red
        Me.InfoLabel4.Location = New System.Drawing.Point(308, 28)
        Me.InfoLabel4.Name = "InfoLabel4"
        Me.InfoLabel4.Size = New System.Drawing.Size(637, 24)
        Me.InfoLabel4.TabIndex = 115
        Me.InfoLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelAusgabesprache2
        '
        Me.LabelAusgabesprache2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelAusgabesprache2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAusgabesprache2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelAusgabesprache2.ForeColor = System.Drawing.Color.Blue
        Me.LabelAusgabesprache2.Location = New System.Drawing.Point(945, 28)
        Me.LabelAusgabesprache2.Name = "LabelAusgabesprache2"
        Me.LabelAusgabesprache2.Size = New System.Drawing.Size(208, 24)
        Me.LabelAusgabesprache2.TabIndex = 117
        Me.LabelAusgabesprache2.Text = "~Ausgabesprache"
        Me.LabelAusgabesprache2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB2
        '
        Me.CB2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CB2.ForeColor = System.Drawing.Color.Blue
        Me.CB2.Location = New System.Drawing.Point(116, 544)
        Me.CB2.Name = "CB2"
        Me.CB2.Size = New System.Drawing.Size(148, 16)
        Me.CB2.TabIndex = 5
        Me.CB2.TabStop = False
        Me.CB2.Text = "~Dokumente Drucken "
        '
        'Button11
        '
        Me.Button11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Image = CType(resources.GetObject("Button11.Image"), System.Drawing.Image)
        Me.Button11.Location = New System.Drawing.Point(24, 31)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(20, 21)
        Me.Button11.TabIndex = 109
        Me.Button11.TabStop = False
        '
        'Button12
        '
        Me.Button12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.Image = CType(resources.GetObject("Button12.Image"), System.Drawing.Image)
        Me.Button12.Location = New System.Drawing.Point(4, 31)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(20, 21)
        Me.Button12.TabIndex = 108
        Me.Button12.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(495, 553)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(7, 6)
        Me.PictureBox5.TabIndex = 27
        Me.PictureBox5.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Location = New System.Drawing.Point(509, 244)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(612, 262)
        Me.Panel1.TabIndex = 49
        Me.Panel1.Visible = False
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.LabelInfo1_9)
        Me.Panel2.Controls.Add(Me.LabelInfo1_8)
        Me.Panel2.Controls.Add(Me.LabelInfo1_7)
        Me.Panel2.Controls.Add(Me.LabelInfo1_6)
        Me.Panel2.Controls.Add(Me.LabelInfo1_5)
        Me.Panel2.Controls.Add(Me.LabelInfo1_4)
        Me.Panel2.Controls.Add(Me.LabelInfo1_3)
        Me.Panel2.Controls.Add(Me.LabelInfo1_2)
        Me.Panel2.Controls.Add(Me.LabelInfo1_1)
        Me.Panel2.Controls.Add(Me.LabelInfo1_0)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(610, 260)
        Me.Panel2.TabIndex = 5
        '
        'LabelInfo1_9
        '
        Me.LabelInfo1_9.BackColor = System.Drawing.Color.Transparent
        Me.LabelInfo1_9.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.LabelInfo1_9.ImageIndex = 16
        Me.LabelInfo1_9.ImageList = Me.ImageList2
        Me.LabelInfo1_9.Location = New System.Drawing.Point(4, 229)
        Me.LabelInfo1_9.Name = "LabelInfo1_9"
        Me.LabelInfo1_9.Size = New System.Drawing.Size(596, 24)
        Me.LabelInfo1_9.TabIndex = 9
        Me.LabelInfo1_9.Text = "             ~PDF-Report, Kein Datendokument vorhanden"
        Me.LabelInfo1_9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        Me.ImageList2.Images.SetKeyName(3, "")
        Me.ImageList2.Images.SetKeyName(4, "")
        Me.ImageList2.Images.SetKeyName(5, "")
        Me.ImageList2.Images.SetKeyName(6, "")
        Me.ImageList2.Images.SetKeyName(7, "")
        Me.ImageList2.Images.SetKeyName(8, "")
        Me.ImageList2.Images.SetKeyName(9, "")
        Me.ImageList2.Images.SetKeyName(10, "")
        Me.ImageList2.Images.SetKeyName(11, "")
        Me.ImageList2.Images.SetKeyName(12, "")
        Me.ImageList2.Images.SetKeyName(13, "")
        Me.ImageList2.Images.SetKeyName(14, "")
        Me.ImageList2.Images.SetKeyName(15, "")
        Me.ImageList2.Images.SetKeyName(16, "")
        Me.ImageList2.Images.SetKeyName(17, "Runapplication1.bmp")
        '
        'LabelInfo1_8
        '
        Me.LabelInfo1_8.BackColor = System.Drawing.Color.Transparent
        Me.LabelInfo1_8.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.LabelInfo1_8.ImageIndex = 14
        Me.LabelInfo1_8.ImageList = Me.ImageList2
        Me.LabelInfo1_8.Location = New System.Drawing.Point(4, 204)
        Me.LabelInfo1_8.Name = "LabelInfo1_8"
        Me.LabelInfo1_8.Size = New System.Drawing.Size(596, 24)
        Me.LabelInfo1_8.TabIndex = 8
        Me.LabelInfo1_8.Text = "             ~Report, Kein Worddokument vorhanden"
        Me.LabelInfo1_8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelInfo1_7
        '
        Me.LabelInfo1_7.BackColor = System.Drawing.Color.Transparent
        Me.LabelInfo1_7.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.LabelInfo1_7.ImageIndex = 15
        Me.LabelInfo1_7.ImageList = Me.ImageList2
        Me.LabelInfo1_7.Location = New System.Drawing.Point(4, 179)
        Me.LabelInfo1_7.Name = "LabelInfo1_7"
        Me.LabelInfo1_7.Size = New System.Drawing.Size(596, 24)
        Me.LabelInfo1_7.TabIndex = 7
        Me.LabelInfo1_7.Text = "             ~Report, Sonder Worddokument vorhanden"
        Me.LabelInfo1_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelInfo1_6
        '
        Me.LabelInfo1_6.BackColor = System.Drawing.Color.Transparent
        Me.LabelInfo1_6.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.LabelInfo1_6.ImageIndex = 13
        Me.LabelInfo1_6.ImageList = Me.ImageList2
        Me.LabelInfo1_6.Location = New System.Drawing.Point(4, 154)
        Me.LabelInfo1_6.Name = "LabelInfo1_6"
        Me.LabelInfo1_6.Size = New System.Drawing.Size(596, 24)
        Me.LabelInfo1_6.TabIndex = 6
        Me.LabelInfo1_6.Text = "             ~Report, Standard Worddokument vorhanden"
        Me.LabelInfo1_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelInfo1_5
        '
        Me.LabelInfo1_5.BackColor = System.Drawing.Color.Transparent
        Me.LabelInfo1_5.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.LabelInfo1_5.ImageIndex = 10
        Me.LabelInfo1_5.ImageList = Me.ImageList2
        Me.LabelInfo1_5.Location = New System.Drawing.Point(4, 129)
        Me.LabelInfo1_5.Name = "LabelInfo1_5"
        Me.LabelInfo1_5.Size = New System.Drawing.Size(596, 24)
        Me.LabelInfo1_5.TabIndex = 5
        Me.LabelInfo1_5.Text = "             ~Deckblatt, Kein Worddokument vorhanden"
        Me.LabelInfo1_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelInfo1_4
        '
        Me.LabelInfo1_4.BackColor = System.Drawing.Color.Transparent
        Me.LabelInfo1_4.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.LabelInfo1_4.ImageIndex = 11
        Me.LabelInfo1_4.ImageList = Me.ImageList2
        Me.LabelInfo1_4.Location = New System.Drawing.Point(4, 104)
        Me.LabelInfo1_4.Name = "LabelInfo1_4"
        Me.LabelInfo1_4.Size = New System.Drawing.Size(596, 24)
        Me.LabelInfo1_4.TabIndex = 4
        Me.LabelInfo1_4.Text = "             ~Deckblatt, Sonder Worddokument vorhanden"
        Me.LabelInfo1_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelInfo1_3
        '
        Me.LabelInfo1_3.BackColor = System.Drawing.Color.Transparent
        Me.LabelInfo1_3.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.LabelInfo1_3.ImageIndex = 9
        Me.LabelInfo1_3.ImageList = Me.ImageList2
        Me.LabelInfo1_3.Location = New System.Drawing.Point(4, 79)
        Me.LabelInfo1_3.Name = "LabelInfo1_3"
        Me.LabelInfo1_3.Size = New System.Drawing.Size(596, 24)
        Me.LabelInfo1_3.TabIndex = 3
        Me.LabelInfo1_3.Text = "             ~Deckblatt, Standard Worddokument vorhanden"
        Me.LabelInfo1_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelInfo1_2
        '
        Me.LabelInfo1_2.BackColor = System.Drawing.Color.Transparent
        Me.LabelInfo1_2.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.LabelInfo1_2.ImageIndex = 5
        Me.LabelInfo1_2.ImageList = Me.ImageList2
        Me.LabelInfo1_2.Location = New System.Drawing.Point(4, 54)
        Me.LabelInfo1_2.Name = "LabelInfo1_2"
        Me.LabelInfo1_2.Size = New System.Drawing.Size(596, 24)
        Me.LabelInfo1_2.TabIndex = 2
        Me.LabelInfo1_2.Text = "             ~DatenDatei, Kein Worddokument vorhanden"
        Me.LabelInfo1_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelInfo1_1
        '
        Me.LabelInfo1_1.BackColor = System.Drawing.Color.Transparent
        Me.LabelInfo1_1.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.LabelInfo1_1.ImageIndex = 7
        Me.LabelInfo1_1.ImageList = Me.ImageList2
        Me.LabelInfo1_1.Location = New System.Drawing.Point(4, 29)
        Me.LabelInfo1_1.Name = "LabelInfo1_1"
        Me.LabelInfo1_1.Size = New System.Drawing.Size(596, 24)
        Me.LabelInfo1_1.TabIndex = 1
        Me.LabelInfo1_1.Text = "             ~DatenDatei, Sonder Worddokument vorhanden"
        Me.LabelInfo1_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelInfo1_0
        '
        Me.LabelInfo1_0.BackColor = System.Drawing.Color.Transparent
        Me.LabelInfo1_0.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.LabelInfo1_0.ImageIndex = 4
        Me.LabelInfo1_0.ImageList = Me.ImageList2
        Me.LabelInfo1_0.Location = New System.Drawing.Point(4, 4)
        Me.LabelInfo1_0.Name = "LabelInfo1_0"
        Me.LabelInfo1_0.Size = New System.Drawing.Size(596, 24)
        Me.LabelInfo1_0.TabIndex = 0
        Me.LabelInfo1_0.Text = "             ~DatenDatei, Standard Worddokument vorhanden"
        Me.LabelInfo1_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.InfoLB6)
        Me.Panel3.Controls.Add(Me.InfoLB4)
        Me.Panel3.Controls.Add(Me.TBPosition)
        Me.Panel3.Controls.Add(Me.InfoLB3)
        Me.Panel3.Controls.Add(Me.InfoLB_Babsy32_prg)
        Me.Panel3.Controls.Add(Me.InfoLB7)
        Me.Panel3.Controls.Add(Me.LabelErweitert)
        Me.Panel3.Controls.Add(Me.InfoLB8_2)
        Me.Panel3.Controls.Add(Me.FREEPDF_CB1)
        Me.Panel3.Controls.Add(Me.FREEPDF_LB1)
        Me.Panel3.Controls.Add(Me.Einfuegen_LB)
        Me.Panel3.Controls.Add(Me.InfoLB5)
        Me.Panel3.Controls.Add(Me.Infolb8_1)
        Me.Panel3.Controls.Add(Me.InfoLB8)
        Me.Panel3.Controls.Add(Me.LVReport)
        Me.Panel3.Controls.Add(Me.Splitter1)
        Me.Panel3.Controls.Add(Me.TreeView2)
        Me.Panel3.Controls.Add(Me.InfoWORD)
        Me.Panel3.Location = New System.Drawing.Point(4, 56)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1148, 480)
        Me.Panel3.TabIndex = 47
        '
        'InfoLB6
        '
        Me.InfoLB6.BackColor = System.Drawing.SystemColors.Info
        Me.InfoLB6.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLB6.HorizontalScrollbar = True
        Me.InfoLB6.ItemHeight = 14
        Me.InfoLB6.Location = New System.Drawing.Point(271, 88)
        Me.InfoLB6.Name = "InfoLB6"
        Me.InfoLB6.Size = New System.Drawing.Size(216, 88)
        Me.InfoLB6.Sorted = True
        Me.InfoLB6.TabIndex = 21
        Me.InfoLB6.Visible = False
        '
        'InfoLB4
        '
        Me.InfoLB4.BackColor = System.Drawing.SystemColors.Info
        Me.InfoLB4.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLB4.HorizontalScrollbar = True
        Me.InfoLB4.ItemHeight = 14
        Me.InfoLB4.Location = New System.Drawing.Point(393, 332)
        Me.InfoLB4.Name = "InfoLB4"
        Me.InfoLB4.Size = New System.Drawing.Size(116, 18)
        Me.InfoLB4.Sorted = True
        Me.InfoLB4.TabIndex = 19
        Me.InfoLB4.Visible = False
        '
        'TBPosition
        '
        Me.TBPosition.Location = New System.Drawing.Point(382, 259)
        Me.TBPosition.MaxLength = 5
        Me.TBPosition.Name = "TBPosition"
        Me.TBPosition.Size = New System.Drawing.Size(80, 20)
        Me.TBPosition.TabIndex = 122
        Me.TBPosition.Visible = False
        '
        'InfoLB3
        '
        Me.InfoLB3.BackColor = System.Drawing.SystemColors.Info
        Me.InfoLB3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLB3.HorizontalScrollbar = True
        Me.InfoLB3.ItemHeight = 14
        Me.InfoLB3.Location = New System.Drawing.Point(191, 155)
        Me.InfoLB3.Name = "InfoLB3"
        Me.InfoLB3.Size = New System.Drawing.Size(436, 74)
        Me.InfoLB3.Sorted = True
        Me.InfoLB3.TabIndex = 9
        Me.InfoLB3.Visible = False
        '
        'InfoLB_Babsy32_prg
        '
        Me.InfoLB_Babsy32_prg.BackColor = System.Drawing.SystemColors.Info
        Me.InfoLB_Babsy32_prg.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLB_Babsy32_prg.HorizontalScrollbar = True
        Me.InfoLB_Babsy32_prg.ItemHeight = 14
        Me.InfoLB_Babsy32_prg.Location = New System.Drawing.Point(462, 132)
        Me.InfoLB_Babsy32_prg.Name = "InfoLB_Babsy32_prg"
        Me.InfoLB_Babsy32_prg.Size = New System.Drawing.Size(236, 46)
        Me.InfoLB_Babsy32_prg.TabIndex = 5
        Me.InfoLB_Babsy32_prg.Visible = False
        '
        'InfoLB7
        '
        Me.InfoLB7.BackColor = System.Drawing.Color.Yellow
        Me.InfoLB7.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLB7.HorizontalScrollbar = True
        Me.InfoLB7.ItemHeight = 14
        Me.InfoLB7.Location = New System.Drawing.Point(47, 235)
        Me.InfoLB7.Name = "InfoLB7"
        Me.InfoLB7.Size = New System.Drawing.Size(290, 144)
        Me.InfoLB7.Sorted = True
        Me.InfoLB7.TabIndex = 23
        Me.InfoLB7.Visible = False
        '
        'LabelErweitert
        '
        Me.LabelErweitert.BackColor = System.Drawing.Color.Yellow
        Me.LabelErweitert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelErweitert.Location = New System.Drawing.Point(692, 44)
        Me.LabelErweitert.Name = "LabelErweitert"
        Me.LabelErweitert.Size = New System.Drawing.Size(96, 20)
        Me.LabelErweitert.TabIndex = 43
        Me.LabelErweitert.Visible = False
        '
        'InfoLB8_2
        '
        Me.InfoLB8_2.BackColor = System.Drawing.SystemColors.Info
        Me.InfoLB8_2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLB8_2.HorizontalScrollbar = True
        Me.InfoLB8_2.ItemHeight = 14
        Me.InfoLB8_2.Location = New System.Drawing.Point(68, 132)
        Me.InfoLB8_2.Name = "InfoLB8_2"
        Me.InfoLB8_2.Size = New System.Drawing.Size(108, 60)
        Me.InfoLB8_2.Sorted = True
        Me.InfoLB8_2.TabIndex = 121
        Me.InfoLB8_2.Visible = False
        '
        'FREEPDF_CB1
        '
        Me.FREEPDF_CB1.BackColor = System.Drawing.SystemColors.Info
        Me.FREEPDF_CB1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FREEPDF_CB1.Location = New System.Drawing.Point(668, 88)
        Me.FREEPDF_CB1.Name = "FREEPDF_CB1"
        Me.FREEPDF_CB1.Size = New System.Drawing.Size(156, 21)
        Me.FREEPDF_CB1.TabIndex = 44
        Me.FREEPDF_CB1.Visible = False
        '
        'FREEPDF_LB1
        '
        Me.FREEPDF_LB1.BackColor = System.Drawing.SystemColors.Info
        Me.FREEPDF_LB1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FREEPDF_LB1.HorizontalScrollbar = True
        Me.FREEPDF_LB1.ItemHeight = 14
        Me.FREEPDF_LB1.Location = New System.Drawing.Point(836, 168)
        Me.FREEPDF_LB1.Name = "FREEPDF_LB1"
        Me.FREEPDF_LB1.Size = New System.Drawing.Size(144, 88)
        Me.FREEPDF_LB1.TabIndex = 45
        Me.FREEPDF_LB1.Visible = False
        '
        'Einfuegen_LB
        '
        Me.Einfuegen_LB.BackColor = System.Drawing.Color.Yellow
        Me.Einfuegen_LB.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Einfuegen_LB.HorizontalScrollbar = True
        Me.Einfuegen_LB.ItemHeight = 14
        Me.Einfuegen_LB.Location = New System.Drawing.Point(228, 36)
        Me.Einfuegen_LB.Name = "Einfuegen_LB"
        Me.Einfuegen_LB.Size = New System.Drawing.Size(436, 18)
        Me.Einfuegen_LB.TabIndex = 48
        Me.Einfuegen_LB.Visible = False
        '
        'InfoLB5
        '
        Me.InfoLB5.BackColor = System.Drawing.SystemColors.Info
        Me.InfoLB5.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLB5.HorizontalScrollbar = True
        Me.InfoLB5.ItemHeight = 14
        Me.InfoLB5.Location = New System.Drawing.Point(392, 294)
        Me.InfoLB5.Name = "InfoLB5"
        Me.InfoLB5.Size = New System.Drawing.Size(140, 18)
        Me.InfoLB5.Sorted = True
        Me.InfoLB5.TabIndex = 20
        Me.InfoLB5.Visible = False
        '
        'Infolb8_1
        '
        Me.Infolb8_1.BackColor = System.Drawing.SystemColors.Info
        Me.Infolb8_1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Infolb8_1.HorizontalScrollbar = True
        Me.Infolb8_1.ItemHeight = 14
        Me.Infolb8_1.Location = New System.Drawing.Point(19, 392)
        Me.Infolb8_1.Name = "Infolb8_1"
        Me.Infolb8_1.Size = New System.Drawing.Size(177, 60)
        Me.Infolb8_1.TabIndex = 108
        Me.Infolb8_1.Visible = False
        '
        'InfoLB8
        '
        Me.InfoLB8.BackColor = System.Drawing.SystemColors.Info
        Me.InfoLB8.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLB8.HorizontalScrollbar = True
        Me.InfoLB8.ItemHeight = 14
        Me.InfoLB8.Location = New System.Drawing.Point(22, 168)
        Me.InfoLB8.Name = "InfoLB8"
        Me.InfoLB8.Size = New System.Drawing.Size(108, 18)
        Me.InfoLB8.TabIndex = 107
        Me.InfoLB8.Visible = False
        '
        'LVReport
        '
        Me.LVReport.BackColor = System.Drawing.Color.Linen
        Me.LVReport.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CH1, Me.CH2, Me.CH3, Me.CH4, Me.CH5, Me.CH6, Me.CH7, Me.CH8, Me.Ch9, Me.CH10, Me.CH11, Me.CH12, Me.CH13, Me.CH14, Me.CH15, Me.CH16})
        Me.LVReport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LVReport.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LVReport.FullRowSelect = True
        Me.LVReport.GridLines = True
        Me.LVReport.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.HelpProvider1.SetHelpKeyword(Me.LVReport, "Vorhandene Daten")
        Me.HelpProvider1.SetHelpNavigator(Me.LVReport, System.Windows.Forms.HelpNavigator.KeywordIndex)
        Me.LVReport.HideSelection = False
        Me.LVReport.Location = New System.Drawing.Point(305, 0)
        Me.LVReport.Name = "LVReport"
        Me.HelpProvider1.SetShowHelp(Me.LVReport, True)
        Me.LVReport.Size = New System.Drawing.Size(841, 478)
        Me.LVReport.SmallImageList = Me.ImageList2
        Me.LVReport.TabIndex = 2
        Me.LVReport.UseCompatibleStateImageBehavior = False
        Me.LVReport.View = System.Windows.Forms.View.Details
        '
        'CH1
        '
        Me.CH1.Text = "~DatenDatei"
        Me.CH1.Width = 350
        '
        'CH2
        '
        Me.CH2.Text = "~Berechnet"
        Me.CH2.Width = 85
        '
        'CH3
        '
        Me.CH3.Text = "~Modul-Bezeichnung"
        Me.CH3.Width = 349
        '
        'CH4
        '
        Me.CH4.Text = "~Modul-Funktion"
        Me.CH4.Width = 350
        '
        'CH5
        '
        Me.CH5.Text = "~Modul-Kennung"
        Me.CH5.Width = 85
        '
        'CH6
        '
        Me.CH6.Text = "~Eigentümer"
        '
        'CH7
        '
        Me.CH7.Text = "~Ersterstellung"
        '
        'CH8
        '
        Me.CH8.Text = "CH8"
        Me.CH8.Width = 0
        '
        'Ch9
        '
        Me.Ch9.Text = "CH9"
        Me.Ch9.Width = 0
        '
        'CH10
        '
        Me.CH10.Text = "CH10"
        Me.CH10.Width = 0
        '
        'CH11
        '
        Me.CH11.Text = "CH11"
        Me.CH11.Width = 0
        '
        'CH12
        '
        Me.CH12.Text = "CH12"
        Me.CH12.Width = 0
        '
        'CH13
        '
        Me.CH13.Text = "CH13"
        Me.CH13.Width = 0
        '
        'CH14
        '
        Me.CH14.Text = "CH14"
        Me.CH14.Width = 0
        '
        'CH15
        '
        Me.CH15.Text = "CH15"
        '
        'CH16
        '
        Me.CH16.Text = "CH16"
        Me.CH16.Width = 0
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(300, 0)
        Me.Splitter1.MinExtra = 100
        Me.Splitter1.MinSize = 0
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(5, 478)
        Me.Splitter1.TabIndex = 109
        Me.Splitter1.TabStop = False
        '
        'TreeView2
        '
        Me.TreeView2.BackColor = System.Drawing.Color.Linen
        Me.TreeView2.Dock = System.Windows.Forms.DockStyle.Left
        Me.HelpProvider1.SetHelpKeyword(Me.TreeView2, "Vorhandene Daten")
        Me.HelpProvider1.SetHelpNavigator(Me.TreeView2, System.Windows.Forms.HelpNavigator.KeywordIndex)
        Me.TreeView2.HideSelection = False
        Me.TreeView2.HotTracking = True
        Me.TreeView2.ImageIndex = 0
        Me.TreeView2.ImageList = Me.ImageList3
        Me.TreeView2.Location = New System.Drawing.Point(0, 0)
        Me.TreeView2.Name = "TreeView2"
        Me.TreeView2.SelectedImageIndex = 1
        Me.HelpProvider1.SetShowHelp(Me.TreeView2, True)
        Me.TreeView2.Size = New System.Drawing.Size(300, 478)
        Me.TreeView2.Sorted = True
        Me.TreeView2.TabIndex = 1
        '
        'ImageList3
        '
        Me.ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList3.Images.SetKeyName(0, "")
        Me.ImageList3.Images.SetKeyName(1, "")
        Me.ImageList3.Images.SetKeyName(2, "")
        '
        'InfoWORD
        '
        Me.InfoWORD.BackColor = System.Drawing.Color.Yellow
        Me.InfoWORD.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoWORD.HorizontalScrollbar = True
        Me.InfoWORD.ItemHeight = 14
        Me.InfoWORD.Location = New System.Drawing.Point(704, 104)
        Me.InfoWORD.Name = "InfoWORD"
        Me.InfoWORD.Size = New System.Drawing.Size(116, 18)
        Me.InfoWORD.TabIndex = 10
        Me.InfoWORD.Visible = False
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Location = New System.Drawing.Point(533, 548)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(612, 36)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "~"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbReporterstellung
        '
        Me.cbReporterstellung.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbReporterstellung.ForeColor = System.Drawing.Color.Blue
        Me.cbReporterstellung.Location = New System.Drawing.Point(276, 544)
        Me.cbReporterstellung.Name = "cbReporterstellung"
        Me.cbReporterstellung.Size = New System.Drawing.Size(148, 16)
        Me.cbReporterstellung.TabIndex = 6
        Me.cbReporterstellung.TabStop = False
        Me.cbReporterstellung.Text = "~Reporterstellung "
        '
        'GB1
        '
        Me.GB1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GB1.Controls.Add(Me.Button13)
        Me.GB1.Controls.Add(Me.Button6)
        Me.GB1.Controls.Add(Me.Button5)
        Me.GB1.Controls.Add(Me.Button4)
        Me.GB1.Enabled = False
        Me.GB1.Location = New System.Drawing.Point(4, 536)
        Me.GB1.Name = "GB1"
        Me.GB1.Size = New System.Drawing.Size(428, 52)
        Me.GB1.TabIndex = 5
        Me.GB1.TabStop = False
        '
        'Button13
        '
        Me.Button13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button13.Enabled = False
        Me.Button13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button13.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button13.Location = New System.Drawing.Point(112, 28)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(152, 20)
        Me.Button13.TabIndex = 3
        Me.Button13.Text = "~Dokumente Drucken"
        '
        'Button6
        '
        Me.Button6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button6.Enabled = False
        Me.Button6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button6.Location = New System.Drawing.Point(272, 28)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(152, 20)
        Me.Button6.TabIndex = 4
        Me.Button6.Text = "~Report erstellen"
        '
        'Button5
        '
        Me.Button5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button5.Location = New System.Drawing.Point(4, 29)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(96, 20)
        Me.Button5.TabIndex = 2
        Me.Button5.Text = "~Alle löschen"
        '
        'Button4
        '
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button4.Location = New System.Drawing.Point(4, 8)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(96, 20)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "~Alle markieren"
        '
        'PBar1
        '
        Me.PBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBar1.Location = New System.Drawing.Point(945, 8)
        Me.PBar1.Name = "PBar1"
        Me.PBar1.Size = New System.Drawing.Size(208, 20)
        Me.PBar1.TabIndex = 14
        '
        'TabPageWordDokumente
        '
        Me.TabPageWordDokumente.Controls.Add(Me.Button18)
        Me.TabPageWordDokumente.Controls.Add(Me.LVReport1)
        Me.TabPageWordDokumente.Controls.Add(Me.RTB1)
        Me.TabPageWordDokumente.Controls.Add(Me.RTB2)
        Me.TabPageWordDokumente.Controls.Add(Me.InfoLabel2)
        Me.TabPageWordDokumente.Controls.Add(Me.LabelAusgabesprache)
        Me.TabPageWordDokumente.Controls.Add(Me.InfoLabel7)
        Me.TabPageWordDokumente.Controls.Add(Me.LabelModulKennung)
        Me.TabPageWordDokumente.Controls.Add(Me.LabelZeile)
        Me.TabPageWordDokumente.Controls.Add(Me.Button3)
        Me.TabPageWordDokumente.Controls.Add(Me.GroupBox1)
        Me.TabPageWordDokumente.Controls.Add(Me.PBar3)
        Me.TabPageWordDokumente.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPageWordDokumente.ImageIndex = 1
        Me.TabPageWordDokumente.Location = New System.Drawing.Point(4, 27)
        Me.TabPageWordDokumente.Name = "TabPageWordDokumente"
        Me.TabPageWordDokumente.Size = New System.Drawing.Size(1153, 599)
        Me.TabPageWordDokumente.TabIndex = 2
        Me.TabPageWordDokumente.Text = "~WORD-Dokumente"
        '
        'Button18
        '
        Me.Button18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button18.Image = CType(resources.GetObject("Button18.Image"), System.Drawing.Image)
        Me.Button18.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button18.Location = New System.Drawing.Point(761, 480)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(391, 52)
        Me.Button18.TabIndex = 19
        Me.Button18.Text = "~Ausgabesprache der WORD-Dokumente prüfen"
        '
        'LVReport1
        '
        Me.LVReport1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LVReport1.BackColor = System.Drawing.Color.Linen
        Me.LVReport1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHa1, Me.CHa2, Me.CHa3, Me.CHa4, Me.CHa5, Me.CHa6, Me.CHa7, Me.CHa8, Me.CHa9, Me.CHa10, Me.CHa11, Me.CHa12, Me.CHa13, Me.CHa14, Me.CHa15, Me.CHa16})
        Me.LVReport1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LVReport1.FullRowSelect = True
        Me.LVReport1.GridLines = True
        Me.LVReport1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.HelpProvider1.SetHelpKeyword(Me.LVReport1, "WORD-Dokumente")
        Me.HelpProvider1.SetHelpNavigator(Me.LVReport1, System.Windows.Forms.HelpNavigator.KeywordIndex)
        Me.LVReport1.HideSelection = False
        Me.LVReport1.Location = New System.Drawing.Point(4, 56)
        Me.LVReport1.MultiSelect = False
        Me.LVReport1.Name = "LVReport1"
        Me.HelpProvider1.SetShowHelp(Me.LVReport1, True)
        Me.LVReport1.Size = New System.Drawing.Size(1148, 280)
        Me.LVReport1.SmallImageList = Me.ImageList2
        Me.LVReport1.TabIndex = 16
        Me.LVReport1.UseCompatibleStateImageBehavior = False
        Me.LVReport1.View = System.Windows.Forms.View.Details
        '
        'CHa1
        '
        Me.CHa1.Text = "~DatenDatei"
        Me.CHa1.Width = 350
        '
        'CHa2
        '
        Me.CHa2.Text = "~Berechnet"
        Me.CHa2.Width = 85
        '
        'CHa3
        '
        Me.CHa3.Text = "~Modul-Bezeichnung"
        Me.CHa3.Width = 350
        '
        'CHa4
        '
        Me.CHa4.Text = "~Modul-Funktion"
        Me.CHa4.Width = 350
        '
        'CHa5
        '
        Me.CHa5.Text = "~Modul-Kennung"
        Me.CHa5.Width = 85
        '
        'CHa6
        '
        Me.CHa6.Text = "~Eigentümer"
        '
        'CHa7
        '
        Me.CHa7.Text = "~Ersterstellung"
        '
        'CHa8
        '
        Me.CHa8.Text = ""
        Me.CHa8.Width = 0
        '
        'CHa9
        '
        Me.CHa9.Text = ""
        Me.CHa9.Width = 0
        '
        'CHa10
        '
        Me.CHa10.Text = "CHa10"
        Me.CHa10.Width = 0
        '
        'CHa11
        '
        Me.CHa11.Text = "CHa11"
        Me.CHa11.Width = 0
        '
        'CHa12
        '
        Me.CHa12.Text = "CHa12"
        Me.CHa12.Width = 0
        '
        'CHa13
        '
        Me.CHa13.Text = "CHa13"
        Me.CHa13.Width = 0
        '
        'CHa14
        '
        Me.CHa14.Text = "CHa14"
        Me.CHa14.Width = 0
        '
        'CHa15
        '
        Me.CHa15.Text = "CHa15"
        '
        'CHa16
        '
        Me.CHa16.Text = "CHa16"
        Me.CHa16.Width = 0
        '
        'RTB1
        '
        Me.RTB1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RTB1.BackColor = System.Drawing.Color.White
        Me.RTB1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RTB1.Location = New System.Drawing.Point(4, 344)
        Me.RTB1.Name = "RTB1"
        Me.RTB1.Size = New System.Drawing.Size(748, 128)
        Me.RTB1.TabIndex = 17
        Me.RTB1.TabStop = False
        Me.RTB1.Text = ""
        Me.RTB1.WordWrap = False
        '
        'RTB2
        '
        Me.RTB2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RTB2.BackColor = System.Drawing.SystemColors.Info
        Me.RTB2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RTB2.Location = New System.Drawing.Point(761, 344)
        Me.RTB2.Name = "RTB2"
        Me.RTB2.Size = New System.Drawing.Size(391, 128)
        Me.RTB2.TabIndex = 49
        Me.RTB2.TabStop = False
        Me.RTB2.Text = ""
        Me.RTB2.WordWrap = False
        '
        'InfoLabel2
        '
        Me.InfoLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoLabel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.InfoLabel2.ForeColor = System.Drawing.Color.Blue
        Me.InfoLabel2.Location = New System.Drawing.Point(4, 8)
        Me.InfoLabel2.Name = "InfoLabel2"
        Me.InfoLabel2.Size = New System.Drawing.Size(861, 20)
        Me.InfoLabel2.TabIndex = 14
        Me.InfoLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelAusgabesprache
        '
        Me.LabelAusgabesprache.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelAusgabesprache.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAusgabesprache.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelAusgabesprache.ForeColor = System.Drawing.Color.Blue
        Me.LabelAusgabesprache.Location = New System.Drawing.Point(865, 28)
        Me.LabelAusgabesprache.Name = "LabelAusgabesprache"
        Me.LabelAusgabesprache.Size = New System.Drawing.Size(288, 24)
        Me.LabelAusgabesprache.TabIndex = 89
        Me.LabelAusgabesprache.Text = "~Ausgabesprache"
        Me.LabelAusgabesprache.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InfoLabel7
        '
        Me.InfoLabel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoLabel7.BackColor = System.Drawing.SystemColors.Control
        Me.InfoLabel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.InfoLabel7.ForeColor = System.Drawing.Color.Red
        Me.InfoLabel7.Location = New System.Drawing.Point(4, 28)
        Me.InfoLabel7.Name = "InfoLabel7"
        Me.InfoLabel7.Size = New System.Drawing.Size(861, 24)
        Me.InfoLabel7.TabIndex = 48
        Me.InfoLabel7.Text = "~Nur berechnete Module ..."
        Me.InfoLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelModulKennung
        '
        Me.LabelModulKennung.BackColor = System.Drawing.Color.Yellow
        Me.LabelModulKennung.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelModulKennung.Location = New System.Drawing.Point(352, 444)
        Me.LabelModulKennung.Name = "LabelModulKennung"
        Me.LabelModulKennung.Size = New System.Drawing.Size(96, 20)
        Me.LabelModulKennung.TabIndex = 46
        Me.LabelModulKennung.Visible = False
        '
        'LabelZeile
        '
        Me.LabelZeile.BackColor = System.Drawing.Color.Yellow
        Me.LabelZeile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelZeile.Location = New System.Drawing.Point(352, 416)
        Me.LabelZeile.Name = "LabelZeile"
        Me.LabelZeile.Size = New System.Drawing.Size(96, 20)
        Me.LabelZeile.TabIndex = 45
        Me.LabelZeile.Visible = False
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(761, 536)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(391, 50)
        Me.Button3.TabIndex = 20
        Me.Button3.Text = "~WORD-Dokumente erzeugen"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.CB13)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.CB12)
        Me.GroupBox1.Controls.Add(Me.CB11)
        Me.GroupBox1.Controls.Add(Me.CB10)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 476)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(748, 112)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "~welche WORD-dokumente sollen erstellt werden ..."
        '
        'CB13
        '
        Me.CB13.Location = New System.Drawing.Point(48, 76)
        Me.CB13.Name = "CB13"
        Me.CB13.Size = New System.Drawing.Size(556, 20)
        Me.CB13.TabIndex = 3
        Me.CB13.Text = "~Alle markierten Dokumente erstellen (vorhanden Sonder-Dokumente werden ohne Rück" & _
            "frage ersetzt)"
        '
        'Label4
        '
        Me.Label4.Image = CType(resources.GetObject("Label4.Image"), System.Drawing.Image)
        Me.Label4.Location = New System.Drawing.Point(8, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 16)
        Me.Label4.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.Image = CType(resources.GetObject("Label3.Image"), System.Drawing.Image)
        Me.Label3.Location = New System.Drawing.Point(8, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 16)
        Me.Label3.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.Image = CType(resources.GetObject("Label2.Image"), System.Drawing.Image)
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 16)
        Me.Label2.TabIndex = 6
        '
        'CB12
        '
        Me.CB12.Location = New System.Drawing.Point(48, 56)
        Me.CB12.Name = "CB12"
        Me.CB12.Size = New System.Drawing.Size(556, 20)
        Me.CB12.TabIndex = 2
        Me.CB12.Text = "~Vorhandene Sonder-Dokumente durch Standard-Dokumente ersetzen"
        '
        'CB11
        '
        Me.CB11.Location = New System.Drawing.Point(48, 36)
        Me.CB11.Name = "CB11"
        Me.CB11.Size = New System.Drawing.Size(556, 20)
        Me.CB11.TabIndex = 1
        Me.CB11.Text = "~Alle vorhandenen Dokumente neu erstellen"
        '
        'CB10
        '
        Me.CB10.Location = New System.Drawing.Point(48, 16)
        Me.CB10.Name = "CB10"
        Me.CB10.Size = New System.Drawing.Size(556, 20)
        Me.CB10.TabIndex = 0
        Me.CB10.Text = "~Alle nicht vorhandenen Dokumente erstellen"
        '
        'PBar3
        '
        Me.PBar3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBar3.Location = New System.Drawing.Point(865, 8)
        Me.PBar3.Name = "PBar3"
        Me.PBar3.Size = New System.Drawing.Size(288, 20)
        Me.PBar3.TabIndex = 15
        '
        'TabPageSuchen
        '
        Me.TabPageSuchen.Controls.Add(Me.Label1_2)
        Me.TabPageSuchen.Controls.Add(Me.DatenordnerLB1)
        Me.TabPageSuchen.Controls.Add(Me.DatenordnerLB)
        Me.TabPageSuchen.Controls.Add(Me.DeckblattLB)
        Me.TabPageSuchen.Controls.Add(Me.Label10)
        Me.TabPageSuchen.Controls.Add(Me.RTB3)
        Me.TabPageSuchen.Controls.Add(Me.GroupBox3)
        Me.TabPageSuchen.Controls.Add(Me.PBar4)
        Me.TabPageSuchen.Controls.Add(Me.GroupBox2)
        Me.TabPageSuchen.Controls.Add(Me.LVReport2)
        Me.TabPageSuchen.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPageSuchen.ImageIndex = 0
        Me.TabPageSuchen.Location = New System.Drawing.Point(4, 27)
        Me.TabPageSuchen.Name = "TabPageSuchen"
        Me.TabPageSuchen.Size = New System.Drawing.Size(1153, 599)
        Me.TabPageSuchen.TabIndex = 3
        Me.TabPageSuchen.Text = "~Suchen"
        '
        'Label1_2
        '
        Me.Label1_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_2.Location = New System.Drawing.Point(4, 288)
        Me.Label1_2.Name = "Label1_2"
        Me.Label1_2.Size = New System.Drawing.Size(228, 20)
        Me.Label1_2.TabIndex = 110
        Me.Label1_2.Text = "~Anzeigemodus Datenordner :"
        Me.Label1_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Location = New System.Drawing.Point(232, 288)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(172, 20)
        Me.Label10.TabIndex = 59
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RTB3
        '
        Me.RTB3.BackColor = System.Drawing.SystemColors.Info
        Me.RTB3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RTB3.Location = New System.Drawing.Point(4, 104)
        Me.RTB3.Name = "RTB3"
        Me.RTB3.Size = New System.Drawing.Size(824, 176)
        Me.RTB3.TabIndex = 53
        Me.RTB3.TabStop = False
        Me.RTB3.Text = ""
        Me.RTB3.WordWrap = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.CB1_12)
        Me.GroupBox3.Controls.Add(Me.CB1_11)
        Me.GroupBox3.Controls.Add(Me.CB1_10)
        Me.GroupBox3.Controls.Add(Me.CB1_9)
        Me.GroupBox3.Controls.Add(Me.CB1_8)
        Me.GroupBox3.Controls.Add(Me.CB1_7)
        Me.GroupBox3.Controls.Add(Me.CB1_6)
        Me.GroupBox3.Controls.Add(Me.CB1_5)
        Me.GroupBox3.Controls.Add(Me.CB1_4)
        Me.GroupBox3.Controls.Add(Me.CB1_3)
        Me.GroupBox3.Controls.Add(Me.CB1_2)
        Me.GroupBox3.Controls.Add(Me.CB1_1)
        Me.GroupBox3.Controls.Add(Me.CB1_0)
        Me.GroupBox3.Location = New System.Drawing.Point(832, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(321, 300)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'CB1_12
        '
        Me.CB1_12.Location = New System.Drawing.Point(8, 252)
        Me.CB1_12.Name = "CB1_12"
        Me.CB1_12.Size = New System.Drawing.Size(148, 20)
        Me.CB1_12.TabIndex = 12
        Me.CB1_12.Text = "~Geprüft"
        '
        'CB1_11
        '
        Me.CB1_11.Location = New System.Drawing.Point(8, 232)
        Me.CB1_11.Name = "CB1_11"
        Me.CB1_11.Size = New System.Drawing.Size(148, 20)
        Me.CB1_11.TabIndex = 11
        Me.CB1_11.Text = "~Erstellt"
        '
        'CB1_10
        '
        Me.CB1_10.Location = New System.Drawing.Point(8, 212)
        Me.CB1_10.Name = "CB1_10"
        Me.CB1_10.Size = New System.Drawing.Size(148, 20)
        Me.CB1_10.TabIndex = 10
        Me.CB1_10.Text = "~Welvenor-Typ"
        '
        'CB1_9
        '
        Me.CB1_9.Location = New System.Drawing.Point(8, 192)
        Me.CB1_9.Name = "CB1_9"
        Me.CB1_9.Size = New System.Drawing.Size(148, 20)
        Me.CB1_9.TabIndex = 9
        Me.CB1_9.Text = "~Doku-Nummer"
        '
        'CB1_8
        '
        Me.CB1_8.Location = New System.Drawing.Point(8, 172)
        Me.CB1_8.Name = "CB1_8"
        Me.CB1_8.Size = New System.Drawing.Size(148, 20)
        Me.CB1_8.TabIndex = 8
        Me.CB1_8.Text = "~Abgebot/Kommission"
        '
        'CB1_7
        '
        Me.CB1_7.Location = New System.Drawing.Point(8, 152)
        Me.CB1_7.Name = "CB1_7"
        Me.CB1_7.Size = New System.Drawing.Size(148, 20)
        Me.CB1_7.TabIndex = 7
        Me.CB1_7.Text = "~Spezifikation"
        '
        'CB1_6
        '
        Me.CB1_6.Location = New System.Drawing.Point(8, 132)
        Me.CB1_6.Name = "CB1_6"
        Me.CB1_6.Size = New System.Drawing.Size(148, 20)
        Me.CB1_6.TabIndex = 6
        Me.CB1_6.Text = "~anlagenkennzeichen"
        '
        'CB1_5
        '
        Me.CB1_5.Location = New System.Drawing.Point(8, 112)
        Me.CB1_5.Name = "CB1_5"
        Me.CB1_5.Size = New System.Drawing.Size(148, 20)
        Me.CB1_5.TabIndex = 5
        Me.CB1_5.Text = "~Auslegungsdaten"
        '
        'CB1_4
        '
        Me.CB1_4.Location = New System.Drawing.Point(8, 92)
        Me.CB1_4.Name = "CB1_4"
        Me.CB1_4.Size = New System.Drawing.Size(148, 20)
        Me.CB1_4.TabIndex = 4
        Me.CB1_4.Text = "~Bestellnummer"
        '
        'CB1_3
        '
        Me.CB1_3.Location = New System.Drawing.Point(8, 72)
        Me.CB1_3.Name = "CB1_3"
        Me.CB1_3.Size = New System.Drawing.Size(148, 20)
        Me.CB1_3.TabIndex = 3
        Me.CB1_3.Text = "~Kunde"
        '
        'CB1_2
        '
        Me.CB1_2.Location = New System.Drawing.Point(8, 52)
        Me.CB1_2.Name = "CB1_2"
        Me.CB1_2.Size = New System.Drawing.Size(148, 20)
        Me.CB1_2.TabIndex = 2
        Me.CB1_2.Text = "~Anlage/Projekt"
        '
        'CB1_1
        '
        Me.CB1_1.Location = New System.Drawing.Point(8, 32)
        Me.CB1_1.Name = "CB1_1"
        Me.CB1_1.Size = New System.Drawing.Size(148, 20)
        Me.CB1_1.TabIndex = 1
        Me.CB1_1.Text = "~Titel"
        '
        'CB1_0
        '
        Me.CB1_0.Location = New System.Drawing.Point(8, 12)
        Me.CB1_0.Name = "CB1_0"
        Me.CB1_0.Size = New System.Drawing.Size(148, 20)
        Me.CB1_0.TabIndex = 0
        Me.CB1_0.Text = "~Modul-Bezeichnung"
        '
        'PBar4
        '
        Me.PBar4.Location = New System.Drawing.Point(404, 288)
        Me.PBar4.Name = "PBar4"
        Me.PBar4.Size = New System.Drawing.Size(424, 20)
        Me.PBar4.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button8)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.PictureBox4)
        Me.GroupBox2.Controls.Add(Me.GroupBox7)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Text1_0)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(4, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(824, 92)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "~Suchbegriff(e)"
        '
        'Button8
        '
        Me.Button8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button8.Image = CType(resources.GetObject("Button8.Image"), System.Drawing.Image)
        Me.Button8.Location = New System.Drawing.Point(104, 20)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(44, 44)
        Me.Button8.TabIndex = 102
        Me.Button8.TabStop = False
        Me.Button8.Visible = False
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(80, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(736, 16)
        Me.Label8.TabIndex = 101
        Me.Label8.Text = "~Geben sie einen oder ..."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(60, 44)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox4.TabIndex = 100
        Me.PictureBox4.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.RB1_1)
        Me.GroupBox7.Controls.Add(Me.RB1_0)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox7.Location = New System.Drawing.Point(60, 60)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(758, 28)
        Me.GroupBox7.TabIndex = 103
        Me.GroupBox7.TabStop = False
        '
        'RB1_1
        '
        Me.RB1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RB1_1.Location = New System.Drawing.Point(276, 9)
        Me.RB1_1.Name = "RB1_1"
        Me.RB1_1.Size = New System.Drawing.Size(212, 16)
        Me.RB1_1.TabIndex = 3
        Me.RB1_1.Text = "~Suche nach Datenordnern"
        '
        'RB1_0
        '
        Me.RB1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RB1_0.Location = New System.Drawing.Point(12, 9)
        Me.RB1_0.Name = "RB1_0"
        Me.RB1_0.Size = New System.Drawing.Size(212, 16)
        Me.RB1_0.TabIndex = 2
        Me.RB1_0.Text = "~Suche in Deckblättern"
        '
        'Button2
        '
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(8, 20)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(44, 44)
        Me.Button2.TabIndex = 0
        '
        'Text1_0
        '
        Me.Text1_0.Location = New System.Drawing.Point(60, 20)
        Me.Text1_0.MaxLength = 200
        Me.Text1_0.Name = "Text1_0"
        Me.Text1_0.Size = New System.Drawing.Size(758, 20)
        Me.Text1_0.TabIndex = 1
        '
        'LVReport2
        '
        Me.LVReport2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LVReport2.BackColor = System.Drawing.Color.Linen
        Me.LVReport2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20, Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader23, Me.ColumnHeader24, Me.ColumnHeader25, Me.ColumnHeader26, Me.ColumnHeader27, Me.ColumnHeader28, Me.ColumnHeader29, Me.ColumnHeader30, Me.ColumnHeader31, Me.ColumnHeader32, Me.ColumnHeader33, Me.ColumnHeader34, Me.ColumnHeader35, Me.ColumnHeader36, Me.ColumnHeader37})
        Me.LVReport2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LVReport2.FullRowSelect = True
        Me.LVReport2.GridLines = True
        Me.HelpProvider1.SetHelpKeyword(Me.LVReport2, "Suchen")
        Me.HelpProvider1.SetHelpNavigator(Me.LVReport2, System.Windows.Forms.HelpNavigator.KeywordIndex)
        Me.LVReport2.HideSelection = False
        Me.LVReport2.Location = New System.Drawing.Point(4, 312)
        Me.LVReport2.MultiSelect = False
        Me.LVReport2.Name = "LVReport2"
        Me.HelpProvider1.SetShowHelp(Me.LVReport2, True)
        Me.LVReport2.Size = New System.Drawing.Size(1148, 272)
        Me.LVReport2.TabIndex = 2
        Me.LVReport2.UseCompatibleStateImageBehavior = False
        Me.LVReport2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "~Modul-Bezeichnung"
        Me.ColumnHeader15.Width = 113
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "~Titel"
        Me.ColumnHeader16.Width = 37
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "~Anlage/Projekt"
        Me.ColumnHeader17.Width = 87
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "~Kunde"
        Me.ColumnHeader18.Width = 49
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "~Bestellnummer"
        Me.ColumnHeader19.Width = 88
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "~Auslegungsdaten"
        Me.ColumnHeader20.Width = 103
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "~Anlagenkennzeichen"
        Me.ColumnHeader21.Width = 119
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "~Spezifikation"
        Me.ColumnHeader22.Width = 79
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "~Angebot/Kommission"
        Me.ColumnHeader23.Width = 119
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "~Doku-Nummer"
        Me.ColumnHeader24.Width = 85
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "~Welvenor-Typ"
        Me.ColumnHeader25.Width = 77
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "~Erstellt"
        Me.ColumnHeader26.Width = 50
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = "~Geprueft"
        Me.ColumnHeader27.Width = 61
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Tag = ""
        Me.ColumnHeader28.Text = "~#T1#|#W1#"
        Me.ColumnHeader28.Width = 12
        '
        'ColumnHeader29
        '
        Me.ColumnHeader29.Tag = ""
        Me.ColumnHeader29.Text = "~#T2#|#W2#"
        Me.ColumnHeader29.Width = 12
        '
        'ColumnHeader30
        '
        Me.ColumnHeader30.Text = "~#T3#|#W3#"
        Me.ColumnHeader30.Width = 12
        '
        'ColumnHeader31
        '
        Me.ColumnHeader31.Text = "~#T4#|#W4#"
        Me.ColumnHeader31.Width = 12
        '
        'ColumnHeader32
        '
        Me.ColumnHeader32.Text = "~#T5#|#W5#"
        Me.ColumnHeader32.Width = 12
        '
        'ColumnHeader33
        '
        Me.ColumnHeader33.Text = "~#T6#|#W6#"
        Me.ColumnHeader33.Width = 12
        '
        'ColumnHeader34
        '
        Me.ColumnHeader34.Text = ""
        Me.ColumnHeader34.Width = 12
        '
        'ColumnHeader35
        '
        Me.ColumnHeader35.Text = ""
        Me.ColumnHeader35.Width = 12
        '
        'ColumnHeader36
        '
        Me.ColumnHeader36.Text = "~Datenordner"
        Me.ColumnHeader36.Width = 78
        '
        'ColumnHeader37
        '
        Me.ColumnHeader37.Text = "~Datendatei"
        Me.ColumnHeader37.Width = 69
        '
        'TabPageKommissionsDaten
        '
        Me.TabPageKommissionsDaten.Controls.Add(Me.Label9)
        Me.TabPageKommissionsDaten.Controls.Add(Me.GroupBox6)
        Me.TabPageKommissionsDaten.Controls.Add(Me.LVReport3)
        Me.TabPageKommissionsDaten.Controls.Add(Me.PBar5)
        Me.TabPageKommissionsDaten.Controls.Add(Me.RTB4)
        Me.TabPageKommissionsDaten.Controls.Add(Me.GroupBox5)
        Me.TabPageKommissionsDaten.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPageKommissionsDaten.Location = New System.Drawing.Point(4, 27)
        Me.TabPageKommissionsDaten.Name = "TabPageKommissionsDaten"
        Me.TabPageKommissionsDaten.Size = New System.Drawing.Size(1153, 599)
        Me.TabPageKommissionsDaten.TabIndex = 4
        Me.TabPageKommissionsDaten.Text = "~Kommissionsdaten von der VAX"
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Location = New System.Drawing.Point(4, 368)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(172, 20)
        Me.Label9.TabIndex = 58
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.CB2_22)
        Me.GroupBox6.Controls.Add(Me.CB2_21)
        Me.GroupBox6.Controls.Add(Me.CB2_20)
        Me.GroupBox6.Controls.Add(Me.CB2_19)
        Me.GroupBox6.Controls.Add(Me.CB2_18)
        Me.GroupBox6.Controls.Add(Me.CB2_17)
        Me.GroupBox6.Controls.Add(Me.CB2_16)
        Me.GroupBox6.Controls.Add(Me.CB2_15)
        Me.GroupBox6.Controls.Add(Me.CB2_14)
        Me.GroupBox6.Controls.Add(Me.CB2_13)
        Me.GroupBox6.Controls.Add(Me.CB2_12)
        Me.GroupBox6.Controls.Add(Me.CB2_11)
        Me.GroupBox6.Controls.Add(Me.CB2_10)
        Me.GroupBox6.Controls.Add(Me.CB2_9)
        Me.GroupBox6.Controls.Add(Me.CB2_8)
        Me.GroupBox6.Controls.Add(Me.CB2_7)
        Me.GroupBox6.Controls.Add(Me.CB2_6)
        Me.GroupBox6.Controls.Add(Me.CB2_5)
        Me.GroupBox6.Controls.Add(Me.CB2_4)
        Me.GroupBox6.Controls.Add(Me.CB2_3)
        Me.GroupBox6.Controls.Add(Me.CB2_2)
        Me.GroupBox6.Controls.Add(Me.CB2_1)
        Me.GroupBox6.Controls.Add(Me.CB2_0)
        Me.GroupBox6.Location = New System.Drawing.Point(4, 76)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(1148, 136)
        Me.GroupBox6.TabIndex = 55
        Me.GroupBox6.TabStop = False
        '
        'CB2_22
        '
        Me.CB2_22.Location = New System.Drawing.Point(500, 92)
        Me.CB2_22.Name = "CB2_22"
        Me.CB2_22.Size = New System.Drawing.Size(148, 20)
        Me.CB2_22.TabIndex = 22
        Me.CB2_22.Text = "~Ordnernummer"
        '
        'CB2_21
        '
        Me.CB2_21.Location = New System.Drawing.Point(500, 72)
        Me.CB2_21.Name = "CB2_21"
        Me.CB2_21.Size = New System.Drawing.Size(148, 20)
        Me.CB2_21.TabIndex = 21
        Me.CB2_21.Text = "~Nennweite"
        '
        'CB2_20
        '
        Me.CB2_20.Location = New System.Drawing.Point(500, 52)
        Me.CB2_20.Name = "CB2_20"
        Me.CB2_20.Size = New System.Drawing.Size(148, 20)
        Me.CB2_20.TabIndex = 20
        Me.CB2_20.Text = "~Welvenor Werknummer"
        '
        'CB2_19
        '
        Me.CB2_19.Location = New System.Drawing.Point(500, 32)
        Me.CB2_19.Name = "CB2_19"
        Me.CB2_19.Size = New System.Drawing.Size(148, 20)
        Me.CB2_19.TabIndex = 19
        Me.CB2_19.Text = "~Prüfgruppe"
        '
        'CB2_18
        '
        Me.CB2_18.Location = New System.Drawing.Point(500, 12)
        Me.CB2_18.Name = "CB2_18"
        Me.CB2_18.Size = New System.Drawing.Size(148, 20)
        Me.CB2_18.TabIndex = 18
        Me.CB2_18.Text = "~Anforderungsstufe"
        '
        'CB2_17
        '
        Me.CB2_17.Location = New System.Drawing.Point(336, 112)
        Me.CB2_17.Name = "CB2_17"
        Me.CB2_17.Size = New System.Drawing.Size(148, 20)
        Me.CB2_17.TabIndex = 17
        Me.CB2_17.Text = "~Kunden Bestellnummer"
        '
        'CB2_16
        '
        Me.CB2_16.Location = New System.Drawing.Point(336, 92)
        Me.CB2_16.Name = "CB2_16"
        Me.CB2_16.Size = New System.Drawing.Size(148, 20)
        Me.CB2_16.TabIndex = 16
        Me.CB2_16.Text = "~Titel"
        '
        'CB2_15
        '
        Me.CB2_15.Location = New System.Drawing.Point(336, 72)
        Me.CB2_15.Name = "CB2_15"
        Me.CB2_15.Size = New System.Drawing.Size(148, 20)
        Me.CB2_15.TabIndex = 15
        Me.CB2_15.Text = "~Sperrer"
        '
        'CB2_14
        '
        Me.CB2_14.Location = New System.Drawing.Point(336, 52)
        Me.CB2_14.Name = "CB2_14"
        Me.CB2_14.Size = New System.Drawing.Size(148, 20)
        Me.CB2_14.TabIndex = 14
        Me.CB2_14.Text = "~Freigabedatum"
        '
        'CB2_13
        '
        Me.CB2_13.Location = New System.Drawing.Point(336, 32)
        Me.CB2_13.Name = "CB2_13"
        Me.CB2_13.Size = New System.Drawing.Size(148, 20)
        Me.CB2_13.TabIndex = 13
        Me.CB2_13.Text = "~Freigeber"
        '
        'CB2_12
        '
        Me.CB2_12.Location = New System.Drawing.Point(336, 12)
        Me.CB2_12.Name = "CB2_12"
        Me.CB2_12.Size = New System.Drawing.Size(148, 20)
        Me.CB2_12.TabIndex = 12
        Me.CB2_12.Text = "~Letzte Bearbeitung"
        '
        'CB2_11
        '
        Me.CB2_11.Location = New System.Drawing.Point(172, 112)
        Me.CB2_11.Name = "CB2_11"
        Me.CB2_11.Size = New System.Drawing.Size(148, 20)
        Me.CB2_11.TabIndex = 11
        Me.CB2_11.Text = "~Besitzer"
        '
        'CB2_10
        '
        Me.CB2_10.Location = New System.Drawing.Point(172, 92)
        Me.CB2_10.Name = "CB2_10"
        Me.CB2_10.Size = New System.Drawing.Size(148, 20)
        Me.CB2_10.TabIndex = 10
        Me.CB2_10.Text = "~Anlagenkennzeichen"
        '
        'CB2_9
        '
        Me.CB2_9.Location = New System.Drawing.Point(172, 72)
        Me.CB2_9.Name = "CB2_9"
        Me.CB2_9.Size = New System.Drawing.Size(148, 20)
        Me.CB2_9.TabIndex = 9
        Me.CB2_9.Text = "~Kunden-Typ"
        '
        'CB2_8
        '
        Me.CB2_8.Location = New System.Drawing.Point(172, 52)
        Me.CB2_8.Name = "CB2_8"
        Me.CB2_8.Size = New System.Drawing.Size(148, 20)
        Me.CB2_8.TabIndex = 8
        Me.CB2_8.Text = "~Besteller"
        '
        'CB2_7
        '
        Me.CB2_7.Location = New System.Drawing.Point(172, 32)
        Me.CB2_7.Name = "CB2_7"
        Me.CB2_7.Size = New System.Drawing.Size(148, 20)
        Me.CB2_7.TabIndex = 7
        Me.CB2_7.Text = "~Prüfdruck"
        '
        'CB2_6
        '
        Me.CB2_6.Location = New System.Drawing.Point(172, 12)
        Me.CB2_6.Name = "CB2_6"
        Me.CB2_6.Size = New System.Drawing.Size(148, 20)
        Me.CB2_6.TabIndex = 6
        Me.CB2_6.Text = "~Auslegungsdruck"
        '
        'CB2_5
        '
        Me.CB2_5.Location = New System.Drawing.Point(8, 112)
        Me.CB2_5.Name = "CB2_5"
        Me.CB2_5.Size = New System.Drawing.Size(148, 20)
        Me.CB2_5.TabIndex = 5
        Me.CB2_5.Text = "~Auslegungstemperatur"
        '
        'CB2_4
        '
        Me.CB2_4.Location = New System.Drawing.Point(8, 92)
        Me.CB2_4.Name = "CB2_4"
        Me.CB2_4.Size = New System.Drawing.Size(148, 20)
        Me.CB2_4.TabIndex = 4
        Me.CB2_4.Text = "~Spezifikation"
        '
        'CB2_3
        '
        Me.CB2_3.Location = New System.Drawing.Point(8, 72)
        Me.CB2_3.Name = "CB2_3"
        Me.CB2_3.Size = New System.Drawing.Size(148, 20)
        Me.CB2_3.TabIndex = 3
        Me.CB2_3.Text = "~Welvenor-Typ"
        '
        'CB2_2
        '
        Me.CB2_2.Location = New System.Drawing.Point(8, 52)
        Me.CB2_2.Name = "CB2_2"
        Me.CB2_2.Size = New System.Drawing.Size(148, 20)
        Me.CB2_2.TabIndex = 2
        Me.CB2_2.Text = "~Dokumentennummer"
        '
        'CB2_1
        '
        Me.CB2_1.Location = New System.Drawing.Point(8, 32)
        Me.CB2_1.Name = "CB2_1"
        Me.CB2_1.Size = New System.Drawing.Size(148, 20)
        Me.CB2_1.TabIndex = 1
        Me.CB2_1.Text = "~Projekt"
        '
        'CB2_0
        '
        Me.CB2_0.Location = New System.Drawing.Point(8, 12)
        Me.CB2_0.Name = "CB2_0"
        Me.CB2_0.Size = New System.Drawing.Size(148, 20)
        Me.CB2_0.TabIndex = 0
        Me.CB2_0.Text = "~Kommission/Position"
        '
        'LVReport3
        '
        Me.LVReport3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LVReport3.BackColor = System.Drawing.Color.Linen
        Me.LVReport3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader40, Me.ColumnHeader41, Me.ColumnHeader42, Me.ColumnHeader43, Me.ColumnHeader44, Me.ColumnHeader45, Me.ColumnHeader46, Me.ColumnHeader47, Me.ColumnHeader48, Me.ColumnHeader49, Me.ColumnHeader50, Me.ColumnHeader51, Me.ColumnHeader52, Me.ColumnHeader53, Me.ColumnHeader54, Me.ColumnHeader55, Me.ColumnHeader56, Me.ColumnHeader57, Me.ColumnHeader58, Me.ColumnHeader59, Me.ColumnHeader60, Me.ColumnHeader61, Me.ColumnHeader62})
        Me.LVReport3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LVReport3.FullRowSelect = True
        Me.LVReport3.GridLines = True
        Me.HelpProvider1.SetHelpKeyword(Me.LVReport3, "Suchen")
        Me.HelpProvider1.SetHelpNavigator(Me.LVReport3, System.Windows.Forms.HelpNavigator.KeywordIndex)
        Me.LVReport3.HideSelection = False
        Me.LVReport3.Location = New System.Drawing.Point(4, 396)
        Me.LVReport3.MultiSelect = False
        Me.LVReport3.Name = "LVReport3"
        Me.HelpProvider1.SetShowHelp(Me.LVReport3, True)
        Me.LVReport3.Size = New System.Drawing.Size(1148, 188)
        Me.LVReport3.TabIndex = 57
        Me.LVReport3.UseCompatibleStateImageBehavior = False
        Me.LVReport3.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader40
        '
        Me.ColumnHeader40.Text = "~Kommission/Position"
        Me.ColumnHeader40.Width = 125
        '
        'ColumnHeader41
        '
        Me.ColumnHeader41.Text = "~Projekt"
        Me.ColumnHeader41.Width = 125
        '
        'ColumnHeader42
        '
        Me.ColumnHeader42.Text = "~Dokumentennummer"
        Me.ColumnHeader42.Width = 125
        '
        'ColumnHeader43
        '
        Me.ColumnHeader43.Text = "~Welvenor-Typ"
        Me.ColumnHeader43.Width = 125
        '
        'ColumnHeader44
        '
        Me.ColumnHeader44.Text = "~Spezifikation"
        Me.ColumnHeader44.Width = 125
        '
        'ColumnHeader45
        '
        Me.ColumnHeader45.Text = "~AuslegungsTemperatur"
        Me.ColumnHeader45.Width = 125
        '
        'ColumnHeader46
        '
        Me.ColumnHeader46.Text = "~Auslegungsdruck"
        Me.ColumnHeader46.Width = 125
        '
        'ColumnHeader47
        '
        Me.ColumnHeader47.Text = "~Prüfdruck"
        Me.ColumnHeader47.Width = 125
        '
        'ColumnHeader48
        '
        Me.ColumnHeader48.Text = "~Besteller"
        Me.ColumnHeader48.Width = 125
        '
        'ColumnHeader49
        '
        Me.ColumnHeader49.Text = "~Kunden-Typ"
        Me.ColumnHeader49.Width = 125
        '
        'ColumnHeader50
        '
        Me.ColumnHeader50.Text = "~Anlagenkennzeichen"
        Me.ColumnHeader50.Width = 125
        '
        'ColumnHeader51
        '
        Me.ColumnHeader51.Text = "~Besitzer"
        Me.ColumnHeader51.Width = 125
        '
        'ColumnHeader52
        '
        Me.ColumnHeader52.Text = "~Letzte Bearbeitung"
        Me.ColumnHeader52.Width = 125
        '
        'ColumnHeader53
        '
        Me.ColumnHeader53.Text = "~Freigeber"
        Me.ColumnHeader53.Width = 125
        '
        'ColumnHeader54
        '
        Me.ColumnHeader54.Text = "~Freigabedatum"
        Me.ColumnHeader54.Width = 125
        '
        'ColumnHeader55
        '
        Me.ColumnHeader55.Text = "~Sperrer"
        Me.ColumnHeader55.Width = 125
        '
        'ColumnHeader56
        '
        Me.ColumnHeader56.Text = "~Titel"
        Me.ColumnHeader56.Width = 125
        '
        'ColumnHeader57
        '
        Me.ColumnHeader57.Text = "~Kunden Bestellnummer"
        Me.ColumnHeader57.Width = 125
        '
        'ColumnHeader58
        '
        Me.ColumnHeader58.Text = "~Anforderungsstufe"
        Me.ColumnHeader58.Width = 125
        '
        'ColumnHeader59
        '
        Me.ColumnHeader59.Text = "~Prüfgruppe"
        Me.ColumnHeader59.Width = 125
        '
        'ColumnHeader60
        '
        Me.ColumnHeader60.Text = "~Welvenor Werknummer"
        Me.ColumnHeader60.Width = 125
        '
        'ColumnHeader61
        '
        Me.ColumnHeader61.Text = "~Nennweite"
        Me.ColumnHeader61.Width = 125
        '
        'ColumnHeader62
        '
        Me.ColumnHeader62.Text = "~Ordnernummer"
        Me.ColumnHeader62.Width = 125
        '
        'PBar5
        '
        Me.PBar5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBar5.Location = New System.Drawing.Point(176, 368)
        Me.PBar5.Name = "PBar5"
        Me.PBar5.Size = New System.Drawing.Size(976, 20)
        Me.PBar5.TabIndex = 56
        '
        'RTB4
        '
        Me.RTB4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RTB4.BackColor = System.Drawing.SystemColors.Info
        Me.RTB4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RTB4.Location = New System.Drawing.Point(0, 216)
        Me.RTB4.Name = "RTB4"
        Me.RTB4.Size = New System.Drawing.Size(1153, 140)
        Me.RTB4.TabIndex = 54
        Me.RTB4.TabStop = False
        Me.RTB4.Text = ""
        Me.RTB4.WordWrap = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.Button7)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.PictureBox6)
        Me.GroupBox5.Controls.Add(Me.Button1)
        Me.GroupBox5.Controls.Add(Me.Text1_1)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox5.Location = New System.Drawing.Point(4, 8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1148, 64)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "~Suchbegriff(e) die in der Datenbank mit den 'Kommissionsdaten von der VAX' gesuc" & _
            "ht werden"
        '
        'Button7
        '
        Me.Button7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.Location = New System.Drawing.Point(216, 20)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(44, 44)
        Me.Button7.TabIndex = 102
        Me.Button7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button7.Visible = False
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(80, 44)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(1057, 16)
        Me.Label7.TabIndex = 101
        Me.Label7.Text = "~Geben sie einen oder ..."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(60, 44)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox6.TabIndex = 100
        Me.PictureBox6.TabStop = False
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(8, 16)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(44, 44)
        Me.Button1.TabIndex = 0
        '
        'Text1_1
        '
        Me.Text1_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text1_1.Location = New System.Drawing.Point(60, 20)
        Me.Text1_1.MaxLength = 200
        Me.Text1_1.Name = "Text1_1"
        Me.Text1_1.Size = New System.Drawing.Size(1077, 20)
        Me.Text1_1.TabIndex = 1
        '
        'ImageList6
        '
        Me.ImageList6.ImageStream = CType(resources.GetObject("ImageList6.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList6.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList6.Images.SetKeyName(0, "or2.ico")
        Me.ImageList6.Images.SetKeyName(1, "word1.ico")
        Me.ImageList6.Images.SetKeyName(2, "SAVEAS.ico")
        Me.ImageList6.Images.SetKeyName(3, "BABSY1.ICO")
        '
        'RTBUpdate
        '
        Me.RTBUpdate.BackColor = System.Drawing.SystemColors.Info
        Me.RTBUpdate.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTBUpdate.Location = New System.Drawing.Point(133, 152)
        Me.RTBUpdate.Name = "RTBUpdate"
        Me.RTBUpdate.Size = New System.Drawing.Size(707, 64)
        Me.RTBUpdate.TabIndex = 196
        Me.RTBUpdate.Text = ""
        Me.RTBUpdate.Visible = False
        '
        'Panel4
        '
        Me.Panel4.AutoScroll = True
        Me.Panel4.BackColor = System.Drawing.SystemColors.Window
        Me.Panel4.BackgroundImage = CType(resources.GetObject("Panel4.BackgroundImage"), System.Drawing.Image)
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.Panel6)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Location = New System.Drawing.Point(792, 259)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(700, 400)
        Me.Panel4.TabIndex = 114
        Me.Panel4.Visible = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.SystemColors.Control
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Controls.Add(Me.LV1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(696, 272)
        Me.Panel6.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(692, 24)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "~Funktion : Ermitteln der Ausgabesprache aller vorhandener WORD-Dokumente"
        '
        'LV1
        '
        Me.LV1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LV1.BackColor = System.Drawing.Color.Linen
        Me.LV1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHVS1, Me.CHVS2, Me.CHVS3, Me.CHVS4, Me.CHVS5})
        Me.LV1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV1.FullRowSelect = True
        Me.LV1.GridLines = True
        Me.LV1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV1.HideSelection = False
        Me.LV1.Location = New System.Drawing.Point(0, 28)
        Me.LV1.Name = "LV1"
        Me.HelpProvider1.SetShowHelp(Me.LV1, True)
        Me.LV1.Size = New System.Drawing.Size(696, 240)
        Me.LV1.SmallImageList = Me.ImageList4
        Me.LV1.TabIndex = 3
        Me.LV1.TabStop = False
        Me.LV1.UseCompatibleStateImageBehavior = False
        Me.LV1.View = System.Windows.Forms.View.Details
        '
        'CHVS1
        '
        Me.CHVS1.Text = ""
        Me.CHVS1.Width = 37
        '
        'CHVS2
        '
        Me.CHVS2.Text = "~DatenDatei"
        Me.CHVS2.Width = 585
        '
        'CHVS3
        '
        Me.CHVS3.Text = "~Sprache"
        Me.CHVS3.Width = 80
        '
        'CHVS4
        '
        Me.CHVS4.Text = "~Modulbezeichnung"
        '
        'CHVS5
        '
        Me.CHVS5.Text = "~Modulfunktion"
        '
        'ImageList4
        '
        Me.ImageList4.ImageStream = CType(resources.GetObject("ImageList4.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList4.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList4.Images.SetKeyName(0, "")
        Me.ImageList4.Images.SetKeyName(1, "")
        Me.ImageList4.Images.SetKeyName(2, "")
        Me.ImageList4.Images.SetKeyName(3, "")
        Me.ImageList4.Images.SetKeyName(4, "")
        Me.ImageList4.Images.SetKeyName(5, "")
        Me.ImageList4.Images.SetKeyName(6, "")
        Me.ImageList4.Images.SetKeyName(7, "")
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.Control
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.Label6)
        Me.Panel5.Controls.Add(Me.RTB5)
        Me.Panel5.Controls.Add(Me.PictureBox7)
        Me.Panel5.Controls.Add(Me.Label12)
        Me.Panel5.Controls.Add(Me.Button15)
        Me.Panel5.Controls.Add(Me.Button14)
        Me.Panel5.Controls.Add(Me.Label11)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(0, 272)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(696, 124)
        Me.Panel5.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 16)
        Me.Label6.TabIndex = 95
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RTB5
        '
        Me.RTB5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RTB5.BackColor = System.Drawing.SystemColors.Info
        Me.RTB5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RTB5.Location = New System.Drawing.Point(0, 0)
        Me.RTB5.Name = "RTB5"
        Me.RTB5.Size = New System.Drawing.Size(692, 72)
        Me.RTB5.TabIndex = 94
        Me.RTB5.TabStop = False
        Me.RTB5.Text = ""
        Me.RTB5.WordWrap = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(132, 76)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox7.TabIndex = 93
        Me.PictureBox7.TabStop = False
        '
        'Label12
        '
        Me.Label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.Location = New System.Drawing.Point(152, 76)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(424, 40)
        Me.Label12.TabIndex = 30
        Me.Label12.Text = "~Klicken Sie zweimal auf 'Abbruch' um die Funktion zu Beenden"
        '
        'Button15
        '
        Me.Button15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button15.Location = New System.Drawing.Point(48, 76)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(80, 40)
        Me.Button15.TabIndex = 1
        Me.Button15.Text = "~Abbruch"
        '
        'Button14
        '
        Me.Button14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button14.Image = CType(resources.GetObject("Button14.Image"), System.Drawing.Image)
        Me.Button14.Location = New System.Drawing.Point(4, 76)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(40, 40)
        Me.Button14.TabIndex = 0
        Me.Button14.Visible = False
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(584, 76)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(104, 40)
        Me.Label11.TabIndex = 4
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ImageList5
        '
        Me.ImageList5.ImageStream = CType(resources.GetObject("ImageList5.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList5.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList5.Images.SetKeyName(0, "")
        '
        'ImageList6_50Prozent
        '
        Me.ImageList6_50Prozent.ImageStream = CType(resources.GetObject("ImageList6_50Prozent.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList6_50Prozent.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList6_50Prozent.Images.SetKeyName(0, "Folder.bmp")
        Me.ImageList6_50Prozent.Images.SetKeyName(1, "sizing.ico")
        Me.ImageList6_50Prozent.Images.SetKeyName(2, "Units.bmp")
        Me.ImageList6_50Prozent.Images.SetKeyName(3, "Open file.bmp")
        Me.ImageList6_50Prozent.Images.SetKeyName(4, "antr.ico")
        Me.ImageList6_50Prozent.Images.SetKeyName(5, "Edit page.bmp")
        Me.ImageList6_50Prozent.Images.SetKeyName(6, "Rechner.ico")
        Me.ImageList6_50Prozent.Images.SetKeyName(7, "Form.bmp")
        Me.ImageList6_50Prozent.Images.SetKeyName(8, "List.bmp")
        Me.ImageList6_50Prozent.Images.SetKeyName(9, "Gussteil1.bmp")
        Me.ImageList6_50Prozent.Images.SetKeyName(10, "")
        Me.ImageList6_50Prozent.Images.SetKeyName(11, "Writing pencil.bmp")
        Me.ImageList6_50Prozent.Images.SetKeyName(12, "or33.ico")
        '
        'ImageList6_75Prozent
        '
        Me.ImageList6_75Prozent.ImageStream = CType(resources.GetObject("ImageList6_75Prozent.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList6_75Prozent.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList6_75Prozent.Images.SetKeyName(0, "Folder.bmp")
        Me.ImageList6_75Prozent.Images.SetKeyName(1, "sizing.ico")
        Me.ImageList6_75Prozent.Images.SetKeyName(2, "Units.bmp")
        Me.ImageList6_75Prozent.Images.SetKeyName(3, "Open file.bmp")
        Me.ImageList6_75Prozent.Images.SetKeyName(4, "antr.ico")
        Me.ImageList6_75Prozent.Images.SetKeyName(5, "Edit page.bmp")
        Me.ImageList6_75Prozent.Images.SetKeyName(6, "Rechner.ico")
        Me.ImageList6_75Prozent.Images.SetKeyName(7, "Form.bmp")
        Me.ImageList6_75Prozent.Images.SetKeyName(8, "List.bmp")
        Me.ImageList6_75Prozent.Images.SetKeyName(9, "Gussteil1.bmp")
        Me.ImageList6_75Prozent.Images.SetKeyName(10, "")
        Me.ImageList6_75Prozent.Images.SetKeyName(11, "Writing pencil.bmp")
        Me.ImageList6_75Prozent.Images.SetKeyName(12, "or33.ico")
        '
        'BGW
        '
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripEXIT, Me.ToolStripSeparator1, Me.ToolStripOPTIONEN, Me.ToolStripMODULGRUNDLAGEN, Me.ToolStripINFO, Me.ToolStripSeparator2, Me.ToolStripMATERIALERSTELLEN, Me.ToolStripMATERIALZEIGEN, Me.ToolStripSPEZIFIKATIONZEIGEN, Me.ToolStripSeparator3, Me.ToolStripNEWS, Me.ToolStripFAQ, Me.ToolStripSeparator4, Me.ToolStripMAIL, Me.ToolStripLIZENZ, Me.ToolStripUpdateInternet, Me.ToolStripUpdateNetz, Me.ToolStripSeparator5, Me.ToolStripLabelVelviria, Me.ToolStripLabel1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1169, 39)
        Me.ToolStrip1.TabIndex = 115
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripEXIT
        '
        Me.ToolStripEXIT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripEXIT.Image = CType(resources.GetObject("ToolStripEXIT.Image"), System.Drawing.Image)
        Me.ToolStripEXIT.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripEXIT.Name = "ToolStripEXIT"
        Me.ToolStripEXIT.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripEXIT.Text = "ToolStripButton1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripOPTIONEN
        '
        Me.ToolStripOPTIONEN.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripOPTIONEN.Image = CType(resources.GetObject("ToolStripOPTIONEN.Image"), System.Drawing.Image)
        Me.ToolStripOPTIONEN.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripOPTIONEN.Name = "ToolStripOPTIONEN"
        Me.ToolStripOPTIONEN.Size = New System.Drawing.Size(36, 36)
        '
        'ToolStripMODULGRUNDLAGEN
        '
        Me.ToolStripMODULGRUNDLAGEN.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripMODULGRUNDLAGEN.Image = CType(resources.GetObject("ToolStripMODULGRUNDLAGEN.Image"), System.Drawing.Image)
        Me.ToolStripMODULGRUNDLAGEN.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMODULGRUNDLAGEN.Name = "ToolStripMODULGRUNDLAGEN"
        Me.ToolStripMODULGRUNDLAGEN.Size = New System.Drawing.Size(36, 36)
        '
        'ToolStripINFO
        '
        Me.ToolStripINFO.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripINFO.Image = CType(resources.GetObject("ToolStripINFO.Image"), System.Drawing.Image)
        Me.ToolStripINFO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripINFO.Name = "ToolStripINFO"
        Me.ToolStripINFO.Size = New System.Drawing.Size(36, 36)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripMATERIALERSTELLEN
        '
        Me.ToolStripMATERIALERSTELLEN.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripMATERIALERSTELLEN.Image = CType(resources.GetObject("ToolStripMATERIALERSTELLEN.Image"), System.Drawing.Image)
        Me.ToolStripMATERIALERSTELLEN.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMATERIALERSTELLEN.Name = "ToolStripMATERIALERSTELLEN"
        Me.ToolStripMATERIALERSTELLEN.Size = New System.Drawing.Size(36, 36)
        '
        'ToolStripMATERIALZEIGEN
        '
        Me.ToolStripMATERIALZEIGEN.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripMATERIALZEIGEN.Image = CType(resources.GetObject("ToolStripMATERIALZEIGEN.Image"), System.Drawing.Image)
        Me.ToolStripMATERIALZEIGEN.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMATERIALZEIGEN.Name = "ToolStripMATERIALZEIGEN"
        Me.ToolStripMATERIALZEIGEN.Size = New System.Drawing.Size(36, 36)
        '
        'ToolStripSPEZIFIKATIONZEIGEN
        '
        Me.ToolStripSPEZIFIKATIONZEIGEN.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSPEZIFIKATIONZEIGEN.Image = CType(resources.GetObject("ToolStripSPEZIFIKATIONZEIGEN.Image"), System.Drawing.Image)
        Me.ToolStripSPEZIFIKATIONZEIGEN.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSPEZIFIKATIONZEIGEN.Name = "ToolStripSPEZIFIKATIONZEIGEN"
        Me.ToolStripSPEZIFIKATIONZEIGEN.Size = New System.Drawing.Size(36, 36)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripNEWS
        '
        Me.ToolStripNEWS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripNEWS.Image = CType(resources.GetObject("ToolStripNEWS.Image"), System.Drawing.Image)
        Me.ToolStripNEWS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripNEWS.Name = "ToolStripNEWS"
        Me.ToolStripNEWS.Size = New System.Drawing.Size(36, 36)
        '
        'ToolStripFAQ
        '
        Me.ToolStripFAQ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripFAQ.Image = CType(resources.GetObject("ToolStripFAQ.Image"), System.Drawing.Image)
        Me.ToolStripFAQ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripFAQ.Name = "ToolStripFAQ"
        Me.ToolStripFAQ.Size = New System.Drawing.Size(36, 36)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripMAIL
        '
        Me.ToolStripMAIL.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripMAIL.Image = CType(resources.GetObject("ToolStripMAIL.Image"), System.Drawing.Image)
        Me.ToolStripMAIL.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMAIL.Name = "ToolStripMAIL"
        Me.ToolStripMAIL.Size = New System.Drawing.Size(36, 36)
        '
        'ToolStripLIZENZ
        '
        Me.ToolStripLIZENZ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripLIZENZ.Image = CType(resources.GetObject("ToolStripLIZENZ.Image"), System.Drawing.Image)
        Me.ToolStripLIZENZ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripLIZENZ.Name = "ToolStripLIZENZ"
        Me.ToolStripLIZENZ.Size = New System.Drawing.Size(36, 36)
        '
        'ToolStripUpdateInternet
        '
        Me.ToolStripUpdateInternet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripUpdateInternet.Image = CType(resources.GetObject("ToolStripUpdateInternet.Image"), System.Drawing.Image)
        Me.ToolStripUpdateInternet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripUpdateInternet.Name = "ToolStripUpdateInternet"
        Me.ToolStripUpdateInternet.Size = New System.Drawing.Size(36, 36)
        '
        'ToolStripUpdateNetz
        '
        Me.ToolStripUpdateNetz.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripUpdateNetz.Image = CType(resources.GetObject("ToolStripUpdateNetz.Image"), System.Drawing.Image)
        Me.ToolStripUpdateNetz.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripUpdateNetz.Name = "ToolStripUpdateNetz"
        Me.ToolStripUpdateNetz.Size = New System.Drawing.Size(36, 36)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabelVelviria
        '
        Me.ToolStripLabelVelviria.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabelVelviria.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabelVelviria.Name = "ToolStripLabelVelviria"
        Me.ToolStripLabelVelviria.Size = New System.Drawing.Size(93, 36)
        Me.ToolStripLabelVelviria.Text = "ToolStripLabel1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(87, 36)
        Me.ToolStripLabel1.Text = "ToolStripLabel1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusBarPanelDateinamen, Me.StatusBarPanelSpeicherstatus, Me.StatusBarPanelBerechnungsstatus, Me.StatusBarPanelModulversion})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 677)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.ShowItemToolTips = True
        Me.StatusStrip1.Size = New System.Drawing.Size(1169, 24)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 195
        '
        'StatusBarPanelDateinamen
        '
        Me.StatusBarPanelDateinamen.AutoSize = False
        Me.StatusBarPanelDateinamen.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusBarPanelDateinamen.Name = "StatusBarPanelDateinamen"
        Me.StatusBarPanelDateinamen.Size = New System.Drawing.Size(949, 19)
        Me.StatusBarPanelDateinamen.Spring = True
        Me.StatusBarPanelDateinamen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusBarPanelSpeicherstatus
        '
        Me.StatusBarPanelSpeicherstatus.AutoSize = False
        Me.StatusBarPanelSpeicherstatus.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusBarPanelSpeicherstatus.Name = "StatusBarPanelSpeicherstatus"
        Me.StatusBarPanelSpeicherstatus.Size = New System.Drawing.Size(15, 19)
        '
        'StatusBarPanelBerechnungsstatus
        '
        Me.StatusBarPanelBerechnungsstatus.AutoSize = False
        Me.StatusBarPanelBerechnungsstatus.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusBarPanelBerechnungsstatus.Name = "StatusBarPanelBerechnungsstatus"
        Me.StatusBarPanelBerechnungsstatus.Size = New System.Drawing.Size(40, 19)
        '
        'StatusBarPanelModulversion
        '
        Me.StatusBarPanelModulversion.AutoSize = False
        Me.StatusBarPanelModulversion.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusBarPanelModulversion.Name = "StatusBarPanelModulversion"
        Me.StatusBarPanelModulversion.Size = New System.Drawing.Size(150, 19)
        '
        'LabelEntwicklung
        '
        Me.LabelEntwicklung.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelEntwicklung.BackColor = System.Drawing.Color.Yellow
        Me.LabelEntwicklung.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelEntwicklung.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEntwicklung.ForeColor = System.Drawing.Color.Red
        Me.LabelEntwicklung.Location = New System.Drawing.Point(889, 9)
        Me.LabelEntwicklung.Name = "LabelEntwicklung"
        Me.LabelEntwicklung.Size = New System.Drawing.Size(143, 22)
        Me.LabelEntwicklung.TabIndex = 197
        Me.LabelEntwicklung.Text = "Entwicklung / Test"
        Me.LabelEntwicklung.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelEntwicklung.Visible = False
        '
        'START
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1169, 701)
        Me.Controls.Add(Me.RTBUpdate)
        Me.Controls.Add(Me.LabelEntwicklung)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.TabControlBABSY)
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximumSize = New System.Drawing.Size(1200, 740)
        Me.Name = "START"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "~Start"
        Me.TabControlBABSY.ResumeLayout(False)
        Me.TabPageModule.ResumeLayout(False)
        Me.TabPageModule.PerformLayout()
        CType(Me.PBDriveType1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBDriveType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBNobody, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB1Bild, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageVorhandeneDaten.ResumeLayout(False)
        Me.TabPageVorhandeneDaten.PerformLayout()
        Me.GB2.ResumeLayout(False)
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GB1.ResumeLayout(False)
        Me.TabPageWordDokumente.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPageSuchen.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.TabPageKommissionsDaten.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
