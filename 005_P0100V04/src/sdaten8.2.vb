Option Explicit On

Imports ActiveDev

Partial Public Class sdaten8
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    'WICHTIG: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(sdaten8))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabelInfo2 = New System.Windows.Forms.Label()
        Me.PBVentilStatus = New System.Windows.Forms.PictureBox()
        Me.LabelMatCodeM = New System.Windows.Forms.Label()
        Me.ButtonInfoAN = New System.Windows.Forms.Button()
        Me.LabelZube8 = New System.Windows.Forms.Label()
        Me.LabelZube7 = New System.Windows.Forms.Label()
        Me.LabelZube6 = New System.Windows.Forms.Label()
        Me.LabelZube5 = New System.Windows.Forms.Label()
        Me.LabelZube4 = New System.Windows.Forms.Label()
        Me.LabelZube3 = New System.Windows.Forms.Label()
        Me.LabelZube2 = New System.Windows.Forms.Label()
        Me.LabelZube1 = New System.Windows.Forms.Label()
        Me.LabelFlangeE = New System.Windows.Forms.Label()
        Me.LabelCap = New System.Windows.Forms.Label()
        Me.LabelSeat = New System.Windows.Forms.Label()
        Me.LabelMatcodeMark = New System.Windows.Forms.Label()
        Me.LabelMatCode = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelStueckzahl = New System.Windows.Forms.Label()
        Me.LabelSKB = New System.Windows.Forms.Label()
        Me.LabelDS = New System.Windows.Forms.Label()
        Me.LabelStellring = New System.Windows.Forms.Label()
        Me.LabelHaube = New System.Windows.Forms.Label()
        Me.LabelSerie = New System.Windows.Forms.Label()
        Me.option1_0 = New System.Windows.Forms.RadioButton()
        Me.option1_1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label0 = New System.Windows.Forms.Label()
        Me.Label8_2 = New System.Windows.Forms.Label()
        Me.Label8_1 = New System.Windows.Forms.Label()
        Me.Label8_0 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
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
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.List2_0 = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtonInfoAN1 = New System.Windows.Forms.Button()
        Me.List2_0a = New System.Windows.Forms.ListBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Text1_2 = New System.Windows.Forms.TextBox()
        Me.Text1_1 = New System.Windows.Forms.TextBox()
        Me.Text1_0 = New System.Windows.Forms.TextBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.LabelM1 = New ActiveDev.ADLabelEx()
        Me.LabelM2 = New ActiveDev.ADLabelEx()
        Me.Text1_7 = New System.Windows.Forms.TextBox()
        Me.Text1_6 = New System.Windows.Forms.TextBox()
        Me.Text1_5 = New System.Windows.Forms.TextBox()
        Me.Text1_4 = New System.Windows.Forms.TextBox()
        Me.Text1_3 = New System.Windows.Forms.TextBox()
        Me.LabelM7 = New ActiveDev.ADLabelEx()
        Me.LabelM6 = New ActiveDev.ADLabelEx()
        Me.LabelM5 = New ActiveDev.ADLabelEx()
        Me.LabelM4 = New ActiveDev.ADLabelEx()
        Me.LabelM3 = New ActiveDev.ADLabelEx()
        Me.Label1_0 = New ActiveDev.ADLabelEx()
        Me.Label1_1 = New ActiveDev.ADLabelEx()
        Me.Label1_2 = New ActiveDev.ADLabelEx()
        Me.Label1_3 = New ActiveDev.ADLabelEx()
        Me.Label1_4 = New ActiveDev.ADLabelEx()
        Me.Label1_5 = New ActiveDev.ADLabelEx()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.List1_2 = New System.Windows.Forms.ListBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.List1_1 = New System.Windows.Forms.ListBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.List1_0 = New System.Windows.Forms.ListBox()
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
        Me.RTB1 = New System.Windows.Forms.RichTextBox()
        Me.PanelInfo = New System.Windows.Forms.Panel()
        Me.RTB2 = New System.Windows.Forms.RichTextBox()
        Me.ButtonInfo = New System.Windows.Forms.Button()
        Me.LabelSpezialVentilX = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout
        Me.GroupBox1.SuspendLayout
        CType(Me.PBVentilStatus,System.ComponentModel.ISupportInitialize).BeginInit
        Me.GroupBox2.SuspendLayout
        Me.GroupBox4.SuspendLayout
        Me.GroupBox3.SuspendLayout
        Me.GroupBox8.SuspendLayout
        Me.GroupBox7.SuspendLayout
        Me.GroupBox6.SuspendLayout
        Me.GroupBoxErgebnis.SuspendLayout
        CType(Me.PBergebnisOK1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PBErgebnisNO,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PBergebnisWARN,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PBErgebnisOK,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PBErgebnisINFO,System.ComponentModel.ISupportInitialize).BeginInit
        Me.PanelInfo.SuspendLayout
        Me.SuspendLayout
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "zurueck.ico")
        Me.ImageList1.Images.SetKeyName(1, "PfeilHoch.ico")
        Me.ImageList1.Images.SetKeyName(2, "PfeilTief.ico")
        Me.ImageList1.Images.SetKeyName(3, "")
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = true
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4})
        Me.ToolBar1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolBar1.DropDownArrows = true
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = true
        Me.ToolBar1.Size = New System.Drawing.Size(1125, 46)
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
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox8)
        Me.Panel1.Controls.Add(Me.GroupBox7)
        Me.Panel1.Controls.Add(Me.GroupBox6)
        Me.Panel1.Location = New System.Drawing.Point(12, 48)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(996, 656)
        Me.Panel1.TabIndex = 5
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelInfo2)
        Me.GroupBox1.Controls.Add(Me.PBVentilStatus)
        Me.GroupBox1.Controls.Add(Me.LabelMatCodeM)
        Me.GroupBox1.Controls.Add(Me.ButtonInfoAN)
        Me.GroupBox1.Controls.Add(Me.LabelZube8)
        Me.GroupBox1.Controls.Add(Me.LabelZube7)
        Me.GroupBox1.Controls.Add(Me.LabelZube6)
        Me.GroupBox1.Controls.Add(Me.LabelZube5)
        Me.GroupBox1.Controls.Add(Me.LabelZube4)
        Me.GroupBox1.Controls.Add(Me.LabelZube3)
        Me.GroupBox1.Controls.Add(Me.LabelZube2)
        Me.GroupBox1.Controls.Add(Me.LabelZube1)
        Me.GroupBox1.Controls.Add(Me.LabelFlangeE)
        Me.GroupBox1.Controls.Add(Me.LabelCap)
        Me.GroupBox1.Controls.Add(Me.LabelSeat)
        Me.GroupBox1.Controls.Add(Me.LabelMatcodeMark)
        Me.GroupBox1.Controls.Add(Me.LabelMatCode)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.LabelStueckzahl)
        Me.GroupBox1.Controls.Add(Me.LabelSKB)
        Me.GroupBox1.Controls.Add(Me.LabelDS)
        Me.GroupBox1.Controls.Add(Me.LabelStellring)
        Me.GroupBox1.Controls.Add(Me.LabelHaube)
        Me.GroupBox1.Controls.Add(Me.LabelSerie)
        Me.GroupBox1.Controls.Add(Me.option1_0)
        Me.GroupBox1.Controls.Add(Me.option1_1)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(980, 90)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Text = "~Gewähltes Ventil"
        '
        'LabelInfo2
        '
        Me.LabelInfo2.BackColor = System.Drawing.Color.Yellow
        Me.LabelInfo2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelInfo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelInfo2.ForeColor = System.Drawing.Color.Red
        Me.LabelInfo2.Location = New System.Drawing.Point(924, 48)
        Me.LabelInfo2.Name = "LabelInfo2"
        Me.LabelInfo2.Size = New System.Drawing.Size(848, 36)
        Me.LabelInfo2.TabIndex = 25
        Me.LabelInfo2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelInfo2.Visible = false
        '
        'PBVentilStatus
        '
        Me.PBVentilStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBVentilStatus.Location = New System.Drawing.Point(928, 20)
        Me.PBVentilStatus.Name = "PBVentilStatus"
        Me.PBVentilStatus.Size = New System.Drawing.Size(24, 24)
        Me.PBVentilStatus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBVentilStatus.TabIndex = 24
        Me.PBVentilStatus.TabStop = false
        '
        'LabelMatCodeM
        '
        Me.LabelMatCodeM.BackColor = System.Drawing.Color.Gold
        Me.LabelMatCodeM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelMatCodeM.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelMatCodeM.Location = New System.Drawing.Point(68, 60)
        Me.LabelMatCodeM.Name = "LabelMatCodeM"
        Me.LabelMatCodeM.Size = New System.Drawing.Size(32, 24)
        Me.LabelMatCodeM.TabIndex = 20
        Me.LabelMatCodeM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonInfoAN
        '
        Me.ButtonInfoAN.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonInfoAN.Image = CType(resources.GetObject("ButtonInfoAN.Image"),System.Drawing.Image)
        Me.ButtonInfoAN.Location = New System.Drawing.Point(8, 56)
        Me.ButtonInfoAN.Name = "ButtonInfoAN"
        Me.ButtonInfoAN.Size = New System.Drawing.Size(28, 28)
        Me.ButtonInfoAN.TabIndex = 2
        Me.ButtonInfoAN.TabStop = false
        Me.ButtonInfoAN.UseVisualStyleBackColor = false
        '
        'LabelZube8
        '
        Me.LabelZube8.BackColor = System.Drawing.Color.Thistle
        Me.LabelZube8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelZube8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelZube8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelZube8.Location = New System.Drawing.Point(852, 20)
        Me.LabelZube8.Name = "LabelZube8"
        Me.LabelZube8.Size = New System.Drawing.Size(66, 24)
        Me.LabelZube8.TabIndex = 19
        Me.LabelZube8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelZube7
        '
        Me.LabelZube7.BackColor = System.Drawing.Color.Thistle
        Me.LabelZube7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelZube7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelZube7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelZube7.Location = New System.Drawing.Point(784, 20)
        Me.LabelZube7.Name = "LabelZube7"
        Me.LabelZube7.Size = New System.Drawing.Size(66, 24)
        Me.LabelZube7.TabIndex = 18
        Me.LabelZube7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelZube6
        '
        Me.LabelZube6.BackColor = System.Drawing.Color.Thistle
        Me.LabelZube6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelZube6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelZube6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelZube6.Location = New System.Drawing.Point(716, 20)
        Me.LabelZube6.Name = "LabelZube6"
        Me.LabelZube6.Size = New System.Drawing.Size(66, 24)
        Me.LabelZube6.TabIndex = 17
        Me.LabelZube6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelZube5
        '
        Me.LabelZube5.BackColor = System.Drawing.Color.Thistle
        Me.LabelZube5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelZube5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelZube5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelZube5.Location = New System.Drawing.Point(648, 20)
        Me.LabelZube5.Name = "LabelZube5"
        Me.LabelZube5.Size = New System.Drawing.Size(66, 24)
        Me.LabelZube5.TabIndex = 16
        Me.LabelZube5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelZube4
        '
        Me.LabelZube4.BackColor = System.Drawing.Color.Thistle
        Me.LabelZube4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelZube4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelZube4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelZube4.Location = New System.Drawing.Point(580, 20)
        Me.LabelZube4.Name = "LabelZube4"
        Me.LabelZube4.Size = New System.Drawing.Size(66, 24)
        Me.LabelZube4.TabIndex = 15
        Me.LabelZube4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelZube3
        '
        Me.LabelZube3.BackColor = System.Drawing.Color.Thistle
        Me.LabelZube3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelZube3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelZube3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelZube3.Location = New System.Drawing.Point(512, 20)
        Me.LabelZube3.Name = "LabelZube3"
        Me.LabelZube3.Size = New System.Drawing.Size(66, 24)
        Me.LabelZube3.TabIndex = 14
        Me.LabelZube3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelZube2
        '
        Me.LabelZube2.BackColor = System.Drawing.Color.Thistle
        Me.LabelZube2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelZube2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelZube2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelZube2.Location = New System.Drawing.Point(444, 20)
        Me.LabelZube2.Name = "LabelZube2"
        Me.LabelZube2.Size = New System.Drawing.Size(66, 24)
        Me.LabelZube2.TabIndex = 13
        Me.LabelZube2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelZube1
        '
        Me.LabelZube1.BackColor = System.Drawing.Color.Thistle
        Me.LabelZube1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelZube1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelZube1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelZube1.Location = New System.Drawing.Point(376, 20)
        Me.LabelZube1.Name = "LabelZube1"
        Me.LabelZube1.Size = New System.Drawing.Size(66, 24)
        Me.LabelZube1.TabIndex = 12
        Me.LabelZube1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelFlangeE
        '
        Me.LabelFlangeE.BackColor = System.Drawing.Color.PaleTurquoise
        Me.LabelFlangeE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelFlangeE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelFlangeE.Location = New System.Drawing.Point(344, 20)
        Me.LabelFlangeE.Name = "LabelFlangeE"
        Me.LabelFlangeE.Size = New System.Drawing.Size(24, 24)
        Me.LabelFlangeE.TabIndex = 11
        Me.LabelFlangeE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelCap
        '
        Me.LabelCap.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.LabelCap.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelCap.Location = New System.Drawing.Point(320, 20)
        Me.LabelCap.Name = "LabelCap"
        Me.LabelCap.Size = New System.Drawing.Size(24, 24)
        Me.LabelCap.TabIndex = 10
        Me.LabelCap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSeat
        '
        Me.LabelSeat.BackColor = System.Drawing.Color.Honeydew
        Me.LabelSeat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSeat.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelSeat.Location = New System.Drawing.Point(296, 20)
        Me.LabelSeat.Name = "LabelSeat"
        Me.LabelSeat.Size = New System.Drawing.Size(24, 24)
        Me.LabelSeat.TabIndex = 9
        Me.LabelSeat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelMatcodeMark
        '
        Me.LabelMatcodeMark.BackColor = System.Drawing.Color.LightYellow
        Me.LabelMatcodeMark.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelMatcodeMark.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelMatcodeMark.Location = New System.Drawing.Point(264, 20)
        Me.LabelMatcodeMark.Name = "LabelMatcodeMark"
        Me.LabelMatcodeMark.Size = New System.Drawing.Size(24, 24)
        Me.LabelMatcodeMark.TabIndex = 8
        Me.LabelMatcodeMark.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelMatCode
        '
        Me.LabelMatCode.BackColor = System.Drawing.Color.LightYellow
        Me.LabelMatCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelMatCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelMatCode.Location = New System.Drawing.Point(232, 20)
        Me.LabelMatCode.Name = "LabelMatCode"
        Me.LabelMatCode.Size = New System.Drawing.Size(32, 24)
        Me.LabelMatCode.TabIndex = 7
        Me.LabelMatCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.Location = New System.Drawing.Point(208, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 24)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "-"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelStueckzahl
        '
        Me.LabelStueckzahl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelStueckzahl.Location = New System.Drawing.Point(8, 20)
        Me.LabelStueckzahl.Name = "LabelStueckzahl"
        Me.LabelStueckzahl.Size = New System.Drawing.Size(60, 28)
        Me.LabelStueckzahl.TabIndex = 0
        Me.LabelStueckzahl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelSKB
        '
        Me.LabelSKB.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSKB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSKB.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelSKB.Location = New System.Drawing.Point(184, 20)
        Me.LabelSKB.Name = "LabelSKB"
        Me.LabelSKB.Size = New System.Drawing.Size(24, 24)
        Me.LabelSKB.TabIndex = 5
        Me.LabelSKB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDS
        '
        Me.LabelDS.BackColor = System.Drawing.SystemColors.Control
        Me.LabelDS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDS.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelDS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelDS.Location = New System.Drawing.Point(152, 20)
        Me.LabelDS.Name = "LabelDS"
        Me.LabelDS.Size = New System.Drawing.Size(32, 24)
        Me.LabelDS.TabIndex = 4
        Me.LabelDS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelStellring
        '
        Me.LabelStellring.BackColor = System.Drawing.SystemColors.Control
        Me.LabelStellring.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelStellring.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelStellring.Location = New System.Drawing.Point(120, 20)
        Me.LabelStellring.Name = "LabelStellring"
        Me.LabelStellring.Size = New System.Drawing.Size(24, 24)
        Me.LabelStellring.TabIndex = 3
        Me.LabelStellring.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelHaube
        '
        Me.LabelHaube.BackColor = System.Drawing.SystemColors.Control
        Me.LabelHaube.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelHaube.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelHaube.Location = New System.Drawing.Point(96, 20)
        Me.LabelHaube.Name = "LabelHaube"
        Me.LabelHaube.Size = New System.Drawing.Size(24, 24)
        Me.LabelHaube.TabIndex = 2
        Me.LabelHaube.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSerie
        '
        Me.LabelSerie.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSerie.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSerie.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelSerie.Location = New System.Drawing.Point(72, 20)
        Me.LabelSerie.Name = "LabelSerie"
        Me.LabelSerie.Size = New System.Drawing.Size(24, 24)
        Me.LabelSerie.TabIndex = 1
        Me.LabelSerie.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'option1_0
        '
        Me.option1_0.BackColor = System.Drawing.Color.Transparent
        Me.option1_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.option1_0.Location = New System.Drawing.Point(120, 48)
        Me.option1_0.Name = "option1_0"
        Me.option1_0.Size = New System.Drawing.Size(412, 20)
        Me.option1_0.TabIndex = 0
        Me.option1_0.Text = "~Ventil mit Stellring"
        Me.option1_0.UseVisualStyleBackColor = false
        '
        'option1_1
        '
        Me.option1_1.BackColor = System.Drawing.Color.Transparent
        Me.option1_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.option1_1.Location = New System.Drawing.Point(120, 68)
        Me.option1_1.Name = "option1_1"
        Me.option1_1.Size = New System.Drawing.Size(412, 20)
        Me.option1_1.TabIndex = 1
        Me.option1_1.Text = "~Ventil OHNE Stellring"
        Me.option1_1.UseVisualStyleBackColor = false
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label0)
        Me.GroupBox2.Controls.Add(Me.Label8_2)
        Me.GroupBox2.Controls.Add(Me.Label8_1)
        Me.GroupBox2.Controls.Add(Me.Label8_0)
        Me.GroupBox2.Location = New System.Drawing.Point(556, 44)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(363, 38)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = false
        '
        'Label0
        '
        Me.Label0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label0.Location = New System.Drawing.Point(8, 12)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(160, 20)
        Me.Label0.TabIndex = 3
        Me.Label0.Text = "~Nennweite Eintritt/Austritt"
        Me.Label0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8_2
        '
        Me.Label8_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label8_2.Location = New System.Drawing.Point(316, 12)
        Me.Label8_2.Name = "Label8_2"
        Me.Label8_2.Size = New System.Drawing.Size(40, 20)
        Me.Label8_2.TabIndex = 2
        Me.Label8_2.Text = "~inch"
        Me.Label8_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8_1
        '
        Me.Label8_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label8_1.Location = New System.Drawing.Point(240, 12)
        Me.Label8_1.Name = "Label8_1"
        Me.Label8_1.Size = New System.Drawing.Size(72, 20)
        Me.Label8_1.TabIndex = 1
        Me.Label8_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8_0
        '
        Me.Label8_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label8_0.Location = New System.Drawing.Point(168, 12)
        Me.Label8_0.Name = "Label8_0"
        Me.Label8_0.Size = New System.Drawing.Size(72, 20)
        Me.Label8_0.TabIndex = 0
        Me.Label8_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.List2_1a)
        Me.GroupBox4.Controls.Add(Me.C2_0)
        Me.GroupBox4.Controls.Add(Me.Text2_0)
        Me.GroupBox4.Controls.Add(Me.C2_1)
        Me.GroupBox4.Controls.Add(Me.Text2_1)
        Me.GroupBox4.Controls.Add(Me.C2_2)
        Me.GroupBox4.Controls.Add(Me.Text2_2)
        Me.GroupBox4.Controls.Add(Me.C2_3)
        Me.GroupBox4.Controls.Add(Me.Text2_3)
        Me.GroupBox4.Controls.Add(Me.C2_4)
        Me.GroupBox4.Controls.Add(Me.Text2_4)
        Me.GroupBox4.Controls.Add(Me.C2_5)
        Me.GroupBox4.Controls.Add(Me.Text2_5)
        Me.GroupBox4.Controls.Add(Me.C2_6)
        Me.GroupBox4.Controls.Add(Me.Text2_6)
        Me.GroupBox4.Controls.Add(Me.C2_7)
        Me.GroupBox4.Controls.Add(Me.Text2_7)
        Me.GroupBox4.Controls.Add(Me.List2_1)
        Me.GroupBox4.Location = New System.Drawing.Point(460, 224)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(528, 428)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = false
        Me.GroupBox4.Text = "~Zubehör"
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(6, 216)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(514, 28)
        Me.Label3.TabIndex = 148
        Me.Label3.Text = "Label3"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'List2_1a
        '
        Me.List2_1a.BackColor = System.Drawing.Color.Yellow
        Me.List2_1a.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.List2_1a.ItemHeight = 14
        Me.List2_1a.Location = New System.Drawing.Point(268, 84)
        Me.List2_1a.Name = "List2_1a"
        Me.List2_1a.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.List2_1a.Size = New System.Drawing.Size(512, 88)
        Me.List2_1a.TabIndex = 18
        Me.List2_1a.Visible = false
        '
        'C2_0
        '
        Me.C2_0.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.C2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C2_0.Location = New System.Drawing.Point(8, 396)
        Me.C2_0.Name = "C2_0"
        Me.C2_0.Size = New System.Drawing.Size(16, 20)
        Me.C2_0.TabIndex = 15
        Me.C2_0.TabStop = false
        '
        'Text2_0
        '
        Me.Text2_0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Text2_0.Location = New System.Drawing.Point(28, 396)
        Me.Text2_0.MaxLength = 70
        Me.Text2_0.Name = "Text2_0"
        Me.Text2_0.Size = New System.Drawing.Size(492, 20)
        Me.Text2_0.TabIndex = 16
        '
        'C2_1
        '
        Me.C2_1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.C2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C2_1.Location = New System.Drawing.Point(8, 376)
        Me.C2_1.Name = "C2_1"
        Me.C2_1.Size = New System.Drawing.Size(16, 20)
        Me.C2_1.TabIndex = 13
        Me.C2_1.TabStop = false
        '
        'Text2_1
        '
        Me.Text2_1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Text2_1.Location = New System.Drawing.Point(28, 376)
        Me.Text2_1.MaxLength = 70
        Me.Text2_1.Name = "Text2_1"
        Me.Text2_1.Size = New System.Drawing.Size(492, 20)
        Me.Text2_1.TabIndex = 14
        '
        'C2_2
        '
        Me.C2_2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.C2_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C2_2.Location = New System.Drawing.Point(8, 356)
        Me.C2_2.Name = "C2_2"
        Me.C2_2.Size = New System.Drawing.Size(16, 20)
        Me.C2_2.TabIndex = 11
        Me.C2_2.TabStop = false
        '
        'Text2_2
        '
        Me.Text2_2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Text2_2.Location = New System.Drawing.Point(28, 356)
        Me.Text2_2.MaxLength = 70
        Me.Text2_2.Name = "Text2_2"
        Me.Text2_2.Size = New System.Drawing.Size(492, 20)
        Me.Text2_2.TabIndex = 12
        '
        'C2_3
        '
        Me.C2_3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.C2_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C2_3.Location = New System.Drawing.Point(8, 336)
        Me.C2_3.Name = "C2_3"
        Me.C2_3.Size = New System.Drawing.Size(16, 20)
        Me.C2_3.TabIndex = 9
        Me.C2_3.TabStop = false
        '
        'Text2_3
        '
        Me.Text2_3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Text2_3.Location = New System.Drawing.Point(28, 336)
        Me.Text2_3.MaxLength = 70
        Me.Text2_3.Name = "Text2_3"
        Me.Text2_3.Size = New System.Drawing.Size(492, 20)
        Me.Text2_3.TabIndex = 10
        '
        'C2_4
        '
        Me.C2_4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.C2_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C2_4.Location = New System.Drawing.Point(8, 316)
        Me.C2_4.Name = "C2_4"
        Me.C2_4.Size = New System.Drawing.Size(16, 20)
        Me.C2_4.TabIndex = 7
        Me.C2_4.TabStop = false
        '
        'Text2_4
        '
        Me.Text2_4.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Text2_4.Location = New System.Drawing.Point(28, 316)
        Me.Text2_4.MaxLength = 70
        Me.Text2_4.Name = "Text2_4"
        Me.Text2_4.Size = New System.Drawing.Size(492, 20)
        Me.Text2_4.TabIndex = 8
        '
        'C2_5
        '
        Me.C2_5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.C2_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C2_5.Location = New System.Drawing.Point(8, 296)
        Me.C2_5.Name = "C2_5"
        Me.C2_5.Size = New System.Drawing.Size(16, 20)
        Me.C2_5.TabIndex = 5
        Me.C2_5.TabStop = false
        '
        'Text2_5
        '
        Me.Text2_5.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Text2_5.Location = New System.Drawing.Point(28, 296)
        Me.Text2_5.MaxLength = 70
        Me.Text2_5.Name = "Text2_5"
        Me.Text2_5.Size = New System.Drawing.Size(492, 20)
        Me.Text2_5.TabIndex = 6
        '
        'C2_6
        '
        Me.C2_6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.C2_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C2_6.Location = New System.Drawing.Point(8, 276)
        Me.C2_6.Name = "C2_6"
        Me.C2_6.Size = New System.Drawing.Size(16, 20)
        Me.C2_6.TabIndex = 3
        Me.C2_6.TabStop = false
        '
        'Text2_6
        '
        Me.Text2_6.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Text2_6.Location = New System.Drawing.Point(28, 276)
        Me.Text2_6.MaxLength = 70
        Me.Text2_6.Name = "Text2_6"
        Me.Text2_6.Size = New System.Drawing.Size(492, 20)
        Me.Text2_6.TabIndex = 4
        '
        'C2_7
        '
        Me.C2_7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.C2_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C2_7.Location = New System.Drawing.Point(8, 256)
        Me.C2_7.Name = "C2_7"
        Me.C2_7.Size = New System.Drawing.Size(16, 20)
        Me.C2_7.TabIndex = 1
        Me.C2_7.TabStop = false
        '
        'Text2_7
        '
        Me.Text2_7.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Text2_7.Location = New System.Drawing.Point(28, 256)
        Me.Text2_7.MaxLength = 70
        Me.Text2_7.Name = "Text2_7"
        Me.Text2_7.Size = New System.Drawing.Size(492, 20)
        Me.Text2_7.TabIndex = 2
        '
        'List2_1
        '
        Me.List2_1.BackColor = System.Drawing.Color.Thistle
        Me.List2_1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.List2_1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.List2_1.ItemHeight = 14
        Me.List2_1.Location = New System.Drawing.Point(8, 16)
        Me.List2_1.Name = "List2_1"
        Me.List2_1.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.List2_1.Size = New System.Drawing.Size(512, 200)
        Me.List2_1.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.List2_0)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.ButtonInfoAN1)
        Me.GroupBox3.Controls.Add(Me.List2_0a)
        Me.GroupBox3.Controls.Add(Me.Check1)
        Me.GroupBox3.Controls.Add(Me.Text1_2)
        Me.GroupBox3.Controls.Add(Me.Text1_1)
        Me.GroupBox3.Controls.Add(Me.Text1_0)
        Me.GroupBox3.Controls.Add(Me.Check2)
        Me.GroupBox3.Controls.Add(Me.LabelM1)
        Me.GroupBox3.Controls.Add(Me.LabelM2)
        Me.GroupBox3.Controls.Add(Me.Text1_7)
        Me.GroupBox3.Controls.Add(Me.Text1_6)
        Me.GroupBox3.Controls.Add(Me.Text1_5)
        Me.GroupBox3.Controls.Add(Me.Text1_4)
        Me.GroupBox3.Controls.Add(Me.Text1_3)
        Me.GroupBox3.Controls.Add(Me.LabelM7)
        Me.GroupBox3.Controls.Add(Me.LabelM6)
        Me.GroupBox3.Controls.Add(Me.LabelM5)
        Me.GroupBox3.Controls.Add(Me.LabelM4)
        Me.GroupBox3.Controls.Add(Me.LabelM3)
        Me.GroupBox3.Controls.Add(Me.Label1_0)
        Me.GroupBox3.Controls.Add(Me.Label1_1)
        Me.GroupBox3.Controls.Add(Me.Label1_2)
        Me.GroupBox3.Controls.Add(Me.Label1_3)
        Me.GroupBox3.Controls.Add(Me.Label1_4)
        Me.GroupBox3.Controls.Add(Me.Label1_5)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 224)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(444, 428)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = false
        Me.GroupBox3.Text = "~Material"
        '
        'List2_0
        '
        Me.List2_0.BackColor = System.Drawing.Color.LightYellow
        Me.List2_0.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.List2_0.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.List2_0.ItemHeight = 14
        Me.List2_0.Location = New System.Drawing.Point(8, 16)
        Me.List2_0.Name = "List2_0"
        Me.List2_0.Size = New System.Drawing.Size(428, 172)
        Me.List2_0.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(8, 188)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(427, 28)
        Me.Label2.TabIndex = 147
        Me.Label2.Text = "Label2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonInfoAN1
        '
        Me.ButtonInfoAN1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonInfoAN1.Image = CType(resources.GetObject("ButtonInfoAN1.Image"),System.Drawing.Image)
        Me.ButtonInfoAN1.Location = New System.Drawing.Point(8, 225)
        Me.ButtonInfoAN1.Name = "ButtonInfoAN1"
        Me.ButtonInfoAN1.Size = New System.Drawing.Size(28, 28)
        Me.ButtonInfoAN1.TabIndex = 146
        Me.ButtonInfoAN1.TabStop = false
        Me.ButtonInfoAN1.UseVisualStyleBackColor = false
        '
        'List2_0a
        '
        Me.List2_0a.BackColor = System.Drawing.Color.Yellow
        Me.List2_0a.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.List2_0a.ItemHeight = 14
        Me.List2_0a.Location = New System.Drawing.Point(220, 64)
        Me.List2_0a.Name = "List2_0a"
        Me.List2_0a.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.List2_0a.Size = New System.Drawing.Size(512, 88)
        Me.List2_0a.TabIndex = 145
        Me.List2_0a.Visible = false
        '
        'Check1
        '
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(276, 229)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(160, 20)
        Me.Check1.TabIndex = 2
        Me.Check1.Text = "~Marker für Materialcode"
        '
        'Text1_2
        '
        Me.Text1_2.Location = New System.Drawing.Point(92, 276)
        Me.Text1_2.MaxLength = 40
        Me.Text1_2.Name = "Text1_2"
        Me.Text1_2.Size = New System.Drawing.Size(172, 20)
        Me.Text1_2.TabIndex = 5
        '
        'Text1_1
        '
        Me.Text1_1.Location = New System.Drawing.Point(120, 256)
        Me.Text1_1.MaxLength = 80
        Me.Text1_1.Name = "Text1_1"
        Me.Text1_1.Size = New System.Drawing.Size(316, 20)
        Me.Text1_1.TabIndex = 4
        '
        'Text1_0
        '
        Me.Text1_0.BackColor = System.Drawing.Color.Gold
        Me.Text1_0.Location = New System.Drawing.Point(92, 256)
        Me.Text1_0.MaxLength = 2
        Me.Text1_0.Name = "Text1_0"
        Me.Text1_0.Size = New System.Drawing.Size(28, 20)
        Me.Text1_0.TabIndex = 3
        Me.Text1_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Check2
        '
        Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check2.Location = New System.Drawing.Point(52, 229)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(212, 20)
        Me.Check2.TabIndex = 1
        Me.Check2.Text = "~Eingegebene Werkstoffe verwenden"
        '
        'LabelM1
        '
        Me.LabelM1.BackColor = System.Drawing.SystemColors.Control
        Me.LabelM1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelM1.Location = New System.Drawing.Point(8, 256)
        Me.LabelM1.Name = "LabelM1"
        Me.LabelM1.Size = New System.Drawing.Size(84, 20)
        Me.LabelM1.TabIndex = 135
        Me.LabelM1.TabStop = false
        Me.LabelM1.Text = "~Materialcode"
        Me.LabelM1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelM1.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'LabelM2
        '
        Me.LabelM2.BackColor = System.Drawing.SystemColors.Control
        Me.LabelM2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelM2.Location = New System.Drawing.Point(8, 276)
        Me.LabelM2.Name = "LabelM2"
        Me.LabelM2.Size = New System.Drawing.Size(84, 20)
        Me.LabelM2.TabIndex = 106
        Me.LabelM2.TabStop = false
        Me.LabelM2.Text = "~Gehäuse"
        Me.LabelM2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelM2.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Text1_7
        '
        Me.Text1_7.Location = New System.Drawing.Point(92, 376)
        Me.Text1_7.MaxLength = 40
        Me.Text1_7.Name = "Text1_7"
        Me.Text1_7.Size = New System.Drawing.Size(172, 20)
        Me.Text1_7.TabIndex = 10
        '
        'Text1_6
        '
        Me.Text1_6.Location = New System.Drawing.Point(92, 356)
        Me.Text1_6.MaxLength = 40
        Me.Text1_6.Name = "Text1_6"
        Me.Text1_6.Size = New System.Drawing.Size(172, 20)
        Me.Text1_6.TabIndex = 9
        '
        'Text1_5
        '
        Me.Text1_5.Location = New System.Drawing.Point(92, 336)
        Me.Text1_5.MaxLength = 40
        Me.Text1_5.Name = "Text1_5"
        Me.Text1_5.Size = New System.Drawing.Size(172, 20)
        Me.Text1_5.TabIndex = 8
        '
        'Text1_4
        '
        Me.Text1_4.Location = New System.Drawing.Point(92, 316)
        Me.Text1_4.MaxLength = 40
        Me.Text1_4.Name = "Text1_4"
        Me.Text1_4.Size = New System.Drawing.Size(172, 20)
        Me.Text1_4.TabIndex = 7
        '
        'Text1_3
        '
        Me.Text1_3.Location = New System.Drawing.Point(92, 296)
        Me.Text1_3.MaxLength = 40
        Me.Text1_3.Name = "Text1_3"
        Me.Text1_3.Size = New System.Drawing.Size(172, 20)
        Me.Text1_3.TabIndex = 6
        '
        'LabelM7
        '
        Me.LabelM7.BackColor = System.Drawing.SystemColors.Control
        Me.LabelM7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelM7.Location = New System.Drawing.Point(8, 376)
        Me.LabelM7.Name = "LabelM7"
        Me.LabelM7.Size = New System.Drawing.Size(84, 20)
        Me.LabelM7.TabIndex = 111
        Me.LabelM7.TabStop = false
        Me.LabelM7.Text = "~Feder"
        Me.LabelM7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelM7.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'LabelM6
        '
        Me.LabelM6.BackColor = System.Drawing.SystemColors.Control
        Me.LabelM6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelM6.Location = New System.Drawing.Point(8, 356)
        Me.LabelM6.Name = "LabelM6"
        Me.LabelM6.Size = New System.Drawing.Size(84, 20)
        Me.LabelM6.TabIndex = 110
        Me.LabelM6.TabStop = false
        Me.LabelM6.Text = "~Faltenbalg"
        Me.LabelM6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelM6.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'LabelM5
        '
        Me.LabelM5.BackColor = System.Drawing.SystemColors.Control
        Me.LabelM5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelM5.Location = New System.Drawing.Point(8, 336)
        Me.LabelM5.Name = "LabelM5"
        Me.LabelM5.Size = New System.Drawing.Size(84, 20)
        Me.LabelM5.TabIndex = 109
        Me.LabelM5.TabStop = false
        Me.LabelM5.Text = "~Kegel"
        Me.LabelM5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelM5.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'LabelM4
        '
        Me.LabelM4.BackColor = System.Drawing.SystemColors.Control
        Me.LabelM4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelM4.Location = New System.Drawing.Point(8, 316)
        Me.LabelM4.Name = "LabelM4"
        Me.LabelM4.Size = New System.Drawing.Size(84, 20)
        Me.LabelM4.TabIndex = 108
        Me.LabelM4.TabStop = false
        Me.LabelM4.Text = "~Eintrittstutzen"
        Me.LabelM4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelM4.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'LabelM3
        '
        Me.LabelM3.BackColor = System.Drawing.SystemColors.Control
        Me.LabelM3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelM3.Location = New System.Drawing.Point(8, 296)
        Me.LabelM3.Name = "LabelM3"
        Me.LabelM3.Size = New System.Drawing.Size(84, 20)
        Me.LabelM3.TabIndex = 107
        Me.LabelM3.TabStop = false
        Me.LabelM3.Text = "~Federhaube"
        Me.LabelM3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelM3.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Label1_0
        '
        Me.Label1_0.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_0.ForeColor = System.Drawing.Color.Blue
        Me.Label1_0.Location = New System.Drawing.Point(264, 276)
        Me.Label1_0.Name = "Label1_0"
        Me.Label1_0.Size = New System.Drawing.Size(172, 20)
        Me.Label1_0.TabIndex = 115
        Me.Label1_0.TabStop = false
        Me.Label1_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1_0.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Label1_1
        '
        Me.Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_1.ForeColor = System.Drawing.Color.Blue
        Me.Label1_1.Location = New System.Drawing.Point(264, 296)
        Me.Label1_1.Name = "Label1_1"
        Me.Label1_1.Size = New System.Drawing.Size(172, 20)
        Me.Label1_1.TabIndex = 118
        Me.Label1_1.TabStop = false
        Me.Label1_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1_1.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Label1_2
        '
        Me.Label1_2.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_2.ForeColor = System.Drawing.Color.Blue
        Me.Label1_2.Location = New System.Drawing.Point(264, 316)
        Me.Label1_2.Name = "Label1_2"
        Me.Label1_2.Size = New System.Drawing.Size(172, 20)
        Me.Label1_2.TabIndex = 120
        Me.Label1_2.TabStop = false
        Me.Label1_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1_2.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Label1_3
        '
        Me.Label1_3.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_3.ForeColor = System.Drawing.Color.Blue
        Me.Label1_3.Location = New System.Drawing.Point(264, 336)
        Me.Label1_3.Name = "Label1_3"
        Me.Label1_3.Size = New System.Drawing.Size(172, 20)
        Me.Label1_3.TabIndex = 122
        Me.Label1_3.TabStop = false
        Me.Label1_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1_3.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Label1_4
        '
        Me.Label1_4.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_4.ForeColor = System.Drawing.Color.Blue
        Me.Label1_4.Location = New System.Drawing.Point(264, 356)
        Me.Label1_4.Name = "Label1_4"
        Me.Label1_4.Size = New System.Drawing.Size(172, 20)
        Me.Label1_4.TabIndex = 124
        Me.Label1_4.TabStop = false
        Me.Label1_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1_4.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'Label1_5
        '
        Me.Label1_5.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_5.ForeColor = System.Drawing.Color.Blue
        Me.Label1_5.Location = New System.Drawing.Point(264, 376)
        Me.Label1_5.Name = "Label1_5"
        Me.Label1_5.Size = New System.Drawing.Size(172, 20)
        Me.Label1_5.TabIndex = 126
        Me.Label1_5.TabStop = false
        Me.Label1_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1_5.TextTrimming = System.Drawing.StringTrimming.EllipsisPath
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.List1_2)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(696, 104)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(292, 112)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = false
        Me.GroupBox8.Text = "~Eintrittsflansch"
        '
        'List1_2
        '
        Me.List1_2.BackColor = System.Drawing.Color.PaleTurquoise
        Me.List1_2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.List1_2.ItemHeight = 14
        Me.List1_2.Location = New System.Drawing.Point(8, 16)
        Me.List1_2.Name = "List1_2"
        Me.List1_2.Size = New System.Drawing.Size(276, 60)
        Me.List1_2.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.List1_1)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(352, 104)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(340, 112)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = false
        Me.GroupBox7.Text = "~Kappe"
        '
        'List1_1
        '
        Me.List1_1.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.List1_1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.List1_1.ItemHeight = 14
        Me.List1_1.Location = New System.Drawing.Point(8, 16)
        Me.List1_1.Name = "List1_1"
        Me.List1_1.Size = New System.Drawing.Size(324, 60)
        Me.List1_1.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.List1_0)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(8, 104)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(340, 112)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = false
        Me.GroupBox6.Text = "~Sitz"
        '
        'List1_0
        '
        Me.List1_0.BackColor = System.Drawing.Color.Honeydew
        Me.List1_0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.List1_0.ItemHeight = 14
        Me.List1_0.Location = New System.Drawing.Point(8, 16)
        Me.List1_0.Name = "List1_0"
        Me.List1_0.Size = New System.Drawing.Size(324, 60)
        Me.List1_0.TabIndex = 0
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
        Me.GroupBoxErgebnis.TabStop = false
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
        Me.PBergebnisOK1.TabStop = false
        '
        'PBErgebnisNO
        '
        Me.PBErgebnisNO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBErgebnisNO.Location = New System.Drawing.Point(72, 8)
        Me.PBErgebnisNO.Name = "PBErgebnisNO"
        Me.PBErgebnisNO.Size = New System.Drawing.Size(19, 19)
        Me.PBErgebnisNO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PBErgebnisNO.TabIndex = 87
        Me.PBErgebnisNO.TabStop = false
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
        Me.PBergebnisWARN.TabStop = false
        '
        'PBErgebnisOK
        '
        Me.PBErgebnisOK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBErgebnisOK.Location = New System.Drawing.Point(4, 8)
        Me.PBErgebnisOK.Name = "PBErgebnisOK"
        Me.PBErgebnisOK.Size = New System.Drawing.Size(19, 19)
        Me.PBErgebnisOK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PBErgebnisOK.TabIndex = 85
        Me.PBErgebnisOK.TabStop = false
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
        Me.PBErgebnisINFO.TabStop = false
        '
        'LabelErgebnisNO
        '
        Me.LabelErgebnisNO.Location = New System.Drawing.Point(92, 12)
        Me.LabelErgebnisNO.Name = "LabelErgebnisNO"
        Me.LabelErgebnisNO.Size = New System.Drawing.Size(48, 16)
        Me.LabelErgebnisNO.TabIndex = 88
        Me.LabelErgebnisNO.Text = "~Fehler"
        '
        'RTB1
        '
        Me.RTB1.BackColor = System.Drawing.Color.FromArgb(CType(CType(135,Byte),Integer), CType(CType(195,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.RTB1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RTB1.Location = New System.Drawing.Point(8, 44)
        Me.RTB1.Name = "RTB1"
        Me.RTB1.ReadOnly = true
        Me.RTB1.Size = New System.Drawing.Size(932, 216)
        Me.RTB1.TabIndex = 5
        Me.RTB1.TabStop = false
        Me.RTB1.Text = ""
        Me.RTB1.WordWrap = false
        '
        'PanelInfo
        '
        Me.PanelInfo.BackColor = System.Drawing.Color.Transparent
        Me.PanelInfo.BackgroundImage = CType(resources.GetObject("PanelInfo.BackgroundImage"),System.Drawing.Image)
        Me.PanelInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelInfo.Controls.Add(Me.RTB2)
        Me.PanelInfo.Controls.Add(Me.ButtonInfo)
        Me.PanelInfo.Controls.Add(Me.RTB1)
        Me.PanelInfo.Controls.Add(Me.GroupBoxErgebnis)
        Me.PanelInfo.Location = New System.Drawing.Point(1029, 160)
        Me.PanelInfo.Name = "PanelInfo"
        Me.PanelInfo.Size = New System.Drawing.Size(952, 528)
        Me.PanelInfo.TabIndex = 127
        Me.PanelInfo.Visible = false
        '
        'RTB2
        '
        Me.RTB2.BackColor = System.Drawing.Color.FromArgb(CType(CType(135,Byte),Integer), CType(CType(195,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.RTB2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RTB2.Location = New System.Drawing.Point(8, 272)
        Me.RTB2.Name = "RTB2"
        Me.RTB2.ReadOnly = true
        Me.RTB2.Size = New System.Drawing.Size(932, 216)
        Me.RTB2.TabIndex = 129
        Me.RTB2.TabStop = false
        Me.RTB2.Text = ""
        Me.RTB2.WordWrap = false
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
        Me.ButtonInfo.UseVisualStyleBackColor = false
        '
        'LabelSpezialVentilX
        '
        Me.LabelSpezialVentilX.BackColor = System.Drawing.Color.Transparent
        Me.LabelSpezialVentilX.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelSpezialVentilX.ForeColor = System.Drawing.Color.Red
        Me.LabelSpezialVentilX.Location = New System.Drawing.Point(170, 9)
        Me.LabelSpezialVentilX.Name = "LabelSpezialVentilX"
        Me.LabelSpezialVentilX.Size = New System.Drawing.Size(154, 28)
        Me.LabelSpezialVentilX.TabIndex = 130
        Me.LabelSpezialVentilX.Text = "~Spezialprodukt"
        Me.LabelSpezialVentilX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelSpezialVentilX.Visible = false
        '
        'sdaten8
        '
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"),System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1125, 709)
        Me.ControlBox = false
        Me.Controls.Add(Me.LabelSpezialVentilX)
        Me.Controls.Add(Me.PanelInfo)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "sdaten8"
        Me.HelpProvider1.SetShowHelp(Me, true)
        Me.Text = "~sdaten8 , Endauslegung API"
        Me.Panel1.ResumeLayout(false)
        Me.GroupBox1.ResumeLayout(false)
        CType(Me.PBVentilStatus,System.ComponentModel.ISupportInitialize).EndInit
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox4.ResumeLayout(false)
        Me.GroupBox4.PerformLayout
        Me.GroupBox3.ResumeLayout(false)
        Me.GroupBox3.PerformLayout
        Me.GroupBox8.ResumeLayout(false)
        Me.GroupBox7.ResumeLayout(false)
        Me.GroupBox6.ResumeLayout(false)
        Me.GroupBoxErgebnis.ResumeLayout(false)
        CType(Me.PBergebnisOK1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PBErgebnisNO,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PBergebnisWARN,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PBErgebnisOK,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PBErgebnisINFO,System.ComponentModel.ISupportInitialize).EndInit
        Me.PanelInfo.ResumeLayout(false)
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
#End Region


End Class
