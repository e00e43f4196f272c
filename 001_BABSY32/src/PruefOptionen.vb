''' <summary>
''' Prüf-Optionen (ContextMenu1_Geprueft_Click): zeigt Datendatei, die temporäre Kopie des
''' WORD-Dokuments, das Original-WORD-Dokument und den erweiterten Status.
''' </summary>
Public Class PruefOptionen
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelDatendatei As New System.Windows.Forms.Label
    Friend WithEvents LabelWORDDatei As New System.Windows.Forms.Label
    Friend WithEvents LabelOriginalWORDDatei As New System.Windows.Forms.Label
    Friend WithEvents LabelErweitert As New System.Windows.Forms.Label
    Friend WithEvents Button1 As New System.Windows.Forms.Button

    Public Sub New()
        Dim i As Integer = 0
        Text = MDIALOG(1, 87)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(560, 150)
        For Each L As Label In New Label() {LabelDatendatei, LabelWORDDatei, LabelOriginalWORDDatei, LabelErweitert}
            L.SetBounds(12, 12 + i * 24, 536, 20)
            Controls.Add(L)
            i += 1
        Next
        Button1.SetBounds(473, 114, 75, 24)
        Button1.Text = "OK"
        Button1.DialogResult = DialogResult.OK
        AcceptButton = Button1
        Controls.Add(Button1)
    End Sub

End Class
