Partial Class START
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(START))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.btAntriebsbestimmung = New System.Windows.Forms.Button
        Me.btGroessenbestimmung = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ButtonModulBezAlle = New System.Windows.Forms.Button
        Me.Label2_3 = New System.Windows.Forms.Label
        Me.Label2_2 = New System.Windows.Forms.Label
        Me.Label2_1 = New System.Windows.Forms.Label
        Me.Label2_0 = New System.Windows.Forms.Label
        Me.RTB1 = New System.Windows.Forms.RichTextBox
        Me.PLeer = New System.Windows.Forms.PictureBox
        Me.PJa = New System.Windows.Forms.PictureBox
        Me.GroupBoxErgebnis = New System.Windows.Forms.GroupBox
        Me.LabelAusgabesprache1 = New System.Windows.Forms.Label
        Me.PBErgebnisNO = New System.Windows.Forms.PictureBox
        Me.LabelErgebnisOK = New System.Windows.Forms.Label
        Me.LabelErgebnisWARN = New System.Windows.Forms.Label
        Me.PBergebnisWARN = New System.Windows.Forms.PictureBox
        Me.PBErgebnisOK = New System.Windows.Forms.PictureBox
        Me.LabelErgebnisINFO = New System.Windows.Forms.Label
        Me.PBErgebnisINFO = New System.Windows.Forms.PictureBox
        Me.LabelErgebnisNO = New System.Windows.Forms.Label
        Me.PNo = New System.Windows.Forms.PictureBox
        Me.Label1_2 = New System.Windows.Forms.Label
        Me.Label1_1 = New System.Windows.Forms.Label
        Me.Label1_0 = New System.Windows.Forms.Label
        Me.LabelCopyright = New System.Windows.Forms.Label
        Me.Label0_0 = New System.Windows.Forms.Label
        Me.Text0_0 = New System.Windows.Forms.TextBox
        Me.PUeber = New System.Windows.Forms.PictureBox
        Me.PUnter = New System.Windows.Forms.PictureBox
        Me.POptimal = New System.Windows.Forms.PictureBox
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Text0_11 = New System.Windows.Forms.TextBox
        Me.Text0_12 = New System.Windows.Forms.TextBox
        Me.Text0_10 = New System.Windows.Forms.TextBox
        Me.Text0_9 = New System.Windows.Forms.TextBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Text0_7 = New System.Windows.Forms.TextBox
        Me.Text0_8 = New System.Windows.Forms.TextBox
        Me.Text0_6 = New System.Windows.Forms.TextBox
        Me.Text0_5 = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.LabelInfo = New System.Windows.Forms.Label
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.Text0_3 = New System.Windows.Forms.TextBox
        Me.Text0_4 = New System.Windows.Forms.TextBox
        Me.Text0_2 = New System.Windows.Forms.TextBox
        Me.Text0_1 = New System.Windows.Forms.TextBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Text1_7 = New System.Windows.Forms.TextBox
        Me.Text1_8 = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Text1_2 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.LabelZeta = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Text1_5 = New System.Windows.Forms.TextBox
        Me.Text1_6 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Text1_1 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.LabelFluessigkeit = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Text1_3 = New System.Windows.Forms.TextBox
        Me.Text1_4 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Text1_0 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.LabelGas = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.LBDummy = New System.Windows.Forms.ListBox
        Me.LVDUMMY = New System.Windows.Forms.ListView
        Me.CHAUMA_0 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_8 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_9 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_10 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_11 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_12 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_13 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_14 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_15 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_16 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_17 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_18 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_19 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_20 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_21 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_22 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_23 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_24 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_25 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_26 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_27 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_28 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_29 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_30 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_31 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_32 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_33 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_34 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_35 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_36 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_37 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_38 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_39 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_40 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_41 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_42 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_43 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_44 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_45 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_46 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_47 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_48 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_49 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_50 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_51 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_52 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_53 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_54 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_55 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_56 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_57 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_58 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_59 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHAUMA_60 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.LabelVeraltet = New System.Windows.Forms.Label
        Me.LabelRevision = New System.Windows.Forms.Label
        Me.LabelNichtFreiInfo = New ActiveDev.ADLabelEx
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripEXIT = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripOPTIONEN = New System.Windows.Forms.ToolStripButton
        Me.ToolStripMODULGRUNDLAGEN = New System.Windows.Forms.ToolStripButton
        Me.ToolStripINFO = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLOAD = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSAVE = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripWORDNEU1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripWORDNEU = New System.Windows.Forms.ToolStripButton
        Me.ToolStripWORDDRUCKEN = New System.Windows.Forms.ToolStripButton
        Me.ToolStripWORDANZEIGEN = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.StatusBarPanelDateinamen = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusBarPanelSpeicherstatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusBarPanelBerechnungsstatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusBarPanelModulversion = New System.Windows.Forms.ToolStripStatusLabel
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PLeer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PJa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxErgebnis.SuspendLayout()
        CType(Me.PBErgebnisNO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBergebnisWARN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBErgebnisOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBErgebnisINFO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PUeber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PUnter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.POptimal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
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
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Location = New System.Drawing.Point(138, 104)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(724, 520)
        Me.Panel1.TabIndex = 37
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(712, 512)
        Me.TabControl1.TabIndex = 198
        Me.TabControl1.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.BackgroundImage = CType(resources.GetObject("TabPage2.BackgroundImage"), System.Drawing.Image)
        Me.TabPage2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Controls.Add(Me.ButtonModulBezAlle)
        Me.TabPage2.Controls.Add(Me.Label2_3)
        Me.TabPage2.Controls.Add(Me.Label2_2)
        Me.TabPage2.Controls.Add(Me.Label2_1)
        Me.TabPage2.Controls.Add(Me.Label2_0)
        Me.TabPage2.Controls.Add(Me.RTB1)
        Me.TabPage2.Controls.Add(Me.PLeer)
        Me.TabPage2.Controls.Add(Me.PJa)
        Me.TabPage2.Controls.Add(Me.GroupBoxErgebnis)
        Me.TabPage2.Controls.Add(Me.PNo)
        Me.TabPage2.Controls.Add(Me.Label1_2)
        Me.TabPage2.Controls.Add(Me.Label1_1)
        Me.TabPage2.Controls.Add(Me.Label1_0)
        Me.TabPage2.Controls.Add(Me.LabelCopyright)
        Me.TabPage2.Controls.Add(Me.Label0_0)
        Me.TabPage2.Controls.Add(Me.Text0_0)
        Me.TabPage2.Controls.Add(Me.PUeber)
        Me.TabPage2.Controls.Add(Me.PUnter)
        Me.TabPage2.Controls.Add(Me.POptimal)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(704, 486)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "~Start"
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Controls.Add(Me.btAntriebsbestimmung)
        Me.Panel2.Controls.Add(Me.btGroessenbestimmung)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Location = New System.Drawing.Point(8, 112)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(363, 159)
        Me.Panel2.TabIndex = 205
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(10, 83)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(104, 63)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 204
        Me.PictureBox2.TabStop = False
        '
        'btAntriebsbestimmung
        '
        Me.btAntriebsbestimmung.BackColor = System.Drawing.Color.AliceBlue
        Me.btAntriebsbestimmung.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btAntriebsbestimmung.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btAntriebsbestimmung.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btAntriebsbestimmung.FlatAppearance.BorderSize = 2
        Me.btAntriebsbestimmung.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btAntriebsbestimmung.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btAntriebsbestimmung.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAntriebsbestimmung.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAntriebsbestimmung.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btAntriebsbestimmung.Location = New System.Drawing.Point(120, 83)
        Me.btAntriebsbestimmung.Name = "btAntriebsbestimmung"
        Me.btAntriebsbestimmung.Size = New System.Drawing.Size(236, 63)
        Me.btAntriebsbestimmung.TabIndex = 188
        Me.btAntriebsbestimmung.Text = "~Antriebsbestimmung"
        Me.btAntriebsbestimmung.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btAntriebsbestimmung.UseVisualStyleBackColor = False
        '
        'btGroessenbestimmung
        '
        Me.btGroessenbestimmung.BackColor = System.Drawing.Color.AliceBlue
        Me.btGroessenbestimmung.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btGroessenbestimmung.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btGroessenbestimmung.FlatAppearance.BorderSize = 2
        Me.btGroessenbestimmung.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btGroessenbestimmung.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btGroessenbestimmung.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btGroessenbestimmung.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btGroessenbestimmung.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btGroessenbestimmung.Location = New System.Drawing.Point(120, 9)
        Me.btGroessenbestimmung.Name = "btGroessenbestimmung"
        Me.btGroessenbestimmung.Size = New System.Drawing.Size(236, 68)
        Me.btGroessenbestimmung.TabIndex = 184
        Me.btGroessenbestimmung.Text = "~Grössenbestimmung"
        Me.btGroessenbestimmung.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btGroessenbestimmung.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(58, 9)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(56, 68)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 203
        Me.PictureBox1.TabStop = False
        '
        'ButtonModulBezAlle
        '
        Me.ButtonModulBezAlle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonModulBezAlle.Location = New System.Drawing.Point(672, 8)
        Me.ButtonModulBezAlle.Name = "ButtonModulBezAlle"
        Me.ButtonModulBezAlle.Size = New System.Drawing.Size(20, 20)
        Me.ButtonModulBezAlle.TabIndex = 202
        Me.ButtonModulBezAlle.TabStop = False
        Me.ButtonModulBezAlle.Text = "..."
        '
        'Label2_3
        '
        Me.Label2_3.BackColor = System.Drawing.Color.Transparent
        Me.Label2_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_3.ForeColor = System.Drawing.Color.Blue
        Me.Label2_3.Location = New System.Drawing.Point(8, 84)
        Me.Label2_3.Name = "Label2_3"
        Me.Label2_3.Size = New System.Drawing.Size(684, 16)
        Me.Label2_3.TabIndex = 201
        '
        'Label2_2
        '
        Me.Label2_2.BackColor = System.Drawing.Color.Transparent
        Me.Label2_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_2.ForeColor = System.Drawing.Color.Blue
        Me.Label2_2.Location = New System.Drawing.Point(8, 68)
        Me.Label2_2.Name = "Label2_2"
        Me.Label2_2.Size = New System.Drawing.Size(684, 16)
        Me.Label2_2.TabIndex = 200
        '
        'Label2_1
        '
        Me.Label2_1.BackColor = System.Drawing.Color.Transparent
        Me.Label2_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_1.ForeColor = System.Drawing.Color.Blue
        Me.Label2_1.Location = New System.Drawing.Point(8, 52)
        Me.Label2_1.Name = "Label2_1"
        Me.Label2_1.Size = New System.Drawing.Size(684, 16)
        Me.Label2_1.TabIndex = 199
        '
        'Label2_0
        '
        Me.Label2_0.BackColor = System.Drawing.Color.Transparent
        Me.Label2_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_0.ForeColor = System.Drawing.Color.Blue
        Me.Label2_0.Location = New System.Drawing.Point(8, 36)
        Me.Label2_0.Name = "Label2_0"
        Me.Label2_0.Size = New System.Drawing.Size(684, 16)
        Me.Label2_0.TabIndex = 198
        '
        'RTB1
        '
        Me.RTB1.BackColor = System.Drawing.SystemColors.Window
        Me.RTB1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RTB1.Location = New System.Drawing.Point(8, 298)
        Me.RTB1.Name = "RTB1"
        Me.RTB1.ReadOnly = True
        Me.RTB1.Size = New System.Drawing.Size(684, 150)
        Me.RTB1.TabIndex = 2
        Me.RTB1.TabStop = False
        Me.RTB1.Text = ""
        Me.RTB1.WordWrap = False
        '
        'PLeer
        '
        Me.PLeer.Location = New System.Drawing.Point(622, 256)
        Me.PLeer.Name = "PLeer"
        Me.PLeer.Size = New System.Drawing.Size(32, 32)
        Me.PLeer.TabIndex = 187
        Me.PLeer.TabStop = False
        Me.PLeer.Visible = False
        '
        'PJa
        '
        Me.PJa.Image = CType(resources.GetObject("PJa.Image"), System.Drawing.Image)
        Me.PJa.Location = New System.Drawing.Point(584, 256)
        Me.PJa.Name = "PJa"
        Me.PJa.Size = New System.Drawing.Size(32, 32)
        Me.PJa.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PJa.TabIndex = 186
        Me.PJa.TabStop = False
        Me.PJa.Visible = False
        '
        'GroupBoxErgebnis
        '
        Me.GroupBoxErgebnis.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxErgebnis.Controls.Add(Me.LabelAusgabesprache1)
        Me.GroupBoxErgebnis.Controls.Add(Me.PBErgebnisNO)
        Me.GroupBoxErgebnis.Controls.Add(Me.LabelErgebnisOK)
        Me.GroupBoxErgebnis.Controls.Add(Me.LabelErgebnisWARN)
        Me.GroupBoxErgebnis.Controls.Add(Me.PBergebnisWARN)
        Me.GroupBoxErgebnis.Controls.Add(Me.PBErgebnisOK)
        Me.GroupBoxErgebnis.Controls.Add(Me.LabelErgebnisINFO)
        Me.GroupBoxErgebnis.Controls.Add(Me.PBErgebnisINFO)
        Me.GroupBoxErgebnis.Controls.Add(Me.LabelErgebnisNO)
        Me.GroupBoxErgebnis.Location = New System.Drawing.Point(8, 444)
        Me.GroupBoxErgebnis.Name = "GroupBoxErgebnis"
        Me.GroupBoxErgebnis.Size = New System.Drawing.Size(684, 31)
        Me.GroupBoxErgebnis.TabIndex = 125
        Me.GroupBoxErgebnis.TabStop = False
        '
        'LabelAusgabesprache1
        '
        Me.LabelAusgabesprache1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAusgabesprache1.ForeColor = System.Drawing.Color.Blue
        Me.LabelAusgabesprache1.Location = New System.Drawing.Point(500, 8)
        Me.LabelAusgabesprache1.Name = "LabelAusgabesprache1"
        Me.LabelAusgabesprache1.Size = New System.Drawing.Size(180, 20)
        Me.LabelAusgabesprache1.TabIndex = 124
        Me.LabelAusgabesprache1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'PNo
        '
        Me.PNo.Image = CType(resources.GetObject("PNo.Image"), System.Drawing.Image)
        Me.PNo.Location = New System.Drawing.Point(546, 256)
        Me.PNo.Name = "PNo"
        Me.PNo.Size = New System.Drawing.Size(32, 32)
        Me.PNo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PNo.TabIndex = 185
        Me.PNo.TabStop = False
        Me.PNo.Visible = False
        '
        'Label1_2
        '
        Me.Label1_2.BackColor = System.Drawing.Color.Transparent
        Me.Label1_2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1_2.Location = New System.Drawing.Point(344, 160)
        Me.Label1_2.Name = "Label1_2"
        Me.Label1_2.Size = New System.Drawing.Size(340, 20)
        Me.Label1_2.TabIndex = 182
        Me.Label1_2.Text = "~Va500 und Va510"
        Me.Label1_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1_1
        '
        Me.Label1_1.BackColor = System.Drawing.Color.Transparent
        Me.Label1_1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1_1.Location = New System.Drawing.Point(344, 136)
        Me.Label1_1.Name = "Label1_1"
        Me.Label1_1.Size = New System.Drawing.Size(340, 20)
        Me.Label1_1.TabIndex = 181
        Me.Label1_1.Text = "~der Serien"
        Me.Label1_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1_0
        '
        Me.Label1_0.BackColor = System.Drawing.Color.Transparent
        Me.Label1_0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1_0.Location = New System.Drawing.Point(344, 112)
        Me.Label1_0.Name = "Label1_0"
        Me.Label1_0.Size = New System.Drawing.Size(340, 20)
        Me.Label1_0.TabIndex = 180
        Me.Label1_0.Text = "~Auslegung von Absperrventilen"
        Me.Label1_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelCopyright
        '
        Me.LabelCopyright.BackColor = System.Drawing.Color.Transparent
        Me.LabelCopyright.Location = New System.Drawing.Point(383, 192)
        Me.LabelCopyright.Name = "LabelCopyright"
        Me.LabelCopyright.Size = New System.Drawing.Size(262, 16)
        Me.LabelCopyright.TabIndex = 183
        Me.LabelCopyright.Text = "© Copyright by Welvenor  2006-2014"
        Me.LabelCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label0_0
        '
        Me.Label0_0.BackColor = System.Drawing.Color.Transparent
        Me.Label0_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label0_0.Location = New System.Drawing.Point(8, 8)
        Me.Label0_0.Name = "Label0_0"
        Me.Label0_0.Size = New System.Drawing.Size(96, 20)
        Me.Label0_0.TabIndex = 126
        Me.Label0_0.Text = "~Bezeichnung"
        Me.Label0_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text0_0
        '
        Me.Text0_0.Location = New System.Drawing.Point(104, 8)
        Me.Text0_0.MaxLength = 80
        Me.Text0_0.Name = "Text0_0"
        Me.Text0_0.Size = New System.Drawing.Size(568, 20)
        Me.Text0_0.TabIndex = 0
        '
        'PUeber
        '
        Me.PUeber.Image = CType(resources.GetObject("PUeber.Image"), System.Drawing.Image)
        Me.PUeber.Location = New System.Drawing.Point(449, 256)
        Me.PUeber.Name = "PUeber"
        Me.PUeber.Size = New System.Drawing.Size(15, 15)
        Me.PUeber.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PUeber.TabIndex = 197
        Me.PUeber.TabStop = False
        Me.PUeber.Visible = False
        '
        'PUnter
        '
        Me.PUnter.Image = CType(resources.GetObject("PUnter.Image"), System.Drawing.Image)
        Me.PUnter.Location = New System.Drawing.Point(473, 256)
        Me.PUnter.Name = "PUnter"
        Me.PUnter.Size = New System.Drawing.Size(15, 15)
        Me.PUnter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PUnter.TabIndex = 196
        Me.PUnter.TabStop = False
        Me.PUnter.Visible = False
        '
        'POptimal
        '
        Me.POptimal.Image = CType(resources.GetObject("POptimal.Image"), System.Drawing.Image)
        Me.POptimal.Location = New System.Drawing.Point(493, 256)
        Me.POptimal.Name = "POptimal"
        Me.POptimal.Size = New System.Drawing.Size(15, 15)
        Me.POptimal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.POptimal.TabIndex = 195
        Me.POptimal.TabStop = False
        Me.POptimal.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.BackgroundImage = CType(resources.GetObject("TabPage1.BackgroundImage"), System.Drawing.Image)
        Me.TabPage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(704, 486)
        Me.TabPage1.TabIndex = 2
        Me.TabPage1.Text = "~Zusätzliche Angaben"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Text0_11)
        Me.GroupBox1.Controls.Add(Me.Text0_12)
        Me.GroupBox1.Controls.Add(Me.Text0_10)
        Me.GroupBox1.Controls.Add(Me.Text0_9)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 152)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(692, 104)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "~zusätzliche angaben Antrieb und Getriebe"
        '
        'Text0_11
        '
        Me.Text0_11.Location = New System.Drawing.Point(8, 56)
        Me.Text0_11.MaxLength = 160
        Me.Text0_11.Name = "Text0_11"
        Me.Text0_11.Size = New System.Drawing.Size(676, 20)
        Me.Text0_11.TabIndex = 2
        '
        'Text0_12
        '
        Me.Text0_12.Location = New System.Drawing.Point(8, 76)
        Me.Text0_12.MaxLength = 160
        Me.Text0_12.Name = "Text0_12"
        Me.Text0_12.Size = New System.Drawing.Size(676, 20)
        Me.Text0_12.TabIndex = 3
        '
        'Text0_10
        '
        Me.Text0_10.Location = New System.Drawing.Point(8, 36)
        Me.Text0_10.MaxLength = 160
        Me.Text0_10.Name = "Text0_10"
        Me.Text0_10.Size = New System.Drawing.Size(676, 20)
        Me.Text0_10.TabIndex = 1
        '
        'Text0_9
        '
        Me.Text0_9.Location = New System.Drawing.Point(8, 16)
        Me.Text0_9.MaxLength = 160
        Me.Text0_9.Name = "Text0_9"
        Me.Text0_9.Size = New System.Drawing.Size(676, 20)
        Me.Text0_9.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Text0_7)
        Me.GroupBox6.Controls.Add(Me.Text0_8)
        Me.GroupBox6.Controls.Add(Me.Text0_6)
        Me.GroupBox6.Controls.Add(Me.Text0_5)
        Me.GroupBox6.Location = New System.Drawing.Point(4, 264)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(692, 104)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "~Bemerkungen"
        '
        'Text0_7
        '
        Me.Text0_7.Location = New System.Drawing.Point(8, 56)
        Me.Text0_7.MaxLength = 160
        Me.Text0_7.Name = "Text0_7"
        Me.Text0_7.Size = New System.Drawing.Size(676, 20)
        Me.Text0_7.TabIndex = 2
        '
        'Text0_8
        '
        Me.Text0_8.Location = New System.Drawing.Point(8, 76)
        Me.Text0_8.MaxLength = 160
        Me.Text0_8.Name = "Text0_8"
        Me.Text0_8.Size = New System.Drawing.Size(676, 20)
        Me.Text0_8.TabIndex = 3
        '
        'Text0_6
        '
        Me.Text0_6.Location = New System.Drawing.Point(8, 36)
        Me.Text0_6.MaxLength = 160
        Me.Text0_6.Name = "Text0_6"
        Me.Text0_6.Size = New System.Drawing.Size(676, 20)
        Me.Text0_6.TabIndex = 1
        '
        'Text0_5
        '
        Me.Text0_5.Location = New System.Drawing.Point(8, 16)
        Me.Text0_5.MaxLength = 160
        Me.Text0_5.Name = "Text0_5"
        Me.Text0_5.Size = New System.Drawing.Size(676, 20)
        Me.Text0_5.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LabelInfo)
        Me.GroupBox4.Controls.Add(Me.PictureBox6)
        Me.GroupBox4.Controls.Add(Me.Text0_3)
        Me.GroupBox4.Controls.Add(Me.Text0_4)
        Me.GroupBox4.Controls.Add(Me.Text0_2)
        Me.GroupBox4.Controls.Add(Me.Text0_1)
        Me.GroupBox4.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(692, 140)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "~Zusätzliche Angaben zur Armatur"
        '
        'LabelInfo
        '
        Me.LabelInfo.BackColor = System.Drawing.Color.Transparent
        Me.LabelInfo.Location = New System.Drawing.Point(44, 104)
        Me.LabelInfo.Name = "LabelInfo"
        Me.LabelInfo.Size = New System.Drawing.Size(548, 36)
        Me.LabelInfo.TabIndex = 206
        Me.LabelInfo.Text = "~Diese Eingaben dienen zur Eindeutigen Identifizierung des Ventils..."
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(8, 104)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 205
        Me.PictureBox6.TabStop = False
        '
        'Text0_3
        '
        Me.Text0_3.Location = New System.Drawing.Point(8, 56)
        Me.Text0_3.MaxLength = 160
        Me.Text0_3.Name = "Text0_3"
        Me.Text0_3.Size = New System.Drawing.Size(676, 20)
        Me.Text0_3.TabIndex = 2
        '
        'Text0_4
        '
        Me.Text0_4.Location = New System.Drawing.Point(8, 76)
        Me.Text0_4.MaxLength = 160
        Me.Text0_4.Name = "Text0_4"
        Me.Text0_4.Size = New System.Drawing.Size(676, 20)
        Me.Text0_4.TabIndex = 3
        '
        'Text0_2
        '
        Me.Text0_2.Location = New System.Drawing.Point(8, 36)
        Me.Text0_2.MaxLength = 160
        Me.Text0_2.Name = "Text0_2"
        Me.Text0_2.Size = New System.Drawing.Size(676, 20)
        Me.Text0_2.TabIndex = 1
        '
        'Text0_1
        '
        Me.Text0_1.Location = New System.Drawing.Point(8, 16)
        Me.Text0_1.MaxLength = 160
        Me.Text0_1.Name = "Text0_1"
        Me.Text0_1.Size = New System.Drawing.Size(676, 20)
        Me.Text0_1.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.BackgroundImage = CType(resources.GetObject("TabPage4.BackgroundImage"), System.Drawing.Image)
        Me.TabPage4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage4.Controls.Add(Me.GroupBox5)
        Me.TabPage4.Controls.Add(Me.GroupBox3)
        Me.TabPage4.Controls.Add(Me.GroupBox2)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(704, 486)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Text = "~Optionen"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Controls.Add(Me.Text1_7)
        Me.GroupBox5.Controls.Add(Me.Text1_8)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Controls.Add(Me.Label33)
        Me.GroupBox5.Controls.Add(Me.Label34)
        Me.GroupBox5.Location = New System.Drawing.Point(28, 340)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(644, 92)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "~Ausnutzung des zulässigen Drucks"
        '
        'Label30
        '
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label30.Location = New System.Drawing.Point(232, 64)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(40, 20)
        Me.Label30.TabIndex = 8
        Me.Label30.Text = "%"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_7
        '
        Me.Text1_7.Location = New System.Drawing.Point(148, 40)
        Me.Text1_7.MaxLength = 10
        Me.Text1_7.Name = "Text1_7"
        Me.Text1_7.Size = New System.Drawing.Size(84, 20)
        Me.Text1_7.TabIndex = 0
        '
        'Text1_8
        '
        Me.Text1_8.Location = New System.Drawing.Point(148, 64)
        Me.Text1_8.MaxLength = 10
        Me.Text1_8.Name = "Text1_8"
        Me.Text1_8.Size = New System.Drawing.Size(84, 20)
        Me.Text1_8.TabIndex = 1
        '
        'Label31
        '
        Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label31.Location = New System.Drawing.Point(8, 64)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(144, 20)
        Me.Label31.TabIndex = 7
        Me.Label31.Text = "~Bis"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label32.Location = New System.Drawing.Point(232, 40)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(40, 20)
        Me.Label32.TabIndex = 6
        Me.Label32.Text = "%"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label33.Location = New System.Drawing.Point(8, 40)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(144, 20)
        Me.Label33.TabIndex = 5
        Me.Label33.Text = "~Von"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(8, 20)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(260, 16)
        Me.Label34.TabIndex = 1
        Me.Label34.Text = "~Anzeigebereich für ausgelegte Armaturen"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Text1_2)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.LabelZeta)
        Me.GroupBox3.Location = New System.Drawing.Point(28, 248)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(644, 76)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "~Zetawert am sitz"
        '
        'Text1_2
        '
        Me.Text1_2.Location = New System.Drawing.Point(148, 48)
        Me.Text1_2.MaxLength = 10
        Me.Text1_2.Name = "Text1_2"
        Me.Text1_2.Size = New System.Drawing.Size(84, 20)
        Me.Text1_2.TabIndex = 0
        '
        'Label18
        '
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Location = New System.Drawing.Point(232, 48)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(40, 20)
        Me.Label18.TabIndex = 20
        Me.Label18.Text = "-"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Location = New System.Drawing.Point(8, 48)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(144, 20)
        Me.Label19.TabIndex = 19
        Me.Label19.Text = "~Neuer Zetawert"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelZeta
        '
        Me.LabelZeta.BackColor = System.Drawing.SystemColors.Info
        Me.LabelZeta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelZeta.Location = New System.Drawing.Point(8, 20)
        Me.LabelZeta.Name = "LabelZeta"
        Me.LabelZeta.Size = New System.Drawing.Size(628, 20)
        Me.LabelZeta.TabIndex = 1
        Me.LabelZeta.Text = "~Keine Vorgabe der Welvenor GmbH"
        Me.LabelZeta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Text1_5)
        Me.GroupBox2.Controls.Add(Me.Text1_6)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Text1_1)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.LabelFluessigkeit)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Text1_3)
        Me.GroupBox2.Controls.Add(Me.Text1_4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Text1_0)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.LabelGas)
        Me.GroupBox2.Location = New System.Drawing.Point(28, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(644, 220)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "~Geschwindigkeiten"
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Location = New System.Drawing.Point(292, 168)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(220, 20)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "~Neue maximal erlaubte Geschwindigkeit"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Location = New System.Drawing.Point(596, 168)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 20)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "m/s"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Location = New System.Drawing.Point(232, 192)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 20)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "m/s"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_5
        '
        Me.Text1_5.Location = New System.Drawing.Point(148, 168)
        Me.Text1_5.MaxLength = 10
        Me.Text1_5.Name = "Text1_5"
        Me.Text1_5.Size = New System.Drawing.Size(84, 20)
        Me.Text1_5.TabIndex = 3
        '
        'Text1_6
        '
        Me.Text1_6.Location = New System.Drawing.Point(148, 192)
        Me.Text1_6.MaxLength = 10
        Me.Text1_6.Name = "Text1_6"
        Me.Text1_6.Size = New System.Drawing.Size(84, 20)
        Me.Text1_6.TabIndex = 4
        '
        'Label13
        '
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Location = New System.Drawing.Point(8, 192)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(144, 20)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "~Bis"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Location = New System.Drawing.Point(232, 168)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 20)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "m/s"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Location = New System.Drawing.Point(8, 168)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(144, 20)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "~Von"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_1
        '
        Me.Text1_1.Location = New System.Drawing.Point(512, 168)
        Me.Text1_1.MaxLength = 10
        Me.Text1_1.Name = "Text1_1"
        Me.Text1_1.Size = New System.Drawing.Size(84, 20)
        Me.Text1_1.TabIndex = 5
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(8, 148)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(260, 16)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "~Anzeigebereich für ausgelegte Armaturen"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelFluessigkeit
        '
        Me.LabelFluessigkeit.BackColor = System.Drawing.SystemColors.Info
        Me.LabelFluessigkeit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelFluessigkeit.Location = New System.Drawing.Point(8, 120)
        Me.LabelFluessigkeit.Name = "LabelFluessigkeit"
        Me.LabelFluessigkeit.Size = New System.Drawing.Size(628, 20)
        Me.LabelFluessigkeit.TabIndex = 11
        Me.LabelFluessigkeit.Text = "~Maximal erlaubte Geschwindigkeit bei Medium Flüssigkeit = 6,00 m/s (Vorgabe der " & _
            "Welvenor GmbH)"
        Me.LabelFluessigkeit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Location = New System.Drawing.Point(292, 68)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(220, 20)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "~Neue maximal erlaubte Geschwindigkeit"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Location = New System.Drawing.Point(596, 68)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 20)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "m/s"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(232, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 20)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "m/s"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_3
        '
        Me.Text1_3.Location = New System.Drawing.Point(148, 68)
        Me.Text1_3.MaxLength = 10
        Me.Text1_3.Name = "Text1_3"
        Me.Text1_3.Size = New System.Drawing.Size(84, 20)
        Me.Text1_3.TabIndex = 0
        '
        'Text1_4
        '
        Me.Text1_4.Location = New System.Drawing.Point(148, 92)
        Me.Text1_4.MaxLength = 10
        Me.Text1_4.Name = "Text1_4"
        Me.Text1_4.Size = New System.Drawing.Size(84, 20)
        Me.Text1_4.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(8, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(144, 20)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "~Bis"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(232, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "m/s"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(8, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(144, 20)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "~Von"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_0
        '
        Me.Text1_0.Location = New System.Drawing.Point(512, 68)
        Me.Text1_0.MaxLength = 10
        Me.Text1_0.Name = "Text1_0"
        Me.Text1_0.Size = New System.Drawing.Size(84, 20)
        Me.Text1_0.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(260, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "~Anzeigebereich für ausgelegte Armaturen"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelGas
        '
        Me.LabelGas.BackColor = System.Drawing.SystemColors.Info
        Me.LabelGas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelGas.Location = New System.Drawing.Point(8, 20)
        Me.LabelGas.Name = "LabelGas"
        Me.LabelGas.Size = New System.Drawing.Size(628, 20)
        Me.LabelGas.TabIndex = 0
        Me.LabelGas.Text = "~Maximal erlaubte Geschwindigkeit bei Medium Gas = 80,00 m/s (Vorgabe der Welvenor" & _
            " AG)"
        Me.LabelGas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.LBDummy)
        Me.TabPage3.Controls.Add(Me.LVDUMMY)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(704, 486)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "~Datenpool"
        '
        'LBDummy
        '
        Me.LBDummy.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBDummy.ItemHeight = 14
        Me.LBDummy.Location = New System.Drawing.Point(4, 324)
        Me.LBDummy.Name = "LBDummy"
        Me.LBDummy.Size = New System.Drawing.Size(696, 158)
        Me.LBDummy.TabIndex = 4
        '
        'LVDUMMY
        '
        Me.LVDUMMY.BackColor = System.Drawing.SystemColors.Window
        Me.LVDUMMY.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHAUMA_0, Me.CHAUMA_1, Me.CHAUMA_2, Me.CHAUMA_3, Me.CHAUMA_4, Me.CHAUMA_5, Me.CHAUMA_6, Me.CHAUMA_7, Me.CHAUMA_8, Me.CHAUMA_9, Me.CHAUMA_10, Me.CHAUMA_11, Me.CHAUMA_12, Me.CHAUMA_13, Me.CHAUMA_14, Me.CHAUMA_15, Me.CHAUMA_16, Me.CHAUMA_17, Me.CHAUMA_18, Me.CHAUMA_19, Me.CHAUMA_20, Me.CHAUMA_21, Me.CHAUMA_22, Me.CHAUMA_23, Me.CHAUMA_24, Me.CHAUMA_25, Me.CHAUMA_26, Me.CHAUMA_27, Me.CHAUMA_28, Me.CHAUMA_29, Me.CHAUMA_30, Me.CHAUMA_31, Me.CHAUMA_32, Me.CHAUMA_33, Me.CHAUMA_34, Me.CHAUMA_35, Me.CHAUMA_36, Me.CHAUMA_37, Me.CHAUMA_38, Me.CHAUMA_39, Me.CHAUMA_40, Me.CHAUMA_41, Me.CHAUMA_42, Me.CHAUMA_43, Me.CHAUMA_44, Me.CHAUMA_45, Me.CHAUMA_46, Me.CHAUMA_47, Me.CHAUMA_48, Me.CHAUMA_49, Me.CHAUMA_50, Me.CHAUMA_51, Me.CHAUMA_52, Me.CHAUMA_53, Me.CHAUMA_54, Me.CHAUMA_55, Me.CHAUMA_56, Me.CHAUMA_57, Me.CHAUMA_58, Me.CHAUMA_59, Me.CHAUMA_60})
        Me.LVDUMMY.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LVDUMMY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LVDUMMY.FullRowSelect = True
        Me.LVDUMMY.GridLines = True
        Me.LVDUMMY.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LVDUMMY.HideSelection = False
        Me.LVDUMMY.Location = New System.Drawing.Point(4, 4)
        Me.LVDUMMY.MultiSelect = False
        Me.LVDUMMY.Name = "LVDUMMY"
        Me.LVDUMMY.Size = New System.Drawing.Size(696, 316)
        Me.LVDUMMY.TabIndex = 3
        Me.LVDUMMY.TabStop = False
        Me.LVDUMMY.UseCompatibleStateImageBehavior = False
        Me.LVDUMMY.View = System.Windows.Forms.View.Details
        '
        'CHAUMA_0
        '
        Me.CHAUMA_0.Text = "0"
        Me.CHAUMA_0.Width = 100
        '
        'CHAUMA_1
        '
        Me.CHAUMA_1.Text = "1"
        Me.CHAUMA_1.Width = 100
        '
        'CHAUMA_2
        '
        Me.CHAUMA_2.Text = "2"
        Me.CHAUMA_2.Width = 100
        '
        'CHAUMA_3
        '
        Me.CHAUMA_3.Text = "3"
        Me.CHAUMA_3.Width = 100
        '
        'CHAUMA_4
        '
        Me.CHAUMA_4.Text = "4"
        Me.CHAUMA_4.Width = 100
        '
        'CHAUMA_5
        '
        Me.CHAUMA_5.Text = "5"
        Me.CHAUMA_5.Width = 100
        '
        'CHAUMA_6
        '
        Me.CHAUMA_6.Text = "6"
        Me.CHAUMA_6.Width = 100
        '
        'CHAUMA_7
        '
        Me.CHAUMA_7.Text = "7"
        Me.CHAUMA_7.Width = 100
        '
        'CHAUMA_8
        '
        Me.CHAUMA_8.Text = "8"
        Me.CHAUMA_8.Width = 100
        '
        'CHAUMA_9
        '
        Me.CHAUMA_9.Text = "9"
        Me.CHAUMA_9.Width = 100
        '
        'CHAUMA_10
        '
        Me.CHAUMA_10.Text = "10"
        Me.CHAUMA_10.Width = 100
        '
        'CHAUMA_11
        '
        Me.CHAUMA_11.Text = "11"
        Me.CHAUMA_11.Width = 100
        '
        'CHAUMA_12
        '
        Me.CHAUMA_12.Text = "12"
        Me.CHAUMA_12.Width = 100
        '
        'CHAUMA_13
        '
        Me.CHAUMA_13.Text = "13"
        Me.CHAUMA_13.Width = 100
        '
        'CHAUMA_14
        '
        Me.CHAUMA_14.Text = "14"
        Me.CHAUMA_14.Width = 100
        '
        'CHAUMA_15
        '
        Me.CHAUMA_15.Text = "15"
        Me.CHAUMA_15.Width = 100
        '
        'CHAUMA_16
        '
        Me.CHAUMA_16.Text = "16"
        Me.CHAUMA_16.Width = 100
        '
        'CHAUMA_17
        '
        Me.CHAUMA_17.Text = "17"
        Me.CHAUMA_17.Width = 100
        '
        'CHAUMA_18
        '
        Me.CHAUMA_18.Text = "18"
        Me.CHAUMA_18.Width = 100
        '
        'CHAUMA_19
        '
        Me.CHAUMA_19.Text = "19"
        Me.CHAUMA_19.Width = 100
        '
        'CHAUMA_20
        '
        Me.CHAUMA_20.Text = "20"
        Me.CHAUMA_20.Width = 100
        '
        'CHAUMA_21
        '
        Me.CHAUMA_21.Text = "21"
        Me.CHAUMA_21.Width = 100
        '
        'CHAUMA_22
        '
        Me.CHAUMA_22.Text = "22"
        Me.CHAUMA_22.Width = 100
        '
        'CHAUMA_23
        '
        Me.CHAUMA_23.Text = "23"
        Me.CHAUMA_23.Width = 100
        '
        'CHAUMA_24
        '
        Me.CHAUMA_24.Text = "24"
        Me.CHAUMA_24.Width = 100
        '
        'CHAUMA_25
        '
        Me.CHAUMA_25.Text = "25"
        Me.CHAUMA_25.Width = 100
        '
        'CHAUMA_26
        '
        Me.CHAUMA_26.Text = "26"
        Me.CHAUMA_26.Width = 100
        '
        'CHAUMA_27
        '
        Me.CHAUMA_27.Text = "27"
        Me.CHAUMA_27.Width = 100
        '
        'CHAUMA_28
        '
        Me.CHAUMA_28.Text = "28"
        Me.CHAUMA_28.Width = 100
        '
        'CHAUMA_29
        '
        Me.CHAUMA_29.Text = "29"
        Me.CHAUMA_29.Width = 100
        '
        'CHAUMA_30
        '
        Me.CHAUMA_30.Text = "30"
        Me.CHAUMA_30.Width = 100
        '
        'CHAUMA_31
        '
        Me.CHAUMA_31.Text = "31"
        Me.CHAUMA_31.Width = 100
        '
        'CHAUMA_32
        '
        Me.CHAUMA_32.Text = "32"
        Me.CHAUMA_32.Width = 100
        '
        'CHAUMA_33
        '
        Me.CHAUMA_33.Text = "33"
        Me.CHAUMA_33.Width = 100
        '
        'CHAUMA_34
        '
        Me.CHAUMA_34.Text = "34"
        Me.CHAUMA_34.Width = 100
        '
        'CHAUMA_35
        '
        Me.CHAUMA_35.Text = "35"
        Me.CHAUMA_35.Width = 100
        '
        'CHAUMA_36
        '
        Me.CHAUMA_36.Text = "36"
        Me.CHAUMA_36.Width = 100
        '
        'CHAUMA_37
        '
        Me.CHAUMA_37.Text = "37"
        Me.CHAUMA_37.Width = 100
        '
        'CHAUMA_38
        '
        Me.CHAUMA_38.Text = "38"
        Me.CHAUMA_38.Width = 100
        '
        'CHAUMA_39
        '
        Me.CHAUMA_39.Text = "39"
        '
        'CHAUMA_40
        '
        Me.CHAUMA_40.Text = "40"
        Me.CHAUMA_40.Width = 100
        '
        'CHAUMA_41
        '
        Me.CHAUMA_41.Text = "41"
        Me.CHAUMA_41.Width = 100
        '
        'CHAUMA_42
        '
        Me.CHAUMA_42.Text = "42"
        Me.CHAUMA_42.Width = 100
        '
        'CHAUMA_43
        '
        Me.CHAUMA_43.Text = "43"
        Me.CHAUMA_43.Width = 100
        '
        'CHAUMA_44
        '
        Me.CHAUMA_44.Text = "44"
        Me.CHAUMA_44.Width = 100
        '
        'CHAUMA_45
        '
        Me.CHAUMA_45.Text = "45"
        Me.CHAUMA_45.Width = 100
        '
        'CHAUMA_46
        '
        Me.CHAUMA_46.Text = "46"
        Me.CHAUMA_46.Width = 100
        '
        'CHAUMA_47
        '
        Me.CHAUMA_47.Text = "47"
        Me.CHAUMA_47.Width = 100
        '
        'CHAUMA_48
        '
        Me.CHAUMA_48.Text = "48"
        Me.CHAUMA_48.Width = 100
        '
        'CHAUMA_49
        '
        Me.CHAUMA_49.Text = "49"
        Me.CHAUMA_49.Width = 100
        '
        'CHAUMA_50
        '
        Me.CHAUMA_50.Text = "50"
        Me.CHAUMA_50.Width = 100
        '
        'CHAUMA_51
        '
        Me.CHAUMA_51.Text = "51"
        Me.CHAUMA_51.Width = 100
        '
        'CHAUMA_52
        '
        Me.CHAUMA_52.Text = "52"
        Me.CHAUMA_52.Width = 100
        '
        'CHAUMA_53
        '
        Me.CHAUMA_53.Text = "53"
        Me.CHAUMA_53.Width = 100
        '
        'CHAUMA_54
        '
        Me.CHAUMA_54.Text = "54"
        Me.CHAUMA_54.Width = 100
        '
        'CHAUMA_55
        '
        Me.CHAUMA_55.Text = "55"
        Me.CHAUMA_55.Width = 100
        '
        'CHAUMA_56
        '
        Me.CHAUMA_56.Text = "56"
        Me.CHAUMA_56.Width = 100
        '
        'CHAUMA_57
        '
        Me.CHAUMA_57.Text = "57"
        Me.CHAUMA_57.Width = 100
        '
        'CHAUMA_58
        '
        Me.CHAUMA_58.Text = "58"
        Me.CHAUMA_58.Width = 100
        '
        'CHAUMA_59
        '
        Me.CHAUMA_59.Text = "59"
        Me.CHAUMA_59.Width = 100
        '
        'CHAUMA_60
        '
        Me.CHAUMA_60.Text = "60"
        Me.CHAUMA_60.Width = 100
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'LabelVeraltet
        '
        Me.LabelVeraltet.AutoSize = True
        Me.LabelVeraltet.BackColor = System.Drawing.Color.Yellow
        Me.LabelVeraltet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVeraltet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVeraltet.ForeColor = System.Drawing.Color.Red
        Me.LabelVeraltet.Location = New System.Drawing.Point(595, 9)
        Me.LabelVeraltet.Name = "LabelVeraltet"
        Me.LabelVeraltet.Size = New System.Drawing.Size(24, 16)
        Me.LabelVeraltet.TabIndex = 42
        Me.LabelVeraltet.Text = "~..."
        Me.LabelVeraltet.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelVeraltet.Visible = False
        '
        'LabelRevision
        '
        Me.LabelRevision.AutoSize = True
        Me.LabelRevision.BackColor = System.Drawing.Color.Yellow
        Me.LabelRevision.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelRevision.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRevision.ForeColor = System.Drawing.Color.Red
        Me.LabelRevision.Location = New System.Drawing.Point(559, 9)
        Me.LabelRevision.Name = "LabelRevision"
        Me.LabelRevision.Size = New System.Drawing.Size(24, 16)
        Me.LabelRevision.TabIndex = 41
        Me.LabelRevision.Text = "~..."
        Me.LabelRevision.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelRevision.Visible = False
        '
        'LabelNichtFreiInfo
        '
        Me.LabelNichtFreiInfo.AutoHeight = True
        Me.LabelNichtFreiInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelNichtFreiInfo.Flash = True
        Me.LabelNichtFreiInfo.FlashForeColor = System.Drawing.Color.Blue
        Me.LabelNichtFreiInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNichtFreiInfo.ForeColor = System.Drawing.Color.Red
        Me.LabelNichtFreiInfo.Location = New System.Drawing.Point(4, 60)
        Me.LabelNichtFreiInfo.Name = "LabelNichtFreiInfo"
        Me.LabelNichtFreiInfo.Size = New System.Drawing.Size(104, 19)
        Me.LabelNichtFreiInfo.TabIndex = 46
        Me.LabelNichtFreiInfo.Text = "~Meldungstext"
        Me.LabelNichtFreiInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelNichtFreiInfo.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripEXIT, Me.ToolStripSeparator1, Me.ToolStripOPTIONEN, Me.ToolStripMODULGRUNDLAGEN, Me.ToolStripINFO, Me.ToolStripSeparator2, Me.ToolStripLOAD, Me.ToolStripSAVE, Me.ToolStripSeparator3, Me.ToolStripWORDNEU1, Me.ToolStripWORDNEU, Me.ToolStripWORDDRUCKEN, Me.ToolStripWORDANZEIGEN, Me.ToolStripSeparator4, Me.ToolStripLabel1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1008, 39)
        Me.ToolStrip1.TabIndex = 47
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
        'ToolStripLOAD
        '
        Me.ToolStripLOAD.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripLOAD.Image = CType(resources.GetObject("ToolStripLOAD.Image"), System.Drawing.Image)
        Me.ToolStripLOAD.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripLOAD.Name = "ToolStripLOAD"
        Me.ToolStripLOAD.Size = New System.Drawing.Size(36, 36)
        '
        'ToolStripSAVE
        '
        Me.ToolStripSAVE.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSAVE.Image = CType(resources.GetObject("ToolStripSAVE.Image"), System.Drawing.Image)
        Me.ToolStripSAVE.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSAVE.Name = "ToolStripSAVE"
        Me.ToolStripSAVE.Size = New System.Drawing.Size(36, 36)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripWORDNEU1
        '
        Me.ToolStripWORDNEU1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripWORDNEU1.Image = CType(resources.GetObject("ToolStripWORDNEU1.Image"), System.Drawing.Image)
        Me.ToolStripWORDNEU1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripWORDNEU1.Name = "ToolStripWORDNEU1"
        Me.ToolStripWORDNEU1.Size = New System.Drawing.Size(36, 36)
        '
        'ToolStripWORDNEU
        '
        Me.ToolStripWORDNEU.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripWORDNEU.Image = CType(resources.GetObject("ToolStripWORDNEU.Image"), System.Drawing.Image)
        Me.ToolStripWORDNEU.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripWORDNEU.Name = "ToolStripWORDNEU"
        Me.ToolStripWORDNEU.Size = New System.Drawing.Size(36, 36)
        '
        'ToolStripWORDDRUCKEN
        '
        Me.ToolStripWORDDRUCKEN.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripWORDDRUCKEN.Image = CType(resources.GetObject("ToolStripWORDDRUCKEN.Image"), System.Drawing.Image)
        Me.ToolStripWORDDRUCKEN.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripWORDDRUCKEN.Name = "ToolStripWORDDRUCKEN"
        Me.ToolStripWORDDRUCKEN.Size = New System.Drawing.Size(36, 36)
        '
        'ToolStripWORDANZEIGEN
        '
        Me.ToolStripWORDANZEIGEN.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripWORDANZEIGEN.Image = CType(resources.GetObject("ToolStripWORDANZEIGEN.Image"), System.Drawing.Image)
        Me.ToolStripWORDANZEIGEN.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripWORDANZEIGEN.Name = "ToolStripWORDANZEIGEN"
        Me.ToolStripWORDANZEIGEN.Size = New System.Drawing.Size(36, 36)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripLabel1.Image = CType(resources.GetObject("ToolStripLabel1.Image"), System.Drawing.Image)
        Me.ToolStripLabel1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripLabel1.ImageTransparentColor = System.Drawing.Color.White
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(110, 36)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusBarPanelDateinamen, Me.StatusBarPanelSpeicherstatus, Me.StatusBarPanelBerechnungsstatus, Me.StatusBarPanelModulversion})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 677)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.ShowItemToolTips = True
        Me.StatusStrip1.Size = New System.Drawing.Size(1008, 24)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 51
        '
        'StatusBarPanelDateinamen
        '
        Me.StatusBarPanelDateinamen.AutoSize = False
        Me.StatusBarPanelDateinamen.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusBarPanelDateinamen.Name = "StatusBarPanelDateinamen"
        Me.StatusBarPanelDateinamen.Size = New System.Drawing.Size(794, 19)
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
        Me.StatusBarPanelModulversion.Size = New System.Drawing.Size(144, 19)
        Me.StatusBarPanelModulversion.Spring = True
        '
        'START
        '
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(1008, 701)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.LabelVeraltet)
        Me.Controls.Add(Me.LabelRevision)
        Me.Controls.Add(Me.LabelNichtFreiInfo)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(1024, 740)
        Me.Name = "START"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "~Start"
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PLeer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PJa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxErgebnis.ResumeLayout(False)
        CType(Me.PBErgebnisNO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBergebnisWARN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBErgebnisOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBErgebnisINFO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PUeber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PUnter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.POptimal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
