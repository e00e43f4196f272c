Partial Class START
    Inherits System.Windows.Forms.Form

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(START))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelInfo = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.CBHubBlock = New System.Windows.Forms.CheckBox()
        Me.CBRohrW = New System.Windows.Forms.CheckBox()
        Me.ButtonClear = New System.Windows.Forms.Button()
        Me.RTB1 = New System.Windows.Forms.RichTextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Text1_10 = New System.Windows.Forms.TextBox()
        Me.Text1_9 = New System.Windows.Forms.TextBox()
        Me.Text1_8 = New System.Windows.Forms.TextBox()
        Me.Text1_7 = New System.Windows.Forms.TextBox()
        Me.Text1_6 = New System.Windows.Forms.TextBox()
        Me.Text1_5 = New System.Windows.Forms.TextBox()
        Me.Text1_4 = New System.Windows.Forms.TextBox()
        Me.Text1_3 = New System.Windows.Forms.TextBox()
        Me.Text1_2 = New System.Windows.Forms.TextBox()
        Me.Text1_1 = New System.Windows.Forms.TextBox()
        Me.Text1_0 = New System.Windows.Forms.TextBox()
        Me.Label1_10 = New System.Windows.Forms.Label()
        Me.Label1_9 = New System.Windows.Forms.Label()
        Me.Label1_8 = New System.Windows.Forms.Label()
        Me.Label1_7 = New System.Windows.Forms.Label()
        Me.Label1_6 = New System.Windows.Forms.Label()
        Me.Label1_5 = New System.Windows.Forms.Label()
        Me.Label1_4 = New System.Windows.Forms.Label()
        Me.Label1_3 = New System.Windows.Forms.Label()
        Me.Label1_2 = New System.Windows.Forms.Label()
        Me.Label1_1 = New System.Windows.Forms.Label()
        Me.Label1_0 = New System.Windows.Forms.Label()
        Me.GroupBoxErgebnis = New System.Windows.Forms.GroupBox()
        Me.ButtonErgGross = New System.Windows.Forms.Button()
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
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ButtonModulBezAlle = New System.Windows.Forms.Button()
        Me.Label0_0 = New System.Windows.Forms.Label()
        Me.Label2_7 = New System.Windows.Forms.Label()
        Me.Label2_6 = New System.Windows.Forms.Label()
        Me.Label2_5 = New System.Windows.Forms.Label()
        Me.Label2_4 = New System.Windows.Forms.Label()
        Me.Label2_3 = New System.Windows.Forms.Label()
        Me.Label2_2 = New System.Windows.Forms.Label()
        Me.Label2_1 = New System.Windows.Forms.Label()
        Me.Label2_0 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Text0_0 = New System.Windows.Forms.TextBox()
        Me.LabelAblaufInfo_4 = New System.Windows.Forms.Label()
        Me.LabelAblaufInfo_3 = New System.Windows.Forms.Label()
        Me.LabelAblaufInfo_2 = New System.Windows.Forms.Label()
        Me.LabelAblaufInfo_1 = New System.Windows.Forms.Label()
        Me.PEWARN = New System.Windows.Forms.PictureBox()
        Me.PELEER = New System.Windows.Forms.PictureBox()
        Me.PEINFO = New System.Windows.Forms.PictureBox()
        Me.PENO = New System.Windows.Forms.PictureBox()
        Me.PEOK = New System.Windows.Forms.PictureBox()
        Me.PEOK1 = New System.Windows.Forms.PictureBox()
        Me.PLeer = New System.Windows.Forms.PictureBox()
        Me.PJa = New System.Windows.Forms.PictureBox()
        Me.PNo = New System.Windows.Forms.PictureBox()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.LabelEntwicklung = New System.Windows.Forms.Label()
        Me.LabelVeraltet = New System.Windows.Forms.Label()
        Me.LabelRevision = New System.Windows.Forms.Label()
        Me.LabelNichtFreiInfo = New ActiveDev.ADLabelEx()
        Me.PUVStamp = New System.Windows.Forms.PictureBox()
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
        Me.ToolStripEXCEL = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusBarPanelDateinamen = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusBarPanelSpeicherstatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusBarPanelBerechnungsstatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusBarPanelModulversion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PanelWord = New System.Windows.Forms.Panel()
        Me.PVStamp = New System.Windows.Forms.PictureBox()
        Me.PBSEP = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.GroupBoxErgebnis.SuspendLayout()
        CType(Me.PBergebnisOK1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBErgebnisNO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBergebnisWARN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBErgebnisOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBErgebnisINFO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PEWARN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PELEER, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PEINFO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PENO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PEOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PEOK1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PLeer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PJa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PUVStamp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelWord1.SuspendLayout()
        CType(Me.PBWord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBWord.SuspendLayout()
        Me.GBWordBlatt5.SuspendLayout()
        Me.GBWordBlatt4.SuspendLayout()
        Me.GBWordBlatt3.SuspendLayout()
        Me.GBWordBlatt2.SuspendLayout()
        Me.GBWordBlatt1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.PanelWord.SuspendLayout()
        CType(Me.PVStamp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBSEP, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.ImageList1.Images.SetKeyName(12, "excel.ico")
        '
        'Panel1
        '
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.LabelInfo)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.CBHubBlock)
        Me.Panel1.Controls.Add(Me.CBRohrW)
        Me.Panel1.Controls.Add(Me.ButtonClear)
        Me.Panel1.Controls.Add(Me.RTB1)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.GroupBoxErgebnis)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.ButtonModulBezAlle)
        Me.Panel1.Controls.Add(Me.Label0_0)
        Me.Panel1.Controls.Add(Me.Label2_7)
        Me.Panel1.Controls.Add(Me.Label2_6)
        Me.Panel1.Controls.Add(Me.Label2_5)
        Me.Panel1.Controls.Add(Me.Label2_4)
        Me.Panel1.Controls.Add(Me.Label2_3)
        Me.Panel1.Controls.Add(Me.Label2_2)
        Me.Panel1.Controls.Add(Me.Label2_1)
        Me.Panel1.Controls.Add(Me.Label2_0)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button8)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Text0_0)
        Me.Panel1.Location = New System.Drawing.Point(52, 78)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(940, 571)
        Me.Panel1.TabIndex = 37
        '
        'LabelInfo
        '
        Me.LabelInfo.BackColor = System.Drawing.Color.Yellow
        Me.LabelInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelInfo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo.ForeColor = System.Drawing.Color.Red
        Me.LabelInfo.Location = New System.Drawing.Point(446, 389)
        Me.LabelInfo.Name = "LabelInfo"
        Me.LabelInfo.Size = New System.Drawing.Size(296, 122)
        Me.LabelInfo.TabIndex = 188
        Me.LabelInfo.Text = "~..."
        Me.LabelInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo.Visible = False
        '
        'Panel4
        '
        Me.Panel4.AutoScroll = True
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.PictureBox4)
        Me.Panel4.Location = New System.Drawing.Point(599, 201)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(292, 112)
        Me.Panel4.TabIndex = 200
        '
        'PictureBox4
        '
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(1, -1)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(40, 111)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 144
        Me.PictureBox4.TabStop = False
        '
        'CBHubBlock
        '
        Me.CBHubBlock.Location = New System.Drawing.Point(286, 453)
        Me.CBHubBlock.Name = "CBHubBlock"
        Me.CBHubBlock.Size = New System.Drawing.Size(12, 14)
        Me.CBHubBlock.TabIndex = 187
        Me.CBHubBlock.TabStop = False
        Me.CBHubBlock.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CBHubBlock.UseVisualStyleBackColor = True
        '
        'CBRohrW
        '
        Me.CBRohrW.Location = New System.Drawing.Point(287, 229)
        Me.CBRohrW.Name = "CBRohrW"
        Me.CBRohrW.Size = New System.Drawing.Size(12, 14)
        Me.CBRohrW.TabIndex = 186
        Me.CBRohrW.TabStop = False
        Me.CBRohrW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CBRohrW.UseVisualStyleBackColor = True
        '
        'ButtonClear
        '
        Me.ButtonClear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonClear.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonClear.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonClear.Location = New System.Drawing.Point(8, 122)
        Me.ButtonClear.Name = "ButtonClear"
        Me.ButtonClear.Size = New System.Drawing.Size(292, 26)
        Me.ButtonClear.TabIndex = 182
        Me.ButtonClear.TabStop = False
        Me.ButtonClear.Text = "~Neues leeres Modul erstellen"
        '
        'RTB1
        '
        Me.RTB1.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RTB1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RTB1.Location = New System.Drawing.Point(312, 370)
        Me.RTB1.Name = "RTB1"
        Me.RTB1.Size = New System.Drawing.Size(616, 164)
        Me.RTB1.TabIndex = 10
        Me.RTB1.TabStop = False
        Me.RTB1.Text = ""
        Me.RTB1.WordWrap = False
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.Text1_10)
        Me.Panel3.Controls.Add(Me.Text1_9)
        Me.Panel3.Controls.Add(Me.Text1_8)
        Me.Panel3.Controls.Add(Me.Text1_7)
        Me.Panel3.Controls.Add(Me.Text1_6)
        Me.Panel3.Controls.Add(Me.Text1_5)
        Me.Panel3.Controls.Add(Me.Text1_4)
        Me.Panel3.Controls.Add(Me.Text1_3)
        Me.Panel3.Controls.Add(Me.Text1_2)
        Me.Panel3.Controls.Add(Me.Text1_1)
        Me.Panel3.Controls.Add(Me.Text1_0)
        Me.Panel3.Controls.Add(Me.Label1_10)
        Me.Panel3.Controls.Add(Me.Label1_9)
        Me.Panel3.Controls.Add(Me.Label1_8)
        Me.Panel3.Controls.Add(Me.Label1_7)
        Me.Panel3.Controls.Add(Me.Label1_6)
        Me.Panel3.Controls.Add(Me.Label1_5)
        Me.Panel3.Controls.Add(Me.Label1_4)
        Me.Panel3.Controls.Add(Me.Label1_3)
        Me.Panel3.Controls.Add(Me.Label1_2)
        Me.Panel3.Controls.Add(Me.Label1_1)
        Me.Panel3.Controls.Add(Me.Label1_0)
        Me.Panel3.Location = New System.Drawing.Point(312, 148)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(616, 216)
        Me.Panel3.TabIndex = 184
        '
        'Text1_10
        '
        Me.Text1_10.Location = New System.Drawing.Point(132, 291)
        Me.Text1_10.MaxLength = 80
        Me.Text1_10.Name = "Text1_10"
        Me.Text1_10.Size = New System.Drawing.Size(473, 20)
        Me.Text1_10.TabIndex = 202
        Me.Text1_10.Visible = False
        '
        'Text1_9
        '
        Me.Text1_9.Location = New System.Drawing.Point(132, 263)
        Me.Text1_9.MaxLength = 80
        Me.Text1_9.Name = "Text1_9"
        Me.Text1_9.Size = New System.Drawing.Size(473, 20)
        Me.Text1_9.TabIndex = 201
        Me.Text1_9.Visible = False
        '
        'Text1_8
        '
        Me.Text1_8.Location = New System.Drawing.Point(132, 235)
        Me.Text1_8.MaxLength = 80
        Me.Text1_8.Name = "Text1_8"
        Me.Text1_8.Size = New System.Drawing.Size(473, 20)
        Me.Text1_8.TabIndex = 200
        Me.Text1_8.Visible = False
        '
        'Text1_7
        '
        Me.Text1_7.Location = New System.Drawing.Point(132, 207)
        Me.Text1_7.MaxLength = 80
        Me.Text1_7.Name = "Text1_7"
        Me.Text1_7.Size = New System.Drawing.Size(473, 20)
        Me.Text1_7.TabIndex = 199
        Me.Text1_7.Visible = False
        '
        'Text1_6
        '
        Me.Text1_6.Location = New System.Drawing.Point(160, 179)
        Me.Text1_6.MaxLength = 80
        Me.Text1_6.Name = "Text1_6"
        Me.Text1_6.Size = New System.Drawing.Size(445, 20)
        Me.Text1_6.TabIndex = 198
        '
        'Text1_5
        '
        Me.Text1_5.Location = New System.Drawing.Point(160, 151)
        Me.Text1_5.MaxLength = 80
        Me.Text1_5.Name = "Text1_5"
        Me.Text1_5.Size = New System.Drawing.Size(445, 20)
        Me.Text1_5.TabIndex = 197
        '
        'Text1_4
        '
        Me.Text1_4.Location = New System.Drawing.Point(160, 123)
        Me.Text1_4.MaxLength = 80
        Me.Text1_4.Name = "Text1_4"
        Me.Text1_4.Size = New System.Drawing.Size(445, 20)
        Me.Text1_4.TabIndex = 196
        '
        'Text1_3
        '
        Me.Text1_3.Location = New System.Drawing.Point(160, 95)
        Me.Text1_3.MaxLength = 80
        Me.Text1_3.Name = "Text1_3"
        Me.Text1_3.Size = New System.Drawing.Size(445, 20)
        Me.Text1_3.TabIndex = 195
        '
        'Text1_2
        '
        Me.Text1_2.Location = New System.Drawing.Point(160, 67)
        Me.Text1_2.MaxLength = 80
        Me.Text1_2.Name = "Text1_2"
        Me.Text1_2.Size = New System.Drawing.Size(445, 20)
        Me.Text1_2.TabIndex = 194
        '
        'Text1_1
        '
        Me.Text1_1.Location = New System.Drawing.Point(160, 39)
        Me.Text1_1.MaxLength = 80
        Me.Text1_1.Name = "Text1_1"
        Me.Text1_1.Size = New System.Drawing.Size(445, 20)
        Me.Text1_1.TabIndex = 193
        '
        'Text1_0
        '
        Me.Text1_0.Location = New System.Drawing.Point(160, 11)
        Me.Text1_0.MaxLength = 80
        Me.Text1_0.Name = "Text1_0"
        Me.Text1_0.Size = New System.Drawing.Size(445, 20)
        Me.Text1_0.TabIndex = 192
        '
        'Label1_10
        '
        Me.Label1_10.BackColor = System.Drawing.Color.Transparent
        Me.Label1_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_10.Location = New System.Drawing.Point(3, 291)
        Me.Label1_10.Name = "Label1_10"
        Me.Label1_10.Size = New System.Drawing.Size(123, 20)
        Me.Label1_10.TabIndex = 191
        Me.Label1_10.Text = "~ProjektDummy5"
        Me.Label1_10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_10.Visible = False
        '
        'Label1_9
        '
        Me.Label1_9.BackColor = System.Drawing.Color.Transparent
        Me.Label1_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_9.Location = New System.Drawing.Point(3, 263)
        Me.Label1_9.Name = "Label1_9"
        Me.Label1_9.Size = New System.Drawing.Size(123, 20)
        Me.Label1_9.TabIndex = 190
        Me.Label1_9.Text = "~ProjektDummy4"
        Me.Label1_9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_9.Visible = False
        '
        'Label1_8
        '
        Me.Label1_8.BackColor = System.Drawing.Color.Transparent
        Me.Label1_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_8.Location = New System.Drawing.Point(3, 235)
        Me.Label1_8.Name = "Label1_8"
        Me.Label1_8.Size = New System.Drawing.Size(123, 20)
        Me.Label1_8.TabIndex = 189
        Me.Label1_8.Text = "~ProjektDummy3"
        Me.Label1_8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_8.Visible = False
        '
        'Label1_7
        '
        Me.Label1_7.BackColor = System.Drawing.Color.Transparent
        Me.Label1_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_7.Location = New System.Drawing.Point(3, 207)
        Me.Label1_7.Name = "Label1_7"
        Me.Label1_7.Size = New System.Drawing.Size(123, 20)
        Me.Label1_7.TabIndex = 188
        Me.Label1_7.Text = "~ProjektDummy2"
        Me.Label1_7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_7.Visible = False
        '
        'Label1_6
        '
        Me.Label1_6.BackColor = System.Drawing.Color.Transparent
        Me.Label1_6.Location = New System.Drawing.Point(3, 179)
        Me.Label1_6.Name = "Label1_6"
        Me.Label1_6.Size = New System.Drawing.Size(157, 20)
        Me.Label1_6.TabIndex = 187
        Me.Label1_6.Text = "~Komponentennummer"
        Me.Label1_6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1_5
        '
        Me.Label1_5.BackColor = System.Drawing.Color.Transparent
        Me.Label1_5.Location = New System.Drawing.Point(3, 151)
        Me.Label1_5.Name = "Label1_5"
        Me.Label1_5.Size = New System.Drawing.Size(157, 20)
        Me.Label1_5.TabIndex = 186
        Me.Label1_5.Text = "~Auslieferungstermin"
        Me.Label1_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1_4
        '
        Me.Label1_4.BackColor = System.Drawing.Color.Transparent
        Me.Label1_4.Location = New System.Drawing.Point(3, 123)
        Me.Label1_4.Name = "Label1_4"
        Me.Label1_4.Size = New System.Drawing.Size(157, 20)
        Me.Label1_4.TabIndex = 185
        Me.Label1_4.Text = "~Abnahme"
        Me.Label1_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1_3
        '
        Me.Label1_3.BackColor = System.Drawing.Color.Transparent
        Me.Label1_3.Location = New System.Drawing.Point(3, 95)
        Me.Label1_3.Name = "Label1_3"
        Me.Label1_3.Size = New System.Drawing.Size(157, 20)
        Me.Label1_3.TabIndex = 184
        Me.Label1_3.Text = "~Anfrage /Bestell-Nr."
        Me.Label1_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1_2
        '
        Me.Label1_2.BackColor = System.Drawing.Color.Transparent
        Me.Label1_2.Location = New System.Drawing.Point(3, 67)
        Me.Label1_2.Name = "Label1_2"
        Me.Label1_2.Size = New System.Drawing.Size(157, 23)
        Me.Label1_2.TabIndex = 183
        Me.Label1_2.Text = "~Angebot /kommission"
        Me.Label1_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1_1
        '
        Me.Label1_1.BackColor = System.Drawing.Color.Transparent
        Me.Label1_1.Location = New System.Drawing.Point(3, 39)
        Me.Label1_1.Name = "Label1_1"
        Me.Label1_1.Size = New System.Drawing.Size(157, 20)
        Me.Label1_1.TabIndex = 182
        Me.Label1_1.Text = "~Anlage  /Projekt"
        Me.Label1_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1_0
        '
        Me.Label1_0.BackColor = System.Drawing.Color.Transparent
        Me.Label1_0.Location = New System.Drawing.Point(3, 11)
        Me.Label1_0.Name = "Label1_0"
        Me.Label1_0.Size = New System.Drawing.Size(157, 20)
        Me.Label1_0.TabIndex = 181
        Me.Label1_0.Text = "~Kunde"
        Me.Label1_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBoxErgebnis
        '
        Me.GroupBoxErgebnis.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxErgebnis.Controls.Add(Me.ButtonErgGross)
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
        Me.GroupBoxErgebnis.Location = New System.Drawing.Point(312, 530)
        Me.GroupBoxErgebnis.Name = "GroupBoxErgebnis"
        Me.GroupBoxErgebnis.Size = New System.Drawing.Size(616, 31)
        Me.GroupBoxErgebnis.TabIndex = 125
        Me.GroupBoxErgebnis.TabStop = False
        '
        'ButtonErgGross
        '
        Me.ButtonErgGross.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonErgGross.Location = New System.Drawing.Point(588, 8)
        Me.ButtonErgGross.Name = "ButtonErgGross"
        Me.ButtonErgGross.Size = New System.Drawing.Size(24, 20)
        Me.ButtonErgGross.TabIndex = 128
        Me.ButtonErgGross.TabStop = False
        Me.ButtonErgGross.Text = "..."
        '
        'LabelErgebnisOK1
        '
        Me.LabelErgebnisOK1.Location = New System.Drawing.Point(328, 12)
        Me.LabelErgebnisOK1.Name = "LabelErgebnisOK1"
        Me.LabelErgebnisOK1.Size = New System.Drawing.Size(32, 16)
        Me.LabelErgebnisOK1.TabIndex = 126
        Me.LabelErgebnisOK1.Text = "~OK"
        '
        'PBergebnisOK1
        '
        Me.PBergebnisOK1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBergebnisOK1.Location = New System.Drawing.Point(308, 8)
        Me.PBergebnisOK1.Name = "PBergebnisOK1"
        Me.PBergebnisOK1.Size = New System.Drawing.Size(19, 19)
        Me.PBergebnisOK1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PBergebnisOK1.TabIndex = 125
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
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.PictureBox3)
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Location = New System.Drawing.Point(8, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(292, 112)
        Me.Panel2.TabIndex = 156
        '
        'PictureBox3
        '
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(210, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(82, 110)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 149
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(117, -1)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(88, 111)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 148
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(112, 110)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 144
        Me.PictureBox1.TabStop = False
        '
        'ButtonModulBezAlle
        '
        Me.ButtonModulBezAlle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonModulBezAlle.Location = New System.Drawing.Point(908, 20)
        Me.ButtonModulBezAlle.Name = "ButtonModulBezAlle"
        Me.ButtonModulBezAlle.Size = New System.Drawing.Size(20, 20)
        Me.ButtonModulBezAlle.TabIndex = 181
        Me.ButtonModulBezAlle.TabStop = False
        Me.ButtonModulBezAlle.Text = "..."
        '
        'Label0_0
        '
        Me.Label0_0.BackColor = System.Drawing.Color.Transparent
        Me.Label0_0.Location = New System.Drawing.Point(312, -2)
        Me.Label0_0.Name = "Label0_0"
        Me.Label0_0.Size = New System.Drawing.Size(123, 20)
        Me.Label0_0.TabIndex = 180
        Me.Label0_0.Text = "~Bezeichnung"
        Me.Label0_0.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label2_7
        '
        Me.Label2_7.BackColor = System.Drawing.Color.Yellow
        Me.Label2_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_7.Location = New System.Drawing.Point(894, 473)
        Me.Label2_7.Name = "Label2_7"
        Me.Label2_7.Size = New System.Drawing.Size(452, 16)
        Me.Label2_7.TabIndex = 174
        Me.Label2_7.Visible = False
        '
        'Label2_6
        '
        Me.Label2_6.BackColor = System.Drawing.Color.Yellow
        Me.Label2_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_6.Location = New System.Drawing.Point(894, 453)
        Me.Label2_6.Name = "Label2_6"
        Me.Label2_6.Size = New System.Drawing.Size(452, 16)
        Me.Label2_6.TabIndex = 173
        Me.Label2_6.Visible = False
        '
        'Label2_5
        '
        Me.Label2_5.BackColor = System.Drawing.Color.Yellow
        Me.Label2_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_5.Location = New System.Drawing.Point(894, 433)
        Me.Label2_5.Name = "Label2_5"
        Me.Label2_5.Size = New System.Drawing.Size(452, 16)
        Me.Label2_5.TabIndex = 172
        Me.Label2_5.Visible = False
        '
        'Label2_4
        '
        Me.Label2_4.BackColor = System.Drawing.Color.Yellow
        Me.Label2_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_4.Location = New System.Drawing.Point(894, 413)
        Me.Label2_4.Name = "Label2_4"
        Me.Label2_4.Size = New System.Drawing.Size(452, 16)
        Me.Label2_4.TabIndex = 171
        Me.Label2_4.Visible = False
        '
        'Label2_3
        '
        Me.Label2_3.BackColor = System.Drawing.Color.Transparent
        Me.Label2_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_3.ForeColor = System.Drawing.Color.Blue
        Me.Label2_3.Location = New System.Drawing.Point(312, 122)
        Me.Label2_3.Name = "Label2_3"
        Me.Label2_3.Size = New System.Drawing.Size(616, 20)
        Me.Label2_3.TabIndex = 170
        '
        'Label2_2
        '
        Me.Label2_2.BackColor = System.Drawing.Color.Transparent
        Me.Label2_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_2.ForeColor = System.Drawing.Color.Blue
        Me.Label2_2.Location = New System.Drawing.Point(312, 99)
        Me.Label2_2.Name = "Label2_2"
        Me.Label2_2.Size = New System.Drawing.Size(616, 20)
        Me.Label2_2.TabIndex = 169
        '
        'Label2_1
        '
        Me.Label2_1.BackColor = System.Drawing.Color.Transparent
        Me.Label2_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_1.ForeColor = System.Drawing.Color.Blue
        Me.Label2_1.Location = New System.Drawing.Point(312, 76)
        Me.Label2_1.Name = "Label2_1"
        Me.Label2_1.Size = New System.Drawing.Size(616, 20)
        Me.Label2_1.TabIndex = 168
        '
        'Label2_0
        '
        Me.Label2_0.BackColor = System.Drawing.Color.Transparent
        Me.Label2_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_0.ForeColor = System.Drawing.Color.Blue
        Me.Label2_0.Location = New System.Drawing.Point(312, 53)
        Me.Label2_0.Name = "Label2_0"
        Me.Label2_0.Size = New System.Drawing.Size(616, 20)
        Me.Label2_0.TabIndex = 167
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.Enabled = False
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(302, 531)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(292, 52)
        Me.Button4.TabIndex = 8
        Me.Button4.UseVisualStyleBackColor = False
        Me.Button4.Visible = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(8, 173)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(292, 52)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "~1.Auslegungsschrit"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(8, 397)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(292, 52)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "~5.Auslegungsschritt"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Transparent
        Me.Button8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button8.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button8.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button8.Location = New System.Drawing.Point(8, 509)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(292, 52)
        Me.Button8.TabIndex = 7
        Me.Button8.Text = "~7.Auslegungsschritt"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Transparent
        Me.Button7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button7.Location = New System.Drawing.Point(8, 453)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(292, 52)
        Me.Button7.TabIndex = 6
        Me.Button7.Text = "~6.Auslegungsschritt"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button6.Location = New System.Drawing.Point(8, 341)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(292, 52)
        Me.Button6.TabIndex = 4
        Me.Button6.Text = "~4.Auslegungsschritt"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.Location = New System.Drawing.Point(8, 285)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(292, 52)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "~3.Auslegungsschritt"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(8, 229)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(292, 52)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "~2.Auslegungsschritt"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Text0_0
        '
        Me.Text0_0.Location = New System.Drawing.Point(312, 20)
        Me.Text0_0.MaxLength = 80
        Me.Text0_0.Name = "Text0_0"
        Me.Text0_0.Size = New System.Drawing.Size(595, 20)
        Me.Text0_0.TabIndex = 0
        '
        'LabelAblaufInfo_4
        '
        Me.LabelAblaufInfo_4.BackColor = System.Drawing.Color.Aqua
        Me.LabelAblaufInfo_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAblaufInfo_4.Location = New System.Drawing.Point(1138, 414)
        Me.LabelAblaufInfo_4.Name = "LabelAblaufInfo_4"
        Me.LabelAblaufInfo_4.Size = New System.Drawing.Size(140, 16)
        Me.LabelAblaufInfo_4.TabIndex = 186
        Me.LabelAblaufInfo_4.Visible = False
        '
        'LabelAblaufInfo_3
        '
        Me.LabelAblaufInfo_3.BackColor = System.Drawing.Color.Aqua
        Me.LabelAblaufInfo_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAblaufInfo_3.Location = New System.Drawing.Point(998, 414)
        Me.LabelAblaufInfo_3.Name = "LabelAblaufInfo_3"
        Me.LabelAblaufInfo_3.Size = New System.Drawing.Size(140, 16)
        Me.LabelAblaufInfo_3.TabIndex = 185
        Me.LabelAblaufInfo_3.Visible = False
        '
        'LabelAblaufInfo_2
        '
        Me.LabelAblaufInfo_2.BackColor = System.Drawing.Color.Aqua
        Me.LabelAblaufInfo_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAblaufInfo_2.Location = New System.Drawing.Point(1138, 398)
        Me.LabelAblaufInfo_2.Name = "LabelAblaufInfo_2"
        Me.LabelAblaufInfo_2.Size = New System.Drawing.Size(140, 16)
        Me.LabelAblaufInfo_2.TabIndex = 184
        Me.LabelAblaufInfo_2.Visible = False
        '
        'LabelAblaufInfo_1
        '
        Me.LabelAblaufInfo_1.BackColor = System.Drawing.Color.Aqua
        Me.LabelAblaufInfo_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAblaufInfo_1.Location = New System.Drawing.Point(998, 398)
        Me.LabelAblaufInfo_1.Name = "LabelAblaufInfo_1"
        Me.LabelAblaufInfo_1.Size = New System.Drawing.Size(140, 16)
        Me.LabelAblaufInfo_1.TabIndex = 183
        Me.LabelAblaufInfo_1.Visible = False
        '
        'PEWARN
        '
        Me.PEWARN.Image = CType(resources.GetObject("PEWARN.Image"), System.Drawing.Image)
        Me.PEWARN.Location = New System.Drawing.Point(998, 473)
        Me.PEWARN.Name = "PEWARN"
        Me.PEWARN.Size = New System.Drawing.Size(15, 15)
        Me.PEWARN.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PEWARN.TabIndex = 155
        Me.PEWARN.TabStop = False
        Me.PEWARN.Visible = False
        '
        'PELEER
        '
        Me.PELEER.Image = CType(resources.GetObject("PELEER.Image"), System.Drawing.Image)
        Me.PELEER.Location = New System.Drawing.Point(1026, 473)
        Me.PELEER.Name = "PELEER"
        Me.PELEER.Size = New System.Drawing.Size(15, 15)
        Me.PELEER.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PELEER.TabIndex = 154
        Me.PELEER.TabStop = False
        Me.PELEER.Visible = False
        '
        'PEINFO
        '
        Me.PEINFO.Image = CType(resources.GetObject("PEINFO.Image"), System.Drawing.Image)
        Me.PEINFO.Location = New System.Drawing.Point(1050, 473)
        Me.PEINFO.Name = "PEINFO"
        Me.PEINFO.Size = New System.Drawing.Size(15, 15)
        Me.PEINFO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PEINFO.TabIndex = 153
        Me.PEINFO.TabStop = False
        Me.PEINFO.Visible = False
        '
        'PENO
        '
        Me.PENO.Image = CType(resources.GetObject("PENO.Image"), System.Drawing.Image)
        Me.PENO.Location = New System.Drawing.Point(1074, 473)
        Me.PENO.Name = "PENO"
        Me.PENO.Size = New System.Drawing.Size(15, 15)
        Me.PENO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PENO.TabIndex = 152
        Me.PENO.TabStop = False
        Me.PENO.Visible = False
        '
        'PEOK
        '
        Me.PEOK.Image = CType(resources.GetObject("PEOK.Image"), System.Drawing.Image)
        Me.PEOK.Location = New System.Drawing.Point(1098, 473)
        Me.PEOK.Name = "PEOK"
        Me.PEOK.Size = New System.Drawing.Size(15, 15)
        Me.PEOK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PEOK.TabIndex = 151
        Me.PEOK.TabStop = False
        Me.PEOK.Visible = False
        '
        'PEOK1
        '
        Me.PEOK1.Image = CType(resources.GetObject("PEOK1.Image"), System.Drawing.Image)
        Me.PEOK1.Location = New System.Drawing.Point(1118, 473)
        Me.PEOK1.Name = "PEOK1"
        Me.PEOK1.Size = New System.Drawing.Size(15, 15)
        Me.PEOK1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PEOK1.TabIndex = 150
        Me.PEOK1.TabStop = False
        Me.PEOK1.Visible = False
        '
        'PLeer
        '
        Me.PLeer.Location = New System.Drawing.Point(1102, 498)
        Me.PLeer.Name = "PLeer"
        Me.PLeer.Size = New System.Drawing.Size(36, 36)
        Me.PLeer.TabIndex = 147
        Me.PLeer.TabStop = False
        Me.PLeer.Visible = False
        '
        'PJa
        '
        Me.PJa.Image = CType(resources.GetObject("PJa.Image"), System.Drawing.Image)
        Me.PJa.Location = New System.Drawing.Point(1046, 498)
        Me.PJa.Name = "PJa"
        Me.PJa.Size = New System.Drawing.Size(32, 32)
        Me.PJa.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PJa.TabIndex = 146
        Me.PJa.TabStop = False
        Me.PJa.Visible = False
        '
        'PNo
        '
        Me.PNo.Image = CType(resources.GetObject("PNo.Image"), System.Drawing.Image)
        Me.PNo.Location = New System.Drawing.Point(998, 498)
        Me.PNo.Name = "PNo"
        Me.PNo.Size = New System.Drawing.Size(32, 32)
        Me.PNo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PNo.TabIndex = 145
        Me.PNo.TabStop = False
        Me.PNo.Visible = False
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'LabelEntwicklung
        '
        Me.LabelEntwicklung.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelEntwicklung.BackColor = System.Drawing.Color.Yellow
        Me.LabelEntwicklung.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelEntwicklung.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEntwicklung.ForeColor = System.Drawing.Color.Red
        Me.HelpProvider1.SetHelpNavigator(Me.LabelEntwicklung, System.Windows.Forms.HelpNavigator.Topic)
        Me.LabelEntwicklung.Location = New System.Drawing.Point(725, 9)
        Me.LabelEntwicklung.Name = "LabelEntwicklung"
        Me.HelpProvider1.SetShowHelp(Me.LabelEntwicklung, True)
        Me.LabelEntwicklung.Size = New System.Drawing.Size(143, 22)
        Me.LabelEntwicklung.TabIndex = 198
        Me.LabelEntwicklung.Text = "Entwicklung / Test"
        Me.LabelEntwicklung.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelEntwicklung.Visible = False
        '
        'LabelVeraltet
        '
        Me.LabelVeraltet.AutoSize = True
        Me.LabelVeraltet.BackColor = System.Drawing.Color.Yellow
        Me.LabelVeraltet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVeraltet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVeraltet.ForeColor = System.Drawing.Color.Red
        Me.LabelVeraltet.Location = New System.Drawing.Point(838, 9)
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
        Me.LabelRevision.Location = New System.Drawing.Point(810, 9)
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
        Me.LabelNichtFreiInfo.Location = New System.Drawing.Point(0, 40)
        Me.LabelNichtFreiInfo.Name = "LabelNichtFreiInfo"
        Me.LabelNichtFreiInfo.Size = New System.Drawing.Size(104, 19)
        Me.LabelNichtFreiInfo.TabIndex = 44
        Me.LabelNichtFreiInfo.Text = "~Meldungstext"
        Me.LabelNichtFreiInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelNichtFreiInfo.Visible = False
        '
        'PUVStamp
        '
        Me.PUVStamp.Image = CType(resources.GetObject("PUVStamp.Image"), System.Drawing.Image)
        Me.PUVStamp.Location = New System.Drawing.Point(1170, 498)
        Me.PUVStamp.Name = "PUVStamp"
        Me.PUVStamp.Size = New System.Drawing.Size(28, 29)
        Me.PUVStamp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PUVStamp.TabIndex = 187
        Me.PUVStamp.TabStop = False
        Me.PUVStamp.Visible = False
        '
        'PanelWord1
        '
        Me.PanelWord1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelWord1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelWord1.Controls.Add(Me.LabelWord)
        Me.PanelWord1.Controls.Add(Me.PBWord)
        Me.PanelWord1.Controls.Add(Me.GBWord)
        Me.PanelWord1.Location = New System.Drawing.Point(3, 3)
        Me.PanelWord1.Name = "PanelWord1"
        Me.PanelWord1.Size = New System.Drawing.Size(626, 366)
        Me.PanelWord1.TabIndex = 188
        '
        'LabelWord
        '
        Me.LabelWord.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelWord.Location = New System.Drawing.Point(66, 11)
        Me.LabelWord.Name = "LabelWord"
        Me.LabelWord.Size = New System.Drawing.Size(530, 20)
        Me.LabelWord.TabIndex = 186
        Me.LabelWord.Text = "~WORD-Dokument Erstellung läuft ..."
        Me.LabelWord.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PBWord
        '
        Me.PBWord.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBWord.Image = CType(resources.GetObject("PBWord.Image"), System.Drawing.Image)
        Me.PBWord.Location = New System.Drawing.Point(6, 3)
        Me.PBWord.Name = "PBWord"
        Me.PBWord.Size = New System.Drawing.Size(36, 36)
        Me.PBWord.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PBWord.TabIndex = 185
        Me.PBWord.TabStop = False
        '
        'GBWord
        '
        Me.GBWord.BackColor = System.Drawing.Color.Transparent
        Me.GBWord.Controls.Add(Me.GBWordBlatt5)
        Me.GBWord.Controls.Add(Me.GBWordBlatt4)
        Me.GBWord.Controls.Add(Me.GBWordBlatt3)
        Me.GBWord.Controls.Add(Me.GBWordBlatt2)
        Me.GBWord.Controls.Add(Me.GBWordBlatt1)
        Me.GBWord.Location = New System.Drawing.Point(63, 76)
        Me.GBWord.Name = "GBWord"
        Me.GBWord.Size = New System.Drawing.Size(556, 244)
        Me.GBWord.TabIndex = 184
        Me.GBWord.TabStop = False
        Me.GBWord.Text = "~Aktonen"
        '
        'GBWordBlatt5
        '
        Me.GBWordBlatt5.Controls.Add(Me.PBWord5)
        Me.GBWordBlatt5.Location = New System.Drawing.Point(7, 195)
        Me.GBWordBlatt5.Name = "GBWordBlatt5"
        Me.GBWordBlatt5.Size = New System.Drawing.Size(537, 38)
        Me.GBWordBlatt5.TabIndex = 223
        Me.GBWordBlatt5.TabStop = False
        '
        'PBWord5
        '
        Me.PBWord5.Location = New System.Drawing.Point(6, 16)
        Me.PBWord5.Name = "PBWord5"
        Me.PBWord5.Size = New System.Drawing.Size(526, 16)
        Me.PBWord5.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBWord5.TabIndex = 214
        Me.PBWord5.Visible = False
        '
        'GBWordBlatt4
        '
        Me.GBWordBlatt4.Controls.Add(Me.PBWord4)
        Me.GBWordBlatt4.Location = New System.Drawing.Point(6, 151)
        Me.GBWordBlatt4.Name = "GBWordBlatt4"
        Me.GBWordBlatt4.Size = New System.Drawing.Size(538, 38)
        Me.GBWordBlatt4.TabIndex = 222
        Me.GBWordBlatt4.TabStop = False
        '
        'PBWord4
        '
        Me.PBWord4.Location = New System.Drawing.Point(6, 16)
        Me.PBWord4.Name = "PBWord4"
        Me.PBWord4.Size = New System.Drawing.Size(526, 16)
        Me.PBWord4.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBWord4.TabIndex = 214
        Me.PBWord4.Visible = False
        '
        'GBWordBlatt3
        '
        Me.GBWordBlatt3.Controls.Add(Me.PBWord3)
        Me.GBWordBlatt3.Location = New System.Drawing.Point(6, 107)
        Me.GBWordBlatt3.Name = "GBWordBlatt3"
        Me.GBWordBlatt3.Size = New System.Drawing.Size(538, 38)
        Me.GBWordBlatt3.TabIndex = 221
        Me.GBWordBlatt3.TabStop = False
        '
        'PBWord3
        '
        Me.PBWord3.Location = New System.Drawing.Point(6, 16)
        Me.PBWord3.Name = "PBWord3"
        Me.PBWord3.Size = New System.Drawing.Size(526, 16)
        Me.PBWord3.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBWord3.TabIndex = 214
        Me.PBWord3.Visible = False
        '
        'GBWordBlatt2
        '
        Me.GBWordBlatt2.Controls.Add(Me.PBWord2)
        Me.GBWordBlatt2.Location = New System.Drawing.Point(6, 63)
        Me.GBWordBlatt2.Name = "GBWordBlatt2"
        Me.GBWordBlatt2.Size = New System.Drawing.Size(538, 38)
        Me.GBWordBlatt2.TabIndex = 220
        Me.GBWordBlatt2.TabStop = False
        Me.GBWordBlatt2.Text = "~Datenblat 2"
        '
        'PBWord2
        '
        Me.PBWord2.Location = New System.Drawing.Point(6, 16)
        Me.PBWord2.Name = "PBWord2"
        Me.PBWord2.Size = New System.Drawing.Size(526, 16)
        Me.PBWord2.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBWord2.TabIndex = 214
        Me.PBWord2.Visible = False
        '
        'GBWordBlatt1
        '
        Me.GBWordBlatt1.Controls.Add(Me.PBWord1)
        Me.GBWordBlatt1.Location = New System.Drawing.Point(6, 19)
        Me.GBWordBlatt1.Name = "GBWordBlatt1"
        Me.GBWordBlatt1.Size = New System.Drawing.Size(538, 38)
        Me.GBWordBlatt1.TabIndex = 219
        Me.GBWordBlatt1.TabStop = False
        Me.GBWordBlatt1.Text = "~Datenblatt 1"
        '
        'PBWord1
        '
        Me.PBWord1.Location = New System.Drawing.Point(6, 16)
        Me.PBWord1.Name = "PBWord1"
        Me.PBWord1.Size = New System.Drawing.Size(526, 16)
        Me.PBWord1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBWord1.TabIndex = 214
        Me.PBWord1.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripEXIT, Me.ToolStripSeparator1, Me.ToolStripOPTIONEN, Me.ToolStripMODULGRUNDLAGEN, Me.ToolStripINFO, Me.ToolStripSeparator2, Me.ToolStripLOAD, Me.ToolStripSAVE, Me.ToolStripSeparator3, Me.ToolStripWORDNEU1, Me.ToolStripWORDNEU, Me.ToolStripWORDDRUCKEN, Me.ToolStripWORDANZEIGEN, Me.ToolStripSeparator4, Me.ToolStripEXCEL, Me.ToolStripLabel1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1346, 39)
        Me.ToolStrip1.TabIndex = 189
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
        'ToolStripEXCEL
        '
        Me.ToolStripEXCEL.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripEXCEL.Image = CType(resources.GetObject("ToolStripEXCEL.Image"), System.Drawing.Image)
        Me.ToolStripEXCEL.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripEXCEL.Name = "ToolStripEXCEL"
        Me.ToolStripEXCEL.Size = New System.Drawing.Size(36, 36)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripLabel1.Image = CType(resources.GetObject("ToolStripLabel1.Image"), System.Drawing.Image)
        Me.ToolStripLabel1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripLabel1.ImageTransparentColor = System.Drawing.Color.White
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(72, 36)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusBarPanelDateinamen, Me.StatusBarPanelSpeicherstatus, Me.StatusBarPanelBerechnungsstatus, Me.StatusBarPanelModulversion})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 658)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.ShowItemToolTips = True
        Me.StatusStrip1.Size = New System.Drawing.Size(1346, 24)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 190
        '
        'StatusBarPanelDateinamen
        '
        Me.StatusBarPanelDateinamen.AutoSize = False
        Me.StatusBarPanelDateinamen.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusBarPanelDateinamen.Name = "StatusBarPanelDateinamen"
        Me.StatusBarPanelDateinamen.Size = New System.Drawing.Size(790, 19)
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
        Me.StatusBarPanelModulversion.Size = New System.Drawing.Size(486, 19)
        Me.StatusBarPanelModulversion.Spring = True
        '
        'PanelWord
        '
        Me.PanelWord.BackColor = System.Drawing.Color.Blue
        Me.PanelWord.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelWord.Controls.Add(Me.PanelWord1)
        Me.PanelWord.Location = New System.Drawing.Point(976, 74)
        Me.PanelWord.Name = "PanelWord"
        Me.PanelWord.Size = New System.Drawing.Size(634, 374)
        Me.PanelWord.TabIndex = 191
        '
        'PVStamp
        '
        Me.PVStamp.Image = CType(resources.GetObject("PVStamp.Image"), System.Drawing.Image)
        Me.PVStamp.Location = New System.Drawing.Point(1170, 536)
        Me.PVStamp.Name = "PVStamp"
        Me.PVStamp.Size = New System.Drawing.Size(28, 29)
        Me.PVStamp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PVStamp.TabIndex = 199
        Me.PVStamp.TabStop = False
        Me.PVStamp.Visible = False
        '
        'PBSEP
        '
        Me.PBSEP.Image = CType(resources.GetObject("PBSEP.Image"), System.Drawing.Image)
        Me.PBSEP.Location = New System.Drawing.Point(1221, 498)
        Me.PBSEP.Name = "PBSEP"
        Me.PBSEP.Size = New System.Drawing.Size(58, 28)
        Me.PBSEP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PBSEP.TabIndex = 200
        Me.PBSEP.TabStop = False
        Me.PBSEP.Visible = False
        '
        'START
        '
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(1346, 682)
        Me.Controls.Add(Me.PanelWord)
        Me.Controls.Add(Me.LabelNichtFreiInfo)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PBSEP)
        Me.Controls.Add(Me.PVStamp)
        Me.Controls.Add(Me.LabelEntwicklung)
        Me.Controls.Add(Me.LabelVeraltet)
        Me.Controls.Add(Me.LabelRevision)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PUVStamp)
        Me.Controls.Add(Me.LabelAblaufInfo_4)
        Me.Controls.Add(Me.LabelAblaufInfo_3)
        Me.Controls.Add(Me.LabelAblaufInfo_2)
        Me.Controls.Add(Me.LabelAblaufInfo_1)
        Me.Controls.Add(Me.PNo)
        Me.Controls.Add(Me.PJa)
        Me.Controls.Add(Me.PLeer)
        Me.Controls.Add(Me.PEWARN)
        Me.Controls.Add(Me.PEOK1)
        Me.Controls.Add(Me.PEOK)
        Me.Controls.Add(Me.PENO)
        Me.Controls.Add(Me.PEINFO)
        Me.Controls.Add(Me.PELEER)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(1800, 738)
        Me.Name = "START"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "~Start"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBoxErgebnis.ResumeLayout(False)
        CType(Me.PBergebnisOK1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBErgebnisNO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBergebnisWARN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBErgebnisOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBErgebnisINFO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PEWARN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PELEER, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PEINFO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PENO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PEOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PEOK1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PLeer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PJa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PUVStamp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelWord1.ResumeLayout(False)
        Me.PanelWord1.PerformLayout()
        CType(Me.PBWord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBWord.ResumeLayout(False)
        Me.GBWordBlatt5.ResumeLayout(False)
        Me.GBWordBlatt4.ResumeLayout(False)
        Me.GBWordBlatt3.ResumeLayout(False)
        Me.GBWordBlatt2.ResumeLayout(False)
        Me.GBWordBlatt1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.PanelWord.ResumeLayout(False)
        CType(Me.PVStamp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBSEP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
