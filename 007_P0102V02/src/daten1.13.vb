' Prepares valve data for the form by cutting values out of fixed-width text records held in
' shared arrays and filling the Temperg list controls with them, then looks up a pressure value
' for the chosen class. ArmaturenDatenAufbereiten finds the records that match the valve type and
' material number and fills Temperg_1 to Temperg_7 and Temperg_18. ASMEDat then reads one of the
' three Temperg_7 entries, chosen by the text of TempergLabel_3, and passes it to ASMEDSBestimmen
' to fill Temperg_8, so it must run after the first method. ASMEDat1 fills Temperg_8 with a single
' placeholder entry instead. The methods report problems through the fehler code and message
' boxes, and they share Utility_ErrPos, which marks the current step for their error handlers.
Partial Public Class daten1
    Inherits System.Windows.Forms.Form

    '*
    '**************************************************************
    '*** PROCEDURE     : Armaturendaten aufbereiten
    '*** GELADEN VON  : DateiLesen
    '*** GELADEN AUS  : *.\Daten1.vb
    '*** ÄNDERUNG AM  :        20.04.07
    '**************************************************************
    Private Sub ArmaturenDatenAufbereiten(ByVal TW As TextWriterTraceListener, ByRef fehler As Integer, ByVal norm As String, _
   ByVal ventiltyplaenge14 As String)
        Dim wst_nrneu As String
        Dim vendat As String
        Dim vendatssg As String
        Dim ventiltypventilneu As String

        ' Fehlerüberprüfung aktivieren!
        On Error GoTo ArmaturenDatenAufbereiten_Error

        ' Position im Quelltext 
        Utility_ErrPos = "01:ArmaturenDatenAufbereiten"
        ' Debugger
        UtilityDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)
        ' Result codes set below are 0 when all tables matched, 1 when no component record fits
        ' the valve type and material number, and 2 when no pressure-table record fits. A runtime
        ' error goes to the handler, which resumes and leaves fehler unchanged.
        fehler = 0

        ' norm is ByVal, so the upper-casing affects only the comparisons inside this method;
        ' "din" is treated like "DIN".
        norm = UCase(norm)

        ' Initialisierung
        Temperg_1.Items.Clear() : Temperg_2.Items.Clear() : Temperg_3.Items.Clear() : Temperg_4.Items.Clear() : Temperg_5.Items.Clear()
        Temperg_6.Items.Clear() : Temperg_7.Items.Clear() : Temperg_18.Items.Clear()

        Utility_ErrPos = "02:DatenAufbereiten"
        ' The number of components per record depends on armaturenserie. For any other series,
        ' bauteilanz keeps whatever value it already held.
        If armaturenserie = "VA500" Then bauteilanz = 5
        If armaturenserie = "VA510" Then bauteilanz = 4

        '*** Ventiltyp übergeben! ***
        ventiltypventilneu = Mid(ventiltyplaenge14, 1, 11)
        '*** W.St. übergeben! ***
        If norm = "DIN" Then wst_nrneu = Trim(bau.form2_wstnr(0))
        ' The material number comes from index 0 for DIN and index 1 for ASTM; any other norm
        ' assigns nothing here. The value is trimmed and cut to 10 characters so it can be
        ' compared with the 10-character field at column 15 of each record.
        If norm = "ASTM" Then wst_nrneu = Trim(bau.form2_wstnr(1))
        '*** erzeugt Sollort ***
        wst_nrneu = Trim(Mid(wst_nrneu, 1, 10))

        '*** VA500 VENDAT.DIG suchen! ***
        Utility_ErrPos = "03:ArmaturenDatenAufbereiten"
        Dim mysumme As Integer = 0
        Dim i As Integer
        Dim high As Integer
        Dim xstrpo As Integer
        Dim vendataktuell As String

        ' Records have the valve type at the start and fields from column 15 on. A record matches
        ' only if its trimmed columns 15 to 24 equal wst_nrneu and its first
        ' Len(ventiltyplaenge14) characters equal ventiltyplaenge14; the first such record wins.
        xstrpo = 15
        high = UBound(vendatbauteile)
        For i = 0 To high
            '*** Werte für TEMPERG_1 bis TEMPERG_5 ermitteln! ***
            ' Ventiltyp markieren
            vendatssg = Mid(vendatbauteile(i), 1, Len(ventiltyplaenge14))
            ' Sozu ermitteln
            vendataktuell = Trim(Mid(vendatbauteile(i), xstrpo, 10))
            ' vergleichen
            If vendataktuell = wst_nrneu Then
                ' Ventiltyp gefunden?
                If vendatssg = ventiltyplaenge14 Then
                    mysumme = -1 : vendat = vendatbauteile(i)
                    UtilityDebugAusgabe(TW, "Ventil(" & i & "): " & vendat, 2, 0, 0)
                    Exit For
                End If
            End If
        Next

        ' mysumme acts as a found flag, -1 for found and 0 for not found. With no match, the
        ' message names the valve type and material number, and the method returns fehler = 1 with
        ' the lists still cleared.
        If mysumme = 0 Then
            Utility_Meldung = MDIALOG(2, 65) & ventiltyplaenge14 & "|" & wst_nrneu
            UtilityDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)
            UtilityDebugAusgabe(TW, "Error:" & Utility_Meldung & _
                                    " |GoTo NAECHSTES_VENTIL", 1, 0, 0)
            FehlerInfoText(1, "NO.BMP", Utility_Meldung, "", "", 0, "", "")
            fehler = 1
            Exit Sub
        End If

        Utility_ErrPos = "04:ArmaturenDatenAufbereiten"

        Dim bauteilstr As String
        xstrpo = 15
        ' Each component takes 19 characters, so with five components the fields start at columns
        ' 15, 34, 53, 72 and 91. Within a field, characters 1-10 go to Temperg_1, 11-13 go
        ' untrimmed to Temperg_2, and 14-15, 16-17 and 18-19 go to Temperg_3 to Temperg_5.
        ' All-blank fields are skipped, so these lists can hold fewer than bauteilanz entries.
        For i = 1 To bauteilanz
            bauteilstr = Mid(vendat, xstrpo, 19)
            If bauteilstr <> Space(19) Then
                Temperg_1.Items.Add(Trim(Mid(bauteilstr, 1, 10)))
                Temperg_2.Items.Add(Mid(bauteilstr, 11, 3))
                Temperg_3.Items.Add(Trim(Mid(bauteilstr, 14, 2)))
                Temperg_4.Items.Add(Trim(Mid(bauteilstr, 16, 2)))
                Temperg_5.Items.Add(Trim(Mid(bauteilstr, 18, 2)))
            End If
            xstrpo = xstrpo + 19
        Next

        Utility_ErrPos = "05:ArmaturenDatenAufbereiten"

        ' This lookup compares only the first 11 characters of the valve type. If no record
        ' matches, Temperg_6 stays empty and no error code is set.
        mysumme = 0 : high = UBound(vendatpsm)
        For i = 0 To high
            '*** Werte für TEMPERG_6 ermitteln! ***
            ' Ventiltyp markieren
            vendatssg = Mid(vendatpsm(i), 1, Len(ventiltypventilneu))
            ' vergleichen
            If vendatssg = ventiltypventilneu Then
                mysumme = -1 : vendat = vendatpsm(i)
                Exit For
            End If
        Next

        Dim bauteilwert As Single
        If mysumme = -1 Then
            xstrpo = 15
            For i = 1 To bauteilanz
                bauteilstr = Trim(Mid(vendat, xstrpo, 19))
                ' After the trimmed field text passes the check, it is parsed with Val, which
                ' reads leading numeric text. For example, a field holding 12.5 becomes 12.5, and
                ' Str plus LTrim turn it into "12.5"; Temperg_6 gets one entry per component.
                bauteilwert = 3.0E+33
                If bauteilstr <> Space(19) Then
                    bauteilwert = Val(bauteilstr)
                End If
                Temperg_6.Items.Add(LTrim(Str(bauteilwert)))
                xstrpo = xstrpo + 19
            Next
        End If

        Utility_ErrPos = "06:ArmaturenDatenAufbereiten"

        ' Werte für TEMPERG_7 ermitteln!
        mysumme = 0 : high = UBound(vendatasmeclass)
        ' This uses the same 11-character match, against vendatasmeclass. Temperg_7 always ends
        ' with three entries, either parsed from the first three fields or three "-NO-" markers.
        ' ASMEDat relies on that count when it reads items 0 to 2.
        For i = 0 To high
            ' Ventiltyp markieren
            vendatssg = Mid(vendatasmeclass(i), 1, Len(ventiltypventilneu))
            ' vergleichen
            If vendatssg = ventiltypventilneu Then
                mysumme = -1 : vendat = vendatasmeclass(i)
                Exit For
            End If
        Next

        If mysumme = -1 Then
            Dim j As Integer
            Dim bauteilwert7 As Single

            xstrpo = 15
            For j = 1 To 3
                bauteilstr = Trim(Mid(vendat, xstrpo, 19))
                bauteilwert7 = 3.0E+33
                If bauteilstr <> Space(19) Then
                    bauteilwert7 = Val(bauteilstr)
                End If
                Temperg_7.Items.Add(LTrim(Str(bauteilwert7)))
                xstrpo = xstrpo + 19
            Next
        Else
            Temperg_7.Items.Add("-NO-")
            Temperg_7.Items.Add("-NO-")
            Temperg_7.Items.Add("-NO-")
        End If

        Dim bauteilwert18 As Single
        ' max fixes the number of Temperg_18 entries at three, whatever bauteilanz is.
        Dim max As Integer

        '* für das 18. Bauteil *
        'max bauteilanz aktuell Ventil (tabelle )
        'daten.bauteilanz hat nich immer die Anzahl der bauteilanz
        max = 3

        '*** Werte für TEMPERG_18 ermitteln! ***
        Utility_ErrPos = "07:ArmaturenDatenAufbereiten"

        ' The pressure table depends on the norm: vendatdinpn for DIN and vendatasmeclassA for
        ' ASTM, each matched on the full valve-type length. Any other norm searches nothing, so
        ' mysumme stays 0 and the method returns fehler = 2.
        mysumme = 0
        ' DIN
        If norm = "DIN" Then
            high = UBound(vendatdinpn)
            For i = 0 To high
                ' Ventiltyp markieren
                vendatssg = Mid(vendatdinpn(i), 1, Len(ventiltyplaenge14))
                ' vergleichen
                If vendatssg = ventiltyplaenge14 Then
                    mysumme = -1 : vendat = vendatdinpn(i)
                    Exit For
                End If
            Next
            ' ASTM
        ElseIf norm = "ASTM" Then
            high = UBound(vendatasmeclassA)
            For i = 0 To high
                ' Ventiltyp markieren
                vendatssg = Mid(vendatasmeclassA(i), 1, Len(ventiltyplaenge14))
                ' vergleichen
                If vendatssg = ventiltyplaenge14 Then
                    mysumme = -1 : vendat = vendatasmeclassA(i)
                    Exit For
                End If
            Next
        End If

        ' Ventiltyp nicht gefunden -> VENDAT.SSG failure
        If mysumme = 0 Then
            Utility_Meldung = MDIALOG(2, 65) & ventiltyplaenge14
            UtilityDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)
            UtilityDebugAusgabe(TW, "Error:" & Utility_Meldung & _
                                    " |GoTo NAECHSTES_VENTIL", 1, 0, 0)
            FehlerInfoText(1, "NO.BMP", Utility_Meldung, "", "", 0, "", "")
            fehler = 2
            Exit Sub
        End If

        Utility_ErrPos = "08:ArmaturenDatenAufbereiten"

        xstrpo = 15
        For i = 1 To max
            bauteilstr = Trim(Mid(vendat, xstrpo, 19))
            bauteilwert18 = 3.0E+33
            ' A blank field trims to "", so it keeps 3.0E+33, which Str and LTrim show as "3E+33".
            If bauteilstr <> "" Then
                bauteilwert18 = Val(bauteilstr)
            End If
            Temperg_18.Items.Add(LTrim(Str(bauteilwert18)))
            xstrpo = xstrpo + 19
        Next

        Utility_ErrPos = "99:ArmaturenDatenAufbereiten"
        ' Debugger
        UtilityDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)
        On Error GoTo 0
        Exit Sub

