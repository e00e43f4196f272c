Partial Class sepdaten1
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(sepdaten1))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LabelPneumatik_DK = New System.Windows.Forms.Label()
        Me.LabelPneumatik_G = New System.Windows.Forms.Label()
        Me.LabelPneumatik_H1 = New System.Windows.Forms.Label()
        Me.LabelPneumatik_Berechnet = New System.Windows.Forms.Label()
        Me.LabelPneumatik_DKBerechnet = New System.Windows.Forms.Label()
        Me.LabelPneumatik_DiffDruck = New System.Windows.Forms.Label()
        Me.LabelPneumatik_FullyOpen = New System.Windows.Forms.Label()
        Me.LabelPneumatik_StartToOpen = New System.Windows.Forms.Label()
        Me.LabelPneumatik_FullyOpen_Prozent = New System.Windows.Forms.Label()
        Me.LabelPneumatik_StartToOpen_Prozent = New System.Windows.Forms.Label()
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GBPneumatikErgebnisse = New System.Windows.Forms.GroupBox()
        Me.LabelPneumatik_Dummy2 = New System.Windows.Forms.Label()
        Me.LabelPneumatik_Dummy1 = New System.Windows.Forms.Label()
        Me.GBPneumatik = New System.Windows.Forms.GroupBox()
        Me.Check0 = New System.Windows.Forms.CheckBox()
        Me.Text3_1 = New System.Windows.Forms.TextBox()
        Me.LabelUnit3_1 = New System.Windows.Forms.Label()
        Me.LabelText3_1 = New System.Windows.Forms.Label()
        Me.LabelText3_0 = New System.Windows.Forms.Label()
        Me.LabelUnit3_0 = New System.Windows.Forms.Label()
        Me.Text3_0 = New System.Windows.Forms.TextBox()
        Me.List1_4 = New System.Windows.Forms.ListBox()
        Me.GBFailSafeStatus = New System.Windows.Forms.GroupBox()
        Me.List1_3 = New System.Windows.Forms.ListBox()
        Me.GBMaterial = New System.Windows.Forms.GroupBox()
        Me.Label1_5 = New System.Windows.Forms.Label()
        Me.Label1_4 = New System.Windows.Forms.Label()
        Me.Label1_3 = New System.Windows.Forms.Label()
        Me.Label1_2 = New System.Windows.Forms.Label()
        Me.Label1_1 = New System.Windows.Forms.Label()
        Me.Label1_0 = New System.Windows.Forms.Label()
        Me.LabelM7 = New System.Windows.Forms.Label()
        Me.LabelM6 = New System.Windows.Forms.Label()
        Me.LabelM5 = New System.Windows.Forms.Label()
        Me.LabelM4 = New System.Windows.Forms.Label()
        Me.LabelM3 = New System.Windows.Forms.Label()
        Me.LabelM2 = New System.Windows.Forms.Label()
        Me.LabelM1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonInfoAN1 = New System.Windows.Forms.Button()
        Me.List2_0a = New System.Windows.Forms.ListBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Text1_2 = New System.Windows.Forms.TextBox()
        Me.Text1_1 = New System.Windows.Forms.TextBox()
        Me.Text1_0 = New System.Windows.Forms.TextBox()
        Me.List2_0 = New System.Windows.Forms.ListBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Text1_7 = New System.Windows.Forms.TextBox()
        Me.Text1_6 = New System.Windows.Forms.TextBox()
        Me.Text1_5 = New System.Windows.Forms.TextBox()
        Me.Text1_4 = New System.Windows.Forms.TextBox()
        Me.Text1_3 = New System.Windows.Forms.TextBox()
        Me.GBEFlansch = New System.Windows.Forms.GroupBox()
        Me.List1_2 = New System.Windows.Forms.ListBox()
        Me.GBKappe = New System.Windows.Forms.GroupBox()
        Me.List1_1 = New System.Windows.Forms.ListBox()
        Me.GBSitz = New System.Windows.Forms.GroupBox()
        Me.List1_0 = New System.Windows.Forms.ListBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabelPneumatik = New System.Windows.Forms.Label()
        Me.LabelZube5 = New System.Windows.Forms.Label()
        Me.LabelZube6 = New System.Windows.Forms.Label()
        Me.LabelFlangeE = New System.Windows.Forms.Label()
        Me.LabelCap = New System.Windows.Forms.Label()
        Me.LabelSeat = New System.Windows.Forms.Label()
        Me.LabelBlowdown = New System.Windows.Forms.Label()
        Me.LabelFailSafeStatus = New System.Windows.Forms.Label()
        Me.LabelDSA = New System.Windows.Forms.Label()
        Me.LabelInfo2 = New System.Windows.Forms.Label()
        Me.LabelDNE = New System.Windows.Forms.Label()
        Me.LabelDNA = New System.Windows.Forms.Label()
        Me.PBVentilStatus = New System.Windows.Forms.PictureBox()
        Me.LabelMatCodeM = New System.Windows.Forms.Label()
        Me.ButtonInfoAN = New System.Windows.Forms.Button()
        Me.LabelZube8 = New System.Windows.Forms.Label()
        Me.LabelZube7 = New System.Windows.Forms.Label()
        Me.LabelZube4 = New System.Windows.Forms.Label()
        Me.LabelZube3 = New System.Windows.Forms.Label()
        Me.LabelZube2 = New System.Windows.Forms.Label()
        Me.LabelZube1 = New System.Windows.Forms.Label()
        Me.LabelMatcodeMark = New System.Windows.Forms.Label()
        Me.LabelMatCode = New System.Windows.Forms.Label()
        Me.LabelStueckzahl = New System.Windows.Forms.Label()
        Me.LabelSKB = New System.Windows.Forms.Label()
        Me.LabelDSE = New System.Windows.Forms.Label()
        Me.LabelSerie = New System.Windows.Forms.Label()
        Me.GBZube = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.List2_1a = New System.Windows.Forms.ListBox()
        Me.C2_0 = New System.Windows.Forms.CheckBox()
        Me.Text2_0 = New System.Windows.Forms.TextBox()
        Me.C2_1 = New System.Windows.Forms.CheckBox()
        Me.Text2_1 = New System.Windows.Forms.TextBox()
        Me.C2_2 = New System.Windows.Forms.CheckBox()
        Me.Text2_2 = New System.Windows.Forms.TextBox()
        Me.C2_3 = New System.Windows.Forms.CheckBox()
        Me.Text2_3 = New System.Windows.Forms.TextBox()
        Me.C2_4 = New System.Windows.Forms.CheckBox()
        Me.Text2_4 = New System.Windows.Forms.TextBox()
        Me.C2_5 = New System.Windows.Forms.CheckBox()
        Me.Text2_5 = New System.Windows.Forms.TextBox()
        Me.C2_6 = New System.Windows.Forms.CheckBox()
        Me.Text2_6 = New System.Windows.Forms.TextBox()
        Me.C2_7 = New System.Windows.Forms.CheckBox()
        Me.Text2_7 = New System.Windows.Forms.TextBox()
        Me.List2_1 = New System.Windows.Forms.ListBox()
        Me.PanelInfo = New System.Windows.Forms.Panel()
        Me.RTB2 = New System.Windows.Forms.RichTextBox()
        Me.ButtonInfo = New System.Windows.Forms.Button()
        Me.RTB1 = New System.Windows.Forms.RichTextBox()
        Me.GroupBoxErgebnis = New System.Windows.Forms.GroupBox()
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
        Me.LabelSpezialVentilX = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.GBPneumatikErgebnisse.SuspendLayout()
        Me.GBPneumatik.SuspendLayout()
        Me.GBFailSafeStatus.SuspendLayout()
        Me.GBMaterial.SuspendLayout()
        Me.GBEFlansch.SuspendLayout()
        Me.GBKappe.SuspendLayout()
        Me.GBSitz.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PBVentilStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBZube.SuspendLayout()
        Me.PanelInfo.SuspendLayout()
        Me.GroupBoxErgebnis.SuspendLayout()
        CType(Me.PBergebnisOK1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBErgebnisNO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBergebnisWARN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBErgebnisOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBErgebnisINFO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'LabelPneumatik_DK
        '
        Me.LabelPneumatik_DK.BackColor = System.Drawing.Color.GreenYellow
        Me.LabelPneumatik_DK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPneumatik_DK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPneumatik_DK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPneumatik_DK.Location = New System.Drawing.Point(5, 15)
        Me.LabelPneumatik_DK.Name = "LabelPneumatik_DK"
        Me.LabelPneumatik_DK.Size = New System.Drawing.Size(30, 16)
        Me.LabelPneumatik_DK.TabIndex = 160
        Me.LabelPneumatik_DK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPneumatik_DK, "Kolbendurchmesser aus Datenbank [mm]")
        '
        'LabelPneumatik_G
        '
        Me.LabelPneumatik_G.BackColor = System.Drawing.Color.GreenYellow
        Me.LabelPneumatik_G.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPneumatik_G.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPneumatik_G.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPneumatik_G.Location = New System.Drawing.Point(65, 15)
        Me.LabelPneumatik_G.Name = "LabelPneumatik_G"
        Me.LabelPneumatik_G.Size = New System.Drawing.Size(30, 16)
        Me.LabelPneumatik_G.TabIndex = 159
        Me.LabelPneumatik_G.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPneumatik_G, "Gewicht")
        '
        'LabelPneumatik_H1
        '
        Me.LabelPneumatik_H1.BackColor = System.Drawing.Color.GreenYellow
        Me.LabelPneumatik_H1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPneumatik_H1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPneumatik_H1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPneumatik_H1.Location = New System.Drawing.Point(35, 15)
        Me.LabelPneumatik_H1.Name = "LabelPneumatik_H1"
        Me.LabelPneumatik_H1.Size = New System.Drawing.Size(30, 16)
        Me.LabelPneumatik_H1.TabIndex = 158
        Me.LabelPneumatik_H1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPneumatik_H1, "Mass H1")
        '
        'LabelPneumatik_Berechnet
        '
        Me.LabelPneumatik_Berechnet.BackColor = System.Drawing.Color.GreenYellow
        Me.LabelPneumatik_Berechnet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPneumatik_Berechnet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPneumatik_Berechnet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPneumatik_Berechnet.Location = New System.Drawing.Point(95, 15)
        Me.LabelPneumatik_Berechnet.Name = "LabelPneumatik_Berechnet"
        Me.LabelPneumatik_Berechnet.Size = New System.Drawing.Size(30, 16)
        Me.LabelPneumatik_Berechnet.TabIndex = 161
        Me.LabelPneumatik_Berechnet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPneumatik_Berechnet, "Berechnungsstatus 0=Nicht Berechnet , 1=Berechnet , 2=Default gewählt , 3=aus lis" & _
        "tbox gewählt")
        '
        'LabelPneumatik_DKBerechnet
        '
        Me.LabelPneumatik_DKBerechnet.BackColor = System.Drawing.Color.GreenYellow
        Me.LabelPneumatik_DKBerechnet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPneumatik_DKBerechnet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPneumatik_DKBerechnet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPneumatik_DKBerechnet.Location = New System.Drawing.Point(5, 31)
        Me.LabelPneumatik_DKBerechnet.Name = "LabelPneumatik_DKBerechnet"
        Me.LabelPneumatik_DKBerechnet.Size = New System.Drawing.Size(60, 16)
        Me.LabelPneumatik_DKBerechnet.TabIndex = 162
        Me.LabelPneumatik_DKBerechnet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPneumatik_DKBerechnet, "Kolbendurchmesser Berechnet [mm]")
        '
        'LabelPneumatik_DiffDruck
        '
        Me.LabelPneumatik_DiffDruck.BackColor = System.Drawing.Color.GreenYellow
        Me.LabelPneumatik_DiffDruck.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPneumatik_DiffDruck.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPneumatik_DiffDruck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPneumatik_DiffDruck.Location = New System.Drawing.Point(65, 31)
        Me.LabelPneumatik_DiffDruck.Name = "LabelPneumatik_DiffDruck"
        Me.LabelPneumatik_DiffDruck.Size = New System.Drawing.Size(60, 16)
        Me.LabelPneumatik_DiffDruck.TabIndex = 163
        Me.LabelPneumatik_DiffDruck.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPneumatik_DiffDruck, "Druck bei X % von Ansprechdruck")
        '
        'LabelPneumatik_FullyOpen
        '
        Me.LabelPneumatik_FullyOpen.BackColor = System.Drawing.Color.GreenYellow
        Me.LabelPneumatik_FullyOpen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPneumatik_FullyOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPneumatik_FullyOpen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPneumatik_FullyOpen.Location = New System.Drawing.Point(5, 47)
        Me.LabelPneumatik_FullyOpen.Name = "LabelPneumatik_FullyOpen"
        Me.LabelPneumatik_FullyOpen.Size = New System.Drawing.Size(60, 16)
        Me.LabelPneumatik_FullyOpen.TabIndex = 164
        Me.LabelPneumatik_FullyOpen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPneumatik_FullyOpen, "Fully open at system pressure")
        '
        'LabelPneumatik_StartToOpen
        '
        Me.LabelPneumatik_StartToOpen.BackColor = System.Drawing.Color.GreenYellow
        Me.LabelPneumatik_StartToOpen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPneumatik_StartToOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPneumatik_StartToOpen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPneumatik_StartToOpen.Location = New System.Drawing.Point(65, 47)
        Me.LabelPneumatik_StartToOpen.Name = "LabelPneumatik_StartToOpen"
        Me.LabelPneumatik_StartToOpen.Size = New System.Drawing.Size(60, 16)
        Me.LabelPneumatik_StartToOpen.TabIndex = 165
        Me.LabelPneumatik_StartToOpen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPneumatik_StartToOpen, "Start to open at pressure")
        '
        'LabelPneumatik_FullyOpen_Prozent
        '
        Me.LabelPneumatik_FullyOpen_Prozent.BackColor = System.Drawing.Color.GreenYellow
        Me.LabelPneumatik_FullyOpen_Prozent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPneumatik_FullyOpen_Prozent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPneumatik_FullyOpen_Prozent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPneumatik_FullyOpen_Prozent.Location = New System.Drawing.Point(5, 63)
        Me.LabelPneumatik_FullyOpen_Prozent.Name = "LabelPneumatik_FullyOpen_Prozent"
        Me.LabelPneumatik_FullyOpen_Prozent.Size = New System.Drawing.Size(60, 16)
        Me.LabelPneumatik_FullyOpen_Prozent.TabIndex = 166
        Me.LabelPneumatik_FullyOpen_Prozent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPneumatik_FullyOpen_Prozent, "Fully open at system pressure in %")
        '
        'LabelPneumatik_StartToOpen_Prozent
        '
        Me.LabelPneumatik_StartToOpen_Prozent.BackColor = System.Drawing.Color.GreenYellow
        Me.LabelPneumatik_StartToOpen_Prozent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPneumatik_StartToOpen_Prozent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPneumatik_StartToOpen_Prozent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPneumatik_StartToOpen_Prozent.Location = New System.Drawing.Point(65, 63)
        Me.LabelPneumatik_StartToOpen_Prozent.Name = "LabelPneumatik_StartToOpen_Prozent"
        Me.LabelPneumatik_StartToOpen_Prozent.Size = New System.Drawing.Size(60, 16)
        Me.LabelPneumatik_StartToOpen_Prozent.TabIndex = 167
        Me.LabelPneumatik_StartToOpen_Prozent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPneumatik_StartToOpen_Prozent, "Start to open at pressure in %")
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4})
        Me.ToolBar1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(1193, 46)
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
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 3
        Me.ToolBarButton4.Name = "ToolBarButton4"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "zurueck.ico")
        Me.ImageList1.Images.SetKeyName(1, "PfeilHoch.ico")
        Me.ImageList1.Images.SetKeyName(2, "PfeilTief.ico")
        Me.ImageList1.Images.SetKeyName(3, "")
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.GBPneumatikErgebnisse)
        Me.Panel1.Controls.Add(Me.GBPneumatik)
        Me.Panel1.Controls.Add(Me.GBFailSafeStatus)
        Me.Panel1.Controls.Add(Me.GBMaterial)
        Me.Panel1.Controls.Add(Me.GBEFlansch)
        Me.Panel1.Controls.Add(Me.GBKappe)
        Me.Panel1.Controls.Add(Me.GBSitz)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GBZube)
        Me.Panel1.Location = New System.Drawing.Point(5, 50)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(996, 619)
        Me.Panel1.TabIndex = 126
        '
        'GBPneumatikErgebnisse
        '
        Me.GBPneumatikErgebnisse.Controls.Add(Me.LabelPneumatik_Dummy2)
        Me.GBPneumatikErgebnisse.Controls.Add(Me.LabelPneumatik_Dummy1)
        Me.GBPneumatikErgebnisse.Controls.Add(Me.LabelPneumatik_StartToOpen_Prozent)
        Me.GBPneumatikErgebnisse.Controls.Add(Me.LabelPneumatik_FullyOpen_Prozent)
        Me.GBPneumatikErgebnisse.Controls.Add(Me.LabelPneumatik_StartToOpen)
        Me.GBPneumatikErgebnisse.Controls.Add(Me.LabelPneumatik_FullyOpen)
        Me.GBPneumatikErgebnisse.Controls.Add(Me.LabelPneumatik_H1)
        Me.GBPneumatikErgebnisse.Controls.Add(Me.LabelPneumatik_DiffDruck)
        Me.GBPneumatikErgebnisse.Controls.Add(Me.LabelPneumatik_G)
        Me.GBPneumatikErgebnisse.Controls.Add(Me.LabelPneumatik_DKBerechnet)
        Me.GBPneumatikErgebnisse.Controls.Add(Me.LabelPneumatik_DK)
        Me.GBPneumatikErgebnisse.Controls.Add(Me.LabelPneumatik_Berechnet)
        Me.GBPneumatikErgebnisse.Location = New System.Drawing.Point(687, -1)
        Me.GBPneumatikErgebnisse.Name = "GBPneumatikErgebnisse"
        Me.GBPneumatikErgebnisse.Size = New System.Drawing.Size(129, 98)
        Me.GBPneumatikErgebnisse.TabIndex = 164
        Me.GBPneumatikErgebnisse.TabStop = False
        Me.GBPneumatikErgebnisse.Text = "Pneumatik Ergebnisse"
        Me.GBPneumatikErgebnisse.Visible = False
        '
        'LabelPneumatik_Dummy2
        '
        Me.LabelPneumatik_Dummy2.BackColor = System.Drawing.Color.GreenYellow
        Me.LabelPneumatik_Dummy2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPneumatik_Dummy2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPneumatik_Dummy2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPneumatik_Dummy2.Location = New System.Drawing.Point(65, 79)
        Me.LabelPneumatik_Dummy2.Name = "LabelPneumatik_Dummy2"
        Me.LabelPneumatik_Dummy2.Size = New System.Drawing.Size(60, 16)
        Me.LabelPneumatik_Dummy2.TabIndex = 169
        Me.LabelPneumatik_Dummy2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelPneumatik_Dummy1
        '
        Me.LabelPneumatik_Dummy1.BackColor = System.Drawing.Color.GreenYellow
        Me.LabelPneumatik_Dummy1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPneumatik_Dummy1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPneumatik_Dummy1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPneumatik_Dummy1.Location = New System.Drawing.Point(5, 79)
        Me.LabelPneumatik_Dummy1.Name = "LabelPneumatik_Dummy1"
        Me.LabelPneumatik_Dummy1.Size = New System.Drawing.Size(60, 16)
        Me.LabelPneumatik_Dummy1.TabIndex = 168
        Me.LabelPneumatik_Dummy1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GBPneumatik
        '
        Me.GBPneumatik.Controls.Add(Me.Check0)
        Me.GBPneumatik.Controls.Add(Me.Text3_1)
        Me.GBPneumatik.Controls.Add(Me.LabelUnit3_1)
        Me.GBPneumatik.Controls.Add(Me.LabelText3_1)
        Me.GBPneumatik.Controls.Add(Me.LabelText3_0)
        Me.GBPneumatik.Controls.Add(Me.LabelUnit3_0)
        Me.GBPneumatik.Controls.Add(Me.Text3_0)
        Me.GBPneumatik.Controls.Add(Me.List1_4)
        Me.GBPneumatik.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBPneumatik.Location = New System.Drawing.Point(714, 104)
        Me.GBPneumatik.Name = "GBPneumatik"
        Me.GBPneumatik.Size = New System.Drawing.Size(276, 112)
        Me.GBPneumatik.TabIndex = 5
        Me.GBPneumatik.TabStop = False
        Me.GBPneumatik.Text = "~Pneumatik "
        '
        'Check0
        '
        Me.Check0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check0.Location = New System.Drawing.Point(8, 84)
        Me.Check0.Name = "Check0"
        Me.Check0.Size = New System.Drawing.Size(16, 20)
        Me.Check0.TabIndex = 158
        '
        'Text3_1
        '
        Me.Text3_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text3_1.Location = New System.Drawing.Point(192, 83)
        Me.Text3_1.MaxLength = 10
        Me.Text3_1.Name = "Text3_1"
        Me.Text3_1.Size = New System.Drawing.Size(42, 20)
        Me.Text3_1.TabIndex = 2
        Me.Text3_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelUnit3_1
        '
        Me.LabelUnit3_1.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit3_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit3_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUnit3_1.Location = New System.Drawing.Point(232, 83)
        Me.LabelUnit3_1.Name = "LabelUnit3_1"
        Me.LabelUnit3_1.Size = New System.Drawing.Size(38, 20)
        Me.LabelUnit3_1.TabIndex = 157
        Me.LabelUnit3_1.Text = "~%"
        Me.LabelUnit3_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelText3_1
        '
        Me.LabelText3_1.BackColor = System.Drawing.Color.Transparent
        Me.LabelText3_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelText3_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelText3_1.Location = New System.Drawing.Point(30, 83)
        Me.LabelText3_1.Name = "LabelText3_1"
        Me.LabelText3_1.Size = New System.Drawing.Size(162, 20)
        Me.LabelText3_1.TabIndex = 156
        Me.LabelText3_1.Text = "~Prozent vom Ansprechdruck"
        Me.LabelText3_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelText3_0
        '
        Me.LabelText3_0.BackColor = System.Drawing.Color.Transparent
        Me.LabelText3_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelText3_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelText3_0.Location = New System.Drawing.Point(172, 16)
        Me.LabelText3_0.Name = "LabelText3_0"
        Me.LabelText3_0.Size = New System.Drawing.Size(98, 40)
        Me.LabelText3_0.TabIndex = 155
        Me.LabelText3_0.Text = "~Druckluft versorgung"
        Me.LabelText3_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelUnit3_0
        '
        Me.LabelUnit3_0.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnit3_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelUnit3_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUnit3_0.Location = New System.Drawing.Point(224, 56)
        Me.LabelUnit3_0.Name = "LabelUnit3_0"
        Me.LabelUnit3_0.Size = New System.Drawing.Size(46, 20)
        Me.LabelUnit3_0.TabIndex = 154
        Me.LabelUnit3_0.Text = "~bara"
        Me.LabelUnit3_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text3_0
        '
        Me.Text3_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text3_0.Location = New System.Drawing.Point(172, 56)
        Me.Text3_0.MaxLength = 10
        Me.Text3_0.Name = "Text3_0"
        Me.Text3_0.Size = New System.Drawing.Size(54, 20)
        Me.Text3_0.TabIndex = 1
        Me.Text3_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'List1_4
        '
        Me.List1_4.BackColor = System.Drawing.Color.GreenYellow
        Me.List1_4.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1_4.ItemHeight = 14
        Me.List1_4.Location = New System.Drawing.Point(8, 16)
        Me.List1_4.Name = "List1_4"
        Me.List1_4.Size = New System.Drawing.Size(158, 60)
        Me.List1_4.TabIndex = 0
        '
        'GBFailSafeStatus
        '
        Me.GBFailSafeStatus.Controls.Add(Me.List1_3)
        Me.GBFailSafeStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBFailSafeStatus.Location = New System.Drawing.Point(512, 104)
        Me.GBFailSafeStatus.Name = "GBFailSafeStatus"
        Me.GBFailSafeStatus.Size = New System.Drawing.Size(200, 112)
        Me.GBFailSafeStatus.TabIndex = 4
        Me.GBFailSafeStatus.TabStop = False
        Me.GBFailSafeStatus.Text = "~Fail Safe Status"
        '
        'List1_3
        '
        Me.List1_3.BackColor = System.Drawing.Color.MistyRose
        Me.List1_3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1_3.ItemHeight = 14
        Me.List1_3.Location = New System.Drawing.Point(8, 16)
        Me.List1_3.Name = "List1_3"
        Me.List1_3.Size = New System.Drawing.Size(186, 60)
        Me.List1_3.TabIndex = 0
        '
        'GBMaterial
        '
        Me.GBMaterial.Controls.Add(Me.Label1_5)
        Me.GBMaterial.Controls.Add(Me.Label1_4)
        Me.GBMaterial.Controls.Add(Me.Label1_3)
        Me.GBMaterial.Controls.Add(Me.Label1_2)
        Me.GBMaterial.Controls.Add(Me.Label1_1)
        Me.GBMaterial.Controls.Add(Me.Label1_0)
        Me.GBMaterial.Controls.Add(Me.LabelM7)
        Me.GBMaterial.Controls.Add(Me.LabelM6)
        Me.GBMaterial.Controls.Add(Me.LabelM5)
        Me.GBMaterial.Controls.Add(Me.LabelM4)
        Me.GBMaterial.Controls.Add(Me.LabelM3)
        Me.GBMaterial.Controls.Add(Me.LabelM2)
        Me.GBMaterial.Controls.Add(Me.LabelM1)
        Me.GBMaterial.Controls.Add(Me.Label1)
        Me.GBMaterial.Controls.Add(Me.ButtonInfoAN1)
        Me.GBMaterial.Controls.Add(Me.List2_0a)
        Me.GBMaterial.Controls.Add(Me.Check1)
        Me.GBMaterial.Controls.Add(Me.Text1_2)
        Me.GBMaterial.Controls.Add(Me.Text1_1)
        Me.GBMaterial.Controls.Add(Me.Text1_0)
        Me.GBMaterial.Controls.Add(Me.List2_0)
        Me.GBMaterial.Controls.Add(Me.Check2)
        Me.GBMaterial.Controls.Add(Me.Text1_7)
        Me.GBMaterial.Controls.Add(Me.Text1_6)
        Me.GBMaterial.Controls.Add(Me.Text1_5)
        Me.GBMaterial.Controls.Add(Me.Text1_4)
        Me.GBMaterial.Controls.Add(Me.Text1_3)
        Me.GBMaterial.Location = New System.Drawing.Point(8, 224)
        Me.GBMaterial.Name = "GBMaterial"
        Me.GBMaterial.Size = New System.Drawing.Size(444, 386)
        Me.GBMaterial.TabIndex = 6
        Me.GBMaterial.TabStop = False
        Me.GBMaterial.Text = "~Material"
        '
        'Label1_5
        '
        Me.Label1_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_5.Location = New System.Drawing.Point(264, 364)
        Me.Label1_5.Name = "Label1_5"
        Me.Label1_5.Size = New System.Drawing.Size(172, 20)
        Me.Label1_5.TabIndex = 161
        Me.Label1_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1_5.Visible = False
        '
        'Label1_4
        '
        Me.Label1_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_4.Location = New System.Drawing.Point(264, 344)
        Me.Label1_4.Name = "Label1_4"
        Me.Label1_4.Size = New System.Drawing.Size(172, 20)
        Me.Label1_4.TabIndex = 160
        Me.Label1_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1_4.Visible = False
        '
        'Label1_3
        '
        Me.Label1_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_3.Location = New System.Drawing.Point(264, 324)
        Me.Label1_3.Name = "Label1_3"
        Me.Label1_3.Size = New System.Drawing.Size(172, 20)
        Me.Label1_3.TabIndex = 159
        Me.Label1_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1_3.Visible = False
        '
        'Label1_2
        '
        Me.Label1_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_2.Location = New System.Drawing.Point(264, 304)
        Me.Label1_2.Name = "Label1_2"
        Me.Label1_2.Size = New System.Drawing.Size(172, 20)
        Me.Label1_2.TabIndex = 158
        Me.Label1_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1_1
        '
        Me.Label1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_1.Location = New System.Drawing.Point(264, 284)
        Me.Label1_1.Name = "Label1_1"
        Me.Label1_1.Size = New System.Drawing.Size(172, 20)
        Me.Label1_1.TabIndex = 157
        Me.Label1_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1_0
        '
        Me.Label1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_0.Location = New System.Drawing.Point(264, 264)
        Me.Label1_0.Name = "Label1_0"
        Me.Label1_0.Size = New System.Drawing.Size(172, 20)
        Me.Label1_0.TabIndex = 156
        Me.Label1_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelM7
        '
        Me.LabelM7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabelM7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelM7.Location = New System.Drawing.Point(8, 364)
        Me.LabelM7.Name = "LabelM7"
        Me.LabelM7.Size = New System.Drawing.Size(84, 20)
        Me.LabelM7.TabIndex = 155
        Me.LabelM7.Text = "~Feder"
        Me.LabelM7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelM7.Visible = False
        '
        'LabelM6
        '
        Me.LabelM6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabelM6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelM6.Location = New System.Drawing.Point(8, 344)
        Me.LabelM6.Name = "LabelM6"
        Me.LabelM6.Size = New System.Drawing.Size(84, 20)
        Me.LabelM6.TabIndex = 154
        Me.LabelM6.Text = "~Faltenbalg"
        Me.LabelM6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelM6.Visible = False
        '
        'LabelM5
        '
        Me.LabelM5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabelM5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelM5.Location = New System.Drawing.Point(8, 324)
        Me.LabelM5.Name = "LabelM5"
        Me.LabelM5.Size = New System.Drawing.Size(84, 20)
        Me.LabelM5.TabIndex = 153
        Me.LabelM5.Text = "~Kegel"
        Me.LabelM5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelM5.Visible = False
        '
        'LabelM4
        '
        Me.LabelM4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelM4.Location = New System.Drawing.Point(8, 304)
        Me.LabelM4.Name = "LabelM4"
        Me.LabelM4.Size = New System.Drawing.Size(84, 20)
        Me.LabelM4.TabIndex = 152
        Me.LabelM4.Text = "~Eintrittsstutzen"
        Me.LabelM4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelM3
        '
        Me.LabelM3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelM3.Location = New System.Drawing.Point(8, 284)
        Me.LabelM3.Name = "LabelM3"
        Me.LabelM3.Size = New System.Drawing.Size(84, 20)
        Me.LabelM3.TabIndex = 151
        Me.LabelM3.Text = "~Federhaube"
        Me.LabelM3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelM2
        '
        Me.LabelM2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelM2.Location = New System.Drawing.Point(8, 264)
        Me.LabelM2.Name = "LabelM2"
        Me.LabelM2.Size = New System.Drawing.Size(84, 20)
        Me.LabelM2.TabIndex = 150
        Me.LabelM2.Text = "~Gehäuse"
        Me.LabelM2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelM1
        '
        Me.LabelM1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelM1.Location = New System.Drawing.Point(8, 244)
        Me.LabelM1.Name = "LabelM1"
        Me.LabelM1.Size = New System.Drawing.Size(84, 20)
        Me.LabelM1.TabIndex = 149
        Me.LabelM1.Text = "~Materialcode"
        Me.LabelM1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(9, 177)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(427, 28)
        Me.Label1.TabIndex = 148
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonInfoAN1
        '
        Me.ButtonInfoAN1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonInfoAN1.Image = CType(resources.GetObject("ButtonInfoAN1.Image"), System.Drawing.Image)
        Me.ButtonInfoAN1.Location = New System.Drawing.Point(8, 213)
        Me.ButtonInfoAN1.Name = "ButtonInfoAN1"
        Me.ButtonInfoAN1.Size = New System.Drawing.Size(28, 28)
        Me.ButtonInfoAN1.TabIndex = 146
        Me.ButtonInfoAN1.TabStop = False
        Me.ButtonInfoAN1.UseVisualStyleBackColor = False
        '
        'List2_0a
        '
        Me.List2_0a.BackColor = System.Drawing.Color.Yellow
        Me.List2_0a.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List2_0a.ItemHeight = 14
        Me.List2_0a.Location = New System.Drawing.Point(220, 64)
        Me.List2_0a.Name = "List2_0a"
        Me.List2_0a.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.List2_0a.Size = New System.Drawing.Size(512, 88)
        Me.List2_0a.TabIndex = 145
        Me.List2_0a.Visible = False
        '
        'Check1
        '
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(276, 217)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(160, 20)
        Me.Check1.TabIndex = 2
        Me.Check1.Text = "~Marker für Materialcode"
        '
        'Text1_2
        '
        Me.Text1_2.Location = New System.Drawing.Point(92, 264)
        Me.Text1_2.MaxLength = 40
        Me.Text1_2.Name = "Text1_2"
        Me.Text1_2.Size = New System.Drawing.Size(172, 20)
        Me.Text1_2.TabIndex = 5
        '
        'Text1_1
        '
        Me.Text1_1.Location = New System.Drawing.Point(120, 244)
        Me.Text1_1.MaxLength = 80
        Me.Text1_1.Name = "Text1_1"
        Me.Text1_1.Size = New System.Drawing.Size(316, 20)
        Me.Text1_1.TabIndex = 4
        '
        'Text1_0
        '
        Me.Text1_0.BackColor = System.Drawing.Color.Gold
        Me.Text1_0.Location = New System.Drawing.Point(92, 244)
        Me.Text1_0.MaxLength = 2
        Me.Text1_0.Name = "Text1_0"
        Me.Text1_0.Size = New System.Drawing.Size(28, 20)
        Me.Text1_0.TabIndex = 3
        Me.Text1_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'List2_0
        '
        Me.List2_0.BackColor = System.Drawing.Color.LightYellow
        Me.List2_0.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.List2_0.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List2_0.ItemHeight = 14
        Me.List2_0.Location = New System.Drawing.Point(8, 16)
        Me.List2_0.Name = "List2_0"
        Me.List2_0.Size = New System.Drawing.Size(428, 158)
        Me.List2_0.TabIndex = 0
        '
        'Check2
        '
        Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check2.Location = New System.Drawing.Point(52, 217)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(212, 20)
        Me.Check2.TabIndex = 1
        Me.Check2.Text = "~Eingegebene Werkstoffe verwenden"
        '
        'Text1_7
        '
        Me.Text1_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Text1_7.Location = New System.Drawing.Point(92, 364)
        Me.Text1_7.MaxLength = 40
        Me.Text1_7.Name = "Text1_7"
        Me.Text1_7.Size = New System.Drawing.Size(172, 20)
        Me.Text1_7.TabIndex = 10
        Me.Text1_7.Visible = False
        '
        'Text1_6
        '
        Me.Text1_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Text1_6.Location = New System.Drawing.Point(92, 344)
        Me.Text1_6.MaxLength = 40
        Me.Text1_6.Name = "Text1_6"
        Me.Text1_6.Size = New System.Drawing.Size(172, 20)
        Me.Text1_6.TabIndex = 9
        Me.Text1_6.Visible = False
        '
        'Text1_5
        '
        Me.Text1_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Text1_5.Location = New System.Drawing.Point(92, 324)
        Me.Text1_5.MaxLength = 40
        Me.Text1_5.Name = "Text1_5"
        Me.Text1_5.Size = New System.Drawing.Size(172, 20)
        Me.Text1_5.TabIndex = 8
        Me.Text1_5.Visible = False
        '
        'Text1_4
        '
        Me.Text1_4.Location = New System.Drawing.Point(92, 304)
        Me.Text1_4.MaxLength = 40
        Me.Text1_4.Name = "Text1_4"
        Me.Text1_4.Size = New System.Drawing.Size(172, 20)
        Me.Text1_4.TabIndex = 7
        '
        'Text1_3
        '
        Me.Text1_3.Location = New System.Drawing.Point(92, 284)
        Me.Text1_3.MaxLength = 40
        Me.Text1_3.Name = "Text1_3"
        Me.Text1_3.Size = New System.Drawing.Size(172, 20)
        Me.Text1_3.TabIndex = 6
        '
        'GBEFlansch
        '
        Me.GBEFlansch.Controls.Add(Me.List1_2)
        Me.GBEFlansch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBEFlansch.Location = New System.Drawing.Point(108, 106)
        Me.GBEFlansch.Name = "GBEFlansch"
        Me.GBEFlansch.Size = New System.Drawing.Size(200, 110)
        Me.GBEFlansch.TabIndex = 2
        Me.GBEFlansch.TabStop = False
        Me.GBEFlansch.Text = "~Eintrittsflansch"
        '
        'List1_2
        '
        Me.List1_2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1_2.ItemHeight = 14
        Me.List1_2.Location = New System.Drawing.Point(8, 16)
        Me.List1_2.Name = "List1_2"
        Me.List1_2.Size = New System.Drawing.Size(186, 60)
        Me.List1_2.TabIndex = 0
        '
        'GBKappe
        '
        Me.GBKappe.Controls.Add(Me.List1_1)
        Me.GBKappe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBKappe.Location = New System.Drawing.Point(8, 104)
        Me.GBKappe.Name = "GBKappe"
        Me.GBKappe.Size = New System.Drawing.Size(171, 112)
        Me.GBKappe.TabIndex = 1
        Me.GBKappe.TabStop = False
        Me.GBKappe.Text = "~Kappe"
        Me.GBKappe.Visible = False
        '
        'List1_1
        '
        Me.List1_1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1_1.ItemHeight = 14
        Me.List1_1.Location = New System.Drawing.Point(8, 16)
        Me.List1_1.Name = "List1_1"
        Me.List1_1.Size = New System.Drawing.Size(84, 60)
        Me.List1_1.TabIndex = 0
        '
        'GBSitz
        '
        Me.GBSitz.Controls.Add(Me.List1_0)
        Me.GBSitz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBSitz.Location = New System.Drawing.Point(310, 106)
        Me.GBSitz.Name = "GBSitz"
        Me.GBSitz.Size = New System.Drawing.Size(200, 110)
        Me.GBSitz.TabIndex = 3
        Me.GBSitz.TabStop = False
        Me.GBSitz.Text = "~Sitz"
        '
        'List1_0
        '
        Me.List1_0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1_0.ItemHeight = 14
        Me.List1_0.Location = New System.Drawing.Point(8, 16)
        Me.List1_0.Name = "List1_0"
        Me.List1_0.Size = New System.Drawing.Size(186, 60)
        Me.List1_0.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelPneumatik)
        Me.GroupBox1.Controls.Add(Me.LabelZube5)
        Me.GroupBox1.Controls.Add(Me.LabelZube6)
        Me.GroupBox1.Controls.Add(Me.LabelFlangeE)
        Me.GroupBox1.Controls.Add(Me.LabelCap)
        Me.GroupBox1.Controls.Add(Me.LabelSeat)
        Me.GroupBox1.Controls.Add(Me.LabelBlowdown)
        Me.GroupBox1.Controls.Add(Me.LabelFailSafeStatus)
        Me.GroupBox1.Controls.Add(Me.LabelDSA)
        Me.GroupBox1.Controls.Add(Me.LabelInfo2)
        Me.GroupBox1.Controls.Add(Me.LabelDNE)
        Me.GroupBox1.Controls.Add(Me.LabelDNA)
        Me.GroupBox1.Controls.Add(Me.PBVentilStatus)
        Me.GroupBox1.Controls.Add(Me.LabelMatCodeM)
        Me.GroupBox1.Controls.Add(Me.ButtonInfoAN)
        Me.GroupBox1.Controls.Add(Me.LabelZube8)
        Me.GroupBox1.Controls.Add(Me.LabelZube7)
        Me.GroupBox1.Controls.Add(Me.LabelZube4)
        Me.GroupBox1.Controls.Add(Me.LabelZube3)
        Me.GroupBox1.Controls.Add(Me.LabelZube2)
        Me.GroupBox1.Controls.Add(Me.LabelZube1)
        Me.GroupBox1.Controls.Add(Me.LabelMatcodeMark)
        Me.GroupBox1.Controls.Add(Me.LabelMatCode)
        Me.GroupBox1.Controls.Add(Me.LabelStueckzahl)
        Me.GroupBox1.Controls.Add(Me.LabelSKB)
        Me.GroupBox1.Controls.Add(Me.LabelDSE)
        Me.GroupBox1.Controls.Add(Me.LabelSerie)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(980, 90)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "~Gewähltes Ventil"
        '
        'LabelPneumatik
        '
        Me.LabelPneumatik.BackColor = System.Drawing.Color.GreenYellow
        Me.LabelPneumatik.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPneumatik.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPneumatik.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPneumatik.Location = New System.Drawing.Point(818, 20)
        Me.LabelPneumatik.Name = "LabelPneumatik"
        Me.LabelPneumatik.Size = New System.Drawing.Size(120, 24)
        Me.LabelPneumatik.TabIndex = 33
        Me.LabelPneumatik.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelZube5
        '
        Me.LabelZube5.BackColor = System.Drawing.Color.Thistle
        Me.LabelZube5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelZube5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelZube5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelZube5.Location = New System.Drawing.Point(532, 48)
        Me.LabelZube5.Name = "LabelZube5"
        Me.LabelZube5.Size = New System.Drawing.Size(66, 24)
        Me.LabelZube5.TabIndex = 16
        Me.LabelZube5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelZube6
        '
        Me.LabelZube6.BackColor = System.Drawing.Color.Thistle
        Me.LabelZube6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelZube6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelZube6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelZube6.Location = New System.Drawing.Point(600, 48)
        Me.LabelZube6.Name = "LabelZube6"
        Me.LabelZube6.Size = New System.Drawing.Size(66, 24)
        Me.LabelZube6.TabIndex = 17
        Me.LabelZube6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelFlangeE
        '
        Me.LabelFlangeE.BackColor = System.Drawing.Color.PaleTurquoise
        Me.LabelFlangeE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelFlangeE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFlangeE.Location = New System.Drawing.Point(402, 61)
        Me.LabelFlangeE.Name = "LabelFlangeE"
        Me.LabelFlangeE.Size = New System.Drawing.Size(24, 24)
        Me.LabelFlangeE.TabIndex = 11
        Me.LabelFlangeE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelFlangeE.Visible = False
        '
        'LabelCap
        '
        Me.LabelCap.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.LabelCap.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCap.Location = New System.Drawing.Point(372, 61)
        Me.LabelCap.Name = "LabelCap"
        Me.LabelCap.Size = New System.Drawing.Size(24, 24)
        Me.LabelCap.TabIndex = 10
        Me.LabelCap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelCap.Visible = False
        '
        'LabelSeat
        '
        Me.LabelSeat.BackColor = System.Drawing.Color.Honeydew
        Me.LabelSeat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSeat.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSeat.Location = New System.Drawing.Point(342, 61)
        Me.LabelSeat.Name = "LabelSeat"
        Me.LabelSeat.Size = New System.Drawing.Size(24, 24)
        Me.LabelSeat.TabIndex = 9
        Me.LabelSeat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelSeat.Visible = False
        '
        'LabelBlowdown
        '
        Me.LabelBlowdown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBlowdown.Location = New System.Drawing.Point(47, 48)
        Me.LabelBlowdown.Name = "LabelBlowdown"
        Me.LabelBlowdown.Size = New System.Drawing.Size(589, 20)
        Me.LabelBlowdown.TabIndex = 157
        Me.LabelBlowdown.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelFailSafeStatus
        '
        Me.LabelFailSafeStatus.BackColor = System.Drawing.Color.MistyRose
        Me.LabelFailSafeStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelFailSafeStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFailSafeStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelFailSafeStatus.Location = New System.Drawing.Point(473, 20)
        Me.LabelFailSafeStatus.Name = "LabelFailSafeStatus"
        Me.LabelFailSafeStatus.Size = New System.Drawing.Size(53, 24)
        Me.LabelFailSafeStatus.TabIndex = 32
        Me.LabelFailSafeStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDSA
        '
        Me.LabelDSA.BackColor = System.Drawing.Color.Snow
        Me.LabelDSA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDSA.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDSA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelDSA.Location = New System.Drawing.Point(414, 20)
        Me.LabelDSA.Name = "LabelDSA"
        Me.LabelDSA.Size = New System.Drawing.Size(53, 24)
        Me.LabelDSA.TabIndex = 31
        Me.LabelDSA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelInfo2
        '
        Me.LabelInfo2.BackColor = System.Drawing.Color.Yellow
        Me.LabelInfo2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelInfo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo2.ForeColor = System.Drawing.Color.Red
        Me.LabelInfo2.Location = New System.Drawing.Point(953, 49)
        Me.LabelInfo2.Name = "LabelInfo2"
        Me.LabelInfo2.Size = New System.Drawing.Size(815, 36)
        Me.LabelInfo2.TabIndex = 25
        Me.LabelInfo2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelInfo2.Visible = False
        '
        'LabelDNE
        '
        Me.LabelDNE.BackColor = System.Drawing.Color.Snow
        Me.LabelDNE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDNE.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDNE.Location = New System.Drawing.Point(224, 20)
        Me.LabelDNE.Name = "LabelDNE"
        Me.LabelDNE.Size = New System.Drawing.Size(70, 24)
        Me.LabelDNE.TabIndex = 26
        Me.LabelDNE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDNA
        '
        Me.LabelDNA.BackColor = System.Drawing.Color.Snow
        Me.LabelDNA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDNA.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDNA.Location = New System.Drawing.Point(295, 20)
        Me.LabelDNA.Name = "LabelDNA"
        Me.LabelDNA.Size = New System.Drawing.Size(53, 24)
        Me.LabelDNA.TabIndex = 29
        Me.LabelDNA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PBVentilStatus
        '
        Me.PBVentilStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBVentilStatus.Location = New System.Drawing.Point(946, 20)
        Me.PBVentilStatus.Name = "PBVentilStatus"
        Me.PBVentilStatus.Size = New System.Drawing.Size(24, 24)
        Me.PBVentilStatus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBVentilStatus.TabIndex = 24
        Me.PBVentilStatus.TabStop = False
        '
        'LabelMatCodeM
        '
        Me.LabelMatCodeM.BackColor = System.Drawing.Color.Gold
        Me.LabelMatCodeM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelMatCodeM.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMatCodeM.Location = New System.Drawing.Point(68, 60)
        Me.LabelMatCodeM.Name = "LabelMatCodeM"
        Me.LabelMatCodeM.Size = New System.Drawing.Size(32, 24)
        Me.LabelMatCodeM.TabIndex = 20
        Me.LabelMatCodeM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonInfoAN
        '
        Me.ButtonInfoAN.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonInfoAN.Image = CType(resources.GetObject("ButtonInfoAN.Image"), System.Drawing.Image)
        Me.ButtonInfoAN.Location = New System.Drawing.Point(8, 56)
        Me.ButtonInfoAN.Name = "ButtonInfoAN"
        Me.ButtonInfoAN.Size = New System.Drawing.Size(28, 28)
        Me.ButtonInfoAN.TabIndex = 2
        Me.ButtonInfoAN.TabStop = False
        Me.ButtonInfoAN.UseVisualStyleBackColor = False
        '
        'LabelZube8
        '
        Me.LabelZube8.BackColor = System.Drawing.Color.Thistle
        Me.LabelZube8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelZube8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelZube8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelZube8.Location = New System.Drawing.Point(736, 48)
        Me.LabelZube8.Name = "LabelZube8"
        Me.LabelZube8.Size = New System.Drawing.Size(66, 24)
        Me.LabelZube8.TabIndex = 19
        Me.LabelZube8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelZube7
        '
        Me.LabelZube7.BackColor = System.Drawing.Color.Thistle
        Me.LabelZube7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelZube7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelZube7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelZube7.Location = New System.Drawing.Point(668, 48)
        Me.LabelZube7.Name = "LabelZube7"
        Me.LabelZube7.Size = New System.Drawing.Size(66, 24)
        Me.LabelZube7.TabIndex = 18
        Me.LabelZube7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelZube4
        '
        Me.LabelZube4.BackColor = System.Drawing.Color.Thistle
        Me.LabelZube4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelZube4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelZube4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelZube4.Location = New System.Drawing.Point(736, 20)
        Me.LabelZube4.Name = "LabelZube4"
        Me.LabelZube4.Size = New System.Drawing.Size(66, 24)
        Me.LabelZube4.TabIndex = 15
        Me.LabelZube4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelZube3
        '
        Me.LabelZube3.BackColor = System.Drawing.Color.Thistle
        Me.LabelZube3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelZube3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelZube3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelZube3.Location = New System.Drawing.Point(668, 20)
        Me.LabelZube3.Name = "LabelZube3"
        Me.LabelZube3.Size = New System.Drawing.Size(66, 24)
        Me.LabelZube3.TabIndex = 14
        Me.LabelZube3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelZube2
        '
        Me.LabelZube2.BackColor = System.Drawing.Color.Thistle
        Me.LabelZube2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelZube2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelZube2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelZube2.Location = New System.Drawing.Point(600, 20)
        Me.LabelZube2.Name = "LabelZube2"
        Me.LabelZube2.Size = New System.Drawing.Size(66, 24)
        Me.LabelZube2.TabIndex = 13
        Me.LabelZube2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelZube1
        '
        Me.LabelZube1.BackColor = System.Drawing.Color.Thistle
        Me.LabelZube1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelZube1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelZube1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelZube1.Location = New System.Drawing.Point(532, 20)
        Me.LabelZube1.Name = "LabelZube1"
        Me.LabelZube1.Size = New System.Drawing.Size(66, 24)
        Me.LabelZube1.TabIndex = 12
        Me.LabelZube1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelMatcodeMark
        '
        Me.LabelMatcodeMark.BackColor = System.Drawing.Color.LightYellow
        Me.LabelMatcodeMark.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelMatcodeMark.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMatcodeMark.Location = New System.Drawing.Point(385, 20)
        Me.LabelMatcodeMark.Name = "LabelMatcodeMark"
        Me.LabelMatcodeMark.Size = New System.Drawing.Size(24, 24)
        Me.LabelMatcodeMark.TabIndex = 8
        Me.LabelMatcodeMark.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelMatCode
        '
        Me.LabelMatCode.BackColor = System.Drawing.Color.LightYellow
        Me.LabelMatCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelMatCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMatCode.Location = New System.Drawing.Point(353, 20)
        Me.LabelMatCode.Name = "LabelMatCode"
        Me.LabelMatCode.Size = New System.Drawing.Size(32, 24)
        Me.LabelMatCode.TabIndex = 7
        Me.LabelMatCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelStueckzahl
        '
        Me.LabelStueckzahl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStueckzahl.Location = New System.Drawing.Point(8, 20)
        Me.LabelStueckzahl.Name = "LabelStueckzahl"
        Me.LabelStueckzahl.Size = New System.Drawing.Size(33, 28)
        Me.LabelStueckzahl.TabIndex = 0
        Me.LabelStueckzahl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSKB
        '
        Me.LabelSKB.BackColor = System.Drawing.Color.Snow
        Me.LabelSKB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSKB.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSKB.Location = New System.Drawing.Point(165, 20)
        Me.LabelSKB.Name = "LabelSKB"
        Me.LabelSKB.Size = New System.Drawing.Size(53, 24)
        Me.LabelSKB.TabIndex = 5
        Me.LabelSKB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDSE
        '
        Me.LabelDSE.BackColor = System.Drawing.Color.Snow
        Me.LabelDSE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDSE.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDSE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelDSE.Location = New System.Drawing.Point(106, 20)
        Me.LabelDSE.Name = "LabelDSE"
        Me.LabelDSE.Size = New System.Drawing.Size(53, 24)
        Me.LabelDSE.TabIndex = 4
        Me.LabelDSE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSerie
        '
        Me.LabelSerie.BackColor = System.Drawing.Color.Snow
        Me.LabelSerie.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSerie.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSerie.Location = New System.Drawing.Point(47, 20)
        Me.LabelSerie.Name = "LabelSerie"
        Me.LabelSerie.Size = New System.Drawing.Size(53, 24)
        Me.LabelSerie.TabIndex = 1
        Me.LabelSerie.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GBZube
        '
        Me.GBZube.Controls.Add(Me.Label4)
        Me.GBZube.Controls.Add(Me.List2_1a)
        Me.GBZube.Controls.Add(Me.C2_0)
        Me.GBZube.Controls.Add(Me.Text2_0)
        Me.GBZube.Controls.Add(Me.C2_1)
        Me.GBZube.Controls.Add(Me.Text2_1)
        Me.GBZube.Controls.Add(Me.C2_2)
        Me.GBZube.Controls.Add(Me.Text2_2)
        Me.GBZube.Controls.Add(Me.C2_3)
        Me.GBZube.Controls.Add(Me.Text2_3)
        Me.GBZube.Controls.Add(Me.C2_4)
        Me.GBZube.Controls.Add(Me.Text2_4)
        Me.GBZube.Controls.Add(Me.C2_5)
        Me.GBZube.Controls.Add(Me.Text2_5)
        Me.GBZube.Controls.Add(Me.C2_6)
        Me.GBZube.Controls.Add(Me.Text2_6)
        Me.GBZube.Controls.Add(Me.C2_7)
        Me.GBZube.Controls.Add(Me.Text2_7)
        Me.GBZube.Controls.Add(Me.List2_1)
        Me.GBZube.Location = New System.Drawing.Point(460, 224)
        Me.GBZube.Name = "GBZube"
        Me.GBZube.Size = New System.Drawing.Size(528, 386)
        Me.GBZube.TabIndex = 7
        Me.GBZube.TabStop = False
        Me.GBZube.Text = "~Ventilausführung / Zubehör"
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(8, 177)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(514, 28)
        Me.Label4.TabIndex = 149
        Me.Label4.Text = "Label4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'List2_1a
        '
        Me.List2_1a.BackColor = System.Drawing.Color.Yellow
        Me.List2_1a.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List2_1a.ItemHeight = 14
        Me.List2_1a.Location = New System.Drawing.Point(268, 46)
        Me.List2_1a.Name = "List2_1a"
        Me.List2_1a.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.List2_1a.Size = New System.Drawing.Size(512, 88)
        Me.List2_1a.TabIndex = 18
        Me.List2_1a.Visible = False
        '
        'C2_0
        '
        Me.C2_0.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.C2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C2_0.Location = New System.Drawing.Point(8, 356)
        Me.C2_0.Name = "C2_0"
        Me.C2_0.Size = New System.Drawing.Size(16, 20)
        Me.C2_0.TabIndex = 15
        Me.C2_0.TabStop = False
        '
        'Text2_0
        '
        Me.Text2_0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2_0.Location = New System.Drawing.Point(28, 356)
        Me.Text2_0.MaxLength = 70
        Me.Text2_0.Name = "Text2_0"
        Me.Text2_0.Size = New System.Drawing.Size(492, 20)
        Me.Text2_0.TabIndex = 16
        '
        'C2_1
        '
        Me.C2_1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.C2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C2_1.Location = New System.Drawing.Point(8, 336)
        Me.C2_1.Name = "C2_1"
        Me.C2_1.Size = New System.Drawing.Size(16, 20)
        Me.C2_1.TabIndex = 13
        Me.C2_1.TabStop = False
        '
        'Text2_1
        '
        Me.Text2_1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2_1.Location = New System.Drawing.Point(28, 336)
        Me.Text2_1.MaxLength = 70
        Me.Text2_1.Name = "Text2_1"
        Me.Text2_1.Size = New System.Drawing.Size(492, 20)
        Me.Text2_1.TabIndex = 14
        '
        'C2_2
        '
        Me.C2_2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.C2_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C2_2.Location = New System.Drawing.Point(8, 316)
        Me.C2_2.Name = "C2_2"
        Me.C2_2.Size = New System.Drawing.Size(16, 20)
        Me.C2_2.TabIndex = 11
        Me.C2_2.TabStop = False
        '
        'Text2_2
        '
        Me.Text2_2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2_2.Location = New System.Drawing.Point(28, 316)
        Me.Text2_2.MaxLength = 70
        Me.Text2_2.Name = "Text2_2"
        Me.Text2_2.Size = New System.Drawing.Size(492, 20)
        Me.Text2_2.TabIndex = 12
        '
        'C2_3
        '
        Me.C2_3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.C2_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C2_3.Location = New System.Drawing.Point(8, 296)
        Me.C2_3.Name = "C2_3"
        Me.C2_3.Size = New System.Drawing.Size(16, 20)
        Me.C2_3.TabIndex = 9
        Me.C2_3.TabStop = False
        '
        'Text2_3
        '
        Me.Text2_3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2_3.Location = New System.Drawing.Point(28, 296)
        Me.Text2_3.MaxLength = 70
        Me.Text2_3.Name = "Text2_3"
        Me.Text2_3.Size = New System.Drawing.Size(492, 20)
        Me.Text2_3.TabIndex = 10
        '
        'C2_4
        '
        Me.C2_4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.C2_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C2_4.Location = New System.Drawing.Point(8, 276)
        Me.C2_4.Name = "C2_4"
        Me.C2_4.Size = New System.Drawing.Size(16, 20)
        Me.C2_4.TabIndex = 7
        Me.C2_4.TabStop = False
        '
        'Text2_4
        '
        Me.Text2_4.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2_4.Location = New System.Drawing.Point(28, 276)
        Me.Text2_4.MaxLength = 70
        Me.Text2_4.Name = "Text2_4"
        Me.Text2_4.Size = New System.Drawing.Size(492, 20)
        Me.Text2_4.TabIndex = 8
        '
        'C2_5
        '
        Me.C2_5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.C2_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C2_5.Location = New System.Drawing.Point(8, 256)
        Me.C2_5.Name = "C2_5"
        Me.C2_5.Size = New System.Drawing.Size(16, 20)
        Me.C2_5.TabIndex = 5
        Me.C2_5.TabStop = False
        '
        'Text2_5
        '
        Me.Text2_5.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2_5.Location = New System.Drawing.Point(28, 256)
        Me.Text2_5.MaxLength = 70
        Me.Text2_5.Name = "Text2_5"
        Me.Text2_5.Size = New System.Drawing.Size(492, 20)
        Me.Text2_5.TabIndex = 6
        '
        'C2_6
        '
        Me.C2_6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.C2_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C2_6.Location = New System.Drawing.Point(8, 236)
        Me.C2_6.Name = "C2_6"
        Me.C2_6.Size = New System.Drawing.Size(16, 20)
        Me.C2_6.TabIndex = 3
        Me.C2_6.TabStop = False
        '
        'Text2_6
        '
        Me.Text2_6.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2_6.Location = New System.Drawing.Point(28, 236)
        Me.Text2_6.MaxLength = 70
        Me.Text2_6.Name = "Text2_6"
        Me.Text2_6.Size = New System.Drawing.Size(492, 20)
        Me.Text2_6.TabIndex = 4
        '
        'C2_7
        '
        Me.C2_7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.C2_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C2_7.Location = New System.Drawing.Point(8, 216)
        Me.C2_7.Name = "C2_7"
        Me.C2_7.Size = New System.Drawing.Size(16, 20)
        Me.C2_7.TabIndex = 1
        Me.C2_7.TabStop = False
        '
        'Text2_7
        '
        Me.Text2_7.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2_7.Location = New System.Drawing.Point(28, 216)
        Me.Text2_7.MaxLength = 70
        Me.Text2_7.Name = "Text2_7"
        Me.Text2_7.Size = New System.Drawing.Size(492, 20)
        Me.Text2_7.TabIndex = 2
        '
        'List2_1
        '
        Me.List2_1.BackColor = System.Drawing.Color.Thistle
        Me.List2_1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List2_1.ItemHeight = 14
        Me.List2_1.Location = New System.Drawing.Point(8, 16)
        Me.List2_1.Name = "List2_1"
        Me.List2_1.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.List2_1.Size = New System.Drawing.Size(512, 158)
        Me.List2_1.TabIndex = 0
        '
        'PanelInfo
        '
        Me.PanelInfo.BackColor = System.Drawing.Color.Transparent
        Me.PanelInfo.BackgroundImage = CType(resources.GetObject("PanelInfo.BackgroundImage"), System.Drawing.Image)
        Me.PanelInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelInfo.Controls.Add(Me.RTB2)
        Me.PanelInfo.Controls.Add(Me.ButtonInfo)
        Me.PanelInfo.Controls.Add(Me.RTB1)
        Me.PanelInfo.Controls.Add(Me.GroupBoxErgebnis)
        Me.PanelInfo.Location = New System.Drawing.Point(1053, 276)
        Me.PanelInfo.Name = "PanelInfo"
        Me.PanelInfo.Size = New System.Drawing.Size(952, 528)
        Me.PanelInfo.TabIndex = 128
        Me.PanelInfo.Visible = False
        '
        'RTB2
        '
        Me.RTB2.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RTB2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RTB2.Location = New System.Drawing.Point(8, 272)
        Me.RTB2.Name = "RTB2"
        Me.RTB2.ReadOnly = True
        Me.RTB2.Size = New System.Drawing.Size(932, 216)
        Me.RTB2.TabIndex = 129
        Me.RTB2.TabStop = False
        Me.RTB2.Text = ""
        Me.RTB2.WordWrap = False
        '
        'ButtonInfo
        '
        Me.ButtonInfo.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonInfo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonInfo.Location = New System.Drawing.Point(8, 8)
        Me.ButtonInfo.Name = "ButtonInfo"
        Me.ButtonInfo.Size = New System.Drawing.Size(124, 28)
        Me.ButtonInfo.TabIndex = 128
        Me.ButtonInfo.Text = "~Info schliessen"
        Me.ButtonInfo.UseVisualStyleBackColor = False
        '
        'RTB1
        '
        Me.RTB1.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RTB1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RTB1.Location = New System.Drawing.Point(8, 44)
        Me.RTB1.Name = "RTB1"
        Me.RTB1.ReadOnly = True
        Me.RTB1.Size = New System.Drawing.Size(932, 216)
        Me.RTB1.TabIndex = 5
        Me.RTB1.TabStop = False
        Me.RTB1.Text = ""
        Me.RTB1.WordWrap = False
        '
        'GroupBoxErgebnis
        '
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
        Me.GroupBoxErgebnis.Location = New System.Drawing.Point(8, 488)
        Me.GroupBoxErgebnis.Name = "GroupBoxErgebnis"
        Me.GroupBoxErgebnis.Size = New System.Drawing.Size(932, 31)
        Me.GroupBoxErgebnis.TabIndex = 127
        Me.GroupBoxErgebnis.TabStop = False
        '
        'LabelErgebnisOK1
        '
        Me.LabelErgebnisOK1.Location = New System.Drawing.Point(328, 12)
        Me.LabelErgebnisOK1.Name = "LabelErgebnisOK1"
        Me.LabelErgebnisOK1.Size = New System.Drawing.Size(32, 16)
        Me.LabelErgebnisOK1.TabIndex = 128
        Me.LabelErgebnisOK1.Text = "~OK"
        '
        'PBergebnisOK1
        '
        Me.PBergebnisOK1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBergebnisOK1.Location = New System.Drawing.Point(308, 8)
        Me.PBergebnisOK1.Name = "PBergebnisOK1"
        Me.PBergebnisOK1.Size = New System.Drawing.Size(19, 19)
        Me.PBergebnisOK1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PBergebnisOK1.TabIndex = 127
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
        'LabelSpezialVentilX
        '
        Me.LabelSpezialVentilX.BackColor = System.Drawing.Color.Transparent
        Me.LabelSpezialVentilX.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSpezialVentilX.ForeColor = System.Drawing.Color.Red
        Me.LabelSpezialVentilX.Location = New System.Drawing.Point(170, 9)
        Me.LabelSpezialVentilX.Name = "LabelSpezialVentilX"
        Me.LabelSpezialVentilX.Size = New System.Drawing.Size(154, 28)
        Me.LabelSpezialVentilX.TabIndex = 131
        Me.LabelSpezialVentilX.Text = "~Spezialprodukt"
        Me.LabelSpezialVentilX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelSpezialVentilX.Visible = False
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(707, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 24)
        Me.Label2.TabIndex = 132
        Me.Label2.Text = "DUMMY"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.Visible = False
        '
        'sepdaten1
        '
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1193, 678)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LabelSpezialVentilX)
        Me.Controls.Add(Me.PanelInfo)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "sepdaten1"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "~sepdaten1 , Endauslegung SEP"
        Me.Panel1.ResumeLayout(False)
        Me.GBPneumatikErgebnisse.ResumeLayout(False)
        Me.GBPneumatik.ResumeLayout(False)
        Me.GBPneumatik.PerformLayout()
        Me.GBFailSafeStatus.ResumeLayout(False)
        Me.GBMaterial.ResumeLayout(False)
        Me.GBMaterial.PerformLayout()
        Me.GBEFlansch.ResumeLayout(False)
        Me.GBKappe.ResumeLayout(False)
        Me.GBSitz.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PBVentilStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBZube.ResumeLayout(False)
        Me.GBZube.PerformLayout()
        Me.PanelInfo.ResumeLayout(False)
        Me.GroupBoxErgebnis.ResumeLayout(False)
        CType(Me.PBergebnisOK1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBErgebnisNO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBergebnisWARN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBErgebnisOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBErgebnisINFO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
