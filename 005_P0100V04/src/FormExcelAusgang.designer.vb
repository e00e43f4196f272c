Partial Class FormExcelAusgang
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormExcelAusgang))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.LV1 = New System.Windows.Forms.ListView()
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
        Me.CH20 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH21 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH22 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH23 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH24 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH25 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH26 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH27 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH28 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH29 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH30 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH31 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH32 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH33 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH34 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH35 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH36 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH37 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH38 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH39 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH40 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH41 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH42 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH43 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH44 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH45 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH46 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH47 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH48 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH49 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH50 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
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
        Me.CH70 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH71 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH72 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH73 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Ch74 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH75 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH76 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH77 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH78 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH79 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH80 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH81 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH82 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH83 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Ch84 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH85 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH86 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH87 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH88 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH89 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH90 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH91 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH92 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH93 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH94 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH95 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH96 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH97 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH98 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH99 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH100 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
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
        Me.CH120 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH121 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH122 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LabelAuslieferungstermin = New System.Windows.Forms.Label()
        Me.Label1_5 = New System.Windows.Forms.Label()
        Me.Label1_4 = New System.Windows.Forms.Label()
        Me.LabelAbnahme = New System.Windows.Forms.Label()
        Me.LabelAnfrageBestellNr = New System.Windows.Forms.Label()
        Me.Label1_3 = New System.Windows.Forms.Label()
        Me.Label1_2 = New System.Windows.Forms.Label()
        Me.LabelKunde = New System.Windows.Forms.Label()
        Me.LabelAnlageProjekt = New System.Windows.Forms.Label()
        Me.Label1_1 = New System.Windows.Forms.Label()
        Me.Label1_0 = New System.Windows.Forms.Label()
        Me.LabelAngebotKommission = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.InfoLabel1 = New System.Windows.Forms.Label()
        Me.InfoLB1 = New System.Windows.Forms.ListBox()
        Me.PBar1 = New System.Windows.Forms.ProgressBar()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.InfoLabel2 = New System.Windows.Forms.Label()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripEXIT = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "exit1.ico")
        '
        'LV1
        '
        Me.LV1.AllowColumnReorder = True
        Me.LV1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LV1.CheckBoxes = True
        Me.LV1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CH1, Me.CH2, Me.CH3, Me.CH4, Me.CH5, Me.CH6, Me.CH7, Me.CH8, Me.CH9, Me.CH10, Me.CH11, Me.CH12, Me.CH13, Me.CH14, Me.CH15, Me.CH16, Me.CH17, Me.CH18, Me.CH19, Me.CH20, Me.CH21, Me.CH22, Me.CH23, Me.CH24, Me.CH25, Me.CH26, Me.CH27, Me.CH28, Me.CH29, Me.CH30, Me.CH31, Me.CH32, Me.CH33, Me.CH34, Me.CH35, Me.CH36, Me.CH37, Me.CH38, Me.CH39, Me.CH40, Me.CH41, Me.CH42, Me.CH43, Me.CH44, Me.CH45, Me.CH46, Me.CH47, Me.CH48, Me.CH49, Me.CH50, Me.CH51, Me.CH52, Me.CH53, Me.CH54, Me.CH55, Me.CH56, Me.CH57, Me.CH58, Me.CH59, Me.CH60, Me.CH61, Me.CH62, Me.CH63, Me.CH64, Me.CH65, Me.CH66, Me.CH67, Me.CH68, Me.CH69, Me.CH70, Me.CH71, Me.CH72, Me.CH73, Me.Ch74, Me.CH75, Me.CH76, Me.CH77, Me.CH78, Me.CH79, Me.CH80, Me.CH81, Me.CH82, Me.CH83, Me.Ch84, Me.CH85, Me.CH86, Me.CH87, Me.CH88, Me.CH89, Me.CH90, Me.CH91, Me.CH92, Me.CH93, Me.CH94, Me.CH95, Me.CH96, Me.CH97, Me.CH98, Me.CH99, Me.CH100, Me.CH101, Me.CH102, Me.CH103, Me.CH104, Me.CH105, Me.CH106, Me.CH107, Me.CH108, Me.CH109, Me.CH110, Me.CH111, Me.CH112, Me.CH113, Me.CH114, Me.CH115, Me.CH116, Me.CH117, Me.CH118, Me.CH119, Me.CH120, Me.CH121, Me.CH122})
        Me.LV1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV1.FullRowSelect = True
        Me.LV1.GridLines = True
        Me.HelpProvider1.SetHelpKeyword(Me.LV1, "Suchen")
        Me.HelpProvider1.SetHelpNavigator(Me.LV1, System.Windows.Forms.HelpNavigator.KeywordIndex)
        Me.LV1.HideSelection = False
        Me.LV1.Location = New System.Drawing.Point(7, 3)
        Me.LV1.MultiSelect = False
        Me.LV1.Name = "LV1"
        Me.HelpProvider1.SetShowHelp(Me.LV1, True)
        Me.LV1.Size = New System.Drawing.Size(1006, 568)
        Me.LV1.TabIndex = 1
        Me.LV1.UseCompatibleStateImageBehavior = False
        Me.LV1.View = System.Windows.Forms.View.Details
        '
        'CH1
        '
        Me.CH1.Text = "~1"
        '
        'CH2
        '
        Me.CH2.Text = "~2"
        '
        'CH3
        '
        Me.CH3.Text = "~3"
        '
        'CH4
        '
        Me.CH4.Text = "~4"
        '
        'CH5
        '
        Me.CH5.Text = "~5"
        '
        'CH6
        '
        Me.CH6.Text = "~6"
        '
        'CH7
        '
        Me.CH7.Text = "~7"
        '
        'CH8
        '
        Me.CH8.Text = "~8"
        '
        'CH9
        '
        Me.CH9.Text = "~9"
        '
        'CH10
        '
        Me.CH10.Text = "~10"
        '
        'CH11
        '
        Me.CH11.Text = "~11"
        '
        'CH12
        '
        Me.CH12.Text = "~12"
        '
        'CH13
        '
        Me.CH13.Text = "~13"
        '
        'CH14
        '
        Me.CH14.Text = "~14"
        '
        'CH15
        '
        Me.CH15.Text = "~15"
        '
        'CH16
        '
        Me.CH16.Text = "~16"
        '
        'CH17
        '
        Me.CH17.Text = "~17"
        '
        'CH18
        '
        Me.CH18.Text = "~18"
        '
        'CH19
        '
        Me.CH19.Text = "CH19"
        '
        'CH20
        '
        Me.CH20.Text = "~20"
        '
        'CH21
        '
        Me.CH21.Text = "~21"
        '
        'CH22
        '
        Me.CH22.Text = "~22"
        '
        'CH23
        '
        Me.CH23.Text = "~23"
        '
        'CH24
        '
        Me.CH24.Text = "~24"
        '
        'CH25
        '
        Me.CH25.Text = "~25"
        '
        'CH26
        '
        Me.CH26.Text = "~26"
        '
        'CH27
        '
        Me.CH27.Text = "~27"
        '
        'CH28
        '
        Me.CH28.Text = "~28"
        '
        'CH29
        '
        Me.CH29.Text = "~29"
        '
        'CH30
        '
        Me.CH30.Text = "CH30"
        '
        'CH31
        '
        Me.CH31.Text = "~31"
        '
        'CH32
        '
        Me.CH32.Text = "~32"
        '
        'CH33
        '
        Me.CH33.Text = "~33"
        '
        'CH34
        '
        Me.CH34.Text = "~34"
        '
        'CH35
        '
        Me.CH35.Text = "~35"
        '
        'CH36
        '
        Me.CH36.Text = "~36"
        '
        'CH37
        '
        Me.CH37.Text = "~37"
        '
        'CH38
        '
        Me.CH38.Text = "~38"
        '
        'CH39
        '
        Me.CH39.Text = "~39"
        '
        'CH40
        '
        Me.CH40.Text = "~40"
        '
        'CH41
        '
        Me.CH41.Text = "~41"
        '
        'CH42
        '
        Me.CH42.Text = "~42"
        '
        'CH43
        '
        Me.CH43.Text = "~43"
        '
        'CH44
        '
        Me.CH44.Text = "~44"
        '
        'CH45
        '
        Me.CH45.Text = "~45"
        '
        'CH46
        '
        Me.CH46.Text = "~46"
        '
        'CH47
        '
        Me.CH47.Text = "~47"
        '
        'CH48
        '
        Me.CH48.Text = "~48"
        '
        'CH49
        '
        Me.CH49.Text = "~49"
        '
        'CH50
        '
        Me.CH50.Text = "~50"
        '
        'CH51
        '
        Me.CH51.Text = "~51"
        '
        'CH52
        '
        Me.CH52.Text = "~52"
        '
        'CH53
        '
        Me.CH53.Text = "~53"
        '
        'CH54
        '
        Me.CH54.Text = "~54"
        '
        'CH55
        '
        Me.CH55.Text = "~55"
        '
        'CH56
        '
        Me.CH56.Text = "~56"
        '
        'CH57
        '
        Me.CH57.Text = "~57"
        '
        'CH58
        '
        Me.CH58.Text = "~58"
        '
        'CH59
        '
        Me.CH59.Text = "~59"
        '
        'CH60
        '
        Me.CH60.Text = "~60"
        '
        'CH61
        '
        Me.CH61.Text = "~61"
        '
        'CH62
        '
        Me.CH62.Text = "~62"
        '
        'CH63
        '
        Me.CH63.Text = "~63"
        '
        'CH64
        '
        Me.CH64.Text = "~64"
        '
        'CH65
        '
        Me.CH65.Text = "~65"
        '
        'CH66
        '
        Me.CH66.Text = "~66"
        '
        'CH67
        '
        Me.CH67.Text = "~67"
        '
        'CH68
        '
        Me.CH68.Text = "~68"
        '
        'CH69
        '
        Me.CH69.Text = "~69"
        '
        'CH70
        '
        Me.CH70.Text = "~70"
        '
        'CH71
        '
        Me.CH71.Text = "~71"
        '
        'CH72
        '
        Me.CH72.Text = "~72"
        '
        'CH73
        '
        Me.CH73.Text = "~73"
        '
        'Ch74
        '
        Me.Ch74.Text = "~74"
        '
        'CH75
        '
        Me.CH75.Text = "~75"
        '
        'CH76
        '
        Me.CH76.Text = "~76"
        '
        'CH77
        '
        Me.CH77.Text = "~77"
        '
        'CH78
        '
        Me.CH78.Text = "~78"
        '
        'CH79
        '
        Me.CH79.Text = "~79"
        '
        'CH80
        '
        Me.CH80.Text = "~80"
        '
        'CH81
        '
        Me.CH81.Text = "~81"
        '
        'CH82
        '
        Me.CH82.Text = "~82"
        '
        'CH83
        '
        Me.CH83.Text = "~83"
        '
        'Ch84
        '
        Me.Ch84.Text = "~84"
        '
        'CH85
        '
        Me.CH85.Text = "~85"
        '
        'CH86
        '
        Me.CH86.Text = "~86"
        '
        'CH87
        '
        Me.CH87.Text = "~87"
        '
        'CH88
        '
        Me.CH88.Text = "~88"
        '
        'CH89
        '
        Me.CH89.Text = "~89"
        '
        'CH90
        '
        Me.CH90.Text = "~90"
        '
        'CH91
        '
        Me.CH91.Text = "~91"
        '
        'CH92
        '
        Me.CH92.Text = "~92"
        '
        'CH93
        '
        Me.CH93.Text = "~93"
        '
        'CH94
        '
        Me.CH94.Text = "~94"
        '
        'CH95
        '
        Me.CH95.Text = "~95"
        '
        'CH96
        '
        Me.CH96.Text = "~96"
        '
        'CH97
        '
        Me.CH97.Text = "~97"
        '
        'CH98
        '
        Me.CH98.Text = "~98"
        '
        'CH99
        '
        Me.CH99.Text = "~99"
        '
        'CH100
        '
        Me.CH100.Text = "~100"
        '
        'CH101
        '
        Me.CH101.Text = "~101"
        '
        'CH102
        '
        Me.CH102.Text = "~102"
        '
        'CH103
        '
        Me.CH103.Text = "~103"
        '
        'CH104
        '
        Me.CH104.Text = "~104"
        '
        'CH105
        '
        Me.CH105.Text = "~105"
        '
        'CH106
        '
        Me.CH106.Text = "~105"
        '
        'CH107
        '
        Me.CH107.Text = "~107"
        '
        'CH108
        '
        Me.CH108.Text = "~108"
        '
        'CH109
        '
        Me.CH109.Text = "~109"
        '
        'CH110
        '
        Me.CH110.Text = "~110"
        '
        'CH111
        '
        Me.CH111.Text = "~111"
        '
        'CH112
        '
        Me.CH112.Text = "~112"
        '
        'CH113
        '
        Me.CH113.Text = "~113"
        '
        'CH114
        '
        Me.CH114.Text = "~114"
        '
        'CH115
        '
        Me.CH115.Text = "~115"
        '
        'CH116
        '
        Me.CH116.Text = "~116"
        '
        'CH117
        '
        Me.CH117.Text = "~117"
        '
        'CH118
        '
        Me.CH118.Text = "~118"
        '
        'CH119
        '
        Me.CH119.Text = "~119"
        '
        'CH120
        '
        Me.CH120.Text = "~120"
        '
        'CH121
        '
        Me.CH121.Text = "~121"
        '
        'CH122
        '
        Me.CH122.Text = "~122"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.InfoLabel1)
        Me.Panel1.Controls.Add(Me.InfoLB1)
        Me.Panel1.Controls.Add(Me.PBar1)
        Me.Panel1.Controls.Add(Me.LV1)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Location = New System.Drawing.Point(0, 42)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1018, 710)
        Me.Panel1.TabIndex = 5
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.LabelAuslieferungstermin)
        Me.GroupBox3.Controls.Add(Me.Label1_5)
        Me.GroupBox3.Controls.Add(Me.Label1_4)
        Me.GroupBox3.Controls.Add(Me.LabelAbnahme)
        Me.GroupBox3.Controls.Add(Me.LabelAnfrageBestellNr)
        Me.GroupBox3.Controls.Add(Me.Label1_3)
        Me.GroupBox3.Controls.Add(Me.Label1_2)
        Me.GroupBox3.Controls.Add(Me.LabelKunde)
        Me.GroupBox3.Controls.Add(Me.LabelAnlageProjekt)
        Me.GroupBox3.Controls.Add(Me.Label1_1)
        Me.GroupBox3.Controls.Add(Me.Label1_0)
        Me.GroupBox3.Controls.Add(Me.LabelAngebotKommission)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 587)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(998, 61)
        Me.GroupBox3.TabIndex = 21
        Me.GroupBox3.TabStop = False
        '
        'LabelAuslieferungstermin
        '
        Me.LabelAuslieferungstermin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAuslieferungstermin.ForeColor = System.Drawing.Color.Blue
        Me.LabelAuslieferungstermin.Location = New System.Drawing.Point(813, 33)
        Me.LabelAuslieferungstermin.Name = "LabelAuslieferungstermin"
        Me.LabelAuslieferungstermin.Size = New System.Drawing.Size(177, 20)
        Me.LabelAuslieferungstermin.TabIndex = 28
        Me.LabelAuslieferungstermin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1_5
        '
        Me.Label1_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_5.Location = New System.Drawing.Point(682, 33)
        Me.Label1_5.Name = "Label1_5"
        Me.Label1_5.Size = New System.Drawing.Size(130, 20)
        Me.Label1_5.TabIndex = 27
        Me.Label1_5.Text = "~Auslieferungstermin"
        Me.Label1_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1_4
        '
        Me.Label1_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_4.Location = New System.Drawing.Point(682, 12)
        Me.Label1_4.Name = "Label1_4"
        Me.Label1_4.Size = New System.Drawing.Size(130, 20)
        Me.Label1_4.TabIndex = 26
        Me.Label1_4.Text = "~Abnahme"
        Me.Label1_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelAbnahme
        '
        Me.LabelAbnahme.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAbnahme.ForeColor = System.Drawing.Color.Blue
        Me.LabelAbnahme.Location = New System.Drawing.Point(813, 12)
        Me.LabelAbnahme.Name = "LabelAbnahme"
        Me.LabelAbnahme.Size = New System.Drawing.Size(177, 20)
        Me.LabelAbnahme.TabIndex = 25
        Me.LabelAbnahme.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelAnfrageBestellNr
        '
        Me.LabelAnfrageBestellNr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAnfrageBestellNr.ForeColor = System.Drawing.Color.Blue
        Me.LabelAnfrageBestellNr.Location = New System.Drawing.Point(474, 33)
        Me.LabelAnfrageBestellNr.Name = "LabelAnfrageBestellNr"
        Me.LabelAnfrageBestellNr.Size = New System.Drawing.Size(177, 20)
        Me.LabelAnfrageBestellNr.TabIndex = 24
        Me.LabelAnfrageBestellNr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1_3
        '
        Me.Label1_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_3.Location = New System.Drawing.Point(343, 33)
        Me.Label1_3.Name = "Label1_3"
        Me.Label1_3.Size = New System.Drawing.Size(130, 20)
        Me.Label1_3.TabIndex = 23
        Me.Label1_3.Text = "~Anfrage/Bestell-Nr."
        Me.Label1_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1_2
        '
        Me.Label1_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_2.Location = New System.Drawing.Point(343, 12)
        Me.Label1_2.Name = "Label1_2"
        Me.Label1_2.Size = New System.Drawing.Size(130, 20)
        Me.Label1_2.TabIndex = 22
        Me.Label1_2.Text = "~Kunde"
        Me.Label1_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelKunde
        '
        Me.LabelKunde.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelKunde.ForeColor = System.Drawing.Color.Blue
        Me.LabelKunde.Location = New System.Drawing.Point(474, 12)
        Me.LabelKunde.Name = "LabelKunde"
        Me.LabelKunde.Size = New System.Drawing.Size(177, 20)
        Me.LabelKunde.TabIndex = 21
        Me.LabelKunde.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelAnlageProjekt
        '
        Me.LabelAnlageProjekt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAnlageProjekt.ForeColor = System.Drawing.Color.Blue
        Me.LabelAnlageProjekt.Location = New System.Drawing.Point(137, 33)
        Me.LabelAnlageProjekt.Name = "LabelAnlageProjekt"
        Me.LabelAnlageProjekt.Size = New System.Drawing.Size(177, 20)
        Me.LabelAnlageProjekt.TabIndex = 20
        Me.LabelAnlageProjekt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1_1
        '
        Me.Label1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_1.Location = New System.Drawing.Point(6, 33)
        Me.Label1_1.Name = "Label1_1"
        Me.Label1_1.Size = New System.Drawing.Size(130, 20)
        Me.Label1_1.TabIndex = 19
        Me.Label1_1.Text = "~Anlage/Projekt"
        Me.Label1_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1_0
        '
        Me.Label1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_0.Location = New System.Drawing.Point(6, 12)
        Me.Label1_0.Name = "Label1_0"
        Me.Label1_0.Size = New System.Drawing.Size(130, 20)
        Me.Label1_0.TabIndex = 16
        Me.Label1_0.Text = "~Angebot/Kommission"
        Me.Label1_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelAngebotKommission
        '
        Me.LabelAngebotKommission.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAngebotKommission.ForeColor = System.Drawing.Color.Blue
        Me.LabelAngebotKommission.Location = New System.Drawing.Point(137, 12)
        Me.LabelAngebotKommission.Name = "LabelAngebotKommission"
        Me.LabelAngebotKommission.Size = New System.Drawing.Size(177, 20)
        Me.LabelAngebotKommission.TabIndex = 15
        Me.LabelAngebotKommission.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Location = New System.Drawing.Point(685, 644)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(320, 60)
        Me.GroupBox1.TabIndex = 19
        Me.GroupBox1.TabStop = False
        '
        'Button5
        '
        Me.Button5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button5.Location = New System.Drawing.Point(6, 34)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(96, 20)
        Me.Button5.TabIndex = 4
        Me.Button5.TabStop = False
        Me.Button5.Text = "~Alle löschen"
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(105, 10)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(210, 45)
        Me.Button1.TabIndex = 5
        Me.Button1.TabStop = False
        Me.Button1.Text = "~Ergebnislisten erstellen"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button4.Location = New System.Drawing.Point(6, 11)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(96, 20)
        Me.Button4.TabIndex = 3
        Me.Button4.TabStop = False
        Me.Button4.Text = "~Alle markieren"
        '
        'InfoLabel1
        '
        Me.InfoLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoLabel1.BackColor = System.Drawing.Color.Yellow
        Me.InfoLabel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.InfoLabel1.ForeColor = System.Drawing.Color.White
        Me.InfoLabel1.Location = New System.Drawing.Point(103, 48)
        Me.InfoLabel1.Name = "InfoLabel1"
        Me.InfoLabel1.Size = New System.Drawing.Size(658, 20)
        Me.InfoLabel1.TabIndex = 14
        Me.InfoLabel1.Visible = False
        '
        'InfoLB1
        '
        Me.InfoLB1.BackColor = System.Drawing.Color.Yellow
        Me.InfoLB1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLB1.HorizontalScrollbar = True
        Me.InfoLB1.ItemHeight = 14
        Me.InfoLB1.Location = New System.Drawing.Point(46, 347)
        Me.InfoLB1.Name = "InfoLB1"
        Me.InfoLB1.Size = New System.Drawing.Size(921, 130)
        Me.InfoLB1.Sorted = True
        Me.InfoLB1.TabIndex = 6
        Me.InfoLB1.Visible = False
        '
        'PBar1
        '
        Me.PBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBar1.Location = New System.Drawing.Point(7, 571)
        Me.PBar1.Name = "PBar1"
        Me.PBar1.Size = New System.Drawing.Size(1006, 20)
        Me.PBar1.TabIndex = 15
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.InfoLabel2)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 644)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(677, 61)
        Me.GroupBox2.TabIndex = 20
        Me.GroupBox2.TabStop = False
        '
        'InfoLabel2
        '
        Me.InfoLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoLabel2.ForeColor = System.Drawing.Color.Blue
        Me.InfoLabel2.Location = New System.Drawing.Point(6, 13)
        Me.InfoLabel2.Name = "InfoLabel2"
        Me.InfoLabel2.Size = New System.Drawing.Size(665, 46)
        Me.InfoLabel2.TabIndex = 15
        Me.InfoLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "adpicon.ico")
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripEXIT, Me.ToolStripSeparator1, Me.ToolStripLabel1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1018, 39)
        Me.ToolStrip1.TabIndex = 48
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
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(0, 36)
        '
        'FormExcelAusgang
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(1018, 752)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "FormExcelAusgang"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.Text = "~ExcelAusgang"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