' Shows the step stored in Utility_ErrPos together with the error number and text. Resume Next
' then continues with the statement after the failing one, so the method keeps running instead of
' stopping.
ArmaturenDatenAufbereiten_Error:
        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
        Utility_Meldung = UDIALOG(0, 9) & Utility_NL
        Utility_Meldung = Utility_Meldung & LTrim(Str$(Err.Number)) & " : " & ErrorToString(Err.Number)
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Resume Next
    End Sub


    '*
    '****************************************************************************
    '*** UP        : ASME-DATEN SUCHEN UND EINTRAGEN
    '*** STATUS    : 22.02.2007 VB2005
    '*** ÄNDERUNG  : 19.12.2008 IO-INI
    '***           : 17.06.2009 die ASME Bestimmung neu geschrieben (Form etc.)
    '***           : 05.02.2010 .TPG Bestimmung der Klasse (dort wo es noetig ist)
    '****************************************************************************
    '*
    Private Sub ASMEDat(ByVal TW As TextWriterTraceListener, ByRef fehler As Integer, ByVal norm As String, _
    ByVal ventiltyp As String, _
    ByVal tabname As String, ByVal tempr As Single, _
    ByVal Datei As String)

        Dim klass_wert As Single
        Dim asme_pb_analog As Single
        Dim klass As String
        Dim ergebnis As String
        Dim ergebniscode As Integer

        Dim klass_vorher As String
        Dim klass_interpoliert As String
        Dim pdiff As Single
        Dim pruedr As Single
        Dim ausgabewert As Single

        ' These four values start at 3.0E+33 and are handed to ASMEDSBestimmen together with the
        ' class and the temperature.
        Dim klass1 As Single = 3.0E+33
        Dim klass3 As Single = 3.0E+33
        Dim klass10 As Single = 3.0E+33
        Dim klass25 As Single = 3.0E+33
        Dim tmp_ausgabewert As Single

        Dim rcode As Integer
        Dim Funktion As Integer

        On Error GoTo ASMEDat_Error

        Utility_ErrPos = "01:ASMEDat"
        ' Initialisierung
        Temperg_8.Items.Clear() : fehler = 0

        ' For DIN, a single "-NO-" entry is the result and fehler stays 0. Here norm is compared
        ' exactly as given, without upper-casing.
        asme_pb_analog = 3.0E+33
        If norm = "DIN" Then
            Temperg_8.Items.Add("-NO-")
            Exit Sub
        End If
        ' Label text STANDARD, SPECIAL or LIMITED picks item 0, 1 or 2 of Temperg_7. A "-NO-" item
        ' parses to 0, and any other label text leaves klass_wert at 0; both cases give fehler =
        ' 1. A missing item raises an error, which the handler reports before resuming.
        Utility_ErrPos = "02:ASMEDat"
        ' Abfrage, welche Klasse 
        ' (checked_klasse aus der Armtyp_form)
        If TempergLabel_3.Text = "STANDARD" Then
            klass_wert = Val(Temperg_7.Items.Item(0).ToString)
        ElseIf TempergLabel_3.Text = "SPECIAL" Then
            klass_wert = Val(Temperg_7.Items.Item(1).ToString)
        ElseIf TempergLabel_3.Text = "LIMITED" Then
            klass_wert = Val(Temperg_7.Items.Item(2).ToString)
        End If
        If klass_wert = 0 Then
            fehler = 1
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = MDIALOG(2, 67) & Utility_NL
            Utility_Meldung = Utility_Meldung & MDIALOG(2, 68)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Else
            ' nur die Klasse nach ASME
            klass = Trim(klass_wert) & Space(4)
            ' The class text is padded and cut to 4 characters, so 150 becomes "150 " and 2500
            ' stays "2500".
            klass = Mid(klass, 1, 4)

            Utility_ErrPos = "03:ASMEDat"
            UtilityDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)
            UtilityDebugAusgabe(TW, "klass (Uebergabe)      [          ]: " & UtilityMyFormat(klass, 20) & " |Temperg_7.Items", 2, 0, 0)

            Funktion = 3
            ' The results evaluated below are rcode, ergebnis and ausgabewert; the remaining
            ' arguments are only logged afterwards.
            rcode = ASMEDSBestimmen("P0102", Funktion, tabname, ausgabewert, tempr, klass, klass_vorher, klass_interpoliert, _
                                    pdiff, pruedr, ergebnis, ergebniscode, asme_pb_analog, klass1, klass3, klass10, klass25)

            UtilityDebugAusgabe(TW, "Subroutine ASMEDSBestimmen", 2, 0, 0)
            UtilityDebugAusgabe(TW, "RCode              [          ]: " & UtilityMyFormat(rcode, 20) & " |", 3, 0, 0)
            UtilityDebugAusgabe(TW, "Funktion           [          ]: " & UtilityMyFormat(Funktion, 20) & " |", 3, 0, 0)
            UtilityDebugAusgabe(TW, "Tabname            [          ]: " & UtilityMyFormat(tabname, 20) & " |", 3, 0, 0)
            UtilityDebugAusgabe(TW, "asme_pb            [barg      ]: " & UtilityMyFormat(ausgabewert, 20) & " |MinDruck, Temperg_8.Items.Add", 3, 0, 0)
            UtilityDebugAusgabe(TW, "tempr              [GrdC      ]: " & UtilityMyFormat(tempr, 20) & " |", 3, 0, 0)
            UtilityDebugAusgabe(TW, "klass              [          ]: " & UtilityMyFormat(klass, 20) & " |", 3, 0, 0)
            UtilityDebugAusgabe(TW, "klass_vorher       [          ]: " & UtilityMyFormat(klass_vorher, 20) & " |", 3, 0, 0)
            UtilityDebugAusgabe(TW, "klass_interpoliert [          ]: " & UtilityMyFormat(klass_interpoliert, 20) & " |", 3, 0, 0)
            UtilityDebugAusgabe(TW, "pdiff              [barg      ]: " & UtilityMyFormat(pdiff, 20) & " |", 3, 0, 0)
            UtilityDebugAusgabe(TW, "pruedr             [barg      ]: " & UtilityMyFormat(pruedr, 20) & " |", 3, 0, 0)

            Utility_ErrPos = "04:ASMEDat"
            tmp_ausgabewert = ausgabewert
            ' Any non-zero rcode counts as failure. An ergebnis starting with "E:", in any letter
            ' case, gives fehler = 2 and a critical box; any other ergebnis gives fehler = 3 and
            ' an information box. Both messages show ergebnis from its third character on, and
            ' Temperg_8 stays empty.
            If rcode Then
                If UCase$(Mid$(ergebnis, 1, 2)) = "E:" Then
                    fehler = 2
                    Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                    Utility_Meldung = MDIALOG(2, 67) & Utility_NL
                    Utility_Meldung = Utility_Meldung & RTrim(Mid$(ergebnis, 3)) & Utility_NL
                    Utility_Meldung = Utility_Meldung & MDIALOG(2, 66) & ventiltyp
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                Else
                    fehler = 3
                    Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                    Utility_Meldung = MDIALOG(2, 67) & Utility_NL
                    Utility_Meldung = Utility_Meldung & RTrim(Mid$(ergebnis, 3)) & Utility_NL
                    Utility_Meldung = Utility_Meldung & MDIALOG(2, 66) & ventiltyp
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
                End If
            Else
                Dim x As String

                ' Assigning the Single to a String uses the current culture, so 12.5 may arrive as
                ' "12,5". That text goes through UtilityStringReplace with comma and dot, and the
                ' trimmed result becomes the only Temperg_8 entry.
                x = tmp_ausgabewert
                UtilityStringReplace(",", ".", x)
                Temperg_8.Items.Add(Trim$(x))
            End If
        End If

        Utility_ErrPos = "99:ASMEDat"
        ' Debugger
        UtilityDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)
        On Error GoTo 0
        Exit Sub

