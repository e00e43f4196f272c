Partial Class smhubblock
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1_4 As ActiveDev.ADLabelEx

    Friend WithEvents Label1_7 As System.Windows.Forms.Label
    Friend WithEvents Label1_6 As System.Windows.Forms.Label
    Friend WithEvents Label1_8 As System.Windows.Forms.Label
    Friend WithEvents Label1_9 As System.Windows.Forms.Label
    Friend WithEvents Label1_5 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_13 As System.Windows.Forms.Label
    Friend WithEvents Label1_15 As System.Windows.Forms.Label
    Friend WithEvents Label1_11 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_12 As System.Windows.Forms.Label
    Friend WithEvents Label1_14 As System.Windows.Forms.Label
    Friend WithEvents Label1_10 As ActiveDev.ADLabelEx
    Friend WithEvents RTB1 As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelUnit1_0 As System.Windows.Forms.Label
    Friend WithEvents Label1_0 As ActiveDev.ADLabelEx
    Friend WithEvents Text1_0 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelUnit1_1 As System.Windows.Forms.Label
    Friend WithEvents Text1_1 As System.Windows.Forms.TextBox

    Friend WithEvents Label1_1 As ActiveDev.ADLabelEx
    Friend WithEvents LabelUnit1_2 As System.Windows.Forms.Label
    Friend WithEvents Label1_2 As ActiveDev.ADLabelEx
    Friend WithEvents Text1_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_3 As ActiveDev.ADLabelEx
    Friend WithEvents Text1_3 As System.Windows.Forms.TextBox
    Friend WithEvents LabelUnit1_3 As System.Windows.Forms.Label
    Friend WithEvents LabelQM As System.Windows.Forms.Label
    Friend WithEvents LabelQV As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(smhubblock))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabelQV = New System.Windows.Forms.Label()
        Me.LabelQM = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label1_3 = New ActiveDev.ADLabelEx()
        Me.Text1_3 = New System.Windows.Forms.TextBox()
        Me.LabelUnit1_3 = New System.Windows.Forms.Label()
        Me.Label1_1 = New ActiveDev.ADLabelEx()
        Me.Text1_1 = New System.Windows.Forms.TextBox()
        Me.LabelUnit1_1 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label1_13 = New System.Windows.Forms.Label()
        Me.Label1_15 = New System.Windows.Forms.Label()
        Me.Label1_11 = New ActiveDev.ADLabelEx()
        Me.Label1_12 = New System.Windows.Forms.Label()
        Me.Label1_14 = New System.Windows.Forms.Label()
        Me.Label1_10 = New ActiveDev.ADLabelEx()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LabelUnit1_2 = New System.Windows.Forms.Label()
        Me.Label1_2 = New ActiveDev.ADLabelEx()
        Me.Text1_2 = New System.Windows.Forms.TextBox()
        Me.LabelUnit1_0 = New System.Windows.Forms.Label()
        Me.Label1_0 = New ActiveDev.ADLabelEx()
        Me.Text1_0 = New System.Windows.Forms.TextBox()
        Me.RTB1 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1_8 = New System.Windows.Forms.Label()
        Me.Label1_9 = New System.Windows.Forms.Label()
        Me.Label1_5 = New ActiveDev.ADLabelEx()
        Me.Label1_6 = New System.Windows.Forms.Label()
        Me.Label1_7 = New System.Windows.Forms.Label()
        Me.Label1_4 = New ActiveDev.ADLabelEx()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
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
        Me.ToolBar1.Size = New System.Drawing.Size(978, 46)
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
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Check1)
        Me.Panel1.Location = New System.Drawing.Point(0, 46)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(978, 432)
        Me.Panel1.TabIndex = 126
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelQV)
        Me.GroupBox1.Controls.Add(Me.LabelQM)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.RTB1)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 28)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(956, 396)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'LabelQV
        '
        Me.LabelQV.BackColor = System.Drawing.Color.Yellow
        Me.LabelQV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelQV.Location = New System.Drawing.Point(320, 184)
        Me.LabelQV.Name = "LabelQV"
        Me.LabelQV.Size = New System.Drawing.Size(108, 20)
        Me.LabelQV.TabIndex = 9
        Me.LabelQV.Visible = False
        '
        'LabelQM
        '
        Me.LabelQM.BackColor = System.Drawing.Color.Yellow
        Me.LabelQM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelQM.Location = New System.Drawing.Point(204, 184)
        Me.LabelQM.Name = "LabelQM"
        Me.LabelQM.Size = New System.Drawing.Size(108, 20)
        Me.LabelQM.TabIndex = 8
        Me.LabelQM.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label1_3)
        Me.GroupBox5.Controls.Add(Me.Text1_3)
        Me.GroupBox5.Controls.Add(Me.LabelUnit1_3)
        Me.GroupBox5.Controls.Add(Me.Label1_1)
        Me.GroupBox5.Controls.Add(Me.Text1_1)
        Me.GroupBox5.Controls.Add(Me.LabelUnit1_1)
        Me.GroupBox5.Location = New System.Drawing.Point(476, 92)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(460, 72)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "~Eingaben zur Berechnung der Hubblockierung"
        '
        'Label1_3
        '
        Me.Label1_3.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_3.Location = New System.Drawing.Point(8, 44)
        Me.Label1_3.Name = "Label1_3"
        Me.Label1_3.Size = New System.Drawing.Size(276, 20)
        Me.Label1_3.TabIndex = 159
        Me.Label1_3.TabStop = False
        Me.Label1_3.Text = "~Vorgegebener Hub"
        Me.Label1_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_3.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Text1_3
        '
        Me.Text1_3.Location = New System.Drawing.Point(284, 44)
        Me.Text1_3.MaxLength = 10
        Me.Text1_3.Name = "Text1_3"
        Me.Text1_3.Size = New System.Drawing.Size(84, 20)
        Me.Text1_3.TabIndex = 1
        '
        'LabelUnit1_3
        '
        Me.LabelUnit1_3.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_3.Location = New System.Drawing.Point(368, 44)
        Me.LabelUnit1_3.Name = "LabelUnit1_3"
        Me.LabelUnit1_3.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit1_3.TabIndex = 160
        Me.LabelUnit1_3.Text = "mm"
        Me.LabelUnit1_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1_1
        '
        Me.Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_1.Location = New System.Drawing.Point(8, 16)
        Me.Label1_1.Name = "Label1_1"
        Me.Label1_1.Size = New System.Drawing.Size(276, 20)
        Me.Label1_1.TabIndex = 155
        Me.Label1_1.TabStop = False
        Me.Label1_1.Text = "~Volumenstrom"
        Me.Label1_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_1.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Text1_1
        '
        Me.Text1_1.Location = New System.Drawing.Point(284, 16)
        Me.Text1_1.MaxLength = 10
        Me.Text1_1.Name = "Text1_1"
        Me.Text1_1.Size = New System.Drawing.Size(84, 20)
        Me.Text1_1.TabIndex = 0
        '
        'LabelUnit1_1
        '
        Me.LabelUnit1_1.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_1.Location = New System.Drawing.Point(368, 16)
        Me.LabelUnit1_1.Name = "LabelUnit1_1"
        Me.LabelUnit1_1.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit1_1.TabIndex = 157
        Me.LabelUnit1_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label1_13)
        Me.GroupBox4.Controls.Add(Me.Label1_15)
        Me.GroupBox4.Controls.Add(Me.Label1_11)
        Me.GroupBox4.Controls.Add(Me.Label1_12)
        Me.GroupBox4.Controls.Add(Me.Label1_14)
        Me.GroupBox4.Controls.Add(Me.Label1_10)
        Me.GroupBox4.Location = New System.Drawing.Point(476, 16)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(460, 64)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "~Berechnungsinformationen"
        '
        'Label1_13
        '
        Me.Label1_13.BackColor = System.Drawing.SystemColors.Info
        Me.Label1_13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_13.Location = New System.Drawing.Point(284, 36)
        Me.Label1_13.Name = "Label1_13"
        Me.Label1_13.Size = New System.Drawing.Size(84, 20)
        Me.Label1_13.TabIndex = 163
        Me.Label1_13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1_15
        '
        Me.Label1_15.BackColor = System.Drawing.Color.Transparent
        Me.Label1_15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_15.Location = New System.Drawing.Point(368, 36)
        Me.Label1_15.Name = "Label1_15"
        Me.Label1_15.Size = New System.Drawing.Size(84, 20)
        Me.Label1_15.TabIndex = 162
        Me.Label1_15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1_11
        '
        Me.Label1_11.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_11.Location = New System.Drawing.Point(8, 36)
        Me.Label1_11.Name = "Label1_11"
        Me.Label1_11.Size = New System.Drawing.Size(276, 20)
        Me.Label1_11.TabIndex = 161
        Me.Label1_11.TabStop = False
        Me.Label1_11.Text = "~Rechnerischer Gesamt-Volumenstrom (unblockiert)"
        Me.Label1_11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_11.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Label1_12
        '
        Me.Label1_12.BackColor = System.Drawing.SystemColors.Info
        Me.Label1_12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_12.Location = New System.Drawing.Point(284, 16)
        Me.Label1_12.Name = "Label1_12"
        Me.Label1_12.Size = New System.Drawing.Size(84, 20)
        Me.Label1_12.TabIndex = 160
        Me.Label1_12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1_14
        '
        Me.Label1_14.BackColor = System.Drawing.Color.Transparent
        Me.Label1_14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_14.Location = New System.Drawing.Point(368, 16)
        Me.Label1_14.Name = "Label1_14"
        Me.Label1_14.Size = New System.Drawing.Size(84, 20)
        Me.Label1_14.TabIndex = 159
        Me.Label1_14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1_10
        '
        Me.Label1_10.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_10.Location = New System.Drawing.Point(8, 16)
        Me.Label1_10.Name = "Label1_10"
        Me.Label1_10.Size = New System.Drawing.Size(276, 20)
        Me.Label1_10.TabIndex = 158
        Me.Label1_10.TabStop = False
        Me.Label1_10.Text = "~Erforderlicher Volumenstrom"
        Me.Label1_10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_10.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(8, 166)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(136, 32)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "~Berechnen"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LabelUnit1_2)
        Me.GroupBox3.Controls.Add(Me.Label1_2)
        Me.GroupBox3.Controls.Add(Me.Text1_2)
        Me.GroupBox3.Controls.Add(Me.LabelUnit1_0)
        Me.GroupBox3.Controls.Add(Me.Label1_0)
        Me.GroupBox3.Controls.Add(Me.Text1_0)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 92)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(460, 72)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "~Eingaben zur Berechnung der Hubblockierung"
        '
        'LabelUnit1_2
        '
        Me.LabelUnit1_2.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_2.Location = New System.Drawing.Point(368, 44)
        Me.LabelUnit1_2.Name = "LabelUnit1_2"
        Me.LabelUnit1_2.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit1_2.TabIndex = 159
        Me.LabelUnit1_2.Text = "mm"
        Me.LabelUnit1_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1_2
        '
        Me.Label1_2.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_2.Location = New System.Drawing.Point(8, 44)
        Me.Label1_2.Name = "Label1_2"
        Me.Label1_2.Size = New System.Drawing.Size(276, 20)
        Me.Label1_2.TabIndex = 158
        Me.Label1_2.TabStop = False
        Me.Label1_2.Text = "~Vorgegebener Hub"
        Me.Label1_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_2.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Text1_2
        '
        Me.Text1_2.Location = New System.Drawing.Point(284, 44)
        Me.Text1_2.MaxLength = 10
        Me.Text1_2.Name = "Text1_2"
        Me.Text1_2.Size = New System.Drawing.Size(84, 20)
        Me.Text1_2.TabIndex = 1
        '
        'LabelUnit1_0
        '
        Me.LabelUnit1_0.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit1_0.Location = New System.Drawing.Point(368, 16)
        Me.LabelUnit1_0.Name = "LabelUnit1_0"
        Me.LabelUnit1_0.Size = New System.Drawing.Size(84, 20)
        Me.LabelUnit1_0.TabIndex = 156
        Me.LabelUnit1_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1_0
        '
        Me.Label1_0.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_0.Location = New System.Drawing.Point(8, 16)
        Me.Label1_0.Name = "Label1_0"
        Me.Label1_0.Size = New System.Drawing.Size(276, 20)
        Me.Label1_0.TabIndex = 154
        Me.Label1_0.TabStop = False
        Me.Label1_0.Text = "~Massenstrom"
        Me.Label1_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_0.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Text1_0
        '
        Me.Text1_0.Location = New System.Drawing.Point(284, 16)
        Me.Text1_0.MaxLength = 10
        Me.Text1_0.Name = "Text1_0"
        Me.Text1_0.Size = New System.Drawing.Size(84, 20)
        Me.Text1_0.TabIndex = 0
        '
        'RTB1
        '
        Me.RTB1.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RTB1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RTB1.Location = New System.Drawing.Point(8, 198)
        Me.RTB1.Name = "RTB1"
        Me.RTB1.ReadOnly = True
        Me.RTB1.Size = New System.Drawing.Size(460, 192)
        Me.RTB1.TabIndex = 7
        Me.RTB1.TabStop = False
        Me.RTB1.Text = ""
        Me.RTB1.WordWrap = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1_8)
        Me.GroupBox2.Controls.Add(Me.Label1_9)
        Me.GroupBox2.Controls.Add(Me.Label1_5)
        Me.GroupBox2.Controls.Add(Me.Label1_6)
        Me.GroupBox2.Controls.Add(Me.Label1_7)
        Me.GroupBox2.Controls.Add(Me.Label1_4)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(460, 64)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "~Berechnungsinformationen"
        '
        'Label1_8
        '
        Me.Label1_8.BackColor = System.Drawing.SystemColors.Info
        Me.Label1_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_8.Location = New System.Drawing.Point(284, 36)
        Me.Label1_8.Name = "Label1_8"
        Me.Label1_8.Size = New System.Drawing.Size(84, 20)
        Me.Label1_8.TabIndex = 157
        Me.Label1_8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1_9
        '
        Me.Label1_9.BackColor = System.Drawing.Color.Transparent
        Me.Label1_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_9.Location = New System.Drawing.Point(368, 36)
        Me.Label1_9.Name = "Label1_9"
        Me.Label1_9.Size = New System.Drawing.Size(84, 20)
        Me.Label1_9.TabIndex = 156
        Me.Label1_9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1_5
        '
        Me.Label1_5.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_5.Location = New System.Drawing.Point(8, 36)
        Me.Label1_5.Name = "Label1_5"
        Me.Label1_5.Size = New System.Drawing.Size(276, 20)
        Me.Label1_5.TabIndex = 155
        Me.Label1_5.TabStop = False
        Me.Label1_5.Text = "~Rechnerischer Gesamt-Massenstrom (unblockiert)"
        Me.Label1_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_5.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Label1_6
        '
        Me.Label1_6.BackColor = System.Drawing.SystemColors.Info
        Me.Label1_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_6.Location = New System.Drawing.Point(284, 16)
        Me.Label1_6.Name = "Label1_6"
        Me.Label1_6.Size = New System.Drawing.Size(84, 20)
        Me.Label1_6.TabIndex = 154
        Me.Label1_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1_7
        '
        Me.Label1_7.BackColor = System.Drawing.Color.Transparent
        Me.Label1_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_7.Location = New System.Drawing.Point(368, 16)
        Me.Label1_7.Name = "Label1_7"
        Me.Label1_7.Size = New System.Drawing.Size(84, 20)
        Me.Label1_7.TabIndex = 153
        Me.Label1_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1_4
        '
        Me.Label1_4.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_4.Location = New System.Drawing.Point(8, 16)
        Me.Label1_4.Name = "Label1_4"
        Me.Label1_4.Size = New System.Drawing.Size(276, 20)
        Me.Label1_4.TabIndex = 152
        Me.Label1_4.TabStop = False
        Me.Label1_4.Text = "~Erforderlicher Massenstrom"
        Me.Label1_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1_4.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Check1
        '
        Me.Check1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check1.ForeColor = System.Drawing.Color.Blue
        Me.Check1.Location = New System.Drawing.Point(8, 4)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(272, 20)
        Me.Check1.TabIndex = 0
        Me.Check1.Text = "~Hubblockierung"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(428, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.TabIndex = 127
        Me.Label1.Text = "GruopBox1 = 476;396"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(568, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 20)
        Me.Label2.TabIndex = 128
        Me.Label2.Text = "Form = 500;500"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Visible = False
        '
        'smhubblock
        '
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(978, 478)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "smhubblock"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "~SMhubblock , Hubblockierung SM"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
