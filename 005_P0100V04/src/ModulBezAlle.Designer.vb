<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModulBezAlle
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Text1_8 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_8 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Text1_9 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox22 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1_10 As System.Windows.Forms.Label
    Friend WithEvents Label1_11 As System.Windows.Forms.Label
    Friend WithEvents Label1_12 As System.Windows.Forms.Label
    Friend WithEvents Label1_13 As System.Windows.Forms.Label
    Friend WithEvents Label1_14 As System.Windows.Forms.Label
    Friend WithEvents Label1_15 As System.Windows.Forms.Label
    Friend WithEvents Label1_16 As System.Windows.Forms.Label
    Friend WithEvents Label1_17 As System.Windows.Forms.Label
    Friend WithEvents Label1_18 As System.Windows.Forms.Label
    Friend WithEvents Label1_19 As System.Windows.Forms.Label
    Friend WithEvents Label1_20 As System.Windows.Forms.Label
    Friend WithEvents Text1_10 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_11 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_12 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_13 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_14 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_15 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_16 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_17 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_18 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_19 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_20 As System.Windows.Forms.TextBox

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1_1 As System.Windows.Forms.Label
    Friend WithEvents Label1_2 As System.Windows.Forms.Label
    Friend WithEvents Label1_3 As System.Windows.Forms.Label
    Friend WithEvents Label1_4 As System.Windows.Forms.Label
    Friend WithEvents Label1_5 As System.Windows.Forms.Label
    Friend WithEvents Label1_6 As System.Windows.Forms.Label
    Friend WithEvents Label1_7 As System.Windows.Forms.Label
    Friend WithEvents Text1_1 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_2 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_3 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_4 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_5 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_6 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_7 As System.Windows.Forms.TextBox
    Friend WithEvents RTB1 As System.Windows.Forms.RichTextBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ModulBezAlle))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label1_1 = New System.Windows.Forms.Label()
        Me.Label1_2 = New System.Windows.Forms.Label()
        Me.Label1_3 = New System.Windows.Forms.Label()
        Me.Label1_4 = New System.Windows.Forms.Label()
        Me.Label1_5 = New System.Windows.Forms.Label()
        Me.Label1_6 = New System.Windows.Forms.Label()
        Me.Label1_7 = New System.Windows.Forms.Label()
        Me.Text1_1 = New System.Windows.Forms.TextBox()
        Me.Text1_2 = New System.Windows.Forms.TextBox()
        Me.Text1_3 = New System.Windows.Forms.TextBox()
        Me.Text1_4 = New System.Windows.Forms.TextBox()
        Me.Text1_5 = New System.Windows.Forms.TextBox()
        Me.Text1_6 = New System.Windows.Forms.TextBox()
        Me.Text1_7 = New System.Windows.Forms.TextBox()
        Me.RTB1 = New System.Windows.Forms.RichTextBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Text1_8 = New System.Windows.Forms.TextBox()
        Me.Label1_8 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Text1_9 = New System.Windows.Forms.TextBox()
        Me.Label1_9 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox18 = New System.Windows.Forms.PictureBox()
        Me.PictureBox20 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox15 = New System.Windows.Forms.PictureBox()
        Me.PictureBox16 = New System.Windows.Forms.PictureBox()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.PictureBox19 = New System.Windows.Forms.PictureBox()
        Me.PictureBox21 = New System.Windows.Forms.PictureBox()
        Me.PictureBox22 = New System.Windows.Forms.PictureBox()
        Me.Label1_10 = New System.Windows.Forms.Label()
        Me.Label1_11 = New System.Windows.Forms.Label()
        Me.Label1_12 = New System.Windows.Forms.Label()
        Me.Label1_13 = New System.Windows.Forms.Label()
        Me.Label1_14 = New System.Windows.Forms.Label()
        Me.Label1_15 = New System.Windows.Forms.Label()
        Me.Label1_16 = New System.Windows.Forms.Label()
        Me.Label1_17 = New System.Windows.Forms.Label()
        Me.Label1_18 = New System.Windows.Forms.Label()
        Me.Label1_19 = New System.Windows.Forms.Label()
        Me.Label1_20 = New System.Windows.Forms.Label()
        Me.Text1_10 = New System.Windows.Forms.TextBox()
        Me.Text1_11 = New System.Windows.Forms.TextBox()
        Me.Text1_12 = New System.Windows.Forms.TextBox()
        Me.Text1_13 = New System.Windows.Forms.TextBox()
        Me.Text1_14 = New System.Windows.Forms.TextBox()
        Me.Text1_15 = New System.Windows.Forms.TextBox()
        Me.Text1_16 = New System.Windows.Forms.TextBox()
        Me.Text1_17 = New System.Windows.Forms.TextBox()
        Me.Text1_18 = New System.Windows.Forms.TextBox()
        Me.Text1_19 = New System.Windows.Forms.TextBox()
        Me.Text1_20 = New System.Windows.Forms.TextBox()
        CType(Me.PictureBox14,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PictureBox13,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PictureBox12,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PictureBox11,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PictureBox10,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PictureBox3,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PictureBox4,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PictureBox5,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PictureBox1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PictureBox2,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PictureBox18,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PictureBox20,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PictureBox6,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PictureBox7,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PictureBox8,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PictureBox9,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PictureBox15,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PictureBox16,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PictureBox17,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PictureBox19,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PictureBox21,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PictureBox22,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0,"")
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = true
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1})
        Me.ToolBar1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolBar1.DropDownArrows = true
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = true
        Me.ToolBar1.Size = New System.Drawing.Size(684, 29)
        Me.ToolBar1.TabIndex = 10
        Me.ToolBar1.TabStop = true
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.Name = "ToolBarButton1"
        '
        'PictureBox14
        '
        Me.PictureBox14.Image = CType(resources.GetObject("PictureBox14.Image"),System.Drawing.Image)
        Me.PictureBox14.Location = New System.Drawing.Point(8, 208)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox14.TabIndex = 26
        Me.PictureBox14.TabStop = false
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"),System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(8, 180)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox13.TabIndex = 25
        Me.PictureBox13.TabStop = false
        '
        'PictureBox12
        '
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"),System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(8, 152)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox12.TabIndex = 24
        Me.PictureBox12.TabStop = false
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"),System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(8, 124)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox11.TabIndex = 23
        Me.PictureBox11.TabStop = false
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"),System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(8, 96)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox10.TabIndex = 22
        Me.PictureBox10.TabStop = false
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"),System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(8, 68)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 21
        Me.PictureBox3.TabStop = false
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"),System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(8, 40)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 19
        Me.PictureBox4.TabStop = false
        '
        'Label1_1
        '
        Me.Label1_1.BackColor = System.Drawing.Color.Transparent
        Me.Label1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_1.Location = New System.Drawing.Point(48, 40)
        Me.Label1_1.Name = "Label1_1"
        Me.Label1_1.Size = New System.Drawing.Size(116, 20)
        Me.Label1_1.TabIndex = 27
        Me.Label1_1.Text = "~Deutsch"
        Me.Label1_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1_2
        '
        Me.Label1_2.BackColor = System.Drawing.Color.Transparent
        Me.Label1_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_2.Location = New System.Drawing.Point(84, 68)
        Me.Label1_2.Name = "Label1_2"
        Me.Label1_2.Size = New System.Drawing.Size(80, 20)
        Me.Label1_2.TabIndex = 28
        Me.Label1_2.Text = "~Englisch/USA"
        Me.Label1_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1_3
        '
        Me.Label1_3.BackColor = System.Drawing.Color.Transparent
        Me.Label1_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_3.Location = New System.Drawing.Point(48, 96)
        Me.Label1_3.Name = "Label1_3"
        Me.Label1_3.Size = New System.Drawing.Size(116, 20)
        Me.Label1_3.TabIndex = 29
        Me.Label1_3.Text = "~Russisch"
        Me.Label1_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1_4
        '
        Me.Label1_4.BackColor = System.Drawing.Color.Transparent
        Me.Label1_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_4.Location = New System.Drawing.Point(48, 124)
        Me.Label1_4.Name = "Label1_4"
        Me.Label1_4.Size = New System.Drawing.Size(116, 20)
        Me.Label1_4.TabIndex = 30
        Me.Label1_4.Text = "~Schwedisch"
        Me.Label1_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1_5
        '
        Me.Label1_5.BackColor = System.Drawing.Color.Transparent
        Me.Label1_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_5.Location = New System.Drawing.Point(48, 152)
        Me.Label1_5.Name = "Label1_5"
        Me.Label1_5.Size = New System.Drawing.Size(116, 20)
        Me.Label1_5.TabIndex = 31
        Me.Label1_5.Text = "~Bulgarisch"
        Me.Label1_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1_6
        '
        Me.Label1_6.BackColor = System.Drawing.Color.Transparent
        Me.Label1_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_6.Location = New System.Drawing.Point(48, 180)
        Me.Label1_6.Name = "Label1_6"
        Me.Label1_6.Size = New System.Drawing.Size(116, 20)
        Me.Label1_6.TabIndex = 32
        Me.Label1_6.Text = "~Französich"
        Me.Label1_6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1_7
        '
        Me.Label1_7.BackColor = System.Drawing.Color.Transparent
        Me.Label1_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_7.Location = New System.Drawing.Point(48, 208)
        Me.Label1_7.Name = "Label1_7"
        Me.Label1_7.Size = New System.Drawing.Size(116, 20)
        Me.Label1_7.TabIndex = 33
        Me.Label1_7.Text = "~Spanisch"
        Me.Label1_7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Text1_1
        '
        Me.Text1_1.Location = New System.Drawing.Point(164, 40)
        Me.Text1_1.MaxLength = 80
        Me.Text1_1.Name = "Text1_1"
        Me.Text1_1.Size = New System.Drawing.Size(524, 20)
        Me.Text1_1.TabIndex = 0
        '
        'Text1_2
        '
        Me.Text1_2.Location = New System.Drawing.Point(164, 68)
        Me.Text1_2.MaxLength = 80
        Me.Text1_2.Name = "Text1_2"
        Me.Text1_2.Size = New System.Drawing.Size(524, 20)
        Me.Text1_2.TabIndex = 1
        '
        'Text1_3
        '
        Me.Text1_3.Location = New System.Drawing.Point(164, 96)
        Me.Text1_3.MaxLength = 80
        Me.Text1_3.Name = "Text1_3"
        Me.Text1_3.Size = New System.Drawing.Size(524, 20)
        Me.Text1_3.TabIndex = 2
        '
        'Text1_4
        '
        Me.Text1_4.Location = New System.Drawing.Point(164, 124)
        Me.Text1_4.MaxLength = 80
        Me.Text1_4.Name = "Text1_4"
        Me.Text1_4.Size = New System.Drawing.Size(524, 20)
        Me.Text1_4.TabIndex = 3
        '
        'Text1_5
        '
        Me.Text1_5.Location = New System.Drawing.Point(164, 152)
        Me.Text1_5.MaxLength = 80
        Me.Text1_5.Name = "Text1_5"
        Me.Text1_5.Size = New System.Drawing.Size(524, 20)
        Me.Text1_5.TabIndex = 4
        '
        'Text1_6
        '
        Me.Text1_6.Location = New System.Drawing.Point(164, 180)
        Me.Text1_6.MaxLength = 80
        Me.Text1_6.Name = "Text1_6"
        Me.Text1_6.Size = New System.Drawing.Size(524, 20)
        Me.Text1_6.TabIndex = 5
        '
        'Text1_7
        '
        Me.Text1_7.Location = New System.Drawing.Point(164, 208)
        Me.Text1_7.MaxLength = 80
        Me.Text1_7.Name = "Text1_7"
        Me.Text1_7.Size = New System.Drawing.Size(524, 20)
        Me.Text1_7.TabIndex = 6
        '
        'RTB1
        '
        Me.RTB1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.RTB1.BackColor = System.Drawing.SystemColors.Info
        Me.RTB1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RTB1.Location = New System.Drawing.Point(48, 572)
        Me.RTB1.Name = "RTB1"
        Me.RTB1.Size = New System.Drawing.Size(640, 80)
        Me.RTB1.TabIndex = 44
        Me.RTB1.TabStop = false
        Me.RTB1.Text = ""
        Me.RTB1.WordWrap = false
        '
        'PictureBox5
        '
        Me.PictureBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"),System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(8, 572)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox5.TabIndex = 45
        Me.PictureBox5.TabStop = false
        '
        'Text1_8
        '
        Me.Text1_8.Location = New System.Drawing.Point(164, 234)
        Me.Text1_8.MaxLength = 80
        Me.Text1_8.Name = "Text1_8"
        Me.Text1_8.Size = New System.Drawing.Size(524, 20)
        Me.Text1_8.TabIndex = 7
        '
        'Label1_8
        '
        Me.Label1_8.BackColor = System.Drawing.Color.Transparent
        Me.Label1_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_8.Location = New System.Drawing.Point(48, 234)
        Me.Label1_8.Name = "Label1_8"
        Me.Label1_8.Size = New System.Drawing.Size(116, 20)
        Me.Label1_8.TabIndex = 48
        Me.Label1_8.Text = "~Tschechisch"
        Me.Label1_8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"),System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 234)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 47
        Me.PictureBox1.TabStop = false
        '
        'Text1_9
        '
        Me.Text1_9.Location = New System.Drawing.Point(164, 260)
        Me.Text1_9.MaxLength = 80
        Me.Text1_9.Name = "Text1_9"
        Me.Text1_9.Size = New System.Drawing.Size(524, 20)
        Me.Text1_9.TabIndex = 8
        '
        'Label1_9
        '
        Me.Label1_9.BackColor = System.Drawing.Color.Transparent
        Me.Label1_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_9.Location = New System.Drawing.Point(48, 260)
        Me.Label1_9.Name = "Label1_9"
        Me.Label1_9.Size = New System.Drawing.Size(116, 20)
        Me.Label1_9.TabIndex = 51
        Me.Label1_9.Text = "~Niederländisch"
        Me.Label1_9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"),System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(8, 260)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 50
        Me.PictureBox2.TabStop = false
        '
        'PictureBox18
        '
        Me.PictureBox18.Image = CType(resources.GetObject("PictureBox18.Image"),System.Drawing.Image)
        Me.PictureBox18.Location = New System.Drawing.Point(46, 68)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox18.TabIndex = 52
        Me.PictureBox18.TabStop = false
        '
        'PictureBox20
        '
        Me.PictureBox20.Image = CType(resources.GetObject("PictureBox20.Image"),System.Drawing.Image)
        Me.PictureBox20.Location = New System.Drawing.Point(8, 286)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox20.TabIndex = 53
        Me.PictureBox20.TabStop = false
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"),System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(8, 312)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 54
        Me.PictureBox6.TabStop = false
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"),System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(8, 338)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 55
        Me.PictureBox7.TabStop = false
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"),System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(8, 364)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox8.TabIndex = 56
        Me.PictureBox8.TabStop = false
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"),System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(8, 390)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox9.TabIndex = 57
        Me.PictureBox9.TabStop = false
        '
        'PictureBox15
        '
        Me.PictureBox15.Image = CType(resources.GetObject("PictureBox15.Image"),System.Drawing.Image)
        Me.PictureBox15.Location = New System.Drawing.Point(8, 416)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox15.TabIndex = 58
        Me.PictureBox15.TabStop = false
        '
        'PictureBox16
        '
        Me.PictureBox16.Image = CType(resources.GetObject("PictureBox16.Image"),System.Drawing.Image)
        Me.PictureBox16.Location = New System.Drawing.Point(8, 442)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox16.TabIndex = 59
        Me.PictureBox16.TabStop = false
        '
        'PictureBox17
        '
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"),System.Drawing.Image)
        Me.PictureBox17.Location = New System.Drawing.Point(8, 468)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox17.TabIndex = 60
        Me.PictureBox17.TabStop = false
        '
        'PictureBox19
        '
        Me.PictureBox19.Image = CType(resources.GetObject("PictureBox19.Image"),System.Drawing.Image)
        Me.PictureBox19.Location = New System.Drawing.Point(8, 494)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox19.TabIndex = 61
        Me.PictureBox19.TabStop = false
        '
        'PictureBox21
        '
        Me.PictureBox21.Image = CType(resources.GetObject("PictureBox21.Image"),System.Drawing.Image)
        Me.PictureBox21.Location = New System.Drawing.Point(8, 520)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox21.TabIndex = 62
        Me.PictureBox21.TabStop = false
        '
        'PictureBox22
        '
        Me.PictureBox22.Image = CType(resources.GetObject("PictureBox22.Image"),System.Drawing.Image)
        Me.PictureBox22.Location = New System.Drawing.Point(8, 546)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox22.TabIndex = 63
        Me.PictureBox22.TabStop = false
        '
        'Label1_10
        '
        Me.Label1_10.BackColor = System.Drawing.Color.Transparent
        Me.Label1_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_10.Location = New System.Drawing.Point(48, 286)
        Me.Label1_10.Name = "Label1_10"
        Me.Label1_10.Size = New System.Drawing.Size(116, 20)
        Me.Label1_10.TabIndex = 64
        Me.Label1_10.Text = "~Polnisch"
        Me.Label1_10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1_11
        '
        Me.Label1_11.BackColor = System.Drawing.Color.Transparent
        Me.Label1_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_11.Location = New System.Drawing.Point(48, 312)
        Me.Label1_11.Name = "Label1_11"
        Me.Label1_11.Size = New System.Drawing.Size(116, 20)
        Me.Label1_11.TabIndex = 65
        Me.Label1_11.Text = "-/-"
        Me.Label1_11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1_12
        '
        Me.Label1_12.BackColor = System.Drawing.Color.Transparent
        Me.Label1_12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_12.Location = New System.Drawing.Point(48, 338)
        Me.Label1_12.Name = "Label1_12"
        Me.Label1_12.Size = New System.Drawing.Size(116, 20)
        Me.Label1_12.TabIndex = 66
        Me.Label1_12.Text = "-/-"
        Me.Label1_12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1_13
        '
        Me.Label1_13.BackColor = System.Drawing.Color.Transparent
        Me.Label1_13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_13.Location = New System.Drawing.Point(48, 364)
        Me.Label1_13.Name = "Label1_13"
        Me.Label1_13.Size = New System.Drawing.Size(116, 20)
        Me.Label1_13.TabIndex = 67
        Me.Label1_13.Text = "-/-"
        Me.Label1_13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1_14
        '
        Me.Label1_14.BackColor = System.Drawing.Color.Transparent
        Me.Label1_14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_14.Location = New System.Drawing.Point(48, 390)
        Me.Label1_14.Name = "Label1_14"
        Me.Label1_14.Size = New System.Drawing.Size(116, 20)
        Me.Label1_14.TabIndex = 68
        Me.Label1_14.Text = "-/-"
        Me.Label1_14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1_15
        '
        Me.Label1_15.BackColor = System.Drawing.Color.Transparent
        Me.Label1_15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_15.Location = New System.Drawing.Point(48, 416)
        Me.Label1_15.Name = "Label1_15"
        Me.Label1_15.Size = New System.Drawing.Size(116, 20)
        Me.Label1_15.TabIndex = 69
        Me.Label1_15.Text = "-/-"
        Me.Label1_15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1_16
        '
        Me.Label1_16.BackColor = System.Drawing.Color.Transparent
        Me.Label1_16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_16.Location = New System.Drawing.Point(48, 442)
        Me.Label1_16.Name = "Label1_16"
        Me.Label1_16.Size = New System.Drawing.Size(116, 20)
        Me.Label1_16.TabIndex = 70
        Me.Label1_16.Text = "-/-"
        Me.Label1_16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1_17
        '
        Me.Label1_17.BackColor = System.Drawing.Color.Transparent
        Me.Label1_17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_17.Location = New System.Drawing.Point(48, 468)
        Me.Label1_17.Name = "Label1_17"
        Me.Label1_17.Size = New System.Drawing.Size(116, 20)
        Me.Label1_17.TabIndex = 71
        Me.Label1_17.Text = "-/-"
        Me.Label1_17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1_18
        '
        Me.Label1_18.BackColor = System.Drawing.Color.Transparent
        Me.Label1_18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_18.Location = New System.Drawing.Point(48, 494)
        Me.Label1_18.Name = "Label1_18"
        Me.Label1_18.Size = New System.Drawing.Size(116, 20)
        Me.Label1_18.TabIndex = 72
        Me.Label1_18.Text = "-/-"
        Me.Label1_18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1_19
        '
        Me.Label1_19.BackColor = System.Drawing.Color.Transparent
        Me.Label1_19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_19.Location = New System.Drawing.Point(48, 520)
        Me.Label1_19.Name = "Label1_19"
        Me.Label1_19.Size = New System.Drawing.Size(116, 20)
        Me.Label1_19.TabIndex = 73
        Me.Label1_19.Text = "-/-"
        Me.Label1_19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1_20
        '
        Me.Label1_20.BackColor = System.Drawing.Color.Transparent
        Me.Label1_20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_20.Location = New System.Drawing.Point(48, 546)
        Me.Label1_20.Name = "Label1_20"
        Me.Label1_20.Size = New System.Drawing.Size(116, 20)
        Me.Label1_20.TabIndex = 74
        Me.Label1_20.Text = "-/-"
        Me.Label1_20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Text1_10
        '
        Me.Text1_10.Location = New System.Drawing.Point(164, 286)
        Me.Text1_10.MaxLength = 80
        Me.Text1_10.Name = "Text1_10"
        Me.Text1_10.Size = New System.Drawing.Size(524, 20)
        Me.Text1_10.TabIndex = 9
        '
        'Text1_11
        '
        Me.Text1_11.Location = New System.Drawing.Point(164, 312)
        Me.Text1_11.MaxLength = 80
        Me.Text1_11.Name = "Text1_11"
        Me.Text1_11.Size = New System.Drawing.Size(524, 20)
        Me.Text1_11.TabIndex = 10
        '
        'Text1_12
        '
        Me.Text1_12.Location = New System.Drawing.Point(164, 338)
        Me.Text1_12.MaxLength = 80
        Me.Text1_12.Name = "Text1_12"
        Me.Text1_12.Size = New System.Drawing.Size(524, 20)
        Me.Text1_12.TabIndex = 11
        '
        'Text1_13
        '
        Me.Text1_13.Location = New System.Drawing.Point(164, 364)
        Me.Text1_13.MaxLength = 80
        Me.Text1_13.Name = "Text1_13"
        Me.Text1_13.Size = New System.Drawing.Size(524, 20)
        Me.Text1_13.TabIndex = 12
        '
        'Text1_14
        '
        Me.Text1_14.Location = New System.Drawing.Point(164, 390)
        Me.Text1_14.MaxLength = 80
        Me.Text1_14.Name = "Text1_14"
        Me.Text1_14.Size = New System.Drawing.Size(524, 20)
        Me.Text1_14.TabIndex = 13
        '
        'Text1_15
        '
        Me.Text1_15.Location = New System.Drawing.Point(164, 416)
        Me.Text1_15.MaxLength = 80
        Me.Text1_15.Name = "Text1_15"
        Me.Text1_15.Size = New System.Drawing.Size(524, 20)
        Me.Text1_15.TabIndex = 14
        '
        'Text1_16
        '
        Me.Text1_16.Location = New System.Drawing.Point(164, 442)
        Me.Text1_16.MaxLength = 80
        Me.Text1_16.Name = "Text1_16"
        Me.Text1_16.Size = New System.Drawing.Size(524, 20)
        Me.Text1_16.TabIndex = 15
        '
        'Text1_17
        '
        Me.Text1_17.Location = New System.Drawing.Point(164, 468)
        Me.Text1_17.MaxLength = 80
        Me.Text1_17.Name = "Text1_17"
        Me.Text1_17.Size = New System.Drawing.Size(524, 20)
        Me.Text1_17.TabIndex = 16
        '
        'Text1_18
        '
        Me.Text1_18.Location = New System.Drawing.Point(164, 494)
        Me.Text1_18.MaxLength = 80
        Me.Text1_18.Name = "Text1_18"
        Me.Text1_18.Size = New System.Drawing.Size(524, 20)
        Me.Text1_18.TabIndex = 17
        '
        'Text1_19
        '
        Me.Text1_19.Location = New System.Drawing.Point(164, 520)
        Me.Text1_19.MaxLength = 80
        Me.Text1_19.Name = "Text1_19"
        Me.Text1_19.Size = New System.Drawing.Size(524, 20)
        Me.Text1_19.TabIndex = 18
        '
        'Text1_20
        '
        Me.Text1_20.Location = New System.Drawing.Point(164, 546)
        Me.Text1_20.MaxLength = 80
        Me.Text1_20.Name = "Text1_20"
        Me.Text1_20.Size = New System.Drawing.Size(524, 20)
        Me.Text1_20.TabIndex = 19
        '
        'ModulBezAlle
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"),System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(684, 659)
        Me.ControlBox = false
        Me.Controls.Add(Me.Text1_20)
        Me.Controls.Add(Me.Text1_19)
        Me.Controls.Add(Me.Text1_18)
        Me.Controls.Add(Me.Text1_17)
        Me.Controls.Add(Me.Text1_16)
        Me.Controls.Add(Me.Text1_15)
        Me.Controls.Add(Me.Text1_14)
        Me.Controls.Add(Me.Text1_13)
        Me.Controls.Add(Me.Text1_12)
        Me.Controls.Add(Me.Text1_11)
        Me.Controls.Add(Me.Text1_10)
        Me.Controls.Add(Me.Label1_20)
        Me.Controls.Add(Me.Label1_19)
        Me.Controls.Add(Me.Label1_18)
        Me.Controls.Add(Me.Label1_17)
        Me.Controls.Add(Me.Label1_16)
        Me.Controls.Add(Me.Label1_15)
        Me.Controls.Add(Me.Label1_14)
        Me.Controls.Add(Me.Label1_13)
        Me.Controls.Add(Me.Label1_12)
        Me.Controls.Add(Me.Label1_11)
        Me.Controls.Add(Me.Label1_10)
        Me.Controls.Add(Me.PictureBox22)
        Me.Controls.Add(Me.PictureBox21)
        Me.Controls.Add(Me.PictureBox19)
        Me.Controls.Add(Me.PictureBox17)
        Me.Controls.Add(Me.PictureBox16)
        Me.Controls.Add(Me.PictureBox15)
        Me.Controls.Add(Me.PictureBox9)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.PictureBox20)
        Me.Controls.Add(Me.PictureBox18)
        Me.Controls.Add(Me.Text1_9)
        Me.Controls.Add(Me.Label1_9)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Text1_8)
        Me.Controls.Add(Me.Label1_8)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.RTB1)
        Me.Controls.Add(Me.Text1_7)
        Me.Controls.Add(Me.Text1_6)
        Me.Controls.Add(Me.Text1_5)
        Me.Controls.Add(Me.Text1_4)
        Me.Controls.Add(Me.Text1_3)
        Me.Controls.Add(Me.Text1_2)
        Me.Controls.Add(Me.Text1_1)
        Me.Controls.Add(Me.Label1_7)
        Me.Controls.Add(Me.Label1_6)
        Me.Controls.Add(Me.Label1_5)
        Me.Controls.Add(Me.Label1_4)
        Me.Controls.Add(Me.Label1_3)
        Me.Controls.Add(Me.Label1_2)
        Me.Controls.Add(Me.Label1_1)
        Me.Controls.Add(Me.PictureBox14)
        Me.Controls.Add(Me.PictureBox13)
        Me.Controls.Add(Me.PictureBox12)
        Me.Controls.Add(Me.PictureBox11)
        Me.Controls.Add(Me.PictureBox10)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.ToolBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(700, 700)
        Me.MinimizeBox = false
        Me.Name = "ModulBezAlle"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "~Modulbezeichnung alle Sprachen"
        Me.TopMost = true
        CType(Me.PictureBox14,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox13,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox12,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox11,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox10,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox3,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox4,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox5,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox2,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox18,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox20,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox6,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox7,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox8,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox9,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox15,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox16,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox17,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox19,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox21,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox22,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

    End Sub
End Class