' The handler shows the step and the error, then resumes with the next statement.
ASMEDat_Error:
        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
        Utility_Meldung = UDIALOG(0, 9) & Utility_NL
        Utility_Meldung = Utility_Meldung & LTrim(Str$(Err.Number)) & " : " & ErrorToString(Err.Number)
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Resume Next
    End Sub

    '*  ************************************************************************
    '*  UP: ASMEDat1
    '*  aufgabe: Kontrolle ob NORM = DIN
    '*  status 14.11.2007
    '*  ************************************************************************
    Private Sub ASMEDat1(ByVal TW As TextWriterTraceListener, ByVal fehler As Integer, ByVal norm As String)

        ' Fehlerüberprüfung aktivieren!
        On Error GoTo ASMEDat1_Error

        Utility_ErrPos = "01:ASMEDat1"
        ' Debugger
        UtilityDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)

        ' Initialisierung
        Temperg_8.Items.Clear() : fehler = 0

        ' Temperg_8 always ends with exactly one entry: "-NO-" for DIN, and otherwise "3E+33", the
        ' same text Temperg_18 shows for a blank field.
        If norm = "DIN" Then
            Temperg_8.Items.Add("-NO-")
            Exit Sub
        End If
        Temperg_8.Items.Add("3E+33")


        Utility_ErrPos = "99:ASMEDat1"
        ' Debugger
        UtilityDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)
        On Error GoTo 0
        Exit Sub

ASMEDat1_Error:
        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
        Utility_Meldung = UDIALOG(0, 9) & Utility_NL
        Utility_Meldung = Utility_Meldung & LTrim(Str$(Err.Number)) & " : " & ErrorToString(Err.Number)
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Resume Next
    End Sub

End Class
