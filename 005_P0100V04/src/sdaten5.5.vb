' Handles keyboard entry, focus, validation and the cross-section calculation for a data-entry
' form with twenty text boxes. DatenZurTextboxErmitteln maps each box name to an index in the
' efelder and erlaubt arrays, which supply its field definition and its allowed characters.
' KeyPress filters and adjusts characters, Validating checks the finished entry through
' EingabeKontrolle, and both clear earlier results through ErgebnisClear. BerechnenQS resets the
' bau OK flags, runs QuerschnittBerechnen with a debug trace file, and sets the flags and result
' labels again only on success.
Imports System.IO

Partial Public Class sdaten5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets v1 from efelder1/efelder2 ("EFELDER") or erlaubt1/erlaubt2 ("ERLAUBT") for the named
    ''' text box. Both arguments are upper-cased first, so either case works. An unknown action or
    ''' name leaves v1 as the caller passed it. ZusatzNachkommanStelle is always returned as 0 here.
    ''' </summary>
    Private Sub DatenZurTextboxErmitteln(ByVal aktion As String,
                                  ByVal TextboxName As String,
                                  ByRef v1 As String,
                                  ByRef ZusatzNachkommanStelle As Integer)

        Utility_ErrPos = "01:DatenZurTextboxErmitteln"

        '++++
        ' Feldnamen ermitteln
        aktion = aktion.ToUpper
        TextboxName = TextboxName.ToUpper

        ' Feldnamen ermitteln
        ZusatzNachkommanStelle = 0
        Utility_ErrPos = "02:DatenZurTextboxErmitteln"
        Utility_ErrPos = "03:DatenZurTextboxErmitteln"
        ' The index does not follow the box number for the Text1 boxes 20 to 23. TEXT1_21..23 map
        ' to indices 6..8 and TEXT1_20 maps to 9. TEXT1_10..15 keep their own number as the index.
        If aktion = "ERLAUBT" Then
            If TextboxName = "TEXT1_0" Then v1 = erlaubt1(0)
            If TextboxName = "TEXT1_1" Then v1 = erlaubt1(1)
            If TextboxName = "TEXT1_2" Then v1 = erlaubt1(2)
            If TextboxName = "TEXT1_3" Then v1 = erlaubt1(3)
            If TextboxName = "TEXT1_4" Then v1 = erlaubt1(4)
            If TextboxName = "TEXT1_5" Then v1 = erlaubt1(5)

            If TextboxName = "TEXT1_21" Then v1 = erlaubt1(6)
            If TextboxName = "TEXT1_22" Then v1 = erlaubt1(7)
            If TextboxName = "TEXT1_23" Then v1 = erlaubt1(8)
            If TextboxName = "TEXT1_20" Then v1 = erlaubt1(9)
            If TextboxName = "TEXT1_10" Then v1 = erlaubt1(10)
            If TextboxName = "TEXT1_11" Then v1 = erlaubt1(11)
            If TextboxName = "TEXT1_12" Then v1 = erlaubt1(12)
            If TextboxName = "TEXT1_13" Then v1 = erlaubt1(13)
            If TextboxName = "TEXT1_14" Then v1 = erlaubt1(14)
            If TextboxName = "TEXT1_15" Then v1 = erlaubt1(15)

            ' Text2 boxes use the second array, with the box number as the index, e.g. TEXT2_3
            ' gives erlaubt2(3).
            If TextboxName = "TEXT2_0" Then v1 = erlaubt2(0)
            If TextboxName = "TEXT2_1" Then v1 = erlaubt2(1)
            If TextboxName = "TEXT2_2" Then v1 = erlaubt2(2)
            If TextboxName = "TEXT2_3" Then v1 = erlaubt2(3)

        End If


        Utility_ErrPos = "04:DatenZurTextboxErmitteln"
        If aktion = "EFELDER" Then
            If TextboxName = "TEXT1_0" Then v1 = efelder1(0)
            If TextboxName = "TEXT1_1" Then v1 = efelder1(1)
            If TextboxName = "TEXT1_2" Then v1 = efelder1(2)
            If TextboxName = "TEXT1_3" Then v1 = efelder1(3)
            If TextboxName = "TEXT1_4" Then v1 = efelder1(4)
            If TextboxName = "TEXT1_5" Then v1 = efelder1(5)

            If TextboxName = "TEXT1_21" Then v1 = efelder1(6)
            If TextboxName = "TEXT1_22" Then v1 = efelder1(7)
            If TextboxName = "TEXT1_23" Then v1 = efelder1(8)
            If TextboxName = "TEXT1_20" Then v1 = efelder1(9)
            If TextboxName = "TEXT1_10" Then v1 = efelder1(10)
            If TextboxName = "TEXT1_11" Then v1 = efelder1(11)
            If TextboxName = "TEXT1_12" Then v1 = efelder1(12)
            If TextboxName = "TEXT1_13" Then v1 = efelder1(13)
            If TextboxName = "TEXT1_14" Then v1 = efelder1(14)
            If TextboxName = "TEXT1_15" Then v1 = efelder1(15)

            If TextboxName = "TEXT2_0" Then v1 = efelder2(0)
            If TextboxName = "TEXT2_1" Then v1 = efelder2(1)
            If TextboxName = "TEXT2_2" Then v1 = efelder2(2)
            If TextboxName = "TEXT2_3" Then v1 = efelder2(3)

        End If

    End Sub

    ''' <summary>
    ''' Delete does not raise KeyPress, so this handler does the same result clearing and
    ''' paired-field clearing for Delete that KeyPress does for typed characters.
    ''' </summary>
    Private Sub Text1_0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1_0.KeyDown, Text1_1.KeyDown, Text1_2.KeyDown, Text1_3.KeyDown, Text1_4.KeyDown, Text1_5.KeyDown, Text1_10.KeyDown, Text1_11.KeyDown, Text1_12.KeyDown, Text1_13.KeyDown, Text1_14.KeyDown, Text1_15.KeyDown, Text1_20.KeyDown, Text1_21.KeyDown, Text1_22.KeyDown, Text1_23.KeyDown, Text2_0.KeyDown, Text2_1.KeyDown, Text2_2.KeyDown, Text2_3.KeyDown

        ' #####
        ' Textinhalt bei delete loeschen
        ' Delete Taste
        Dim feldname As String = ""
        feldname = sender.name
        feldname = feldname.ToUpper

        If e.KeyCode = Keys.Delete Then
            ErgebnisClear("", "")
            ' Hilfen reaktivieren, deaktivieren, Text löschen
            If feldname = "TEXT1_4" Then
                Text1_5.Text = ""
            Else
                If feldname = "TEXT1_5" Then Text1_4.Text = ""
            End If
            If feldname = "TEXT1_21" Then
                Text1_22.Text = ""
            Else
                If feldname = "TEXT1_22" Then Text1_21.Text = ""
            End If
            If feldname = "TEXT1_0" Then
                Text1_14.Text = ""
            End If
        End If
    End Sub

    Private Sub Text1_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1_0.KeyPress, Text1_1.KeyPress, Text1_2.KeyPress, Text1_3.KeyPress, Text1_4.KeyPress, Text1_5.KeyPress, Text1_10.KeyPress, Text1_11.KeyPress, Text1_12.KeyPress, Text1_13.KeyPress, Text1_14.KeyPress, Text1_15.KeyPress, Text1_20.KeyPress, Text1_21.KeyPress, Text1_22.KeyPress, Text1_23.KeyPress, Text2_0.KeyPress, Text2_1.KeyPress, Text2_2.KeyPress, Text2_3.KeyPress
        Dim feldname As String = ""
        Dim AnzahlNachkommastellen As Integer
        '++++
        ' Enter Taste, Focus Sprung zum nächsten Feld
        Dim istZeichenZahl As Integer
        Dim efeld As String = ""
        Dim eANr As String
        Dim aktZeichen As String = ""

        ' When NichtAusfuehren is True, keys pass through unfiltered and the results are not
        ' cleared.
        If NichtAusfuehren = True Then Exit Sub

        ' Enter is swallowed and turned into a Tab keystroke, so it moves focus to the next
        ' control in tab order.
        If e.KeyChar = ChrW(13) Then
            ' Enter Taste, Focus Sprung zum nächsten Feld
            e.Handled = True
            SendKeys.SendWait("{TAB}")
        Else
            ' #####
            ' Nur Zahlen Nachkommastelle überprüfung
            DatenZurTextboxErmitteln("EFELDER", sender.name, efeld, AnzahlNachkommastellen)
            ' A field whose efelder entry starts with "N" gets its decimal key replaced with
            ' Utility_sdecimal. With "," as separator, typing "." inserts ",". With "." as
            ' separator, typing "," inserts ".".
            eANr = Mid(efeld, 1, 1)
            If eANr = "N" Then
                aktZeichen = e.KeyChar
                If aktZeichen = "." And Utility_sdecimal = "," Then
                    e.KeyChar = Utility_sdecimal
                Else
                    If aktZeichen = "," And Utility_sdecimal = "." Then
                        e.KeyChar = Utility_sdecimal
                    End If
                End If
            End If

            ' erlaubte Zeichen bei einigen Textboxen beruecksichtigen
            '++++
            ' die überprüfung findet auch später statt, diese Kontrolle fängt schon bei keypress
            ' alle unerlaubten eingaben ab
            ' das bedeutet dann aber auch, dass sich zeichenketten die im Uprüfkey entstehen nicht
            ' weiter überprüft werden! 
            feldname = sender.name
            feldname = feldname.ToUpper
            ' The allowed-character check runs after the separator swap, so the swapped character
            ' is the one tested. The same efeld variable receives the result.
            DatenZurTextboxErmitteln("ERLAUBT", feldname, efeld, AnzahlNachkommastellen)

            ' An empty allowed string means no restriction. Otherwise every key character, control
            ' keys included, must occur in it. For example, with "0123456789," a typed "a" gives
            ' IndexOf = -1, so the key beeps and is discarded before the result clearing below.
            If efeld <> "" Then
                aktZeichen = e.KeyChar
                istZeichenZahl = efeld.IndexOf(aktZeichen)
                If istZeichenZahl = -1 Then
                    Beep()
                    e.Handled = True  ' löschen der keypress
                    Exit Sub
                End If
            End If

            ' Any accepted keystroke invalidates displayed results, so they are cleared before the
            ' text changes.
            ErgebnisClear("", "")
            ' Hilfen reaktivieren, deaktivieren, Text löschen
            If feldname = "TEXT1_4" Then
                Text1_5.Text = ""
            Else
                If feldname = "TEXT1_5" Then Text1_4.Text = ""
            End If
            If feldname = "TEXT1_21" Then
                Text1_22.Text = ""
            Else
                If feldname = "TEXT1_22" Then Text1_21.Text = ""
            End If

            If feldname = "TEXT1_0" Then
                Text1_14.Text = ""
            End If
        End If

    End Sub

    Private Sub Text1_5_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1_5.Leave, Text1_15.Leave

        GBInfo2.Visible = False

    End Sub

    ''' <summary>
    ''' Selects the whole content so typing replaces it. The help text in RTB1 is then scrolled to
    ''' the marker for this box.
    ''' </summary>
    Private Sub Text1_0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1_0.Enter, Text1_1.Enter, Text1_2.Enter, Text1_3.Enter, Text1_4.Enter, Text1_5.Enter, Text1_10.Enter, Text1_11.Enter, Text1_12.Enter, Text1_13.Enter, Text1_14.Enter, Text1_15.Enter, Text1_20.Enter, Text1_21.Enter, Text1_22.Enter, Text1_23.Enter, Text2_0.Enter, Text2_1.Enter, Text2_2.Enter, Text2_3.Enter
        Dim position, Ende As Integer
        Dim suchtext As String = ""
        Dim feldname As String = ""

        '++++
        ' den Inhalt einer TextBox makieren und zum Text springen bei Enter
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)

        Try
            '++++ 
            ' Text im Hilfefenster zum Enterfeld suchen
            feldname = sender.name
            feldname = feldname.ToUpper
            ' For "TEXT1_15", InStr gives 6, Mid from position 7 gives "15", and the marker is
            ' "{15}". Every Text2 box instead searches for "{}".
            position = InStr(feldname, "_") ' erstes _ suchen
            suchtext = Mid(feldname, position + 1)
            suchtext = "{" & suchtext & "}"
            If Mid(feldname, 1, 5) = "TEXT2" Then suchtext = "{}"
            ' Find selects the match and returns its index or -1, so ScrollToCaret brings the
            ' match into view. A miss or a match at index 0 scrolls to the top.
            Ende = RTB1.Find(suchtext)
            If Ende > 0 Then
                ' gefunden
                RTB1.ScrollToCaret()
            Else
                RTB1.SelectionStart = 0
                RTB1.ScrollToCaret()
            End If

            ' Only Text1_15 opens the GBInfo2 panel, placed over GroupBox3 at the same width. The
            ' Leave handler hides it again when Text1_5 or Text1_15 loses focus.
            If feldname = "TEXT1_15" Then
                ' direkt Wasserwerte eingeben
                GBInfo2.Top = 180
                GBInfo2.Left = GroupBox3.Left
                GBInfo2.Width = GroupBox3.Width
                GBInfo2.Visible = True
            End If
        Catch
        End Try

    End Sub

    Private Sub Text1_0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text1_0.Validating, Text1_1.Validating, Text1_2.Validating, Text1_3.Validating, Text1_4.Validating, Text1_5.Validating, Text1_10.Validating, Text1_11.Validating, Text1_12.Validating, Text1_13.Validating, Text1_14.Validating, Text1_15.Validating, Text1_20.Validating, Text1_21.Validating, Text1_22.Validating, Text1_23.Validating, Text2_0.Validating, Text2_1.Validating, Text2_2.Validating, Text2_3.Validating
        Dim ausgabe As String = "", feldname As String = "", efeld As String = ""
        Dim ergebnis As Integer
        Dim Zahlenwert As String = ""
        Dim wert0 As String = ""
        Dim zusatznachkomma As Integer

        '++++
        ' text formatieren und
        ' EIngabefelder auf fehlerhafte Eingabe überprüfen

        ' #####
        ' Feldnamen ermitteln
        feldname = sender.name
        feldname = feldname.ToUpper
        DatenZurTextboxErmitteln("EFELDER", feldname, efeld, zusatznachkomma)

        ' #####
        ' Eingabekontrolle
        wert0 = sender.Text
        ' EingabeKontrolle reports through ergebnis: 1 for an implausible entry, 2 for a value
        ' outside its limits, anything else for acceptance. Zahlenwert receives the formatted
        ' value.
        EingabeKontrolle(ergebnis, ausgabe, efeld, wert0, Zahlenwert, zusatznachkomma, -1)
        '++++ 
        ' Eingabe recht zeichen prüfen
        If ergebnis = 1 Then
            ' Implausible input is erased. e.Cancel keeps the focus in the box until a valid entry
            ' or an empty one that passes the check is made.
            sender.Text = ""
            ' löschen des Textes wenn Eingabe unplasibel
            e.Cancel = True
            ' focus bleibt
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = ausgabe
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel) ' Ausgabe der Fehlermeldung
        Else
            ' #####
            ' Eingabe recht Außerhalb Grenzen überprüfen
            If ergebnis = 2 Then
                ' An out-of-range value stays in the box so the user can correct it. Focus is
                ' still held.
                e.Cancel = True
                ' focus bleibt
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = ausgabe
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel) ' Ausgabe der Fehlermeldung
            Else
                ' #####
                ' Eingabe formatieren
                sender.Text = RTrim(Zahlenwert)
            End If
        End If

    End Sub


#Region "Querschnitt"

    ''' <summary>
    ''' Runs the cross-section calculation and publishes the results. Callers are expected to have
    ''' read the form and checked the medium first, as ButtonQS_Click does.
    ''' </summary>
    Private Sub BerechnenQS()

        Utility_ErrPos = "00:BerechnenQS"

        Dim wert01, wert02, wert03, wert04, wert05, wert06, wert07, wert08, wert09, wert10 As Single
        Dim wert11, wert12, wert13, wert14, wert15, wert16, wert17, wert18, wert19, wert20 As Single
        Dim wert21, wert22, wert23, wert24, wert25, wert26, wert27, wert28, wert29, wert30 As Single
        Dim wert31, wert32, wert33, wert34, wert35, wert36, wert37, wert38 As Single
        Dim wert39, wert40, wert41, wert42 As Single

        ' Fehlerprotokoll lesen und ggf. init
        Dim tw As TextWriterTraceListener = Nothing
        Dim sfilename As String = ""
        ' Trace output of the calculation goes to the file named in Global_QuerschnittBerechnen.
        ' If the file cannot be created, tw stays Nothing and the calculation still runs.
        Try
            sfilename = Global_QuerschnittBerechnen
            tw = New TextWriterTraceListener(System.IO.File.CreateText(sfilename))
            Debug.Listeners.Add(tw)
        Catch ex As Exception

        End Try

        Dim mCursor As Cursor

        Utility_ErrPos = "01:BerechnenQS"
        ' #####
        ' HouseKeeping

        mCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        '++++ Berechnung mit Ergebnis OK überschreiben mit not OK
        bau.form1_iVentilGewaehlt_OK = False
        bau.form1_iEndauslegung_OK = False
        bau.form1_iQuerschnittBerechnet_OK = False
        ToolBarButton3.Enabled = bau.form1_iQuerschnittBerechnet_OK

        '++++ Werte belegen, damit SW, VDI und Firmenwerte verglichen werden können
        Utility_ErrPos = "02:BerechnenQS"
        ' All 42 values are passed to AlleWerteAufbereiten. Only wert01..05, wert07..16 and
        ' wert18..21 are passed on to QuerschnittBerechnen.
        Call AlleWerteAufbereiten _
           ("BerechnenQS",
           wert01, wert02, wert03, wert04, wert05, wert06, wert07, wert08, wert09, wert10,
           wert11, wert12, wert13, wert14, wert15, wert16, wert17, wert18, wert19, wert20,
           wert21, wert22, wert23, wert24, wert25, wert26, wert27, wert28, wert29, wert30,
           wert31, wert32, wert33, wert34, wert35, wert36, wert37, wert38,
           wert39, wert40, wert41, wert42)


        '++++ Durchmesser muß berechnet werden, es erfolgen beide VDI Berechnungen 

        ' wenn kein Wert vorhanden
        If bau.form2_QSAlphawert = MDEF Then
            bau.form2_QSAlphawert = 1
            WertAufbereiten1(bau.form2_QSAlphawert, efelder2(1), Text2_1, 0)
        End If

        Dim iradio As Integer = 0
        Dim form1_iVentilzahl As Integer = 0
        Dim errnr As Integer
        Utility_ErrPos = "03:BerechnenQS"
        ' The last three arguments carry the effective area, the required area and the required
        ' diameter into bau. iradio and form1_iVentilzahl are passed as 0.
        errnr = QuerschnittBerechnen(tw, Querschnitt_Info, iradio, form1_iVentilzahl, _
           bau.form2_iregelwerk, bau.form2_imedium, bau.form2_QSAlphawert, _
           wert01, wert02, wert03, wert04, wert05, wert07, wert08, wert09, wert10, _
           wert11, wert12, wert13, wert14, wert15, wert16, wert18, wert19, wert20, wert21, _
           bau.form2_QS_a0eff_mm2, bau.form2_QS_a0erf_mm2, bau.form2_QS_d0erf_mm)

        ' errnr = 1 means the calculation failed. The flags stay False, and no result labels are
        ' filled.
        If errnr = 1 Then
            ' Berechnungsfehler (endet nicht gut, Form2 anzeigen muss sein!)
        Else
            ' setzen Refreshergebnisse und Sichern und WWKSV unsichtbar machen,  ToolBar Buttons aktivieren wenn Berechnung gut.  
            Utility_ErrPos = "04:BerechnenQS"
            bau.form1_iVentilGewaehlt_OK = True
            bau.form1_iEndauslegung_OK = True
            bau.form1_iQuerschnittBerechnet_OK = True
            ToolBarButton3.Enabled = bau.form1_iQuerschnittBerechnet_OK
            Utility_ErrPos = "05:BerechnenQS"
            ' On success the six QS labels show the results, after the flags and ToolBarButton3
            ' are enabled again.
            Call ErgebnisBelegenQS _
            ("BerechnenQS", "", LabelQS2_0, LabelQS2_1, LabelQS2_2, LabelQS3_0, LabelQS3_1, LabelQS3_2)
        End If

        Utility_ErrPos = "99:BerechnenQS"
        ' #####
        ' Fehlerprotokoll Listener entfernen also schließen und löschen
        Try
            tw.Flush()
            Debug.Listeners.Remove(tw)
            tw.Close()
        Catch ex As Exception

        End Try
        ' The trace file is kept only when Utility_DebugLog is non-zero. Otherwise it is deleted
        ' if it exists.
        If Utility_DebugLog = 0 Then
            If UTILITYFindeDatei(sfilename, "") = True Then
                Kill(sfilename)

            End If
        End If

        ' Restores the cursor captured before the wait cursor was shown.
        Cursor.Current = mCursor

    End Sub

    Private Sub ButtonQS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQS.Click
        Utility_ErrPos = "01:ButtonQS_Click"
        ' The form is read and checked before calculating. If EndKontrolle leaves
        ' form1_iMedium4_OK False, a message is shown and nothing is calculated.
        Call Auslesen("BerechnenQS")
        Call EndKontrolle("")
        If bau.form1_iMedium4_OK = False Then
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = MDIALOG(1, 34)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel) ' Ausgabe der Fehlermeldung
            Exit Sub
        End If
        Call BerechnenQS()
    End Sub

#End Region

    ''' <summary>
    ''' GroupBox3 toggles between 116 (expanded) and 16 (collapsed). Collapsing empties
    ''' Text1_10..Text1_13 and moves focus to Text1_0. Expanding focuses Text1_10. Either way the
    ''' displayed results are cleared.
    ''' </summary>
    Private Sub CBAuslegungsdaten_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBAuslegungsdaten.CheckedChanged

        Utility_ErrPos = "01:CheckBox1_CBAuslegungsdaten"
        If NichtAusfuehren = True Then
            Exit Sub
        End If
        ' Aktivieren Eingabe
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
        ErgebnisClear("", "")

    End Sub


    ''' <summary>
    ''' Clicking toggles the help text between zoom 1.0 and 1.5. Any other zoom factor returns to
    ''' 1.0.
    ''' </summary>
    Private Sub RTB1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTB1.Click
        ' ++++
        ' Größe Hilfefensterchen ändern
        If (RTB1.ZoomFactor = 1.0F) Then
            RTB1.ZoomFactor = 1.5F
        Else
            RTB1.ZoomFactor = 1.0F
        End If
    End Sub

End Class
