Partial Class sdaten9
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(sdaten9))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RTB1 = New System.Windows.Forms.RichTextBox()
        Me.CBAuslegungsdaten = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1_11 = New ActiveDev.ADLabelEx()
        Me.Label1_10 = New ActiveDev.ADLabelEx()
        Me.Text1_13 = New System.Windows.Forms.TextBox()
        Me.LabelUnit1_13 = New System.Windows.Forms.Label()
        Me.Text1_10 = New System.Windows.Forms.TextBox()
        Me.ButtonUnit1_13 = New System.Windows.Forms.Button()
        Me.Text1_11 = New System.Windows.Forms.TextBox()
        Me.Text1_12 = New System.Windows.Forms.TextBox()
        Me.ButtonUnit1_12 = New System.Windows.Forms.Button()
        Me.LabelUnit1_11 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_11 = New System.Windows.Forms.Button()
        Me.LabelUnit1_10 = New System.Windows.Forms.Label()
        Me.LabelUnit1_12 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_10 = New System.Windows.Forms.Button()
        Me.Label1_13 = New ActiveDev.ADLabelEx()
        Me.Label1_12 = New ActiveDev.ADLabelEx()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.LabelQS1_2 = New System.Windows.Forms.Label()
        Me.LabelQS4_2 = New System.Windows.Forms.Label()
        Me.LabelQS3_2 = New System.Windows.Forms.Label()
        Me.LabelQS2_2 = New System.Windows.Forms.Label()
        Me.LabelQS1_1 = New System.Windows.Forms.Label()
        Me.LabelQS4_1 = New System.Windows.Forms.Label()
        Me.LabelQS3_1 = New System.Windows.Forms.Label()
        Me.LabelQS2_1 = New System.Windows.Forms.Label()
        Me.LabelQS1_0 = New System.Windows.Forms.Label()
        Me.LabelQS4_0 = New System.Windows.Forms.Label()
        Me.LabelQS3_0 = New System.Windows.Forms.Label()
        Me.LabelQS2_0 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.ButtonQS = New System.Windows.Forms.Button()
        Me.Text2_3 = New System.Windows.Forms.TextBox()
        Me.Text2_2 = New System.Windows.Forms.TextBox()
        Me.Label2_3 = New System.Windows.Forms.Label()
        Me.Label2_2 = New System.Windows.Forms.Label()
        Me.Text2_1 = New System.Windows.Forms.TextBox()
        Me.Label2_1 = New ActiveDev.ADLabelEx()
        Me.LabelUnit2_1 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Option1_1 = New System.Windows.Forms.RadioButton()
        Me.Option1_0 = New System.Windows.Forms.RadioButton()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Text1_15 = New System.Windows.Forms.TextBox()
        Me.LabelUnit1_15 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_15 = New System.Windows.Forms.Button()
        Me.Label1_15 = New ActiveDev.ADLabelEx()
        Me.Text1_14 = New System.Windows.Forms.TextBox()
        Me.LabelUnit1_14 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_14 = New System.Windows.Forms.Button()
        Me.Label1_14 = New ActiveDev.ADLabelEx()
        Me.Label1_1 = New ActiveDev.ADLabelEx()
        Me.Label1_0 = New ActiveDev.ADLabelEx()
        Me.ButtonUnit1_3 = New System.Windows.Forms.Button()
        Me.LabelUnit1_2 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_2 = New System.Windows.Forms.Button()
        Me.LabelUnit1_1 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_1 = New System.Windows.Forms.Button()
        Me.LabelUnit1_0 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_0 = New System.Windows.Forms.Button()
        Me.Text1_2 = New System.Windows.Forms.TextBox()
        Me.Label1_3 = New ActiveDev.ADLabelEx()
        Me.Text1_1 = New System.Windows.Forms.TextBox()
        Me.Text1_0 = New System.Windows.Forms.TextBox()
        Me.Text1_3 = New System.Windows.Forms.TextBox()
        Me.Label1_2 = New ActiveDev.ADLabelEx()
        Me.LabelUnit1_3 = New System.Windows.Forms.Label()
        Me.LabelUnit1_5 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_5 = New System.Windows.Forms.Button()
        Me.LabelUnit1_4 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_4 = New System.Windows.Forms.Button()
        Me.Label1_5 = New ActiveDev.ADLabelEx()
        Me.Label1_4 = New ActiveDev.ADLabelEx()
        Me.Text1_5 = New System.Windows.Forms.TextBox()
        Me.Text1_4 = New System.Windows.Forms.TextBox()
        Me.GBInfo2 = New System.Windows.Forms.GroupBox()
        Me.RTB3 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GBInfo2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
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
        Me.ToolBar1.Size = New System.Drawing.Size(1067, 46)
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
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "zurueck.ico")
        Me.ImageList1.Images.SetKeyName(1, "PfeilHoch.ico")
        Me.ImageList1.Images.SetKeyName(2, "PfeilTief.ico")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RTB1)
        Me.GroupBox1.Controls.Add(Me.CBAuslegungsdaten)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.GroupBox7)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 49)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(946, 576)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "~Medium : WASSER mit Ausdampfung"
        '
        'RTB1
        '
        Me.RTB1.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RTB1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RTB1.Location = New System.Drawing.Point(420, 360)
        Me.RTB1.Name = "RTB1"
        Me.RTB1.Size = New System.Drawing.Size(516, 188)
        Me.RTB1.TabIndex = 4
        Me.RTB1.TabStop = False
        Me.RTB1.Text = ""
        '
        'CBAuslegungsdaten
        '
        Me.CBAuslegungsdaten.AutoSize = True
        Me.CBAuslegungsdaten.ForeColor = System.Drawing.Color.Blue
        Me.CBAuslegungsdaten.Location = New System.Drawing.Point(8, 436)
        Me.CBAuslegungsdaten.Name = "CBAuslegungsdaten"
        Me.CBAuslegungsdaten.Size = New System.Drawing.Size(353, 17)
        Me.CBAuslegungsdaten.TabIndex = 16
        Me.CBAuslegungsdaten.TabStop = False
        Me.CBAuslegungsdaten.Text = "~Auslegungsdaten zur Berechnung der Festigkeit am Ein- und Austritt"
        Me.CBAuslegungsdaten.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1_11)
        Me.GroupBox2.Controls.Add(Me.Label1_10)
        Me.GroupBox2.Controls.Add(Me.Text1_13)
        Me.GroupBox2.Controls.Add(Me.LabelUnit1_13)
        Me.GroupBox2.Controls.Add(Me.Text1_10)
        Me.GroupBox2.Controls.Add(Me.ButtonUnit1_13)
        Me.GroupBox2.Controls.Add(Me.Text1_11)
        Me.GroupBox2.Controls.Add(Me.Text1_12)
        Me.GroupBox2.Controls.Add(Me.ButtonUnit1_12)
        Me.GroupBox2.Controls.Add(Me.LabelUnit1_11)
        Me.GroupBox2.Controls.Add(Me.ButtonUnit1_11)
        Me.GroupBox2.Controls.Add(Me.LabelUnit1_10)
        Me.GroupBox2.Controls.Add(Me.LabelUnit1_12)
        Me.GroupBox2.Controls.Add(Me.ButtonUnit1_10)
        Me.GroupBox2.Controls.Add(Me.Label1_13)
        Me.GroupBox2.Controls.Add(Me.Label1_12)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 449)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(404, 116)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'Label1_11
        '
        Me.Label1_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_11.Location = New System.Drawing.Point(8, 40)
        Me.Label1_11.Name = "Label1_11"
        Me.Label1_11.Size = New System.Drawing.Size(200, 20)
        Me.Label1_11.TabIndex = 117
        Me.Label1_11.TabStop = False
        Me.Label1_11.Text = "~Auslegungstemperatur am Eintritt"
        Me.Label1_11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_11.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Label1_10
        '
        Me.Label1_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_10.Location = New System.Drawing.Point(8, 16)
        Me.Label1_10.Name = "Label1_10"
        Me.Label1_10.Size = New System.Drawing.Size(200, 20)
        Me.Label1_10.TabIndex = 116
        Me.Label1_10.TabStop = False
        Me.Label1_10.Text = "~Auslegungsdruck am Eintritt"
        Me.Label1_10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_10.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Text1_13
        '
        Me.Text1_13.Location = New System.Drawing.Point(208, 88)
        Me.Text1_13.MaxLength = 10
        Me.Text1_13.Name = "Text1_13"
        Me.Text1_13.Size = New System.Drawing.Size(84, 20)
        Me.Text1_13.TabIndex = 3
        '
        'LabelUnit1_13
        '
        Me.LabelUnit1_13.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_13.Location = New System.Drawing.Point(292, 88)
        Me.LabelUnit1_13.Name = "LabelUnit1_13"
        Me.LabelUnit1_13.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit1_13.TabIndex = 155
        Me.LabelUnit1_13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_10
        '
        Me.Text1_10.Location = New System.Drawing.Point(208, 16)
        Me.Text1_10.MaxLength = 10
        Me.Text1_10.Name = "Text1_10"
        Me.Text1_10.Size = New System.Drawing.Size(84, 20)
        Me.Text1_10.TabIndex = 0
        '
        'ButtonUnit1_13
        '
        Me.ButtonUnit1_13.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonUnit1_13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_13.Location = New System.Drawing.Point(376, 88)
        Me.ButtonUnit1_13.Name = "ButtonUnit1_13"
        Me.ButtonUnit1_13.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_13.TabIndex = 7
        Me.ButtonUnit1_13.TabStop = False
        Me.ButtonUnit1_13.Text = "..."
        Me.ButtonUnit1_13.UseVisualStyleBackColor = False
        '
        'Text1_11
        '
        Me.Text1_11.Location = New System.Drawing.Point(208, 40)
        Me.Text1_11.MaxLength = 10
        Me.Text1_11.Name = "Text1_11"
        Me.Text1_11.Size = New System.Drawing.Size(84, 20)
        Me.Text1_11.TabIndex = 1
        '
        'Text1_12
        '
        Me.Text1_12.Location = New System.Drawing.Point(208, 64)
        Me.Text1_12.MaxLength = 10
        Me.Text1_12.Name = "Text1_12"
        Me.Text1_12.Size = New System.Drawing.Size(84, 20)
        Me.Text1_12.TabIndex = 2
        '
        'ButtonUnit1_12
        '
        Me.ButtonUnit1_12.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonUnit1_12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_12.Location = New System.Drawing.Point(376, 64)
        Me.ButtonUnit1_12.Name = "ButtonUnit1_12"
        Me.ButtonUnit1_12.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_12.TabIndex = 6
        Me.ButtonUnit1_12.TabStop = False
        Me.ButtonUnit1_12.Text = "..."
        Me.ButtonUnit1_12.UseVisualStyleBackColor = False
        '
        'LabelUnit1_11
        '
        Me.LabelUnit1_11.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_11.Location = New System.Drawing.Point(292, 40)
        Me.LabelUnit1_11.Name = "LabelUnit1_11"
        Me.LabelUnit1_11.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit1_11.TabIndex = 151
        Me.LabelUnit1_11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_11
        '
        Me.ButtonUnit1_11.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonUnit1_11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_11.Location = New System.Drawing.Point(376, 40)
        Me.ButtonUnit1_11.Name = "ButtonUnit1_11"
        Me.ButtonUnit1_11.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_11.TabIndex = 5
        Me.ButtonUnit1_11.TabStop = False
        Me.ButtonUnit1_11.Text = "..."
        Me.ButtonUnit1_11.UseVisualStyleBackColor = False
        '
        'LabelUnit1_10
        '
        Me.LabelUnit1_10.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_10.Location = New System.Drawing.Point(292, 16)
        Me.LabelUnit1_10.Name = "LabelUnit1_10"
        Me.LabelUnit1_10.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit1_10.TabIndex = 149
        Me.LabelUnit1_10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelUnit1_12
        '
        Me.LabelUnit1_12.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_12.Location = New System.Drawing.Point(292, 64)
        Me.LabelUnit1_12.Name = "LabelUnit1_12"
        Me.LabelUnit1_12.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit1_12.TabIndex = 153
        Me.LabelUnit1_12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_10
        '
        Me.ButtonUnit1_10.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonUnit1_10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_10.Location = New System.Drawing.Point(376, 16)
        Me.ButtonUnit1_10.Name = "ButtonUnit1_10"
        Me.ButtonUnit1_10.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_10.TabIndex = 4
        Me.ButtonUnit1_10.TabStop = False
        Me.ButtonUnit1_10.Text = "..."
        Me.ButtonUnit1_10.UseVisualStyleBackColor = False
        '
        'Label1_13
        '
        Me.Label1_13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_13.Location = New System.Drawing.Point(8, 88)
        Me.Label1_13.Name = "Label1_13"
        Me.Label1_13.Size = New System.Drawing.Size(200, 20)
        Me.Label1_13.TabIndex = 119
        Me.Label1_13.TabStop = False
        Me.Label1_13.Text = "~Auslegungstemperatur am Austritt"
        Me.Label1_13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_13.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Label1_12
        '
        Me.Label1_12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_12.Location = New System.Drawing.Point(8, 64)
        Me.Label1_12.Name = "Label1_12"
        Me.Label1_12.Size = New System.Drawing.Size(200, 20)
        Me.Label1_12.TabIndex = 118
        Me.Label1_12.TabStop = False
        Me.Label1_12.Text = "~Auslegungsdruck am Austritt"
        Me.Label1_12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_12.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.LabelQS1_2)
        Me.GroupBox7.Controls.Add(Me.LabelQS4_2)
        Me.GroupBox7.Controls.Add(Me.LabelQS3_2)
        Me.GroupBox7.Controls.Add(Me.LabelQS2_2)
        Me.GroupBox7.Controls.Add(Me.LabelQS1_1)
        Me.GroupBox7.Controls.Add(Me.LabelQS4_1)
        Me.GroupBox7.Controls.Add(Me.LabelQS3_1)
        Me.GroupBox7.Controls.Add(Me.LabelQS2_1)
        Me.GroupBox7.Controls.Add(Me.LabelQS1_0)
        Me.GroupBox7.Controls.Add(Me.LabelQS4_0)
        Me.GroupBox7.Controls.Add(Me.LabelQS3_0)
        Me.GroupBox7.Controls.Add(Me.LabelQS2_0)
        Me.GroupBox7.Location = New System.Drawing.Point(420, 160)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(514, 116)
        Me.GroupBox7.TabIndex = 15
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "~Querschnittsberechnung (Ergebnisse)"
        '
        'LabelQS1_2
        '
        Me.LabelQS1_2.BackColor = System.Drawing.Color.Transparent
        Me.LabelQS1_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelQS1_2.Location = New System.Drawing.Point(6, 64)
        Me.LabelQS1_2.Name = "LabelQS1_2"
        Me.LabelQS1_2.Size = New System.Drawing.Size(61, 20)
        Me.LabelQS1_2.TabIndex = 164
        Me.LabelQS1_2.Text = "~Do erf."
        Me.LabelQS1_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelQS4_2
        '
        Me.LabelQS4_2.BackColor = System.Drawing.Color.Transparent
        Me.LabelQS4_2.Location = New System.Drawing.Point(216, 64)
        Me.LabelQS4_2.Name = "LabelQS4_2"
        Me.LabelQS4_2.Size = New System.Drawing.Size(292, 20)
        Me.LabelQS4_2.TabIndex = 163
        Me.LabelQS4_2.Text = "~= Durchmesser aus FlächeAo erf."
        Me.LabelQS4_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelQS3_2
        '
        Me.LabelQS3_2.BackColor = System.Drawing.SystemColors.Info
        Me.LabelQS3_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelQS3_2.Location = New System.Drawing.Point(153, 64)
        Me.LabelQS3_2.Name = "LabelQS3_2"
        Me.LabelQS3_2.Size = New System.Drawing.Size(61, 20)
        Me.LabelQS3_2.TabIndex = 162
        Me.LabelQS3_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelQS2_2
        '
        Me.LabelQS2_2.BackColor = System.Drawing.SystemColors.Info
        Me.LabelQS2_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelQS2_2.Location = New System.Drawing.Point(68, 64)
        Me.LabelQS2_2.Name = "LabelQS2_2"
        Me.LabelQS2_2.Size = New System.Drawing.Size(84, 20)
        Me.LabelQS2_2.TabIndex = 161
        Me.LabelQS2_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelQS1_1
        '
        Me.LabelQS1_1.BackColor = System.Drawing.Color.Transparent
        Me.LabelQS1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelQS1_1.Location = New System.Drawing.Point(6, 39)
        Me.LabelQS1_1.Name = "LabelQS1_1"
        Me.LabelQS1_1.Size = New System.Drawing.Size(61, 20)
        Me.LabelQS1_1.TabIndex = 160
        Me.LabelQS1_1.Text = "~Ao erf."
        Me.LabelQS1_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelQS4_1
        '
        Me.LabelQS4_1.BackColor = System.Drawing.Color.Transparent
        Me.LabelQS4_1.Location = New System.Drawing.Point(216, 39)
        Me.LabelQS4_1.Name = "LabelQS4_1"
        Me.LabelQS4_1.Size = New System.Drawing.Size(292, 20)
        Me.LabelQS4_1.TabIndex = 159
        Me.LabelQS4_1.Text = "~= A eff./Alphawert"
        Me.LabelQS4_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelQS3_1
        '
        Me.LabelQS3_1.BackColor = System.Drawing.SystemColors.Info
        Me.LabelQS3_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelQS3_1.Location = New System.Drawing.Point(153, 39)
        Me.LabelQS3_1.Name = "LabelQS3_1"
        Me.LabelQS3_1.Size = New System.Drawing.Size(61, 20)
        Me.LabelQS3_1.TabIndex = 158
        Me.LabelQS3_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelQS2_1
        '
        Me.LabelQS2_1.BackColor = System.Drawing.SystemColors.Info
        Me.LabelQS2_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelQS2_1.Location = New System.Drawing.Point(68, 39)
        Me.LabelQS2_1.Name = "LabelQS2_1"
        Me.LabelQS2_1.Size = New System.Drawing.Size(84, 20)
        Me.LabelQS2_1.TabIndex = 157
        Me.LabelQS2_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelQS1_0
        '
        Me.LabelQS1_0.BackColor = System.Drawing.Color.Transparent
        Me.LabelQS1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelQS1_0.Location = New System.Drawing.Point(6, 16)
        Me.LabelQS1_0.Name = "LabelQS1_0"
        Me.LabelQS1_0.Size = New System.Drawing.Size(61, 20)
        Me.LabelQS1_0.TabIndex = 156
        Me.LabelQS1_0.Text = "~Ao eff."
        Me.LabelQS1_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelQS4_0
        '
        Me.LabelQS4_0.BackColor = System.Drawing.Color.Transparent
        Me.LabelQS4_0.Location = New System.Drawing.Point(216, 16)
        Me.LabelQS4_0.Name = "LabelQS4_0"
        Me.LabelQS4_0.Size = New System.Drawing.Size(292, 20)
        Me.LabelQS4_0.TabIndex = 155
        Me.LabelQS4_0.Text = "~= ohne Kenngrössen wie Kb, Eigengegendruck , ..."
        Me.LabelQS4_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelQS3_0
        '
        Me.LabelQS3_0.BackColor = System.Drawing.SystemColors.Info
        Me.LabelQS3_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelQS3_0.Location = New System.Drawing.Point(153, 16)
        Me.LabelQS3_0.Name = "LabelQS3_0"
        Me.LabelQS3_0.Size = New System.Drawing.Size(61, 20)
        Me.LabelQS3_0.TabIndex = 154
        Me.LabelQS3_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelQS2_0
        '
        Me.LabelQS2_0.BackColor = System.Drawing.SystemColors.Info
        Me.LabelQS2_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelQS2_0.Location = New System.Drawing.Point(68, 16)
        Me.LabelQS2_0.Name = "LabelQS2_0"
        Me.LabelQS2_0.Size = New System.Drawing.Size(84, 20)
        Me.LabelQS2_0.TabIndex = 153
        Me.LabelQS2_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ButtonQS)
        Me.GroupBox6.Controls.Add(Me.Text2_3)
        Me.GroupBox6.Controls.Add(Me.Text2_2)
        Me.GroupBox6.Controls.Add(Me.Label2_3)
        Me.GroupBox6.Controls.Add(Me.Label2_2)
        Me.GroupBox6.Controls.Add(Me.Text2_1)
        Me.GroupBox6.Controls.Add(Me.Label2_1)
        Me.GroupBox6.Controls.Add(Me.LabelUnit2_1)
        Me.GroupBox6.Location = New System.Drawing.Point(420, 25)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(404, 116)
        Me.GroupBox6.TabIndex = 14
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "~Querschnittsberechnung (eingaben)"
        '
        'ButtonQS
        '
        Me.ButtonQS.Image = CType(resources.GetObject("ButtonQS.Image"), System.Drawing.Image)
        Me.ButtonQS.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonQS.Location = New System.Drawing.Point(285, 16)
        Me.ButtonQS.Name = "ButtonQS"
        Me.ButtonQS.Size = New System.Drawing.Size(110, 32)
        Me.ButtonQS.TabIndex = 3
        Me.ButtonQS.Text = "~Berechnen"
        Me.ButtonQS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonQS.UseVisualStyleBackColor = False
        '
        'Text2_3
        '
        Me.Text2_3.Location = New System.Drawing.Point(111, 88)
        Me.Text2_3.MaxLength = 160
        Me.Text2_3.Name = "Text2_3"
        Me.Text2_3.Size = New System.Drawing.Size(284, 20)
        Me.Text2_3.TabIndex = 2
        '
        'Text2_2
        '
        Me.Text2_2.Location = New System.Drawing.Point(111, 64)
        Me.Text2_2.MaxLength = 160
        Me.Text2_2.Name = "Text2_2"
        Me.Text2_2.Size = New System.Drawing.Size(284, 20)
        Me.Text2_2.TabIndex = 1
        '
        'Label2_3
        '
        Me.Label2_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_3.Location = New System.Drawing.Point(9, 88)
        Me.Label2_3.Name = "Label2_3"
        Me.Label2_3.Size = New System.Drawing.Size(101, 20)
        Me.Label2_3.TabIndex = 160
        Me.Label2_3.Text = "~Fabrikat"
        Me.Label2_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2_2
        '
        Me.Label2_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_2.Location = New System.Drawing.Point(9, 64)
        Me.Label2_2.Name = "Label2_2"
        Me.Label2_2.Size = New System.Drawing.Size(101, 20)
        Me.Label2_2.TabIndex = 159
        Me.Label2_2.Text = "~Typbezeichnung"
        Me.Label2_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Text2_1
        '
        Me.Text2_1.Location = New System.Drawing.Point(111, 16)
        Me.Text2_1.MaxLength = 10
        Me.Text2_1.Name = "Text2_1"
        Me.Text2_1.Size = New System.Drawing.Size(83, 20)
        Me.Text2_1.TabIndex = 0
        '
        'Label2_1
        '
        Me.Label2_1.BackColor = System.Drawing.SystemColors.Control
        Me.Label2_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2_1.Location = New System.Drawing.Point(6, 16)
        Me.Label2_1.Name = "Label2_1"
        Me.Label2_1.Size = New System.Drawing.Size(104, 20)
        Me.Label2_1.TabIndex = 151
        Me.Label2_1.TabStop = False
        Me.Label2_1.Text = "~Alphawert"
        Me.Label2_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2_1.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'LabelUnit2_1
        '
        Me.LabelUnit2_1.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit2_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit2_1.Location = New System.Drawing.Point(194, 16)
        Me.LabelUnit2_1.Name = "LabelUnit2_1"
        Me.LabelUnit2_1.Size = New System.Drawing.Size(85, 20)
        Me.LabelUnit2_1.TabIndex = 152
        Me.LabelUnit2_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Option1_1)
        Me.GroupBox4.Controls.Add(Me.Option1_0)
        Me.GroupBox4.Controls.Add(Me.List1)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 238)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(404, 188)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "~Berechnungsmethode ausdampfung"
        '
        'Option1_1
        '
        Me.Option1_1.BackColor = System.Drawing.Color.Yellow
        Me.Option1_1.Location = New System.Drawing.Point(272, 52)
        Me.Option1_1.Name = "Option1_1"
        Me.Option1_1.Size = New System.Drawing.Size(132, 20)
        Me.Option1_1.TabIndex = 2
        Me.Option1_1.Text = "~Temperatur"
        Me.Option1_1.UseVisualStyleBackColor = False
        Me.Option1_1.Visible = False
        '
        'Option1_0
        '
        Me.Option1_0.BackColor = System.Drawing.Color.Yellow
        Me.Option1_0.Location = New System.Drawing.Point(272, 24)
        Me.Option1_0.Name = "Option1_0"
        Me.Option1_0.Size = New System.Drawing.Size(132, 20)
        Me.Option1_0.TabIndex = 1
        Me.Option1_0.Text = "~Drücke"
        Me.Option1_0.UseVisualStyleBackColor = False
        Me.Option1_0.Visible = False
        '
        'List1
        '
        Me.List1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.ItemHeight = 14
        Me.List1.Location = New System.Drawing.Point(8, 16)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(388, 60)
        Me.List1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(8, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(388, 72)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "~Infoetext ..."
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Text1_15)
        Me.GroupBox3.Controls.Add(Me.LabelUnit1_15)
        Me.GroupBox3.Controls.Add(Me.ButtonUnit1_15)
        Me.GroupBox3.Controls.Add(Me.Label1_15)
        Me.GroupBox3.Controls.Add(Me.Text1_14)
        Me.GroupBox3.Controls.Add(Me.LabelUnit1_14)
        Me.GroupBox3.Controls.Add(Me.ButtonUnit1_14)
        Me.GroupBox3.Controls.Add(Me.Label1_14)
        Me.GroupBox3.Controls.Add(Me.Label1_1)
        Me.GroupBox3.Controls.Add(Me.Label1_0)
        Me.GroupBox3.Controls.Add(Me.ButtonUnit1_3)
        Me.GroupBox3.Controls.Add(Me.LabelUnit1_2)
        Me.GroupBox3.Controls.Add(Me.ButtonUnit1_2)
        Me.GroupBox3.Controls.Add(Me.LabelUnit1_1)
        Me.GroupBox3.Controls.Add(Me.ButtonUnit1_1)
        Me.GroupBox3.Controls.Add(Me.LabelUnit1_0)
        Me.GroupBox3.Controls.Add(Me.ButtonUnit1_0)
        Me.GroupBox3.Controls.Add(Me.Text1_2)
        Me.GroupBox3.Controls.Add(Me.Label1_3)
        Me.GroupBox3.Controls.Add(Me.Text1_1)
        Me.GroupBox3.Controls.Add(Me.Text1_0)
        Me.GroupBox3.Controls.Add(Me.Text1_3)
        Me.GroupBox3.Controls.Add(Me.Label1_2)
        Me.GroupBox3.Controls.Add(Me.LabelUnit1_3)
        Me.GroupBox3.Controls.Add(Me.LabelUnit1_5)
        Me.GroupBox3.Controls.Add(Me.ButtonUnit1_5)
        Me.GroupBox3.Controls.Add(Me.LabelUnit1_4)
        Me.GroupBox3.Controls.Add(Me.ButtonUnit1_4)
        Me.GroupBox3.Controls.Add(Me.Label1_5)
        Me.GroupBox3.Controls.Add(Me.Label1_4)
        Me.GroupBox3.Controls.Add(Me.Text1_5)
        Me.GroupBox3.Controls.Add(Me.Text1_4)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 25)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(404, 207)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "~Auslegungsdaten"
        '
        'Text1_15
        '
        Me.Text1_15.Location = New System.Drawing.Point(208, 85)
        Me.Text1_15.MaxLength = 10
        Me.Text1_15.Name = "Text1_15"
        Me.Text1_15.Size = New System.Drawing.Size(84, 20)
        Me.Text1_15.TabIndex = 3
        '
        'LabelUnit1_15
        '
        Me.LabelUnit1_15.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_15.Location = New System.Drawing.Point(292, 85)
        Me.LabelUnit1_15.Name = "LabelUnit1_15"
        Me.LabelUnit1_15.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit1_15.TabIndex = 167
        Me.LabelUnit1_15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_15
        '
        Me.ButtonUnit1_15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_15.Location = New System.Drawing.Point(376, 85)
        Me.ButtonUnit1_15.Name = "ButtonUnit1_15"
        Me.ButtonUnit1_15.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_15.TabIndex = 166
        Me.ButtonUnit1_15.TabStop = False
        Me.ButtonUnit1_15.Text = "..."
        Me.ButtonUnit1_15.UseVisualStyleBackColor = False
        '
        'Label1_15
        '
        Me.Label1_15.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_15.ForeColor = System.Drawing.Color.Blue
        Me.Label1_15.Location = New System.Drawing.Point(8, 85)
        Me.Label1_15.Name = "Label1_15"
        Me.Label1_15.Size = New System.Drawing.Size(200, 20)
        Me.Label1_15.TabIndex = 165
        Me.Label1_15.TabStop = False
        Me.Label1_15.Text = "~Eigengegendruck"
        Me.Label1_15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_15.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Text1_14
        '
        Me.Text1_14.Location = New System.Drawing.Point(208, 108)
        Me.Text1_14.MaxLength = 10
        Me.Text1_14.Name = "Text1_14"
        Me.Text1_14.Size = New System.Drawing.Size(84, 20)
        Me.Text1_14.TabIndex = 4
        '
        'LabelUnit1_14
        '
        Me.LabelUnit1_14.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_14.Location = New System.Drawing.Point(292, 108)
        Me.LabelUnit1_14.Name = "LabelUnit1_14"
        Me.LabelUnit1_14.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit1_14.TabIndex = 163
        Me.LabelUnit1_14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_14
        '
        Me.ButtonUnit1_14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_14.Location = New System.Drawing.Point(376, 108)
        Me.ButtonUnit1_14.Name = "ButtonUnit1_14"
        Me.ButtonUnit1_14.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_14.TabIndex = 162
        Me.ButtonUnit1_14.TabStop = False
        Me.ButtonUnit1_14.Text = "..."
        Me.ButtonUnit1_14.UseVisualStyleBackColor = False
        '
        'Label1_14
        '
        Me.Label1_14.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_14.ForeColor = System.Drawing.Color.Blue
        Me.Label1_14.Location = New System.Drawing.Point(8, 108)
        Me.Label1_14.Name = "Label1_14"
        Me.Label1_14.Size = New System.Drawing.Size(200, 20)
        Me.Label1_14.TabIndex = 161
        Me.Label1_14.TabStop = False
        Me.Label1_14.Text = "~Berechnungsdruck"
        Me.Label1_14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_14.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Label1_1
        '
        Me.Label1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_1.Location = New System.Drawing.Point(8, 39)
        Me.Label1_1.Name = "Label1_1"
        Me.Label1_1.Size = New System.Drawing.Size(200, 20)
        Me.Label1_1.TabIndex = 117
        Me.Label1_1.TabStop = False
        Me.Label1_1.Text = "~Konstanter Gegendruck"
        Me.Label1_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_1.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Label1_0
        '
        Me.Label1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_0.Location = New System.Drawing.Point(8, 16)
        Me.Label1_0.Name = "Label1_0"
        Me.Label1_0.Size = New System.Drawing.Size(200, 20)
        Me.Label1_0.TabIndex = 116
        Me.Label1_0.TabStop = False
        Me.Label1_0.Text = "~Ansprechdruck"
        Me.Label1_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_0.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'ButtonUnit1_3
        '
        Me.ButtonUnit1_3.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonUnit1_3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_3.Location = New System.Drawing.Point(376, 131)
        Me.ButtonUnit1_3.Name = "ButtonUnit1_3"
        Me.ButtonUnit1_3.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_3.TabIndex = 7
        Me.ButtonUnit1_3.TabStop = False
        Me.ButtonUnit1_3.Text = "..."
        Me.ButtonUnit1_3.UseVisualStyleBackColor = False
        '
        'LabelUnit1_2
        '
        Me.LabelUnit1_2.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_2.Location = New System.Drawing.Point(292, 62)
        Me.LabelUnit1_2.Name = "LabelUnit1_2"
        Me.LabelUnit1_2.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit1_2.TabIndex = 153
        Me.LabelUnit1_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_2
        '
        Me.ButtonUnit1_2.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonUnit1_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_2.Location = New System.Drawing.Point(376, 62)
        Me.ButtonUnit1_2.Name = "ButtonUnit1_2"
        Me.ButtonUnit1_2.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_2.TabIndex = 6
        Me.ButtonUnit1_2.TabStop = False
        Me.ButtonUnit1_2.Text = "..."
        Me.ButtonUnit1_2.UseVisualStyleBackColor = False
        '
        'LabelUnit1_1
        '
        Me.LabelUnit1_1.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_1.Location = New System.Drawing.Point(292, 39)
        Me.LabelUnit1_1.Name = "LabelUnit1_1"
        Me.LabelUnit1_1.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit1_1.TabIndex = 151
        Me.LabelUnit1_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_1
        '
        Me.ButtonUnit1_1.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonUnit1_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_1.Location = New System.Drawing.Point(376, 39)
        Me.ButtonUnit1_1.Name = "ButtonUnit1_1"
        Me.ButtonUnit1_1.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_1.TabIndex = 5
        Me.ButtonUnit1_1.TabStop = False
        Me.ButtonUnit1_1.Text = "..."
        Me.ButtonUnit1_1.UseVisualStyleBackColor = False
        '
        'LabelUnit1_0
        '
        Me.LabelUnit1_0.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_0.Location = New System.Drawing.Point(292, 16)
        Me.LabelUnit1_0.Name = "LabelUnit1_0"
        Me.LabelUnit1_0.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit1_0.TabIndex = 149
        Me.LabelUnit1_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_0
        '
        Me.ButtonUnit1_0.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonUnit1_0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_0.Location = New System.Drawing.Point(376, 16)
        Me.ButtonUnit1_0.Name = "ButtonUnit1_0"
        Me.ButtonUnit1_0.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_0.TabIndex = 4
        Me.ButtonUnit1_0.TabStop = False
        Me.ButtonUnit1_0.Text = "..."
        Me.ButtonUnit1_0.UseVisualStyleBackColor = False
        '
        'Text1_2
        '
        Me.Text1_2.Location = New System.Drawing.Point(208, 62)
        Me.Text1_2.MaxLength = 10
        Me.Text1_2.Name = "Text1_2"
        Me.Text1_2.Size = New System.Drawing.Size(84, 20)
        Me.Text1_2.TabIndex = 2
        '
        'Label1_3
        '
        Me.Label1_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_3.Location = New System.Drawing.Point(8, 131)
        Me.Label1_3.Name = "Label1_3"
        Me.Label1_3.Size = New System.Drawing.Size(200, 20)
        Me.Label1_3.TabIndex = 119
        Me.Label1_3.TabStop = False
        Me.Label1_3.Text = "~Temperatur"
        Me.Label1_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_3.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Text1_1
        '
        Me.Text1_1.Location = New System.Drawing.Point(208, 39)
        Me.Text1_1.MaxLength = 10
        Me.Text1_1.Name = "Text1_1"
        Me.Text1_1.Size = New System.Drawing.Size(84, 20)
        Me.Text1_1.TabIndex = 1
        '
        'Text1_0
        '
        Me.Text1_0.Location = New System.Drawing.Point(208, 16)
        Me.Text1_0.MaxLength = 10
        Me.Text1_0.Name = "Text1_0"
        Me.Text1_0.Size = New System.Drawing.Size(84, 20)
        Me.Text1_0.TabIndex = 0
        '
        'Text1_3
        '
        Me.Text1_3.Location = New System.Drawing.Point(208, 131)
        Me.Text1_3.MaxLength = 10
        Me.Text1_3.Name = "Text1_3"
        Me.Text1_3.Size = New System.Drawing.Size(84, 20)
        Me.Text1_3.TabIndex = 5
        '
        'Label1_2
        '
        Me.Label1_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_2.Location = New System.Drawing.Point(8, 62)
        Me.Label1_2.Name = "Label1_2"
        Me.Label1_2.Size = New System.Drawing.Size(200, 20)
        Me.Label1_2.TabIndex = 118
        Me.Label1_2.TabStop = False
        Me.Label1_2.Text = "~Variabler Fremdgegendruck"
        Me.Label1_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_2.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'LabelUnit1_3
        '
        Me.LabelUnit1_3.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_3.Location = New System.Drawing.Point(292, 131)
        Me.LabelUnit1_3.Name = "LabelUnit1_3"
        Me.LabelUnit1_3.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit1_3.TabIndex = 155
        Me.LabelUnit1_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelUnit1_5
        '
        Me.LabelUnit1_5.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_5.Location = New System.Drawing.Point(292, 177)
        Me.LabelUnit1_5.Name = "LabelUnit1_5"
        Me.LabelUnit1_5.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit1_5.TabIndex = 153
        Me.LabelUnit1_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_5
        '
        Me.ButtonUnit1_5.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonUnit1_5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_5.Location = New System.Drawing.Point(376, 177)
        Me.ButtonUnit1_5.Name = "ButtonUnit1_5"
        Me.ButtonUnit1_5.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_5.TabIndex = 3
        Me.ButtonUnit1_5.TabStop = False
        Me.ButtonUnit1_5.Text = "..."
        Me.ButtonUnit1_5.UseVisualStyleBackColor = False
        '
        'LabelUnit1_4
        '
        Me.LabelUnit1_4.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_4.Location = New System.Drawing.Point(292, 154)
        Me.LabelUnit1_4.Name = "LabelUnit1_4"
        Me.LabelUnit1_4.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit1_4.TabIndex = 151
        Me.LabelUnit1_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_4
        '
        Me.ButtonUnit1_4.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonUnit1_4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_4.Location = New System.Drawing.Point(376, 154)
        Me.ButtonUnit1_4.Name = "ButtonUnit1_4"
        Me.ButtonUnit1_4.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_4.TabIndex = 2
        Me.ButtonUnit1_4.TabStop = False
        Me.ButtonUnit1_4.Text = "..."
        Me.ButtonUnit1_4.UseVisualStyleBackColor = False
        '
        'Label1_5
        '
        Me.Label1_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_5.Location = New System.Drawing.Point(8, 177)
        Me.Label1_5.Name = "Label1_5"
        Me.Label1_5.Size = New System.Drawing.Size(200, 20)
        Me.Label1_5.TabIndex = 118
        Me.Label1_5.TabStop = False
        Me.Label1_5.Text = "~Volumenstrom"
        Me.Label1_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_5.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Label1_4
        '
        Me.Label1_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_4.Location = New System.Drawing.Point(8, 154)
        Me.Label1_4.Name = "Label1_4"
        Me.Label1_4.Size = New System.Drawing.Size(200, 20)
        Me.Label1_4.TabIndex = 117
        Me.Label1_4.TabStop = False
        Me.Label1_4.Text = "~Massenstrom"
        Me.Label1_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_4.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Text1_5
        '
        Me.Text1_5.Location = New System.Drawing.Point(208, 177)
        Me.Text1_5.MaxLength = 10
        Me.Text1_5.Name = "Text1_5"
        Me.Text1_5.Size = New System.Drawing.Size(84, 20)
        Me.Text1_5.TabIndex = 7
        '
        'Text1_4
        '
        Me.Text1_4.Location = New System.Drawing.Point(208, 154)
        Me.Text1_4.MaxLength = 10
        Me.Text1_4.Name = "Text1_4"
        Me.Text1_4.Size = New System.Drawing.Size(84, 20)
        Me.Text1_4.TabIndex = 6
        '
        'GBInfo2
        '
        Me.GBInfo2.Controls.Add(Me.RTB3)
        Me.GBInfo2.ForeColor = System.Drawing.Color.Red
        Me.GBInfo2.Location = New System.Drawing.Point(976, 273)
        Me.GBInfo2.Name = "GBInfo2"
        Me.GBInfo2.Size = New System.Drawing.Size(349, 141)
        Me.GBInfo2.TabIndex = 19
        Me.GBInfo2.TabStop = False
        Me.GBInfo2.Visible = False
        '
        'RTB3
        '
        Me.RTB3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RTB3.BackColor = System.Drawing.SystemColors.Info
        Me.RTB3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RTB3.Location = New System.Drawing.Point(6, 14)
        Me.RTB3.Name = "RTB3"
        Me.RTB3.Size = New System.Drawing.Size(337, 118)
        Me.RTB3.TabIndex = 12
        Me.RTB3.TabStop = False
        Me.RTB3.Text = ""
        '
        'sdaten9
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1067, 625)
        Me.ControlBox = False
        Me.Controls.Add(Me.GBInfo2)
        Me.Controls.Add(Me.ToolBar1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "sdaten9"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "~sdaten2 , Wasser mit Ausdampfung"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GBInfo2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CBAuslegungsdaten As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelQS1_2 As System.Windows.Forms.Label
    Friend WithEvents LabelQS4_2 As System.Windows.Forms.Label
    Friend WithEvents LabelQS3_2 As System.Windows.Forms.Label
    Friend WithEvents LabelQS2_2 As System.Windows.Forms.Label
    Friend WithEvents LabelQS1_1 As System.Windows.Forms.Label
    Friend WithEvents LabelQS4_1 As System.Windows.Forms.Label
    Friend WithEvents LabelQS3_1 As System.Windows.Forms.Label
    Friend WithEvents LabelQS2_1 As System.Windows.Forms.Label
    Friend WithEvents LabelQS1_0 As System.Windows.Forms.Label
    Friend WithEvents LabelQS4_0 As System.Windows.Forms.Label
    Friend WithEvents LabelQS3_0 As System.Windows.Forms.Label
    Friend WithEvents LabelQS2_0 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonQS As System.Windows.Forms.Button
    Friend WithEvents Text2_3 As System.Windows.Forms.TextBox
    Friend WithEvents Text2_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2_3 As System.Windows.Forms.Label
    Friend WithEvents Label2_2 As System.Windows.Forms.Label
    Friend WithEvents Text2_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2_1 As ActiveDev.ADLabelEx
    Friend WithEvents LabelUnit2_1 As System.Windows.Forms.Label
    Friend WithEvents Text1_15 As System.Windows.Forms.TextBox
    Friend WithEvents LabelUnit1_15 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_15 As System.Windows.Forms.Button
    Friend WithEvents Label1_15 As ActiveDev.ADLabelEx
    Friend WithEvents Text1_14 As System.Windows.Forms.TextBox
    Friend WithEvents LabelUnit1_14 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_14 As System.Windows.Forms.Button
    Friend WithEvents Label1_14 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_1 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_0 As ActiveDev.ADLabelEx
    Friend WithEvents LabelUnit1_1 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_1 As System.Windows.Forms.Button
    Friend WithEvents LabelUnit1_0 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_0 As System.Windows.Forms.Button
    Friend WithEvents Text1_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_3 As ActiveDev.ADLabelEx
    Friend WithEvents Text1_1 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_0 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_3 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_2 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_5 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_4 As ActiveDev.ADLabelEx
    Friend WithEvents Text1_5 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_4 As System.Windows.Forms.TextBox
    Friend WithEvents GBInfo2 As System.Windows.Forms.GroupBox
    Friend WithEvents RTB3 As System.Windows.Forms.RichTextBox
End Class
