''' <summary>
''' Hinweis vor dem Aktualisieren der Datenliste (ContextMenu1): Info mit Schliessen-Knopf.
''' </summary>
Public Class INFO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Modal notice built entirely in code, with its title from MDIALOG(1, 7) and its message from
    ''' MDIALOG(1, 146); the single OK button, also triggered by Enter, closes it with
    ''' DialogResult.OK.
    ''' </summary>
    Friend WithEvents Label1 As New System.Windows.Forms.Label
    Friend WithEvents Button1 As New System.Windows.Forms.Button

    Public Sub New()
        Text = MDIALOG(1, 7)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(360, 110)
        Label1.SetBounds(12, 12, 336, 50)
        Label1.Text = MDIALOG(1, 146)
        Button1.SetBounds(273, 74, 75, 24)
        Button1.Text = "OK"
        Button1.DialogResult = DialogResult.OK
        AcceptButton = Button1
        Controls.AddRange(New Control() {Label1, Button1})
    End Sub

End Class
