<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DruckOptionen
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DruckOptionen))
        Me.GBWordFusszeilen = New System.Windows.Forms.GroupBox()
        Me.CB1 = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Text1_3 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Text1_2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Text1_1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text1_0 = New System.Windows.Forms.TextBox()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GBAusgabeSprache = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox8_1 = New System.Windows.Forms.PictureBox()
        Me.RadioButton26 = New System.Windows.Forms.RadioButton()
        Me.PictureBox26 = New System.Windows.Forms.PictureBox()
        Me.RadioButton25 = New System.Windows.Forms.RadioButton()
        Me.PictureBox25 = New System.Windows.Forms.PictureBox()
        Me.RadioButton24 = New System.Windows.Forms.RadioButton()
        Me.PictureBox24 = New System.Windows.Forms.PictureBox()
        Me.RadioButton23 = New System.Windows.Forms.RadioButton()
        Me.PictureBox23 = New System.Windows.Forms.PictureBox()
        Me.RadioButton22 = New System.Windows.Forms.RadioButton()
        Me.PictureBox22 = New System.Windows.Forms.PictureBox()
        Me.RadioButton21 = New System.Windows.Forms.RadioButton()
        Me.PictureBox21 = New System.Windows.Forms.PictureBox()
        Me.RadioButton20 = New System.Windows.Forms.RadioButton()
        Me.PictureBox20 = New System.Windows.Forms.PictureBox()
        Me.RadioButton19 = New System.Windows.Forms.RadioButton()
        Me.PictureBox19 = New System.Windows.Forms.PictureBox()
        Me.RadioButton18 = New System.Windows.Forms.RadioButton()
        Me.PictureBox18 = New System.Windows.Forms.PictureBox()
        Me.RadioButton17 = New System.Windows.Forms.RadioButton()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.RadioButton16 = New System.Windows.Forms.RadioButton()
        Me.PictureBox16 = New System.Windows.Forms.PictureBox()
        Me.RadioButton15 = New System.Windows.Forms.RadioButton()
        Me.PictureBox15 = New System.Windows.Forms.PictureBox()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.RadioButton14 = New System.Windows.Forms.RadioButton()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.RadioButton13 = New System.Windows.Forms.RadioButton()
        Me.RadioButton12 = New System.Windows.Forms.RadioButton()
        Me.RadioButton11 = New System.Windows.Forms.RadioButton()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.LabelInfo = New System.Windows.Forms.Label()
        Me.GBWordBlattzahlAnlegen = New System.Windows.Forms.GroupBox()
        Me.CBWordBlatt04Anlegen = New System.Windows.Forms.CheckBox()
        Me.CBWordBlatt03Anlegen = New System.Windows.Forms.CheckBox()
        Me.CBWordBlatt02Anlegen = New System.Windows.Forms.CheckBox()
        Me.CBWordBlatt01Anlegen = New System.Windows.Forms.CheckBox()
        Me.GBAusgabeEinheiten = New System.Windows.Forms.GroupBox()
        Me.CBSIAusgabeEinheiten = New System.Windows.Forms.CheckBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripEXIT_Nein = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripEXIT_Ja = New System.Windows.Forms.ToolStripButton()
        Me.GBWordFusszeilen.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBAusgabeSprache.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox8_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBWordBlattzahlAnlegen.SuspendLayout()
        Me.GBAusgabeEinheiten.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GBWordFusszeilen
        '
        Me.GBWordFusszeilen.Controls.Add(Me.CB1)
        Me.GBWordFusszeilen.Controls.Add(Me.Label7)
        Me.GBWordFusszeilen.Controls.Add(Me.PictureBox5)
        Me.GBWordFusszeilen.Controls.Add(Me.Label5)
        Me.GBWordFusszeilen.Controls.Add(Me.Text1_3)
        Me.GBWordFusszeilen.Controls.Add(Me.Label4)
        Me.GBWordFusszeilen.Controls.Add(Me.Text1_2)
        Me.GBWordFusszeilen.Controls.Add(Me.Label3)
        Me.GBWordFusszeilen.Controls.Add(Me.Text1_1)
        Me.GBWordFusszeilen.Controls.Add(Me.Label2)
        Me.GBWordFusszeilen.Controls.Add(Me.Text1_0)
        Me.GBWordFusszeilen.Location = New System.Drawing.Point(11, 310)
        Me.GBWordFusszeilen.Name = "GBWordFusszeilen"
        Me.GBWordFusszeilen.Size = New System.Drawing.Size(668, 120)
        Me.GBWordFusszeilen.TabIndex = 3
        Me.GBWordFusszeilen.TabStop = False
        Me.GBWordFusszeilen.Text = "~WORD-Dokument, Fusszeilen"
        '
        'CB1
        '
        Me.CB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB1.Location = New System.Drawing.Point(12, 60)
        Me.CB1.Name = "CB1"
        Me.CB1.Size = New System.Drawing.Size(304, 20)
        Me.CB1.TabIndex = 4
        Me.CB1.Text = "~Fusszeilen eintragen"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(48, 82)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(612, 32)
        Me.Label7.TabIndex = 13
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(28, 82)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 12
        Me.PictureBox5.TabStop = False
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(332, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(140, 20)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "~Dok Nr."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_3
        '
        Me.Text1_3.Location = New System.Drawing.Point(472, 40)
        Me.Text1_3.MaxLength = 25
        Me.Text1_3.Name = "Text1_3"
        Me.Text1_3.Size = New System.Drawing.Size(188, 20)
        Me.Text1_3.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(332, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 20)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "~Angebot/Kommission"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_2
        '
        Me.Text1_2.Location = New System.Drawing.Point(472, 16)
        Me.Text1_2.MaxLength = 25
        Me.Text1_2.Name = "Text1_2"
        Me.Text1_2.Size = New System.Drawing.Size(188, 20)
        Me.Text1_2.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(12, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 20)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "~Geprüft"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_1
        '
        Me.Text1_1.Location = New System.Drawing.Point(140, 40)
        Me.Text1_1.MaxLength = 25
        Me.Text1_1.Name = "Text1_1"
        Me.Text1_1.Size = New System.Drawing.Size(184, 20)
        Me.Text1_1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(12, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "~Erstellt"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1_0
        '
        Me.Text1_0.Location = New System.Drawing.Point(140, 16)
        Me.Text1_0.MaxLength = 25
        Me.Text1_0.Name = "Text1_0"
        Me.Text1_0.Size = New System.Drawing.Size(184, 20)
        Me.Text1_0.TabIndex = 0
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'GBAusgabeSprache
        '
        Me.GBAusgabeSprache.Controls.Add(Me.Panel2)
        Me.GBAusgabeSprache.Controls.Add(Me.PictureBox6)
        Me.GBAusgabeSprache.Controls.Add(Me.LabelInfo)
        Me.GBAusgabeSprache.Location = New System.Drawing.Point(11, 126)
        Me.GBAusgabeSprache.Name = "GBAusgabeSprache"
        Me.GBAusgabeSprache.Size = New System.Drawing.Size(668, 176)
        Me.GBAusgabeSprache.TabIndex = 2
        Me.GBAusgabeSprache.TabStop = False
        Me.GBAusgabeSprache.Text = "~Ausgabesprache"
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.AutoScrollMargin = New System.Drawing.Size(0, 5)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.PictureBox8_1)
        Me.Panel2.Controls.Add(Me.RadioButton26)
        Me.Panel2.Controls.Add(Me.PictureBox26)
        Me.Panel2.Controls.Add(Me.RadioButton25)
        Me.Panel2.Controls.Add(Me.PictureBox25)
        Me.Panel2.Controls.Add(Me.RadioButton24)
        Me.Panel2.Controls.Add(Me.PictureBox24)
        Me.Panel2.Controls.Add(Me.RadioButton23)
        Me.Panel2.Controls.Add(Me.PictureBox23)
        Me.Panel2.Controls.Add(Me.RadioButton22)
        Me.Panel2.Controls.Add(Me.PictureBox22)
        Me.Panel2.Controls.Add(Me.RadioButton21)
        Me.Panel2.Controls.Add(Me.PictureBox21)
        Me.Panel2.Controls.Add(Me.RadioButton20)
        Me.Panel2.Controls.Add(Me.PictureBox20)
        Me.Panel2.Controls.Add(Me.RadioButton19)
        Me.Panel2.Controls.Add(Me.PictureBox19)
        Me.Panel2.Controls.Add(Me.RadioButton18)
        Me.Panel2.Controls.Add(Me.PictureBox18)
        Me.Panel2.Controls.Add(Me.RadioButton17)
        Me.Panel2.Controls.Add(Me.PictureBox17)
        Me.Panel2.Controls.Add(Me.RadioButton16)
        Me.Panel2.Controls.Add(Me.PictureBox16)
        Me.Panel2.Controls.Add(Me.RadioButton15)
        Me.Panel2.Controls.Add(Me.PictureBox15)
        Me.Panel2.Controls.Add(Me.PictureBox14)
        Me.Panel2.Controls.Add(Me.RadioButton14)
        Me.Panel2.Controls.Add(Me.PictureBox13)
        Me.Panel2.Controls.Add(Me.PictureBox12)
        Me.Panel2.Controls.Add(Me.PictureBox11)
        Me.Panel2.Controls.Add(Me.PictureBox10)
        Me.Panel2.Controls.Add(Me.PictureBox9)
        Me.Panel2.Controls.Add(Me.RadioButton13)
        Me.Panel2.Controls.Add(Me.RadioButton12)
        Me.Panel2.Controls.Add(Me.RadioButton11)
        Me.Panel2.Controls.Add(Me.RadioButton10)
        Me.Panel2.Controls.Add(Me.RadioButton9)
        Me.Panel2.Controls.Add(Me.PictureBox8)
        Me.Panel2.Controls.Add(Me.PictureBox7)
        Me.Panel2.Controls.Add(Me.RadioButton8)
        Me.Panel2.Controls.Add(Me.RadioButton7)
        Me.Panel2.Location = New System.Drawing.Point(8, 20)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(652, 96)
        Me.Panel2.TabIndex = 0
        '
        'PictureBox8_1
        '
        Me.PictureBox8_1.Image = CType(resources.GetObject("PictureBox8_1.Image"), System.Drawing.Image)
        Me.PictureBox8_1.Location = New System.Drawing.Point(7, 58)
        Me.PictureBox8_1.Name = "PictureBox8_1"
        Me.PictureBox8_1.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox8_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox8_1.TabIndex = 105
        Me.PictureBox8_1.TabStop = False
        '
        'RadioButton26
        '
        Me.RadioButton26.Location = New System.Drawing.Point(477, 8)
        Me.RadioButton26.Name = "RadioButton26"
        Me.RadioButton26.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton26.TabIndex = 19
        Me.RadioButton26.Text = "-/-"
        '
        'PictureBox26
        '
        Me.PictureBox26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox26.Image = CType(resources.GetObject("PictureBox26.Image"), System.Drawing.Image)
        Me.PictureBox26.Location = New System.Drawing.Point(439, 8)
        Me.PictureBox26.Name = "PictureBox26"
        Me.PictureBox26.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox26.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox26.TabIndex = 104
        Me.PictureBox26.TabStop = False
        '
        'RadioButton25
        '
        Me.RadioButton25.Location = New System.Drawing.Point(276, 253)
        Me.RadioButton25.Name = "RadioButton25"
        Me.RadioButton25.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton25.TabIndex = 18
        Me.RadioButton25.Text = "-/-"
        '
        'PictureBox25
        '
        Me.PictureBox25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox25.Image = CType(resources.GetObject("PictureBox25.Image"), System.Drawing.Image)
        Me.PictureBox25.Location = New System.Drawing.Point(235, 253)
        Me.PictureBox25.Name = "PictureBox25"
        Me.PictureBox25.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox25.TabIndex = 103
        Me.PictureBox25.TabStop = False
        '
        'RadioButton24
        '
        Me.RadioButton24.Location = New System.Drawing.Point(276, 226)
        Me.RadioButton24.Name = "RadioButton24"
        Me.RadioButton24.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton24.TabIndex = 17
        Me.RadioButton24.Text = "-/-"
        '
        'PictureBox24
        '
        Me.PictureBox24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox24.Image = CType(resources.GetObject("PictureBox24.Image"), System.Drawing.Image)
        Me.PictureBox24.Location = New System.Drawing.Point(235, 226)
        Me.PictureBox24.Name = "PictureBox24"
        Me.PictureBox24.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox24.TabIndex = 102
        Me.PictureBox24.TabStop = False
        '
        'RadioButton23
        '
        Me.RadioButton23.Location = New System.Drawing.Point(276, 198)
        Me.RadioButton23.Name = "RadioButton23"
        Me.RadioButton23.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton23.TabIndex = 16
        Me.RadioButton23.Text = "-/-"
        '
        'PictureBox23
        '
        Me.PictureBox23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox23.Image = CType(resources.GetObject("PictureBox23.Image"), System.Drawing.Image)
        Me.PictureBox23.Location = New System.Drawing.Point(235, 198)
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox23.TabIndex = 101
        Me.PictureBox23.TabStop = False
        '
        'RadioButton22
        '
        Me.RadioButton22.Location = New System.Drawing.Point(276, 170)
        Me.RadioButton22.Name = "RadioButton22"
        Me.RadioButton22.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton22.TabIndex = 15
        Me.RadioButton22.Text = "-/-"
        '
        'PictureBox22
        '
        Me.PictureBox22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox22.Image = CType(resources.GetObject("PictureBox22.Image"), System.Drawing.Image)
        Me.PictureBox22.Location = New System.Drawing.Point(235, 170)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox22.TabIndex = 100
        Me.PictureBox22.TabStop = False
        '
        'RadioButton21
        '
        Me.RadioButton21.Location = New System.Drawing.Point(276, 144)
        Me.RadioButton21.Name = "RadioButton21"
        Me.RadioButton21.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton21.TabIndex = 14
        Me.RadioButton21.Text = "-/-"
        '
        'PictureBox21
        '
        Me.PictureBox21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox21.Image = CType(resources.GetObject("PictureBox21.Image"), System.Drawing.Image)
        Me.PictureBox21.Location = New System.Drawing.Point(235, 144)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox21.TabIndex = 99
        Me.PictureBox21.TabStop = False
        '
        'RadioButton20
        '
        Me.RadioButton20.Location = New System.Drawing.Point(276, 116)
        Me.RadioButton20.Name = "RadioButton20"
        Me.RadioButton20.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton20.TabIndex = 13
        Me.RadioButton20.Text = "-/-"
        '
        'PictureBox20
        '
        Me.PictureBox20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox20.Image = CType(resources.GetObject("PictureBox20.Image"), System.Drawing.Image)
        Me.PictureBox20.Location = New System.Drawing.Point(235, 116)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox20.TabIndex = 98
        Me.PictureBox20.TabStop = False
        '
        'RadioButton19
        '
        Me.RadioButton19.Location = New System.Drawing.Point(276, 90)
        Me.RadioButton19.Name = "RadioButton19"
        Me.RadioButton19.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton19.TabIndex = 12
        Me.RadioButton19.Text = "-/-"
        '
        'PictureBox19
        '
        Me.PictureBox19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox19.Image = CType(resources.GetObject("PictureBox19.Image"), System.Drawing.Image)
        Me.PictureBox19.Location = New System.Drawing.Point(235, 90)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox19.TabIndex = 97
        Me.PictureBox19.TabStop = False
        '
        'RadioButton18
        '
        Me.RadioButton18.Location = New System.Drawing.Point(276, 64)
        Me.RadioButton18.Name = "RadioButton18"
        Me.RadioButton18.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton18.TabIndex = 11
        Me.RadioButton18.Text = "-/-"
        '
        'PictureBox18
        '
        Me.PictureBox18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox18.Image = CType(resources.GetObject("PictureBox18.Image"), System.Drawing.Image)
        Me.PictureBox18.Location = New System.Drawing.Point(235, 64)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox18.TabIndex = 96
        Me.PictureBox18.TabStop = False
        '
        'RadioButton17
        '
        Me.RadioButton17.Location = New System.Drawing.Point(276, 36)
        Me.RadioButton17.Name = "RadioButton17"
        Me.RadioButton17.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton17.TabIndex = 10
        Me.RadioButton17.Text = "-/-"
        '
        'PictureBox17
        '
        Me.PictureBox17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
        Me.PictureBox17.Location = New System.Drawing.Point(235, 36)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox17.TabIndex = 95
        Me.PictureBox17.TabStop = False
        '
        'RadioButton16
        '
        Me.RadioButton16.Location = New System.Drawing.Point(276, 8)
        Me.RadioButton16.Name = "RadioButton16"
        Me.RadioButton16.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton16.TabIndex = 9
        Me.RadioButton16.Text = "-/-"
        '
        'PictureBox16
        '
        Me.PictureBox16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox16.Image = CType(resources.GetObject("PictureBox16.Image"), System.Drawing.Image)
        Me.PictureBox16.Location = New System.Drawing.Point(235, 8)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox16.TabIndex = 94
        Me.PictureBox16.TabStop = False
        '
        'RadioButton15
        '
        Me.RadioButton15.Location = New System.Drawing.Point(48, 253)
        Me.RadioButton15.Name = "RadioButton15"
        Me.RadioButton15.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton15.TabIndex = 8
        Me.RadioButton15.Text = "~Niederländisch"
        '
        'PictureBox15
        '
        Me.PictureBox15.Image = CType(resources.GetObject("PictureBox15.Image"), System.Drawing.Image)
        Me.PictureBox15.Location = New System.Drawing.Point(7, 253)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox15.TabIndex = 26
        Me.PictureBox15.TabStop = False
        '
        'PictureBox14
        '
        Me.PictureBox14.Image = CType(resources.GetObject("PictureBox14.Image"), System.Drawing.Image)
        Me.PictureBox14.Location = New System.Drawing.Point(7, 226)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox14.TabIndex = 25
        Me.PictureBox14.TabStop = False
        '
        'RadioButton14
        '
        Me.RadioButton14.Location = New System.Drawing.Point(48, 226)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton14.TabIndex = 7
        Me.RadioButton14.Text = "~Teschisch"
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(7, 198)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox13.TabIndex = 12
        Me.PictureBox13.TabStop = False
        '
        'PictureBox12
        '
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(7, 170)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(33, 20)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox12.TabIndex = 11
        Me.PictureBox12.TabStop = False
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(7, 144)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(33, 20)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox11.TabIndex = 10
        Me.PictureBox11.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(7, 116)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(33, 20)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox10.TabIndex = 9
        Me.PictureBox10.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(7, 90)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox9.TabIndex = 8
        Me.PictureBox9.TabStop = False
        '
        'RadioButton13
        '
        Me.RadioButton13.Location = New System.Drawing.Point(48, 198)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton13.TabIndex = 6
        Me.RadioButton13.Text = "~Spanisch"
        '
        'RadioButton12
        '
        Me.RadioButton12.Location = New System.Drawing.Point(48, 170)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(110, 20)
        Me.RadioButton12.TabIndex = 5
        Me.RadioButton12.Text = "~Französich"
        '
        'RadioButton11
        '
        Me.RadioButton11.Location = New System.Drawing.Point(48, 144)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(110, 20)
        Me.RadioButton11.TabIndex = 4
        Me.RadioButton11.Text = "~Bulgarisch"
        '
        'RadioButton10
        '
        Me.RadioButton10.Location = New System.Drawing.Point(48, 116)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(110, 20)
        Me.RadioButton10.TabIndex = 3
        Me.RadioButton10.Text = "~Schwedisch"
        '
        'RadioButton9
        '
        Me.RadioButton9.Location = New System.Drawing.Point(48, 90)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton9.TabIndex = 2
        Me.RadioButton9.Text = "~Russisch"
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(7, 36)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox8.TabIndex = 7
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(7, 8)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 6
        Me.PictureBox7.TabStop = False
        '
        'RadioButton8
        '
        Me.RadioButton8.Location = New System.Drawing.Point(48, 47)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton8.TabIndex = 1
        Me.RadioButton8.Text = "~Englisch"
        '
        'RadioButton7
        '
        Me.RadioButton7.Location = New System.Drawing.Point(48, 8)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton7.TabIndex = 0
        Me.RadioButton7.Text = "~Deutsch"
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(8, 124)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 15
        Me.PictureBox6.TabStop = False
        '
        'LabelInfo
        '
        Me.LabelInfo.Location = New System.Drawing.Point(44, 124)
        Me.LabelInfo.Name = "LabelInfo"
        Me.LabelInfo.Size = New System.Drawing.Size(616, 48)
        Me.LabelInfo.TabIndex = 14
        '
        'GBWordBlattzahlAnlegen
        '
        Me.GBWordBlattzahlAnlegen.Controls.Add(Me.CBWordBlatt04Anlegen)
        Me.GBWordBlattzahlAnlegen.Controls.Add(Me.CBWordBlatt03Anlegen)
        Me.GBWordBlattzahlAnlegen.Controls.Add(Me.CBWordBlatt02Anlegen)
        Me.GBWordBlattzahlAnlegen.Controls.Add(Me.CBWordBlatt01Anlegen)
        Me.GBWordBlattzahlAnlegen.Location = New System.Drawing.Point(11, 54)
        Me.GBWordBlattzahlAnlegen.Name = "GBWordBlattzahlAnlegen"
        Me.GBWordBlattzahlAnlegen.Size = New System.Drawing.Size(412, 68)
        Me.GBWordBlattzahlAnlegen.TabIndex = 0
        Me.GBWordBlattzahlAnlegen.TabStop = False
        Me.GBWordBlattzahlAnlegen.Text = "~WORD-Ausgabe"
        '
        'CBWordBlatt04Anlegen
        '
        Me.CBWordBlatt04Anlegen.AutoSize = True
        Me.CBWordBlatt04Anlegen.Location = New System.Drawing.Point(161, 44)
        Me.CBWordBlatt04Anlegen.Name = "CBWordBlatt04Anlegen"
        Me.CBWordBlatt04Anlegen.Size = New System.Drawing.Size(91, 17)
        Me.CBWordBlatt04Anlegen.TabIndex = 3
        Me.CBWordBlatt04Anlegen.Text = "~Datenblatt 4"
        Me.CBWordBlatt04Anlegen.UseVisualStyleBackColor = True
        '
        'CBWordBlatt03Anlegen
        '
        Me.CBWordBlatt03Anlegen.AutoSize = True
        Me.CBWordBlatt03Anlegen.Location = New System.Drawing.Point(161, 20)
        Me.CBWordBlatt03Anlegen.Name = "CBWordBlatt03Anlegen"
        Me.CBWordBlatt03Anlegen.Size = New System.Drawing.Size(91, 17)
        Me.CBWordBlatt03Anlegen.TabIndex = 2
        Me.CBWordBlatt03Anlegen.Text = "~Datenblatt 3"
        Me.CBWordBlatt03Anlegen.UseVisualStyleBackColor = True
        '
        'CBWordBlatt02Anlegen
        '
        Me.CBWordBlatt02Anlegen.AutoSize = True
        Me.CBWordBlatt02Anlegen.Location = New System.Drawing.Point(14, 44)
        Me.CBWordBlatt02Anlegen.Name = "CBWordBlatt02Anlegen"
        Me.CBWordBlatt02Anlegen.Size = New System.Drawing.Size(91, 17)
        Me.CBWordBlatt02Anlegen.TabIndex = 1
        Me.CBWordBlatt02Anlegen.Text = "~Datenblatt 2"
        Me.CBWordBlatt02Anlegen.UseVisualStyleBackColor = True
        '
        'CBWordBlatt01Anlegen
        '
        Me.CBWordBlatt01Anlegen.AutoSize = True
        Me.CBWordBlatt01Anlegen.Location = New System.Drawing.Point(14, 20)
        Me.CBWordBlatt01Anlegen.Name = "CBWordBlatt01Anlegen"
        Me.CBWordBlatt01Anlegen.Size = New System.Drawing.Size(94, 17)
        Me.CBWordBlatt01Anlegen.TabIndex = 0
        Me.CBWordBlatt01Anlegen.Text = "~ Datenblatt 1"
        Me.CBWordBlatt01Anlegen.UseVisualStyleBackColor = True
        '
        'GBAusgabeEinheiten
        '
        Me.GBAusgabeEinheiten.Controls.Add(Me.CBSIAusgabeEinheiten)
        Me.GBAusgabeEinheiten.Location = New System.Drawing.Point(431, 54)
        Me.GBAusgabeEinheiten.Name = "GBAusgabeEinheiten"
        Me.GBAusgabeEinheiten.Size = New System.Drawing.Size(248, 68)
        Me.GBAusgabeEinheiten.TabIndex = 1
        Me.GBAusgabeEinheiten.TabStop = False
        Me.GBAusgabeEinheiten.Text = "~Ausgabeeinheiten"
        '
        'CBSIAusgabeEinheiten
        '
        Me.CBSIAusgabeEinheiten.AutoSize = True
        Me.CBSIAusgabeEinheiten.BackColor = System.Drawing.Color.Yellow
        Me.CBSIAusgabeEinheiten.Location = New System.Drawing.Point(12, 20)
        Me.CBSIAusgabeEinheiten.Name = "CBSIAusgabeEinheiten"
        Me.CBSIAusgabeEinheiten.Size = New System.Drawing.Size(90, 17)
        Me.CBSIAusgabeEinheiten.TabIndex = 0
        Me.CBSIAusgabeEinheiten.Text = "~SI-Einheiten"
        Me.CBSIAusgabeEinheiten.UseVisualStyleBackColor = False
        Me.CBSIAusgabeEinheiten.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripEXIT_Nein, Me.ToolStripSeparator3, Me.ToolStripEXIT_Ja})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(688, 39)
        Me.ToolStrip1.TabIndex = 4
        '
        'ToolStripEXIT_Nein
        '
        Me.ToolStripEXIT_Nein.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripEXIT_Nein.Image = CType(resources.GetObject("ToolStripEXIT_Nein.Image"), System.Drawing.Image)
        Me.ToolStripEXIT_Nein.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripEXIT_Nein.Name = "ToolStripEXIT_Nein"
        Me.ToolStripEXIT_Nein.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripEXIT_Nein.Text = "ToolStripButton1"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripEXIT_Ja
        '
        Me.ToolStripEXIT_Ja.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripEXIT_Ja.Image = CType(resources.GetObject("ToolStripEXIT_Ja.Image"), System.Drawing.Image)
        Me.ToolStripEXIT_Ja.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripEXIT_Ja.Name = "ToolStripEXIT_Ja"
        Me.ToolStripEXIT_Ja.Size = New System.Drawing.Size(36, 36)
        '
        'DruckOptionen
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(688, 442)
        Me.ControlBox = False
        Me.Controls.Add(Me.GBAusgabeSprache)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GBAusgabeEinheiten)
        Me.Controls.Add(Me.GBWordBlattzahlAnlegen)
        Me.Controls.Add(Me.GBWordFusszeilen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(828, 570)
        Me.MinimizeBox = False
        Me.Name = "DruckOptionen"
        Me.Text = "~DruckOptionen"
        Me.TopMost = True
        Me.GBWordFusszeilen.ResumeLayout(False)
        Me.GBWordFusszeilen.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBAusgabeSprache.ResumeLayout(False)
        Me.GBAusgabeSprache.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox8_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBWordBlattzahlAnlegen.ResumeLayout(False)
        Me.GBWordBlattzahlAnlegen.PerformLayout()
        Me.GBAusgabeEinheiten.ResumeLayout(False)
        Me.GBAusgabeEinheiten.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GBWordFusszeilen As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Text1_0 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Text1_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Text1_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Text1_3 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CB1 As System.Windows.Forms.CheckBox
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents GBAusgabeSprache As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents GBWordBlattzahlAnlegen As System.Windows.Forms.GroupBox
    Friend WithEvents CBWordBlatt02Anlegen As System.Windows.Forms.CheckBox
    Friend WithEvents CBWordBlatt01Anlegen As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelInfo As System.Windows.Forms.Label
    Friend WithEvents GBAusgabeEinheiten As System.Windows.Forms.GroupBox
    Friend WithEvents CBSIAusgabeEinheiten As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripEXIT_Ja As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripEXIT_Nein As System.Windows.Forms.ToolStripButton
    Friend WithEvents RadioButton26 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox26 As System.Windows.Forms.PictureBox
    Friend WithEvents RadioButton25 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox25 As System.Windows.Forms.PictureBox
    Friend WithEvents RadioButton24 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox24 As System.Windows.Forms.PictureBox
    Friend WithEvents RadioButton23 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox23 As System.Windows.Forms.PictureBox
    Friend WithEvents RadioButton22 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox22 As System.Windows.Forms.PictureBox
    Friend WithEvents RadioButton21 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents RadioButton20 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Friend WithEvents RadioButton19 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents RadioButton18 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents RadioButton17 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents RadioButton16 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents RadioButton15 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox8_1 As System.Windows.Forms.PictureBox
    Friend WithEvents CBWordBlatt03Anlegen As CheckBox
    Friend WithEvents CBWordBlatt04Anlegen As CheckBox
    Friend WithEvents RadioButton7 As RadioButton
End Class
