<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Stoffdaten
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents LV1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelAusgabesprache As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents LabelMedium As System.Windows.Forms.Label
    Friend WithEvents LabelFormel As System.Windows.Forms.Label
    Friend WithEvents LabelMolaremasse As System.Windows.Forms.Label
    Friend WithEvents LabelIsentropenexponent As System.Windows.Forms.Label
    Friend WithEvents LabelRealgasfaktor As System.Windows.Forms.Label
    Friend WithEvents LabelWoher As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Stoffdaten))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.LV1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.LabelAusgabesprache = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LabelMedium = New System.Windows.Forms.Label()
        Me.LabelFormel = New System.Windows.Forms.Label()
        Me.LabelMolaremasse = New System.Windows.Forms.Label()
        Me.LabelIsentropenexponent = New System.Windows.Forms.Label()
        Me.LabelRealgasfaktor = New System.Windows.Forms.Label()
        Me.LabelWoher = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1})
        Me.ToolBar1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(788, 29)
        Me.ToolBar1.TabIndex = 1
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.Name = "ToolBarButton1"
        '
        'LV1
        '
        Me.LV1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13})
        Me.LV1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV1.FullRowSelect = True
        Me.LV1.GridLines = True
        Me.LV1.Location = New System.Drawing.Point(8, 60)
        Me.LV1.Name = "LV1"
        Me.LV1.Size = New System.Drawing.Size(780, 376)
        Me.LV1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.LV1.TabIndex = 1
        Me.LV1.UseCompatibleStateImageBehavior = False
        Me.LV1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "~Mediumbenennung"
        Me.ColumnHeader1.Width = 167
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "~Chemische Formel"
        Me.ColumnHeader2.Width = 125
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "~Molare Masse"
        Me.ColumnHeader3.Width = 125
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "~Isentropenexponent"
        Me.ColumnHeader4.Width = 125
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "~Realdasfaktor"
        Me.ColumnHeader5.Width = 125
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "~Normbedingung"
        Me.ColumnHeader6.Width = 125
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Deutsch"
        Me.ColumnHeader7.Width = 30
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Englisch"
        Me.ColumnHeader8.Width = 30
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Russisch"
        Me.ColumnHeader9.Width = 30
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Schwedisch"
        Me.ColumnHeader10.Width = 30
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Bulgarisch"
        Me.ColumnHeader11.Width = 30
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Französisch"
        Me.ColumnHeader12.Width = 30
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Spanisch"
        Me.ColumnHeader13.Width = 30
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Controls.Add(Me.LabelAusgabesprache)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(780, 28)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(4, 8)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.TabIndex = 92
        Me.PictureBox2.TabStop = False
        '
        'LabelAusgabesprache
        '
        Me.LabelAusgabesprache.AutoSize = True
        Me.LabelAusgabesprache.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelAusgabesprache.ForeColor = System.Drawing.Color.Blue
        Me.LabelAusgabesprache.Location = New System.Drawing.Point(20, 8)
        Me.LabelAusgabesprache.Name = "LabelAusgabesprache"
        Me.LabelAusgabesprache.Size = New System.Drawing.Size(94, 13)
        Me.LabelAusgabesprache.TabIndex = 91
        Me.LabelAusgabesprache.Text = "~Ausgabesprache"
        Me.LabelAusgabesprache.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(8, 444)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(780, 28)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "~Übernahme der Mediumdaten in das Eingabeformular für die Auslegungsdaten"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'LabelMedium
        '
        Me.LabelMedium.BackColor = System.Drawing.Color.Yellow
        Me.LabelMedium.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMedium.Location = New System.Drawing.Point(416, 224)
        Me.LabelMedium.Name = "LabelMedium"
        Me.LabelMedium.Size = New System.Drawing.Size(308, 20)
        Me.LabelMedium.TabIndex = 3
        Me.LabelMedium.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelMedium.Visible = False
        '
        'LabelFormel
        '
        Me.LabelFormel.BackColor = System.Drawing.Color.Yellow
        Me.LabelFormel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelFormel.Location = New System.Drawing.Point(416, 248)
        Me.LabelFormel.Name = "LabelFormel"
        Me.LabelFormel.Size = New System.Drawing.Size(308, 20)
        Me.LabelFormel.TabIndex = 4
        Me.LabelFormel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelFormel.Visible = False
        '
        'LabelMolaremasse
        '
        Me.LabelMolaremasse.BackColor = System.Drawing.Color.Yellow
        Me.LabelMolaremasse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMolaremasse.Location = New System.Drawing.Point(416, 272)
        Me.LabelMolaremasse.Name = "LabelMolaremasse"
        Me.LabelMolaremasse.Size = New System.Drawing.Size(308, 20)
        Me.LabelMolaremasse.TabIndex = 5
        Me.LabelMolaremasse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelMolaremasse.Visible = False
        '
        'LabelIsentropenexponent
        '
        Me.LabelIsentropenexponent.BackColor = System.Drawing.Color.Yellow
        Me.LabelIsentropenexponent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIsentropenexponent.Location = New System.Drawing.Point(416, 296)
        Me.LabelIsentropenexponent.Name = "LabelIsentropenexponent"
        Me.LabelIsentropenexponent.Size = New System.Drawing.Size(308, 20)
        Me.LabelIsentropenexponent.TabIndex = 6
        Me.LabelIsentropenexponent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelIsentropenexponent.Visible = False
        '
        'LabelRealgasfaktor
        '
        Me.LabelRealgasfaktor.BackColor = System.Drawing.Color.Yellow
        Me.LabelRealgasfaktor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelRealgasfaktor.Location = New System.Drawing.Point(416, 320)
        Me.LabelRealgasfaktor.Name = "LabelRealgasfaktor"
        Me.LabelRealgasfaktor.Size = New System.Drawing.Size(308, 20)
        Me.LabelRealgasfaktor.TabIndex = 7
        Me.LabelRealgasfaktor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelRealgasfaktor.Visible = False
        '
        'LabelWoher
        '
        Me.LabelWoher.BackColor = System.Drawing.Color.Yellow
        Me.LabelWoher.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelWoher.Location = New System.Drawing.Point(416, 344)
        Me.LabelWoher.Name = "LabelWoher"
        Me.LabelWoher.Size = New System.Drawing.Size(80, 20)
        Me.LabelWoher.TabIndex = 8
        Me.LabelWoher.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelWoher.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'Stoffdaten
        '
        Me.AutoScroll = True
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(784, 466)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabelWoher)
        Me.Controls.Add(Me.LabelRealgasfaktor)
        Me.Controls.Add(Me.LabelIsentropenexponent)
        Me.Controls.Add(Me.LabelMolaremasse)
        Me.Controls.Add(Me.LabelFormel)
        Me.Controls.Add(Me.LabelMedium)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LV1)
        Me.Controls.Add(Me.ToolBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(800, 500)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 500)
        Me.Name = "Stoffdaten"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "~Stoffdaten"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
