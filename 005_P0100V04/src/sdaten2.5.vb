Option Strict Off
Option Explicit On

'----------------------------------------------------------------------------------------------
' sdaten2 (Querschnitt Gas/Dampf): Ereignisroutinen wie sdaten5.4/5.5.vb (Flüssigkeit),
' Felder wie sdaten2.4.vb; 4/5 (Massen-/Volumenstrom) und 6/7 (Molmasse/Dichte) schließen sich aus.
'----------------------------------------------------------------------------------------------
Partial Class sdaten2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves the twelve unit buttons and branches on the upper-cased sender name. The
    ''' new pressure unit goes into form3_unit and, through the Mid statement, into chars 28-29 of
    ''' each pressure descriptor, so later formatting and validation use it. For example, neu = 3
    ''' turns "...-01-05" into "...-01-03".
    ''' </summary>
    Private Sub ButtonUnit1_0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonUnit1_0.Click, ButtonUnit1_1.Click, ButtonUnit1_2.Click, ButtonUnit1_3.Click, ButtonUnit1_4.Click, ButtonUnit1_5.Click, ButtonUnit1_10.Click, ButtonUnit1_11.Click, ButtonUnit1_12.Click, ButtonUnit1_13.Click, ButtonUnit1_14.Click, ButtonUnit1_15.Click
        Dim BString As String = sender.name
        Dim neu As Integer

        Utility_ErrPos = "01:ButtonUnit1_0_Click"
        BString = BString.ToUpper()

        '---- alle Druckfelder haben eine Einheit, gewählt über Feld 0
        If BString = "BUTTONUNIT1_0" Or BString = "BUTTONUNIT1_1" Or BString = "BUTTONUNIT1_2" Or BString = "BUTTONUNIT1_10" Or BString = "BUTTONUNIT1_12" Or BString = "BUTTONUNIT1_14" Or BString = "BUTTONUNIT1_15" Then
            ' neu is applied only when EinheitAusFormWaehlen returns True. AusgabeUnit is indexed
            ' by unit group.
            If EinheitAusFormWaehlen(LabelUnit1_0, 0, 1, bau.form3_unit(0), efelder1(0), neu) = True Then
                bau.AusgabeUnit(1) = neu
                For Each i As Integer In {0, 1, 2, 10, 12, 14, 15}
                    bau.form3_unit(i) = neu
                    Mid(efelder1(i), 28, 2) = Format(neu, "00")
                Next
                LabelUnit1_1.Text = LabelUnit1_0.Text
                LabelUnit1_2.Text = LabelUnit1_0.Text
                LabelUnit1_10.Text = LabelUnit1_0.Text
                LabelUnit1_12.Text = LabelUnit1_0.Text
                LabelUnit1_14.Text = LabelUnit1_0.Text
                LabelUnit1_15.Text = LabelUnit1_0.Text
                ' A unit change invalidates the calculated section. This branch also reads the
                ' form back into bau with source "BUTTONUNIT".
                Call ErgebnisClear()
                Call Auslesen("BUTTONUNIT")
            End If
        End If

        '---- Temperaturfelder 3, 11 und 13, gewählt über Feld 3
        If BString = "BUTTONUNIT1_3" Or BString = "BUTTONUNIT1_11" Or BString = "BUTTONUNIT1_13" Then
            ' The group-2 unit is chosen through the label of field 3 and copied to fields 11 and
            ' 13 in the same way.
            If EinheitAusFormWaehlen(LabelUnit1_3, 3, 2, bau.form3_unit(3), efelder1(3), neu) = True Then
                bau.AusgabeUnit(2) = neu
                For Each i As Integer In {3, 11, 13}
                    bau.form3_unit(i) = neu
                    Mid(efelder1(i), 28, 2) = Format(neu, "00")
                Next
                LabelUnit1_11.Text = LabelUnit1_3.Text
                LabelUnit1_13.Text = LabelUnit1_3.Text
                Call ErgebnisClear()
            End If
        End If

        ' Mass flow (group 16) and volume flow (group 8) each keep their own unit, so only their
        ' own form3_unit entry changes.
        If BString = "BUTTONUNIT1_4" Then
            If EinheitAusFormWaehlen(LabelUnit1_4, 4, 16, bau.form3_unit(4), efelder1(4), neu) = True Then
                bau.AusgabeUnit(16) = neu
                bau.form3_unit(4) = neu
                Call ErgebnisClear()
            End If
        End If

        If BString = "BUTTONUNIT1_5" Then
            If EinheitAusFormWaehlen(LabelUnit1_5, 5, 8, bau.form3_unit(5), efelder1(5), neu) = True Then
                bau.AusgabeUnit(8) = neu
                bau.form3_unit(5) = neu
                Call ErgebnisClear()
            End If
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Dim d As New Stoffdaten

        Utility_ErrPos = "01:Button1_Click"
        ' The dialog is told "GAS". On Yes the medium name is taken over, and each property label
        ' that is not blank fills its field; a blank label leaves the field unchanged.
        d.LabelWoher.Text = "GAS"
        Utility_Result = d.ShowDialog()
        '---- Ja: Medium und seine Stoffwerte übernehmen
        If Utility_Result = System.Windows.Forms.DialogResult.Yes Then
            Text2_0.Text = d.LabelMedium.Text
            If Trim(d.LabelMolaremasse.Text) <> "" Then
                ' Val reads '.' as the decimal point whatever the locale, and WertAufbereiten1
                ' then formats the value with the locale separator.
                Call WertAufbereiten1(Val(d.LabelMolaremasse.Text), efelder1(6), Text1_6)
                Text1_7.Text = ""
            End If
            If Trim(d.LabelIsentropenexponent.Text) <> "" Then Call WertAufbereiten1(Val(d.LabelIsentropenexponent.Text), efelder1(8), Text1_8)
            If Trim(d.LabelRealgasfaktor.Text) <> "" Then Call WertAufbereiten1(Val(d.LabelRealgasfaktor.Text), efelder1(9), Text1_9)
            Call ErgebnisClear()
        End If
        d.Dispose()
    End Sub

    '---- die Felder, die sich gegenseitig ausschließen, leeren
    Private Sub PartnerfeldLeeren(ByVal feldname As String)
        ' Called from typing and Delete, so entering one field of a pair empties the other.
        If feldname = "TEXT1_4" Then Text1_5.Text = ""
        If feldname = "TEXT1_5" Then Text1_4.Text = ""
        If feldname = "TEXT1_6" Then Text1_7.Text = ""
        If feldname = "TEXT1_7" Then Text1_6.Text = ""
    End Sub

    Private Sub Text1_0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1_0.KeyDown, Text1_1.KeyDown, Text1_2.KeyDown, Text1_3.KeyDown, Text1_4.KeyDown, Text1_5.KeyDown, Text1_6.KeyDown, Text1_7.KeyDown, Text1_8.KeyDown, Text1_9.KeyDown, Text1_10.KeyDown, Text1_11.KeyDown, Text1_12.KeyDown, Text1_13.KeyDown, Text1_14.KeyDown, Text1_15.KeyDown, Text1_16.KeyDown, Text2_0.KeyDown, Text2_1.KeyDown, Text2_2.KeyDown, Text2_3.KeyDown
        Dim feldname As String = sender.name

        '---- Delete löst kein KeyPress aus
        If e.KeyCode = Keys.Delete Then
            Call ErgebnisClear()
            Call PartnerfeldLeeren(feldname.ToUpper())
            ' Clearing the set pressure (Text1_0) also empties Text1_14, just as the KeyPress
            ' handler does.
            If feldname.ToUpper() = "TEXT1_0" Then Text1_14.Text = ""
        End If
    End Sub

    Private Sub Text1_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1_0.KeyPress, Text1_1.KeyPress, Text1_2.KeyPress, Text1_3.KeyPress, Text1_4.KeyPress, Text1_5.KeyPress, Text1_6.KeyPress, Text1_7.KeyPress, Text1_8.KeyPress, Text1_9.KeyPress, Text1_10.KeyPress, Text1_11.KeyPress, Text1_12.KeyPress, Text1_13.KeyPress, Text1_14.KeyPress, Text1_15.KeyPress, Text1_16.KeyPress, Text2_0.KeyPress, Text2_1.KeyPress, Text2_2.KeyPress, Text2_3.KeyPress
        Dim feldname As String = sender.name
        Dim efeld As String = ""
        Dim nachkomma As Integer

        ' Keys that arrive during a programmatic fill are neither filtered nor allowed to clear
        ' the result.
        If NichtAusfuehren = True Then Exit Sub

        '---- Enter: weiter zum nächsten Feld
        If e.KeyChar = ChrW(13) Then
            ' Enter becomes Tab: Handled drops the character, and SendWait moves the focus to the
            ' next control.
            e.Handled = True
            SendKeys.SendWait("{TAB}")
            Exit Sub
        End If

        feldname = feldname.ToUpper()
        Call DatenZurTextboxErmitteln("EFELDER", feldname, efeld, nachkomma)
        ' Numeric fields turn both '.' and ',' into the locale separator before the allowed-key
        ' check, so either key passes. For example, with Utility_sdecimal = ",", a typed '.'
        ' becomes ','.
        If Mid(efeld, 1, 1) = "N" Then
            If e.KeyChar = "." And Utility_sdecimal = "," Then e.KeyChar = Utility_sdecimal
            If e.KeyChar = "," And Utility_sdecimal = "." Then e.KeyChar = Utility_sdecimal
        End If

        efeld = ""
        Call DatenZurTextboxErmitteln("ERLAUBT", feldname, efeld, nachkomma)
        ' An empty allowed list (Text2_0, Text2_2, Text2_3) means no filter. Otherwise a key
        ' missing from the list beeps and is discarded.
        If efeld <> "" Then
            If efeld.IndexOf(e.KeyChar) = -1 Then
                Beep()
                e.Handled = True
                Exit Sub
            End If
        End If

        ' Every accepted key invalidates the result and empties the partner field.
        Call ErgebnisClear()
        Call PartnerfeldLeeren(feldname)
        If feldname = "TEXT1_0" Then Text1_14.Text = ""
    End Sub

    Private Sub Text1_15_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Text1_15.Leave, Text1_5.Leave, ButtonUnit1_0.Leave, ButtonUnit1_1.Leave, ButtonUnit1_2.Leave, ButtonUnit1_3.Leave, ButtonUnit1_4.Leave, ButtonUnit1_5.Leave, ButtonUnit1_10.Leave, ButtonUnit1_11.Leave, ButtonUnit1_12.Leave, ButtonUnit1_13.Leave, ButtonUnit1_14.Leave, ButtonUnit1_15.Leave
        ' GBInfo2 is shown only on entering Text1_15. Leaving that field, Text1_5 or any unit
        ' button hides it.
        GBInfo2.Visible = False
    End Sub

    Private Sub Text1_0_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles Text1_0.Enter, Text1_1.Enter, Text1_2.Enter, Text1_3.Enter, Text1_4.Enter, Text1_5.Enter, Text1_6.Enter, Text1_7.Enter, Text1_8.Enter, Text1_9.Enter, Text1_10.Enter, Text1_11.Enter, Text1_12.Enter, Text1_13.Enter, Text1_14.Enter, Text1_15.Enter, Text1_16.Enter, Text2_0.Enter, Text2_1.Enter, Text2_2.Enter, Text2_3.Enter
        Dim feldname As String = sender.name
        Dim suchtext As String

        ' The whole text is selected, so typing replaces the value.
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)

        Try
            '---- Hilfetext zum Feld: "{Nummer}", alle Text2-Felder "{}"
            feldname = feldname.ToUpper()
            ' The help key for "TEXT1_12" is "{12}", and every Text2 field uses "{}". When nothing
            ' is found, the help text scrolls back to its start.
            suchtext = "{" & Mid(feldname, InStr(feldname, "_") + 1) & "}"
            If Mid(feldname, 1, 5) = "TEXT2" Then suchtext = "{}"
            If RTB1.Find(suchtext) > 0 Then
                RTB1.ScrollToCaret()
            Else
                RTB1.SelectionStart = 0
                RTB1.ScrollToCaret()
            End If

            If feldname = "TEXT1_15" Then
                ' GBInfo2 is laid across the width of GroupBox3 at a fixed top of 180.
                GBInfo2.Top = 180
                GBInfo2.Left = GroupBox3.Left
                GBInfo2.Width = GroupBox3.Width
                GBInfo2.Visible = True
            End If
        Catch
        End Try
    End Sub

    Private Sub Text1_0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text1_0.Validating, Text1_1.Validating, Text1_2.Validating, Text1_3.Validating, Text1_4.Validating, Text1_5.Validating, Text1_6.Validating, Text1_7.Validating, Text1_8.Validating, Text1_9.Validating, Text1_10.Validating, Text1_11.Validating, Text1_12.Validating, Text1_13.Validating, Text1_14.Validating, Text1_15.Validating, Text1_16.Validating, Text2_0.Validating, Text2_1.Validating, Text2_2.Validating, Text2_3.Validating
        Dim ausgabe As String = "", efeld As String = "", Zahlenwert As String = ""
        Dim wert0 As String = sender.Text
        Dim ergebnis, nachkomma As Integer

        Call DatenZurTextboxErmitteln("EFELDER", sender.name, efeld, nachkomma)
        ' EingabeKontrolle checks the text against the field's descriptor. Any result other than 1
        ' or 2 writes back the normalized number in Zahlenwert.
        Call EingabeKontrolle(ergebnis, ausgabe, efeld, wert0, Zahlenwert, nachkomma, -1)

        '---- 1: unplausibel (Feld leeren), 2: außerhalb der Grenzen; der Fokus bleibt
        If ergebnis = 1 Or ergebnis = 2 Then
            If ergebnis = 1 Then sender.Text = ""
            e.Cancel = True
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = ausgabe
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Else
            sender.Text = RTrim(Zahlenwert)
        End If
    End Sub

    Private Sub ButtonQS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonQS.Click
        Utility_ErrPos = "01:ButtonQS_Click"
        ' The inputs are stored and checked first. A medium flag of 0 stops with a message before
        ' BerechnenQS runs.
        Call Auslesen("BerechnenQS")
        Call EndKontrolle("")
        If bau.form1_iMedium1_OK = 0 Then
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = MDIALOG(1, 34)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            Exit Sub
        End If
        Call BerechnenQS()
    End Sub

    Private Sub CBAuslegungsdaten_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CBAuslegungsdaten.CheckedChanged
        Utility_ErrPos = "01:CBAuslegungsdaten_CheckedChanged"
        If NichtAusfuehren = True Then Exit Sub

        '---- Auslegungsdaten auf- und zuklappen (Höhe wie FormMitWertenBelegen)
        If GroupBox3.Height = 116 Then
            GroupBox3.Height = 16
            Text1_0.Focus()
            Text1_10.Text = ""
            Text1_11.Text = ""
            Text1_12.Text = ""
            Text1_13.Text = ""
        Else
            GroupBox3.Height = 116
            Text1_10.Focus()
        End If
        Call ErgebnisClear()
    End Sub

    Private Sub RTB1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RTB1.Click
        ' Clicking the help text toggles the zoom between 1.0 and 1.5.
        If RTB1.ZoomFactor = 1.0F Then
            RTB1.ZoomFactor = 1.5F
        Else
            RTB1.ZoomFactor = 1.0F
        End If
    End Sub

End Class
