Partial Class sdaten1
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents PB_VStamp As System.Windows.Forms.PictureBox
    Friend WithEvents CB_VStamp As System.Windows.Forms.CheckBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents List3 As System.Windows.Forms.ListBox
    Friend WithEvents Text1_0 As System.Windows.Forms.TextBox
    Friend WithEvents PB_UVStamp As System.Windows.Forms.PictureBox
    Friend WithEvents CB_UVStamp As System.Windows.Forms.CheckBox
    Friend WithEvents List0 As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents LV1 As System.Windows.Forms.ListView
    Friend WithEvents CH1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents Text1_1 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonUnit1_1 As System.Windows.Forms.Button
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelInfo As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Text0_3 As System.Windows.Forms.TextBox
    Friend WithEvents Text0_4 As System.Windows.Forms.TextBox
    Friend WithEvents Text0_2 As System.Windows.Forms.TextBox
    Friend WithEvents Text0_1 As System.Windows.Forms.TextBox
    Friend WithEvents Text0_7 As System.Windows.Forms.TextBox
    Friend WithEvents Text0_8 As System.Windows.Forms.TextBox
    Friend WithEvents Text0_6 As System.Windows.Forms.TextBox
    Friend WithEvents Text0_5 As System.Windows.Forms.TextBox
    Friend WithEvents Text0_0 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_0 As System.Windows.Forms.Label
    Friend WithEvents Label1_1 As System.Windows.Forms.Label
    Friend WithEvents LabelUnit1_0 As System.Windows.Forms.Label
    Friend WithEvents LabelUnit1_1 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(sdaten1))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Text0_7 = New System.Windows.Forms.TextBox
        Me.Text0_8 = New System.Windows.Forms.TextBox
        Me.Text0_6 = New System.Windows.Forms.TextBox
        Me.Text0_5 = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Text0_0 = New System.Windows.Forms.TextBox
        Me.LabelInfo = New System.Windows.Forms.Label
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.Text0_3 = New System.Windows.Forms.TextBox
        Me.Text0_4 = New System.Windows.Forms.TextBox
        Me.Text0_2 = New System.Windows.Forms.TextBox
        Me.Text0_1 = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.LabelUnit1_1 = New System.Windows.Forms.Label
        Me.LabelUnit1_0 = New System.Windows.Forms.Label
        Me.Label1_1 = New System.Windows.Forms.Label
        Me.Label1_0 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CB_VStamp = New System.Windows.Forms.CheckBox
        Me.PB_VStamp = New System.Windows.Forms.PictureBox
        Me.CB_UVStamp = New System.Windows.Forms.CheckBox
        Me.PB_UVStamp = New System.Windows.Forms.PictureBox
        Me.List1 = New System.Windows.Forms.ListBox
        Me.Text1_0 = New System.Windows.Forms.TextBox
        Me.ButtonUnit1_1 = New System.Windows.Forms.Button
        Me.Text1_1 = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.LV1 = New System.Windows.Forms.ListView
        Me.CH1 = New System.Windows.Forms.ColumnHeader
        Me.CH2 = New System.Windows.Forms.ColumnHeader
        Me.CH3 = New System.Windows.Forms.ColumnHeader
        Me.CH4 = New System.Windows.Forms.ColumnHeader
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.List3 = New System.Windows.Forms.ListBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Check1 = New System.Windows.Forms.CheckBox
        Me.List0 = New System.Windows.Forms.ListBox
        Me.Panel1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PB_VStamp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_UVStamp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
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
        Me.ToolBar1.Size = New System.Drawing.Size(970, 46)
        Me.ToolBar1.TabIndex = 3
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.Name = "ToolBarButton1"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 2
        Me.ToolBarButton2.Name = "ToolBarButton2"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 3
        Me.ToolBarButton3.Name = "ToolBarButton3"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "zurueck.ico")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "PfeilHoch.ico")
        Me.ImageList1.Images.SetKeyName(3, "PfeilTief.ico")
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.GroupBox6)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox5)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox8)
        Me.Panel1.Location = New System.Drawing.Point(0, 50)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(970, 596)
        Me.Panel1.TabIndex = 126
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Text0_7)
        Me.GroupBox6.Controls.Add(Me.Text0_8)
        Me.GroupBox6.Controls.Add(Me.Text0_6)
        Me.GroupBox6.Controls.Add(Me.Text0_5)
        Me.GroupBox6.Location = New System.Drawing.Point(4, 286)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(960, 116)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "~Bemerkungen"
        '
        'Text0_7
        '
        Me.Text0_7.Location = New System.Drawing.Point(8, 64)
        Me.Text0_7.MaxLength = 160
        Me.Text0_7.Name = "Text0_7"
        Me.Text0_7.Size = New System.Drawing.Size(944, 20)
        Me.Text0_7.TabIndex = 2
        '
        'Text0_8
        '
        Me.Text0_8.Location = New System.Drawing.Point(8, 88)
        Me.Text0_8.MaxLength = 160
        Me.Text0_8.Name = "Text0_8"
        Me.Text0_8.Size = New System.Drawing.Size(944, 20)
        Me.Text0_8.TabIndex = 3
        '
        'Text0_6
        '
        Me.Text0_6.Location = New System.Drawing.Point(8, 40)
        Me.Text0_6.MaxLength = 160
        Me.Text0_6.Name = "Text0_6"
        Me.Text0_6.Size = New System.Drawing.Size(944, 20)
        Me.Text0_6.TabIndex = 1
        '
        'Text0_5
        '
        Me.Text0_5.Location = New System.Drawing.Point(8, 16)
        Me.Text0_5.MaxLength = 160
        Me.Text0_5.Name = "Text0_5"
        Me.Text0_5.Size = New System.Drawing.Size(944, 20)
        Me.Text0_5.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Text0_0)
        Me.GroupBox4.Controls.Add(Me.LabelInfo)
        Me.GroupBox4.Controls.Add(Me.PictureBox6)
        Me.GroupBox4.Controls.Add(Me.Text0_3)
        Me.GroupBox4.Controls.Add(Me.Text0_4)
        Me.GroupBox4.Controls.Add(Me.Text0_2)
        Me.GroupBox4.Controls.Add(Me.Text0_1)
        Me.GroupBox4.Location = New System.Drawing.Point(4, 415)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(960, 176)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "~Zusätzliche Angaben"
        '
        'Text0_0
        '
        Me.Text0_0.BackColor = System.Drawing.Color.Yellow
        Me.Text0_0.Location = New System.Drawing.Point(672, 132)
        Me.Text0_0.MaxLength = 160
        Me.Text0_0.Name = "Text0_0"
        Me.Text0_0.Size = New System.Drawing.Size(188, 20)
        Me.Text0_0.TabIndex = 207
        Me.Text0_0.Visible = False
        '
        'LabelInfo
        '
        Me.LabelInfo.BackColor = System.Drawing.Color.Transparent
        Me.LabelInfo.Location = New System.Drawing.Point(44, 124)
        Me.LabelInfo.Name = "LabelInfo"
        Me.LabelInfo.Size = New System.Drawing.Size(592, 44)
        Me.LabelInfo.TabIndex = 206
        Me.LabelInfo.Text = "~Diese Eingaben dienen zur Eindeutigen Identifizierung des Ventils..."
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(8, 124)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 205
        Me.PictureBox6.TabStop = False
        '
        'Text0_3
        '
        Me.Text0_3.Location = New System.Drawing.Point(8, 64)
        Me.Text0_3.MaxLength = 160
        Me.Text0_3.Name = "Text0_3"
        Me.Text0_3.Size = New System.Drawing.Size(944, 20)
        Me.Text0_3.TabIndex = 2
        '
        'Text0_4
        '
        Me.Text0_4.Location = New System.Drawing.Point(8, 88)
        Me.Text0_4.MaxLength = 160
        Me.Text0_4.Name = "Text0_4"
        Me.Text0_4.Size = New System.Drawing.Size(944, 20)
        Me.Text0_4.TabIndex = 3
        '
        'Text0_2
        '
        Me.Text0_2.Location = New System.Drawing.Point(8, 40)
        Me.Text0_2.MaxLength = 160
        Me.Text0_2.Name = "Text0_2"
        Me.Text0_2.Size = New System.Drawing.Size(944, 20)
        Me.Text0_2.TabIndex = 1
        '
        'Text0_1
        '
        Me.Text0_1.Location = New System.Drawing.Point(8, 16)
        Me.Text0_1.MaxLength = 160
        Me.Text0_1.Name = "Text0_1"
        Me.Text0_1.Size = New System.Drawing.Size(944, 20)
        Me.Text0_1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LabelUnit1_1)
        Me.GroupBox2.Controls.Add(Me.LabelUnit1_0)
        Me.GroupBox2.Controls.Add(Me.Label1_1)
        Me.GroupBox2.Controls.Add(Me.Label1_0)
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Controls.Add(Me.List1)
        Me.GroupBox2.Controls.Add(Me.Text1_0)
        Me.GroupBox2.Controls.Add(Me.ButtonUnit1_1)
        Me.GroupBox2.Controls.Add(Me.Text1_1)
        Me.GroupBox2.Location = New System.Drawing.Point(456, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(508, 140)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "~Regelwerk"
        '
        'LabelUnit1_1
        '
        Me.LabelUnit1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_1.Location = New System.Drawing.Point(420, 112)
        Me.LabelUnit1_1.Name = "LabelUnit1_1"
        Me.LabelUnit1_1.Size = New System.Drawing.Size(60, 20)
        Me.LabelUnit1_1.TabIndex = 126
        Me.LabelUnit1_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelUnit1_1.Visible = False
        '
        'LabelUnit1_0
        '
        Me.LabelUnit1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_0.Location = New System.Drawing.Point(184, 112)
        Me.LabelUnit1_0.Name = "LabelUnit1_0"
        Me.LabelUnit1_0.Size = New System.Drawing.Size(54, 20)
        Me.LabelUnit1_0.TabIndex = 125
        Me.LabelUnit1_0.Text = "%"
        Me.LabelUnit1_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1_1
        '
        Me.Label1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_1.Location = New System.Drawing.Point(244, 112)
        Me.Label1_1.Name = "Label1_1"
        Me.Label1_1.Size = New System.Drawing.Size(104, 20)
        Me.Label1_1.TabIndex = 124
        Me.Label1_1.Text = "~oder mindestens"
        Me.Label1_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1_1.Visible = False
        '
        'Label1_0
        '
        Me.Label1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_0.Location = New System.Drawing.Point(8, 112)
        Me.Label1_0.Name = "Label1_0"
        Me.Label1_0.Size = New System.Drawing.Size(104, 20)
        Me.Label1_0.TabIndex = 123
        Me.Label1_0.Text = "~Überdruck"
        Me.Label1_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CB_VStamp)
        Me.GroupBox1.Controls.Add(Me.PB_VStamp)
        Me.GroupBox1.Controls.Add(Me.CB_UVStamp)
        Me.GroupBox1.Controls.Add(Me.PB_UVStamp)
        Me.GroupBox1.Location = New System.Drawing.Point(372, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(128, 94)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'CB_VStamp
        '
        Me.CB_VStamp.Location = New System.Drawing.Point(40, 62)
        Me.CB_VStamp.Name = "CB_VStamp"
        Me.CB_VStamp.Size = New System.Drawing.Size(84, 20)
        Me.CB_VStamp.TabIndex = 1
        Me.CB_VStamp.Text = "~V-Stamp"
        '
        'PB_VStamp
        '
        Me.PB_VStamp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PB_VStamp.Image = CType(resources.GetObject("PB_VStamp.Image"), System.Drawing.Image)
        Me.PB_VStamp.Location = New System.Drawing.Point(4, 50)
        Me.PB_VStamp.Name = "PB_VStamp"
        Me.PB_VStamp.Size = New System.Drawing.Size(32, 32)
        Me.PB_VStamp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_VStamp.TabIndex = 3
        Me.PB_VStamp.TabStop = False
        '
        'CB_UVStamp
        '
        Me.CB_UVStamp.Location = New System.Drawing.Point(40, 28)
        Me.CB_UVStamp.Name = "CB_UVStamp"
        Me.CB_UVStamp.Size = New System.Drawing.Size(84, 20)
        Me.CB_UVStamp.TabIndex = 0
        Me.CB_UVStamp.Text = "~UV-Stamp"
        '
        'PB_UVStamp
        '
        Me.PB_UVStamp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PB_UVStamp.Image = CType(resources.GetObject("PB_UVStamp.Image"), System.Drawing.Image)
        Me.PB_UVStamp.Location = New System.Drawing.Point(4, 12)
        Me.PB_UVStamp.Name = "PB_UVStamp"
        Me.PB_UVStamp.Size = New System.Drawing.Size(32, 32)
        Me.PB_UVStamp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_UVStamp.TabIndex = 2
        Me.PB_UVStamp.TabStop = False
        '
        'List1
        '
        Me.List1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.ItemHeight = 14
        Me.List1.Location = New System.Drawing.Point(8, 16)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(356, 88)
        Me.List1.TabIndex = 0
        '
        'Text1_0
        '
        Me.Text1_0.Location = New System.Drawing.Point(112, 112)
        Me.Text1_0.MaxLength = 10
        Me.Text1_0.Name = "Text1_0"
        Me.Text1_0.Size = New System.Drawing.Size(72, 20)
        Me.Text1_0.TabIndex = 2
        '
        'ButtonUnit1_1
        '
        Me.ButtonUnit1_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUnit1_1.Location = New System.Drawing.Point(480, 112)
        Me.ButtonUnit1_1.Name = "ButtonUnit1_1"
        Me.ButtonUnit1_1.Size = New System.Drawing.Size(20, 20)
        Me.ButtonUnit1_1.TabIndex = 2
        Me.ButtonUnit1_1.TabStop = False
        Me.ButtonUnit1_1.Text = "..."
        Me.ButtonUnit1_1.UseVisualStyleBackColor = False
        Me.ButtonUnit1_1.Visible = False
        '
        'Text1_1
        '
        Me.Text1_1.Location = New System.Drawing.Point(348, 112)
        Me.Text1_1.MaxLength = 10
        Me.Text1_1.Name = "Text1_1"
        Me.Text1_1.Size = New System.Drawing.Size(72, 20)
        Me.Text1_1.TabIndex = 3
        Me.Text1_1.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.LV1)
        Me.GroupBox5.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(444, 276)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "~Sortiment"
        '
        'LV1
        '
        Me.LV1.BackColor = System.Drawing.SystemColors.Window
        Me.LV1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CH1, Me.CH2, Me.CH3, Me.CH4})
        Me.LV1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV1.FullRowSelect = True
        Me.LV1.GridLines = True
        Me.LV1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.LV1.HideSelection = False
        Me.LV1.Location = New System.Drawing.Point(8, 16)
        Me.LV1.MultiSelect = False
        Me.LV1.Name = "LV1"
        Me.LV1.Scrollable = False
        Me.LV1.Size = New System.Drawing.Size(428, 252)
        Me.LV1.SmallImageList = Me.ImageList2
        Me.LV1.TabIndex = 0
        Me.LV1.UseCompatibleStateImageBehavior = False
        Me.LV1.View = System.Windows.Forms.View.Details
        '
        'CH1
        '
        Me.CH1.Text = "~1"
        Me.CH1.Width = 175
        '
        'CH2
        '
        Me.CH2.Text = "~2"
        Me.CH2.Width = 100
        '
        'CH3
        '
        Me.CH3.Text = "~3"
        Me.CH3.Width = 125
        '
        'CH4
        '
        Me.CH4.Text = "~Sortiment-Nr."
        Me.CH4.Width = 30
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "Units.bmp")
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.List3)
        Me.GroupBox3.Location = New System.Drawing.Point(456, 152)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(340, 128)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "~Medium"
        '
        'List3
        '
        Me.List3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List3.ItemHeight = 14
        Me.List3.Location = New System.Drawing.Point(8, 18)
        Me.List3.Name = "List3"
        Me.List3.Size = New System.Drawing.Size(324, 88)
        Me.List3.TabIndex = 0
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Check1)
        Me.GroupBox8.Controls.Add(Me.List0)
        Me.GroupBox8.Location = New System.Drawing.Point(804, 152)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(160, 128)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        '
        'Check1
        '
        Me.Check1.Location = New System.Drawing.Point(8, 12)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(128, 20)
        Me.Check1.TabIndex = 0
        Me.Check1.Text = "~Schallpegel"
        '
        'List0
        '
        Me.List0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List0.ItemHeight = 14
        Me.List0.Location = New System.Drawing.Point(8, 32)
        Me.List0.Name = "List0"
        Me.List0.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.List0.Size = New System.Drawing.Size(144, 60)
        Me.List0.TabIndex = 1
        '
        'sdaten1
        '
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(970, 646)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "sdaten1"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "~sdaten1 , Sortimente und Regelwerke"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PB_VStamp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_UVStamp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
