' Options dialog form: its toolbar button runs two save routines in order, then sets the dialog
' result to Yes, which closes the form when shown modally.
Partial Public Class Optionen
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        OptionenSpeichern()
        OptionenSpeichern1()
        Me.DialogResult = Windows.Forms.DialogResult.Yes
    End Sub
    Function FormMitOptionenBelegen(ByVal woher As String) As Boolean
        Utility.Utility_ErrPos = "01:FormMitOptionenBelegen"
        Dim mehr As Boolean = True
        Dim pfad_dat As String
        Dim nwName As String

        woher = Trim(woher.ToUpper)

        pfad_dat = Utility.Utility_ProgPfadDaten & "BABSY32.INI"
        nwName = Utility.Utility_NWUserName

        ' Always returns True, since mehr is never changed after it is initialised.
        Return mehr

    End Function
End Class
