Partial Class START
    Inherits System.Windows.Forms.Form

    '    Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    '    Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    '    Das Bearbeiten mit dem Code-Editor ist nicht möglich.

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(START))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.Platzhalter1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton()
        Me.Platzhalter2 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.Platzhalter3 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton()
        Me.Platzhalter4 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton10 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton()
        Me.Platzhalter5 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RTB1 = New System.Windows.Forms.RichTextBox()
        Me.ButtonModulBezAlle = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Text1_1 = New System.Windows.Forms.TextBox()
        Me.Text1_0 = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Text1_10 = New System.Windows.Forms.TextBox()
        Me.Text1_20 = New System.Windows.Forms.TextBox()
        Me.Label1_20 = New System.Windows.Forms.Label()
        Me.Text1_19 = New System.Windows.Forms.TextBox()
        Me.Label1_19 = New System.Windows.Forms.Label()
        Me.Text1_18 = New System.Windows.Forms.TextBox()
        Me.Label1_18 = New System.Windows.Forms.Label()
        Me.Text1_17 = New System.Windows.Forms.TextBox()
        Me.Label1_17 = New System.Windows.Forms.Label()
        Me.Text1_16 = New System.Windows.Forms.TextBox()
        Me.Label1_16 = New System.Windows.Forms.Label()
        Me.Text1_15 = New System.Windows.Forms.TextBox()
        Me.Label1_15 = New System.Windows.Forms.Label()
        Me.Text1_14 = New System.Windows.Forms.TextBox()
        Me.Label1_14 = New System.Windows.Forms.Label()
        Me.Text1_13 = New System.Windows.Forms.TextBox()
        Me.Label1_13 = New System.Windows.Forms.Label()
        Me.Label1_32 = New System.Windows.Forms.Label()
        Me.Text1_32 = New System.Windows.Forms.TextBox()
        Me.Label1_31 = New System.Windows.Forms.Label()
        Me.Text1_31 = New System.Windows.Forms.TextBox()
        Me.Label1_30 = New System.Windows.Forms.Label()
        Me.Text1_30 = New System.Windows.Forms.TextBox()
        Me.Label1_29 = New System.Windows.Forms.Label()
        Me.Text1_29 = New System.Windows.Forms.TextBox()
        Me.Label1_28 = New System.Windows.Forms.Label()
        Me.Text1_28 = New System.Windows.Forms.TextBox()
        Me.Label1_27 = New System.Windows.Forms.Label()
        Me.Text1_27 = New System.Windows.Forms.TextBox()
        Me.Label1_26 = New System.Windows.Forms.Label()
        Me.Text1_26 = New System.Windows.Forms.TextBox()
        Me.Label1_25 = New System.Windows.Forms.Label()
        Me.Text1_25 = New System.Windows.Forms.TextBox()
        Me.Label1_24 = New System.Windows.Forms.Label()
        Me.Text1_24 = New System.Windows.Forms.TextBox()
        Me.Label1_23 = New System.Windows.Forms.Label()
        Me.Text1_23 = New System.Windows.Forms.TextBox()
        Me.Label1_22 = New System.Windows.Forms.Label()
        Me.Text1_22 = New System.Windows.Forms.TextBox()
        Me.Label1_21 = New System.Windows.Forms.Label()
        Me.Text1_21 = New System.Windows.Forms.TextBox()
        Me.Text1_12 = New System.Windows.Forms.TextBox()
        Me.Label1_12 = New System.Windows.Forms.Label()
        Me.Text1_11 = New System.Windows.Forms.TextBox()
        Me.Label1_11 = New System.Windows.Forms.Label()
        Me.Text1_9 = New System.Windows.Forms.TextBox()
        Me.Text1_8 = New System.Windows.Forms.TextBox()
        Me.Text1_7 = New System.Windows.Forms.TextBox()
        Me.Text1_6 = New System.Windows.Forms.TextBox()
        Me.Text1_5 = New System.Windows.Forms.TextBox()
        Me.Label1_10 = New System.Windows.Forms.Label()
        Me.Label1_9 = New System.Windows.Forms.Label()
        Me.Label1_8 = New System.Windows.Forms.Label()
        Me.Label1_7 = New System.Windows.Forms.Label()
        Me.Label1_6 = New System.Windows.Forms.Label()
        Me.Label1_5 = New System.Windows.Forms.Label()
        Me.Label1_4 = New System.Windows.Forms.Label()
        Me.Text1_4 = New System.Windows.Forms.TextBox()
        Me.Label1_2 = New System.Windows.Forms.Label()
        Me.Text1_2 = New System.Windows.Forms.TextBox()
        Me.Label1_3 = New System.Windows.Forms.Label()
        Me.Text1_3 = New System.Windows.Forms.TextBox()
        Me.Label1_0 = New System.Windows.Forms.Label()
        Me.Label1_1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.GroupBoxErgebnis = New System.Windows.Forms.GroupBox()
        Me.ButtonErgGross = New System.Windows.Forms.Button()
        Me.LabelAusgabesprache1 = New System.Windows.Forms.Label()
        Me.PBErgebnisNO = New System.Windows.Forms.PictureBox()
        Me.LabelErgebnisOK = New System.Windows.Forms.Label()
        Me.LabelErgebnisWARN = New System.Windows.Forms.Label()
        Me.PBergebnisWARN = New System.Windows.Forms.PictureBox()
        Me.PBErgebnisOK = New System.Windows.Forms.PictureBox()
        Me.LabelErgebnisINFO = New System.Windows.Forms.Label()
        Me.PBErgebnisINFO = New System.Windows.Forms.PictureBox()
        Me.LabelErgebnisNO = New System.Windows.Forms.Label()
        Me.Label0_0 = New System.Windows.Forms.Label()
        Me.Text0_0 = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusBar1 = New System.Windows.Forms.StatusBar()
        Me.StatusBarPanelDateinamen = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanelSpeicherstatus = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanelBerechnungsstatus = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanelModulversion = New System.Windows.Forms.StatusBarPanel()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.LabelVeraltet = New System.Windows.Forms.Label()
        Me.LabelRevision = New System.Windows.Forms.Label()
        Me.LabelNichtFreiInfoX = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBoxErgebnis.SuspendLayout()
        CType(Me.PBErgebnisNO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBergebnisWARN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBErgebnisOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBErgebnisINFO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanelDateinamen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanelSpeicherstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanelBerechnungsstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanelModulversion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"),System.Windows.Forms.ImageListStreamer)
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
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.Platzhalter1, Me.ToolBarButton5, Me.ToolBarButton7, Me.Platzhalter2, Me.ToolBarButton2, Me.ToolBarButton3, Me.Platzhalter3, Me.ToolBarButton6, Me.ToolBarButton4, Me.ToolBarButton9, Me.Platzhalter4, Me.ToolBarButton10, Me.ToolBarButton11, Me.Platzhalter5, Me.ToolBarButton8})
        Me.ToolBar1.ButtonSize = New System.Drawing.Size(16, 16)
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(1008, 46)
        Me.ToolBar1.TabIndex = 5
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.Name = "ToolBarButton1"
        '
        'Platzhalter1
        '
        Me.Platzhalter1.Name = "Platzhalter1"
        Me.Platzhalter1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageIndex = 4
        Me.ToolBarButton5.Name = "ToolBarButton5"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.ImageIndex = 6
        Me.ToolBarButton7.Name = "ToolBarButton7"
        '
        'Platzhalter2
        '
        Me.Platzhalter2.Name = "Platzhalter2"
        Me.Platzhalter2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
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
        'Platzhalter3
        '
        Me.Platzhalter3.Name = "Platzhalter3"
        Me.Platzhalter3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.ImageIndex = 5
        Me.ToolBarButton6.Name = "ToolBarButton6"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 3
        Me.ToolBarButton4.Name = "ToolBarButton4"
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.ImageIndex = 8
        Me.ToolBarButton9.Name = "ToolBarButton9"
        '
        'Platzhalter4
        '
        Me.Platzhalter4.Name = "Platzhalter4"
        Me.Platzhalter4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton10
        '
        Me.ToolBarButton10.Name = "ToolBarButton10"
        '
        'ToolBarButton11
        '
        Me.ToolBarButton11.Name = "ToolBarButton11"
        '
        'Platzhalter5
        '
        Me.Platzhalter5.Name = "Platzhalter5"
        Me.Platzhalter5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.Name = "ToolBarButton8"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.RTB1)
        Me.Panel1.Controls.Add(Me.ButtonModulBezAlle)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBoxErgebnis)
        Me.Panel1.Controls.Add(Me.Label0_0)
        Me.Panel1.Controls.Add(Me.Text0_0)
        Me.Panel1.Location = New System.Drawing.Point(12, 81)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(828, 387)
        Me.Panel1.TabIndex = 37
        '
        'RTB1
        '
        Me.RTB1.BackColor = System.Drawing.Color.White
        Me.RTB1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RTB1.Location = New System.Drawing.Point(8, 284)
        Me.RTB1.Name = "RTB1"
        Me.RTB1.Size = New System.Drawing.Size(808, 64)
        Me.RTB1.TabIndex = 43
        Me.RTB1.TabStop = False
        Me.RTB1.Text = ""
        Me.RTB1.WordWrap = False
        '
        'ButtonModulBezAlle
        '
        Me.ButtonModulBezAlle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonModulBezAlle.Location = New System.Drawing.Point(796, 20)
        Me.ButtonModulBezAlle.Name = "ButtonModulBezAlle"
        Me.ButtonModulBezAlle.Size = New System.Drawing.Size(20, 20)
        Me.ButtonModulBezAlle.TabIndex = 122
        Me.ButtonModulBezAlle.TabStop = False
        Me.ButtonModulBezAlle.Text = "..."
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Text1_1)
        Me.GroupBox3.Controls.Add(Me.Text1_0)
        Me.GroupBox3.Controls.Add(Me.Panel2)
        Me.GroupBox3.Controls.Add(Me.Label1_0)
        Me.GroupBox3.Controls.Add(Me.Label1_1)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 104)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(808, 172)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "~Eingaben für das Textmodul"
        '
        'Text1_1
        '
        Me.Text1_1.Location = New System.Drawing.Point(12, 96)
        Me.Text1_1.MaxLength = 100
        Me.Text1_1.Name = "Text1_1"
        Me.Text1_1.Size = New System.Drawing.Size(784, 20)
        Me.Text1_1.TabIndex = 1
        '
        'Text1_0
        '
        Me.Text1_0.Location = New System.Drawing.Point(12, 44)
        Me.Text1_0.MaxLength = 100
        Me.Text1_0.Name = "Text1_0"
        Me.Text1_0.Size = New System.Drawing.Size(784, 20)
        Me.Text1_0.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.Text1_10)
        Me.Panel2.Controls.Add(Me.Text1_20)
        Me.Panel2.Controls.Add(Me.Label1_20)
        Me.Panel2.Controls.Add(Me.Text1_19)
        Me.Panel2.Controls.Add(Me.Label1_19)
        Me.Panel2.Controls.Add(Me.Text1_18)
        Me.Panel2.Controls.Add(Me.Label1_18)
        Me.Panel2.Controls.Add(Me.Text1_17)
        Me.Panel2.Controls.Add(Me.Label1_17)
        Me.Panel2.Controls.Add(Me.Text1_16)
        Me.Panel2.Controls.Add(Me.Label1_16)
        Me.Panel2.Controls.Add(Me.Text1_15)
        Me.Panel2.Controls.Add(Me.Label1_15)
        Me.Panel2.Controls.Add(Me.Text1_14)
        Me.Panel2.Controls.Add(Me.Label1_14)
        Me.Panel2.Controls.Add(Me.Text1_13)
        Me.Panel2.Controls.Add(Me.Label1_13)
        Me.Panel2.Controls.Add(Me.Label1_32)
        Me.Panel2.Controls.Add(Me.Text1_32)
        Me.Panel2.Controls.Add(Me.Label1_31)
        Me.Panel2.Controls.Add(Me.Text1_31)
        Me.Panel2.Controls.Add(Me.Label1_30)
        Me.Panel2.Controls.Add(Me.Text1_30)
        Me.Panel2.Controls.Add(Me.Label1_29)
        Me.Panel2.Controls.Add(Me.Text1_29)
        Me.Panel2.Controls.Add(Me.Label1_28)
        Me.Panel2.Controls.Add(Me.Text1_28)
        Me.Panel2.Controls.Add(Me.Label1_27)
        Me.Panel2.Controls.Add(Me.Text1_27)
        Me.Panel2.Controls.Add(Me.Label1_26)
        Me.Panel2.Controls.Add(Me.Text1_26)
        Me.Panel2.Controls.Add(Me.Label1_25)
        Me.Panel2.Controls.Add(Me.Text1_25)
        Me.Panel2.Controls.Add(Me.Label1_24)
        Me.Panel2.Controls.Add(Me.Text1_24)
        Me.Panel2.Controls.Add(Me.Label1_23)
        Me.Panel2.Controls.Add(Me.Text1_23)
        Me.Panel2.Controls.Add(Me.Label1_22)
        Me.Panel2.Controls.Add(Me.Text1_22)
        Me.Panel2.Controls.Add(Me.Label1_21)
        Me.Panel2.Controls.Add(Me.Text1_21)
        Me.Panel2.Controls.Add(Me.Text1_12)
        Me.Panel2.Controls.Add(Me.Label1_12)
        Me.Panel2.Controls.Add(Me.Text1_11)
        Me.Panel2.Controls.Add(Me.Label1_11)
        Me.Panel2.Controls.Add(Me.Text1_9)
        Me.Panel2.Controls.Add(Me.Text1_8)
        Me.Panel2.Controls.Add(Me.Text1_7)
        Me.Panel2.Controls.Add(Me.Text1_6)
        Me.Panel2.Controls.Add(Me.Text1_5)
        Me.Panel2.Controls.Add(Me.Label1_10)
        Me.Panel2.Controls.Add(Me.Label1_9)
        Me.Panel2.Controls.Add(Me.Label1_8)
        Me.Panel2.Controls.Add(Me.Label1_7)
        Me.Panel2.Controls.Add(Me.Label1_6)
        Me.Panel2.Controls.Add(Me.Label1_5)
        Me.Panel2.Controls.Add(Me.Label1_4)
        Me.Panel2.Controls.Add(Me.Text1_4)
        Me.Panel2.Controls.Add(Me.Label1_2)
        Me.Panel2.Controls.Add(Me.Text1_2)
        Me.Panel2.Controls.Add(Me.Label1_3)
        Me.Panel2.Controls.Add(Me.Text1_3)
        Me.Panel2.Location = New System.Drawing.Point(752, 148)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(800, 392)
        Me.Panel2.TabIndex = 0
        Me.Panel2.Visible = False
        '
        'Text1_10
        '
        Me.Text1_10.Location = New System.Drawing.Point(84, 172)
        Me.Text1_10.MaxLength = 80
        Me.Text1_10.Name = "Text1_10"
        Me.Text1_10.Size = New System.Drawing.Size(304, 20)
        Me.Text1_10.TabIndex = 10
        '
        'Text1_20
        '
        Me.Text1_20.Location = New System.Drawing.Point(84, 292)
        Me.Text1_20.MaxLength = 80
        Me.Text1_20.Name = "Text1_20"
        Me.Text1_20.Size = New System.Drawing.Size(304, 20)
        Me.Text1_20.TabIndex = 20
        '
        'Label1_20
        '
        Me.Label1_20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_20.Location = New System.Drawing.Point(8, 292)
        Me.Label1_20.Name = "Label1_20"
        Me.Label1_20.Size = New System.Drawing.Size(72, 20)
        Me.Label1_20.TabIndex = 100
        Me.Label1_20.Text = "#TM18#"
        Me.Label1_20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text1_19
        '
        Me.Text1_19.Location = New System.Drawing.Point(472, 268)
        Me.Text1_19.MaxLength = 80
        Me.Text1_19.Name = "Text1_19"
        Me.Text1_19.Size = New System.Drawing.Size(304, 20)
        Me.Text1_19.TabIndex = 19
        '
        'Label1_19
        '
        Me.Label1_19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_19.Location = New System.Drawing.Point(396, 268)
        Me.Label1_19.Name = "Label1_19"
        Me.Label1_19.Size = New System.Drawing.Size(72, 20)
        Me.Label1_19.TabIndex = 98
        Me.Label1_19.Text = "#TM17#"
        Me.Label1_19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text1_18
        '
        Me.Text1_18.Location = New System.Drawing.Point(84, 268)
        Me.Text1_18.MaxLength = 80
        Me.Text1_18.Name = "Text1_18"
        Me.Text1_18.Size = New System.Drawing.Size(304, 20)
        Me.Text1_18.TabIndex = 18
        '
        'Label1_18
        '
        Me.Label1_18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_18.Location = New System.Drawing.Point(8, 268)
        Me.Label1_18.Name = "Label1_18"
        Me.Label1_18.Size = New System.Drawing.Size(72, 20)
        Me.Label1_18.TabIndex = 96
        Me.Label1_18.Text = "#TM16#"
        Me.Label1_18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text1_17
        '
        Me.Text1_17.Location = New System.Drawing.Point(472, 244)
        Me.Text1_17.MaxLength = 80
        Me.Text1_17.Name = "Text1_17"
        Me.Text1_17.Size = New System.Drawing.Size(304, 20)
        Me.Text1_17.TabIndex = 17
        '
        'Label1_17
        '
        Me.Label1_17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_17.Location = New System.Drawing.Point(396, 244)
        Me.Label1_17.Name = "Label1_17"
        Me.Label1_17.Size = New System.Drawing.Size(72, 20)
        Me.Label1_17.TabIndex = 94
        Me.Label1_17.Text = "#TM15#"
        Me.Label1_17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text1_16
        '
        Me.Text1_16.Location = New System.Drawing.Point(84, 244)
        Me.Text1_16.MaxLength = 80
        Me.Text1_16.Name = "Text1_16"
        Me.Text1_16.Size = New System.Drawing.Size(304, 20)
        Me.Text1_16.TabIndex = 16
        '
        'Label1_16
        '
        Me.Label1_16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_16.Location = New System.Drawing.Point(8, 244)
        Me.Label1_16.Name = "Label1_16"
        Me.Label1_16.Size = New System.Drawing.Size(72, 20)
        Me.Label1_16.TabIndex = 92
        Me.Label1_16.Text = "#TM14#"
        Me.Label1_16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text1_15
        '
        Me.Text1_15.Location = New System.Drawing.Point(472, 220)
        Me.Text1_15.MaxLength = 80
        Me.Text1_15.Name = "Text1_15"
        Me.Text1_15.Size = New System.Drawing.Size(304, 20)
        Me.Text1_15.TabIndex = 15
        '
        'Label1_15
        '
        Me.Label1_15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_15.Location = New System.Drawing.Point(396, 220)
        Me.Label1_15.Name = "Label1_15"
        Me.Label1_15.Size = New System.Drawing.Size(72, 20)
        Me.Label1_15.TabIndex = 90
        Me.Label1_15.Text = "#TM13#"
        Me.Label1_15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text1_14
        '
        Me.Text1_14.Location = New System.Drawing.Point(84, 220)
        Me.Text1_14.MaxLength = 80
        Me.Text1_14.Name = "Text1_14"
        Me.Text1_14.Size = New System.Drawing.Size(304, 20)
        Me.Text1_14.TabIndex = 14
        '
        'Label1_14
        '
        Me.Label1_14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_14.Location = New System.Drawing.Point(8, 220)
        Me.Label1_14.Name = "Label1_14"
        Me.Label1_14.Size = New System.Drawing.Size(72, 20)
        Me.Label1_14.TabIndex = 88
        Me.Label1_14.Text = "#TM12#"
        Me.Label1_14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text1_13
        '
        Me.Text1_13.Location = New System.Drawing.Point(472, 196)
        Me.Text1_13.MaxLength = 80
        Me.Text1_13.Name = "Text1_13"
        Me.Text1_13.Size = New System.Drawing.Size(304, 20)
        Me.Text1_13.TabIndex = 13
        '
        'Label1_13
        '
        Me.Label1_13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_13.Location = New System.Drawing.Point(396, 196)
        Me.Label1_13.Name = "Label1_13"
        Me.Label1_13.Size = New System.Drawing.Size(72, 20)
        Me.Label1_13.TabIndex = 86
        Me.Label1_13.Text = "#TM11#"
        Me.Label1_13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1_32
        '
        Me.Label1_32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_32.Location = New System.Drawing.Point(8, 436)
        Me.Label1_32.Name = "Label1_32"
        Me.Label1_32.Size = New System.Drawing.Size(72, 20)
        Me.Label1_32.TabIndex = 83
        Me.Label1_32.Text = "#TM30#"
        Me.Label1_32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text1_32
        '
        Me.Text1_32.Location = New System.Drawing.Point(84, 436)
        Me.Text1_32.MaxLength = 80
        Me.Text1_32.Name = "Text1_32"
        Me.Text1_32.Size = New System.Drawing.Size(304, 20)
        Me.Text1_32.TabIndex = 32
        '
        'Label1_31
        '
        Me.Label1_31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_31.Location = New System.Drawing.Point(396, 412)
        Me.Label1_31.Name = "Label1_31"
        Me.Label1_31.Size = New System.Drawing.Size(72, 20)
        Me.Label1_31.TabIndex = 81
        Me.Label1_31.Text = "#TM29#"
        Me.Label1_31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text1_31
        '
        Me.Text1_31.Location = New System.Drawing.Point(472, 412)
        Me.Text1_31.MaxLength = 80
        Me.Text1_31.Name = "Text1_31"
        Me.Text1_31.Size = New System.Drawing.Size(304, 20)
        Me.Text1_31.TabIndex = 31
        '
        'Label1_30
        '
        Me.Label1_30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_30.Location = New System.Drawing.Point(8, 412)
        Me.Label1_30.Name = "Label1_30"
        Me.Label1_30.Size = New System.Drawing.Size(72, 20)
        Me.Label1_30.TabIndex = 79
        Me.Label1_30.Text = "#TM28#"
        Me.Label1_30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text1_30
        '
        Me.Text1_30.Location = New System.Drawing.Point(84, 412)
        Me.Text1_30.MaxLength = 80
        Me.Text1_30.Name = "Text1_30"
        Me.Text1_30.Size = New System.Drawing.Size(304, 20)
        Me.Text1_30.TabIndex = 30
        '
        'Label1_29
        '
        Me.Label1_29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_29.Location = New System.Drawing.Point(396, 388)
        Me.Label1_29.Name = "Label1_29"
        Me.Label1_29.Size = New System.Drawing.Size(72, 20)
        Me.Label1_29.TabIndex = 77
        Me.Label1_29.Text = "#TM27#"
        Me.Label1_29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text1_29
        '
        Me.Text1_29.Location = New System.Drawing.Point(472, 388)
        Me.Text1_29.MaxLength = 80
        Me.Text1_29.Name = "Text1_29"
        Me.Text1_29.Size = New System.Drawing.Size(304, 20)
        Me.Text1_29.TabIndex = 29
        '
        'Label1_28
        '
        Me.Label1_28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_28.Location = New System.Drawing.Point(8, 388)
        Me.Label1_28.Name = "Label1_28"
        Me.Label1_28.Size = New System.Drawing.Size(72, 20)
        Me.Label1_28.TabIndex = 75
        Me.Label1_28.Text = "#TM26#"
        Me.Label1_28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text1_28
        '
        Me.Text1_28.Location = New System.Drawing.Point(84, 388)
        Me.Text1_28.MaxLength = 80
        Me.Text1_28.Name = "Text1_28"
        Me.Text1_28.Size = New System.Drawing.Size(304, 20)
        Me.Text1_28.TabIndex = 28
        '
        'Label1_27
        '
        Me.Label1_27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_27.Location = New System.Drawing.Point(396, 364)
        Me.Label1_27.Name = "Label1_27"
        Me.Label1_27.Size = New System.Drawing.Size(72, 20)
        Me.Label1_27.TabIndex = 73
        Me.Label1_27.Text = "#TM25#"
        Me.Label1_27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text1_27
        '
        Me.Text1_27.Location = New System.Drawing.Point(472, 364)
        Me.Text1_27.MaxLength = 80
        Me.Text1_27.Name = "Text1_27"
        Me.Text1_27.Size = New System.Drawing.Size(304, 20)
        Me.Text1_27.TabIndex = 27
        '
        'Label1_26
        '
        Me.Label1_26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_26.Location = New System.Drawing.Point(8, 364)
        Me.Label1_26.Name = "Label1_26"
        Me.Label1_26.Size = New System.Drawing.Size(72, 20)
        Me.Label1_26.TabIndex = 71
        Me.Label1_26.Text = "#TM24#"
        Me.Label1_26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text1_26
        '
        Me.Text1_26.Location = New System.Drawing.Point(84, 364)
        Me.Text1_26.MaxLength = 80
        Me.Text1_26.Name = "Text1_26"
        Me.Text1_26.Size = New System.Drawing.Size(304, 20)
        Me.Text1_26.TabIndex = 26
        '
        'Label1_25
        '
        Me.Label1_25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_25.Location = New System.Drawing.Point(396, 340)
        Me.Label1_25.Name = "Label1_25"
        Me.Label1_25.Size = New System.Drawing.Size(72, 20)
        Me.Label1_25.TabIndex = 69
        Me.Label1_25.Text = "#TM23#"
        Me.Label1_25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text1_25
        '
        Me.Text1_25.Location = New System.Drawing.Point(472, 340)
        Me.Text1_25.MaxLength = 80
        Me.Text1_25.Name = "Text1_25"
        Me.Text1_25.Size = New System.Drawing.Size(304, 20)
        Me.Text1_25.TabIndex = 25
        '
        'Label1_24
        '
        Me.Label1_24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_24.Location = New System.Drawing.Point(8, 340)
        Me.Label1_24.Name = "Label1_24"
        Me.Label1_24.Size = New System.Drawing.Size(72, 20)
        Me.Label1_24.TabIndex = 67
        Me.Label1_24.Text = "#TM22#"
        Me.Label1_24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text1_24
        '
        Me.Text1_24.Location = New System.Drawing.Point(84, 340)
        Me.Text1_24.MaxLength = 80
        Me.Text1_24.Name = "Text1_24"
        Me.Text1_24.Size = New System.Drawing.Size(304, 20)
        Me.Text1_24.TabIndex = 24
        '
        'Label1_23
        '
        Me.Label1_23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_23.Location = New System.Drawing.Point(396, 316)
        Me.Label1_23.Name = "Label1_23"
        Me.Label1_23.Size = New System.Drawing.Size(72, 20)
        Me.Label1_23.TabIndex = 65
        Me.Label1_23.Text = "#TM21#"
        Me.Label1_23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text1_23
        '
        Me.Text1_23.Location = New System.Drawing.Point(472, 316)
        Me.Text1_23.MaxLength = 80
        Me.Text1_23.Name = "Text1_23"
        Me.Text1_23.Size = New System.Drawing.Size(304, 20)
        Me.Text1_23.TabIndex = 23
        '
        'Label1_22
        '
        Me.Label1_22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_22.Location = New System.Drawing.Point(8, 316)
        Me.Label1_22.Name = "Label1_22"
        Me.Label1_22.Size = New System.Drawing.Size(72, 20)
        Me.Label1_22.TabIndex = 63
        Me.Label1_22.Text = "#TM20#"
        Me.Label1_22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text1_22
        '
        Me.Text1_22.Location = New System.Drawing.Point(84, 316)
        Me.Text1_22.MaxLength = 80
        Me.Text1_22.Name = "Text1_22"
        Me.Text1_22.Size = New System.Drawing.Size(304, 20)
        Me.Text1_22.TabIndex = 22
        '
        'Label1_21
        '
        Me.Label1_21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_21.Location = New System.Drawing.Point(396, 292)
        Me.Label1_21.Name = "Label1_21"
        Me.Label1_21.Size = New System.Drawing.Size(72, 20)
        Me.Label1_21.TabIndex = 61
        Me.Label1_21.Text = "#TM19#"
        Me.Label1_21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text1_21
        '
        Me.Text1_21.Location = New System.Drawing.Point(472, 292)
        Me.Text1_21.MaxLength = 80
        Me.Text1_21.Name = "Text1_21"
        Me.Text1_21.Size = New System.Drawing.Size(304, 20)
        Me.Text1_21.TabIndex = 21
        '
        'Text1_12
        '
        Me.Text1_12.Location = New System.Drawing.Point(84, 196)
        Me.Text1_12.MaxLength = 80
        Me.Text1_12.Name = "Text1_12"
        Me.Text1_12.Size = New System.Drawing.Size(304, 20)
        Me.Text1_12.TabIndex = 12
        '
        'Label1_12
        '
        Me.Label1_12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_12.Location = New System.Drawing.Point(8, 196)
        Me.Label1_12.Name = "Label1_12"
        Me.Label1_12.Size = New System.Drawing.Size(72, 20)
        Me.Label1_12.TabIndex = 59
        Me.Label1_12.Text = "#TM10#"
        Me.Label1_12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text1_11
        '
        Me.Text1_11.Location = New System.Drawing.Point(472, 172)
        Me.Text1_11.MaxLength = 80
        Me.Text1_11.Name = "Text1_11"
        Me.Text1_11.Size = New System.Drawing.Size(304, 20)
        Me.Text1_11.TabIndex = 11
        '
        'Label1_11
        '
        Me.Label1_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_11.Location = New System.Drawing.Point(396, 172)
        Me.Label1_11.Name = "Label1_11"
        Me.Label1_11.Size = New System.Drawing.Size(72, 20)
        Me.Label1_11.TabIndex = 56
        Me.Label1_11.Text = "#TM9#"
        Me.Label1_11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text1_9
        '
        Me.Text1_9.Location = New System.Drawing.Point(472, 148)
        Me.Text1_9.MaxLength = 80
        Me.Text1_9.Name = "Text1_9"
        Me.Text1_9.Size = New System.Drawing.Size(304, 20)
        Me.Text1_9.TabIndex = 9
        '
        'Text1_8
        '
        Me.Text1_8.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1_8.Location = New System.Drawing.Point(84, 148)
        Me.Text1_8.MaxLength = 80
        Me.Text1_8.Name = "Text1_8"
        Me.Text1_8.Size = New System.Drawing.Size(304, 20)
        Me.Text1_8.TabIndex = 8
        '
        'Text1_7
        '
        Me.Text1_7.Location = New System.Drawing.Point(472, 124)
        Me.Text1_7.MaxLength = 80
        Me.Text1_7.Name = "Text1_7"
        Me.Text1_7.Size = New System.Drawing.Size(304, 20)
        Me.Text1_7.TabIndex = 7
        '
        'Text1_6
        '
        Me.Text1_6.Location = New System.Drawing.Point(84, 124)
        Me.Text1_6.MaxLength = 80
        Me.Text1_6.Name = "Text1_6"
        Me.Text1_6.Size = New System.Drawing.Size(304, 20)
        Me.Text1_6.TabIndex = 6
        '
        'Text1_5
        '
        Me.Text1_5.Location = New System.Drawing.Point(472, 100)
        Me.Text1_5.MaxLength = 80
        Me.Text1_5.Name = "Text1_5"
        Me.Text1_5.Size = New System.Drawing.Size(304, 20)
        Me.Text1_5.TabIndex = 5
        '
        'Label1_10
        '
        Me.Label1_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_10.Location = New System.Drawing.Point(8, 172)
        Me.Label1_10.Name = "Label1_10"
        Me.Label1_10.Size = New System.Drawing.Size(72, 20)
        Me.Label1_10.TabIndex = 48
        Me.Label1_10.Text = "#TM8#"
        Me.Label1_10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1_9
        '
        Me.Label1_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_9.Location = New System.Drawing.Point(396, 148)
        Me.Label1_9.Name = "Label1_9"
        Me.Label1_9.Size = New System.Drawing.Size(72, 20)
        Me.Label1_9.TabIndex = 47
        Me.Label1_9.Text = "#TM7#"
        Me.Label1_9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1_8
        '
        Me.Label1_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_8.Location = New System.Drawing.Point(8, 148)
        Me.Label1_8.Name = "Label1_8"
        Me.Label1_8.Size = New System.Drawing.Size(72, 20)
        Me.Label1_8.TabIndex = 46
        Me.Label1_8.Text = "#TM6#"
        Me.Label1_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1_7
        '
        Me.Label1_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_7.Location = New System.Drawing.Point(396, 124)
        Me.Label1_7.Name = "Label1_7"
        Me.Label1_7.Size = New System.Drawing.Size(72, 20)
        Me.Label1_7.TabIndex = 45
        Me.Label1_7.Text = "#TM5#"
        Me.Label1_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1_6
        '
        Me.Label1_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_6.Location = New System.Drawing.Point(8, 124)
        Me.Label1_6.Name = "Label1_6"
        Me.Label1_6.Size = New System.Drawing.Size(72, 20)
        Me.Label1_6.TabIndex = 44
        Me.Label1_6.Text = "#TM4#"
        Me.Label1_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1_5
        '
        Me.Label1_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_5.Location = New System.Drawing.Point(396, 100)
        Me.Label1_5.Name = "Label1_5"
        Me.Label1_5.Size = New System.Drawing.Size(72, 20)
        Me.Label1_5.TabIndex = 43
        Me.Label1_5.Text = "#TM3#"
        Me.Label1_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1_4
        '
        Me.Label1_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_4.Location = New System.Drawing.Point(8, 100)
        Me.Label1_4.Name = "Label1_4"
        Me.Label1_4.Size = New System.Drawing.Size(72, 20)
        Me.Label1_4.TabIndex = 42
        Me.Label1_4.Text = "#TM2#"
        Me.Label1_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text1_4
        '
        Me.Text1_4.Location = New System.Drawing.Point(84, 100)
        Me.Text1_4.MaxLength = 80
        Me.Text1_4.Name = "Text1_4"
        Me.Text1_4.Size = New System.Drawing.Size(304, 20)
        Me.Text1_4.TabIndex = 4
        '
        'Label1_2
        '
        Me.Label1_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_2.Location = New System.Drawing.Point(8, 76)
        Me.Label1_2.Name = "Label1_2"
        Me.Label1_2.Size = New System.Drawing.Size(72, 20)
        Me.Label1_2.TabIndex = 55
        Me.Label1_2.Text = "#TM0#"
        Me.Label1_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text1_2
        '
        Me.Text1_2.Location = New System.Drawing.Point(84, 76)
        Me.Text1_2.MaxLength = 40
        Me.Text1_2.Name = "Text1_2"
        Me.Text1_2.Size = New System.Drawing.Size(304, 20)
        Me.Text1_2.TabIndex = 2
        '
        'Label1_3
        '
        Me.Label1_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_3.Location = New System.Drawing.Point(396, 76)
        Me.Label1_3.Name = "Label1_3"
        Me.Label1_3.Size = New System.Drawing.Size(72, 20)
        Me.Label1_3.TabIndex = 56
        Me.Label1_3.Text = "#TM1#"
        Me.Label1_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text1_3
        '
        Me.Text1_3.Location = New System.Drawing.Point(472, 76)
        Me.Text1_3.MaxLength = 40
        Me.Text1_3.Name = "Text1_3"
        Me.Text1_3.Size = New System.Drawing.Size(304, 20)
        Me.Text1_3.TabIndex = 3
        '
        'Label1_0
        '
        Me.Label1_0.Location = New System.Drawing.Point(12, 24)
        Me.Label1_0.Name = "Label1_0"
        Me.Label1_0.Size = New System.Drawing.Size(120, 20)
        Me.Label1_0.TabIndex = 84
        Me.Label1_0.Text = "~Titel 1"
        Me.Label1_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1_1
        '
        Me.Label1_1.Location = New System.Drawing.Point(12, 76)
        Me.Label1_1.Name = "Label1_1"
        Me.Label1_1.Size = New System.Drawing.Size(120, 20)
        Me.Label1_1.TabIndex = 52
        Me.Label1_1.Text = "~Titel 2"
        Me.Label1_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Combo1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(808, 48)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "~Textmodul-Vorlagen"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(700, 16)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 24)
        Me.Button1.TabIndex = 1
        Me.Button1.TabStop = False
        Me.Button1.Text = "~Zeige Vorlagen"
        '
        'Combo1
        '
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo1.Location = New System.Drawing.Point(8, 16)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(680, 22)
        Me.Combo1.TabIndex = 0
        '
        'GroupBoxErgebnis
        '
        Me.GroupBoxErgebnis.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxErgebnis.Controls.Add(Me.ButtonErgGross)
        Me.GroupBoxErgebnis.Controls.Add(Me.LabelAusgabesprache1)
        Me.GroupBoxErgebnis.Controls.Add(Me.PBErgebnisNO)
        Me.GroupBoxErgebnis.Controls.Add(Me.LabelErgebnisOK)
        Me.GroupBoxErgebnis.Controls.Add(Me.LabelErgebnisWARN)
        Me.GroupBoxErgebnis.Controls.Add(Me.PBergebnisWARN)
        Me.GroupBoxErgebnis.Controls.Add(Me.PBErgebnisOK)
        Me.GroupBoxErgebnis.Controls.Add(Me.LabelErgebnisINFO)
        Me.GroupBoxErgebnis.Controls.Add(Me.PBErgebnisINFO)
        Me.GroupBoxErgebnis.Controls.Add(Me.LabelErgebnisNO)
        Me.GroupBoxErgebnis.Location = New System.Drawing.Point(8, 344)
        Me.GroupBoxErgebnis.Name = "GroupBoxErgebnis"
        Me.GroupBoxErgebnis.Size = New System.Drawing.Size(808, 31)
        Me.GroupBoxErgebnis.TabIndex = 118
        Me.GroupBoxErgebnis.TabStop = False
        '
        'ButtonErgGross
        '
        Me.ButtonErgGross.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonErgGross.Location = New System.Drawing.Point(596, 8)
        Me.ButtonErgGross.Name = "ButtonErgGross"
        Me.ButtonErgGross.Size = New System.Drawing.Size(24, 20)
        Me.ButtonErgGross.TabIndex = 128
        Me.ButtonErgGross.TabStop = False
        Me.ButtonErgGross.Text = "..."
        '
        'LabelAusgabesprache1
        '
        Me.LabelAusgabesprache1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAusgabesprache1.ForeColor = System.Drawing.Color.Blue
        Me.LabelAusgabesprache1.Location = New System.Drawing.Point(624, 8)
        Me.LabelAusgabesprache1.Name = "LabelAusgabesprache1"
        Me.LabelAusgabesprache1.Size = New System.Drawing.Size(180, 20)
        Me.LabelAusgabesprache1.TabIndex = 97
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
        'Label0_0
        '
        Me.Label0_0.BackColor = System.Drawing.Color.Transparent
        Me.Label0_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label0_0.Location = New System.Drawing.Point(8, 20)
        Me.Label0_0.Name = "Label0_0"
        Me.Label0_0.Size = New System.Drawing.Size(92, 20)
        Me.Label0_0.TabIndex = 40
        Me.Label0_0.Text = "~Bezeichnung"
        Me.Label0_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text0_0
        '
        Me.Text0_0.Location = New System.Drawing.Point(100, 20)
        Me.Text0_0.MaxLength = 80
        Me.Text0_0.Name = "Text0_0"
        Me.Text0_0.Size = New System.Drawing.Size(696, 20)
        Me.Text0_0.TabIndex = 0
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 682)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanelDateinamen, Me.StatusBarPanelSpeicherstatus, Me.StatusBarPanelBerechnungsstatus, Me.StatusBarPanelModulversion})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(1008, 20)
        Me.StatusBar1.TabIndex = 38
        '
        'StatusBarPanelDateinamen
        '
        Me.StatusBarPanelDateinamen.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanelDateinamen.MinWidth = 200
        Me.StatusBarPanelDateinamen.Name = "StatusBarPanelDateinamen"
        Me.StatusBarPanelDateinamen.Width = 776
        '
        'StatusBarPanelSpeicherstatus
        '
        Me.StatusBarPanelSpeicherstatus.MinWidth = 15
        Me.StatusBarPanelSpeicherstatus.Name = "StatusBarPanelSpeicherstatus"
        Me.StatusBarPanelSpeicherstatus.Width = 15
        '
        'StatusBarPanelBerechnungsstatus
        '
        Me.StatusBarPanelBerechnungsstatus.MinWidth = 40
        Me.StatusBarPanelBerechnungsstatus.Name = "StatusBarPanelBerechnungsstatus"
        Me.StatusBarPanelBerechnungsstatus.Width = 40
        '
        'StatusBarPanelModulversion
        '
        Me.StatusBarPanelModulversion.MinWidth = 160
        Me.StatusBarPanelModulversion.Name = "StatusBarPanelModulversion"
        Me.StatusBarPanelModulversion.Width = 160
        '
        'LabelVeraltet
        '
        Me.LabelVeraltet.AutoSize = True
        Me.LabelVeraltet.BackColor = System.Drawing.Color.Yellow
        Me.LabelVeraltet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVeraltet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVeraltet.ForeColor = System.Drawing.Color.Red
        Me.LabelVeraltet.Location = New System.Drawing.Point(620, 20)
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
        Me.LabelRevision.Location = New System.Drawing.Point(584, 20)
        Me.LabelRevision.Name = "LabelRevision"
        Me.LabelRevision.Size = New System.Drawing.Size(24, 16)
        Me.LabelRevision.TabIndex = 41
        Me.LabelRevision.Text = "~..."
        Me.LabelRevision.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelRevision.Visible = False
        '
        'LabelNichtFreiInfoX
        '
        Me.LabelNichtFreiInfoX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelNichtFreiInfoX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNichtFreiInfoX.ForeColor = System.Drawing.Color.Red
        Me.LabelNichtFreiInfoX.Location = New System.Drawing.Point(810, 43)
        Me.LabelNichtFreiInfoX.Name = "LabelNichtFreiInfoX"
        Me.LabelNichtFreiInfoX.Size = New System.Drawing.Size(140, 20)
        Me.LabelNichtFreiInfoX.TabIndex = 47
        Me.LabelNichtFreiInfoX.Text = "~Meldungstext"
        Me.LabelNichtFreiInfoX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelNichtFreiInfoX.Visible = False
        '
        'START
        '
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"),System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1008, 702)
        Me.Controls.Add(Me.LabelNichtFreiInfoX)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.ToolBar1)
        Me.Controls.Add(Me.LabelVeraltet)
        Me.Controls.Add(Me.LabelRevision)
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(1024, 740)
        Me.Name = "START"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "~Start"
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        Me.GroupBox3.ResumeLayout(false)
        Me.GroupBox3.PerformLayout
        Me.Panel2.ResumeLayout(false)
        Me.Panel2.PerformLayout
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBoxErgebnis.ResumeLayout(false)
        CType(Me.PBErgebnisNO,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PBergebnisWARN,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PBErgebnisOK,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PBErgebnisINFO,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.StatusBarPanelDateinamen,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.StatusBarPanelSpeicherstatus,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.StatusBarPanelBerechnungsstatus,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.StatusBarPanelModulversion,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

End Class
