Partial Class SSpezialVentil
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SSpezialVentil))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelAusgabesprache1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Combo7 = New System.Windows.Forms.ComboBox()
        Me.Combo6 = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Text4_3 = New System.Windows.Forms.TextBox()
        Me.Text4_2 = New System.Windows.Forms.TextBox()
        Me.Text4_1 = New System.Windows.Forms.TextBox()
        Me.Text4_0 = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Combo5 = New System.Windows.Forms.ComboBox()
        Me.Combo4 = New System.Windows.Forms.ComboBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Text3_7 = New System.Windows.Forms.TextBox()
        Me.Text3_6 = New System.Windows.Forms.TextBox()
        Me.Text3_5 = New System.Windows.Forms.TextBox()
        Me.Text3_4 = New System.Windows.Forms.TextBox()
        Me.Text3_3 = New System.Windows.Forms.TextBox()
        Me.Text3_2 = New System.Windows.Forms.TextBox()
        Me.Text3_1 = New System.Windows.Forms.TextBox()
        Me.Text3_0 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Text2_9 = New System.Windows.Forms.TextBox()
        Me.Text2_8 = New System.Windows.Forms.TextBox()
        Me.Text2_7 = New System.Windows.Forms.TextBox()
        Me.Text2_6 = New System.Windows.Forms.TextBox()
        Me.Text2_5 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Text2_4 = New System.Windows.Forms.TextBox()
        Me.Text2_3 = New System.Windows.Forms.TextBox()
        Me.Text2_2 = New System.Windows.Forms.TextBox()
        Me.Text2_1 = New System.Windows.Forms.TextBox()
        Me.Text2_0 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Text1_10 = New System.Windows.Forms.TextBox()
        Me.Text1_9 = New System.Windows.Forms.TextBox()
        Me.Text1_8 = New System.Windows.Forms.TextBox()
        Me.linie9 = New System.Windows.Forms.Label()
        Me.linie10 = New System.Windows.Forms.Label()
        Me.linie11 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Text1_7 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.linie5 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Text1_4 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Text1_3 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Text1_2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text1_1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text1_0 = New System.Windows.Forms.TextBox()
        Me.linie4 = New System.Windows.Forms.Label()
        Me.linie3 = New System.Windows.Forms.Label()
        Me.linie2 = New System.Windows.Forms.Label()
        Me.linie1 = New System.Windows.Forms.Label()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2})
        Me.ToolBar1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(930, 46)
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
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.LabelAusgabesprache1)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Check1)
        Me.Panel1.Location = New System.Drawing.Point(5, 52)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(920, 460)
        Me.Panel1.TabIndex = 126
        '
        'LabelAusgabesprache1
        '
        Me.LabelAusgabesprache1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAusgabesprache1.ForeColor = System.Drawing.Color.Blue
        Me.LabelAusgabesprache1.Location = New System.Drawing.Point(732, 8)
        Me.LabelAusgabesprache1.Name = "LabelAusgabesprache1"
        Me.LabelAusgabesprache1.Size = New System.Drawing.Size(180, 20)
        Me.LabelAusgabesprache1.TabIndex = 125
        Me.LabelAusgabesprache1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 28)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(908, 424)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Combo7)
        Me.GroupBox5.Controls.Add(Me.Combo6)
        Me.GroupBox5.Controls.Add(Me.Label47)
        Me.GroupBox5.Controls.Add(Me.Label46)
        Me.GroupBox5.Controls.Add(Me.Label45)
        Me.GroupBox5.Controls.Add(Me.Label44)
        Me.GroupBox5.Controls.Add(Me.Text4_3)
        Me.GroupBox5.Controls.Add(Me.Text4_2)
        Me.GroupBox5.Controls.Add(Me.Text4_1)
        Me.GroupBox5.Controls.Add(Me.Text4_0)
        Me.GroupBox5.Controls.Add(Me.Label34)
        Me.GroupBox5.Controls.Add(Me.Label33)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(8, 340)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(892, 76)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "~Konstruktion"
        '
        'Combo7
        '
        Me.Combo7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo7.Location = New System.Drawing.Point(580, 44)
        Me.Combo7.MaxLength = 50
        Me.Combo7.Name = "Combo7"
        Me.Combo7.Size = New System.Drawing.Size(304, 24)
        Me.Combo7.TabIndex = 3
        '
        'Combo6
        '
        Me.Combo6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo6.Location = New System.Drawing.Point(580, 20)
        Me.Combo6.MaxLength = 50
        Me.Combo6.Name = "Combo6"
        Me.Combo6.Size = New System.Drawing.Size(304, 24)
        Me.Combo6.TabIndex = 2
        '
        'Label47
        '
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(568, 44)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(8, 22)
        Me.Label47.TabIndex = 57
        Me.Label47.Text = ":"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label46
        '
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(568, 20)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(8, 22)
        Me.Label46.TabIndex = 56
        Me.Label46.Text = ":"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label45
        '
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(128, 44)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(8, 22)
        Me.Label45.TabIndex = 55
        Me.Label45.Text = ":"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(128, 20)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(8, 22)
        Me.Label44.TabIndex = 54
        Me.Label44.Text = ":"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text4_3
        '
        Me.Text4_3.BackColor = System.Drawing.Color.Yellow
        Me.Text4_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text4_3.Location = New System.Drawing.Point(876, 44)
        Me.Text4_3.MaxLength = 50
        Me.Text4_3.Name = "Text4_3"
        Me.Text4_3.Size = New System.Drawing.Size(20, 22)
        Me.Text4_3.TabIndex = 3
        Me.Text4_3.Visible = False
        '
        'Text4_2
        '
        Me.Text4_2.BackColor = System.Drawing.Color.Yellow
        Me.Text4_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text4_2.Location = New System.Drawing.Point(876, 20)
        Me.Text4_2.MaxLength = 50
        Me.Text4_2.Name = "Text4_2"
        Me.Text4_2.Size = New System.Drawing.Size(20, 22)
        Me.Text4_2.TabIndex = 2
        Me.Text4_2.Visible = False
        '
        'Text4_1
        '
        Me.Text4_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text4_1.Location = New System.Drawing.Point(140, 44)
        Me.Text4_1.MaxLength = 50
        Me.Text4_1.Name = "Text4_1"
        Me.Text4_1.Size = New System.Drawing.Size(304, 22)
        Me.Text4_1.TabIndex = 1
        '
        'Text4_0
        '
        Me.Text4_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text4_0.Location = New System.Drawing.Point(140, 20)
        Me.Text4_0.MaxLength = 50
        Me.Text4_0.Name = "Text4_0"
        Me.Text4_0.Size = New System.Drawing.Size(304, 22)
        Me.Text4_0.TabIndex = 0
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(492, 44)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(76, 22)
        Me.Label34.TabIndex = 16
        Me.Label34.Text = "~Sitz"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(492, 20)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(76, 22)
        Me.Label33.TabIndex = 15
        Me.Label33.Text = "~Kappe"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(12, 44)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(116, 22)
        Me.Label32.TabIndex = 14
        Me.Label32.Text = "~Faltenbalg"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(12, 20)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(116, 22)
        Me.Label31.TabIndex = 13
        Me.Label31.Text = "~Sitzkennbuchstabe"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Combo5)
        Me.GroupBox4.Controls.Add(Me.Combo4)
        Me.GroupBox4.Controls.Add(Me.Label43)
        Me.GroupBox4.Controls.Add(Me.Label42)
        Me.GroupBox4.Controls.Add(Me.Label41)
        Me.GroupBox4.Controls.Add(Me.Label40)
        Me.GroupBox4.Controls.Add(Me.Label30)
        Me.GroupBox4.Controls.Add(Me.Label29)
        Me.GroupBox4.Controls.Add(Me.Label28)
        Me.GroupBox4.Controls.Add(Me.Text3_7)
        Me.GroupBox4.Controls.Add(Me.Text3_6)
        Me.GroupBox4.Controls.Add(Me.Text3_5)
        Me.GroupBox4.Controls.Add(Me.Text3_4)
        Me.GroupBox4.Controls.Add(Me.Text3_3)
        Me.GroupBox4.Controls.Add(Me.Text3_2)
        Me.GroupBox4.Controls.Add(Me.Text3_1)
        Me.GroupBox4.Controls.Add(Me.Text3_0)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(356, 188)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(544, 144)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "~Anschluss"
        '
        'Combo5
        '
        Me.Combo5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo5.Location = New System.Drawing.Point(352, 108)
        Me.Combo5.MaxLength = 30
        Me.Combo5.Name = "Combo5"
        Me.Combo5.Size = New System.Drawing.Size(184, 24)
        Me.Combo5.TabIndex = 7
        '
        'Combo4
        '
        Me.Combo4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo4.Location = New System.Drawing.Point(152, 108)
        Me.Combo4.MaxLength = 30
        Me.Combo4.Name = "Combo4"
        Me.Combo4.Size = New System.Drawing.Size(184, 24)
        Me.Combo4.TabIndex = 6
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(140, 108)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(8, 22)
        Me.Label43.TabIndex = 43
        Me.Label43.Text = ":"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(140, 84)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(8, 22)
        Me.Label42.TabIndex = 42
        Me.Label42.Text = ":"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(140, 60)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(8, 22)
        Me.Label41.TabIndex = 41
        Me.Label41.Text = ":"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(140, 36)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(8, 22)
        Me.Label40.TabIndex = 40
        Me.Label40.Text = ":"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(356, 20)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(180, 16)
        Me.Label30.TabIndex = 39
        Me.Label30.Text = "~Austritt"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(152, 20)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(184, 16)
        Me.Label29.TabIndex = 38
        Me.Label29.Text = "~Eintritt"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label28.Location = New System.Drawing.Point(343, 36)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(2, 92)
        Me.Label28.TabIndex = 37
        '
        'Text3_7
        '
        Me.Text3_7.BackColor = System.Drawing.Color.Yellow
        Me.Text3_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text3_7.Location = New System.Drawing.Point(516, 128)
        Me.Text3_7.MaxLength = 30
        Me.Text3_7.Name = "Text3_7"
        Me.Text3_7.Size = New System.Drawing.Size(16, 22)
        Me.Text3_7.TabIndex = 7
        Me.Text3_7.Visible = False
        '
        'Text3_6
        '
        Me.Text3_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text3_6.Location = New System.Drawing.Point(352, 84)
        Me.Text3_6.MaxLength = 30
        Me.Text3_6.Name = "Text3_6"
        Me.Text3_6.Size = New System.Drawing.Size(184, 22)
        Me.Text3_6.TabIndex = 5
        '
        'Text3_5
        '
        Me.Text3_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text3_5.Location = New System.Drawing.Point(352, 60)
        Me.Text3_5.MaxLength = 30
        Me.Text3_5.Name = "Text3_5"
        Me.Text3_5.Size = New System.Drawing.Size(184, 22)
        Me.Text3_5.TabIndex = 3
        '
        'Text3_4
        '
        Me.Text3_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text3_4.Location = New System.Drawing.Point(352, 36)
        Me.Text3_4.MaxLength = 30
        Me.Text3_4.Name = "Text3_4"
        Me.Text3_4.Size = New System.Drawing.Size(184, 22)
        Me.Text3_4.TabIndex = 1
        '
        'Text3_3
        '
        Me.Text3_3.BackColor = System.Drawing.Color.Yellow
        Me.Text3_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text3_3.Location = New System.Drawing.Point(496, 128)
        Me.Text3_3.MaxLength = 30
        Me.Text3_3.Name = "Text3_3"
        Me.Text3_3.Size = New System.Drawing.Size(20, 22)
        Me.Text3_3.TabIndex = 6
        Me.Text3_3.Visible = False
        '
        'Text3_2
        '
        Me.Text3_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text3_2.Location = New System.Drawing.Point(152, 84)
        Me.Text3_2.MaxLength = 30
        Me.Text3_2.Name = "Text3_2"
        Me.Text3_2.Size = New System.Drawing.Size(184, 22)
        Me.Text3_2.TabIndex = 4
        '
        'Text3_1
        '
        Me.Text3_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text3_1.Location = New System.Drawing.Point(152, 60)
        Me.Text3_1.MaxLength = 30
        Me.Text3_1.Name = "Text3_1"
        Me.Text3_1.Size = New System.Drawing.Size(184, 22)
        Me.Text3_1.TabIndex = 2
        '
        'Text3_0
        '
        Me.Text3_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text3_0.Location = New System.Drawing.Point(152, 36)
        Me.Text3_0.MaxLength = 30
        Me.Text3_0.Name = "Text3_0"
        Me.Text3_0.Size = New System.Drawing.Size(184, 22)
        Me.Text3_0.TabIndex = 0
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(12, 108)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(128, 22)
        Me.Label27.TabIndex = 15
        Me.Label27.Text = "~Flanschausführung"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(12, 84)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(128, 22)
        Me.Label26.TabIndex = 14
        Me.Label26.Text = "~Class"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(12, 60)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(128, 22)
        Me.Label25.TabIndex = 13
        Me.Label25.Text = "~Nennweite"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(12, 36)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(128, 22)
        Me.Label24.TabIndex = 12
        Me.Label24.Text = "~Anschlussart"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label39)
        Me.GroupBox3.Controls.Add(Me.Label38)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.Text2_9)
        Me.GroupBox3.Controls.Add(Me.Text2_8)
        Me.GroupBox3.Controls.Add(Me.Text2_7)
        Me.GroupBox3.Controls.Add(Me.Text2_6)
        Me.GroupBox3.Controls.Add(Me.Text2_5)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Text2_4)
        Me.GroupBox3.Controls.Add(Me.Text2_3)
        Me.GroupBox3.Controls.Add(Me.Text2_2)
        Me.GroupBox3.Controls.Add(Me.Text2_1)
        Me.GroupBox3.Controls.Add(Me.Text2_0)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(8, 188)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(340, 144)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "~Abmasse und Gewicht"
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(64, 116)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(8, 22)
        Me.Label39.TabIndex = 39
        Me.Label39.Text = ":"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(64, 92)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(8, 22)
        Me.Label38.TabIndex = 38
        Me.Label38.Text = ":"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label37
        '
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(64, 68)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(8, 22)
        Me.Label37.TabIndex = 37
        Me.Label37.Text = ":"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(64, 44)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(8, 22)
        Me.Label36.TabIndex = 36
        Me.Label36.Text = ":"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(64, 20)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(8, 22)
        Me.Label35.TabIndex = 35
        Me.Label35.Text = ":"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(300, 116)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(32, 20)
        Me.Label19.TabIndex = 34
        Me.Label19.Text = "kg"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(300, 92)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(32, 20)
        Me.Label20.TabIndex = 33
        Me.Label20.Text = "mm"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(300, 68)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(32, 20)
        Me.Label21.TabIndex = 32
        Me.Label21.Text = "mm"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(300, 44)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(32, 20)
        Me.Label22.TabIndex = 31
        Me.Label22.Text = "mm"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(300, 20)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(32, 20)
        Me.Label23.TabIndex = 30
        Me.Label23.Text = "mm"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text2_9
        '
        Me.Text2_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2_9.Location = New System.Drawing.Point(212, 116)
        Me.Text2_9.MaxLength = 10
        Me.Text2_9.Name = "Text2_9"
        Me.Text2_9.Size = New System.Drawing.Size(86, 22)
        Me.Text2_9.TabIndex = 9
        '
        'Text2_8
        '
        Me.Text2_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2_8.Location = New System.Drawing.Point(212, 92)
        Me.Text2_8.MaxLength = 10
        Me.Text2_8.Name = "Text2_8"
        Me.Text2_8.Size = New System.Drawing.Size(86, 22)
        Me.Text2_8.TabIndex = 7
        '
        'Text2_7
        '
        Me.Text2_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2_7.Location = New System.Drawing.Point(212, 68)
        Me.Text2_7.MaxLength = 10
        Me.Text2_7.Name = "Text2_7"
        Me.Text2_7.Size = New System.Drawing.Size(86, 22)
        Me.Text2_7.TabIndex = 5
        '
        'Text2_6
        '
        Me.Text2_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2_6.Location = New System.Drawing.Point(212, 44)
        Me.Text2_6.MaxLength = 10
        Me.Text2_6.Name = "Text2_6"
        Me.Text2_6.Size = New System.Drawing.Size(86, 22)
        Me.Text2_6.TabIndex = 3
        '
        'Text2_5
        '
        Me.Text2_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2_5.Location = New System.Drawing.Point(212, 20)
        Me.Text2_5.MaxLength = 10
        Me.Text2_5.Name = "Text2_5"
        Me.Text2_5.Size = New System.Drawing.Size(86, 22)
        Me.Text2_5.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(164, 116)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(32, 20)
        Me.Label18.TabIndex = 24
        Me.Label18.Text = "lbs"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(164, 92)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(32, 20)
        Me.Label17.TabIndex = 23
        Me.Label17.Text = "inch"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(164, 68)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(32, 20)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "inch"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(164, 44)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(32, 20)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "inch"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(164, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 20)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "inch"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text2_4
        '
        Me.Text2_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2_4.Location = New System.Drawing.Point(76, 116)
        Me.Text2_4.MaxLength = 10
        Me.Text2_4.Name = "Text2_4"
        Me.Text2_4.Size = New System.Drawing.Size(86, 22)
        Me.Text2_4.TabIndex = 8
        '
        'Text2_3
        '
        Me.Text2_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2_3.Location = New System.Drawing.Point(76, 92)
        Me.Text2_3.MaxLength = 10
        Me.Text2_3.Name = "Text2_3"
        Me.Text2_3.Size = New System.Drawing.Size(86, 22)
        Me.Text2_3.TabIndex = 6
        '
        'Text2_2
        '
        Me.Text2_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2_2.Location = New System.Drawing.Point(76, 68)
        Me.Text2_2.MaxLength = 10
        Me.Text2_2.Name = "Text2_2"
        Me.Text2_2.Size = New System.Drawing.Size(86, 22)
        Me.Text2_2.TabIndex = 4
        '
        'Text2_1
        '
        Me.Text2_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2_1.Location = New System.Drawing.Point(76, 44)
        Me.Text2_1.MaxLength = 10
        Me.Text2_1.Name = "Text2_1"
        Me.Text2_1.Size = New System.Drawing.Size(86, 22)
        Me.Text2_1.TabIndex = 2
        '
        'Text2_0
        '
        Me.Text2_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2_0.Location = New System.Drawing.Point(76, 20)
        Me.Text2_0.MaxLength = 10
        Me.Text2_0.Name = "Text2_0"
        Me.Text2_0.Size = New System.Drawing.Size(86, 22)
        Me.Text2_0.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(12, 92)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(52, 22)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "S"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(12, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(52, 22)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "C"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(12, 44)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 22)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "B"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 22)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "A"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 116)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 22)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "~Gewicht"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label56)
        Me.GroupBox2.Controls.Add(Me.Label55)
        Me.GroupBox2.Controls.Add(Me.Label54)
        Me.GroupBox2.Controls.Add(Me.Text1_10)
        Me.GroupBox2.Controls.Add(Me.Text1_9)
        Me.GroupBox2.Controls.Add(Me.Text1_8)
        Me.GroupBox2.Controls.Add(Me.linie9)
        Me.GroupBox2.Controls.Add(Me.linie10)
        Me.GroupBox2.Controls.Add(Me.linie11)
        Me.GroupBox2.Controls.Add(Me.Label50)
        Me.GroupBox2.Controls.Add(Me.Text1_7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.linie5)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Text1_4)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Text1_3)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Text1_2)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Text1_1)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Text1_0)
        Me.GroupBox2.Controls.Add(Me.linie4)
        Me.GroupBox2.Controls.Add(Me.linie3)
        Me.GroupBox2.Controls.Add(Me.linie2)
        Me.GroupBox2.Controls.Add(Me.linie1)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(892, 164)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "~Gewähltes Ventil"
        '
        'Label56
        '
        Me.Label56.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(468, 60)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(124, 20)
        Me.Label56.TabIndex = 59
        Me.Label56.Text = "~Eintrittsflansch"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label55
        '
        Me.Label55.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(424, 84)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(124, 20)
        Me.Label55.TabIndex = 58
        Me.Label55.Text = "~Kappe"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label54
        '
        Me.Label54.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(380, 108)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(124, 20)
        Me.Label54.TabIndex = 57
        Me.Label54.Text = "~Sitz"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_10
        '
        Me.Text1_10.Location = New System.Drawing.Point(448, 20)
        Me.Text1_10.MaxLength = 5
        Me.Text1_10.Name = "Text1_10"
        Me.Text1_10.Size = New System.Drawing.Size(44, 22)
        Me.Text1_10.TabIndex = 8
        Me.Text1_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text1_9
        '
        Me.Text1_9.Location = New System.Drawing.Point(404, 20)
        Me.Text1_9.MaxLength = 5
        Me.Text1_9.Name = "Text1_9"
        Me.Text1_9.Size = New System.Drawing.Size(44, 22)
        Me.Text1_9.TabIndex = 7
        Me.Text1_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text1_8
        '
        Me.Text1_8.Location = New System.Drawing.Point(360, 20)
        Me.Text1_8.MaxLength = 5
        Me.Text1_8.Name = "Text1_8"
        Me.Text1_8.Size = New System.Drawing.Size(44, 22)
        Me.Text1_8.TabIndex = 6
        Me.Text1_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'linie9
        '
        Me.linie9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.linie9.Location = New System.Drawing.Point(380, 40)
        Me.linie9.Name = "linie9"
        Me.linie9.Size = New System.Drawing.Size(4, 68)
        Me.linie9.TabIndex = 56
        '
        'linie10
        '
        Me.linie10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.linie10.Location = New System.Drawing.Point(424, 40)
        Me.linie10.Name = "linie10"
        Me.linie10.Size = New System.Drawing.Size(4, 44)
        Me.linie10.TabIndex = 55
        '
        'linie11
        '
        Me.linie11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.linie11.Location = New System.Drawing.Point(468, 40)
        Me.linie11.Name = "linie11"
        Me.linie11.Size = New System.Drawing.Size(4, 20)
        Me.linie11.TabIndex = 54
        '
        'Label50
        '
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(340, 20)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(20, 20)
        Me.Label50.TabIndex = 53
        Me.Label50.Text = "-"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text1_7
        '
        Me.Text1_7.Enabled = False
        Me.Text1_7.Location = New System.Drawing.Point(200, 20)
        Me.Text1_7.MaxLength = 5
        Me.Text1_7.Name = "Text1_7"
        Me.Text1_7.Size = New System.Drawing.Size(44, 22)
        Me.Text1_7.TabIndex = 3
        Me.Text1_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(100, 108)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(124, 20)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "~Stellring"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'linie5
        '
        Me.linie5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.linie5.Location = New System.Drawing.Point(220, 40)
        Me.linie5.Name = "linie5"
        Me.linie5.Size = New System.Drawing.Size(4, 68)
        Me.linie5.TabIndex = 30
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(312, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(124, 20)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "~Sitzkennbuchstabe"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_4
        '
        Me.Text1_4.Location = New System.Drawing.Point(292, 20)
        Me.Text1_4.MaxLength = 5
        Me.Text1_4.Name = "Text1_4"
        Me.Text1_4.Size = New System.Drawing.Size(44, 22)
        Me.Text1_4.TabIndex = 5
        Me.Text1_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(148, 132)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(124, 20)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "~Druckstufe"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Text1_3
        '
        Me.Text1_3.Location = New System.Drawing.Point(248, 20)
        Me.Text1_3.MaxLength = 5
        Me.Text1_3.Name = "Text1_3"
        Me.Text1_3.Size = New System.Drawing.Size(44, 22)
        Me.Text1_3.TabIndex = 4
        Me.Text1_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(56, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(124, 20)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "~Ausführung"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Text1_2
        '
        Me.Text1_2.Enabled = False
        Me.Text1_2.Location = New System.Drawing.Point(156, 20)
        Me.Text1_2.MaxLength = 5
        Me.Text1_2.Name = "Text1_2"
        Me.Text1_2.Size = New System.Drawing.Size(44, 22)
        Me.Text1_2.TabIndex = 2
        Me.Text1_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 20)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "~Armaturentyp"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Text1_1
        '
        Me.Text1_1.Location = New System.Drawing.Point(112, 20)
        Me.Text1_1.MaxLength = 5
        Me.Text1_1.Name = "Text1_1"
        Me.Text1_1.Size = New System.Drawing.Size(44, 22)
        Me.Text1_1.TabIndex = 1
        Me.Text1_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(68, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 24)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "~Stück"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_0
        '
        Me.Text1_0.Location = New System.Drawing.Point(24, 20)
        Me.Text1_0.MaxLength = 5
        Me.Text1_0.Name = "Text1_0"
        Me.Text1_0.Size = New System.Drawing.Size(44, 22)
        Me.Text1_0.TabIndex = 0
        Me.Text1_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'linie4
        '
        Me.linie4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.linie4.Location = New System.Drawing.Point(312, 40)
        Me.linie4.Name = "linie4"
        Me.linie4.Size = New System.Drawing.Size(4, 92)
        Me.linie4.TabIndex = 27
        '
        'linie3
        '
        Me.linie3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.linie3.Location = New System.Drawing.Point(268, 40)
        Me.linie3.Name = "linie3"
        Me.linie3.Size = New System.Drawing.Size(4, 92)
        Me.linie3.TabIndex = 26
        '
        'linie2
        '
        Me.linie2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.linie2.Location = New System.Drawing.Point(176, 40)
        Me.linie2.Name = "linie2"
        Me.linie2.Size = New System.Drawing.Size(4, 44)
        Me.linie2.TabIndex = 25
        '
        'linie1
        '
        Me.linie1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.linie1.Location = New System.Drawing.Point(132, 40)
        Me.linie1.Name = "linie1"
        Me.linie1.Size = New System.Drawing.Size(4, 20)
        Me.linie1.TabIndex = 22
        '
        'Check1
        '
        Me.Check1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check1.ForeColor = System.Drawing.Color.Blue
        Me.Check1.Location = New System.Drawing.Point(4, 4)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(168, 20)
        Me.Check1.TabIndex = 0
        Me.Check1.Text = "~Manuelle Eingaben"
        '
        'SSpezialVentil
        '
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(930, 526)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SSpezialVentil"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "~SAPI-Spezialprodukt"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
