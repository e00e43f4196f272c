<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModulGrundlagen
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Text0_0 = New System.Windows.Forms.TextBox
        Me.Text0_1 = New System.Windows.Forms.TextBox
        Me.Text0_2 = New System.Windows.Forms.TextBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.RTB1 = New System.Windows.Forms.RichTextBox
        Me.RTB2 = New System.Windows.Forms.RichTextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 20)
        Me.Label1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 20)
        Me.Label2.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 20)
        Me.Label3.TabIndex = 4
        '
        'Text0_0
        '
        Me.Text0_0.Location = New System.Drawing.Point(168, 12)
        Me.Text0_0.Name = "Text0_0"
        Me.Text0_0.ReadOnly = True
        Me.Text0_0.Size = New System.Drawing.Size(500, 20)
        Me.Text0_0.TabIndex = 1
        '
        'Text0_1
        '
        Me.Text0_1.Location = New System.Drawing.Point(168, 38)
        Me.Text0_1.Name = "Text0_1"
        Me.Text0_1.ReadOnly = True
        Me.Text0_1.Size = New System.Drawing.Size(500, 20)
        Me.Text0_1.TabIndex = 3
        '
        'Text0_2
        '
        Me.Text0_2.Location = New System.Drawing.Point(168, 64)
        Me.Text0_2.Name = "Text0_2"
        Me.Text0_2.ReadOnly = True
        Me.Text0_2.Size = New System.Drawing.Size(500, 20)
        Me.Text0_2.TabIndex = 5
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 96)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(656, 400)
        Me.TabControl1.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.RTB1)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.RTB2)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.TabIndex = 1
        '
        'RTB1
        '
        Me.RTB1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RTB1.Name = "RTB1"
        Me.RTB1.ReadOnly = True
        Me.RTB1.TabIndex = 0
        '
        'RTB2
        '
        Me.RTB2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RTB2.Name = "RTB2"
        Me.RTB2.ReadOnly = True
        Me.RTB2.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(518, 506)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(150, 26)
        Me.Button1.TabIndex = 7
        '
        'ModulGrundlagen
        '
        Me.CancelButton = Me.Button1
        Me.ClientSize = New System.Drawing.Size(680, 544)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Text0_0)
        Me.Controls.Add(Me.Text0_1)
        Me.Controls.Add(Me.Text0_2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ModulGrundlagen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Text0_0 As System.Windows.Forms.TextBox
    Friend WithEvents Text0_1 As System.Windows.Forms.TextBox
    Friend WithEvents Text0_2 As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents RTB1 As System.Windows.Forms.RichTextBox
    Friend WithEvents RTB2 As System.Windows.Forms.RichTextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
