<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class EingabeForm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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

    Friend WithEvents Label1_0 As System.Windows.Forms.Label
    Friend WithEvents Text1_0 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents LabelEfelder1 As System.Windows.Forms.Label
    Friend WithEvents LabelErlaubt1 As System.Windows.Forms.Label
    Friend WithEvents LabelFeldlaenge As System.Windows.Forms.Label
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EingabeForm))
        Me.Label1_0 = New System.Windows.Forms.Label()
        Me.Text1_0 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.LabelEfelder1 = New System.Windows.Forms.Label()
        Me.LabelErlaubt1 = New System.Windows.Forms.Label()
        Me.LabelFeldlaenge = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1_0
        '
        Me.Label1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1_0.Location = New System.Drawing.Point(12, 12)
        Me.Label1_0.Name = "Label1_0"
        Me.Label1_0.Size = New System.Drawing.Size(392, 48)
        Me.Label1_0.TabIndex = 0
        '
        'Text1_0
        '
        Me.Text1_0.Location = New System.Drawing.Point(12, 64)
        Me.Text1_0.Name = "Text1_0"
        Me.Text1_0.Size = New System.Drawing.Size(392, 20)
        Me.Text1_0.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Location = New System.Drawing.Point(12, 96)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(180, 24)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "~OK"
        '
        'Button2
        '
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.Location = New System.Drawing.Point(220, 96)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(184, 24)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "~Abbrechen"
        '
        'LabelEfelder1
        '
        Me.LabelEfelder1.BackColor = System.Drawing.Color.Yellow
        Me.LabelEfelder1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelEfelder1.Location = New System.Drawing.Point(12, 140)
        Me.LabelEfelder1.Name = "LabelEfelder1"
        Me.LabelEfelder1.Size = New System.Drawing.Size(392, 20)
        Me.LabelEfelder1.TabIndex = 4
        '
        'LabelErlaubt1
        '
        Me.LabelErlaubt1.BackColor = System.Drawing.Color.Yellow
        Me.LabelErlaubt1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelErlaubt1.Location = New System.Drawing.Point(12, 168)
        Me.LabelErlaubt1.Name = "LabelErlaubt1"
        Me.LabelErlaubt1.Size = New System.Drawing.Size(392, 20)
        Me.LabelErlaubt1.TabIndex = 5
        '
        'LabelFeldlaenge
        '
        Me.LabelFeldlaenge.BackColor = System.Drawing.Color.Yellow
        Me.LabelFeldlaenge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelFeldlaenge.Location = New System.Drawing.Point(12, 196)
        Me.LabelFeldlaenge.Name = "LabelFeldlaenge"
        Me.LabelFeldlaenge.Size = New System.Drawing.Size(392, 20)
        Me.LabelFeldlaenge.TabIndex = 6
        '
        'EingabeForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(414, 222)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabelFeldlaenge)
        Me.Controls.Add(Me.LabelErlaubt1)
        Me.Controls.Add(Me.LabelEfelder1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Text1_0)
        Me.Controls.Add(Me.Label1_0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "EingabeForm"
        Me.Text = "~EingabeForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
