Partial Class sdaten5
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(sdaten5))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RTB1 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Text1_15 = New System.Windows.Forms.TextBox()
        Me.LabelUnit1_15 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_15 = New System.Windows.Forms.Button()
        Me.Label1_15 = New ActiveDev.ADLabelEx()
        Me.Text1_14 = New System.Windows.Forms.TextBox()
        Me.LabelUnit1_14 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_14 = New System.Windows.Forms.Button()
        Me.Label1_14 = New ActiveDev.ADLabelEx()
        Me.Label1_0 = New ActiveDev.ADLabelEx()
        Me.Text1_3 = New System.Windows.Forms.TextBox()
        Me.Text1_2 = New System.Windows.Forms.TextBox()
        Me.Text1_1 = New System.Windows.Forms.TextBox()
        Me.LabelUnit1_3 = New System.Windows.Forms.Label()
        Me.Text1_0 = New System.Windows.Forms.TextBox()
        Me.Label1_1 = New ActiveDev.ADLabelEx()
        Me.LabelUnit1_2 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_2 = New System.Windows.Forms.Button()
        Me.LabelUnit1_1 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_1 = New System.Windows.Forms.Button()
        Me.LabelUnit1_0 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_0 = New System.Windows.Forms.Button()
        Me.Label1_3 = New ActiveDev.ADLabelEx()
        Me.ButtonUnit1_3 = New System.Windows.Forms.Button()
        Me.Label1_2 = New ActiveDev.ADLabelEx()
        Me.Label1_4 = New ActiveDev.ADLabelEx()
        Me.Text1_5 = New System.Windows.Forms.TextBox()
        Me.Text1_4 = New System.Windows.Forms.TextBox()
        Me.LabelUnit1_5 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_5 = New System.Windows.Forms.Button()
        Me.LabelUnit1_4 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_4 = New System.Windows.Forms.Button()
        Me.Label1_5 = New ActiveDev.ADLabelEx()
        Me.LabelUnit1_20 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_20 = New System.Windows.Forms.Button()
        Me.Label1_20 = New ActiveDev.ADLabelEx()
        Me.Text1_20 = New System.Windows.Forms.TextBox()
        Me.CBAuslegungsdaten = New System.Windows.Forms.CheckBox()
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
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ButtonUnit1_12 = New System.Windows.Forms.Button()
        Me.ButtonUnit1_10 = New System.Windows.Forms.Button()
        Me.LabelUnit1_13 = New System.Windows.Forms.Label()
        Me.Label1_12 = New ActiveDev.ADLabelEx()
        Me.Label1_11 = New ActiveDev.ADLabelEx()
        Me.Label1_10 = New ActiveDev.ADLabelEx()
        Me.Text1_13 = New System.Windows.Forms.TextBox()
        Me.LabelUnit1_11 = New System.Windows.Forms.Label()
        Me.Label1_13 = New ActiveDev.ADLabelEx()
        Me.ButtonUnit1_11 = New System.Windows.Forms.Button()
        Me.LabelUnit1_12 = New System.Windows.Forms.Label()
        Me.LabelUnit1_10 = New System.Windows.Forms.Label()
        Me.Text1_12 = New System.Windows.Forms.TextBox()
        Me.Text1_11 = New System.Windows.Forms.TextBox()
        Me.Text1_10 = New System.Windows.Forms.TextBox()
        Me.ButtonUnit1_13 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text2_0 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LabelUnit1_21 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_21 = New System.Windows.Forms.Button()
        Me.Label1_22 = New ActiveDev.ADLabelEx()
        Me.Label1_21 = New ActiveDev.ADLabelEx()
        Me.Text1_22 = New System.Windows.Forms.TextBox()
        Me.Text1_21 = New System.Windows.Forms.TextBox()
        Me.Text1_23 = New System.Windows.Forms.TextBox()
        Me.LabelUnit1_23 = New System.Windows.Forms.Label()
        Me.ButtonUnit1_23 = New System.Windows.Forms.Button()
        Me.Label1_23 = New ActiveDev.ADLabelEx()
        Me.GBInfo2 = New System.Windows.Forms.GroupBox()
        Me.RTB3 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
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
        Me.ToolBar1.Size = New System.Drawing.Size(1091, 46)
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
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.CBAuslegungsdaten)
        Me.GroupBox1.Controls.Add(Me.GroupBox7)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 52)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(946, 578)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "~Medium : FLÜSSIGKEIT (nicht für ausdampfende Medien)"
        '
        'RTB1
        '
        Me.RTB1.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RTB1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RTB1.Location = New System.Drawing.Point(420, 388)
        Me.RTB1.Name = "RTB1"
        Me.RTB1.Size = New System.Drawing.Size(516, 180)
        Me.RTB1.TabIndex = 13
        Me.RTB1.TabStop = False
        Me.RTB1.Text = ""
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Text1_15)
        Me.GroupBox4.Controls.Add(Me.LabelUnit1_15)
        Me.GroupBox4.Controls.Add(Me.ButtonUnit1_15)
        Me.GroupBox4.Controls.Add(Me.Label1_15)
        Me.GroupBox4.Controls.Add(Me.Text1_14)
        Me.GroupBox4.Controls.Add(Me.LabelUnit1_14)
        Me.GroupBox4.Controls.Add(Me.ButtonUnit1_14)
        Me.GroupBox4.Controls.Add(Me.Label1_14)
        Me.GroupBox4.Controls.Add(Me.Label1_0)
        Me.GroupBox4.Controls.Add(Me.Text1_3)
        Me.GroupBox4.Controls.Add(Me.Text1_2)
        Me.GroupBox4.Controls.Add(Me.Text1_1)
        Me.GroupBox4.Controls.Add(Me.LabelUnit1_3)
        Me.GroupBox4.Controls.Add(Me.Text1_0)
        Me.GroupBox4.Controls.Add(Me.Label1_1)
        Me.GroupBox4.Controls.Add(Me.LabelUnit1_2)
        Me.GroupBox4.Controls.Add(Me.ButtonUnit1_2)
        Me.GroupBox4.Controls.Add(Me.LabelUnit1_1)
        Me.GroupBox4.Controls.Add(Me.ButtonUnit1_1)
        Me.GroupBox4.Controls.Add(Me.LabelUnit1_0)
        Me.GroupBox4.Controls.Add(Me.ButtonUnit1_0)
        Me.GroupBox4.Controls.Add(Me.Label1_3)
        Me.GroupBox4.Controls.Add(Me.ButtonUnit1_3)
        Me.GroupBox4.Controls.Add(Me.Label1_2)
        Me.GroupBox4.Controls.Add(Me.Label1_4)
        Me.GroupBox4.Controls.Add(Me.Text1_5)
        Me.GroupBox4.Controls.Add(Me.Text1_4)
        Me.GroupBox4.Controls.Add(Me.LabelUnit1_5)
        Me.GroupBox4.Controls.Add(Me.ButtonUnit1_5)
        Me.GroupBox4.Controls.Add(Me.LabelUnit1_4)
        Me.GroupBox4.Controls.Add(Me.ButtonUnit1_4)
        Me.GroupBox4.Controls.Add(Me.Label1_5)
        Me.GroupBox4.Controls.Add(Me.LabelUnit1_20)
        Me.GroupBox4.Controls.Add(Me.ButtonUnit1_20)
        Me.GroupBox4.Controls.Add(Me.Label1_20)
        Me.GroupBox4.Controls.Add(Me.Text1_20)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 25)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(404, 234)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "~Auslegungsdaten"
        '
        'Text1_15
        '
        Me.Text1_15.Location = New System.Drawing.Point(208, 88)
        Me.Text1_15.MaxLength = 10
        Me.Text1_15.Name = "Text1_15"
        Me.Text1_15.Size = New System.Drawing.Size(84, 20)
        Me.Text1_15.TabIndex = 3
        '
        'LabelUnit1_15
        '
        Me.LabelUnit1_15.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_15.Location = New System.Drawing.Point(292, 88)
        Me.LabelUnit1_15.Name = "LabelUnit1_15"
        Me.LabelUnit1_15.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit1_15.TabIndex = 167
        Me.LabelUnit1_15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_15
        '
        Me.ButtonUnit1_15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_15.Location = New System.Drawing.Point(376, 88)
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
        Me.Label1_15.Location = New System.Drawing.Point(8, 88)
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
        Me.Text1_14.Location = New System.Drawing.Point(208, 112)
        Me.Text1_14.MaxLength = 10
        Me.Text1_14.Name = "Text1_14"
        Me.Text1_14.Size = New System.Drawing.Size(84, 20)
        Me.Text1_14.TabIndex = 4
        '
        'LabelUnit1_14
        '
        Me.LabelUnit1_14.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_14.Location = New System.Drawing.Point(292, 112)
        Me.LabelUnit1_14.Name = "LabelUnit1_14"
        Me.LabelUnit1_14.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit1_14.TabIndex = 163
        Me.LabelUnit1_14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_14
        '
        Me.ButtonUnit1_14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_14.Location = New System.Drawing.Point(376, 112)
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
        Me.Label1_14.Location = New System.Drawing.Point(8, 112)
        Me.Label1_14.Name = "Label1_14"
        Me.Label1_14.Size = New System.Drawing.Size(200, 20)
        Me.Label1_14.TabIndex = 161
        Me.Label1_14.TabStop = False
        Me.Label1_14.Text = "~Berechnungsdruck"
        Me.Label1_14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_14.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Label1_0
        '
        Me.Label1_0.BackColor = System.Drawing.SystemColors.Control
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
        'Text1_3
        '
        Me.Text1_3.Location = New System.Drawing.Point(208, 136)
        Me.Text1_3.MaxLength = 10
        Me.Text1_3.Name = "Text1_3"
        Me.Text1_3.Size = New System.Drawing.Size(84, 20)
        Me.Text1_3.TabIndex = 5
        '
        'Text1_2
        '
        Me.Text1_2.Location = New System.Drawing.Point(208, 64)
        Me.Text1_2.MaxLength = 10
        Me.Text1_2.Name = "Text1_2"
        Me.Text1_2.Size = New System.Drawing.Size(84, 20)
        Me.Text1_2.TabIndex = 2
        '
        'Text1_1
        '
        Me.Text1_1.Location = New System.Drawing.Point(208, 40)
        Me.Text1_1.MaxLength = 10
        Me.Text1_1.Name = "Text1_1"
        Me.Text1_1.Size = New System.Drawing.Size(84, 20)
        Me.Text1_1.TabIndex = 1
        '
        'LabelUnit1_3
        '
        Me.LabelUnit1_3.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_3.Location = New System.Drawing.Point(292, 136)
        Me.LabelUnit1_3.Name = "LabelUnit1_3"
        Me.LabelUnit1_3.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit1_3.TabIndex = 155
        Me.LabelUnit1_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_0
        '
        Me.Text1_0.Location = New System.Drawing.Point(208, 16)
        Me.Text1_0.MaxLength = 10
        Me.Text1_0.Name = "Text1_0"
        Me.Text1_0.Size = New System.Drawing.Size(84, 20)
        Me.Text1_0.TabIndex = 0
        '
        'Label1_1
        '
        Me.Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_1.Location = New System.Drawing.Point(8, 40)
        Me.Label1_1.Name = "Label1_1"
        Me.Label1_1.Size = New System.Drawing.Size(200, 20)
        Me.Label1_1.TabIndex = 117
        Me.Label1_1.TabStop = False
        Me.Label1_1.Text = "~Konstanter Gegendruck"
        Me.Label1_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_1.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'LabelUnit1_2
        '
        Me.LabelUnit1_2.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_2.Location = New System.Drawing.Point(292, 64)
        Me.LabelUnit1_2.Name = "LabelUnit1_2"
        Me.LabelUnit1_2.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit1_2.TabIndex = 153
        Me.LabelUnit1_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_2
        '
        Me.ButtonUnit1_2.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonUnit1_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_2.Location = New System.Drawing.Point(376, 64)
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
        Me.LabelUnit1_1.Location = New System.Drawing.Point(292, 40)
        Me.LabelUnit1_1.Name = "LabelUnit1_1"
        Me.LabelUnit1_1.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit1_1.TabIndex = 151
        Me.LabelUnit1_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_1
        '
        Me.ButtonUnit1_1.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonUnit1_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_1.Location = New System.Drawing.Point(376, 40)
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
        'Label1_3
        '
        Me.Label1_3.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_3.Location = New System.Drawing.Point(8, 136)
        Me.Label1_3.Name = "Label1_3"
        Me.Label1_3.Size = New System.Drawing.Size(200, 20)
        Me.Label1_3.TabIndex = 119
        Me.Label1_3.TabStop = False
        Me.Label1_3.Text = "~Temperatur"
        Me.Label1_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_3.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'ButtonUnit1_3
        '
        Me.ButtonUnit1_3.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonUnit1_3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_3.Location = New System.Drawing.Point(376, 136)
        Me.ButtonUnit1_3.Name = "ButtonUnit1_3"
        Me.ButtonUnit1_3.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_3.TabIndex = 7
        Me.ButtonUnit1_3.TabStop = False
        Me.ButtonUnit1_3.Text = "..."
        Me.ButtonUnit1_3.UseVisualStyleBackColor = False
        '
        'Label1_2
        '
        Me.Label1_2.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_2.Location = New System.Drawing.Point(8, 64)
        Me.Label1_2.Name = "Label1_2"
        Me.Label1_2.Size = New System.Drawing.Size(200, 20)
        Me.Label1_2.TabIndex = 118
        Me.Label1_2.TabStop = False
        Me.Label1_2.Text = "~Variabler Fremdgegendruck"
        Me.Label1_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_2.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Label1_4
        '
        Me.Label1_4.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_4.Location = New System.Drawing.Point(8, 160)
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
        Me.Text1_5.Location = New System.Drawing.Point(208, 184)
        Me.Text1_5.MaxLength = 10
        Me.Text1_5.Name = "Text1_5"
        Me.Text1_5.Size = New System.Drawing.Size(84, 20)
        Me.Text1_5.TabIndex = 7
        '
        'Text1_4
        '
        Me.Text1_4.Location = New System.Drawing.Point(208, 160)
        Me.Text1_4.MaxLength = 10
        Me.Text1_4.Name = "Text1_4"
        Me.Text1_4.Size = New System.Drawing.Size(84, 20)
        Me.Text1_4.TabIndex = 6
        '
        'LabelUnit1_5
        '
        Me.LabelUnit1_5.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_5.Location = New System.Drawing.Point(292, 184)
        Me.LabelUnit1_5.Name = "LabelUnit1_5"
        Me.LabelUnit1_5.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit1_5.TabIndex = 153
        Me.LabelUnit1_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_5
        '
        Me.ButtonUnit1_5.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonUnit1_5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_5.Location = New System.Drawing.Point(376, 184)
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
        Me.LabelUnit1_4.Location = New System.Drawing.Point(292, 160)
        Me.LabelUnit1_4.Name = "LabelUnit1_4"
        Me.LabelUnit1_4.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit1_4.TabIndex = 151
        Me.LabelUnit1_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_4
        '
        Me.ButtonUnit1_4.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonUnit1_4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_4.Location = New System.Drawing.Point(376, 160)
        Me.ButtonUnit1_4.Name = "ButtonUnit1_4"
        Me.ButtonUnit1_4.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_4.TabIndex = 2
        Me.ButtonUnit1_4.TabStop = False
        Me.ButtonUnit1_4.Text = "..."
        Me.ButtonUnit1_4.UseVisualStyleBackColor = False
        '
        'Label1_5
        '
        Me.Label1_5.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_5.Location = New System.Drawing.Point(8, 184)
        Me.Label1_5.Name = "Label1_5"
        Me.Label1_5.Size = New System.Drawing.Size(200, 20)
        Me.Label1_5.TabIndex = 118
        Me.Label1_5.TabStop = False
        Me.Label1_5.Text = "~Volumenstrom"
        Me.Label1_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_5.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'LabelUnit1_20
        '
        Me.LabelUnit1_20.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_20.Location = New System.Drawing.Point(292, 208)
        Me.LabelUnit1_20.Name = "LabelUnit1_20"
        Me.LabelUnit1_20.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit1_20.TabIndex = 157
        Me.LabelUnit1_20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_20
        '
        Me.ButtonUnit1_20.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonUnit1_20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_20.Location = New System.Drawing.Point(376, 208)
        Me.ButtonUnit1_20.Name = "ButtonUnit1_20"
        Me.ButtonUnit1_20.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_20.TabIndex = 156
        Me.ButtonUnit1_20.TabStop = False
        Me.ButtonUnit1_20.Text = "..."
        Me.ButtonUnit1_20.UseVisualStyleBackColor = False
        '
        'Label1_20
        '
        Me.Label1_20.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_20.Location = New System.Drawing.Point(8, 208)
        Me.Label1_20.Name = "Label1_20"
        Me.Label1_20.Size = New System.Drawing.Size(200, 20)
        Me.Label1_20.TabIndex = 118
        Me.Label1_20.TabStop = False
        Me.Label1_20.Text = "~Dampfüberdruck (Schallpegel)"
        Me.Label1_20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_20.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Text1_20
        '
        Me.Text1_20.Location = New System.Drawing.Point(208, 208)
        Me.Text1_20.MaxLength = 10
        Me.Text1_20.Name = "Text1_20"
        Me.Text1_20.Size = New System.Drawing.Size(84, 20)
        Me.Text1_20.TabIndex = 8
        '
        'CBAuslegungsdaten
        '
        Me.CBAuslegungsdaten.AutoSize = True
        Me.CBAuslegungsdaten.ForeColor = System.Drawing.Color.Blue
        Me.CBAuslegungsdaten.Location = New System.Drawing.Point(8, 439)
        Me.CBAuslegungsdaten.Name = "CBAuslegungsdaten"
        Me.CBAuslegungsdaten.Size = New System.Drawing.Size(353, 17)
        Me.CBAuslegungsdaten.TabIndex = 16
        Me.CBAuslegungsdaten.TabStop = False
        Me.CBAuslegungsdaten.Text = "~Auslegungsdaten zur Berechnung der Festigkeit am Ein- und Austritt"
        Me.CBAuslegungsdaten.UseVisualStyleBackColor = True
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ButtonUnit1_12)
        Me.GroupBox3.Controls.Add(Me.ButtonUnit1_10)
        Me.GroupBox3.Controls.Add(Me.LabelUnit1_13)
        Me.GroupBox3.Controls.Add(Me.Label1_12)
        Me.GroupBox3.Controls.Add(Me.Label1_11)
        Me.GroupBox3.Controls.Add(Me.Label1_10)
        Me.GroupBox3.Controls.Add(Me.Text1_13)
        Me.GroupBox3.Controls.Add(Me.LabelUnit1_11)
        Me.GroupBox3.Controls.Add(Me.Label1_13)
        Me.GroupBox3.Controls.Add(Me.ButtonUnit1_11)
        Me.GroupBox3.Controls.Add(Me.LabelUnit1_12)
        Me.GroupBox3.Controls.Add(Me.LabelUnit1_10)
        Me.GroupBox3.Controls.Add(Me.Text1_12)
        Me.GroupBox3.Controls.Add(Me.Text1_11)
        Me.GroupBox3.Controls.Add(Me.Text1_10)
        Me.GroupBox3.Controls.Add(Me.ButtonUnit1_13)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 452)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(404, 116)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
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
        'Label1_12
        '
        Me.Label1_12.BackColor = System.Drawing.SystemColors.Control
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
        'Label1_11
        '
        Me.Label1_11.BackColor = System.Drawing.SystemColors.Control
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
        Me.Label1_10.BackColor = System.Drawing.SystemColors.Control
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
        'Label1_13
        '
        Me.Label1_13.BackColor = System.Drawing.SystemColors.Control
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
        'Text1_12
        '
        Me.Text1_12.Location = New System.Drawing.Point(208, 64)
        Me.Text1_12.MaxLength = 10
        Me.Text1_12.Name = "Text1_12"
        Me.Text1_12.Size = New System.Drawing.Size(84, 20)
        Me.Text1_12.TabIndex = 2
        '
        'Text1_11
        '
        Me.Text1_11.Location = New System.Drawing.Point(208, 40)
        Me.Text1_11.MaxLength = 10
        Me.Text1_11.Name = "Text1_11"
        Me.Text1_11.Size = New System.Drawing.Size(84, 20)
        Me.Text1_11.TabIndex = 1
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Controls.Add(Me.LabelUnit1_21)
        Me.GroupBox2.Controls.Add(Me.ButtonUnit1_21)
        Me.GroupBox2.Controls.Add(Me.Label1_22)
        Me.GroupBox2.Controls.Add(Me.Label1_21)
        Me.GroupBox2.Controls.Add(Me.Text1_22)
        Me.GroupBox2.Controls.Add(Me.Text1_21)
        Me.GroupBox2.Controls.Add(Me.Text1_23)
        Me.GroupBox2.Controls.Add(Me.LabelUnit1_23)
        Me.GroupBox2.Controls.Add(Me.ButtonUnit1_23)
        Me.GroupBox2.Controls.Add(Me.Label1_23)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 265)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(404, 168)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "~Mediumdaten"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.Text2_0)
        Me.GroupBox5.Controls.Add(Me.Button1)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 12)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(388, 56)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(240, 16)
        Me.Label2.TabIndex = 117
        Me.Label2.Text = "~Mediumbenennung"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text2_0
        '
        Me.Text2_0.Location = New System.Drawing.Point(8, 28)
        Me.Text2_0.MaxLength = 80
        Me.Text2_0.Name = "Text2_0"
        Me.Text2_0.Size = New System.Drawing.Size(244, 20)
        Me.Text2_0.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(260, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 36)
        Me.Button1.TabIndex = 1
        Me.Button1.TabStop = False
        Me.Button1.Text = "~Medium"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = False
        '
        'LabelUnit1_21
        '
        Me.LabelUnit1_21.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_21.Location = New System.Drawing.Point(292, 80)
        Me.LabelUnit1_21.Name = "LabelUnit1_21"
        Me.LabelUnit1_21.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit1_21.TabIndex = 155
        Me.LabelUnit1_21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_21
        '
        Me.ButtonUnit1_21.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonUnit1_21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_21.Location = New System.Drawing.Point(376, 80)
        Me.ButtonUnit1_21.Name = "ButtonUnit1_21"
        Me.ButtonUnit1_21.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_21.TabIndex = 2
        Me.ButtonUnit1_21.TabStop = False
        Me.ButtonUnit1_21.Text = "..."
        Me.ButtonUnit1_21.UseVisualStyleBackColor = False
        '
        'Label1_22
        '
        Me.Label1_22.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_22.Location = New System.Drawing.Point(8, 104)
        Me.Label1_22.Name = "Label1_22"
        Me.Label1_22.Size = New System.Drawing.Size(200, 20)
        Me.Label1_22.TabIndex = 118
        Me.Label1_22.TabStop = False
        Me.Label1_22.Text = "~Bezogene Dichte"
        Me.Label1_22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_22.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Label1_21
        '
        Me.Label1_21.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_21.Location = New System.Drawing.Point(8, 80)
        Me.Label1_21.Name = "Label1_21"
        Me.Label1_21.Size = New System.Drawing.Size(200, 20)
        Me.Label1_21.TabIndex = 117
        Me.Label1_21.TabStop = False
        Me.Label1_21.Text = "~Dichte"
        Me.Label1_21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_21.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Text1_22
        '
        Me.Text1_22.Location = New System.Drawing.Point(208, 104)
        Me.Text1_22.MaxLength = 10
        Me.Text1_22.Name = "Text1_22"
        Me.Text1_22.Size = New System.Drawing.Size(84, 20)
        Me.Text1_22.TabIndex = 2
        '
        'Text1_21
        '
        Me.Text1_21.Location = New System.Drawing.Point(208, 80)
        Me.Text1_21.MaxLength = 10
        Me.Text1_21.Name = "Text1_21"
        Me.Text1_21.Size = New System.Drawing.Size(84, 20)
        Me.Text1_21.TabIndex = 1
        '
        'Text1_23
        '
        Me.Text1_23.Location = New System.Drawing.Point(208, 140)
        Me.Text1_23.MaxLength = 10
        Me.Text1_23.Name = "Text1_23"
        Me.Text1_23.Size = New System.Drawing.Size(84, 20)
        Me.Text1_23.TabIndex = 3
        '
        'LabelUnit1_23
        '
        Me.LabelUnit1_23.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_23.Location = New System.Drawing.Point(292, 140)
        Me.LabelUnit1_23.Name = "LabelUnit1_23"
        Me.LabelUnit1_23.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit1_23.TabIndex = 157
        Me.LabelUnit1_23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_23
        '
        Me.ButtonUnit1_23.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonUnit1_23.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_23.Location = New System.Drawing.Point(376, 140)
        Me.ButtonUnit1_23.Name = "ButtonUnit1_23"
        Me.ButtonUnit1_23.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_23.TabIndex = 1
        Me.ButtonUnit1_23.TabStop = False
        Me.ButtonUnit1_23.Text = "..."
        Me.ButtonUnit1_23.UseVisualStyleBackColor = False
        '
        'Label1_23
        '
        Me.Label1_23.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_23.Location = New System.Drawing.Point(8, 140)
        Me.Label1_23.Name = "Label1_23"
        Me.Label1_23.Size = New System.Drawing.Size(200, 20)
        Me.Label1_23.TabIndex = 117
        Me.Label1_23.TabStop = False
        Me.Label1_23.Text = "~Viskosität"
        Me.Label1_23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_23.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'GBInfo2
        '
        Me.GBInfo2.Controls.Add(Me.RTB3)
        Me.GBInfo2.ForeColor = System.Drawing.Color.Red
        Me.GBInfo2.Location = New System.Drawing.Point(993, 237)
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
        'sdaten5
        '
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1091, 630)
        Me.ControlBox = False
        Me.Controls.Add(Me.GBInfo2)
        Me.Controls.Add(Me.ToolBar1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "sdaten5"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "~sdaten5 , Flüssigkeit"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GBInfo2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
