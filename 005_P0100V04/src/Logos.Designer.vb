<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Logos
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
        Me.PB2 = New System.Windows.Forms.PictureBox
        Me.PB3 = New System.Windows.Forms.PictureBox
        Me.PBLogo0 = New System.Windows.Forms.PictureBox
        Me.PBLogo1 = New System.Windows.Forms.PictureBox
        Me.PBLogo2 = New System.Windows.Forms.PictureBox
        Me.PBLogo3 = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'PB2
        '
        Me.PB2.Location = New System.Drawing.Point(0, 0)
        Me.PB2.Name = "PB2"
        Me.PB2.Size = New System.Drawing.Size(400, 180)
        Me.PB2.TabStop = False
        '
        'PB3
        '
        Me.PB3.Location = New System.Drawing.Point(0, 180)
        Me.PB3.Name = "PB3"
        Me.PB3.Size = New System.Drawing.Size(400, 290)
        Me.PB3.TabStop = False
        '
        'PBLogo0
        '
        Me.PBLogo0.Location = New System.Drawing.Point(400, 0)
        Me.PBLogo0.Name = "PBLogo0"
        Me.PBLogo0.Size = New System.Drawing.Size(200, 60)
        Me.PBLogo0.TabStop = False
        '
        'PBLogo1
        '
        Me.PBLogo1.Location = New System.Drawing.Point(400, 60)
        Me.PBLogo1.Name = "PBLogo1"
        Me.PBLogo1.Size = New System.Drawing.Size(200, 60)
        Me.PBLogo1.TabStop = False
        '
        'PBLogo2
        '
        Me.PBLogo2.Location = New System.Drawing.Point(400, 120)
        Me.PBLogo2.Name = "PBLogo2"
        Me.PBLogo2.Size = New System.Drawing.Size(200, 60)
        Me.PBLogo2.TabStop = False
        '
        'PBLogo3
        '
        Me.PBLogo3.Location = New System.Drawing.Point(400, 180)
        Me.PBLogo3.Name = "PBLogo3"
        Me.PBLogo3.Size = New System.Drawing.Size(200, 60)
        Me.PBLogo3.TabStop = False
        '
        'Logos
        '
        Me.ClientSize = New System.Drawing.Size(600, 470)
        Me.Controls.Add(Me.PB2)
        Me.Controls.Add(Me.PB3)
        Me.Controls.Add(Me.PBLogo0)
        Me.Controls.Add(Me.PBLogo1)
        Me.Controls.Add(Me.PBLogo2)
        Me.Controls.Add(Me.PBLogo3)
        Me.Name = "Logos"
        Me.Text = "Logos"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PB2 As System.Windows.Forms.PictureBox
    Friend WithEvents PB3 As System.Windows.Forms.PictureBox
    Friend WithEvents PBLogo0 As System.Windows.Forms.PictureBox
    Friend WithEvents PBLogo1 As System.Windows.Forms.PictureBox
    Friend WithEvents PBLogo2 As System.Windows.Forms.PictureBox
    Friend WithEvents PBLogo3 As System.Windows.Forms.PictureBox
End Class
