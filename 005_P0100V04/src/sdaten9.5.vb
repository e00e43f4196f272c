' Handles the input side of a cross-section calculation dialog: shared handlers give each text box
' selection on entry, help-text scrolling, key filtering and validation. A list and two option
' buttons decide which input fields are usable. Almost every edit, list change or option change
' calls ErgebnisClear, so a shown result does not outlive the inputs it came from. The calculation
' runs only from ButtonQS, which calls Auslesen and EndKontrolle before BerechnenQS prepares
' values, calls QuerschnittBerechnen and fills the result labels. Release flags in bau are reset
' to 0 before each run and set to -1 only after a run that does not return 1, and ToolBarButton3
' follows them.
Partial Public Class sdaten9
    Inherits System.Windows.Forms.Form

#Region "Modul- bzw. Klassenvariablen"

    'QuerschnittBerechnung-Variablen:
#End Region

    ''' <summary>
    ''' One handler serves all fifteen input boxes; the sender name is upper-cased so the
    ''' comparisons with "TEXT1_4" and the others match whatever the designer casing.
    ''' </summary>
    Private Sub Text1_0_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Text1_0.KeyDown, Text1_1.KeyDown, Text1_2.KeyDown, Text1_3.KeyDown, Text1_4.KeyDown, Text1_5.KeyDown, Text1_10.KeyDown, Text1_11.KeyDown, Text1_12.KeyDown, Text1_13.KeyDown, Text2_1.KeyDown, Text2_2.KeyDown, Text2_3.KeyDown, Text1_14.KeyDown, Text1_15.KeyDown
        Dim name As String
        name = ""
        name = sender.name
        name = name.ToUpper
        'zuerst abfragen, ob Delete-Taste betätigt worden ist
        If e.KeyCode = Keys.Delete Then

            ' Delete counts as an edit, so the shown result is cleared; typed characters get the
            ' same treatment in KeyPress.
            ErgebnisClear("", "") '22.02.2018 QS-Ergebnis löschen

            ' Text1_4 and Text1_5 are alternatives: editing either one empties the other.
            If name = "TEXT1_4" Then
                Text1_5.Text = ""
            ElseIf name = "TEXT1_5" Then
                Text1_4.Text = ""
            End If
            ' A change to Text1_0 empties Text1_14 too, matching KeyPress.
            If name = "TEXT1_0" Then Text1_14.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Each typed character passes through these steps in order: Enter becomes Tab, decimal
    ''' separators are adapted for numeric fields, characters outside the field's allowed set are
    ''' rejected, and an accepted key clears the result as KeyDown does.
    ''' </summary>
    Private Sub Text1_0_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text1_0.KeyPress, Text1_1.KeyPress, Text1_2.KeyPress, Text1_3.KeyPress, Text1_4.KeyPress, Text1_5.KeyPress, Text1_10.KeyPress, Text1_11.KeyPress, Text1_12.KeyPress, Text1_13.KeyPress, Text2_1.KeyPress, Text2_2.KeyPress, Text2_3.KeyPress, Text1_14.KeyPress, Text1_15.KeyPress

        Dim position As Integer
        Dim merker As String = ""
        Dim zeichen As String = ""
        Dim antwort As String = ""
        Dim keydevice As String = ""
        ' While NichtAusfuehren is set, keys pass through unchanged, with no Enter handling,
        ' filtering or clearing.
        If NichtAusfuehren Then Exit Sub

        'Enterbehandlung (Ersatz für Tabulator):
        If e.KeyChar = vbCr Then
            ' Swallowing the carriage return and sending Tab moves focus on, which also raises
            ' Validating for the box being left.
            e.Handled = True
            SendKeys.SendWait("{TAB}")
            Exit Sub
        End If

        'Dezimalpunktanpassung durchführen:
        Call DatenZurTextboxErmitteln("EFELDER", sender.name, antwort, position) 'feststellen, ob Zahlenfeld oder Textfeld vorliegt
        ' The first character of the field's EFELDER entry marks its type, "N" being numeric.
        ' Example: with Utility_sdecimal "," a typed "." is rewritten to "," before the
        ' allowed-character check sees it.
        keydevice = Microsoft.VisualBasic.Left(antwort, 1)
        If keydevice = "N" Then 'Zahlenfeld
            merker = CStr(e.KeyChar) ' Angedrücktes Zeichen feststellen
            If (merker = ".") And (Utility_sdecimal = ",") Then
                e.KeyChar = Utility_sdecimal
            ElseIf (merker = ",") And (Utility_sdecimal = ".") Then
                e.KeyChar = Utility_sdecimal
            End If
        End If

        merker = sender.name ' Feldbezeichnung feststellen
        merker = merker.ToUpper
        ' An empty answer from the ERLAUBT lookup means no restriction, so any character passes.
        Call DatenZurTextboxErmitteln("ERLAUBT", merker, antwort, position)
        If antwort <> "" Then
            zeichen = CStr(e.KeyChar) ' Angedrücktes Zeichen feststellen
            ' A plain substring search decides: a character absent from the allowed string gives
            ' -1 and is swallowed with a beep. Control characters such as Backspace are blocked as
            ' well unless the string contains them.
            position = antwort.IndexOf(zeichen) ' Überprüfung, ob Zeichen zugelassen
            If position = -1 Then
                Beep()
                e.Handled = True
                Exit Sub
            End If
        End If

        '22.02.2018 QS - Ergebnis löschen
        ErgebnisClear("", "")

        ' Reached only for accepted keys, so a rejected key leaves both the result and the partner
        ' field untouched.
        If merker = "TEXT1_4" Then
            Text1_5.Text = ""
        ElseIf merker = "TEXT1_5" Then
            Text1_4.Text = ""
        End If

        If merker = "TEXT1_0" Then Text1_14.Text = ""

    End Sub

    ''' <summary>
    ''' Leaving Text1_15 hides the info panel shown on entering it; leaving Text1_5 hides it as
    ''' well.
    ''' </summary>
    Private Sub Text1_15_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text1_15.Leave, Text1_5.Leave
        GBInfo2.Visible = False
    End Sub

    Private Sub Text1_0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1_0.Enter, Text1_1.Enter, Text1_2.Enter, Text1_3.Enter, Text1_4.Enter, Text1_5.Enter, Text1_10.Enter, Text1_11.Enter, Text1_12.Enter, Text1_13.Enter, Text2_1.Enter, Text2_2.Enter, Text2_3.Enter, Text1_14.Enter, Text1_15.Enter

        ' All text is selected so that typing replaces the old value.
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)

        Dim position As Integer
        Dim merker As String = ""
        Dim antwort As String = ""
        Dim name As String
        ' The empty Catch means a failure in the help lookup or panel placement never stops focus
        ' entry.
        Try
            name = sender.name
            name = name.ToUpper
            ' The marker is the name after the first underscore in braces, e.g. TEXT1_12 gives
            ' "{12}"; every TEXT2 box uses "{}".
            position = InStr(name, "_")
            merker = Microsoft.VisualBasic.Mid$(name, position + 1)
            merker = "{" + merker + "}"
            If Microsoft.VisualBasic.Mid$(name, 1, 5) = "TEXT2" Then merker = "{}"
            ' Find selects a match and returns its index, or -1; a hit is scrolled into view,
            ' otherwise the view returns to the top. A match at index 0 takes the else branch,
            ' which ends at the same place.
            position = RTB1.Find(merker)
            If position > 0 Then
                RTB1.ScrollToCaret()
            Else
                RTB1.SelectionStart = 0
                RTB1.ScrollToCaret()
            End If

            ' Only Text1_15 shows GBInfo2, spanning GroupBox3's width at a fixed top of 180.
            If name = "TEXT1_15" Then
                ' Infotext anzeigen und positionieren
                GBInfo2.Top = 180
                GBInfo2.Left = GroupBox3.Left
                GBInfo2.Width = GroupBox3.Width
                GBInfo2.Visible = True
            End If
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Runs when focus leaves a box; the field's EFELDER entry, its mask counter and the raw text
    ''' go to EingabeKontrolle, whose error code decides whether focus may leave.
    ''' </summary>
    Private Sub Text1_0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text1_0.Validating, Text1_1.Validating, Text1_2.Validating, Text1_3.Validating, Text1_4.Validating, Text1_5.Validating, Text1_10.Validating, Text1_11.Validating, Text1_12.Validating, Text1_13.Validating, Text2_1.Validating, Text2_2.Validating, Text2_3.Validating, Text1_14.Validating, Text1_15.Validating
        '(1) Param.:
        Dim ermerr As Integer
        Dim Meldung As String
        '(2) Param.:
        Dim Inhalt As String
        '(3) Param.:
        Dim datenfeld As String
        Dim maske As Integer
        '(4) Param.:
        Dim antwort As String
        Dim name As String = ""
        Meldung = ""
        Inhalt = ""
        datenfeld = ""
        maske = 0 'Das ist der Maskenzähler
        antwort = ""

        name = sender.name
        name = name.ToUpper

        Call DatenZurTextboxErmitteln("EFELDER", name, datenfeld, maske)

        'Übergabeparameter in Variablen sichern:
        antwort = sender.Text

        ' After this call the code reads ermerr as the outcome, Meldung as the message and Inhalt
        ' as the text to write back.
        Call EingabeKontrolle(ermerr, Meldung, datenfeld, antwort, Inhalt, maske, -1)

        Select Case ermerr
            ' Code 1 empties the box, keeps focus there through e.Cancel and shows the message
            ' titled with UDIALOG(0, 0).
            Case 1 ' Eingabe war nicht korrekt
                'Textbox wieder löschen:
                sender.text = ""
                e.Cancel = True
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = Meldung
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            ' Code 2 also keeps focus but leaves the typed text for correction.
            Case 2 ' Kritischer Fehler
                e.Cancel = True 'Sprung zurück erzwingen
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = Meldung
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            Case Else 'Eingabe war korrekt (Ermerr=0) oder durch die Eingabekontrolle ist eine Überarbeitung erfolgt(Ermerr=3 oder 4)
                'entsprechend neu angepassten oder unveränderten Inhalt zurückschreiben:
                sender.Text = Microsoft.VisualBasic.RTrim(Inhalt)
        End Select

    End Sub

    ''' <summary>
    ''' Builds the info label from entries 0 to 4 of row zahl in info28dialog, joined by Utility_NL
    ''' without a trailing break.
    ''' </summary>
    Private Sub AuswertenInfo(ByVal zahl As Integer)

        Dim merk As String = ""
        merk = info28dialog(zahl, 0) + Utility_NL
        merk += info28dialog(zahl, 1) + Utility_NL
        merk += info28dialog(zahl, 2) + Utility_NL
        merk += info28dialog(zahl, 3) + Utility_NL
        merk += info28dialog(zahl, 4)
        Label2.Text = ""
        Label2.Text = merk

    End Sub

    ''' <summary>
    ''' The chosen option enables one of Text1_0 and Text1_3 and empties and disables the other;
    ''' with neither option checked nothing changes.
    ''' </summary>
    Private Sub Auswerten()

        If Option1_0.Checked Then
            Text1_3.Text = ""
            Text1_3.Enabled = False
            Text1_0.Enabled = True
        ElseIf Option1_1.Checked Then
            Text1_0.Text = ""
            Text1_0.Enabled = False
            Text1_3.Enabled = True
        End If

    End Sub 'Auswerten

    Private Sub List1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List1.SelectedIndexChanged
        Dim merk As String
        Dim i As Integer
        Utility_ErrPos = "01:List1.SelectedIndexChanged"
        If NichtAusfuehren Then Exit Sub
        merk = List1.SelectedItem.ToString
        ' Val reads from the 61st character on, so the case number sits in a fixed column: "4"
        ' there gives i = 4, and non-numeric text gives 0.
        i = Val(Mid(merk, 61))
        Call AuswertenInfo(i)

        ' Cases 1 to 3 hide the options and enable all four boxes; numbers outside 1 to 5 only
        ' update the info text and clear the result.
        If (i = 1) Or (i = 2) Or (i = 3) Then
            Option1_0.Visible = False
            Option1_1.Visible = False
            Text1_0.Enabled = True
            Text1_1.Enabled = True
            Text1_2.Enabled = True
            Text1_3.Enabled = True
        ElseIf (i = 4) Or (i = 5) Then
            Option1_0.Visible = True
            Option1_1.Visible = True
            ' Option1_0 becomes the default when neither is checked; setting it raises
            ' Option1_0_CheckedChanged, and Auswerten runs here again anyway.
            If Option1_0.Checked = False And Option1_1.Checked = False Then
                Option1_0.Checked = True
            End If
            Auswerten()
        End If

        '22.02.2018 QS - Ergebnis löschen
        ErgebnisClear("", "")

    End Sub 'List1_SelectedIndexChanged


    ''' <summary>
    ''' A switch raises CheckedChanged for both the unchecked and the checked option, so Auswerten
    ''' runs twice; it only reads the current state, so the outcome is the same.
    ''' </summary>
    Private Sub Option1_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option1_0.CheckedChanged, Option1_1.CheckedChanged
        Utility_ErrPos = "01:List1.SelectedIndexChanged"

        If NichtAusfuehren Then Exit Sub
        Call Auswerten()

        '22.02.2018 QS - Ergebnis löschen
        ErgebnisClear("", "")

    End Sub 'Option1_0_CheckedChanged

    ''' <summary>
    ''' Gives the list the same Enter-to-Tab behaviour as the text boxes.
    ''' </summary>
    Private Sub List1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles List1.KeyPress

        'Enterbehandlung (Ersatz für Tabulator):
        If e.KeyChar = vbCr Then
            e.Handled = True
            SendKeys.SendWait("{TAB}")
            Exit Sub
        End If

    End Sub


    Private Sub BerechnenQS()
        Dim downloadcursor As Cursor
        Utility_ErrPos = "00:BerechnenQS"
        'QuerschnittBerechnung-Variablen:
        Dim QS_Alphawert As Single
        Dim QS_a0erf_mm2, QS_a0eff_mm2, QS_d0erf_mm As Single

        Dim bm_AnschlussKategorie, Medium, Regelwerk As Single
        Dim Hochtemperatur, Hubbegrenzung, Schluckbereich_vorhanden, ASME_Bereich_vorhanden As Single

        Dim Hubhandhebel_AV24, Verstelldruck_beeinflusst As Single
        Dim mbar, Nm3_h, kg_h, kg_m3, mm_Hub, m_m3, Nm3_kg, KorrFaktor_fa2, Leistungszahl, Pa0_Kontrolle_bar As Single
        Dim Aggregatzustand, LiterMasse_m3_sec, Konfiguration_Doppelschieber, Messzelle_oben_unten As Single
        Dim kg_sec, m_sec, Nm3_sec As Single
        Dim Kennziffer14, Kennziffer15, Kennziffer16, Kennziffer30 As Single
        Dim asme_OK As Single
        Dim Zusatzwert1, Zusatzwert2, Zusatzwert3 As Single

        'VV73:
        'neue Dez.
        Dim Zwischenwert1, Zwischenwert2, Zwischenwert3, Zwischenwert4 As Single

        'für Debug starten
        Dim Ts As System.Diagnostics.TextWriterTraceListener = Nothing
        Dim QSDatei As String = ""
        Try
            QSDatei = Global_QuerschnittBerechnen
            ' Debug output goes to the file named by Global_QuerschnittBerechnen, and Ts is also
            ' passed to QuerschnittBerechnen; if creating it fails, Ts stays Nothing and the run
            ' continues.
            Ts = New System.Diagnostics.TextWriterTraceListener(System.IO.File.CreateText(QSDatei))
            Debug.Listeners.Add(Ts)
        Catch ex As Exception

        End Try

        Utility_ErrPos = "01:BerechnenQS"

        downloadcursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        'auf "nein" setzen, weil Ventil die QS-Berechnung zurück-
        'fordert
        bau.form1_iVentilGewaehlt_OK = 0

        'auf "nein" setzen, weil Werte verändert werden können
        bau.form1_iEndauslegung_OK = 0

        'Freigabe für Quer... eintragen, wenn Prüfprotokoll
        'gestartet werden soll:
        bau.form1_iQuerschnittBerechnet_OK = 0
        ' The flags use 0 for no and -1 for yes, so Enabled becomes False here and True after a
        ' successful run.
        ToolBarButton3.Enabled = bau.form1_iQuerschnittBerechnet_OK

        Utility_ErrPos = "02:BerechnenQS"

        'Eingabewerte aufbereiten:
        Call AlleWerteAufbereiten( _
        "BerechnenQS", _
        bm_AnschlussKategorie, _
        Medium, _
        Regelwerk, _
        Hochtemperatur, _
        Hubbegrenzung, _
        Schluckbereich_vorhanden, _
        ASME_Bereich_vorhanden, _
        Hubhandhebel_AV24, _
        Verstelldruck_beeinflusst, _
        mbar, _
        Nm3_h, _
        kg_h, _
        kg_m3, _
        mm_Hub, _
        m_m3, _
        Nm3_kg, _
        KorrFaktor_fa2, _
        Leistungszahl, _
        Pa0_Kontrolle_bar, _
        Aggregatzustand, _
        Konfiguration_Doppelschieber, _
        Messzelle_oben_unten, _
        Kennziffer14, _
        Kennziffer15, _
        Kennziffer16, _
        Zwischenwert1, _
        Zwischenwert2, _
        Kennziffer30, _
        asme_OK, _
        LiterMasse_m3_sec, _
        kg_sec, _
        m_sec, _
        Nm3_sec, _
        QS_Alphawert, _
        QS_a0erf_mm2, _
        QS_a0eff_mm2, _
        QS_d0erf_mm, _
        Zwischenwert3, _
        Zwischenwert4, _
        Zusatzwert1, _
        Zusatzwert2, _
        Zusatzwert3)

        ' MDEF marks an unset alpha value; it is forced to 1 and written into Text2_1 so the box
        ' shows the value used.
        If bau.form2_QSAlphawert = MDEF Then
            'Formatierung und Anzeige vornehmen, selbst durchfürhren
            bau.form2_QSAlphawert = 1
            Call WertAufbereiten1(bau.form2_QSAlphawert, efelder2(1), Text2_1, 0)
        End If

        ' Daten werden ausschliesslich im Dialog ausgewertet.

        Dim err As Integer
        Dim qsmerker As Integer = 0
        Dim qsanzahl As Integer = 0

        ' 29.05.2015 ---
        Utility_ErrPos = "03:BerechnenQS"
        ' The prepared locals go in with the bau settings; a return of 1 is treated as failure,
        ' any other value as success.
        err = QuerschnittBerechnen( _
        Ts, _
        Querschnitt_Info, _
        qsmerker, _
        qsanzahl, _
        bau.form2_iregelwerk, _
        bau.form2_imedium, _
        bau.form2_QSAlphawert, _
        bm_AnschlussKategorie, _
        Medium, _
        Regelwerk, _
        Hochtemperatur, _
        Hubbegrenzung, _
        ASME_Bereich_vorhanden, _
        Hubhandhebel_AV24, _
        Verstelldruck_beeinflusst, _
        mbar, _
        Nm3_h, _
        kg_h, _
        kg_m3, _
        mm_Hub, _
        m_m3, _
        Nm3_kg, _
        Leistungszahl, _
        Pa0_Kontrolle_bar, _
        Aggregatzustand, _
        Konfiguration_Doppelschieber, _
        bau.form2_QS_a0eff_mm2, _
        bau.form2_QS_a0erf_mm2, _
        bau.form2_QS_d0erf_mm)

        ' --- 29.05.2015

        If err <> 1 Then
            'Runden und Formatieren der Anzeigewerte:

            Utility_ErrPos = "04:BerechnenQS"

            'die Freigabe für die PL-Berechnung nur erteilen, wenn die
            'Berechnung erfolgreich war

            'auf "ja" setzen, weil ich keine Möglichkeit sehe, einzugreifen
            bau.form1_iVentilGewaehlt_OK = -1
            ' Only a run that does not return 1 sets all three flags to -1 and re-enables
            ' ToolBarButton3.
            bau.form1_iEndauslegung_OK = -1
            bau.form1_iQuerschnittBerechnet_OK = -1
            ToolBarButton3.Enabled = bau.form1_iQuerschnittBerechnet_OK

            Utility_ErrPos = "05:BerechnenQS"

            Call ErgebnisBelegenQS("BerechnenQS", "", LabelQS2_0, LabelQS2_1, LabelQS2_2, LabelQS3_0, LabelQS3_1, LabelQS3_2)

            'Ende Aufbereitung der Anzeigewerte
        End If

        Utility_ErrPos = "99:BerechnenQS"

        'Berechnung protokollieren
        Try
            ' Flush, Remove and Close share one Try, so when Ts is Nothing the first call fails
            ' and the rest is skipped silently.
            Ts.Flush()
            Debug.Listeners.Remove(Ts)
            Ts.Close()
        Catch ex As Exception

        End Try

        ' With Utility_DebugLog at 0 the trace file is deleted after every run; otherwise it is
        ' kept.
        If Utility_DebugLog = 0 Then
            'Löschen
            If UTILITYFindeDatei(QSDatei, "") Then
                Kill(QSDatei)
            End If
        End If

        ' Restores the cursor saved before the wait cursor was set.
        Cursor.Current = downloadcursor

    End Sub

    ''' <summary>
    ''' All inputs are read with Auslesen and checked with EndKontrolle before anything is
    ''' calculated.
    ''' </summary>
    Private Sub ButtonQS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQS.Click
        Utility_ErrPos = "01:ButtonQS_Click"

        'Alle Daten werden ausgewertet
        Call Auslesen("BerechnenQS")
        'Alle Felder überprüfen:
        Call EndKontrolle("") 'Algemeiner Text 1 Zeile

        'Nur Schieber
        If bau.form1_iMedium6_OK = 0 Then
            'Hinweisfeld vorhanden, Ausgabe:
            Utility_Titel = UDIALOG(0, 0)
            ' If bau.form1_iMedium6_OK is 0, the message MDIALOG(1, 34) is shown and no
            ' calculation runs.
            Utility_Meldung = MDIALOG(1, 34)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            'Sicherheit/Zuverlässigkeit:
            Exit Sub
        End If

        'Berechnung vornehmen:
        Call BerechnenQS()
        Exit Sub

    End Sub

    Private Sub CBAuslegungsdaten_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBAuslegungsdaten.CheckedChanged

        Utility_ErrPos = "01:CheckBox1_CBAuslegungsdaten"
        If NichtAusfuehren Then Exit Sub

        ' The group is toggled by its current height, not the check state: 116 collapses it to 16,
        ' and any other height opens it to 116.
        If GroupBox2.Height = 116 Then
            ' Collapsing empties Text1_10 to Text1_13 so no values stay behind in the hidden
            ' fields, and moves focus to Text1_0.
            GroupBox2.Height = 16
            Text1_0.Focus()
            Text1_10.Text = ""
            Text1_11.Text = ""
            Text1_12.Text = ""
            Text1_13.Text = ""
        Else
            GroupBox2.Height = 116
            Text1_10.Focus()
        End If

        '22.02.2018 QS - Ergebnis löschen
        ErgebnisClear("", "")

    End Sub

    Private Sub RTB1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTB1.Click
        ' Each click switches the help text between normal size and 1.5 times zoom.
        If RTB1.ZoomFactor = 1 Then
            RTB1.ZoomFactor = 1.5
        Else
            RTB1.ZoomFactor = 1
        End If

    End Sub

End Class
