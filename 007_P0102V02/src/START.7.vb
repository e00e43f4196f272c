Partial Public Class START

    '---- die Schritte 1 (daten1, Größe) und 2 (daten2, Antrieb): modal öffnen, danach Ergebnis zeigen
    Private Sub btGroessenbestimmung_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btGroessenbestimmung.Click, btAntriebsbestimmung.Click
        ' sender.name is read late-bound, so the error position shows which of the two wired
        ' buttons started the step.
        Utility_ErrPos = "01:" & sender.name
        ' Auslesen("") comes before every action in this file that opens a dialog, loads, saves or
        ' builds the report.
        Auslesen("")
        Dim f As Form
        ' btGroessenbestimmung opens daten1; any other sender, which here can only be
        ' btAntriebsbestimmung, opens daten2.
        If sender Is btGroessenbestimmung Then f = New daten1 Else f = New daten2
        Utility_Result = f.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here once
        ' its result has been stored.
        f.Dispose()
        ' The button name goes to ErgebnisBelegen, just as a load passes "LOAD".
        ErgebnisBelegen(sender.name)
    End Sub

    '---- die Knöpfe der Werkzeugleiste, nach ihrem Namen unterschieden
    Private Sub ToolStripEXIT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripEXIT.Click, ToolStripLOAD.Click, ToolStripSAVE.Click,
            ToolStripWORDNEU.Click, ToolStripWORDNEU1.Click, ToolStripWORDDRUCKEN.Click, ToolStripWORDANZEIGEN.Click, ToolStripOPTIONEN.Click, ToolStripMODULGRUNDLAGEN.Click, ToolStripINFO.Click
        ' UCase makes the Case labels match no matter how the control names are capitalised.
        Dim Name As String = UCase(sender.name)
        Utility_ErrPos = "01:" & Name
        Select Case Name
            Case "TOOLSTRIPEXIT"
                Schaltknoepfe("EXIT")
            Case "TOOLSTRIPLOAD"
                Auslesen("")
                If UTILITYDatenLadenX(Me, StatusBarPanelDateinamen, "", "") = True Then
                    ' NichtAusfuehren stays True while the loaded values are put into the form, so
                    ' TabControl1_SelectedIndexChanged returns at once instead of reading the
                    ' half-filled form. It is reset before ErgebnisBelegen runs.
                    NichtAusfuehren = True
                    If FormMitWertenBelegen("DatenLaden") = True Then
                    End If
                    Call VDATENKontrolle()
                    Call VDATENNeubelegen()
                    NichtAusfuehren = False
                    ErgebnisBelegen("LOAD")
                    ' Straight after a load the data counts as saved: the flag is cleared and the
                    ' status panel shows "F".
                    Utility_MussModulGespeichertWerden = False : StatusBarPanelSpeicherstatus.Text = "F"
                End If
            Case "TOOLSTRIPSAVE"
                Auslesen("")
                UTILITYDatenSpeichernX(Me, StatusBarPanelSpeicherstatus, StatusBarPanelDateinamen, "")
            Case "TOOLSTRIPWORDNEU"
                Auslesen("")
                WORDDokumentAnlegen()
            Case "TOOLSTRIPWORDNEU1"
                Auslesen("")
                WORDDokumentAnlegen()
                Utility_Result = UTILITYWORDDokumentDruckenAnzeigen(Me, "OPEN")
            ' Printing and showing skip Auslesen and work on the Word document that already
            ' exists.
            Case "TOOLSTRIPWORDDRUCKEN"
                Utility_Result = UTILITYWORDDokumentDruckenAnzeigen(Me, "PRINT")
            Case "TOOLSTRIPWORDANZEIGEN"
                Utility_Result = UTILITYWORDDokumentDruckenAnzeigen(Me, "OPEN")
            Case "TOOLSTRIPOPTIONEN"
                Auslesen("")
                Dim f As New Optionen
                Utility_Result = f.ShowDialog(Me)
                f.Dispose()
                If FormMitWertenBelegen("OPTIONEN") = True Then
                End If
            ' Both buttons open the same ModulGrundlagen dialog.
            Case "TOOLSTRIPMODULGRUNDLAGEN", "TOOLSTRIPINFO"
                Dim f As New ModulGrundlagen
                Utility_Result = f.ShowDialog(Me)
                f.Dispose()
        End Select
    End Sub

    Private Sub ButtonModulBezAlle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonModulBezAlle.Click
        Auslesen("")
        ' The form is refilled only when UTILITYModulBezAlle returns -1.
        If UTILITYModulBezAlle(bau.ModulBezeichnung, bau.ModulBezeichnungAlle) = -1 Then
            If FormMitWertenBelegen("MODULBEZALLE") = True Then
            End If
        End If
    End Sub

    '---- die Seite Datenpool nur mit der Funktion DATENPOOL, und nur einmal
    Private Sub GroupBoxErgebnis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBoxErgebnis.Click
        ' Static keeps i for the life of this form, so the Datenpool page is added at most once.
        ' The permission check comes first, so a click without DATENPOOL leaves i at 0.
        Static i As Integer = 0
        If UTILITYErlaubteFunktionen("P0102", "DATENPOOL") = False Then Exit Sub
        If i = 0 Then
            i = -1
            TabControl1.TabPages.Add(TabPageDatenpool)
        End If
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' This guard keeps a page switch during a load from reading the form and refilling it.
        If NichtAusfuehren Then Exit Sub
        Utility_ErrPos = "01:TabControl1_SelectedIndexChanged"
        Auslesen("")
        If FormMitWertenBelegen("TABCONTROL1") = True Then
        End If
    End Sub

    Private Sub START_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The key has to be F5 with no Shift, Ctrl or Alt held.
        If e.KeyCode = Keys.F5 AndAlso e.Modifiers = Keys.None Then
            Schaltknoepfe("BERECHNEN")
        End If
    End Sub

End Class
