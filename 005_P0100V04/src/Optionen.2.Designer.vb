<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Optionen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Optionen))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.RB4 = New System.Windows.Forms.RadioButton()
        Me.RB3 = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.RB2 = New System.Windows.Forms.RadioButton()
        Me.RB1 = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Text2_0 = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.CB2 = New System.Windows.Forms.CheckBox()
        Me.CB1 = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Text1_3 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Text1_2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Text1_1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text1_0 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Text0_3 = New System.Windows.Forms.TextBox()
        Me.Text0_2 = New System.Windows.Forms.TextBox()
        Me.Text0_1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text0_0 = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.LV1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.LB1 = New System.Windows.Forms.ListBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.LabelInfo = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.RadioButton26 = New System.Windows.Forms.RadioButton()
        Me.PictureBox30 = New System.Windows.Forms.PictureBox()
        Me.RadioButton25 = New System.Windows.Forms.RadioButton()
        Me.PictureBox29 = New System.Windows.Forms.PictureBox()
        Me.RadioButton24 = New System.Windows.Forms.RadioButton()
        Me.PictureBox28 = New System.Windows.Forms.PictureBox()
        Me.RadioButton23 = New System.Windows.Forms.RadioButton()
        Me.PictureBox27 = New System.Windows.Forms.PictureBox()
        Me.RadioButton22 = New System.Windows.Forms.RadioButton()
        Me.PictureBox26 = New System.Windows.Forms.PictureBox()
        Me.RadioButton21 = New System.Windows.Forms.RadioButton()
        Me.PictureBox25 = New System.Windows.Forms.PictureBox()
        Me.RadioButton20 = New System.Windows.Forms.RadioButton()
        Me.PictureBox24 = New System.Windows.Forms.PictureBox()
        Me.RadioButton19 = New System.Windows.Forms.RadioButton()
        Me.PictureBox23 = New System.Windows.Forms.PictureBox()
        Me.RadioButton18 = New System.Windows.Forms.RadioButton()
        Me.PictureBox22 = New System.Windows.Forms.PictureBox()
        Me.RadioButton17 = New System.Windows.Forms.RadioButton()
        Me.PictureBox21 = New System.Windows.Forms.PictureBox()
        Me.RadioButton16 = New System.Windows.Forms.RadioButton()
        Me.PictureBox20 = New System.Windows.Forms.PictureBox()
        Me.RadioButton15 = New System.Windows.Forms.RadioButton()
        Me.PictureBox19 = New System.Windows.Forms.PictureBox()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.PictureBox16 = New System.Windows.Forms.PictureBox()
        Me.RadioButton14 = New System.Windows.Forms.RadioButton()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.RadioButton13 = New System.Windows.Forms.RadioButton()
        Me.RadioButton12 = New System.Windows.Forms.RadioButton()
        Me.RadioButton11 = New System.Windows.Forms.RadioButton()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PictureBox18 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.LV2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.CB13 = New System.Windows.Forms.CheckBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.CB12 = New System.Windows.Forms.CheckBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.CB11 = New System.Windows.Forms.CheckBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.CB10 = New System.Windows.Forms.CheckBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CB_VMIconSizeInProzent = New System.Windows.Forms.ComboBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.CB3 = New System.Windows.Forms.CheckBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.CB9 = New System.Windows.Forms.CheckBox()
        Me.CB8 = New System.Windows.Forms.CheckBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.CB7 = New System.Windows.Forms.CheckBox()
        Me.CB6 = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.CB5 = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CB4 = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PictureBox15 = New System.Windows.Forms.PictureBox()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.RTB1 = New System.Windows.Forms.RichTextBox()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LabelAktion = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelLast20 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(818, 566)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox8)
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(810, 540)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "~Allgemein"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.GroupBox26)
        Me.GroupBox8.Controls.Add(Me.Label10)
        Me.GroupBox8.Controls.Add(Me.Label9)
        Me.GroupBox8.Controls.Add(Me.Label8)
        Me.GroupBox8.Controls.Add(Me.RB2)
        Me.GroupBox8.Controls.Add(Me.RB1)
        Me.GroupBox8.Controls.Add(Me.Label6)
        Me.GroupBox8.Controls.Add(Me.Text2_0)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 212)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(792, 260)
        Me.GroupBox8.TabIndex = 2
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "~Darstellung von Datenordnern ..."
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.RB4)
        Me.GroupBox26.Controls.Add(Me.RB3)
        Me.GroupBox26.Location = New System.Drawing.Point(12, 189)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(768, 30)
        Me.GroupBox26.TabIndex = 20
        Me.GroupBox26.TabStop = False
        '
        'RB4
        '
        Me.RB4.Location = New System.Drawing.Point(180, 8)
        Me.RB4.Name = "RB4"
        Me.RB4.Size = New System.Drawing.Size(158, 20)
        Me.RB4.TabIndex = 3
        Me.RB4.Text = "~Anzeigemodus 2"
        '
        'RB3
        '
        Me.RB3.Location = New System.Drawing.Point(6, 8)
        Me.RB3.Name = "RB3"
        Me.RB3.Size = New System.Drawing.Size(158, 20)
        Me.RB3.TabIndex = 2
        Me.RB3.Text = "~Anzeigemodus 1"
        '
        'Label10
        '
        Me.Label10.Image = CType(resources.GetObject("Label10.Image"), System.Drawing.Image)
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.Location = New System.Drawing.Point(12, 152)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(768, 33)
        Me.Label10.TabIndex = 19
        '
        'Label9
        '
        Me.Label9.Image = CType(resources.GetObject("Label9.Image"), System.Drawing.Image)
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label9.Location = New System.Drawing.Point(12, 114)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(768, 33)
        Me.Label9.TabIndex = 17
        '
        'Label8
        '
        Me.Label8.Image = CType(resources.GetObject("Label8.Image"), System.Drawing.Image)
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Location = New System.Drawing.Point(12, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(768, 33)
        Me.Label8.TabIndex = 15
        '
        'RB2
        '
        Me.RB2.Location = New System.Drawing.Point(208, 44)
        Me.RB2.Name = "RB2"
        Me.RB2.Size = New System.Drawing.Size(572, 20)
        Me.RB2.TabIndex = 2
        Me.RB2.Text = "~Auswertung erfolgt über den Parameter 'LastWriteTime'"
        '
        'RB1
        '
        Me.RB1.Location = New System.Drawing.Point(208, 24)
        Me.RB1.Name = "RB1"
        Me.RB1.Size = New System.Drawing.Size(572, 20)
        Me.RB1.TabIndex = 1
        Me.RB1.Text = "~Auswertung erfolgt über den Parameter 'CreateTime'"
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(12, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 20)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "~Anzahl Tage"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text2_0
        '
        Me.Text2_0.Location = New System.Drawing.Point(140, 32)
        Me.Text2_0.MaxLength = 6
        Me.Text2_0.Name = "Text2_0"
        Me.Text2_0.Size = New System.Drawing.Size(52, 20)
        Me.Text2_0.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.CB2)
        Me.GroupBox7.Controls.Add(Me.CB1)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.Label5)
        Me.GroupBox7.Controls.Add(Me.Text1_3)
        Me.GroupBox7.Controls.Add(Me.Label4)
        Me.GroupBox7.Controls.Add(Me.Text1_2)
        Me.GroupBox7.Controls.Add(Me.Label3)
        Me.GroupBox7.Controls.Add(Me.Text1_1)
        Me.GroupBox7.Controls.Add(Me.Label2)
        Me.GroupBox7.Controls.Add(Me.Text1_0)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 64)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(792, 144)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "~WORD-Dokument, Fusszeilen"
        '
        'CB2
        '
        Me.CB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB2.Location = New System.Drawing.Point(12, 120)
        Me.CB2.Name = "cbDokumenteDrucken"
        Me.CB2.Size = New System.Drawing.Size(648, 20)
        Me.CB2.TabIndex = 5
        Me.CB2.Text = "~Funktion ' Fusszeilen' bei jedem anlegen eines WORD-Dokuments anzeigen"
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
        Me.Label7.Image = CType(resources.GetObject("Label7.Image"), System.Drawing.Image)
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Location = New System.Drawing.Point(30, 82)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(750, 32)
        Me.Label7.TabIndex = 13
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Text0_3)
        Me.GroupBox1.Controls.Add(Me.Text0_2)
        Me.GroupBox1.Controls.Add(Me.Text0_1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Text0_0)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(792, 48)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "~Benutzer"
        '
        'Text0_3
        '
        Me.Text0_3.Location = New System.Drawing.Point(8, 92)
        Me.Text0_3.MaxLength = 50
        Me.Text0_3.Name = "Text0_3"
        Me.Text0_3.Size = New System.Drawing.Size(232, 20)
        Me.Text0_3.TabIndex = 3
        Me.Text0_3.Visible = False
        '
        'Text0_2
        '
        Me.Text0_2.Location = New System.Drawing.Point(8, 68)
        Me.Text0_2.MaxLength = 50
        Me.Text0_2.Name = "Text0_2"
        Me.Text0_2.Size = New System.Drawing.Size(232, 20)
        Me.Text0_2.TabIndex = 2
        Me.Text0_2.Visible = False
        '
        'Text0_1
        '
        Me.Text0_1.Location = New System.Drawing.Point(8, 44)
        Me.Text0_1.MaxLength = 50
        Me.Text0_1.Name = "Text0_1"
        Me.Text0_1.Size = New System.Drawing.Size(232, 20)
        Me.Text0_1.TabIndex = 1
        Me.Text0_1.Visible = False
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "~Name"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text0_0
        '
        Me.Text0_0.Location = New System.Drawing.Point(140, 20)
        Me.Text0_0.MaxLength = 20
        Me.Text0_0.Name = "Text0_0"
        Me.Text0_0.Size = New System.Drawing.Size(176, 20)
        Me.Text0_0.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox6)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(810, 540)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "~SystemInfos"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.LV1)
        Me.GroupBox6.Controls.Add(Me.LB1)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(796, 468)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        '
        'LV1
        '
        Me.LV1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.LV1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV1.FullRowSelect = True
        Me.LV1.GridLines = True
        Me.LV1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV1.LargeImageList = Me.ImageList3
        Me.LV1.Location = New System.Drawing.Point(8, 16)
        Me.LV1.Name = "LV1"
        Me.LV1.Size = New System.Drawing.Size(780, 320)
        Me.LV1.SmallImageList = Me.ImageList3
        Me.LV1.TabIndex = 0
        Me.LV1.TabStop = False
        Me.LV1.UseCompatibleStateImageBehavior = False
        Me.LV1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "~Was"
        Me.ColumnHeader1.Width = 277
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "~Wert"
        Me.ColumnHeader2.Width = 1000
        '
        'ImageList3
        '
        Me.ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList3.Images.SetKeyName(0, "317.png")
        Me.ImageList3.Images.SetKeyName(1, "INFO.BMP")
        Me.ImageList3.Images.SetKeyName(2, "Folder.bmp")
        Me.ImageList3.Images.SetKeyName(3, "TO_Blatt.ico")
        Me.ImageList3.Images.SetKeyName(4, "Word2.png")
        Me.ImageList3.Images.SetKeyName(5, "Excel2.png")
        Me.ImageList3.Images.SetKeyName(6, "Powerpoint2.png")
        Me.ImageList3.Images.SetKeyName(7, "Access2.png")
        Me.ImageList3.Images.SetKeyName(8, "Outlook2.png")
        '
        'LB1
        '
        Me.LB1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB1.HorizontalScrollbar = True
        Me.LB1.ItemHeight = 14
        Me.LB1.Location = New System.Drawing.Point(8, 340)
        Me.LB1.Name = "LB1"
        Me.LB1.Size = New System.Drawing.Size(780, 116)
        Me.LB1.TabIndex = 1
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(810, 540)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "~Sprachen"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.PictureBox6)
        Me.GroupBox5.Controls.Add(Me.LabelInfo)
        Me.GroupBox5.Controls.Add(Me.Panel2)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 119)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(792, 356)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "~Ausgabesprache"
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(4, 308)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 13
        Me.PictureBox6.TabStop = False
        '
        'LabelInfo
        '
        Me.LabelInfo.Location = New System.Drawing.Point(44, 308)
        Me.LabelInfo.Name = "LabelInfo"
        Me.LabelInfo.Size = New System.Drawing.Size(736, 44)
        Me.LabelInfo.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.AutoScrollMargin = New System.Drawing.Size(0, 5)
        Me.Panel2.Controls.Add(Me.RadioButton26)
        Me.Panel2.Controls.Add(Me.PictureBox30)
        Me.Panel2.Controls.Add(Me.RadioButton25)
        Me.Panel2.Controls.Add(Me.PictureBox29)
        Me.Panel2.Controls.Add(Me.RadioButton24)
        Me.Panel2.Controls.Add(Me.PictureBox28)
        Me.Panel2.Controls.Add(Me.RadioButton23)
        Me.Panel2.Controls.Add(Me.PictureBox27)
        Me.Panel2.Controls.Add(Me.RadioButton22)
        Me.Panel2.Controls.Add(Me.PictureBox26)
        Me.Panel2.Controls.Add(Me.RadioButton21)
        Me.Panel2.Controls.Add(Me.PictureBox25)
        Me.Panel2.Controls.Add(Me.RadioButton20)
        Me.Panel2.Controls.Add(Me.PictureBox24)
        Me.Panel2.Controls.Add(Me.RadioButton19)
        Me.Panel2.Controls.Add(Me.PictureBox23)
        Me.Panel2.Controls.Add(Me.RadioButton18)
        Me.Panel2.Controls.Add(Me.PictureBox22)
        Me.Panel2.Controls.Add(Me.RadioButton17)
        Me.Panel2.Controls.Add(Me.PictureBox21)
        Me.Panel2.Controls.Add(Me.RadioButton16)
        Me.Panel2.Controls.Add(Me.PictureBox20)
        Me.Panel2.Controls.Add(Me.RadioButton15)
        Me.Panel2.Controls.Add(Me.PictureBox19)
        Me.Panel2.Controls.Add(Me.PictureBox17)
        Me.Panel2.Controls.Add(Me.PictureBox16)
        Me.Panel2.Controls.Add(Me.RadioButton14)
        Me.Panel2.Controls.Add(Me.PictureBox14)
        Me.Panel2.Controls.Add(Me.PictureBox13)
        Me.Panel2.Controls.Add(Me.PictureBox12)
        Me.Panel2.Controls.Add(Me.PictureBox11)
        Me.Panel2.Controls.Add(Me.PictureBox10)
        Me.Panel2.Controls.Add(Me.RadioButton13)
        Me.Panel2.Controls.Add(Me.RadioButton12)
        Me.Panel2.Controls.Add(Me.RadioButton11)
        Me.Panel2.Controls.Add(Me.RadioButton10)
        Me.Panel2.Controls.Add(Me.RadioButton9)
        Me.Panel2.Controls.Add(Me.PictureBox3)
        Me.Panel2.Controls.Add(Me.PictureBox4)
        Me.Panel2.Controls.Add(Me.RadioButton8)
        Me.Panel2.Controls.Add(Me.RadioButton7)
        Me.Panel2.Location = New System.Drawing.Point(4, 20)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(776, 285)
        Me.Panel2.TabIndex = 0
        '
        'RadioButton26
        '
        Me.RadioButton26.Location = New System.Drawing.Point(453, 8)
        Me.RadioButton26.Name = "RadioButton26"
        Me.RadioButton26.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton26.TabIndex = 39
        Me.RadioButton26.Text = "-/-"
        Me.RadioButton26.Visible = False
        '
        'PictureBox30
        '
        Me.PictureBox30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox30.Image = CType(resources.GetObject("PictureBox30.Image"), System.Drawing.Image)
        Me.PictureBox30.Location = New System.Drawing.Point(415, 8)
        Me.PictureBox30.Name = "PictureBox30"
        Me.PictureBox30.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox30.TabIndex = 38
        Me.PictureBox30.TabStop = False
        Me.PictureBox30.Visible = False
        '
        'RadioButton25
        '
        Me.RadioButton25.Location = New System.Drawing.Point(252, 248)
        Me.RadioButton25.Name = "RadioButton25"
        Me.RadioButton25.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton25.TabIndex = 37
        Me.RadioButton25.Text = "-/-"
        '
        'PictureBox29
        '
        Me.PictureBox29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox29.Image = CType(resources.GetObject("PictureBox29.Image"), System.Drawing.Image)
        Me.PictureBox29.Location = New System.Drawing.Point(211, 248)
        Me.PictureBox29.Name = "PictureBox29"
        Me.PictureBox29.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox29.TabIndex = 36
        Me.PictureBox29.TabStop = False
        '
        'RadioButton24
        '
        Me.RadioButton24.Location = New System.Drawing.Point(252, 222)
        Me.RadioButton24.Name = "RadioButton24"
        Me.RadioButton24.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton24.TabIndex = 35
        Me.RadioButton24.Text = "-/-"
        '
        'PictureBox28
        '
        Me.PictureBox28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox28.Image = CType(resources.GetObject("PictureBox28.Image"), System.Drawing.Image)
        Me.PictureBox28.Location = New System.Drawing.Point(211, 222)
        Me.PictureBox28.Name = "PictureBox28"
        Me.PictureBox28.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox28.TabIndex = 34
        Me.PictureBox28.TabStop = False
        '
        'RadioButton23
        '
        Me.RadioButton23.Location = New System.Drawing.Point(252, 196)
        Me.RadioButton23.Name = "RadioButton23"
        Me.RadioButton23.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton23.TabIndex = 33
        Me.RadioButton23.Text = "-/-"
        '
        'PictureBox27
        '
        Me.PictureBox27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox27.Image = CType(resources.GetObject("PictureBox27.Image"), System.Drawing.Image)
        Me.PictureBox27.Location = New System.Drawing.Point(211, 196)
        Me.PictureBox27.Name = "PictureBox27"
        Me.PictureBox27.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox27.TabIndex = 32
        Me.PictureBox27.TabStop = False
        '
        'RadioButton22
        '
        Me.RadioButton22.Location = New System.Drawing.Point(252, 168)
        Me.RadioButton22.Name = "RadioButton22"
        Me.RadioButton22.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton22.TabIndex = 31
        Me.RadioButton22.Text = "-/-"
        '
        'PictureBox26
        '
        Me.PictureBox26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox26.Image = CType(resources.GetObject("PictureBox26.Image"), System.Drawing.Image)
        Me.PictureBox26.Location = New System.Drawing.Point(211, 168)
        Me.PictureBox26.Name = "PictureBox26"
        Me.PictureBox26.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox26.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox26.TabIndex = 30
        Me.PictureBox26.TabStop = False
        '
        'RadioButton21
        '
        Me.RadioButton21.Location = New System.Drawing.Point(252, 140)
        Me.RadioButton21.Name = "RadioButton21"
        Me.RadioButton21.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton21.TabIndex = 29
        Me.RadioButton21.Text = "-/-"
        '
        'PictureBox25
        '
        Me.PictureBox25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox25.Image = CType(resources.GetObject("PictureBox25.Image"), System.Drawing.Image)
        Me.PictureBox25.Location = New System.Drawing.Point(211, 140)
        Me.PictureBox25.Name = "PictureBox25"
        Me.PictureBox25.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox25.TabIndex = 28
        Me.PictureBox25.TabStop = False
        '
        'RadioButton20
        '
        Me.RadioButton20.Location = New System.Drawing.Point(252, 112)
        Me.RadioButton20.Name = "RadioButton20"
        Me.RadioButton20.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton20.TabIndex = 27
        Me.RadioButton20.Text = "-/-"
        '
        'PictureBox24
        '
        Me.PictureBox24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox24.Image = CType(resources.GetObject("PictureBox24.Image"), System.Drawing.Image)
        Me.PictureBox24.Location = New System.Drawing.Point(211, 112)
        Me.PictureBox24.Name = "PictureBox24"
        Me.PictureBox24.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox24.TabIndex = 26
        Me.PictureBox24.TabStop = False
        '
        'RadioButton19
        '
        Me.RadioButton19.Location = New System.Drawing.Point(252, 84)
        Me.RadioButton19.Name = "RadioButton19"
        Me.RadioButton19.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton19.TabIndex = 25
        Me.RadioButton19.Text = "-/-"
        '
        'PictureBox23
        '
        Me.PictureBox23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox23.Image = CType(resources.GetObject("PictureBox23.Image"), System.Drawing.Image)
        Me.PictureBox23.Location = New System.Drawing.Point(211, 84)
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox23.TabIndex = 24
        Me.PictureBox23.TabStop = False
        '
        'RadioButton18
        '
        Me.RadioButton18.Location = New System.Drawing.Point(252, 58)
        Me.RadioButton18.Name = "RadioButton18"
        Me.RadioButton18.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton18.TabIndex = 23
        Me.RadioButton18.Text = "-/-"
        '
        'PictureBox22
        '
        Me.PictureBox22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox22.Image = CType(resources.GetObject("PictureBox22.Image"), System.Drawing.Image)
        Me.PictureBox22.Location = New System.Drawing.Point(211, 58)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox22.TabIndex = 22
        Me.PictureBox22.TabStop = False
        '
        'RadioButton17
        '
        Me.RadioButton17.Location = New System.Drawing.Point(252, 32)
        Me.RadioButton17.Name = "RadioButton17"
        Me.RadioButton17.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton17.TabIndex = 21
        Me.RadioButton17.Text = "-/-"
        '
        'PictureBox21
        '
        Me.PictureBox21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox21.Image = CType(resources.GetObject("PictureBox21.Image"), System.Drawing.Image)
        Me.PictureBox21.Location = New System.Drawing.Point(211, 32)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox21.TabIndex = 20
        Me.PictureBox21.TabStop = False
        '
        'RadioButton16
        '
        Me.RadioButton16.Location = New System.Drawing.Point(252, 8)
        Me.RadioButton16.Name = "RadioButton16"
        Me.RadioButton16.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton16.TabIndex = 19
        Me.RadioButton16.Text = "-/-"
        '
        'PictureBox20
        '
        Me.PictureBox20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox20.Image = CType(resources.GetObject("PictureBox20.Image"), System.Drawing.Image)
        Me.PictureBox20.Location = New System.Drawing.Point(211, 8)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox20.TabIndex = 18
        Me.PictureBox20.TabStop = False
        '
        'RadioButton15
        '
        Me.RadioButton15.Location = New System.Drawing.Point(48, 248)
        Me.RadioButton15.Name = "RadioButton15"
        Me.RadioButton15.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton15.TabIndex = 17
        Me.RadioButton15.Text = "~Niederländisch"
        '
        'PictureBox19
        '
        Me.PictureBox19.Image = CType(resources.GetObject("PictureBox19.Image"), System.Drawing.Image)
        Me.PictureBox19.Location = New System.Drawing.Point(7, 248)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox19.TabIndex = 16
        Me.PictureBox19.TabStop = False
        '
        'PictureBox17
        '
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
        Me.PictureBox17.Location = New System.Drawing.Point(7, 58)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox17.TabIndex = 15
        Me.PictureBox17.TabStop = False
        '
        'PictureBox16
        '
        Me.PictureBox16.Image = CType(resources.GetObject("PictureBox16.Image"), System.Drawing.Image)
        Me.PictureBox16.Location = New System.Drawing.Point(7, 222)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox16.TabIndex = 14
        Me.PictureBox16.TabStop = False
        '
        'RadioButton14
        '
        Me.RadioButton14.Location = New System.Drawing.Point(48, 222)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton14.TabIndex = 7
        Me.RadioButton14.Text = "~Tschechisch"
        '
        'PictureBox14
        '
        Me.PictureBox14.Image = CType(resources.GetObject("PictureBox14.Image"), System.Drawing.Image)
        Me.PictureBox14.Location = New System.Drawing.Point(7, 196)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox14.TabIndex = 12
        Me.PictureBox14.TabStop = False
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(7, 168)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox13.TabIndex = 11
        Me.PictureBox13.TabStop = False
        '
        'PictureBox12
        '
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(7, 140)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox12.TabIndex = 10
        Me.PictureBox12.TabStop = False
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(7, 112)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox11.TabIndex = 9
        Me.PictureBox11.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(7, 84)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox10.TabIndex = 8
        Me.PictureBox10.TabStop = False
        '
        'RadioButton13
        '
        Me.RadioButton13.Location = New System.Drawing.Point(48, 196)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton13.TabIndex = 6
        Me.RadioButton13.Text = "~Spanisch"
        '
        'RadioButton12
        '
        Me.RadioButton12.Location = New System.Drawing.Point(48, 168)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton12.TabIndex = 5
        Me.RadioButton12.Text = "~Französich"
        '
        'RadioButton11
        '
        Me.RadioButton11.Location = New System.Drawing.Point(48, 140)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton11.TabIndex = 4
        Me.RadioButton11.Text = "~Bulgarisch"
        '
        'RadioButton10
        '
        Me.RadioButton10.Location = New System.Drawing.Point(48, 112)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton10.TabIndex = 3
        Me.RadioButton10.Text = "~Schwedisch"
        '
        'RadioButton9
        '
        Me.RadioButton9.Location = New System.Drawing.Point(48, 84)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton9.TabIndex = 2
        Me.RadioButton9.Text = "~Russisch"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(7, 36)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 7
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(7, 8)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 6
        Me.PictureBox4.TabStop = False
        '
        'RadioButton8
        '
        Me.RadioButton8.Location = New System.Drawing.Point(48, 47)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton8.TabIndex = 1
        Me.RadioButton8.Text = "~Englisch/USA"
        '
        'RadioButton7
        '
        Me.RadioButton7.Location = New System.Drawing.Point(48, 8)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton7.TabIndex = 0
        Me.RadioButton7.Text = "~Deutsch"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel3)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(792, 105)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "~Dialogsprache"
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.AutoScrollMargin = New System.Drawing.Size(0, 5)
        Me.Panel3.Controls.Add(Me.PictureBox18)
        Me.Panel3.Controls.Add(Me.PictureBox2)
        Me.Panel3.Controls.Add(Me.PictureBox1)
        Me.Panel3.Controls.Add(Me.RadioButton2)
        Me.Panel3.Controls.Add(Me.RadioButton1)
        Me.Panel3.Location = New System.Drawing.Point(4, 20)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(212, 79)
        Me.Panel3.TabIndex = 4
        '
        'PictureBox18
        '
        Me.PictureBox18.Image = CType(resources.GetObject("PictureBox18.Image"), System.Drawing.Image)
        Me.PictureBox18.Location = New System.Drawing.Point(7, 54)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox18.TabIndex = 16
        Me.PictureBox18.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(7, 32)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 7
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(7, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(48, 44)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "~Englisch/USA"
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(48, 8)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(109, 20)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.Text = "~Deutsch"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox9)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(810, 540)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "~Datenpool"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.LV2)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(792, 468)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "~Daten die zur Zeit im zugriff sind"
        '
        'LV2
        '
        Me.LV2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.LV2.FullRowSelect = True
        Me.LV2.GridLines = True
        Me.LV2.Location = New System.Drawing.Point(8, 16)
        Me.LV2.Name = "LV2"
        Me.LV2.Size = New System.Drawing.Size(776, 444)
        Me.LV2.TabIndex = 0
        Me.LV2.TabStop = False
        Me.LV2.UseCompatibleStateImageBehavior = False
        Me.LV2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "~Datei"
        Me.ColumnHeader3.Width = 500
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "~NetzwerkUserName"
        Me.ColumnHeader4.Width = 150
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "~UserName"
        Me.ColumnHeader5.Width = 150
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "~Datum"
        Me.ColumnHeader6.Width = 150
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Panel4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(810, 540)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "~Einstellungen"
        '
        'Panel4
        '
        Me.Panel4.AutoScroll = True
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.GroupBox25)
        Me.Panel4.Controls.Add(Me.GroupBox24)
        Me.Panel4.Controls.Add(Me.GroupBox23)
        Me.Panel4.Controls.Add(Me.GroupBox22)
        Me.Panel4.Controls.Add(Me.GroupBox21)
        Me.Panel4.Controls.Add(Me.GroupBox20)
        Me.Panel4.Controls.Add(Me.Label12)
        Me.Panel4.Controls.Add(Me.GroupBox18)
        Me.Panel4.Controls.Add(Me.GroupBox17)
        Me.Panel4.Controls.Add(Me.GroupBox16)
        Me.Panel4.Controls.Add(Me.GroupBox15)
        Me.Panel4.Controls.Add(Me.GroupBox14)
        Me.Panel4.Controls.Add(Me.GroupBox13)
        Me.Panel4.Controls.Add(Me.GroupBox12)
        Me.Panel4.Controls.Add(Me.GroupBox11)
        Me.Panel4.Controls.Add(Me.GroupBox10)
        Me.Panel4.Controls.Add(Me.GroupBox4)
        Me.Panel4.Controls.Add(Me.GroupBox3)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.PictureBox15)
        Me.Panel4.Controls.Add(Me.GroupBox19)
        Me.Panel4.Location = New System.Drawing.Point(4, 8)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(800, 472)
        Me.Panel4.TabIndex = 0
        '
        'GroupBox25
        '
        Me.GroupBox25.Location = New System.Drawing.Point(24, 736)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(628, 32)
        Me.GroupBox25.TabIndex = 30
        Me.GroupBox25.TabStop = False
        '
        'GroupBox24
        '
        Me.GroupBox24.Location = New System.Drawing.Point(24, 696)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(628, 32)
        Me.GroupBox24.TabIndex = 29
        Me.GroupBox24.TabStop = False
        '
        'GroupBox23
        '
        Me.GroupBox23.Location = New System.Drawing.Point(24, 656)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(628, 32)
        Me.GroupBox23.TabIndex = 28
        Me.GroupBox23.TabStop = False
        '
        'GroupBox22
        '
        Me.GroupBox22.Location = New System.Drawing.Point(24, 616)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(628, 32)
        Me.GroupBox22.TabIndex = 27
        Me.GroupBox22.TabStop = False
        '
        'GroupBox21
        '
        Me.GroupBox21.Location = New System.Drawing.Point(24, 576)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(628, 32)
        Me.GroupBox21.TabIndex = 26
        Me.GroupBox21.TabStop = False
        '
        'GroupBox20
        '
        Me.GroupBox20.Location = New System.Drawing.Point(24, 536)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(628, 32)
        Me.GroupBox20.TabIndex = 25
        Me.GroupBox20.TabStop = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(28, 776)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(140, 20)
        Me.Label12.TabIndex = 24
        '
        'GroupBox18
        '
        Me.GroupBox18.Location = New System.Drawing.Point(24, 456)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(628, 32)
        Me.GroupBox18.TabIndex = 22
        Me.GroupBox18.TabStop = False
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.CB13)
        Me.GroupBox17.Location = New System.Drawing.Point(24, 420)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(628, 32)
        Me.GroupBox17.TabIndex = 21
        Me.GroupBox17.TabStop = False
        '
        'CB13
        '
        Me.CB13.Location = New System.Drawing.Point(8, 9)
        Me.CB13.Name = "CB13"
        Me.CB13.Size = New System.Drawing.Size(612, 20)
        Me.CB13.TabIndex = 4
        Me.CB13.Text = "~Bei jedem Start automatisch nach Updates suchen"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.CB12)
        Me.GroupBox16.Location = New System.Drawing.Point(24, 380)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(628, 32)
        Me.GroupBox16.TabIndex = 20
        Me.GroupBox16.TabStop = False
        '
        'CB12
        '
        Me.CB12.Location = New System.Drawing.Point(8, 8)
        Me.CB12.Name = "CB12"
        Me.CB12.Size = New System.Drawing.Size(612, 20)
        Me.CB12.TabIndex = 3
        Me.CB12.Text = "~Startfenster von jedem Modul anzeigen"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.CB11)
        Me.GroupBox15.Location = New System.Drawing.Point(24, 340)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(628, 32)
        Me.GroupBox15.TabIndex = 19
        Me.GroupBox15.TabStop = False
        '
        'CB11
        '
        Me.CB11.Location = New System.Drawing.Point(8, 8)
        Me.CB11.Name = "CB11"
        Me.CB11.Size = New System.Drawing.Size(612, 20)
        Me.CB11.TabIndex = 2
        Me.CB11.Text = "~Startfenster von BABSY32 anzeigen"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.CB10)
        Me.GroupBox14.Location = New System.Drawing.Point(24, 300)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(628, 32)
        Me.GroupBox14.TabIndex = 18
        Me.GroupBox14.TabStop = False
        '
        'CB10
        '
        Me.CB10.Location = New System.Drawing.Point(8, 8)
        Me.CB10.Name = "CB10"
        Me.CB10.Size = New System.Drawing.Size(612, 20)
        Me.CB10.TabIndex = 1
        Me.CB10.Text = "~Fenster mit Modullupdate Informationen anzeigen"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label13)
        Me.GroupBox13.Controls.Add(Me.CB_VMIconSizeInProzent)
        Me.GroupBox13.Location = New System.Drawing.Point(24, 260)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(628, 32)
        Me.GroupBox13.TabIndex = 17
        Me.GroupBox13.TabStop = False
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(84, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(532, 21)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "~Icongrösse in der Liste Vorhandene Module"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_VMIconSizeInProzent
        '
        Me.CB_VMIconSizeInProzent.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CB_VMIconSizeInProzent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_VMIconSizeInProzent.FormattingEnabled = True
        Me.CB_VMIconSizeInProzent.Location = New System.Drawing.Point(8, 8)
        Me.CB_VMIconSizeInProzent.Margin = New System.Windows.Forms.Padding(0)
        Me.CB_VMIconSizeInProzent.Name = "CB_VMIconSizeInProzent"
        Me.CB_VMIconSizeInProzent.Size = New System.Drawing.Size(68, 21)
        Me.CB_VMIconSizeInProzent.TabIndex = 3
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.CB3)
        Me.GroupBox12.Location = New System.Drawing.Point(24, 218)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(628, 32)
        Me.GroupBox12.TabIndex = 4
        Me.GroupBox12.TabStop = False
        '
        'CB3
        '
        Me.CB3.Location = New System.Drawing.Point(8, 8)
        Me.CB3.Name = "CB3"
        Me.CB3.Size = New System.Drawing.Size(612, 20)
        Me.CB3.TabIndex = 0
        Me.CB3.Text = "~Funktion ' Fusszeilen' bei jedem anlegen eines WORD-Dokuments anzeigen"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.CB9)
        Me.GroupBox11.Controls.Add(Me.CB8)
        Me.GroupBox11.Location = New System.Drawing.Point(24, 160)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(628, 48)
        Me.GroupBox11.TabIndex = 3
        Me.GroupBox11.TabStop = False
        '
        'CB9
        '
        Me.CB9.Location = New System.Drawing.Point(24, 28)
        Me.CB9.Name = "CB9"
        Me.CB9.Size = New System.Drawing.Size(596, 16)
        Me.CB9.TabIndex = 1
        Me.CB9.Text = "~zusätzlich eine dialogbox anzeigen"
        '
        'CB8
        '
        Me.CB8.Location = New System.Drawing.Point(8, 8)
        Me.CB8.Name = "CB8"
        Me.CB8.Size = New System.Drawing.Size(612, 20)
        Me.CB8.TabIndex = 0
        Me.CB8.Text = "~HomePfadInfo : Information anzeigen wenn man nichr auf dem eigenen Home-Datenord" & _
            "ner ist"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.CB7)
        Me.GroupBox10.Controls.Add(Me.CB6)
        Me.GroupBox10.Location = New System.Drawing.Point(24, 104)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(628, 48)
        Me.GroupBox10.TabIndex = 2
        Me.GroupBox10.TabStop = False
        '
        'CB7
        '
        Me.CB7.Location = New System.Drawing.Point(24, 28)
        Me.CB7.Name = "CB7"
        Me.CB7.Size = New System.Drawing.Size(596, 16)
        Me.CB7.TabIndex = 1
        Me.CB7.Text = "~und die zweite Modulgruppe aufgeklappt anzeigen"
        '
        'CB6
        '
        Me.CB6.Location = New System.Drawing.Point(8, 8)
        Me.CB6.Name = "CB6"
        Me.CB6.Size = New System.Drawing.Size(612, 20)
        Me.CB6.TabIndex = 0
        Me.CB6.Text = "~Modulgruppen : Nur die erste Modulgruppe aufgeklappt anzeigen ..."
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CB5)
        Me.GroupBox4.Location = New System.Drawing.Point(24, 64)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(628, 32)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        '
        'CB5
        '
        Me.CB5.Location = New System.Drawing.Point(8, 8)
        Me.CB5.Name = "CB5"
        Me.CB5.Size = New System.Drawing.Size(612, 20)
        Me.CB5.TabIndex = 0
        Me.CB5.Text = "~LetzterDatenordner : Nur den zulestzt bearbeiteten Datenordner anzeigen"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CB4)
        Me.GroupBox3.Location = New System.Drawing.Point(24, 24)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(628, 32)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'CB4
        '
        Me.CB4.Location = New System.Drawing.Point(8, 8)
        Me.CB4.Name = "CB4"
        Me.CB4.Size = New System.Drawing.Size(612, 20)
        Me.CB4.TabIndex = 0
        Me.CB4.Text = "~EigentümerInformation : Dialogbox anzeigen wenn der zu bearbeitende Datensatz ni" & _
            "cht der eigene ist."
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(24, 4)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(632, 20)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "~die einstellungen werden erst nach einem Neustart von BABSY32 aktiviert."
        '
        'PictureBox15
        '
        Me.PictureBox15.Image = CType(resources.GetObject("PictureBox15.Image"), System.Drawing.Image)
        Me.PictureBox15.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox15.TabIndex = 14
        Me.PictureBox15.TabStop = False
        '
        'GroupBox19
        '
        Me.GroupBox19.Location = New System.Drawing.Point(24, 496)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(628, 32)
        Me.GroupBox19.TabIndex = 23
        Me.GroupBox19.TabStop = False
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage6.Controls.Add(Me.RTB1)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(810, 540)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "~Gewährleistung"
        '
        'RTB1
        '
        Me.RTB1.BackColor = System.Drawing.SystemColors.Info
        Me.RTB1.Location = New System.Drawing.Point(6, 3)
        Me.RTB1.Name = "RTB1"
        Me.RTB1.Size = New System.Drawing.Size(798, 469)
        Me.RTB1.TabIndex = 0
        Me.RTB1.Text = ""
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
        'LabelAktion
        '
        Me.LabelAktion.BackColor = System.Drawing.Color.Yellow
        Me.LabelAktion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAktion.Location = New System.Drawing.Point(376, 4)
        Me.LabelAktion.Name = "LabelAktion"
        Me.LabelAktion.Size = New System.Drawing.Size(148, 20)
        Me.LabelAktion.TabIndex = 3
        Me.LabelAktion.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Location = New System.Drawing.Point(0, 30)
        Me.Panel1.MaximumSize = New System.Drawing.Size(1000, 1000)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(822, 570)
        Me.Panel1.TabIndex = 2
        Me.Panel1.Visible = False
        '
        'LabelLast20
        '
        Me.LabelLast20.BackColor = System.Drawing.Color.Yellow
        Me.LabelLast20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelLast20.Location = New System.Drawing.Point(551, 4)
        Me.LabelLast20.Name = "LabelLast20"
        Me.LabelLast20.Size = New System.Drawing.Size(148, 20)
        Me.LabelLast20.TabIndex = 4
        Me.LabelLast20.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(807, 29)
        Me.ToolStrip1.TabIndex = 42
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(26, 26)
        '
        'Optionen
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(824, 537)
        Me.Controls.Add(Me.LabelLast20)
        Me.Controls.Add(Me.LabelAktion)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1000, 1000)
        Me.MinimizeBox = False
        Me.Name = "Optionen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "~Optionen"
        Me.TopMost = True
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
