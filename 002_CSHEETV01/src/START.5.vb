Partial Public Class START
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Werkzeugleiste und Tasten: 0 = Modul beenden, 8 = WORD-Dokument zum aktuellen Datendokument anlegen.
    ''' </summary>
    Public Sub Schaltknoepfe(ByVal welcher As Integer)

        ' Me.Close runs first; the application-wide exit afterwards depends only on
        ' Utility_abbruch.
        If welcher = 0 Then
            Me.Close()
            ' Die ganze Anwendung endet nur, wenn beim Schließen gespeichert werden sollte.
            If Utility_abbruch = True Then
                Application.Exit()
            End If
        End If

        ' Auslesen runs before the document is created, and bau.form1_ideckblatt supplies the
        ' template number passed to WORDDokumentAnlegen.
        If welcher = 8 Then
            Auslesen("")
            Call WORDDokumentAnlegen(Me, StatusBarPanelDateinamen, bau.form1_ideckblatt)
        End If

    End Sub

    Private Sub START_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Utility_ErrPos = "00:START_KeyDown"

        ' This check requires Alt, Control and Shift together. The other shortcuts compare
        ' e.Modifiers exactly.
        If e.KeyCode = Keys.A AndAlso (e.Alt = True And e.Control = True And e.Shift = True) Then
            UTILITYSchreibeBauteilbufferAlsXML("START_KeyDown", Utility_ProgName_OhneEndung, "")
        End If

        Utility_ErrPos = "01:START_KeyDown"

        ' Hilfe?
        If e.KeyCode = Keys.W And e.Modifiers = Keys.Alt Then
            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = UDIALOG(0, 101)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
        End If

        ' Alt+F4 is only marked as handled here; the close itself goes through Schaltknoepfe(0) on
        ' F4 without modifiers.
        If e.KeyCode = Keys.F4 AndAlso e.Modifiers = Keys.Alt Then
            e.Handled = True
        End If
        If e.KeyCode = Keys.F4 AndAlso e.Modifiers = Keys.None Then Schaltknoepfe(0)
        If e.KeyCode = Keys.F5 AndAlso e.Modifiers = Keys.None Then Schaltknoepfe(8)

    End Sub

    Private Sub Combo1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Combo1.KeyPress

        ' While NichtAusfuehren is True, key presses in Combo1 are passed through unchanged.
        If NichtAusfuehren = True Then Exit Sub

        ' Enter springt wie Tab ins nächste Feld.
        If e.KeyChar = Chr(Keys.Enter) Then
            ' Handled stops the combo from processing Enter itself before focus moves on.
            e.Handled = True
            System.Windows.Forms.SendKeys.SendWait("{TAB}")
        End If

    End Sub

    Private Sub ButtonErgGross_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonErgGross.Click
        ' Each click toggles the result box. ErgebnisfeldGross treats RTB1.Top = 0 as enlarged and
        ' restores the bounds it saved.
        ErgebnisfeldGross(Me, RTB1, GroupBoxErgebnis)
    End Sub

End Class
