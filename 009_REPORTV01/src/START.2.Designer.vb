Partial Class START
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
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
        Me.PF9 = New System.Windows.Forms.PictureBox()
        Me.PF10 = New System.Windows.Forms.PictureBox()
        Me.PF8 = New System.Windows.Forms.PictureBox()
        Me.PBWord = New System.Windows.Forms.PictureBox()
        Me.LB1 = New System.Windows.Forms.ListBox()
        Me.RTB1 = New System.Windows.Forms.RichTextBox()
        Me.LB2 = New System.Windows.Forms.ListBox()
        Me.InfoLabel3 = New System.Windows.Forms.Label()
        Me.LVReport = New System.Windows.Forms.ListView()
        Me.CH1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Ch9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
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
        Me.LabelNichtFreiInfo = New ActiveDev.ADLabelEx()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusBar1 = New System.Windows.Forms.StatusBar()
        Me.StatusBarPanelDateinamen = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanelSpeicherstatus = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanelBerechnungsstatus = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanelModulversion = New System.Windows.Forms.StatusBarPanel()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.LabelVeraltet = New System.Windows.Forms.Label()
        Me.LabelRevision = New System.Windows.Forms.Label()
        Me.PF0 = New System.Windows.Forms.PictureBox()
        Me.PF1 = New System.Windows.Forms.PictureBox()
        Me.PF2 = New System.Windows.Forms.PictureBox()
        Me.PF3 = New System.Windows.Forms.PictureBox()
        Me.PF4 = New System.Windows.Forms.PictureBox()
        Me.PF5 = New System.Windows.Forms.PictureBox()
        Me.PF6 = New System.Windows.Forms.PictureBox()
        Me.PF7 = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        CType(Me.PF9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PF10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PF8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBWord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxErgebnis.SuspendLayout()
        CType(Me.PBErgebnisNO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBergebnisWARN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBErgebnisOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBErgebnisINFO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanelDateinamen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanelSpeicherstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanelBerechnungsstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanelModulversion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PF0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PF1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PF2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PF3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PF4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PF5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PF6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PF7, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.ToolBarButton2.Name = "ToolBarButton2"
        '
        'ToolBarButton3
        '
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
        Me.Panel1.Controls.Add(Me.PF9)
        Me.Panel1.Controls.Add(Me.PF10)
        Me.Panel1.Controls.Add(Me.PF8)
        Me.Panel1.Controls.Add(Me.PBWord)
        Me.Panel1.Controls.Add(Me.LB1)
        Me.Panel1.Controls.Add(Me.RTB1)
        Me.Panel1.Controls.Add(Me.LB2)
        Me.Panel1.Controls.Add(Me.InfoLabel3)
        Me.Panel1.Controls.Add(Me.LVReport)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.GroupBoxErgebnis)
        Me.Panel1.Controls.Add(Me.Label0_0)
        Me.Panel1.Controls.Add(Me.Text0_0)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 46)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1008, 636)
        Me.Panel1.TabIndex = 37
        '
        'PF9
        '
        Me.PF9.BackColor = System.Drawing.Color.White
        Me.PF9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PF9.Image = CType(resources.GetObject("PF9.Image"), System.Drawing.Image)
        Me.PF9.Location = New System.Drawing.Point(888, 152)
        Me.PF9.Name = "PF9"
        Me.PF9.Size = New System.Drawing.Size(16, 10)
        Me.PF9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PF9.TabIndex = 55
        Me.PF9.TabStop = False
        Me.PF9.Visible = False
        '
        'PF10
        '
        Me.PF10.BackColor = System.Drawing.Color.White
        Me.PF10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PF10.Image = CType(resources.GetObject("PF10.Image"), System.Drawing.Image)
        Me.PF10.Location = New System.Drawing.Point(888, 176)
        Me.PF10.Name = "PF10"
        Me.PF10.Size = New System.Drawing.Size(16, 10)
        Me.PF10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PF10.TabIndex = 56
        Me.PF10.TabStop = False
        Me.PF10.Visible = False
        '
        'PF8
        '
        Me.PF8.BackColor = System.Drawing.Color.White
        Me.PF8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PF8.Image = CType(resources.GetObject("PF8.Image"), System.Drawing.Image)
        Me.PF8.Location = New System.Drawing.Point(888, 128)
        Me.PF8.Name = "PF8"
        Me.PF8.Size = New System.Drawing.Size(16, 10)
        Me.PF8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PF8.TabIndex = 55
        Me.PF8.TabStop = False
        Me.PF8.Visible = False
        '
        'PBWord
        '
        Me.PBWord.BackColor = System.Drawing.Color.White
        Me.PBWord.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBWord.Image = CType(resources.GetObject("PBWord.Image"), System.Drawing.Image)
        Me.PBWord.Location = New System.Drawing.Point(825, 238)
        Me.PBWord.Name = "PBWord"
        Me.PBWord.Size = New System.Drawing.Size(40, 44)
        Me.PBWord.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PBWord.TabIndex = 55
        Me.PBWord.TabStop = False
        Me.PBWord.Visible = False
        '
        'LB1
        '
        Me.LB1.BackColor = System.Drawing.Color.Yellow
        Me.LB1.Location = New System.Drawing.Point(560, 436)
        Me.LB1.Name = "LB1"
        Me.LB1.Size = New System.Drawing.Size(364, 43)
        Me.LB1.TabIndex = 122
        Me.LB1.Visible = False
        '
        'RTB1
        '
        Me.RTB1.BackColor = System.Drawing.Color.White
        Me.RTB1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RTB1.Location = New System.Drawing.Point(8, 356)
        Me.RTB1.Name = "RTB1"
        Me.RTB1.Size = New System.Drawing.Size(994, 252)
        Me.RTB1.TabIndex = 43
        Me.RTB1.TabStop = False
        Me.RTB1.Text = ""
        Me.RTB1.WordWrap = False
        '
        'LB2
        '
        Me.LB2.BackColor = System.Drawing.Color.Yellow
        Me.LB2.Location = New System.Drawing.Point(836, 340)
        Me.LB2.Name = "LB2"
        Me.LB2.Size = New System.Drawing.Size(92, 43)
        Me.LB2.TabIndex = 123
        Me.LB2.Visible = False
        '
        'InfoLabel3
        '
        Me.InfoLabel3.BackColor = System.Drawing.Color.Transparent
        Me.InfoLabel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.InfoLabel3.Location = New System.Drawing.Point(8, 44)
        Me.InfoLabel3.Name = "InfoLabel3"
        Me.InfoLabel3.Size = New System.Drawing.Size(994, 20)
        Me.InfoLabel3.TabIndex = 120
        Me.InfoLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LVReport
        '
        Me.LVReport.BackColor = System.Drawing.SystemColors.Window
        Me.LVReport.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CH1, Me.CH2, Me.CH3, Me.CH4, Me.CH5, Me.CH6, Me.CH7, Me.CH8, Me.Ch9, Me.CH10, Me.CH11, Me.CH12, Me.CH13, Me.CH14, Me.CH15})
        Me.LVReport.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LVReport.FullRowSelect = True
        Me.LVReport.GridLines = True
        Me.LVReport.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LVReport.HideSelection = False
        Me.LVReport.Location = New System.Drawing.Point(-11, 57)
        Me.LVReport.MultiSelect = False
        Me.LVReport.Name = "LVReport"
        Me.LVReport.Size = New System.Drawing.Size(994, 264)
        Me.LVReport.SmallImageList = Me.ImageList2
        Me.LVReport.TabIndex = 119
        Me.LVReport.UseCompatibleStateImageBehavior = False
        Me.LVReport.View = System.Windows.Forms.View.Details
        '
        'CH1
        '
        Me.CH1.Text = "~DatenDatei"
        Me.CH1.Width = 250
        '
        'CH2
        '
        Me.CH2.Text = "~Berechnet"
        Me.CH2.Width = 100
        '
        'CH3
        '
        Me.CH3.Text = "~Modul-Bezeichnung"
        Me.CH3.Width = 250
        '
        'CH4
        '
        Me.CH4.Text = "~Modul-Funktion"
        Me.CH4.Width = 250
        '
        'CH5
        '
        Me.CH5.Text = "~Modul-Kennung"
        Me.CH5.Width = 0
        '
        'CH6
        '
        Me.CH6.Text = ""
        Me.CH6.Width = 0
        '
        'CH7
        '
        Me.CH7.Text = ""
        Me.CH7.Width = 0
        '
        'CH8
        '
        Me.CH8.Text = ""
        Me.CH8.Width = 0
        '
        'Ch9
        '
        Me.Ch9.Text = ""
        Me.Ch9.Width = 0
        '
        'CH10
        '
        Me.CH10.Text = ""
        Me.CH10.Width = 0
        '
        'CH11
        '
        Me.CH11.Text = ""
        Me.CH11.Width = 0
        '
        'CH12
        '
        Me.CH12.Text = ""
        Me.CH12.Width = 0
        '
        'CH13
        '
        Me.CH13.Text = ""
        Me.CH13.Width = 0
        '
        'CH14
        '
        Me.CH14.Text = ""
        Me.CH14.Width = 0
        '
        'CH15
        '
        Me.CH15.Text = ""
        Me.CH15.Width = 0
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        Me.ImageList2.Images.SetKeyName(3, "")
        Me.ImageList2.Images.SetKeyName(4, "")
        Me.ImageList2.Images.SetKeyName(5, "")
        Me.ImageList2.Images.SetKeyName(6, "")
        Me.ImageList2.Images.SetKeyName(7, "")
        Me.ImageList2.Images.SetKeyName(8, "")
        Me.ImageList2.Images.SetKeyName(9, "")
        Me.ImageList2.Images.SetKeyName(10, "")
        Me.ImageList2.Images.SetKeyName(11, "")
        Me.ImageList2.Images.SetKeyName(12, "")
        Me.ImageList2.Images.SetKeyName(13, "")
        Me.ImageList2.Images.SetKeyName(14, "")
        Me.ImageList2.Images.SetKeyName(15, "")
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(8, 336)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(994, 20)
        Me.Label1.TabIndex = 121
        Me.Label1.Text = "~Infos zur Reporterstellung"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.GroupBoxErgebnis.Location = New System.Drawing.Point(8, 604)
        Me.GroupBoxErgebnis.Name = "GroupBoxErgebnis"
        Me.GroupBoxErgebnis.Size = New System.Drawing.Size(994, 31)
        Me.GroupBoxErgebnis.TabIndex = 118
        Me.GroupBoxErgebnis.TabStop = False
        '
        'ButtonErgGross
        '
        Me.ButtonErgGross.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonErgGross.Location = New System.Drawing.Point(779, 8)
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
        Me.LabelAusgabesprache1.Location = New System.Drawing.Point(807, 8)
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
        Me.Label0_0.Location = New System.Drawing.Point(8, 16)
        Me.Label0_0.Name = "Label0_0"
        Me.Label0_0.Size = New System.Drawing.Size(92, 20)
        Me.Label0_0.TabIndex = 40
        Me.Label0_0.Text = "~Bezeichnung"
        Me.Label0_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text0_0
        '
        Me.Text0_0.Location = New System.Drawing.Point(100, 16)
        Me.Text0_0.MaxLength = 80
        Me.Text0_0.Name = "Text0_0"
        Me.Text0_0.Size = New System.Drawing.Size(902, 20)
        Me.Text0_0.TabIndex = 0
        '
        'LabelNichtFreiInfo
        '
        Me.LabelNichtFreiInfo.AutoHeight = True
        Me.LabelNichtFreiInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelNichtFreiInfo.Flash = True
        Me.LabelNichtFreiInfo.FlashForeColor = System.Drawing.Color.Blue
        Me.LabelNichtFreiInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNichtFreiInfo.ForeColor = System.Drawing.Color.Red
        Me.LabelNichtFreiInfo.Location = New System.Drawing.Point(728, 52)
        Me.LabelNichtFreiInfo.Name = "LabelNichtFreiInfo"
        Me.LabelNichtFreiInfo.Size = New System.Drawing.Size(104, 19)
        Me.LabelNichtFreiInfo.TabIndex = 46
        Me.LabelNichtFreiInfo.Text = "~Meldungstext"
        Me.LabelNichtFreiInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelNichtFreiInfo.Visible = False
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
        Me.StatusBarPanelDateinamen.Width = 786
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
        Me.StatusBarPanelModulversion.MinWidth = 150
        Me.StatusBarPanelModulversion.Name = "StatusBarPanelModulversion"
        Me.StatusBarPanelModulversion.Width = 150
        '
        'LabelVeraltet
        '
        Me.LabelVeraltet.AutoSize = True
        Me.LabelVeraltet.BackColor = System.Drawing.Color.Yellow
        Me.LabelVeraltet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVeraltet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVeraltet.ForeColor = System.Drawing.Color.Red
        Me.LabelVeraltet.Location = New System.Drawing.Point(552, 16)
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
        Me.LabelRevision.Location = New System.Drawing.Point(516, 16)
        Me.LabelRevision.Name = "LabelRevision"
        Me.LabelRevision.Size = New System.Drawing.Size(24, 16)
        Me.LabelRevision.TabIndex = 41
        Me.LabelRevision.Text = "~..."
        Me.LabelRevision.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelRevision.Visible = False
        '
        'PF0
        '
        Me.PF0.BackColor = System.Drawing.Color.White
        Me.PF0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PF0.Image = CType(resources.GetObject("PF0.Image"), System.Drawing.Image)
        Me.PF0.Location = New System.Drawing.Point(936, 176)
        Me.PF0.Name = "PF0"
        Me.PF0.Size = New System.Drawing.Size(16, 10)
        Me.PF0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PF0.TabIndex = 47
        Me.PF0.TabStop = False
        Me.PF0.Visible = False
        '
        'PF1
        '
        Me.PF1.BackColor = System.Drawing.Color.White
        Me.PF1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PF1.Image = CType(resources.GetObject("PF1.Image"), System.Drawing.Image)
        Me.PF1.Location = New System.Drawing.Point(936, 200)
        Me.PF1.Name = "PF1"
        Me.PF1.Size = New System.Drawing.Size(16, 10)
        Me.PF1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PF1.TabIndex = 48
        Me.PF1.TabStop = False
        Me.PF1.Visible = False
        '
        'PF2
        '
        Me.PF2.BackColor = System.Drawing.Color.White
        Me.PF2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PF2.Image = CType(resources.GetObject("PF2.Image"), System.Drawing.Image)
        Me.PF2.Location = New System.Drawing.Point(936, 224)
        Me.PF2.Name = "PF2"
        Me.PF2.Size = New System.Drawing.Size(16, 10)
        Me.PF2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PF2.TabIndex = 49
        Me.PF2.TabStop = False
        Me.PF2.Visible = False
        '
        'PF3
        '
        Me.PF3.BackColor = System.Drawing.Color.White
        Me.PF3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PF3.Image = CType(resources.GetObject("PF3.Image"), System.Drawing.Image)
        Me.PF3.Location = New System.Drawing.Point(936, 248)
        Me.PF3.Name = "PF3"
        Me.PF3.Size = New System.Drawing.Size(16, 10)
        Me.PF3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PF3.TabIndex = 50
        Me.PF3.TabStop = False
        Me.PF3.Visible = False
        '
        'PF4
        '
        Me.PF4.BackColor = System.Drawing.Color.White
        Me.PF4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PF4.Image = CType(resources.GetObject("PF4.Image"), System.Drawing.Image)
        Me.PF4.Location = New System.Drawing.Point(936, 272)
        Me.PF4.Name = "PF4"
        Me.PF4.Size = New System.Drawing.Size(16, 10)
        Me.PF4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PF4.TabIndex = 51
        Me.PF4.TabStop = False
        Me.PF4.Visible = False
        '
        'PF5
        '
        Me.PF5.BackColor = System.Drawing.Color.White
        Me.PF5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PF5.Image = CType(resources.GetObject("PF5.Image"), System.Drawing.Image)
        Me.PF5.Location = New System.Drawing.Point(936, 296)
        Me.PF5.Name = "PF5"
        Me.PF5.Size = New System.Drawing.Size(16, 10)
        Me.PF5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PF5.TabIndex = 52
        Me.PF5.TabStop = False
        Me.PF5.Visible = False
        '
        'PF6
        '
        Me.PF6.BackColor = System.Drawing.Color.White
        Me.PF6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PF6.Image = CType(resources.GetObject("PF6.Image"), System.Drawing.Image)
        Me.PF6.Location = New System.Drawing.Point(936, 320)
        Me.PF6.Name = "PF6"
        Me.PF6.Size = New System.Drawing.Size(16, 10)
        Me.PF6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PF6.TabIndex = 53
        Me.PF6.TabStop = False
        Me.PF6.Visible = False
        '
        'PF7
        '
        Me.PF7.BackColor = System.Drawing.Color.White
        Me.PF7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PF7.Image = CType(resources.GetObject("PF7.Image"), System.Drawing.Image)
        Me.PF7.Location = New System.Drawing.Point(936, 344)
        Me.PF7.Name = "PF7"
        Me.PF7.Size = New System.Drawing.Size(16, 10)
        Me.PF7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PF7.TabIndex = 54
        Me.PF7.TabStop = False
        Me.PF7.Visible = False
        '
        'START
        '
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1008, 702)
        Me.Controls.Add(Me.PF7)
        Me.Controls.Add(Me.PF6)
        Me.Controls.Add(Me.PF5)
        Me.Controls.Add(Me.PF4)
        Me.Controls.Add(Me.PF3)
        Me.Controls.Add(Me.PF2)
        Me.Controls.Add(Me.PF1)
        Me.Controls.Add(Me.PF0)
        Me.Controls.Add(Me.LabelNichtFreiInfo)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LabelVeraltet)
        Me.Controls.Add(Me.LabelRevision)
        Me.Controls.Add(Me.ToolBar1)
        Me.Controls.Add(Me.StatusBar1)
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(1024, 740)
        Me.MinimumSize = New System.Drawing.Size(1024, 740)
        Me.Name = "START"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "~Start"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PF9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PF10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PF8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBWord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxErgebnis.ResumeLayout(False)
        CType(Me.PBErgebnisNO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBergebnisWARN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBErgebnisOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBErgebnisINFO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanelDateinamen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanelSpeicherstatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanelBerechnungsstatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanelModulversion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PF0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PF1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PF2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PF3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PF4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PF5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PF6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PF7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
