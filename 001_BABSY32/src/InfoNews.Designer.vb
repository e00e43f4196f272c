<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InfoNews
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InfoNews))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.RTB1 = New System.Windows.Forms.RichTextBox()
        Me.LV1 = New System.Windows.Forms.ListView()
        Me.CH1 = New System.Windows.Forms.ColumnHeader()
        Me.CH2 = New System.Windows.Forms.ColumnHeader()
        Me.CH3 = New System.Windows.Forms.ColumnHeader()
        Me.CH4 = New System.Windows.Forms.ColumnHeader()
        Me.CH5 = New System.Windows.Forms.ColumnHeader()
        Me.CH6 = New System.Windows.Forms.ColumnHeader()
        Me.CH7 = New System.Windows.Forms.ColumnHeader()
        Me.CH8 = New System.Windows.Forms.ColumnHeader()
        Me.Ch9 = New System.Windows.Forms.ColumnHeader()
        Me.CH10 = New System.Windows.Forms.ColumnHeader()
        Me.CH11 = New System.Windows.Forms.ColumnHeader()
        Me.CH12 = New System.Windows.Forms.ColumnHeader()
        Me.CH13 = New System.Windows.Forms.ColumnHeader()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.InfoLB = New System.Windows.Forms.ListBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'RTB1
        '
        Me.RTB1.BackColor = System.Drawing.SystemColors.Window
        Me.RTB1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RTB1.Location = New System.Drawing.Point(0, 276)
        Me.RTB1.Name = "RTB1"
        Me.RTB1.ReadOnly = True
        Me.RTB1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedBoth
        Me.RTB1.Size = New System.Drawing.Size(844, 400)
        Me.RTB1.TabIndex = 2
        Me.RTB1.TabStop = False
        Me.RTB1.Text = ""
        '
        'LV1
        '
        Me.LV1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CH1, Me.CH2, Me.CH3, Me.CH4, Me.CH5, Me.CH6, Me.CH7, Me.CH8, Me.Ch9, Me.CH10, Me.CH11, Me.CH12, Me.CH13})
        Me.LV1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV1.FullRowSelect = True
        Me.LV1.GridLines = True
        Me.LV1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV1.HideSelection = False
        Me.LV1.Location = New System.Drawing.Point(200, 32)
        Me.LV1.MultiSelect = False
        Me.LV1.Name = "LV1"
        Me.LV1.Size = New System.Drawing.Size(644, 243)
        Me.LV1.SmallImageList = Me.ImageList2
        Me.LV1.TabIndex = 1
        Me.LV1.UseCompatibleStateImageBehavior = False
        Me.LV1.View = System.Windows.Forms.View.Details
        '
        'CH1
        '
        Me.CH1.Text = "~Datum"
        Me.CH1.Width = 80
        '
        'CH2
        '
        Me.CH2.Text = "~Betreff"
        Me.CH2.Width = 1000
        '
        'CH3
        '
        Me.CH3.Text = "~Dateiname"
        Me.CH3.Width = 0
        '
        'CH4
        '
        Me.CH4.Text = ""
        Me.CH4.Width = 0
        '
        'CH5
        '
        Me.CH5.Text = ""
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
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        '
        'InfoLB
        '
        Me.InfoLB.BackColor = System.Drawing.Color.Yellow
        Me.InfoLB.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLB.HorizontalScrollbar = True
        Me.InfoLB.ItemHeight = 14
        Me.InfoLB.Location = New System.Drawing.Point(20, 356)
        Me.InfoLB.Name = "InfoLB"
        Me.InfoLB.Size = New System.Drawing.Size(684, 116)
        Me.InfoLB.TabIndex = 20
        Me.InfoLB.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 32)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(200, 244)
        Me.PictureBox1.TabIndex = 21
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(16, 44)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 22
        Me.PictureBox2.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(40, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 16)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "~ungelesende New's"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(40, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(144, 16)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "~gelesende New's"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(16, 64)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 24
        Me.PictureBox3.TabStop = False
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Location = New System.Drawing.Point(8, 252)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(184, 20)
        Me.Button1.TabIndex = 26
        Me.Button1.TabStop = False
        Me.Button1.Text = "~Alle als gelesen markieren"
        Me.Button1.UseVisualStyleBackColor = False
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
        Me.ToolStrip1.Size = New System.Drawing.Size(844, 29)
        Me.ToolStrip1.TabIndex = 43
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
        'InfoNews
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(844, 678)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.LV1)
        Me.Controls.Add(Me.InfoLB)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.RTB1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(850, 710)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(850, 700)
        Me.Name = "InfoNews"
        Me.Text = "~BABSY32-New's"
        Me.TopMost = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents RTB1 As System.Windows.Forms.RichTextBox
    Friend WithEvents CH1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Ch9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LV1 As System.Windows.Forms.ListView
    Friend WithEvents InfoLB As System.Windows.Forms.ListBox
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
End Class
