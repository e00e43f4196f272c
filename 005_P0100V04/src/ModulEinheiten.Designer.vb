Partial Class ModulEinheiten
   Inherits System.Windows.Forms.Form

   Public Sub New()
      MyBase.New()
      InitializeComponent()
   End Sub

   'Form überschreibt den Löschvorgang der Basisklasse und bereinigt die Komponentenliste.
   Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
      If disposing Then
         If Not (components Is Nothing) Then
            components.Dispose()
         End If
      End If
      MyBase.Dispose(disposing)
   End Sub

   'Wird vom Windows Form-Designer benötigt.
   Private components As System.ComponentModel.IContainer

   Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
   Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
   Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
   Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
   Friend WithEvents LB1 As System.Windows.Forms.ListBox
   Friend WithEvents LabelGruppe As System.Windows.Forms.Label
   Friend WithEvents LabelEinheit As System.Windows.Forms.Label
   Friend WithEvents LabelGewaehlt As System.Windows.Forms.Label
   Friend WithEvents LB2 As System.Windows.Forms.ListBox
   Friend WithEvents LV1 As System.Windows.Forms.ListView
   Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
   Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader

   'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
   'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
   'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
      Me.components = New System.ComponentModel.Container
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ModulEinheiten))
      Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
      Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
      Me.ToolBar1 = New System.Windows.Forms.ToolBar
      Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
      Me.LB1 = New System.Windows.Forms.ListBox
      Me.LabelGruppe = New System.Windows.Forms.Label
      Me.LabelEinheit = New System.Windows.Forms.Label
      Me.LabelGewaehlt = New System.Windows.Forms.Label
      Me.LB2 = New System.Windows.Forms.ListBox
      Me.LV1 = New System.Windows.Forms.ListView
      Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
      Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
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
      Me.ToolBar1.Size = New System.Drawing.Size(648, 29)
      Me.ToolBar1.TabIndex = 2
      '
      'ToolBarButton1
      '
      Me.ToolBarButton1.ImageIndex = 0
      Me.ToolBarButton1.Name = "ToolBarButton1"
      '
      'LB1
      '
      Me.LB1.BackColor = System.Drawing.Color.Yellow
      Me.LB1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LB1.HorizontalScrollbar = True
      Me.LB1.ItemHeight = 16
      Me.LB1.Location = New System.Drawing.Point(440, 44)
      Me.LB1.Name = "LB1"
      Me.LB1.Size = New System.Drawing.Size(88, 68)
      Me.LB1.TabIndex = 3
      Me.LB1.Visible = False
      '
      'LabelGruppe
      '
      Me.LabelGruppe.BackColor = System.Drawing.Color.Yellow
      Me.LabelGruppe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.LabelGruppe.Location = New System.Drawing.Point(528, 116)
      Me.LabelGruppe.Name = "LabelGruppe"
      Me.LabelGruppe.Size = New System.Drawing.Size(60, 20)
      Me.LabelGruppe.TabIndex = 4
      Me.LabelGruppe.Visible = False
      '
      'LabelEinheit
      '
      Me.LabelEinheit.BackColor = System.Drawing.Color.Yellow
      Me.LabelEinheit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.LabelEinheit.Location = New System.Drawing.Point(528, 140)
      Me.LabelEinheit.Name = "LabelEinheit"
      Me.LabelEinheit.Size = New System.Drawing.Size(60, 20)
      Me.LabelEinheit.TabIndex = 5
      Me.LabelEinheit.Visible = False
      '
      'LabelGewaehlt
      '
      Me.LabelGewaehlt.BackColor = System.Drawing.Color.Yellow
      Me.LabelGewaehlt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.LabelGewaehlt.Location = New System.Drawing.Point(440, 208)
      Me.LabelGewaehlt.Name = "LabelGewaehlt"
      Me.LabelGewaehlt.Size = New System.Drawing.Size(152, 20)
      Me.LabelGewaehlt.TabIndex = 6
      Me.LabelGewaehlt.Visible = False
      '
      'LB2
      '
      Me.LB2.BackColor = System.Drawing.Color.Yellow
      Me.LB2.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LB2.HorizontalScrollbar = True
      Me.LB2.ItemHeight = 16
      Me.LB2.Location = New System.Drawing.Point(532, 44)
      Me.LB2.Name = "LB2"
      Me.LB2.Size = New System.Drawing.Size(84, 68)
      Me.LB2.TabIndex = 7
      Me.LB2.Visible = False
      '
      'LV1
      '
      Me.LV1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
      Me.LV1.Dock = System.Windows.Forms.DockStyle.Fill
      Me.LV1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LV1.FullRowSelect = True
      Me.LV1.GridLines = True
      Me.LV1.HideSelection = False
      Me.LV1.Location = New System.Drawing.Point(0, 29)
      Me.LV1.Name = "LV1"
      Me.LV1.Size = New System.Drawing.Size(648, 245)
      Me.LV1.TabIndex = 0
      Me.LV1.UseCompatibleStateImageBehavior = False
      Me.LV1.View = System.Windows.Forms.View.Details
      '
      'ColumnHeader1
      '
      Me.ColumnHeader1.Text = "~Einheit"
      Me.ColumnHeader1.Width = 100
      '
      'ColumnHeader2
      '
      Me.ColumnHeader2.Text = "~Bemerkung"
      Me.ColumnHeader2.Width = 500
      '
      'ModulEinheiten
      '
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
      Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
      Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
      Me.ClientSize = New System.Drawing.Size(648, 274)
      Me.ControlBox = False
      Me.Controls.Add(Me.LabelGewaehlt)
      Me.Controls.Add(Me.LabelEinheit)
      Me.Controls.Add(Me.LabelGruppe)
      Me.Controls.Add(Me.LB2)
      Me.Controls.Add(Me.LB1)
      Me.Controls.Add(Me.LV1)
      Me.Controls.Add(Me.ToolBar1)
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
      Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
      Me.MaximizeBox = False
      Me.MaximumSize = New System.Drawing.Size(800, 600)
      Me.MinimizeBox = False
      Me.Name = "ModulEinheiten"
      Me.ShowInTaskbar = False
      Me.Text = "~ModulEinheiten"
      Me.TopMost = True
      Me.ResumeLayout(False)
      Me.PerformLayout()

   End Sub

End Class
