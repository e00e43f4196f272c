Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ModulEinheiten
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Nicht löschen: für den Windows-Formular-Designer benötigt
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgenden Prozeduren sind für den Windows-Formular-Designer erforderlich
    'Sie können sie mithilfe des Windows-Formular-Designers bearbeiten.
    'Verwenden Sie nicht den Code-Editor zum Bearbeiten.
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
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LabelWert As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ModulEinheiten))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.LB1 = New System.Windows.Forms.ListBox()
        Me.LabelGruppe = New System.Windows.Forms.Label()
        Me.LabelEinheit = New System.Windows.Forms.Label()
        Me.LabelGewaehlt = New System.Windows.Forms.Label()
        Me.LB2 = New System.Windows.Forms.ListBox()
        Me.LV1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.LabelWert = New System.Windows.Forms.Label()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.ToolBar1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(432, 29)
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
        Me.LB1.Location = New System.Drawing.Point(464, 76)
        Me.LB1.Name = "LB1"
        Me.LB1.Size = New System.Drawing.Size(88, 68)
        Me.LB1.TabIndex = 3
        '
        'LabelGruppe
        '
        Me.LabelGruppe.BackColor = System.Drawing.Color.Yellow
        Me.LabelGruppe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelGruppe.Location = New System.Drawing.Point(552, 148)
        Me.LabelGruppe.Name = "LabelGruppe"
        Me.LabelGruppe.Size = New System.Drawing.Size(60, 20)
        Me.LabelGruppe.TabIndex = 4
        '
        'LabelEinheit
        '
        Me.LabelEinheit.BackColor = System.Drawing.Color.Yellow
        Me.LabelEinheit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelEinheit.Location = New System.Drawing.Point(552, 172)
        Me.LabelEinheit.Name = "LabelEinheit"
        Me.LabelEinheit.Size = New System.Drawing.Size(60, 20)
        Me.LabelEinheit.TabIndex = 5
        '
        'LabelGewaehlt
        '
        Me.LabelGewaehlt.BackColor = System.Drawing.Color.Yellow
        Me.LabelGewaehlt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelGewaehlt.Location = New System.Drawing.Point(460, 196)
        Me.LabelGewaehlt.Name = "LabelGewaehlt"
        Me.LabelGewaehlt.Size = New System.Drawing.Size(152, 36)
        Me.LabelGewaehlt.TabIndex = 6
        '
        'LB2
        '
        Me.LB2.BackColor = System.Drawing.Color.Yellow
        Me.LB2.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB2.HorizontalScrollbar = True
        Me.LB2.ItemHeight = 16
        Me.LB2.Location = New System.Drawing.Point(556, 76)
        Me.LB2.Name = "LB2"
        Me.LB2.Size = New System.Drawing.Size(84, 68)
        Me.LB2.TabIndex = 7
        '
        'LV1
        '
        Me.LV1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.LV1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV1.FullRowSelect = True
        Me.LV1.GridLines = True
        Me.LV1.HideSelection = False
        Me.LV1.Location = New System.Drawing.Point(0, 29)
        Me.LV1.Name = "LV1"
        Me.LV1.Size = New System.Drawing.Size(456, 211)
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
        Me.ColumnHeader2.Text = "~Wert"
        Me.ColumnHeader2.Width = 150
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "~Bemerkung"
        Me.ColumnHeader3.Width = 500
        '
        'LabelWert
        '
        Me.LabelWert.BackColor = System.Drawing.Color.Yellow
        Me.LabelWert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelWert.Location = New System.Drawing.Point(488, 148)
        Me.LabelWert.Name = "LabelWert"
        Me.LabelWert.Size = New System.Drawing.Size(60, 20)
        Me.LabelWert.TabIndex = 8
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(4, 244)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 16
        Me.PictureBox6.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(40, 244)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(416, 32)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "~durch einen Doppelklick auf die gewünschte Einheit wird diese in das Modul übern" &
    "ommen."
        '
        'ModulEinheiten
        '
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(432, 276)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabelWert)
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
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
