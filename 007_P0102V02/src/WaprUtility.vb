' Fills the material and specification combo boxes of a dialog, reads the user's choice back, and
' loads numeric material values for the chosen material from fixed-column data files. A caller
' fills the lists with the KomplettBelegen functions and preselects with MitWertenBelegen or
' Markieren. It then reads the choice back with the Auslesen subs and passes the resulting
' material number, data file name and comparison value to WAPRWDaten. WAPRWDaten sets every output
' to the missing-value marker 3E+33, validates its inputs, and then runs one table reader for each
' value that WAPRWertAusDatenbankLesen finds requested in Aktion. Every method writes its current
' step to the shared Utility_ErrPos, and the error dialogs show it in their title.
Imports DatenLibrary.Utility
Imports ADLabelEx

''' <summary>
''' Utility_ErrPos is set at each step as "step:method". After an exception or a failed check, the
''' message title names the method and the last step reached, for example
''' "04:WAPRWerkstoffKomplettBelegen" when the index file is missing.
''' </summary>
Module WaprUtility
    '21.08.2023, 25.08.2023, 28.08.2023
    '---------------------------------------------------------------------------------------------------------------------------------------------------------
    'Funktionen:
    '1. Werkstoff
    '1.1 WAPRWDaten
    '1.2 WAPRWDatenTestWerkstoff
    '1.3 WAPRDatenSicherheiten
    '1.4 WAPRDatenRestWerte
    '1.5 WAPRDatenZMA_ZMP
    '1.6 WAPRWerkstoffJetztRevidiert
    '1.7 WAPRWerkstoffKomplettBelegen
    '1.8 WAPRWerkstoffMitWertenBelegen
    '1.9 WAPRWerkstoffAuslesen
    '1.10 WAPRTestWerkstoffKomplettBelegen
    '1.11 WAPRWerkstoffMarkieren

    '2. Spezifikation
    '2.1 WAPRSpezifikationenKomplettBelegen
    '2.2 WAPRSpezifikationMitWertenBelegen
    '2.3 WAPRSpezifikationAuslesen
    '2.4 WAPRSpezifikationMarkieren

    '3. Verschiedene Tools
    '3.1 WAPRPDFStarten
    '3.2 WAPRDefaultVGWSTWaehlen
    '4. WAPRWertAusDatenbankLesen

    Public Const WAPR_Hilfe_VGWST As String = "VGWST.PDF"
    Public WAPRWerkstofflisteMitUebernahme As Integer
    Public WAPRSpezifikationslisteMitUebernahme As Integer
    ''' <summary>
    ''' Receives the return code of UnitAufbereiten when WAPRWerkstoffMitWertenBelegen formats the
    ''' comparison value for display.
    ''' </summary>
    Private WAPRRcode As Integer
    ''' <summary>
    ''' Unit group for that formatting, parsed from columns 25-26 of the EFeld string passed to
    ''' WAPRWerkstoffMitWertenBelegen.
    ''' </summary>
    Private WAPRGruppe As Integer
    ''' <summary>
    ''' Display unit within that group, parsed from columns 28-29 of EFeld.
    ''' </summary>
    Private WAPREinheitNeu As Integer
    ''' <summary>
    ''' Copy of the comparison value Vgwst that is handed to UnitAufbereiten for formatting.
    ''' </summary>
    Private WAPRErgebnis As Single
    Public WAPRWerkstofflisteWstnr As String = ""
    Public WAPRSpezifikationslisteSpezbz As String = ""
    ''' <summary>
    ''' Formatted text produced by UnitAufbereiten; its right-trimmed form is written into the
    ''' comparison-value text box.
    ''' </summary>
    Private WAPRra As String = ""


    '--------------------------------------------------------------------------------------
    '1. Werkstoff
    '--------------------------------------------------------------------------------------
    '1.1 WAPRWDaten ------------------------------------------------------------------------------
    Public Function WAPRWDaten(ByVal Aktion As String, ByVal ShowMeldung As Integer, ByVal Wstnr As String, ByVal WstnrDatei As String, ByVal Spezbz As String, ByVal MitSpezbz As Integer, ByVal tempr As Single, ByVal vgwstr As Single, ByVal MitVgwst As Integer,
                           ByRef zmat As Single, ByRef zmpt As Single, ByRef zmpt20 As Single, ByRef dinkb As String, ByRef wqull As String, ByRef asmev As String, ByRef weart As String, ByRef awdrp As Integer, ByRef awdrm As Integer, ByRef rp2at As Single, ByRef rp2rt As Single,
                           ByRef rp1at As Single, ByRef rp1rt As Single, ByRef rmat As Single, ByRef rmrt As Single, ByRef rpzt As Single, ByRef rpeht As Single, ByRef rmzt As Single, ByRef rmeht As Single, ByRef rmzht As Single, ByRef sp2at As Single,
                           ByRef sp2rt As Single, ByRef sp1at As Single, ByRef sp1rt As Single, ByRef smat As Single, ByRef smrt As Single, ByRef spzt As Single, ByRef speht As Single, ByRef smzt As Single, ByRef smeht As Single, ByRef smzht As Single,
                           ByRef sp2pt As Single, ByRef sp1pt As Single, ByRef emoat As Single, ByRef emort As Single, ByRef waedd As Single, ByRef waedm As Single, ByRef waelf As Single, ByRef temlf As Single) As Integer

        'Declaration
        Dim a As Integer
        ' Loads all requested values of one material into the ByRef outputs. Returns 0 on success,
        ' otherwise a code: 1 comparison value required but missing, 2 no material, 3
        ' specification required but missing, 4 data file not found, 5 no ZMA_0 header for the
        ' specification, 6 a table reader reported Fehler 1, 7 the safety-factor reader reported
        ' Fehler 1. Fehler receives each reader's flag, and only the value 1 changes the code.
        Dim Fehler As Integer = 0
        Dim LESEFreeFile As Integer
        Dim ZeileSource As String = ""
        Dim DateiTemp As String = ""
        Dim pa As String = ""
        ' Set to ENDE by WAPRWertAusDatenbankLesen once every name in Aktion has been consumed;
        ' each value block below checks it to leave early.
        Dim Speedy As String = ""

        'Initialisieren
        Utility_ErrPos = "01:WAPRWDaten"
        a = 0
        ' 3E+33 is the missing-value marker used throughout. Every Single output starts there, so
        ' a value the data never supplies stays recognisably absent for the caller. The strings
        ' start empty and the two integers start at 0.
        zmat = 3E+33
        zmpt = 3E+33
        zmpt20 = 3E+33
        dinkb = ""
        wqull = ""
        asmev = ""
        weart = ""
        awdrp = 0
        awdrm = 0
        rp2at = 3E+33
        rp2rt = 3E+33
        rp1at = 3E+33
        rp1rt = 3E+33
        rmat = 3E+33
        rmrt = 3E+33
        rpzt = 3E+33
        rpeht = 3E+33
        rmzt = 3E+33
        rmeht = 3E+33
        rmzht = 3E+33
        sp2at = 3E+33
        sp2rt = 3E+33
        sp1at = 3E+33
        sp1rt = 3E+33
        smat = 3E+33
        smrt = 3E+33
        spzt = 3E+33
        speht = 3E+33
        smzt = 3E+33
        smeht = 3E+33
        smzht = 3E+33
        sp2pt = 3E+33
        sp1pt = 3E+33
        emoat = 3E+33
        emort = 3E+33
        waedd = 3E+33
        waedm = 3E+33
        waelf = 3E+33
        temlf = 3E+33


        '###########################################################################################
        Utility_ErrPos = "02:WAPRWDaten"
        '###########################################################################################
        pa = Trim(Wstnr)
        ' WDIALOG(0, 12) is the placeholder that WAPRWerkstoffMitWertenBelegen adds to an empty
        ' material list, so selecting that placeholder counts as choosing no material.
        If (pa = "") Or (pa = WDIALOG(0, 12)) Then
            If (ShowMeldung = -1) Then
                ' The error position goes into the title, so this dialog shows "02:WAPRWDaten" and
                ' the user can tell which check failed.
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = WDIALOG(0, 17)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            End If
            ' Code 2 is checked before the comparison value and the specification, so a missing
            ' material takes precedence over the other input errors.
            a = 2
            GoTo lExit
        End If


        '###########################################################################################
        Utility_ErrPos = "03:WAPRWDaten"
        '###########################################################################################
        If MitVgwst = -1 Then
            ' The Single literal 3E+33F is used on purpose. Comparing the Single vgwstr with the
            ' Double literal 3E+33 would widen it to Double, and it would not equal that literal.
            If vgwstr = 3E+33F Then
                If (ShowMeldung = -1) Then
                    Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                    Utility_Meldung = WDIALOG(0, 13)
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                End If
                ' Code 1: the material needs a comparison value (MitVgwst = -1) but the caller
                ' passed the marker.
                a = 1
                GoTo lExit
            End If
        End If


        '###########################################################################################
        Utility_ErrPos = "04:WAPRWDaten"
        '###########################################################################################
        If MitSpezbz = -1 Then
            ' Checked only when the caller needs specification data. SDIALOG(0, 12) is the
            ' placeholder that WAPRSpezifikationMitWertenBelegen puts into an empty specification
            ' list.
            pa = Trim(Spezbz)
            If (pa = "") Or (pa = SDIALOG(0, 12)) Then
                If (ShowMeldung = -1) Then
                    Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                    Utility_Meldung = SDIALOG(0, 23)
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                End If
                ' Code 3: specification required but none chosen.
                a = 3
                GoTo lExit
            End If
        End If


        '###########################################################################################
        Utility_ErrPos = "05.00:WAPRWDaten"
        '###########################################################################################
        If Mid(WstnrDatei.ToUpper, 1, 8) = "TESTMAT_" Then
            'Testdatei
            If Not (WstnrDatei.ToUpper.LastIndexOf(".TXT") < 0) Then
                ' Test material files sit in the home data directory, not in the material database
                ' directory. A TESTMAT_ name without .TXT anywhere in it falls through to the
                ' normal database path below.
                DateiTemp = Utility_HomeKomPfadDaten & WstnrDatei

                ' A False result from UTILITYFindeDatei ends with code 4. The optional message
                ' includes the full path that was tried.
                If (UTILITYFindeDatei(DateiTemp, "") = False) Then
                    If (ShowMeldung = -1) Then
                        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                        Utility_Meldung = WDIALOG(0, 19) & Utility_NL
                        Utility_Meldung = Utility_Meldung & DateiTemp
                        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                    End If
                    a = 4
                    GoTo lExit
                End If

                ' Test files are plain KEY=VALUE text, so all values are taken directly.
                ' Temperature, comparison value, specification and Aktion play no part in this
                ' branch. WAPRWDaten returns 0 after this call, whatever the reader returns.
                WAPRWDatenTestWerkstoff(DateiTemp, dinkb, wqull, weart, zmat, zmpt, zmpt20, awdrp, awdrm, rp2at, rp2rt,
                               rp1at, rp1rt, rmat, rmrt, rpzt, rpeht, rmzt, rmeht, rmzht, sp2at, sp2rt, sp1at, sp1rt,
                               smat, smrt, spzt, speht, smzt, smeht, smzht, sp2pt, sp1pt, emoat, emort, waedd, waedm, waelf, temlf)

                GoTo lExit

            End If

        End If


        '###########################################################################################
        Utility_ErrPos = "05.01:WAPRWDaten"
        '###########################################################################################
        'Eigene Datei für den Welvenor - Netzbetrieb
        If Utility_WelvenorNetz Then
            ' With Utility_WelvenorNetz set, the data file is taken from the local data path
            ' instead of the shared one. WstnrDatei is normally the text after "~" in the list
            ' entry, as returned by WAPRWerkstoffAuslesen.
            DateiTemp = Utility_Lokal_WerkstoffDatenPfad & WstnrDatei
        Else
            DateiTemp = Utility_WerkstoffDatenPfad & WstnrDatei
        End If


        ' Same code 4 as for test files. The message path shows whether the local or the shared
        ' data path was used.
        If (UTILITYFindeDatei(DateiTemp, "") = False) Then

            If (ShowMeldung = -1) Then
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = WDIALOG(0, 19) & Utility_NL
                Utility_Meldung = Utility_Meldung & DateiTemp
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            End If
            a = 4
            GoTo lExit

        End If


        '###########################################################################################
        Utility_ErrPos = "06:WAPRWDaten"
        '###########################################################################################
        LESEFreeFile = FreeFile()
        ' The data file is opened here with a fresh file number for the descriptive texts, and
        ' again by each reader below. Every value therefore costs one full pass over the file.
        FileOpen(LESEFreeFile, DateiTemp, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)

        Do Until EOF(LESEFreeFile)
            ZeileSource = LineInput(LESEFreeFile)

            ' Lines starting with ";" are comments, and blank lines are skipped; every reader in
            ' this module uses the same rule.
            If (Mid(ZeileSource, 1, 1) <> ";") And (Trim(ZeileSource) <> "") Then
                ' The value starts at column 7 for WEART and WQULL and at column 5 for BEZ, so
                ' exactly one separator character is expected after the key. "WEART=XYZ" gives
                ' "XYZ", but "WEART = XYZ" gives "= XYZ". When a key repeats, the last line wins.
                If UCase(Mid(ZeileSource, 1, 5)) = "WEART" Then weart = Trim(Mid(ZeileSource, 7))
                ' The key test only checks the start of the line, so any longer key beginning with
                ' BEZ also overwrites dinkb.
                If UCase(Mid(ZeileSource, 1, 3)) = "BEZ" Then dinkb = Trim(Mid(ZeileSource, 5))
                If UCase(Mid(ZeileSource, 1, 5)) = "WQULL" Then wqull = Trim(Mid(ZeileSource, 7))
            End If

        Loop
        FileClose(LESEFreeFile)

        '###########################################################################################
        Utility_ErrPos = "07:WAPRWDaten"
        '###########################################################################################
        If WAPRWertAusDatenbankLesen(Aktion, "ZMAT", Speedy) Then
            Call WAPRDatenZMA_ZMP("ZMAT", ShowMeldung, DateiTemp, Spezbz, MitSpezbz, tempr, vgwstr, MitVgwst, Fehler, zmat, zmpt, zmpt20)
            ' Only Fehler = 1, which means no ZMA_0 header for the specification, stops here with
            ' code 5. Any other value lets processing continue.
            If Fehler > 0 Then
                If Fehler = 1 Then
                    a = 5
                    GoTo lExit
                End If
            End If
            ' Leaving on ENDE is required, not just faster. Once Aktion is empty, the next
            ' WAPRWertAusDatenbankLesen call would turn it into ALLE and every remaining value
            ' would be read.
            If Speedy = "ENDE" Then GoTo lExit
        End If

        '###########################################################################################
        Utility_ErrPos = "08:WAPRWDaten"
        '###########################################################################################
        If WAPRWertAusDatenbankLesen(Aktion, "ZMPT", Speedy) Then
            ' Reached with an explicit list only if ZMPT was named without ZMAT. The same reader
            ' runs and again fills all three outputs.
            Call WAPRDatenZMA_ZMP("ZMPT", ShowMeldung, DateiTemp, Spezbz, MitSpezbz, tempr, vgwstr, MitVgwst, Fehler, zmat, zmpt, zmpt20)
            If Fehler > 0 Then
                If Fehler = 1 Then
                    a = 5
                    GoTo lExit
                End If
            End If
            If Speedy = "ENDE" Then GoTo lExit
        End If

        '###########################################################################################
        Utility_ErrPos = "09:WAPRWDaten"
        '###########################################################################################
        If WAPRWertAusDatenbankLesen(Aktion, "RP2AT", Speedy) Then
            ' Reads RP2AT from the RP2_ table at the working temperature tempr. Any Fehler > 0
            ' leaves at once; the code becomes 6 only for Fehler = 1.
            Call WAPRDatenRestWerte("RP2AT", ShowMeldung, DateiTemp, "RP2_", tempr, vgwstr, MitVgwst, Fehler, rp2at)
            If Fehler > 0 Then
                If Fehler = 1 Then a = 6
                GoTo lExit
            End If
            If Speedy = "ENDE" Then GoTo lExit
        End If

        '###########################################################################################
        Utility_ErrPos = "10:WAPRWDaten"
        '###########################################################################################
        If WAPRWertAusDatenbankLesen(Aktion, "RP2RT", Speedy) Then
            ' Same RP2_ table as RP2AT, but looked up at 20 instead of tempr, which gives the
            ' 20-degree value. The other ...RT blocks follow this pattern with their own tables.
            Call WAPRDatenRestWerte("RP2RT", ShowMeldung, DateiTemp, "RP2_", 20, vgwstr, MitVgwst, Fehler, rp2rt)
            If Fehler > 0 Then
                If Fehler = 1 Then a = 6
                GoTo lExit
            End If
            If Speedy = "ENDE" Then GoTo lExit
        End If

        '###########################################################################################
        Utility_ErrPos = "11:WAPRWDaten"
        '###########################################################################################
        If WAPRWertAusDatenbankLesen(Aktion, "RP1AT", Speedy) Then
            ' RP1_ table. Like RP2_ and RM_, its row is chosen by the comparison value when
            ' MitVgwst is -1.
            Call WAPRDatenRestWerte("RP1AT", ShowMeldung, DateiTemp, "RP1_", tempr, vgwstr, MitVgwst, Fehler, rp1at)
            If Fehler > 0 Then
                If Fehler = 1 Then a = 6
                GoTo lExit
            End If
            If Speedy = "ENDE" Then GoTo lExit
        End If

        '###########################################################################################
        Utility_ErrPos = "12:WAPRWDaten"
        '###########################################################################################
        If WAPRWertAusDatenbankLesen(Aktion, "RP1RT", Speedy) Then
            Call WAPRDatenRestWerte("RP1RT", ShowMeldung, DateiTemp, "RP1_", 20, vgwstr, MitVgwst, Fehler, rp1rt)
            If Fehler > 0 Then
                If Fehler = 1 Then a = 6
                GoTo lExit
            End If
            If Speedy = "ENDE" Then GoTo lExit
        End If

        '###########################################################################################
        Utility_ErrPos = "13:WAPRWDaten"
        '###########################################################################################
        If WAPRWertAusDatenbankLesen(Aktion, "RMAT", Speedy) Then
            ' RM_ table, also chosen by comparison value; RMAT uses tempr and RMRT below uses 20.
            Call WAPRDatenRestWerte("RMAT", ShowMeldung, DateiTemp, "RM_", tempr, vgwstr, MitVgwst, Fehler, rmat)
            If Fehler > 0 Then
                If Fehler = 1 Then a = 6
                GoTo lExit
            End If
            If Speedy = "ENDE" Then GoTo lExit
        End If

        '###########################################################################################
        Utility_ErrPos = "14:WAPRWDaten"
        '###########################################################################################
        If WAPRWertAusDatenbankLesen(Aktion, "RMRT", Speedy) Then
            Call WAPRDatenRestWerte("RMRT", ShowMeldung, DateiTemp, "RM_", 20, vgwstr, MitVgwst, Fehler, rmrt)
            If Fehler > 0 Then
                If Fehler = 1 Then a = 6
                GoTo lExit
            End If
            If Speedy = "ENDE" Then GoTo lExit
        End If

        '###########################################################################################
        Utility_ErrPos = "15:WAPRWDaten"
        '###########################################################################################
        If WAPRWertAusDatenbankLesen(Aktion, "RPZT", Speedy) Then
            ' From here on, WAPRDatenRestWerte ignores the comparison value and always uses row 1
            ' of the table, because it keeps MitVgwst only for the RP2_, RP1_ and RM_ prefixes.
            Call WAPRDatenRestWerte("RPZT", ShowMeldung, DateiTemp, "RPZT_", tempr, vgwstr, MitVgwst, Fehler, rpzt)
            If Fehler > 0 Then
                If Fehler = 1 Then a = 6
                GoTo lExit
            End If
            If Speedy = "ENDE" Then GoTo lExit
        End If

        '###########################################################################################
        Utility_ErrPos = "16:WAPRWDaten"
        '###########################################################################################
        If WAPRWertAusDatenbankLesen(Aktion, "RPEHT", Speedy) Then
            Call WAPRDatenRestWerte("RPEHT", ShowMeldung, DateiTemp, "RPEHT_", tempr, vgwstr, MitVgwst, Fehler, rpeht)
            If Fehler > 0 Then
                If Fehler = 1 Then a = 6
                GoTo lExit
            End If
            If Speedy = "ENDE" Then GoTo lExit
        End If

        '###########################################################################################
        Utility_ErrPos = "17:WAPRWDaten"
        '###########################################################################################
        If WAPRWertAusDatenbankLesen(Aktion, "RMZT", Speedy) Then
            Call WAPRDatenRestWerte("RMZT", ShowMeldung, DateiTemp, "RMZT_", tempr, vgwstr, MitVgwst, Fehler, rmzt)
            If Fehler > 0 Then
                If Fehler = 1 Then a = 6
                GoTo lExit
            End If
            If Speedy = "ENDE" Then GoTo lExit
        End If

        '###########################################################################################
        Utility_ErrPos = "18:WAPRWDaten"
        '###########################################################################################
        If WAPRWertAusDatenbankLesen(Aktion, "RMEHT", Speedy) Then
            Call WAPRDatenRestWerte("RMEHT", ShowMeldung, DateiTemp, "RMEHT_", tempr, vgwstr, MitVgwst, Fehler, rmeht)
            If Fehler > 0 Then
                If Fehler = 1 Then a = 6
                GoTo lExit
            End If
            If Speedy = "ENDE" Then GoTo lExit
        End If

        '###########################################################################################
        Utility_ErrPos = "19:WAPRWDaten"
        '###########################################################################################
        If WAPRWertAusDatenbankLesen(Aktion, "RMZHT", Speedy) Then
            Call WAPRDatenRestWerte("RMZHT", ShowMeldung, DateiTemp, "RMZHT_", tempr, vgwstr, MitVgwst, Fehler, rmzht)
            If Fehler > 0 Then
                If Fehler = 1 Then a = 6
                GoTo lExit
            End If
            If Speedy = "ENDE" Then GoTo lExit
        End If

        '###########################################################################################
        Utility_ErrPos = "20:WAPRWDaten"
        '###########################################################################################
        If WAPRWertAusDatenbankLesen(Aktion, "EMOAT", Speedy) Then
            ' EMO values use the same temperature lookup. A GPA unit label in row 1 of the table
            ' makes the reader multiply the value by 1000.
            Call WAPRDatenRestWerte("EMOAT", ShowMeldung, DateiTemp, "EMO_", tempr, vgwstr, MitVgwst, Fehler, emoat)
            If Fehler > 0 Then
                If Fehler = 1 Then a = 6
                GoTo lExit
            End If
            If Speedy = "ENDE" Then GoTo lExit
        End If

        '###########################################################################################
        Utility_ErrPos = "21:WAPRWDaten"
        '###########################################################################################
        If WAPRWertAusDatenbankLesen(Aktion, "EMORT", Speedy) Then
            ' EMORT is the EMO_ table entry at 20 rather than at tempr.
            Call WAPRDatenRestWerte("EMORT", ShowMeldung, DateiTemp, "EMO_", 20, vgwstr, MitVgwst, Fehler, emort)
            If Fehler > 0 Then
                If Fehler = 1 Then a = 6
                GoTo lExit
            End If
            If Speedy = "ENDE" Then GoTo lExit
        End If

        '###########################################################################################
        Utility_ErrPos = "22:WAPRWDaten"
        '###########################################################################################
        If WAPRWertAusDatenbankLesen(Aktion, "WAEDM", Speedy) Then
            ' WAEDM is requested before WAEDD. The block order only decides which values are
            ' already filled when an ENDE or error exit happens.
            Call WAPRDatenRestWerte("WAEDM", ShowMeldung, DateiTemp, "WAEDM_", tempr, vgwstr, MitVgwst, Fehler, waedm)
            If Fehler > 0 Then
                If Fehler = 1 Then a = 6
                GoTo lExit
            End If
            If Speedy = "ENDE" Then GoTo lExit
        End If

        '###########################################################################################
        Utility_ErrPos = "23:WAPRWDaten"
        '###########################################################################################
        If WAPRWertAusDatenbankLesen(Aktion, "WAEDD", Speedy) Then
            Call WAPRDatenRestWerte("WAEDD", ShowMeldung, DateiTemp, "WAEDD_", tempr, vgwstr, MitVgwst, Fehler, waedd)
            If Fehler > 0 Then
                If Fehler = 1 Then a = 6
                GoTo lExit
            End If
            If Speedy = "ENDE" Then GoTo lExit
        End If

        '###########################################################################################
        Utility_ErrPos = "24:WAPRWDaten"
        '###########################################################################################
        If WAPRWertAusDatenbankLesen(Aktion, "WAELF", Speedy) Then
            ' WAELF and TEMLF have their own tables. Unit labels such as 1E-6/F, BTU/(HR*FT*F) or
            ' FT²/HR in their row 1 are scaled by the fixed factors at the end of
            ' WAPRDatenRestWerte.
            Call WAPRDatenRestWerte("WAELF", ShowMeldung, DateiTemp, "WAELF_", tempr, vgwstr, MitVgwst, Fehler, waelf)
            If Fehler > 0 Then
                If Fehler = 1 Then a = 6
                GoTo lExit
            End If
            If Speedy = "ENDE" Then GoTo lExit
        End If

        '###########################################################################################
        Utility_ErrPos = "25:WAPRWDaten"
        '###########################################################################################
        If WAPRWertAusDatenbankLesen(Aktion, "TEMLF", Speedy) Then
            Call WAPRDatenRestWerte("TEMLF", ShowMeldung, DateiTemp, "TEMLF_", tempr, vgwstr, MitVgwst, Fehler, temlf)
            If Fehler > 0 Then
                If Fehler = 1 Then a = 6
                GoTo lExit
            End If
            If Speedy = "ENDE" Then GoTo lExit
        End If


        '###########################################################################################
        Utility_ErrPos = "26:WAPRWDaten"
        '###########################################################################################
        If WAPRWertAusDatenbankLesen(Aktion, "SICHERHEITEN", Speedy) Then
            ' The safety factors depend only on the specification, not on temperature or
            ' comparison value. A Fehler here is recorded as code 7 without a jump, which makes no
            ' difference because lExit follows directly.
            Call WAPRDatenSicherheiten(ShowMeldung, DateiTemp, Spezbz, Fehler, sp2at, sp2rt, sp1at, sp1rt, smat, smrt, spzt, speht, smzt, smeht, smzht, sp2pt, sp1pt)
            If Fehler > 0 Then
                If Fehler = 1 Then a = 7
            Else
                If Speedy = "ENDE" Then GoTo lExit
            End If
        End If

' Every exit path, including the test-file branch, passes here. On return Utility_ErrPos therefore
' reads "99:WAPRWDaten".
lExit:
        Utility_ErrPos = "99:WAPRWDaten"

        ' 0 unless a check or reader above set a code.
        Return a

    End Function


    '---------------------------------------------------------------------------------------------
    '1.2 WAPRWDatenTestWerkstoff-----------------------------------------------------------------------
    Private Function WAPRWDatenTestWerkstoff(ByVal WerkstoffDatenbank As String, ByRef dinkb As String, ByRef wqull As String, ByRef weart As String,
                              ByRef zmat As Single, ByRef zmpt As Single, ByRef zmpt20 As Single, ByRef awdrp As Integer, ByRef awdrm As Integer, ByRef rp2at As Single, ByRef rp2rt As Single,
                           ByRef rp1at As Single, ByRef rp1rt As Single, ByRef rmat As Single, ByRef rmrt As Single, ByRef rpzt As Single, ByRef rpeht As Single, ByRef rmzt As Single, ByRef rmeht As Single, ByRef rmzht As Single, ByRef sp2at As Single,
                           ByRef sp2rt As Single, ByRef sp1at As Single, ByRef sp1rt As Single, ByRef smat As Single, ByRef smrt As Single, ByRef spzt As Single, ByRef speht As Single, ByRef smzt As Single, ByRef smeht As Single, ByRef smzht As Single,
                           ByRef sp2pt As Single, ByRef sp1pt As Single, ByRef emoat As Single, ByRef emort As Single, ByRef waedd As Single, ByRef waedm As Single, ByRef waelf As Single, ByRef temlf As Single) As Integer

        'Variablen
        Dim ZeileSource As String = ""
        ' Fills the outputs from a test material file of KEY=VALUE lines in two passes. The first
        ' pass keeps text values with their original case. The second normalises each line and
        ' converts the numbers. Keys that do not appear leave what the caller set, which in
        ' WAPRWDaten is the 3E+33 marker. Returns -1 normally and 0 if either pass throws; the
        ' catch appends the exception text to Utility_Meldung and shows it.
        Dim ps As String = ""
        Dim pt As String = ""
        Dim pe As String = ""
        Dim pw As Single
        Dim pg As Integer
        Dim pm As Integer
        Dim pz As String = ""

        WAPRWDatenTestWerkstoff = -1

        Try
            ' Each pass sets its own error position, so a message tells which pass failed.
            Utility_ErrPos = "01:WAPRWDatenTestWerkstoff"

            'Input File auf
            Dim sr1 = New IO.StreamReader(WerkstoffDatenbank, System.Text.Encoding.GetEncoding(1252))
            ' The file is read with code page 1252, as are all files this module reads through
            ' StreamReader, so non-ASCII characters must be stored in that encoding.
            ps = sr1.ReadLine()

            Do Until ps Is Nothing
                ZeileSource = ps
                pz = UCase(ps)

                If Mid(ZeileSource, 1, 1) <> ";" And Trim(ZeileSource) <> "" Then
                    ' The key is everything before the first "=", trimmed and compared
                    ' upper-cased. The value keeps its case because it is cut from ZeileSource
                    ' rather than from the upper-cased pz.
                    pg = InStr(ZeileSource, "=")
                    If pg > 0 Then
                        If Trim(Mid(pz, 1, pg - 1)) = "WSTNR" Then
                            pe = Trim(Mid(ZeileSource, pg + 1))
                        ElseIf Trim(Mid(pz, 1, pg - 1)) = "DINKB" Then
                            dinkb = Trim(Mid(ZeileSource, pg + 1))
                        ElseIf Trim(Mid(pz, 1, pg - 1)) = "WQULL" Then
                            wqull = Trim(Mid(ZeileSource, pg + 1))
                        ElseIf Trim(Mid(pz, 1, pg - 1)) = "WEART" Then
                            weart = Trim(Mid(ZeileSource, pg + 1))
                        End If
                    End If
                End If

                ps = sr1.ReadLine

            Loop
            sr1.Close()

        Catch ex As Exception
            WAPRWDatenTestWerkstoff = 0
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try


        ' The second pass opens the file anew and runs even if the first pass failed.
        Try
            Utility_ErrPos = "02:WAPRWDatenTestWerkstoff"

            'Input File auf
            Dim sr1 = New IO.StreamReader(WerkstoffDatenbank, System.Text.Encoding.GetEncoding(1252))
            ps = sr1.ReadLine()
            ' The second pass works on an upper-cased copy and, per line, removes all spaces and
            ' turns commas into dots so that Val reads decimal commas. For example, "rp2at = 1
            ' 234,5" becomes "RP2AT=1234.5" and yields 1234.5.
            pt = Trim(UCase(ps))

            Do Until ps Is Nothing
                UTILITYStringReplace(" ", "", pt)
                UTILITYStringReplace(",", ".", pt)

                If Mid(pt, 1, 1) <> ";" And Trim(pt) <> "" Then
                    pg = InStr(pt, "=")
                    If pg > 0 Then
                        ' Text from "|" onward is a trailing remark and is dropped. pg was found
                        ' before this cut, so the key and value split still works when "|" comes
                        ' after "=".
                        pm = InStr(pt, "|")
                        If pm > 0 Then pt = Mid(pt, 1, pm - 1)

                        If Trim(Mid(pt, 1, pg - 1)) = "ZMAT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            ' An empty value gives the marker 3E+33. Text that Val cannot read,
                            ' such as "ABC", gives 0 instead. Val also reads exponents, so "1.5E2"
                            ' gives 150.
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            zmat = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "ZMPT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            zmpt = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "ZMPT20" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            zmpt20 = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "AWDRP" Then
                            pt = Trim(Mid(pt, pg + 1))
                            ' The two integer fields default to 0, not the marker. The Single from
                            ' Val is rounded half to even when assigned, so 2.5 becomes 2 and 3.5
                            ' becomes 4.
                            pw = 0
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            awdrp = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "AWDRM" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 0
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            awdrm = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "RP2AT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            rp2at = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "RP2RT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            rp2rt = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "RP1AT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            rp1at = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "RP1RT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            rp1rt = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "RMAT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            rmat = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "RMRT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            rmrt = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "RPZT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            rpzt = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "RPEHT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            rpeht = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "RMZT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            rmzt = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "RMEHT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            rmeht = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "RMZHT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            rmzht = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "SP2AT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            sp2at = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "SP2RT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            sp2rt = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "SP1AT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            sp1at = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "SP1RT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            sp1rt = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "SMAT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            smat = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "SMRT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            smrt = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "SPZT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            spzt = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "SPEHT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            speht = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "SMZT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            smzt = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "SMEHT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            smeht = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "SMZHT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            smzht = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "SP2PT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            sp2pt = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "SP1PT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            sp1pt = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "EMOAT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            emoat = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "EMORT" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            emort = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "WAEDD" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            waedd = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "WAEDM" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            waedm = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "WAELF" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            waelf = pw
                        ElseIf Trim(Mid(pt, 1, pg - 1)) = "TEMLF" Then
                            pt = Trim(Mid(pt, pg + 1))
                            pw = 3E+33
                            If pt <> "" Then
                                pw = CSng(Val(pt))
                            End If
                            temlf = pw
                        End If
                    End If

                End If

                ps = sr1.ReadLine
                pt = Trim(UCase(ps))
            Loop

            sr1.Close()

        Catch ex As Exception
            WAPRWDatenTestWerkstoff = 0
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

    End Function


    '1.3 WAPRDatenSicherheiten------------------------------------------------------
    Private Sub WAPRDatenSicherheiten(ByVal ShowMeldung As Integer,
                           ByVal datei As String,
                           ByVal Spezbz As String,
                           ByRef Fehler As Integer,
                            ByRef sp2at As Single, ByRef sp2rt As Single,
                           ByRef sp1at As Single, ByRef sp1rt As Single, ByRef smat As Single, ByRef smrt As Single, ByRef spzt As Single, ByRef speht As Single, ByRef smzt As Single, ByRef smeht As Single, ByRef smzht As Single, ByRef sp2pt As Single, ByRef sp1pt As Single)

        'Deklaration
        Dim LESEFreeFile As Integer
        ' Reads the safety factors for one specification from the fixed-column material file.
        ' After trimming and upper-casing a line, columns 1-10 hold the row type, 12-51 the
        ' specification, 53-62 the value name and 80-89 the number. ZMA_S rows supply sp2at
        ' through smzht, and ZMP_S rows supply sp2pt and sp1pt. A later matching row overwrites an
        ' earlier one. Fehler is reset to 0 at the start.
        Dim Zeile As String = ""
        Dim pa As String = ""
        Dim pb As String = ""
        Dim pc As String = ""
        Dim pg As String = ""
        Dim pq As Single


        'Initialisieren
        Utility_ErrPos = "01:WAPRWDatenSicherheiten"
        Fehler = 0

        LESEFreeFile = FreeFile()
        ' FreeFile gives an unused file number for the VB file functions; the file is closed after
        ' the loop.
        FileOpen(LESEFreeFile, datei, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)

        Do Until EOF(LESEFreeFile)

            Zeile = LineInput(LESEFreeFile)
            ' Trimming before the column cuts means columns count from the first non-blank
            ' character. Because the specification is upper-cased on both sides, the match ignores
            ' case.
            Zeile = UCase(Trim(Zeile))

            If (Mid(Zeile, 1, 1) <> ";") And (Zeile <> "") Then

                pa = Trim(Mid(Zeile, 1, 10))
                pb = Trim(Mid(Zeile, 12, 40))
                pg = Trim(Mid(Zeile, 53, 10))
                pc = Trim(Mid(Zeile, 80, 10))

                UTILITYStringReplace(",", ".", pc)
                ' A value of 0, or text Val cannot read, becomes the marker, so a factor of zero
                ' cannot be stored. For example, "1,5" becomes "1.5" and gives 1.5.
                pq = CSng(Val(pc))
                If pq = 0 Then pq = 3E+33

                ' Example: a row with ZMA_S in columns 1-10, the specification in 12-51, SMAT in
                ' 53-62 and 1,5 in 80-89 sets smat to 1.5. Rows for other specifications are
                ' ignored.
                If pa = "ZMA_S" And pb = UCase(Trim(Spezbz)) Then
                    If pg = "SP2AT" Then sp2at = pq
                    If pg = "SP2RT" Then sp2rt = pq
                    If pg = "SP1AT" Then sp1at = pq
                    If pg = "SP1RT" Then sp1rt = pq
                    If pg = "SMAT" Then smat = pq
                    If pg = "SMRT" Then smrt = pq
                    If pg = "SPZT" Then spzt = pq
                    If pg = "SPEHT" Then speht = pq
                    If pg = "SMZT" Then smzt = pq
                    If pg = "SMEHT" Then smeht = pq
                    If pg = "SMZHT" Then smzht = pq

                ElseIf pa = "ZMP_S" And pb = UCase(Trim(Spezbz)) Then
                    If pg = "SP2PT" Then sp2pt = pq
                    If pg = "SP1PT" Then sp1pt = pq
                End If
            End If

        Loop

        FileClose(LESEFreeFile)

    End Sub

    '1.4 WAPRDatenRestWerte ----------------------------------------------------------------------------
    Private Sub WAPRDatenRestWerte(
                           ByVal LeseWas As String,
                           ByVal ShowMeldung As Integer,
                           ByVal datei As String,
                           ByVal Vari As String,
                           ByVal tempr As Single,
                           ByVal vgwstr As Single,
                           ByVal MitVgwst As Integer,
                           ByRef Fehler As Integer,
                           ByRef RueckgabeWert As Single)

        'Deklaration
        Dim pi() As String
        ' Looks up one temperature-dependent value in the table rows Vari0 to Vari9 of the
        ' material file. Row 0 is a header: columns 64-78 hold a temperature unit flag, and its
        ' text after "~" lists temperatures separated by "|". Columns 64-78 of row 1 hold the
        ' value's unit. A row is chosen, the temperature is matched exactly against the header,
        ' the value at the same position is converted by its unit, and RueckgabeWert stays 3E+33
        ' whenever a step finds nothing.
        Dim a As Integer
        Dim p4 As Integer
        Dim pp1 As String = ""
        Dim pp2 As String = ""
        Dim pt As String = ""
        Dim pu As String = ""
        Dim pv As String = ""
        Dim pw As Single
        Dim px As String = ""
        Dim py As String = ""
        Dim p1 As Integer
        Dim pdummy As String = ""

        'Initialisierungen
        Utility_ErrPos = "01:WAPRWDatenRestWerte"
        Fehler = 0
        ' The marker is set first so that every jump to lExit returns "no value".
        RueckgabeWert = 3E+33
        pv = ""
        pdummy = ""

        ' Only the RP2_, RP1_ and RM_ tables are chosen by comparison value. For other prefixes
        ' MitVgwst becomes 0, so only rows 0 and 1 are collected and row 1 is used. The change
        ' stays local because MitVgwst is ByVal.
        If MitVgwst = -1 Then
            MitVgwst = 0
            If Vari = "RP2_" Then MitVgwst = -1
            If Vari = "RP1_" Then MitVgwst = -1
            If Vari = "RM_" Then MitVgwst = -1
        End If

        'Immer 10 Zeilen vorbereiten
        ReDim pi(9)

        ' Datei lesen
        p4 = FreeFile()
        ' When a key occurs more than once in the file, the last line read fills its slot.
        FileOpen(p4, datei, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)

        Do Until EOF(p4)

            pp1 = LineInput(p4)
            ' Upper-casing here is why the unit labels below are compared in upper case.
            pp1 = UCase(Trim(pp1))

            If (Mid(pp1, 1, 1) <> ";") And (pp1 <> "") Then

                ' The key is the first ten columns, trimmed, so "RP2_1" matches slot 1 exactly,
                ' while a key such as "RP2_10" matches no slot.
                pp2 = Trim(Mid(pp1, 1, 10))
                If MitVgwst = -1 Then
                    If pp2 = Vari & "0" Then pi(0) = pp1
                    If pp2 = Vari & "1" Then pi(1) = pp1
                    If pp2 = Vari & "2" Then pi(2) = pp1
                    If pp2 = Vari & "3" Then pi(3) = pp1
                    If pp2 = Vari & "4" Then pi(4) = pp1
                    If pp2 = Vari & "5" Then pi(5) = pp1
                    If pp2 = Vari & "6" Then pi(6) = pp1
                    If pp2 = Vari & "7" Then pi(7) = pp1
                    If pp2 = Vari & "8" Then pi(8) = pp1
                    If pp2 = Vari & "9" Then pi(9) = pp1
                Else
                    If pp2 = Vari & "0" Then pi(0) = pp1
                    If pp2 = Vari & "1" Then pi(1) = pp1
                End If
            End If

        Loop

        FileClose(p4)

        'Kennzeichen F / C ermitteln
        Utility_ErrPos = "02:WAPRWDatenRestWerte"
        ' An "F" flag in the header triggers the temperature conversion below; any other text
        ' leaves tempr unchanged.
        px = Mid(pi(0), 64, 15)
        pt = Trim(UCase(px))

        'Einheit Wert---------------------------------------------------------------------
        Utility_ErrPos = "03:WAPRWDatenRestWerte"
        px = Mid(pi(1), 64, 15)
        pu = Trim(UCase(px))
        ' Spaces are removed so that a label written as "BTU/(HR * FT * F)" still matches the
        ' comparisons at the end.
        UTILITYStringReplace(" ", "", pu)

        If (MitVgwst = -1) Then
            'Prüfen welche Zeile ausgegeben wird
            Utility_ErrPos = "04:WAPRWDatenRestWerte"
            ' Rows 1 to 9 are tried in order, and the first whose threshold in columns 53-62 is at
            ' least the comparison value wins; an empty row ends the search. Example: thresholds
            ' 16, 40 and 100 with vgwstr = 25 pick row 2. With vgwstr = 150 no row qualifies, pv
            ' stays empty and the result is 3E+33.
            For p1 = 1 To 9
                px = Trim(pi(p1))
                If px = "" Then
                    Exit For
                End If
                px = Mid(px, 53, 10)
                UTILITYStringReplace(",", ".", px)
                pw = CSng(Val(px))
                If vgwstr <= pw Then
                    pv = pi(p1)
                    Exit For
                End If
            Next
        Else
            Utility_ErrPos = "05:WAPRWDatenRestWerte"
            ' Without a comparison value, row 1 is always used.
            pv = pi(1)
        End If


        'Gewaehlt
        Utility_ErrPos = "06:WAPRWDatenRestWerte"
        ' No row qualified, or the chosen row is empty, so the marker is returned.
        If Trim(pv) = "" Then
            GoTo lExit
        End If

        Utility_ErrPos = "07:WAPRWDatenRestWerte"
        ' The data row's text after "~" holds the values, and the header text from the same column
        ' holds the temperatures. Mid is 1-based, so a + 2 starts just after the "~" that IndexOf
        ' found at 0-based position a. Header and data row must therefore put "~" in the same
        ' column.
        a = pv.IndexOf("~")
        If a >= 0 Then
            pv = Trim(pv.Substring(a + 1))
            pdummy = Trim(Mid(pi(0), a + 2))
        End If

        Utility_ErrPos = "08:WAPRWDatenRestWerte"
        Dim tempvlast As Integer
        ' CInt rounds the temperature, and the header match below is exact, so there is no
        ' interpolation. With header "20|100|200", a tempr of 150 matches nothing and the marker
        ' is returned.
        tempvlast = CInt(tempr)
        ' For an F header, tempr is converted with the shared UNIT routines from unit 1 to unit 2
        ' of group 2, formatted with Utility_sdecimal, and read back as an integer. This
        ' overwrites the global UNIT variables.
        If pt = "F" Then
            'Wert wird in der Datenbank immer in C sein.
            UNITGruppe = 2
            UNITEinheitNeu = 2
            UNITEinheit = 1
            UNITWert = tempr
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            ' The formatted text may use a decimal comma, which is turned into a dot so that Val
            ' reads it fully.
            UTILITYStringReplace(",", ".", UNITra)
            tempvlast = CInt(Val(UNITra))

        End If

        Utility_ErrPos = "09:WAPRWDatenRestWerte"

        Dim C1() As String
        Dim C2() As String
        Dim pwi As Integer
        Dim pwr As Single
        ' Temperatures and values are paired by position; C1 drives the loop, so values beyond the
        ' header's length are never read.
        C1 = Split(pdummy, "|")
        C2 = Split(pv, "|")

        For pwi = 0 To UBound(C1)
            px = C1(pwi)
            UTILITYStringReplace(",", ".", px)
            pwr = CSng(Val(px))
            ' A Single is compared with the integer tempvlast, so a header entry "100.0" matches
            ' 100, while "99.5" can never match. Example: header "20|100|200", values
            ' "235|210|190" and tempr 100 give 210.
            If pwr = tempvlast Then

                Try
                    py = C2(pwi)
                    UTILITYStringReplace(",", ".", py)
                    RueckgabeWert = CSng(Val(py))
                    ' A stored 0 counts as missing. A header position with no value behind it
                    ' throws inside Try and also yields the marker.
                    If RueckgabeWert = 0 Then
                        RueckgabeWert = 3E+33
                    End If
                Catch
                    RueckgabeWert = 3E+33
                End Try
                Exit For
            End If

        Next pwi

        Utility_ErrPos = "10:WAPRWDatenRestWerte"

        ' Leaving here stops the marker from being scaled into a different, meaningless number.
        If RueckgabeWert = 3E+33F Then GoTo lExit

        ' Umrechnung falls Daten im entsprechenden Format vorhanden sind------
        If pu = "GPA" Then
            ' GPa values are multiplied by 1000, giving MPa.
            RueckgabeWert = RueckgabeWert * 1000
        End If
        ' KSI values pass through UnitUmrechnen, group 5, from unit 3 to unit 2. MPSI values are
        ' first multiplied by 1000 to express them in ksi and are then converted the same way.
        If pu = "KSI" Then
            UNITGruppe = 5
            UNITEinheitNeu = 2
            UNITEinheit = 3
            UNITWert = RueckgabeWert
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            RueckgabeWert = UNITErgebnis
        End If
        If pu = "MPSI" Then
            RueckgabeWert = RueckgabeWert * 1000
            UNITGruppe = 5
            UNITEinheitNeu = 2
            UNITEinheit = 3
            UNITWert = RueckgabeWert
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            RueckgabeWert = UNITErgebnis
        End If

        ' The last three labels use fixed factors instead of the UNIT routines. Any label not
        ' listed leaves the value unchanged.
        If pu = "1E-6/F" Then RueckgabeWert = RueckgabeWert * 1.8
        If pu = "BTU/(HR*FT*F)" Then RueckgabeWert = RueckgabeWert * 1.7295
        If pu = "FT²/HR" Then RueckgabeWert = RueckgabeWert * 25.8064

lExit:

        Utility_ErrPos = "999:WAPRWDatenRestWerte"

        Erase pi

    End Sub


    '1.5 WAPRDatenZMA_ZMP-----------------------------------------------------------------------------
    Private Sub WAPRDatenZMA_ZMP(
                           ByVal LeseWas As String,
                           ByVal ShowMeldung As Integer,
                           ByVal datei As String,
                           ByVal spezbz As String,
                           ByVal MitSpezbz As Integer,
                           ByVal tempr As Single,
                           ByVal vgwstr As Single,
                           ByVal MitVgwst As Integer,
                           ByRef Fehler As Integer,
                           ByRef zmat As Single,
                           ByRef zmpt As Single,
                           ByRef zmpt20 As Single)

        'Deklaration
        Dim pi() As String
        ' Reads the ZMA and ZMP tables of one specification. zmat and zmpt come from the working
        ' temperature, and zmpt20 from 20 degrees. Only lines whose columns 12-51, trimmed, equal
        ' the trimmed spezbz exactly, case included, are used; ZMA_0 and ZMP_0 are the headers.
        ' The row index chosen from the ZMA thresholds is reused for the ZMP table, so both tables
        ' must list their bands in the same order. Fehler becomes 1 only when ZMA_0 is missing.
        Dim pj() As String
        Dim pk As String = ""
        Dim pl As String = ""
        Dim pm As String = ""
        Dim pq As Single
        Dim pr As String = ""
        Dim ps As String = ""
        Dim pt As String = ""
        Dim pv As String = ""
        Dim pw As String = ""
        Dim a As Integer
        Dim ph2 As Integer
        Dim py As String = ""

        'Initialisierungen
        Utility_ErrPos = "01:WAPRWDatenZMA_ZMP"
        Fehler = 0
        ' All three outputs start as the marker; each stays 3E+33 when its table, row or
        ' temperature is not found.
        zmat = 3E+33
        zmpt = 3E+33
        zmpt20 = 3E+33


        ' Slots 0-9 hold the ZMA rows in pi and the ZMP rows in pj, indexed by the digit in the
        ' key.
        ReDim pi(9)
        ReDim pj(9)

        ph2 = FreeFile()
        FileOpen(ph2, datei, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)

        Do Until EOF(ph2)

            pk = LineInput(ph2)

            If (Mid(pk, 1, 1) <> ";") And (Trim(pk) <> "") Then
                ' Unlike the other readers, the line is neither trimmed nor upper-cased before the
                ' column test. Columns count from the real line start, and the specification must
                ' match in case.
                If Trim(Mid(pk, 12, 40)) = Trim(spezbz) Then
                    ' MitVgwst is used as passed; there is no prefix restriction as in
                    ' WAPRDatenRestWerte.
                    If MitVgwst = -1 Then
                        If (UCase(Mid(pk, 1, 5)) = "ZMA_0") Then pi(0) = pk
                        If (UCase(Mid(pk, 1, 5)) = "ZMA_1") Then pi(1) = pk
                        If (UCase(Mid(pk, 1, 5)) = "ZMA_2") Then pi(2) = pk
                        If (UCase(Mid(pk, 1, 5)) = "ZMA_3") Then pi(3) = pk
                        If (UCase(Mid(pk, 1, 5)) = "ZMA_4") Then pi(4) = pk
                        If (UCase(Mid(pk, 1, 5)) = "ZMA_5") Then pi(5) = pk
                        If (UCase(Mid(pk, 1, 5)) = "ZMA_6") Then pi(6) = pk
                        If (UCase(Mid(pk, 1, 5)) = "ZMA_7") Then pi(7) = pk
                        If (UCase(Mid(pk, 1, 5)) = "ZMA_8") Then pi(8) = pk
                        If (UCase(Mid(pk, 1, 5)) = "ZMA_9") Then pi(9) = pk

                        If (UCase(Mid(pk, 1, 5)) = "ZMP_0") Then pj(0) = pk
                        If (UCase(Mid(pk, 1, 5)) = "ZMP_1") Then pj(1) = pk
                        If (UCase(Mid(pk, 1, 5)) = "ZMP_2") Then pj(2) = pk
                        If (UCase(Mid(pk, 1, 5)) = "ZMP_3") Then pj(3) = pk
                        If (UCase(Mid(pk, 1, 5)) = "ZMP_4") Then pj(4) = pk
                        If (UCase(Mid(pk, 1, 5)) = "ZMP_5") Then pj(5) = pk
                        If (UCase(Mid(pk, 1, 5)) = "ZMP_6") Then pj(6) = pk
                        If (UCase(Mid(pk, 1, 5)) = "ZMP_7") Then pj(7) = pk
                        If (UCase(Mid(pk, 1, 5)) = "ZMP_8") Then pj(8) = pk
                        If (UCase(Mid(pk, 1, 5)) = "ZMP_9") Then pj(9) = pk

                    Else
                        If (UCase(Mid(pk, 1, 5)) = "ZMA_0") Then pi(0) = pk
                        If (UCase(Mid(pk, 1, 5)) = "ZMA_1") Then pi(1) = pk
                        If (UCase(Mid(pk, 1, 5)) = "ZMP_0") Then pj(0) = pk
                        If (UCase(Mid(pk, 1, 5)) = "ZMP_1") Then pj(1) = pk
                    End If
                End If
            End If

        Loop

        FileClose(ph2)

        Utility_ErrPos = "02:WAPRWDatenZMA_ZMP"
        ' Without a ZMA_0 header there is no temperature list, so the lookup stops with Fehler =
        ' 1, which WAPRWDaten turns into code 5. A missing ZMP_0 is not reported.
        pl = Trim(pi(0))
        If pl = "" Then
            If (ShowMeldung = -1) Then
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = WDIALOG(0, 20)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            End If
            Fehler = 1
            GoTo lExit
        End If

        'Kennzeichen F / C ermitteln
        Utility_ErrPos = "03:WAPRWDatenZMA_ZMP"
        pm = Mid(pi(0), 64, 15)
        ' The F flag of the ZMA header decides the temperature conversion for both tables.
        pr = Trim(UCase(pm))

        'Einheit Wert
        Utility_ErrPos = "04:WAPRWDatenZMA_ZMP"
        pm = Mid(pi(1), 64, 15)
        ' The unit label of the ZMA_1 row applies to all three results. Unlike in
        ' WAPRDatenRestWerte, spaces are not removed from it.
        ps = Trim(UCase(pm))
        Dim y As Integer

        If (MitVgwst = -1) Then
            'Prüfen welche Zeile ausgegeben wird
            Utility_ErrPos = "05:WAPRWDatenZMA_ZMP"
            ' Same first-threshold-at-least search as in WAPRDatenRestWerte, over the ZMA rows
            ' only. Example: ZMA thresholds 16 and 40 with vgwstr 30 select ZMA_2 and also ZMP_2.
            For y = 1 To 9
                pm = Trim(pi(y))
                If pm = "" Then
                    Exit For
                End If
                pm = Mid(pm, 53, 10)
                UTILITYStringReplace(",", ".", pm)
                pq = CSng(Val(pm))
                If vgwstr <= pq Then
                    pt = pi(y)
                    pv = pj(y)
                    Exit For
                End If
            Next
        Else
            Utility_ErrPos = "06:WAPRWDatenZMA_ZMP"
            ' Without a comparison value, row 1 of both tables is used.
            pt = pi(1)
            pv = pj(1)

        End If

        'Gewaehlt
        Utility_ErrPos = "07:WAPRWDatenRestWerte"
        ' No ZMA row qualified, so all three results stay at the marker.
        If Trim(pt) = "" Then
            GoTo lExit
        End If

        Utility_ErrPos = "08:WAPRWDatenZMA_ZMP"
        ' IndexOf gives a 0-based position, so the header text starts at Mid(..., a + 2).
        a = pt.IndexOf("~")
        If a >= 0 Then
            pt = Trim(pt.Substring(a + 1))
            pw = Trim(Mid(pi(0), a + 2))
        End If


        Utility_ErrPos = "09:WAPRWDatenZMA_ZMP"
        ' InStr is 1-based. Subtracting 1 gives the same 0-based position as IndexOf above, so the
        ' same Substring and Mid arithmetic applies to the ZMP rows.
        a = InStr(pv, "~") - 1
        If a >= 0 Then
            pv = Trim(pv.Substring(a + 1))
            py = Trim(Mid(pj(0), a + 2))
        End If


        Utility_ErrPos = "10:WAPRWDatenZMA_ZMP"
        Dim tempvlast As Integer
        Dim tempvlast20 As Integer

        tempvlast = CInt(tempr)
        ' 20 is the fixed temperature for zmpt20. It goes through the same F conversion as tempr.
        tempvlast20 = 20
        If pr = "F" Then
            'Wert wird in der Datenbank immer in C sein.
            UNITGruppe = 2
            UNITEinheitNeu = 2
            UNITEinheit = 1
            UNITWert = tempr
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace(",", ".", UNITra)
            tempvlast = CInt(Val(UNITra))

            UNITWert = 20
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace(",", ".", UNITra)
            tempvlast20 = CInt(Val(UNITra))

        End If


        Utility_ErrPos = "11:WAPRWDatenZMA_ZMP"

        Dim C1() As String
        Dim C2() As String
        Dim z As Integer
        C1 = Split(pw, "|")
        C2 = Split(pt, "|")

        For z = 0 To UBound(C1)
            pm = C1(z)
            UTILITYStringReplace(",", ".", pm)
            pq = CSng(Val(pm))
            If pq = tempvlast Then
                pl = C2(z)
                UTILITYStringReplace(",", ".", pl)
                ' Exact match as in WAPRDatenRestWerte, but a stored 0 is kept as 0 here. Example:
                ' header "20|100", row "250|220" and tempr 100 give zmat 220.
                zmat = CSng(Val(pl))
                Exit For
            End If
        Next z

        Utility_ErrPos = "12:WAPRWDatenZMA_ZMP"


        Dim C3(), C4() As String
        Dim z2 As Integer
        C3 = Split(py, "|")
        C4 = Split(pv, "|")

        For z2 = 0 To UBound(C3)
            pm = C3(z2)
            UTILITYStringReplace(",", ".", pm)
            pq = CSng(Val(pm))
            If pq = tempvlast Then
                pl = C4(z2)
                UTILITYStringReplace(",", ".", pl)
                ' zmpt uses the ZMP header and the chosen ZMP row at the same working temperature
                ' as zmat.
                zmpt = CSng(Val(pl))
                Exit For
            End If
        Next z2

        'Immer auf 20 Grad
        For z2 = 0 To UBound(C3)
            pm = C3(z2)
            UTILITYStringReplace(",", ".", pm)
            pq = CSng(Val(pm))
            ' Same search against the 20-degree temperature, so zmpt20 is filled even when tempr
            ' is not 20.
            If pq = tempvlast20 Then
                pl = C4(z2)
                UTILITYStringReplace(",", ".", pl)
                zmpt20 = CSng(Val(pl))
                Exit For
            End If
        Next z2

        Utility_ErrPos = "13:WAPRWDatenZMA_ZMP"

        ' Only KSI is converted here; other labels leave the three values unchanged. The marker
        ' checks stop 3E+33 from being converted.
        If ps = "KSI" Then
            If zmat <> 3E+33F Then
                UNITGruppe = 5
                UNITEinheitNeu = 2
                UNITEinheit = 3
                UNITWert = zmat
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                zmat = UNITErgebnis
            End If

            If zmpt <> 3E+33F Then
                UNITGruppe = 5
                UNITEinheitNeu = 2
                UNITEinheit = 3
                UNITWert = zmpt
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                zmpt = UNITErgebnis
            End If

            If zmpt20 <> 3E+33F Then
                UNITGruppe = 5
                UNITEinheitNeu = 2
                UNITEinheit = 3
                UNITWert = zmpt20
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                zmpt20 = UNITErgebnis
            End If
        End If

lExit:
        Utility_ErrPos = "999:WAPRWDatenZMA_ZMP"

        Erase pi
        Erase pj

    End Sub

    '1.6 WAPRWerkstoffJetztRevidiert--------------------------------------------------------
    Public Function WAPRWerkstoffJetztRevidiert(ByVal woher As String, ByVal WstnrGewaehlt As String, ByRef werkstoffgruppe As Integer, ByVal C As ComboBox, ByVal C1 As ComboBox) As Boolean
        ' Checks whether the chosen material is marked "A" at position 5 of its designation field
        ' in the material index, which is exactly what WAPRWerkstoffKomplettBelegen lists under
        ' group 2. If so, it sets werkstoffgruppe to 2 and returns True. Any exception, for
        ' example a missing index file, is swallowed and gives False.
        Dim Zeile As String = ""
        Dim wst As String = ""
        Dim aktstnd As String = ""
        Dim alterbez As String = ""
        Dim AktBezeichnung As String = ""
        Dim bitlist As String = ""

        'Initialisieren
        Utility_ErrPos = "01:WAPRWerkstoffJetztRevidiert"
        WAPRWerkstoffJetztRevidiert = False

        woher = Trim(woher.ToUpper)

        WstnrGewaehlt = Trim(WstnrGewaehlt)

        Try
            Utility_ErrPos = "02:WAPRWerkstoffJetztRevidiert"

            Dim sr = New IO.StreamReader(Utility_WerkIDX, System.Text.Encoding.GetEncoding(1252))

            Zeile = sr.ReadLine

            Do Until Zeile Is Nothing

                ' Trailing blanks are removed before the fixed columns are cut, so short rows give
                ' shorter fields.
                Zeile = RTrim(Zeile)      '27.03.2023

                ' Index rows are fixed width: material number in columns 1-40, then 40-column
                ' fields at 41, 81 and 141, and the rest from column 182. Only the number and the
                ' designation at 141 decide here.
                wst = Trim(Mid(Zeile, 1, 40))
                aktstnd = Mid(Zeile, 41, 40)
                alterbez = Mid(Zeile, 81, 40)
                AktBezeichnung = Mid(Zeile, 141, 40)
                bitlist = Trim(Mid(Zeile, 182))

                ' Once the group is 2 nothing more can match, so a call made with werkstoffgruppe
                ' already at 2 reads the whole file and returns False.
                If werkstoffgruppe <> 2 Then
                    If wst = WstnrGewaehlt Then
                        If Mid(AktBezeichnung, 5, 1) = "A" Then
                            werkstoffgruppe = 2
                            WAPRWerkstoffJetztRevidiert = True
                            ' The reader is closed before the jump, because GoTo leaves the Try
                            ' without a Using block to close it.
                            sr.Close()
                            GoTo lExit
                        End If
                    End If
                End If
                Zeile = sr.ReadLine()
            Loop

            sr.Close()

        Catch
        End Try

lExit:
    End Function

    '1.7 WAPRWerkstoffKomplettBelegen-------------------------------------------------------------------
    Public Function WAPRWerkstoffKomplettBelegen(ByVal woher As String, ByVal werkstoffgruppe As Integer, ByVal C As ComboBox, ByVal C1 As ComboBox) As Boolean
        'Kombinationen für Werkstoff
        Dim Zeile As String = ""
        ' Fills C1 with the material groups and C with the materials of one group from the
        ' material index. woher, a program code such as P0002, is first mapped to a component name
        ' that selects the bit required in group 1; group 3 hands over to
        ' WAPRTestWerkstoffKomplettBelegen. Each entry is the number, 50 blanks, "|", the
        ' 40-column designation, "~" and the rest of the row, which WAPRWerkstoffAuslesen takes
        ' apart again. Returns False on any failure.
        Dim wst As String = ""
        Dim aktstnd As String = ""
        Dim alterbez As String = ""
        Dim AktBezeichnung As String = ""
        Dim bitlist As String = ""
        Dim M, N As Short

        'Initialisieren
        Utility_ErrPos = "01:WAPRWerkstoffKomplettBelegen"
        ' The shared wait window's label is set and repainted immediately so that the text shows
        ' while the list loads.
        MyWait.LabelInfo.Text = UDIALOG(0, 61)
        MyWait.LabelInfo.Refresh()

        WAPRWerkstoffKomplettBelegen = True

        woher = Trim(woher.ToUpper)

        'Neue Werkstofflisten
        'Häufige Fälle
        If woher = "P0002" Then woher = "ZYLINDER"
        ' P0003, P0084 and P0087 keep their code but turn group 1 into group 0, so they list all
        ' non-revised materials. A code not mapped here finds no match in group 1 unless woher
        ' already is one of the component names.
        If woher = "P0003" Then
            If werkstoffgruppe = 1 Then werkstoffgruppe = 0
        End If
        If woher = "P0004" Then woher = "ZYLINDER"
        If woher = "P0005" Then woher = "GEHAEUSE"
        If woher = "P0006" Then woher = "ZYLINDER"
        If woher = "P0007" Then woher = "SCHRAUBE"
        If woher = "P0008" Then woher = "FLANSCH"
        If woher = "P0009" Then woher = "ZYLINDER"
        If woher = "P0010" Then woher = "ZYLINDER"
        If woher = "P0011" Then woher = "ZYLINDER"
        If woher = "P0012" Then woher = "ZYLINDER"
        If woher = "P0013" Then woher = "ZYLINDER"
        If woher = "P0014" Then woher = "FLANSCH"
        If woher = "P0015" Then woher = "FLANSCH"
        If woher = "P0016" Then woher = "FLANSCH"
        If woher = "P0017" Then woher = "FLANSCH"
        If woher = "P0018" Then woher = "FLANSCH"
        If woher = "P0019" Then woher = "GEHAEUSE"
        If woher = "P0020" Then woher = "ZYLINDER"
        If woher = "P0021" Then woher = "GEHAEUSE"
        If woher = "P0022" Then woher = "GEHAEUSE"

        If woher = "P0023" Then woher = "ZYLINDER"
        If woher = "P0024" Then woher = "SCHRAUBE"
        If woher = "P0025" Then woher = "SCHRAUBE"
        If woher = "P0026" Then woher = "ZYLINDER"

        If woher = "P0029" Then woher = "GEHAEUSE"
        If woher = "P0030" Then woher = "FLANSCH"
        If woher = "P0031" Then woher = "FLANSCH"
        If woher = "P0032" Then woher = "FLANSCH"
        If woher = "P0033" Then woher = "FLANSCH"
        If woher = "P0034" Then woher = "GEHAEUSE"

        If woher = "P0035" Then woher = "FLANSCH"
        If woher = "P0036" Then woher = "SPINDELMUTTER"
        If woher = "P0037" Then woher = "SPINDEL"
        If woher = "P0038" Then woher = "ZYLINDER"
        If woher = "P0039" Then woher = "SPINDEL"
        If woher = "P0040" Then woher = "ZYLINDER"
        If woher = "P0041" Then woher = "ZYLINDER"
        If woher = "P0042" Then woher = "SPINDEL"
        If woher = "P0043" Then woher = "SPINDEL"
        If woher = "P0044" Then woher = "GEHAEUSE"
        If woher = "P0045" Then woher = "ZYLINDER"
        If woher = "P0046" Then woher = "GEHAEUSE"
        If woher = "P0047" Then woher = "GEHAEUSE"
        If woher = "P0048" Then woher = "SPINDEL"
        If woher = "P0049" Then woher = "SCHRAUBE"
        If woher = "P0050" Then woher = "GEHAEUSE"
        If woher = "P0052" Then woher = "ZYLINDER"
        If woher = "P0053" Then woher = "FEDER"
        If woher = "P0054" Then woher = "FEDER"
        If woher = "P0055" Then woher = "GEHAEUSE"
        If woher = "P0056" Then woher = "GEHAEUSE"
        If woher = "P0058" Then woher = "FLANSCH"
        If woher = "P0059" Then woher = "FLANSCH"
        If woher = "P0060" Then woher = "FLANSCH"
        If woher = "P0061" Then woher = "FLANSCH"
        If woher = "P0062" Then woher = "GEHAEUSE"
        If woher = "P0063" Then woher = "GEHAEUSE"
        If woher = "P0064" Then woher = "GEHAEUSE"
        If woher = "P0065" Then woher = "GEHAEUSE"
        If woher = "P0066" Then woher = "ZYLINDER"
        If woher = "P0067" Then woher = "ZYLINDER"
        If woher = "P0068" Then woher = "GEHAEUSE"
        If woher = "P0069" Then woher = "SCHRAUBE"
        If woher = "P0070" Then woher = "GEHAEUSE"
        If woher = "P0072" Then woher = "ZYLINDER"
        If woher = "P0073" Then woher = "ZYLINDER"

        If woher = "P0076" Then woher = "SCHRAUBE"
        If woher = "P0077" Then woher = "GEHAEUSE"
        If woher = "P0078" Then woher = "GEHAEUSE"
        If woher = "P0080" Then woher = "GEHAEUSE"
        If woher = "P0081" Then woher = "GEHAEUSE"
        If woher = "P0082" Then woher = "GEHAEUSE"
        If woher = "P0084" Then
            If werkstoffgruppe = 1 Then werkstoffgruppe = 0
        End If
        If woher = "P0086" Then woher = "GEHAEUSE"
        If woher = "P0086S" Then woher = "SCHRAUBE"
        If woher = "P0087" Then
            If werkstoffgruppe = 1 Then werkstoffgruppe = 0
        End If
        If woher = "P0088" Then woher = "ZYLINDER"
        If woher = "P0089" Then woher = "ZYLINDER"
        If woher = "P0090" Then woher = "ZYLINDER"
        If woher = "P0091" Then woher = "GEHAEUSE"
        If woher = "P0092" Then woher = "SCHRAUBE"
        If woher = "P0093" Then woher = "FLANSCH"
        If woher = "P0094" Then woher = "GEHAEUSE"
        If woher = "P0102" Then woher = "GEHAEUSE"
        If woher = "P0103" Then woher = "SPINDEL"
        If woher = "P0104" Then woher = "GEHAEUSE"
        If woher = "P0105" Then woher = "SPINDEL"
        If woher = "P0107" Then woher = "GEHAEUSE"

        If woher = "P0110" Then woher = "ZYLINDER"
        If woher = "P0111" Then woher = "ZYLINDER"
        If woher = "P0112" Then woher = "ZYLINDER"
        If woher = "P0113" Then woher = "ZYLINDER"
        If woher = "P0114" Then woher = "ZYLINDER"
        If woher = "P0115" Then woher = "ZYLINDER"
        If woher = "P0116" Then woher = "ZYLINDER"

        '--------------------------------------------------------------------------------------------------------------------------
        'Werkstoffgruppen belegen
        Try
            Utility_ErrPos = "02:WAPRWerkstoffKomplettBelegen"
            ' The group list is rebuilt on every call. Other methods read the group number from
            ' the four characters after "|" in these entries.
            With C1
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(WDIALOG(0, 2))
                .Items.Add(WDIALOG(0, 3))
                .Items.Add(WDIALOG(0, 4))
                ' The fourth entry, WDIALOG(0, 5), is added only when Utility_Diktator or
                ' Utility_UserDarfTestwerkstoffe is True.
                If Utility_Diktator = True Then
                    .Items.Add(WDIALOG(0, 5))
                Else
                    ' 30.12.2022
                    If Utility_UserDarfTestwerkstoffe = True Then
                        .Items.Add(WDIALOG(0, 5))
                    End If
                End If
                .EndUpdate()
            End With
        Catch ex As Exception
            WAPRWerkstoffKomplettBelegen = False
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try


        Utility_ErrPos = "03:WAPRWerkstoffKomplettBelegen" '09.03.2023
        ' Group 3 lists test material files instead of the index. This branch comes before the
        ' file checks, so test materials load even when the index is absent.
        If werkstoffgruppe = 3 Then
            'Testwerkstoffe
            If WAPRTestWerkstoffKomplettBelegen(woher, C) = False Then
                WAPRWerkstoffKomplettBelegen = False
            End If
            GoTo lExit
        End If


        ' Datei "WERKSTOFF"
        Utility_ErrPos = "04:WAPRWerkstoffKomplettBelegen"
        ' Both files must exist before C is touched; otherwise C keeps its old items and False is
        ' returned.
        If UTILITYFindeDatei(Utility_WerkIDX, "") = False Then
            WAPRWerkstoffKomplettBelegen = False
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 51) & Utility_NL
            Utility_Meldung = Utility_Meldung & Utility_WerkIDX
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            GoTo lExit
        End If


        ' Datei "BitFunktionen"
        Utility_ErrPos = "05:WAPRWerkstoffKomplettBelegen"
        If UTILITYFindeDatei(Utility_BitFunktionen, "") = False Then
            WAPRWerkstoffKomplettBelegen = False
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 60) & Utility_NL
            Utility_Meldung = Utility_Meldung & Utility_BitFunktionen
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            GoTo lExit
        End If

        '---------------------------------------------------------------------------------------------------------------
        'Werkstoffe laden, wenn die Gruppe passt
        Try
            Utility_ErrPos = "06:WAPRWerkstoffKomplettBelegen"

            With C
                .BeginUpdate()
                .Items.Clear()

                'Input-File auf
                Using sr = New IO.StreamReader(Utility_WerkIDX, System.Text.Encoding.GetEncoding(1252))
                Zeile = sr.ReadLine
                Do Until Zeile Is Nothing

                    ' Trailing blanks are cut first, so a short row gives shorter or empty fields
                    ' from the Mid calls below.
                    Zeile = RTrim(Zeile) '27.03.2023

                    wst = Mid(Zeile, 1, 40)
                    aktstnd = Mid(Zeile, 41, 40)
                    alterbez = Mid(Zeile, 81, 40)
                    AktBezeichnung = Mid(Zeile, 141, 40)
                    bitlist = Trim(Mid(Zeile, 182))

                    ' M is the character code of the sixth designation character, used as a set of
                    ' component bits. A designation shorter than six characters makes Asc fail,
                    ' which ends loading through the catch.
                    M = Asc(Mid(AktBezeichnung, 6, 1))
                    N = Asc(Mid(AktBezeichnung, 7, 1))

                    ' Group 0 lists every material whose designation does not have "A" at position
                    ' 5.
                    If (werkstoffgruppe = 0) And (Mid(AktBezeichnung, 5, 1) <> "A") Then
                        ' Mid leaves the number in the first 40 characters, which is where
                        ' WAPRWerkstoffAuslesen takes Wstnr from. The part after "~" becomes the
                        ' data file name WAPRWDaten opens.
                        .Items.Add(wst & Space(50) & "|" & AktBezeichnung & "~" & bitlist)
                    End If

                    'Nur die zum Bauteil passenden Werkstoffe anzeigen
                    If werkstoffgruppe = 1 Then
                        ' Group 1 also excludes the "A" rows and then adds a row when bittest
                        ' returns -1 for the component's bit: bit 0 for ZYLINDER, GEHAEUSE and
                        ' FLANSCH, 1 for SCHRAUBE, 2 for SPINDEL, 3 for SPINDELMUTTER and 4 for
                        ' FEDER.
                        If (Mid(AktBezeichnung, 5, 1) <> "A") Then
                            If woher = "ZYLINDER" And (bittest(M, 0) = -1) Then
                                .Items.Add(wst & Space(50) & "|" & AktBezeichnung & "~" & bitlist)
                            End If
                            If woher = "GEHAEUSE" And (bittest(M, 0) = -1) Then
                                .Items.Add(wst & Space(50) & "|" & AktBezeichnung & "~" & bitlist)
                            End If
                            If woher = "FLANSCH" And (bittest(M, 0) = -1) Then
                                .Items.Add(wst & Space(50) & "|" & AktBezeichnung & "~" & bitlist)
                            End If
                            If woher = "SCHRAUBE" And (bittest(M, 1) = -1) Then
                                .Items.Add(wst & Space(50) & "|" & AktBezeichnung & "~" & bitlist)
                            End If
                            If woher = "SPINDELMUTTER" And (bittest(M, 3) = -1) Then
                                .Items.Add(wst & Space(50) & "|" & AktBezeichnung & "~" & bitlist)
                            End If
                            If woher = "SPINDEL" And (bittest(M, 2) = -1) Then
                                .Items.Add(wst & Space(50) & "|" & AktBezeichnung & "~" & bitlist)
                            End If
                            If woher = "FEDER" And (bittest(M, 4) = -1) Then
                                .Items.Add(wst & Space(50) & "|" & AktBezeichnung & "~" & bitlist)
                            End If
                        End If
                    End If

                    'Für Revision
                    If (werkstoffgruppe = 2) And (Mid(AktBezeichnung, 5, 1) = "A") Then
                        ' Group 2 is the complement of group 0: only rows with "A" at position 5,
                        ' the same test WAPRWerkstoffJetztRevidiert uses.
                        .Items.Add(wst & Space(50) & "|" & AktBezeichnung & "~" & bitlist)
                    End If

                    Zeile = sr.ReadLine
                Loop
                sr.Close()
                End Using
                '---------------------------------------------------------------------------------------------------------------

                .EndUpdate()

            End With

        Catch ex As Exception
            WAPRWerkstoffKomplettBelegen = False
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            ' EndUpdate must still run after a failure, because BeginUpdate suppresses repainting
            ' of the combo box until it is called.
            C.EndUpdate()
            GoTo lExit
        End Try

lExit:

        Utility_ErrPos = "99:WAPRWerkstoffKomplettBelegen"

    End Function


    '1.8 WAPRWerkstoffMitWertenBelegen-----------------------------------------------------------
    Public Sub WAPRWerkstoffMitWertenBelegen(ByRef Vgwst As Single, ByVal EFeld As String, ByVal TB As TextBox, ByVal Wstnr As String, ByVal C As ComboBox, ByVal Werkstoffgruppe As Integer, ByVal C1 As ComboBox)

        ' Shows a saved selection in the dialog. It formats the comparison value into TB, selects
        ' Wstnr in C and Werkstoffgruppe in C1. If the selected material's designation has "N" at
        ' position 8, the material takes no comparison value, so Vgwst is reset to the marker and
        ' TB is cleared and disabled. Each step has its own Try, so a failure in one still lets
        ' the others run.
        Dim i As Integer, a As Integer, z As Integer

        'Ausgabe nach Gruppen / Einheiten----------------------------------------------------
        Try
            Utility_ErrPos = "01:WAPRWerkstoffMitWertenBelegen"

            If Vgwst <> 3E+33F Then

                ' The unit group and display unit are read from columns 25-26 and 28-29 of EFeld.
                WAPRGruppe = Val(Mid(EFeld, 25, 2))
                WAPREinheitNeu = Val(Mid(EFeld, 28, 2))
                WAPRErgebnis = Vgwst

                ' UnitAufbereiten formats WAPRErgebnis for that group and unit with
                ' Utility_sdecimal and writes the text to WAPRra.
                WAPRRcode = UnitAufbereiten(WAPRGruppe, WAPREinheitNeu, WAPRErgebnis, Utility_sdecimal, WAPRra, 0)
                TB.Text = RTrim(WAPRra)

            End If

        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try
        '------------------------------------------------------------------------------------

        'Item zum Sofortmarkieren.--------------------------------------------------------------
        Try
            Utility_ErrPos = "02:WAPRWerkstoffMitWertenBelegen"
            If C.Items.Count > 0 Then
                C.BeginUpdate()
                If Wstnr <> "" Then
                    ' FindString returns the first entry that starts with Wstnr, ignoring case. An
                    ' unknown number falls back to the first entry, and a number that is a prefix
                    ' of a longer one may select the longer one if it comes first.
                    i = C.FindString(Wstnr)
                    If i = -1 Then
                        C.SelectedIndex = 0
                    Else
                        C.SelectedIndex = i
                    End If
                Else
                    C.SelectedIndex = 0
                End If
                C.EndUpdate()
            Else
                ' An empty list gets the placeholder WDIALOG(0, 12) so that SelectedItem is set
                ' below; WAPRWDaten rejects this placeholder as "no material".
                C.Items.Add(WDIALOG(0, 12))
                C.SelectedIndex = 0
            End If

            '2022-03-04 - Zeichen 8 = N -> Vergleichswert aus
            Utility_ErrPos = "02.01:WAPRWerkstoffMitWertenBelegen"
            Dim pb As String = ""
            pb = C.SelectedItem.ToString
            a = pb.IndexOf("|")
            If a >= 0 Then
                ' The 40 characters after "|" are the designation field built by the list fillers.
                ' Test material entries carry "N" at position 8, so they always disable the
                ' comparison value.
                pb = Trim(pb.Substring(a + 1, 40))
                If Mid(pb, 8, 1) = "N" Then
                    Vgwst = 3E+33
                    TB.Text = ""
                    ' With TB empty and disabled, WAPRWerkstoffAuslesen later reads the blank box
                    ' as the marker.
                    TB.Enabled = False
                Else
                    TB.Enabled = True
                End If
            End If

        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

        Try
            Utility_ErrPos = "03:WAPRWerkstoffMitWertenBelegen"
            Dim pdummy1 As String
            Dim pdummy2 As Integer

            z = 0
            If C1.Items.Count > 0 Then
                With C1
                    .BeginUpdate()
                    ' Setting SelectedIndex for each item changes the selection once per item, so
                    ' any SelectedIndexChanged handler on C1 runs each time. The loop stops on the
                    ' entry whose four characters after "|" give Werkstoffgruppe; otherwise the
                    ' first entry is selected.
                    If C1.SelectedIndex = -1 Then C1.SelectedIndex = 0
                    For i = 0 To (C1.Items.Count - 1)
                        C1.SelectedIndex = i
                        pdummy1 = C1.SelectedItem.ToString
                        a = pdummy1.IndexOf("|")
                        If a >= 0 Then
                            pdummy1 = Trim(pdummy1.Substring(a + 1, 4))
                            pdummy2 = CInt(Val(pdummy1))
                        Else
                            pdummy2 = 0
                        End If
                        If pdummy2 = Werkstoffgruppe Then
                            z = -1
                            Exit For
                        End If
                    Next
                    If z = 0 Then C1.SelectedIndex = 0
                    .EndUpdate()
                End With
            Else
                With C1
                    ' An empty group list gets the placeholder so that a later SelectedItem read
                    ' has an item.
                    .Items.Add(WDIALOG(0, 12))
                    .SelectedIndex = 0
                End With

            End If
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try
    End Sub

    '1.9 WAPRWerkstoffAuslesen----------------------------------------------------------------------------------
    Public Sub WAPRWerkstoffAuslesen(ByRef MitVgwst As Integer, ByRef Vgwst As Single, ByVal TB As TextBox, ByRef Wstnr As String, ByRef WstnrDatei As String, ByVal C As ComboBox, ByRef Werkstoffgruppe As Integer, ByVal C1 As ComboBox, ByRef Weart As String)

        'Deklaration
        Dim pa As String = ""

        'Vergleichswert auslesen ------------------------------------------------------
        Try
            ' Reads the user's choice back from the controls and produces the inputs WAPRWDaten
            ' needs: comparison value, material number, MitVgwst, data file name, designation and
            ' group. It is the counterpart of WAPRWerkstoffMitWertenBelegen and relies on the
            ' entry layout built by the list fillers.
            Utility_ErrPos = "01:WAPRWerkstoffAuslesen"
            ' Space(Len(...)) equals the text only when the box is empty or contains only blanks,
            ' which gives the marker.
            If TB.Text = Space(Len(TB.Text)) Then
                Vgwst = 3E+33
            Else
                ' Implicit conversion uses the current culture, so "1,5" is read as 1.5 only where
                ' the comma is the decimal separator. Non-numeric text throws, the message is
                ' shown, and Vgwst keeps its previous value.
                Vgwst = TB.Text
            End If

        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try
        '------------------------------------------------------------------------------------

        'Wstnr auslesen ------------------------------------------------------------------
        Try
            Utility_ErrPos = "02:WAPRWerkstoffAuslesen"
            Wstnr = C.SelectedItem.ToString
            ' The first 40 characters hold the material number padded with blanks. The trailing
            ' blanks stay, and WAPRWDaten trims them before checking.
            Wstnr = Mid(Wstnr, 1, 40)

        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try
        '------------------------------------------------------------------------------------

        'MitVgwst oder nicht, Zeichen 8 als C oder N -> 2022-03-04
        Utility_ErrPos = "03:WAPRWerkstoffAuslesen"
        Dim a As Integer
        ' Defaults to -1, meaning the comparison value is used. Only an "N" at position 8 of the
        ' designation turns it off, the same rule WAPRWerkstoffMitWertenBelegen applies to TB.
        MitVgwst = -1
        pa = C.SelectedItem.ToString
        a = pa.IndexOf("|")
        If a >= 0 Then
            pa = Trim(pa.Substring(a + 1, 40))
            If Mid(pa, 8, 1) = "N" Then
                MitVgwst = 0 'Aus
            End If
            ' Weart receives the whole 40-column designation.
            Weart = pa
        End If

        'WstnrDatei
        Utility_ErrPos = "04:WAPRWerkstoffAuslesen"
        WstnrDatei = ""
        pa = C.SelectedItem.ToString
        a = pa.IndexOf("~")
        ' Everything after "~" is the data file name: the rest of the index row, or the TESTMAT_
        ' file name for test materials. An entry without "~" gives an empty name.
        If a >= 0 Then WstnrDatei = Trim(pa.Substring(a + 1))

        Utility_ErrPos = "05:WAPRWerkstoffAuslesen"
        Try
            pa = C1.SelectedItem.ToString
            a = pa.IndexOf("|")
            If a >= 0 Then
                pa = Trim(pa.Substring(a + 1, 4))
                ' The group is the number in the four characters after "|" of the C1 entry, and 0
                ' when the entry has no "|".
                Werkstoffgruppe = CInt(Val(pa))
            Else
                Werkstoffgruppe = 0
            End If
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

    End Sub


    '1.10 WAPRTestWerkstoffKomplettBelegen---------------------------------------------------
    Public Function WAPRTestWerkstoffKomplettBelegen(ByVal woher As String, ByVal C As ComboBox) As Boolean
        'Kombinationen für Werkstoff
        Dim pb As String = ""
        ' Lists the test material files in Utility_HomeKomPfadDaten, that is, every file whose
        ' name starts with TESTMAT_ and contains .TXT. The displayed text is the file's WSTNR
        ' value plus "(•)", or the file name when no WSTNR line exists. The fixed designation pb
        ' and the file name after "~" make these entries behave like normal materials in the
        ' Auslesen and WAPRWDaten path. Returns False, without a message, when the directory is
        ' missing, and on any exception.
        Dim px As String = ""
        Dim pz As String = ""

        'Initialisieren
        Utility_ErrPos = "01:WAPRTestWerkstoffKomplettBelegen"
        WAPRTestWerkstoffKomplettBelegen = True

        woher = Trim(woher.ToUpper)

        ' Position 8 holds "N", which the other methods read as "no comparison value"; the whole
        ' text also becomes Weart.
        pb = "-------N--------------------------------"

        Utility_ErrPos = "02:WAPRTestWerkstoffKomplettBelegen"
        'Dateien im Verzeichnis
        If IO.Directory.Exists(Utility_HomeKomPfadDaten) = False Then
            WAPRTestWerkstoffKomplettBelegen = False
            GoTo lExit
        End If

        Try
            Utility_ErrPos = "03:WAPRTestWerkstoffKomplettBelegen"
            With C
                .BeginUpdate()
                .Items.Clear()

                'Get MyFiles from the Directory Chosen
                Dim myFiles() As String = IO.Directory.GetFiles(Utility_HomeKomPfadDaten, "*.*")

                Dim myFile As String = ""
                Dim postxt As Integer
                Dim ps1 As String = ""
                Dim px2 As String = ""
                Dim fn As Integer

                For Each myFile In myFiles
                    ps1 = myFile
                    px = IO.Path.GetFileName(ps1)

                    'Testmaterialdatei: Die Werkstoffnummer steht in der Zeile WSTNR=
                    If Mid(px.ToUpper, 1, 8) = "TESTMAT_" Then
                        ' LastIndexOf only checks that .TXT occurs somewhere in the name, the same
                        ' test WAPRWDaten uses to choose its test-file branch.
                        If (px.ToUpper.LastIndexOf(".TXT") >= 0) Then

                            postxt = FreeFile()
                            ' Each file gets its own free file number and is closed before the
                            ' next file is read.
                            FileOpen(postxt, myFile, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)

                            px2 = ""

                            ' Reading stops at the first WSTNR line, so later WSTNR lines are
                            ' ignored.
                            Do Until EOF(postxt)

                                ps1 = Trim(LineInput(postxt))
                                pz = UCase(ps1)

                                If (Mid(ps1, 1, 1) <> ";") And (Trim(ps1) <> "") Then
                                    fn = InStr(ps1, "=")
                                    If (fn > 0) Then
                                        If Trim(Mid(pz, 1, fn - 1)) = "WSTNR" Then
                                            px2 = Trim(Mid(ps1, fn + 1))
                                            Exit Do
                                        End If
                                    End If
                                End If

                            Loop

                            FileClose(postxt)

                            If px2 = "" Then
                                ps1 = px & Space(50) & "|" & pb & "~" & px
                            Else
                                ' The "(•)" suffix marks test entries. It also becomes part of the
                                ' Wstnr that WAPRWerkstoffAuslesen takes from the first 40
                                ' characters.
                                ps1 = px2 & "(•)" & Space(50) & "|" & pb & "~" & px
                            End If
                            .Items.Add(ps1)

                        End If

                    End If
                Next

                .EndUpdate()
            End With

        Catch ex As Exception
            WAPRTestWerkstoffKomplettBelegen = False
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            GoTo lExit
        End Try

lExit:

        Utility_ErrPos = "99:WAPRTestWerkstoffKomplettBelegen"

    End Function


    '1.11 WAPRWerkstoffMarkieren---------------------------------------------------
    Public Sub WAPRWerkstoffMarkieren(ByVal Wstnrkomplett As String, ByVal C As ComboBox, ByVal C1 As ComboBox)

        'Deklaration
        Dim pa As String = ""
        ' Selects Wstnrkomplett in C after moving C1 to group 0; the group is fixed at 0
        ' regardless of the material. C is matched with FindString on the first 40 characters,
        ' trimmed, so no match leaves C's selection unchanged.
        Dim a As Integer
        Dim i As Integer
        Dim pb As String = ""

        ' An empty value leaves both lists untouched.
        If Wstnrkomplett = "" Then Exit Sub

        Try
            Utility_ErrPos = "01:WAPRWerkstoffMarkieren"
            Dim b As Integer
            Dim Gruppe As Integer = 0

            If C1.Items.Count > 0 Then
                C1.BeginUpdate()
                C1.SelectedIndex = 0
                ' The loop stops on the first entry whose four characters after "|" read as 0. If
                ' none does, the last entry stays selected, unlike WAPRWerkstoffMitWertenBelegen,
                ' which then returns to the first. An entry without "|" gives b = -1, so its first
                ' four characters are read.
                For i = 0 To (C1.Items.Count - 1)
                    C1.SelectedIndex = i
                    pb = C1.SelectedItem.ToString
                    b = pb.IndexOf("|")
                    pb = Trim(pb.Substring(b + 1, 4))
                    If Val(pb) = Gruppe Then
                        Exit For
                    End If
                Next
                C1.EndUpdate()
            Else
                C1.Items.Add(WDIALOG(0, 12))
                C1.SelectedIndex = 0
            End If
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

        Try
            Utility_ErrPos = "02:WAPRWerkstoffMarkieren"
            pa = Trim(Mid(Wstnrkomplett, 1, 40))
            a = C.FindString(pa)
            If a >= 0 Then C.SelectedIndex = a
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

    End Sub


    '-----------------------------------------------------------------------------------------------------------------------
    ' 2. Spezifikation
    '---------------------------------------------------------------------------------------------------------------------

    '2.1 WAPRSpezifikationenKomplettBelegen-----------------------------------------------------------
    Public Function WAPRSpezifikationenKomplettBelegen(ByVal woher As String, ByVal spezifikationsgruppe As Integer, ByVal C As ComboBox, ByVal C1 As ComboBox, ByVal C2 As ComboBox) As Boolean

        'Deklaration
        Dim Zeile As String = ""
        ' Fills C1 with the specification groups, C2 with the two Beanspruchungsstufe entries, and
        ' C with the specifications from the specification index. Each index row has the name in
        ' columns 1-40 and a flag field in columns 41-80. Group 0 lists all rows, group 1 those
        ' for which bittest of flag character 3's code returns -1 for bit 0, and group 2 those
        ' with "A" at flag position 4. C holds only the names, which WAPRSpezifikationAuslesen
        ' reads back as Spezbz.
        Dim pStnd As String = ""
        Dim bitlist As String = ""
        Dim B As Short

        'Initialisieren
        Utility_ErrPos = "01:WAPRSpezifikationMitWertenBelegen"
        ' Same wait-window update as for the material list, with its own text.
        MyWait.LabelInfo.Text = UDIALOG(0, 62)
        MyWait.LabelInfo.Refresh()

        WAPRSpezifikationenKomplettBelegen = True

        woher = Trim(woher.ToUpper)

        'Neueste Spezifikationslisten
        'Häufige Fälle
        If woher = "P0002" Then woher = "ZYLINDER"
        If woher = "P0003" Then
            ' For P0003 and P0084, group 1 is treated as group 0, so all specifications are
            ' listed.
            If spezifikationsgruppe = 1 Then spezifikationsgruppe = 0
        End If
        If woher = "P0004" Then woher = "ZYLINDER"
        If woher = "P0005" Then woher = "GEHAEUSE"
        If woher = "P0006" Then woher = "ZYLINDER"
        If woher = "P0007" Then woher = "SCHRAUBE"

        If woher = "P0008" Then woher = "FLANSCH"
        If woher = "P0009" Then woher = "ZYLINDER"
        If woher = "P0010" Then woher = "ZYLINDER"
        If woher = "P0011" Then woher = "ZYLINDER"
        If woher = "P0012" Then woher = "ZYLINDER"
        If woher = "P0013" Then woher = "ZYLINDER"
        If woher = "P0014" Then woher = "FLANSCH"
        If woher = "P0015" Then woher = "FLANSCH"
        If woher = "P0016" Then woher = "FLANSCH"
        If woher = "P0017" Then woher = "FLANSCH"
        If woher = "P0018" Then woher = "FLANSCH"
        If woher = "P0019" Then woher = "GEHAEUSE"
        If woher = "P0020" Then woher = "ZYLINDER"
        If woher = "P0021" Then woher = "GEHAEUSE"
        If woher = "P0022" Then woher = "GEHAEUSE"

        If woher = "P0023" Then woher = "ZYLINDER"
        If woher = "P0024" Then woher = "SCHRAUBE"
        If woher = "P0025" Then woher = "SCHRAUBE"
        If woher = "P0026" Then woher = "ZYLINDER"

        If woher = "P0029" Then woher = "GEHAEUSE"
        If woher = "P0030" Then woher = "FLANSCH"
        If woher = "P0031" Then woher = "FLANSCH"
        If woher = "P0032" Then woher = "FLANSCH"
        If woher = "P0033" Then woher = "FLANSCH"
        If woher = "P0034" Then woher = "GEHAEUSE"

        If woher = "P0049" Then woher = "SCHRAUBE"
        If woher = "P0050" Then woher = "GEHAEUSE"
        If woher = "P0052" Then woher = "ZYLINDER"
        If woher = "P0058" Then woher = "FLANSCH"
        If woher = "P0059" Then woher = "FLANSCH"
        If woher = "P0060" Then woher = "FLANSCH"
        If woher = "P0061" Then woher = "FLANSCH"
        If woher = "P0062" Then woher = "GEHAEUSE"
        If woher = "P0063" Then woher = "GEHAEUSE"
        If woher = "P0064" Then woher = "GEHAEUSE"
        If woher = "P0065" Then woher = "GEHAEUSE"
        If woher = "P0066" Then woher = "ZYLINDER"
        If woher = "P0067" Then woher = "ZYLINDER"
        If woher = "P0068" Then woher = "GEHAEUSE"
        If woher = "P0069" Then woher = "SCHRAUBE"
        If woher = "P0070" Then woher = "GEHAEUSE"
        If woher = "P0072" Then woher = "ZYLINDER"

        If woher = "P0076" Then woher = "SCHRAUBE"
        If woher = "P0077" Then woher = "GEHAEUSE"
        If woher = "P0078" Then woher = "GEHAEUSE"

        If woher = "P0081" Then woher = "GEHAEUSE"
        If woher = "P0082" Then woher = "GEHAEUSE"
        If woher = "P0084" Then
            If spezifikationsgruppe = 1 Then spezifikationsgruppe = 0
        End If

        If woher = "P0086" Then woher = "GEHAEUSE"
        If woher = "P0088" Then woher = "ZYLINDER"
        If woher = "P0089" Then woher = "ZYLINDER"
        If woher = "P0090" Then woher = "ZYLINDER"
        If woher = "P0091" Then woher = "GEHAEUSE"
        If woher = "P0092" Then woher = "SCHRAUBE"
        If woher = "P0093" Then woher = "FLANSCH"
        If woher = "P0094" Then woher = "GEHAEUSE"

        If woher = "P0110" Then woher = "ZYLINDER"
        If woher = "P0111" Then woher = "ZYLINDER"
        If woher = "P0112" Then woher = "ZYLINDER"
        If woher = "P0113" Then woher = "ZYLINDER"
        If woher = "P0114" Then woher = "ZYLINDER"
        If woher = "P0115" Then woher = "ZYLINDER"
        If woher = "P0116" Then woher = "ZYLINDER"

        '---------------------------------------------------------------------------------------------------------------
        'Spezifikationsgruppen und Beanspruchungsstufen belegen

        Try
            Utility_ErrPos = "02:WAPRSpezifikationMitWertenBelegen"
            ' Entries SDIALOG(0, 2) to SDIALOG(0, 4) carry the group numbers that are later read
            ' after "|".
            With C1
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(SDIALOG(0, 2))
                .Items.Add(SDIALOG(0, 3))
                .Items.Add(SDIALOG(0, 4))
                .EndUpdate()
            End With
        Catch ex As Exception
            WAPRSpezifikationenKomplettBelegen = False
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

        Try
            Utility_ErrPos = "03:WAPRSpezifikationMitWertenBelegen"
            ' C2 gets the two Beanspruchungsstufe entries, whose numbers after "|" are matched by
            ' WAPRSpezifikationMitWertenBelegen.
            With C2
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(SDIALOG(0, 13))
                .Items.Add(SDIALOG(0, 14))
                .EndUpdate()
            End With
        Catch ex As Exception
            WAPRSpezifikationenKomplettBelegen = False
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

        ' Datei "SPEZIFIKATIONEN"
        Utility_ErrPos = "04:WAPRSpezifikationMitWertenBelegen"
        ' Both files must exist before C is cleared; otherwise False is returned and C keeps its
        ' items.
        If UTILITYFindeDatei(Utility_SpezIDX, "") = False Then
            WAPRSpezifikationenKomplettBelegen = False
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 52) & Utility_NL
            Utility_Meldung = Utility_Meldung & Utility_SpezIDX
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            GoTo lExit
        End If

        ' Datei "BitFunktionen"
        Utility_ErrPos = "05:WAPRSpezifikationMitWertenBelegen"
        If UTILITYFindeDatei(Utility_BitFunktionen, "") = False Then
            WAPRSpezifikationenKomplettBelegen = False
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 60) & Utility_NL
            Utility_Meldung = Utility_Meldung & Utility_BitFunktionen
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            GoTo lExit
        End If

        '-------------------------------------------------------------------------------------------------------------
        'Spezifikationen laden, wenn die Gruppe passt
        Try
            Utility_ErrPos = "06:WAPRSpezifikationMitWertenBelegen"

            With C

                .BeginUpdate()
                .Items.Clear()

                'Input-File auf
                Using sr = New IO.StreamReader(Utility_SpezIDX, System.Text.Encoding.GetEncoding(1252))
                Zeile = sr.ReadLine
                Do Until Zeile Is Nothing

                    Zeile = RTrim(Zeile)

                    pStnd = Mid(Zeile, 1, 40)
                    bitlist = Mid(Zeile, 41, 40)
                    ' B is the character code of the third flag character. A row too short to have
                    ' it makes Asc fail, which ends loading through the catch.
                    B = Asc(Mid(bitlist, 3, 1))

                    'Erst einmal ausklammern ---DUMMY---
                    If (UCase(Trim(pStnd)) = "<DUMMY>") Then
                        ' <DUMMY> rows are skipped in every group. The label lEND keeps the read
                        ' of the next line, so the jump cannot end the loop.
                        GoTo lEND
                    End If

                    If spezifikationsgruppe = 0 Then
                        .Items.Add(pStnd)
                    End If

                    If spezifikationsgruppe = 1 And bittest(B, 0) = -1 Then
                        .Items.Add(pStnd)
                    End If

                    ' Group 2 lists only rows with "A" at position 4 of the flag field.
                    If spezifikationsgruppe = 2 And Mid(bitlist, 4, 1) = "A" Then
                        .Items.Add(pStnd)
                    End If

lEND:
                    Zeile = sr.ReadLine
                Loop
                sr.Close()
                End Using
                '---------------------------------------------------------------------------------------------------------------
                .EndUpdate()

            End With

        Catch ex As Exception
            WAPRSpezifikationenKomplettBelegen = False
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            ' EndUpdate is called after a failure so that C repaints again.
            C.EndUpdate()
        End Try

lExit:

    End Function


    '2.2 WAPRSpezifikationMitWertenBelegen-------------------------------------------------------------------------

    Public Sub WAPRSpezifikationMitWertenBelegen(ByVal Spezbz As String, ByVal C As ComboBox, ByVal Spezifikationsgruppe As Integer, ByVal C1 As ComboBox, ByVal Beanspruchungsstufe As Integer, ByVal C2 As ComboBox)
        'Spezifikation markieren.

        Dim i As Integer
        ' Preselects the saved specification, specification group and Beanspruchungsstufe in C, C1
        ' and C2, each in its own Try. Matching follows WAPRWerkstoffMitWertenBelegen: a
        ' FindString prefix match for the name with fallback to the first entry, and for C1 and C2
        ' the first entry whose four characters after "|" give the wanted number. Empty lists get
        ' SDIALOG(0, 12), which WAPRWDaten treats as no specification.
        Dim a As Integer
        Dim z As Integer

        Try
            Utility_ErrPos = "01:WAPRSpezifikationMitWertenBelegen"

            If (C.Items.Count > 0) Then
                With C
                    .BeginUpdate()

                    If Spezbz <> "" Then
                        ' FindString ignores case and matches prefixes, so the 40-column Spezbz
                        ' returned by WAPRSpezifikationAuslesen finds the entry it came from.
                        i = .FindString(Spezbz)
                        If (i = -1) Then
                            C.SelectedIndex = 0
                        Else
                            C.SelectedIndex = i
                        End If
                    Else
                        C.SelectedIndex = 0
                    End If

                    .EndUpdate()
                End With
            Else
                With C
                    .Items.Add(SDIALOG(0, 12))
                    .SelectedIndex = 0
                End With
            End If

        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try


        Try
            Utility_ErrPos = "02:WAPRSpezifikationMitWertenBelegen"
            Dim pdummy1 As String
            Dim pdummy2 As Integer

            z = 0
            If C1.Items.Count > 0 Then
                With C1
                    .BeginUpdate()
                    ' Stepping through C1 fires any SelectedIndexChanged handler once per item;
                    ' without a match the selection goes back to the first entry.
                    If C1.SelectedIndex = -1 Then C1.SelectedIndex = 0
                    For i = 0 To (C1.Items.Count - 1)
                        C1.SelectedIndex = i
                        pdummy1 = C1.SelectedItem.ToString
                        a = pdummy1.IndexOf("|")
                        If a >= 0 Then
                            pdummy1 = Trim(pdummy1.Substring(a + 1, 4))
                            pdummy2 = CInt(Val(pdummy1))
                        Else
                            pdummy2 = 0
                        End If
                        If pdummy2 = Spezifikationsgruppe Then
                            z = -1
                            Exit For
                        End If
                    Next
                    If z = 0 Then C1.SelectedIndex = 0
                    .EndUpdate()
                End With
            Else
                With C1
                    .Items.Add(SDIALOG(0, 12))
                    .SelectedIndex = 0
                End With

            End If
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

        Try
            Utility_ErrPos = "03:WAPRSpezifikationMitWertenBelegen"
            Dim pdummy1 As String
            Dim pdummy2 As Integer

            z = 0
            If C2.Items.Count > 0 Then
                With C2
                    .BeginUpdate()
                    ' Same search over C2 for Beanspruchungsstufe.
                    If C2.SelectedIndex = -1 Then C2.SelectedIndex = 0
                    For i = 0 To (C2.Items.Count - 1)
                        C2.SelectedIndex = i
                        pdummy1 = C2.SelectedItem.ToString
                        a = pdummy1.IndexOf("|")
                        If a >= 0 Then
                            pdummy1 = Trim(pdummy1.Substring(a + 1, 4))
                            pdummy2 = CInt(Val(pdummy1))
                        Else
                            pdummy2 = 0
                        End If
                        If pdummy2 = Beanspruchungsstufe Then
                            z = -1
                            Exit For
                        End If
                    Next
                    If z = 0 Then C2.SelectedIndex = 0
                    .EndUpdate()
                End With
            Else
                With C2
                    .Items.Add(SDIALOG(0, 12))
                    .SelectedIndex = 0
                End With

            End If
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

    End Sub



    '2.3 WAPRSpezifikationAuslesen-----------------------------------------------------------------------------
    Public Sub WAPRSpezifikationAuslesen(ByRef Spezbz As String, ByVal C As ComboBox, ByRef Spezifikationsgruppe As Integer, ByVal C1 As ComboBox, ByRef Beanspruchungsstufe As Integer, ByVal C2 As ComboBox)

        'Deklaration
        Dim pa As String = ""
        ' Reads the chosen specification back. Spezbz is the first 40 characters of the entry.
        ' Group and Beanspruchungsstufe are the numbers in the four characters after "|" of the C1
        ' and C2 entries, and 0 when an entry has no "|". Each read has its own Try, so a missing
        ' selection only reports that one value and leaves its output unchanged.
        Dim a As Integer

        'Spezbz auslesen ------------------------------------------------------------------
        Try
            Utility_ErrPos = "01:WAPRSpezifikationAuslesen"
            Spezbz = C.SelectedItem.ToString
            Spezbz = Mid(Spezbz, 1, 40)

        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try
        '------------------------------------------------------------------------------------


        Try
            Utility_ErrPos = "02:WAPRSpezifikationAuslesen"

            pa = C1.SelectedItem.ToString
            a = pa.IndexOf("|")
            If a >= 0 Then
                pa = Trim(pa.Substring(a + 1, 4))
                Spezifikationsgruppe = CInt(Val(pa))
            Else
                Spezifikationsgruppe = 0
            End If
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try


        Try
            Utility_ErrPos = "03:WAPRSpezifikationAuslesen"

            pa = C2.SelectedItem.ToString
            a = pa.IndexOf("|")
            If a >= 0 Then
                pa = Trim(pa.Substring(a + 1, 4))
                Beanspruchungsstufe = CInt(Val(pa))
            Else
                Beanspruchungsstufe = 0
            End If
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try
    End Sub


    '2.4 WAPRSpezifikationMarkieren---------------------------------------------------
    Public Sub WAPRSpezifikationMarkieren(ByVal Spezbzkomplett As String, ByVal C As ComboBox, ByVal C1 As ComboBox)

        'Deklaration
        Dim pa As String = ""
        ' Specification counterpart of WAPRWerkstoffMarkieren. C1 moves to the first entry whose
        ' number after "|" is 0, or stays on the last entry if none is. C gets the first entry
        ' starting with the first 40 characters of Spezbzkomplett, trimmed. An empty
        ' Spezbzkomplett changes nothing.
        Dim a As Integer
        Dim i As Integer
        Dim pb As String = ""

        If Spezbzkomplett = "" Then Exit Sub

        Try
            Utility_ErrPos = "01:WAPRSpezifikationMarkieren"
            Dim b As Integer
            Dim Gruppe As Integer = 0

            If C1.Items.Count > 0 Then
                C1.BeginUpdate()
                C1.SelectedIndex = 0
                For i = 0 To (C1.Items.Count - 1)
                    C1.SelectedIndex = i
                    pb = C1.SelectedItem.ToString
                    b = pb.IndexOf("|")
                    ' An entry without "|" gives b = -1, so its first four characters are read as
                    ' the group.
                    pb = Trim(pb.Substring(b + 1, 4))
                    If Val(pb) = Gruppe Then
                        Exit For
                    End If
                Next
                C1.EndUpdate()
            Else
                C1.Items.Add(SDIALOG(0, 12))
                C1.SelectedIndex = 0
            End If
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

        Try
            Utility_ErrPos = "02:WAPRSpezifikationMarkieren"
            pa = Trim(Mid(Spezbzkomplett, 1, 40))
            a = C.FindString(pa)
            If a >= 0 Then C.SelectedIndex = a
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

    End Sub


    '-------------------------------------------------------------------------------------------------------------
    '3. Allgemeine Prozeduren
    '-----------------------------------------------------------------------------------------------------------


    '3.1 WAPRPDFStarten----------------------------------------------------------------------
    Public Sub WAPRPDFStarten(ByVal Datei As String)
        ' Starts Datei through Process.Start with the Open verb and a maximised window, and does
        ' not wait for the process. On failure it shows UDIALOG(0, 9) with the file name and the
        ' exception message.
        Dim ex As System.Exception

        'Datei anzeigen.
        Try
            Utility_ErrPos = "01:WAPRPDFStarten"

            Dim MyProcess As New System.Diagnostics.Process
            MyProcess.StartInfo.FileName = Datei
            MyProcess.StartInfo.Verb = "Open"
            MyProcess.StartInfo.CreateNoWindow = False
            MyProcess.StartInfo.WindowStyle = ProcessWindowStyle.Maximized
            ' The process object is not kept, so the caller has no handle to the started program.
            MyProcess.Start()

            Utility_ErrPos = "02:WAPRPDFStarten"

        Catch ex
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & Datei & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

        Utility_ErrPos = "99:WAPRPDFStarten"

    End Sub


    '3.2 WAPRDefaultVGWSTWaehlen-----------------------------------------------------------------------------------
    Public Function WAPRDefaultVGWSTWaehlen(ByVal TB As TextBox, ByVal Woher As String, ByVal SDummy1 As String, ByVal SDummy2 As String, ByVal SDummy3 As String, ByVal SDummy4 As String, ByVal SDummy5 As String) As Integer
        'Hier VGWST einmal einfach auswählen

        'Initialisieren
        Utility_ErrPos = "01:WAPRDefaultVGWSTWaehlen"
        ' Shows the ModulVGWST dialog with the caller's context, upper-cased and trimmed, in its
        ' labels. It then reads the VGWST entry with UTILITYLeseVBREG. If that entry is non-blank
        ' and TB is enabled, TB receives it and -1 is returned; otherwise 0. The decision rests
        ' only on that entry, not on the dialog result stored in Utility_Result.
        Woher = UCase(Trim(Woher))
        SDummy1 = UCase(Trim(SDummy1))
        SDummy2 = UCase(Trim(SDummy2))
        SDummy3 = UCase(Trim(SDummy3))
        SDummy4 = UCase(Trim(SDummy4))
        SDummy5 = UCase(Trim(SDummy5))

        Dim wd As New ModulVGWST
        wd.LabelWoher.Text = Woher
        wd.LabelSdummy1.Text = SDummy1
        wd.LabelSdummy2.Text = SDummy2
        wd.LabelSdummy3.Text = SDummy3
        wd.LabelSdummy4.Text = SDummy4
        wd.LabelSdummy5.Text = SDummy5
        Utility_Result = wd.ShowDialog
        ' The form is disposed right away, because a form shown with ShowDialog is not disposed
        ' when it closes.
        wd.Dispose()

        Utility_ErrPos = "02:WAPRDefaultVGWSTWaehlen"
        WAPRDefaultVGWSTWaehlen = 0
        Dim wstnr As String = ""

        Call UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "VGWST", "", wstnr)

        If Trim(wstnr) <> "" Then
            If TB.Enabled = True Then
                TB.Text = wstnr
                WAPRDefaultVGWSTWaehlen = -1
            End If
            ' The entry is cleared after any non-blank read, even when TB is disabled, so the same
            ' value is not picked up again by a later call.
            Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "VGWST", "")
        End If

    End Function


    '4. WAPRWertAusDatenbankLesen-----------------------------------------------------------------------------------
    Private Function WAPRWertAusDatenbankLesen(ByRef Aktion As String, ByVal Vari As String, ByRef Speedy As String) As Boolean
        'Prüft, ob der Wert Vari in der Liste Aktion angefordert ist
        Dim a As Integer

        ' Decides whether the value name Vari is requested by Aktion, and consumes it. Aktion is
        ' ByRef, so in WAPRWDaten each found name is removed from that method's copy and the list
        ' shrinks over the successive calls. An empty Aktion means ALLE, which requests everything
        ' and never sets Speedy. Speedy becomes ENDE once the last name is removed and only blanks
        ' remain.
        WAPRWertAusDatenbankLesen = False
        Speedy = ""
        Vari = UCase(Trim(Vari))
        Aktion = UCase(Trim(Aktion))

        ' An exhausted list is empty, so a further call would turn it into ALLE and return True
        ' for everything; this is why WAPRWDaten leaves as soon as it sees ENDE.
        If Aktion = "" Then Aktion = "ALLE"

        If Aktion = "ALLE" Then
            WAPRWertAusDatenbankLesen = True
        Else
            ' Substring search, so names may appear anywhere and in any order. Example: "RMAT
            ' RMRT" becomes " RMRT" after RMAT and empty after RMRT, which gives ENDE. With
            ' "RMAT,RMRT" a "," remains, so ENDE is never set; the later blocks are still skipped,
            ' but each one is tested.
            a = Aktion.IndexOf(Vari)
            If a >= 0 Then
                WAPRWertAusDatenbankLesen = True
                UTILITYStringReplace(Vari, "", Aktion)
                'ZMAT und ZMPT werden gemeinsam gelesen
                If Vari = "ZMAT" Then UTILITYStringReplace("ZMPT", "", Aktion)
                If Vari = "ZMPT" Then UTILITYStringReplace("ZMAT", "", Aktion)
                If Trim(Aktion) = "" Then Speedy = "ENDE"
            End If
        End If

    End Function

End Module
