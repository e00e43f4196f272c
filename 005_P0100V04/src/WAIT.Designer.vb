<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WAIT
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LabelInfo = New System.Windows.Forms.Label
        Me.LabelInfo1 = New System.Windows.Forms.Label
        Me.LabelInfo2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.LabelVon = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.LabelNach = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.LabelParameter = New System.Windows.Forms.Label
        Me.PBar = New System.Windows.Forms.ProgressBar
        Me.PBar1 = New System.Windows.Forms.ProgressBar
        Me.cPBar1 = New System.Windows.Forms.ProgressBar
        Me.cPBar2 = New System.Windows.Forms.ProgressBar
        Me.cPBar3 = New System.Windows.Forms.ProgressBar
        Me.cPBar4 = New System.Windows.Forms.ProgressBar
        Me.cPBar5 = New System.Windows.Forms.ProgressBar
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelInfo
        '
        Me.LabelInfo.Location = New System.Drawing.Point(12, 12)
        Me.LabelInfo.Name = "LabelInfo"
        Me.LabelInfo.Size = New System.Drawing.Size(360, 20)
        Me.LabelInfo.TabIndex = 0
        '
        'LabelInfo1
        '
        Me.LabelInfo1.Location = New System.Drawing.Point(12, 36)
        Me.LabelInfo1.Name = "LabelInfo1"
        Me.LabelInfo1.Size = New System.Drawing.Size(360, 20)
        Me.LabelInfo1.TabIndex = 1
        '
        'LabelInfo2
        '
        Me.LabelInfo2.Location = New System.Drawing.Point(12, 60)
        Me.LabelInfo2.Name = "LabelInfo2"
        Me.LabelInfo2.Size = New System.Drawing.Size(360, 20)
        Me.LabelInfo2.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.TabIndex = 3
        '
        'LabelVon
        '
        Me.LabelVon.Location = New System.Drawing.Point(96, 84)
        Me.LabelVon.Name = "LabelVon"
        Me.LabelVon.Size = New System.Drawing.Size(276, 20)
        Me.LabelVon.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 20)
        Me.Label2.TabIndex = 5
        '
        'LabelNach
        '
        Me.LabelNach.Location = New System.Drawing.Point(96, 108)
        Me.LabelNach.Name = "LabelNach"
        Me.LabelNach.Size = New System.Drawing.Size(276, 20)
        Me.LabelNach.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 20)
        Me.Label3.TabIndex = 7
        '
        'LabelParameter
        '
        Me.LabelParameter.Location = New System.Drawing.Point(96, 132)
        Me.LabelParameter.Name = "LabelParameter"
        Me.LabelParameter.Size = New System.Drawing.Size(276, 20)
        Me.LabelParameter.TabIndex = 8
        '
        'PBar
        '
        Me.PBar.Location = New System.Drawing.Point(12, 160)
        Me.PBar.Name = "PBar"
        Me.PBar.Size = New System.Drawing.Size(360, 12)
        Me.PBar.TabIndex = 9
        '
        'PBar1
        '
        Me.PBar1.Location = New System.Drawing.Point(12, 180)
        Me.PBar1.Name = "PBar1"
        Me.PBar1.Size = New System.Drawing.Size(360, 12)
        Me.PBar1.TabIndex = 10
        '
        'cPBar1
        '
        Me.cPBar1.Location = New System.Drawing.Point(12, 200)
        Me.cPBar1.Name = "cPBar1"
        Me.cPBar1.Size = New System.Drawing.Size(360, 12)
        Me.cPBar1.TabIndex = 11
        '
        'cPBar2
        '
        Me.cPBar2.Location = New System.Drawing.Point(12, 216)
        Me.cPBar2.Name = "cPBar2"
        Me.cPBar2.Size = New System.Drawing.Size(360, 12)
        Me.cPBar2.TabIndex = 12
        '
        'cPBar3
        '
        Me.cPBar3.Location = New System.Drawing.Point(12, 232)
        Me.cPBar3.Name = "cPBar3"
        Me.cPBar3.Size = New System.Drawing.Size(360, 12)
        Me.cPBar3.TabIndex = 13
        '
        'cPBar4
        '
        Me.cPBar4.Location = New System.Drawing.Point(12, 248)
        Me.cPBar4.Name = "cPBar4"
        Me.cPBar4.Size = New System.Drawing.Size(360, 12)
        Me.cPBar4.TabIndex = 14
        '
        'cPBar5
        '
        Me.cPBar5.Location = New System.Drawing.Point(12, 264)
        Me.cPBar5.Name = "cPBar5"
        Me.cPBar5.Size = New System.Drawing.Size(360, 12)
        Me.cPBar5.TabIndex = 15
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LabelInfo)
        Me.Panel1.Controls.Add(Me.LabelInfo1)
        Me.Panel1.Controls.Add(Me.LabelInfo2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.LabelVon)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.LabelNach)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.LabelParameter)
        Me.Panel1.Controls.Add(Me.PBar)
        Me.Panel1.Controls.Add(Me.PBar1)
        Me.Panel1.Controls.Add(Me.cPBar1)
        Me.Panel1.Controls.Add(Me.cPBar2)
        Me.Panel1.Controls.Add(Me.cPBar3)
        Me.Panel1.Controls.Add(Me.cPBar4)
        Me.Panel1.Controls.Add(Me.cPBar5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 0
        '
        'WAIT
        '
        Me.ClientSize = New System.Drawing.Size(384, 288)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "WAIT"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bitte warten... / Please wait..."
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelInfo As System.Windows.Forms.Label
    Friend WithEvents LabelInfo1 As System.Windows.Forms.Label
    Friend WithEvents LabelInfo2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelVon As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelNach As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelParameter As System.Windows.Forms.Label
    Friend WithEvents PBar As System.Windows.Forms.ProgressBar
    Friend WithEvents PBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents cPBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents cPBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents cPBar3 As System.Windows.Forms.ProgressBar
    Friend WithEvents cPBar4 As System.Windows.Forms.ProgressBar
    Friend WithEvents cPBar5 As System.Windows.Forms.ProgressBar
End Class
