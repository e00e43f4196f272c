<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModulVGWST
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
   Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
   Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton

   'Wird vom Windows Form-Designer benötigt.
   Private components As System.ComponentModel.IContainer

   'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
   'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
   'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
      Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ModulVGWST))
      Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
      Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
      Me.LabelGewaehlt = New System.Windows.Forms.Label
      Me.LV1 = New System.Windows.Forms.ListView
      Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
      Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
      Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
      Me.LabelWoher = New System.Windows.Forms.Label
      Me.LabelSdummy1 = New System.Windows.Forms.Label
      Me.LabelSdummy2 = New System.Windows.Forms.Label
      Me.LabelSdummy3 = New System.Windows.Forms.Label
      Me.LabelSdummy4 = New System.Windows.Forms.Label
      Me.LabelSdummy5 = New System.Windows.Forms.Label
      Me.Button1 = New System.Windows.Forms.Button
      Me.Label1 = New System.Windows.Forms.Label
      Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
      Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
      Me.ToolStrip1.SuspendLayout()
      Me.SuspendLayout()
      '
      'ToolTip1
      '
      Me.ToolTip1.IsBalloon = True
      '
      'ImageList1
      '
      Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
      Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
      Me.ImageList1.Images.SetKeyName(0, "")
      '
      'LabelGewaehlt
      '
      Me.LabelGewaehlt.BackColor = System.Drawing.Color.Yellow
      Me.LabelGewaehlt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.LabelGewaehlt.Location = New System.Drawing.Point(352, 72)
      Me.LabelGewaehlt.Name = "LabelGewaehlt"
      Me.LabelGewaehlt.Size = New System.Drawing.Size(152, 20)
      Me.LabelGewaehlt.TabIndex = 6
      Me.LabelGewaehlt.Visible = False
      '
      'LV1
      '
      Me.LV1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                  Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
      Me.LV1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
      Me.LV1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LV1.FullRowSelect = True
      Me.LV1.GridLines = True
      Me.LV1.HideSelection = False
      Me.LV1.Location = New System.Drawing.Point(0, 29)
      Me.LV1.MultiSelect = False
      Me.LV1.Name = "LV1"
      Me.LV1.Size = New System.Drawing.Size(904, 283)
      Me.LV1.TabIndex = 0
      Me.LV1.UseCompatibleStateImageBehavior = False
      Me.LV1.View = System.Windows.Forms.View.Details
      '
      'ColumnHeader1
      '
      Me.ColumnHeader1.Text = "~VGWST [mm]"
      Me.ColumnHeader1.Width = 100
      '
      'ColumnHeader2
      '
      Me.ColumnHeader2.Text = "~Ventilart"
      Me.ColumnHeader2.Width = 400
      '
      'ColumnHeader3
      '
      Me.ColumnHeader3.Text = "~Sonstige Information"
      Me.ColumnHeader3.Width = 400
      '
      'LabelWoher
      '
      Me.LabelWoher.BackColor = System.Drawing.Color.Yellow
      Me.LabelWoher.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.LabelWoher.Location = New System.Drawing.Point(352, 108)
      Me.LabelWoher.Name = "LabelWoher"
      Me.LabelWoher.Size = New System.Drawing.Size(152, 20)
      Me.LabelWoher.TabIndex = 7
      Me.LabelWoher.Visible = False
      '
      'LabelSdummy1
      '
      Me.LabelSdummy1.BackColor = System.Drawing.Color.Yellow
      Me.LabelSdummy1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.LabelSdummy1.Location = New System.Drawing.Point(352, 152)
      Me.LabelSdummy1.Name = "LabelSdummy1"
      Me.LabelSdummy1.Size = New System.Drawing.Size(152, 20)
      Me.LabelSdummy1.TabIndex = 8
      Me.LabelSdummy1.Visible = False
      '
      'LabelSdummy2
      '
      Me.LabelSdummy2.BackColor = System.Drawing.Color.Yellow
      Me.LabelSdummy2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.LabelSdummy2.Location = New System.Drawing.Point(352, 176)
      Me.LabelSdummy2.Name = "LabelSdummy2"
      Me.LabelSdummy2.Size = New System.Drawing.Size(152, 20)
      Me.LabelSdummy2.TabIndex = 9
      Me.LabelSdummy2.Visible = False
      '
      'LabelSdummy3
      '
      Me.LabelSdummy3.BackColor = System.Drawing.Color.Yellow
      Me.LabelSdummy3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.LabelSdummy3.Location = New System.Drawing.Point(352, 200)
      Me.LabelSdummy3.Name = "LabelSdummy3"
      Me.LabelSdummy3.Size = New System.Drawing.Size(152, 20)
      Me.LabelSdummy3.TabIndex = 10
      Me.LabelSdummy3.Visible = False
      '
      'LabelSdummy4
      '
      Me.LabelSdummy4.BackColor = System.Drawing.Color.Yellow
      Me.LabelSdummy4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.LabelSdummy4.Location = New System.Drawing.Point(352, 224)
      Me.LabelSdummy4.Name = "LabelSdummy4"
      Me.LabelSdummy4.Size = New System.Drawing.Size(152, 20)
      Me.LabelSdummy4.TabIndex = 11
      Me.LabelSdummy4.Visible = False
      '
      'LabelSdummy5
      '
      Me.LabelSdummy5.BackColor = System.Drawing.Color.Yellow
      Me.LabelSdummy5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.LabelSdummy5.Location = New System.Drawing.Point(352, 248)
      Me.LabelSdummy5.Name = "LabelSdummy5"
      Me.LabelSdummy5.Size = New System.Drawing.Size(152, 20)
      Me.LabelSdummy5.TabIndex = 12
      Me.LabelSdummy5.Visible = False
      '
      'Button1
      '
      Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
      Me.Button1.Location = New System.Drawing.Point(4, 324)
      Me.Button1.Name = "Button1"
      Me.Button1.Size = New System.Drawing.Size(44, 44)
      Me.Button1.TabIndex = 13
      Me.Button1.TabStop = False
      '
      'Label1
      '
      Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.Label1.Location = New System.Drawing.Point(56, 324)
      Me.Label1.Name = "Label1"
      Me.Label1.Size = New System.Drawing.Size(452, 44)
      Me.Label1.TabIndex = 14
      Me.Label1.Text = "~Informationen zur Ermittlung der Vergütungswandstärke nach EN 10222-1"
      Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
      Me.ToolStrip1.Size = New System.Drawing.Size(896, 29)
      Me.ToolStrip1.TabIndex = 44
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
      'ModulVGWST
      '
      Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
      Me.ClientSize = New System.Drawing.Size(896, 373)
      Me.Controls.Add(Me.ToolStrip1)
      Me.Controls.Add(Me.Label1)
      Me.Controls.Add(Me.Button1)
      Me.Controls.Add(Me.LabelSdummy5)
      Me.Controls.Add(Me.LabelSdummy4)
      Me.Controls.Add(Me.LabelSdummy3)
      Me.Controls.Add(Me.LabelSdummy2)
      Me.Controls.Add(Me.LabelSdummy1)
      Me.Controls.Add(Me.LabelWoher)
      Me.Controls.Add(Me.LabelGewaehlt)
      Me.Controls.Add(Me.LV1)
      Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
      Me.MaximumSize = New System.Drawing.Size(912, 800)
      Me.MinimizeBox = False
      Me.MinimumSize = New System.Drawing.Size(0, 200)
      Me.Name = "ModulVGWST"
      Me.ShowInTaskbar = False
      Me.Text = "~Vergütungswandstärken"
      Me.TopMost = True
      Me.ToolStrip1.ResumeLayout(False)
      Me.ToolStrip1.PerformLayout()
      Me.ResumeLayout(False)
      Me.PerformLayout()

   End Sub
   Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
   Friend WithEvents LabelGewaehlt As System.Windows.Forms.Label
   Friend WithEvents LV1 As System.Windows.Forms.ListView
   Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
   Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
   Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
   Friend WithEvents LabelWoher As System.Windows.Forms.Label
	Friend WithEvents LabelSdummy1 As System.Windows.Forms.Label
	Friend WithEvents LabelSdummy2 As System.Windows.Forms.Label
	Friend WithEvents LabelSdummy3 As System.Windows.Forms.Label
	Friend WithEvents LabelSdummy4 As System.Windows.Forms.Label
	Friend WithEvents LabelSdummy5 As System.Windows.Forms.Label
   Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
   Friend WithEvents Button1 As System.Windows.Forms.Button
   Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
