Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Resources
Imports ActiveDev

Partial Class zetaeinbauten
    Inherits Form


    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zetaeinbauten))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Text1_13 = New System.Windows.Forms.TextBox
        Me.Label1_6 = New ActiveDev.ADLabelEx
        Me.Text1_6 = New System.Windows.Forms.TextBox
        Me.Text1_12 = New System.Windows.Forms.TextBox
        Me.Label1_5 = New ActiveDev.ADLabelEx
        Me.Text1_5 = New System.Windows.Forms.TextBox
        Me.Text1_11 = New System.Windows.Forms.TextBox
        Me.Label1_4 = New ActiveDev.ADLabelEx
        Me.Text1_4 = New System.Windows.Forms.TextBox
        Me.Text1_10 = New System.Windows.Forms.TextBox
        Me.Label1_3 = New ActiveDev.ADLabelEx
        Me.Text1_3 = New System.Windows.Forms.TextBox
        Me.Text1_9 = New System.Windows.Forms.TextBox
        Me.Label1_2 = New ActiveDev.ADLabelEx
        Me.Text1_2 = New System.Windows.Forms.TextBox
        Me.Label12 = New ActiveDev.ADLabelEx
        Me.List1 = New System.Windows.Forms.ListBox
        Me.LabelUnit1_8 = New System.Windows.Forms.Label
        Me.ButtonUnit1_8 = New System.Windows.Forms.Button
        Me.Text1_8 = New System.Windows.Forms.TextBox
        Me.LabelUnit1_1 = New System.Windows.Forms.Label
        Me.ButtonUnit1_1 = New System.Windows.Forms.Button
        Me.Label1_1 = New ActiveDev.ADLabelEx
        Me.Text1_1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.LabelUnit1_7 = New System.Windows.Forms.Label
        Me.ButtonUnit1_7 = New System.Windows.Forms.Button
        Me.Text1_7 = New System.Windows.Forms.TextBox
        Me.LabelUnit1_0 = New System.Windows.Forms.Label
        Me.ButtonUnit1_0 = New System.Windows.Forms.Button
        Me.Label1_0 = New ActiveDev.ADLabelEx
        Me.Text1_0 = New System.Windows.Forms.TextBox
        Me.Check1 = New System.Windows.Forms.CheckBox
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.ToolBar1.Size = New System.Drawing.Size(610, 46)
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
        'HelpProvider1
        '
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Check1)
        Me.Panel1.Location = New System.Drawing.Point(3, 53)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(602, 496)
        Me.Panel1.TabIndex = 126
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.PictureBox6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.PictureBox4)
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.Text1_13)
        Me.GroupBox1.Controls.Add(Me.Label1_6)
        Me.GroupBox1.Controls.Add(Me.Text1_6)
        Me.GroupBox1.Controls.Add(Me.Text1_12)
        Me.GroupBox1.Controls.Add(Me.Label1_5)
        Me.GroupBox1.Controls.Add(Me.Text1_5)
        Me.GroupBox1.Controls.Add(Me.Text1_11)
        Me.GroupBox1.Controls.Add(Me.Label1_4)
        Me.GroupBox1.Controls.Add(Me.Text1_4)
        Me.GroupBox1.Controls.Add(Me.Text1_10)
        Me.GroupBox1.Controls.Add(Me.Label1_3)
        Me.GroupBox1.Controls.Add(Me.Text1_3)
        Me.GroupBox1.Controls.Add(Me.Text1_9)
        Me.GroupBox1.Controls.Add(Me.Label1_2)
        Me.GroupBox1.Controls.Add(Me.Text1_2)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.List1)
        Me.GroupBox1.Controls.Add(Me.LabelUnit1_8)
        Me.GroupBox1.Controls.Add(Me.ButtonUnit1_8)
        Me.GroupBox1.Controls.Add(Me.Text1_8)
        Me.GroupBox1.Controls.Add(Me.LabelUnit1_1)
        Me.GroupBox1.Controls.Add(Me.ButtonUnit1_1)
        Me.GroupBox1.Controls.Add(Me.Label1_1)
        Me.GroupBox1.Controls.Add(Me.Text1_1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.LabelUnit1_7)
        Me.GroupBox1.Controls.Add(Me.ButtonUnit1_7)
        Me.GroupBox1.Controls.Add(Me.Text1_7)
        Me.GroupBox1.Controls.Add(Me.LabelUnit1_0)
        Me.GroupBox1.Controls.Add(Me.ButtonUnit1_0)
        Me.GroupBox1.Controls.Add(Me.Label1_0)
        Me.GroupBox1.Controls.Add(Me.Text1_0)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 24)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(588, 464)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(44, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(536, 44)
        Me.Label1.TabIndex = 197
        Me.Label1.Text = "~Bei Eingabe der Rohrdurchmesser von 0 (Null) ..."
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(8, 68)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 196
        Me.PictureBox6.TabStop = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(416, 212)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 24)
        Me.Label5.TabIndex = 194
        Me.Label5.Text = "~Austritt"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(212, 212)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 24)
        Me.Label4.TabIndex = 193
        Me.Label4.Text = "~Eintritt"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Location = New System.Drawing.Point(416, 140)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(164, 56)
        Me.Label11.TabIndex = 192
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Black
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Location = New System.Drawing.Point(296, 440)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(116, 2)
        Me.Label10.TabIndex = 191
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Black
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Location = New System.Drawing.Point(296, 388)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(116, 2)
        Me.Label9.TabIndex = 190
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Black
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Location = New System.Drawing.Point(296, 340)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(116, 2)
        Me.Label8.TabIndex = 189
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Black
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Location = New System.Drawing.Point(296, 292)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(116, 2)
        Me.Label7.TabIndex = 188
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Black
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Location = New System.Drawing.Point(296, 244)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(116, 2)
        Me.Label6.TabIndex = 187
        '
        'PictureBox4
        '
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(8, 356)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(44, 44)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox4.TabIndex = 186
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(8, 308)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(44, 44)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox3.TabIndex = 185
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(8, 260)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(44, 44)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox2.TabIndex = 184
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 212)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(44, 44)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 183
        Me.PictureBox1.TabStop = False
        '
        'Text1_13
        '
        Me.Text1_13.Location = New System.Drawing.Point(416, 432)
        Me.Text1_13.MaxLength = 10
        Me.Text1_13.Name = "Text1_13"
        Me.Text1_13.Size = New System.Drawing.Size(84, 20)
        Me.Text1_13.TabIndex = 14
        '
        'Label1_6
        '
        Me.Label1_6.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_6.Location = New System.Drawing.Point(8, 432)
        Me.Label1_6.Name = "Label1_6"
        Me.Label1_6.Size = New System.Drawing.Size(200, 20)
        Me.Label1_6.TabIndex = 181
        Me.Label1_6.TabStop = False
        Me.Label1_6.Text = "~Zetawert Einbauten"
        Me.Label1_6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_6.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Text1_6
        '
        Me.Text1_6.Location = New System.Drawing.Point(208, 432)
        Me.Text1_6.MaxLength = 10
        Me.Text1_6.Name = "Text1_6"
        Me.Text1_6.Size = New System.Drawing.Size(84, 20)
        Me.Text1_6.TabIndex = 7
        '
        'Text1_12
        '
        Me.Text1_12.Location = New System.Drawing.Point(416, 380)
        Me.Text1_12.MaxLength = 10
        Me.Text1_12.Name = "Text1_12"
        Me.Text1_12.Size = New System.Drawing.Size(84, 20)
        Me.Text1_12.TabIndex = 13
        '
        'Label1_5
        '
        Me.Label1_5.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_5.Location = New System.Drawing.Point(56, 380)
        Me.Label1_5.Name = "Label1_5"
        Me.Label1_5.Size = New System.Drawing.Size(152, 20)
        Me.Label1_5.TabIndex = 178
        Me.Label1_5.TabStop = False
        Me.Label1_5.Text = "Anzahl Abzweige 90°"
        Me.Label1_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_5.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Text1_5
        '
        Me.Text1_5.Location = New System.Drawing.Point(208, 380)
        Me.Text1_5.MaxLength = 10
        Me.Text1_5.Name = "Text1_5"
        Me.Text1_5.Size = New System.Drawing.Size(84, 20)
        Me.Text1_5.TabIndex = 6
        '
        'Text1_11
        '
        Me.Text1_11.Location = New System.Drawing.Point(416, 332)
        Me.Text1_11.MaxLength = 10
        Me.Text1_11.Name = "Text1_11"
        Me.Text1_11.Size = New System.Drawing.Size(84, 20)
        Me.Text1_11.TabIndex = 12
        '
        'Label1_4
        '
        Me.Label1_4.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_4.Location = New System.Drawing.Point(56, 332)
        Me.Label1_4.Name = "Label1_4"
        Me.Label1_4.Size = New System.Drawing.Size(152, 20)
        Me.Label1_4.TabIndex = 175
        Me.Label1_4.TabStop = False
        Me.Label1_4.Text = "~Anzahl Hosenstücke"
        Me.Label1_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_4.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Text1_4
        '
        Me.Text1_4.Location = New System.Drawing.Point(208, 332)
        Me.Text1_4.MaxLength = 10
        Me.Text1_4.Name = "Text1_4"
        Me.Text1_4.Size = New System.Drawing.Size(84, 20)
        Me.Text1_4.TabIndex = 5
        '
        'Text1_10
        '
        Me.Text1_10.Location = New System.Drawing.Point(416, 284)
        Me.Text1_10.MaxLength = 10
        Me.Text1_10.Name = "Text1_10"
        Me.Text1_10.Size = New System.Drawing.Size(84, 20)
        Me.Text1_10.TabIndex = 11
        '
        'Label1_3
        '
        Me.Label1_3.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_3.Location = New System.Drawing.Point(56, 284)
        Me.Label1_3.Name = "Label1_3"
        Me.Label1_3.Size = New System.Drawing.Size(152, 20)
        Me.Label1_3.TabIndex = 172
        Me.Label1_3.TabStop = False
        Me.Label1_3.Text = "~Anzahl Krümmer 90°"
        Me.Label1_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_3.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Text1_3
        '
        Me.Text1_3.Location = New System.Drawing.Point(208, 284)
        Me.Text1_3.MaxLength = 10
        Me.Text1_3.Name = "Text1_3"
        Me.Text1_3.Size = New System.Drawing.Size(84, 20)
        Me.Text1_3.TabIndex = 4
        '
        'Text1_9
        '
        Me.Text1_9.Location = New System.Drawing.Point(416, 236)
        Me.Text1_9.MaxLength = 10
        Me.Text1_9.Name = "Text1_9"
        Me.Text1_9.Size = New System.Drawing.Size(84, 20)
        Me.Text1_9.TabIndex = 10
        '
        'Label1_2
        '
        Me.Label1_2.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_2.Location = New System.Drawing.Point(56, 236)
        Me.Label1_2.Name = "Label1_2"
        Me.Label1_2.Size = New System.Drawing.Size(152, 20)
        Me.Label1_2.TabIndex = 169
        Me.Label1_2.TabStop = False
        Me.Label1_2.Text = "~Anzahl Krümmer 45°"
        Me.Label1_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_2.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Text1_2
        '
        Me.Text1_2.Location = New System.Drawing.Point(208, 236)
        Me.Text1_2.MaxLength = 10
        Me.Text1_2.Name = "Text1_2"
        Me.Text1_2.Size = New System.Drawing.Size(84, 20)
        Me.Text1_2.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Location = New System.Drawing.Point(8, 140)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(200, 56)
        Me.Label12.TabIndex = 167
        Me.Label12.TabStop = False
        Me.Label12.Text = "~Behälterstutzen"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'List1
        '
        Me.List1.Location = New System.Drawing.Point(208, 140)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(164, 43)
        Me.List1.TabIndex = 2
        '
        'LabelUnit1_8
        '
        Me.LabelUnit1_8.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_8.Location = New System.Drawing.Point(500, 116)
        Me.LabelUnit1_8.Name = "LabelUnit1_8"
        Me.LabelUnit1_8.Size = New System.Drawing.Size(60, 20)
        Me.LabelUnit1_8.TabIndex = 165
        Me.LabelUnit1_8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_8
        '
        Me.ButtonUnit1_8.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonUnit1_8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_8.Location = New System.Drawing.Point(560, 116)
        Me.ButtonUnit1_8.Name = "ButtonUnit1_8"
        Me.ButtonUnit1_8.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_8.TabIndex = 164
        Me.ButtonUnit1_8.TabStop = False
        Me.ButtonUnit1_8.Text = "..."
        Me.ButtonUnit1_8.UseVisualStyleBackColor = False
        '
        'Text1_8
        '
        Me.Text1_8.Location = New System.Drawing.Point(416, 116)
        Me.Text1_8.MaxLength = 10
        Me.Text1_8.Name = "Text1_8"
        Me.Text1_8.Size = New System.Drawing.Size(84, 20)
        Me.Text1_8.TabIndex = 9
        '
        'LabelUnit1_1
        '
        Me.LabelUnit1_1.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_1.Location = New System.Drawing.Point(292, 116)
        Me.LabelUnit1_1.Name = "LabelUnit1_1"
        Me.LabelUnit1_1.Size = New System.Drawing.Size(60, 20)
        Me.LabelUnit1_1.TabIndex = 162
        Me.LabelUnit1_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_1
        '
        Me.ButtonUnit1_1.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonUnit1_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_1.Location = New System.Drawing.Point(352, 116)
        Me.ButtonUnit1_1.Name = "ButtonUnit1_1"
        Me.ButtonUnit1_1.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_1.TabIndex = 160
        Me.ButtonUnit1_1.TabStop = False
        Me.ButtonUnit1_1.Text = "..."
        Me.ButtonUnit1_1.UseVisualStyleBackColor = False
        '
        'Label1_1
        '
        Me.Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_1.Location = New System.Drawing.Point(8, 116)
        Me.Label1_1.Name = "Label1_1"
        Me.Label1_1.Size = New System.Drawing.Size(200, 20)
        Me.Label1_1.TabIndex = 161
        Me.Label1_1.TabStop = False
        Me.Label1_1.Text = "~Länge gerades Rohr"
        Me.Label1_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_1.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Text1_1
        '
        Me.Text1_1.Location = New System.Drawing.Point(208, 116)
        Me.Text1_1.MaxLength = 10
        Me.Text1_1.Name = "Text1_1"
        Me.Text1_1.Size = New System.Drawing.Size(84, 20)
        Me.Text1_1.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(420, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 24)
        Me.Label3.TabIndex = 158
        Me.Label3.Text = "~Austritt"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(212, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 24)
        Me.Label2.TabIndex = 157
        Me.Label2.Text = "~Eintritt"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelUnit1_7
        '
        Me.LabelUnit1_7.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_7.Location = New System.Drawing.Point(500, 44)
        Me.LabelUnit1_7.Name = "LabelUnit1_7"
        Me.LabelUnit1_7.Size = New System.Drawing.Size(60, 20)
        Me.LabelUnit1_7.TabIndex = 156
        Me.LabelUnit1_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_7
        '
        Me.ButtonUnit1_7.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonUnit1_7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_7.Location = New System.Drawing.Point(560, 44)
        Me.ButtonUnit1_7.Name = "ButtonUnit1_7"
        Me.ButtonUnit1_7.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_7.TabIndex = 155
        Me.ButtonUnit1_7.TabStop = False
        Me.ButtonUnit1_7.Text = "..."
        Me.ButtonUnit1_7.UseVisualStyleBackColor = False
        '
        'Text1_7
        '
        Me.Text1_7.Location = New System.Drawing.Point(416, 44)
        Me.Text1_7.MaxLength = 10
        Me.Text1_7.Name = "Text1_7"
        Me.Text1_7.Size = New System.Drawing.Size(84, 20)
        Me.Text1_7.TabIndex = 8
        '
        'LabelUnit1_0
        '
        Me.LabelUnit1_0.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_0.Location = New System.Drawing.Point(292, 44)
        Me.LabelUnit1_0.Name = "LabelUnit1_0"
        Me.LabelUnit1_0.Size = New System.Drawing.Size(60, 20)
        Me.LabelUnit1_0.TabIndex = 153
        Me.LabelUnit1_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonUnit1_0
        '
        Me.ButtonUnit1_0.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonUnit1_0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_0.Location = New System.Drawing.Point(352, 44)
        Me.ButtonUnit1_0.Name = "ButtonUnit1_0"
        Me.ButtonUnit1_0.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_0.TabIndex = 151
        Me.ButtonUnit1_0.TabStop = False
        Me.ButtonUnit1_0.Text = "..."
        Me.ButtonUnit1_0.UseVisualStyleBackColor = False
        '
        'Label1_0
        '
        Me.Label1_0.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_0.Location = New System.Drawing.Point(8, 44)
        Me.Label1_0.Name = "Label1_0"
        Me.Label1_0.Size = New System.Drawing.Size(200, 20)
        Me.Label1_0.TabIndex = 152
        Me.Label1_0.TabStop = False
        Me.Label1_0.Text = "~Rohrdurchmesser"
        Me.Label1_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_0.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Text1_0
        '
        Me.Text1_0.Location = New System.Drawing.Point(208, 44)
        Me.Text1_0.MaxLength = 10
        Me.Text1_0.Name = "Text1_0"
        Me.Text1_0.Size = New System.Drawing.Size(84, 20)
        Me.Text1_0.TabIndex = 0
        '
        'Check1
        '
        Me.Check1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check1.ForeColor = System.Drawing.Color.Blue
        Me.Check1.Location = New System.Drawing.Point(8, 4)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(272, 20)
        Me.Check1.TabIndex = 0
        Me.Check1.Text = "~Rohrleitungswiderstände"
        '
        'zetaeinbauten
        '
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(610, 553)
        Me.ControlBox = False
        Me.Controls.Add(Me.ToolBar1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "zetaeinbauten"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "~zetaeinbauten , Rohrleitungswiderstände"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelUnit1_0 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_0 As System.Windows.Forms.Button
    Friend WithEvents Label1_0 As ActiveDev.ADLabelEx
    Friend WithEvents Text1_0 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Text1_13 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_6 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_12 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_5 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_11 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_4 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_10 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_3 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_9 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_2 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_8 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_1 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_7 As System.Windows.Forms.TextBox
    Friend WithEvents LabelUnit1_8 As System.Windows.Forms.Label
    Friend WithEvents LabelUnit1_1 As System.Windows.Forms.Label
    Friend WithEvents LabelUnit1_7 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_8 As System.Windows.Forms.Button
    Friend WithEvents ButtonUnit1_1 As System.Windows.Forms.Button
    Friend WithEvents ButtonUnit1_7 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1_1 As ActiveDev.ADLabelEx
    Friend WithEvents Label12 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_6 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_5 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_4 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_3 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_2 As ActiveDev.ADLabelEx
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton

End Class
