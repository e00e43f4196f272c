' Rates a valve series (armaturenserie) on the daten1 form. BerechGlobal reads the design
' pressure, the design temperature and the weld-end geometry, then looks up a pressure class in an
' ASME, DIN or EN database. It then takes every row of the Temperg_0 list through material, rating
' and minimum-pressure checks before the velocity, loss and filter steps. Results are kept in the
' Temperg_0 to Temperg_27 list boxes and in TempergLabel_0 to TempergLabel_3. The run clears these
' first, and only a run that reaches the end appends them to the zeigerg lists. Intermediate
' geometry is stored in the ZYL fields and the current row index in ZYLpos, which are form state
' that outlives each call. Every called step reports through the same BCode variable, which is
' tested after the call. BerechGlobal1 takes the same path in class mode, where the given stage
' replaces a computed class.
Partial Public Class daten1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole rating for armaturenserie. It reads the design data, sets the weld-end
    ''' geometry, determines the ASME, DIN or EN class, checks each valve row of Temperg_0, computes
    ''' velocities and losses, filters, then copies the Temperg lists into the zeigerg lists.
    ''' BerechFehler returns 0 on success. It returns 1001, 1002 or 1003 when reading pressure and
    ''' temperature, the inlet or the outlet weld end fails, and 1005 when tempr exceeds
    ''' MaxDruckBauteil. It returns 1004 for one-sided EN under DIN, 1 when ArmaturenBlockDaten
    ''' fails, 2 with no valve rows, 3 with no result rows, and 4 when Ausfiltern fails. Each of
    ''' these exits jumps past the copy into the zeigerg lists. Failures of the per-valve steps, a
    ''' missing rating database and class lookup messages leave BerechFehler unchanged.
    ''' AuslegungNachDruckstufe is True for the class-mode run (BerechGlobal1).
    ''' </summary>
    Private Sub BerechGlobal(TW As TextWriterTraceListener, ByRef BerechFehler As Integer, Optional ByVal AuslegungNachDruckstufe As Boolean = False)

        Dim code1 As String
        Dim Tabname As String

        ' MCCode and Tabname are read back from the material lookup below. MCCode later goes to
        ' Anschlussarten, and Tabname becomes the template of the ASME table name.
        Dim MCCode As String
        Dim I, FL As Integer
        Dim wstnr As String
        Dim spezbz As String
        ' MaxDruckBauteil comes from the material lookup. The check further down compares tempr
        ' against it and shows it converted to the user's temperature unit.
        Dim MaxDruckBauteil As Single

        Dim Klasse As String
        ' tempr and druckr are the design temperature and pressure from KON_Temp_Druck. druckr
        ' goes to every class lookup, and tempr goes to the lookups, to ASMEDat and to WSTNRDat.
        Dim tempr, druckr As Single

        ' DNL and DI, together with Innen_NormDA and Innen_NormDI, are scratch outputs of the norm
        ' weld-end routines. The same variables are reused for the inlet call and then for the
        ' outlet call.
        Dim DNL, DI As Single
        Dim DAL, DIL As Single
        Dim DAH, DIH As Single
        Dim dummy As String
        ' ENDDNL and ENDDIL are filled at stage 06 and are only passed on, to the velocity,
        ' pressure-loss, filter and result steps.
        Dim ENDDNL, ENDDIL As Single
        Dim Innen_NormDA, Innen_NormDI As Single

        ' KNOTENL holds the return code of whichever class lookup ran. A value above zero means
        ' fbez carries a tagged message, and zero or below takes the OK branch.
        Dim KNOTENL As Integer
        Dim Zeilen As Integer
        Dim STD2Dummy, ASTM1Dummy As Integer
        Dim ASTM2Dummy, ANSIClassDummy As String
        Dim ANSIClassMaterial, ANSIClassBody As String
        Dim wstnr_dummy As String
        Dim ASTM_table As String
        Dim Dummystring As String
        Dim SchweissendeL As Single
        Dim SchweissendeR As Single

        'Fehlerauswertung
        Dim lyp As String
        ' ventiltyplaenge14 is the 14-character key at the start of a Temperg_0 row.
        ' ventiltyplistenzeile is the whole row with trailing blanks removed.
        Dim ventiltyplaenge14, ventiltyplistenzeile As String

        'Exception
        Dim BCode As Integer


        '-----------------------------------------------------------------------------------------------------------------------
        Utility_ErrPos = "01:BerechGlobal"
        ' Utility_ErrPos is advanced at each numbered stage, from 01 to 36 and finally 99. Message
        ' titles append it in brackets and the trace prints it, so a report shows how far the run
        ' got.
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]")

        ' BerechFehler is reset first, so a run that passes every check returns 0 even if the
        ' caller's variable still held an earlier code.
        BerechFehler = 0

        ' lyp starts as four blanks. It stays that way when no class lookup runs: in class mode,
        ' with a missing database, or for a norm other than ASTM and DIN. In that case the blanks
        ' are what TypAufbereiten receives.
        lyp = Space(4)

        'ClearListen 
        Temperg_Error.Items.Clear()
        ' All Temperg result lists, the entry and exit lists and four labels are emptied at the
        ' start, so every row found later was added during this run. The zeigerg lists are not
        ' touched here.
        TempEintritt.Items.Clear()
        TempAustritt.Items.Clear()

        Temperg_0.Items.Clear()
        Temperg_1.Items.Clear()
        Temperg_2.Items.Clear()
        Temperg_3.Items.Clear()
        Temperg_4.Items.Clear()
        Temperg_5.Items.Clear()
        Temperg_6.Items.Clear()
        Temperg_7.Items.Clear()
        Temperg_8.Items.Clear()
        Temperg_9.Items.Clear()
        Temperg_10.Items.Clear()
        Temperg_11.Items.Clear()
        Temperg_12.Items.Clear()
        Temperg_13.Items.Clear()
        Temperg_14.Items.Clear()
        Temperg_15.Items.Clear()
        Temperg_16.Items.Clear()
        Temperg_17.Items.Clear()
        Temperg_18.Items.Clear()
        Temperg_19.Items.Clear()
        Temperg_20.Items.Clear()
        Temperg_21.Items.Clear()
        Temperg_22.Items.Clear()
        Temperg_23.Items.Clear()
        Temperg_24.Items.Clear()
        Temperg_25.Items.Clear()
        Temperg_26.Items.Clear()
        Temperg_27.Items.Clear()

        ' TempergLabel_4 is not reset together with these labels, yet its text is copied to
        ' zeigerg_TempergLabel_4 at the end of a complete run.
        TempergLabel_0.Text = ""
        TempergLabel_1.Text = ""
        TempergLabel_2.Text = ""
        TempergLabel_3.Text = ""


        'KONTEMPERG lesen (Druck) _____________________________________________________________________
        Utility_ErrPos = "02:BerechGlobal"

        ' KON_Temp_Druck supplies the design temperature and pressure. If it reports a nonzero
        ' BCode, nothing after this point is computed.
        KON_Temp_Druck(TW, BCode, tempr, druckr)
        ' In a single-line If the colon keeps both statements under the condition, so the code is
        ' set and the jump taken only when BCode is nonzero. The same pattern guards the two
        ' weld-end reads.
        If BCode <> 0 Then BerechFehler = 1001 : GoTo BERECHGLOBAL_WEITER
        ' The Single druckr is turned into text implicitly, so the label shows it in the current
        ' culture's number format.
        TempergLabel_1.Text = druckr
        ' The class-mode run (BerechGlobal1) compares the valves with the given stage, PN for DIN or
        ' class for ASTM (MinDruck1).
        If AuslegungNachDruckstufe And bau.form2_Norm = "DIN" Then TempergLabel_2.Text = bau.form2_ds_druckstufe
        If AuslegungNachDruckstufe And bau.form2_Norm = "ASTM" Then TempergLabel_2.Text = bau.form2_ds_class

        'KONSchweissende_Eintritt lesen
        Utility_ErrPos = "03:BerechGlobal"

        ' The inlet weld end supplies the diameters DAL and DIL and the value SchweissendeL. These
        ' may still be replaced at stage 10 or 11 by norm values.
        KON_Schweissende_Eintritt(TW, BCode, DAL, DIL, SchweissendeL)
        If BCode <> 0 Then BerechFehler = 1002 : GoTo BERECHGLOBAL_WEITER


        Utility_ErrPos = "04:BerechGlobal"

        ' The outlet weld end fills DAH, DIH and SchweissendeR in the same way, and a failure ends
        ' the run with 1003.
        KON_Schweissende_Austritt(TW, BCode, DAH, DIH, SchweissendeR)
        If BCode <> 0 Then BerechFehler = 1003 : GoTo BERECHGLOBAL_WEITER

        Utility_ErrPos = "05:BerechGlobal"
        ' When bau.form2_ianschlussR(6) and bau.form2_ianschlussL(0) are both -1, the outlet takes
        ' over the inlet geometry and what KON_Schweissende_Austritt returned is discarded.
        ' Because this copy comes after both reads, it always wins.
        If bau.form2_ianschlussR(6) = -1 Then
            If bau.form2_ianschlussL(0) = -1 Then
                DAH = DAL
                DIH = DIL
                SchweissendeR = SchweissendeL
            End If
        End If


        ' Stage 06 reads ENDDNL and ENDDIL through KON_Mediendaten. They are used from stage 28
        ' onward.
        Utility_ErrPos = "06:BerechGlobal"
        'WegenSI/PS
        KON_Mediendaten(TW, BCode, ENDDNL, ENDDIL)
        If BCode <> 0 Then
        End If

        'Debug-Abschnitt 1------------------STARTEN--------------------------------------------------------------------------------

        'ArmaturenDaten 
        Utility_ErrPos = "07:BerechGlobal"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]")

        'unnoetig fuer ASME, nur fuer DIN im Punkt 8
        If bau.form2_Norm = "DIN" Then
            ' Only DIN and ASTM set Klasse, wstnr and the two class strings. For any other
            ' form2_Norm they stay Nothing, which the VB = operator treats like an empty string,
            ' so none of the DIN or ASTM branches below run. DIN takes the material number from
            ' form2_wstnr(0) and ASTM from form2_wstnr(1).
            wstnr = RTrim(bau.form2_wstnr(0))
            Klasse = "DIN"
            ' Both sides are trimmed and upper-cased, so an input of " en " compares equal to "EN"
            ' in the checks at stages 08, 15 and 17.
            ANSIClassMaterial = UCase(Trim(bau.form2_NormENL))
            ANSIClassBody = UCase(Trim(bau.form2_NormENR))
        End If

        If bau.form2_Norm = "ASTM" Then
            wstnr = RTrim(bau.form2_wstnr(1))
            Klasse = "ASTM"
            ' For ASTM both strings are cleared. The EN checks that read them sit inside DIN-only
            ' branches anyway.
            ANSIClassMaterial = ""
            ANSIClassBody = ""
        End If

        code1 = "**"
        ' code1 is handed to the material lookup as "**" by default, or "ET" when
        ' bau.form2_100000std is -1.
        If bau.form2_100000std = -1 Then code1 = "ET"

        ' After this call the method reads spezbz, wstnr_dummy, Tabname, MCCode and
        ' MaxDruckBauteil as its results. spezbz is also kept in bau.form2_spezbz and wstnr_dummy
        ' in ZYLwstnr.
        Call UtilityWerkstoffeIntern.P0102V02AufbereitenWstnrSpezbz(armaturenserie, wstnr, wstnr_dummy, ASTM2Dummy, spezbz, Tabname, MCCode, code1, STD2Dummy, ASTM1Dummy, ANSIClassDummy, MaxDruckBauteil)
        bau.form2_spezbz = spezbz
        ZYLwstnr = wstnr_dummy

        'MaxDruckBauteil Anfang-----------------
        If MaxDruckBauteil <> 3.0E+33F And Not AuslegungNachDruckstufe Then
            If tempr > MaxDruckBauteil Then
                TabControl1.SelectedIndex = 0
                ' The limit is converted from unit code 1 to the user's unit bau.form2_utemp in
                ' unit group 2. It is then formatted with Utility_sdecimal into UNITra, and the
                ' unit text is appended in the message.
                UNITWert = MaxDruckBauteil
                UNITGruppe = 2
                UNITEinheitNeu = bau.form2_utemp
                UNITEinheit = 1
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 1)
                Call UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = MDIALOG(2, 301) & UNITra & " " & UNITText
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                BerechFehler = 1005
                ' Focus is put on Text1_0, on the tab selected above, before the jump to the end.
                Text1_0.Focus()
                GoTo BERECHGLOBAL_WEITER
            End If
        End If
        'MaxDruckBauteil Ende-----------------

        UTILITYDebugAusgabe(TW, "Armaturenserie : " & UTILITYMyFormat(armaturenserie, 20) & " |")
        ' These trace lines only print the values chosen so far, each through UTILITYMyFormat with
        ' width 20; nothing here changes state.
        UTILITYDebugAusgabe(TW, "Norm           : " & UTILITYMyFormat(Klasse, 20) & " |")

        UTILITYDebugAusgabe(TW, "Wstnr          : " & UTILITYMyFormat(wstnr, 20) & " |Gehaeusewerkstoff")

        UTILITYDebugAusgabe(TW, "NormENL        : " & UTILITYMyFormat(ANSIClassMaterial, 20) & " |")
        UTILITYDebugAusgabe(TW, "NormENR        : " & UTILITYMyFormat(ANSIClassBody, 20) & " |")

        UTILITYDebugAusgabe(TW, "spezbz         : " & UTILITYMyFormat(spezbz, 20) & " |")
        UTILITYDebugAusgabe(TW, "Tabname        : " & UTILITYMyFormat(Tabname, 20) & " |")

        UTILITYDebugAusgabe(TW, "MC             : " & UTILITYMyFormat(MCCode, 20) & " |")
        UTILITYDebugAusgabe(TW, "code1          : " & UTILITYMyFormat(code1, 20) & " |")

        'DIN: Nicht erlaubte Werkstoffkombinationen
        Utility_ErrPos = "08:BerechGlobal"
        ' FL flags a DIN run where exactly one of NormENL and NormENR is "EN". EN/EN and
        ' blank/blank pass on to the EN or DIN lookup. EN/blank and blank/EN stop with 1004. Any
        ' other pair passes, but then neither lookup runs.
        FL = 0
        If Klasse = "DIN" Then
            If ANSIClassMaterial = "EN" And ANSIClassBody = "" Then FL = -1
            If ANSIClassMaterial = "" And ANSIClassBody = "EN" Then FL = -1
            If FL = -1 Then
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = MDIALOG(2, 119)   'Achtung: Fehler im Ablauf
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                BerechFehler = 1004
                GoTo BERECHGLOBAL_WEITER
            End If
        End If

        'Schweissendeffnung sichern 
        Utility_ErrPos = "09:BerechGlobal"
        ' The ZYL fields keep the weld-end geometry, pressure, norm and spezbz as form state
        ' beyond this method. The four inner-diameter fields start at 3.0E+33F and change only
        ' when a norm weld-end routine below returns BCode 0.
        ZYLdaL = DAL
        ZYLdiL = DIL
        ZYLseL = SchweissendeL
        ZYLdaR = DAH
        ZYLdiR = DIH
        ZYLseR = SchweissendeR
        ZYLdruck = druckr
        ZYLnorm = Klasse
        ZYLspezbz = spezbz
        ZYLdaINL = 3.0E+33F
        ZYLdiINL = 3.0E+33F
        ZYLdaINR = 3.0E+33F
        ZYLdiINR = 3.0E+33F


        'Nachbearbeitung nur fuer ASTM
        Utility_ErrPos = "10:BerechGlobal"
        If Klasse = "ASTM" Then
            ' A value of -1 in bau.form2_ianschlussL(2) asks for the norm inlet weld end. On BCode
            ' 0 the routine's diameters replace the ones read at stage 03, and on any other code
            ' the stage 03 values stay.
            If bau.form2_ianschlussL(2) = -1 Then
                'Aufruf der Routine
                ASME_NormSchweissende(TW, "L", BCode, DNL, DI, Innen_NormDA, Innen_NormDI)
                If BCode = 0 Then       'Kein Fehler,  CODE-ASS (abgestufte Anschlussleitung), Schweissende im lichten(= Innen) Anschluss
                    'Daten von ASTM-Funktion an lokale Menge uebergeben.
                    ZYLdaL = DNL
                    ZYLdiL = DI
                    ' The wall value is half the difference of the two diameters. For example, DNL
                    ' 114.3 and DI 102.3 give (114.3 - 102.3) / 2 = 6.0.
                    ZYLseL = (DNL - DI) / 2
                    ZYLdaINL = Innen_NormDA
                    ZYLdiINL = Innen_NormDI
                    ' DAL and DIL are overwritten too. These locals, not the ZYL fields, are what
                    ' Anschlussarten, TypAufbereiten and GeschwindigkeitenVA receive later.
                    DAL = ZYLdaL        'Wichtig
                    DIL = ZYLdiL        'Wichtig
                End If
            End If
            ' VB's And binds tighter than Or, so the outlet is recomputed when R(2) is -1, or when
            ' R(6) and L(2) are both -1. With R(6) = -1, L(2) = 0 and R(2) = 0, the outlet keeps
            ' the geometry from stage 04 or the copy from stage 05.
            If bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(2) = -1 Or bau.form2_ianschlussR(2) = -1 Then
                'Aufruf der Routine
                ASME_NormSchweissende(TW, "R", BCode, DNL, DI, Innen_NormDA, Innen_NormDI)
                If BCode = 0 Then       'Kein Fehler
                    'Daten von ASTM-Funktion an lokale Menge uebergeben.
                    ZYLdaR = DNL
                    ZYLdiR = DI
                    ZYLseR = (DNL - DI) / 2
                    ZYLdaINR = Innen_NormDA
                    ZYLdiINR = Innen_NormDI
                    DAH = ZYLdaR        'Wichtig
                    DIH = ZYLdiR
                End If
            End If
        End If
        'Ende der Nachbearbeitung

        'Nachbearbeitung nur fuer DIN
        Utility_ErrPos = "11:BerechGlobal"
        ' The DIN branch mirrors the ASTM one with DIN_NormSchweissende: the same flags, the same
        ' operator precedence on the outlet condition and the same write-back into the locals.
        If Klasse = "DIN" Then
            If bau.form2_ianschlussL(2) = -1 Then
                'Aufruf der Routine
                DIN_NormSchweissende(TW, "L", BCode, DNL, DI, Innen_NormDA, Innen_NormDI)
                If BCode = 0 Then       'Kein Fehler,  CODE-ASS (abgestufte Anschlussleitung), Schweissende im lichten(= Innen) Anschluss

                    'Daten von DIN-Funktion an lokale Menge uebergeben.
                    ZYLdaL = DNL
                    ZYLdiL = DI
                    ZYLseL = (DNL - DI) / 2
                    ZYLdaINL = Innen_NormDA
                    ZYLdiINL = Innen_NormDI

                    DAL = ZYLdaL        'Wichtig
                    DIL = ZYLdiL        'Wichtig
                End If
            End If
            If bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(2) = -1 Or bau.form2_ianschlussR(2) = -1 Then
                'Aufruf der Routine
                DIN_NormSchweissende(TW, "R", BCode, DNL, DI, Innen_NormDA, Innen_NormDI)
                If BCode = 0 Then       'Kein Fehler
                    'Daten von DIN-Funktion an lokale Menge uebergeben.
                    ZYLdaR = DNL
                    ZYLdiR = DI
                    ZYLseR = (DNL - DI) / 2
                    ZYLdaINR = Innen_NormDA
                    ZYLdiINR = Innen_NormDI

                    DAH = ZYLdaR        'Wichtig
                    DIH = ZYLdiR
                End If
            End If
        End If
        'Ende der Nachbearbeitung

        'Tabellenname bestimmen
        Utility_ErrPos = "12:BerechGlobal"
        ' Global_Tabname stays "-/-" unless the ASTM path below finds its database and builds a
        ' table name.
        Global_Tabname = "-/-"
        If Klasse = "ASTM" Then
            Call FehlerInfoText(0, "", MDIALOG(2, 200), "", "", 0)

            ASTM_table = ASMEDruckstufenDatenbank
            ' If the ASTM rating database file is not found, a message names the file and the run
            ' carries on. No table name, class or TempergLabel_3 text is set on this path.
            If Not UTILITYFindeDatei(ASTM_table, "") Then
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = UDIALOG(0, 84) & Utility_NL
                Utility_Meldung = Utility_Meldung & ASTM_table
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            Else
                ' Dummystring takes the table name from the material lookup, and its first "?" is
                ' replaced by a letter for the table type: 0 gives "A", 1 gives "B", 2 gives "C".
                ' A name "XY?1" with type 1 becomes "XYB1". For any other type, Tabname keeps its
                ' lookup value, and the Mid$ statement with length 1 inserts only its first
                ' character.
                Dummystring = Tabname
                'Wichtig
                If bau.form2_itabtyp = 0 Then    'standard
                    Tabname = "A"   'Ventiltypschluessel fuer die Tabellendesigns
                    TempergLabel_3.Text = "STANDARD"
                End If
                If bau.form2_itabtyp = 1 Then    'special
                    Tabname = "B"   'Ventiltypschluessel fuer die Tabellendesigns
                    TempergLabel_3.Text = "SPECIAL"
                End If
                If bau.form2_itabtyp = 2 Then    'limited
                    Tabname = "C"   'Ventiltypschluessel fuer die Tabellendesigns
                    TempergLabel_3.Text = "LIMITED"
                End If
                I = InStr(Dummystring, "?", CompareMethod.Binary)
                Mid$(Dummystring, I, 1) = Tabname

                bau.form2_bertabname = Dummystring
                ' The finished name is stored both in bau.form2_bertabname and in Global_Tabname,
                ' and it is later passed to ASMEDat as Dummystring.
                Global_Tabname = Dummystring
                ' The class-mode run has no design pressure and temperature to work a class out of.
                If AuslegungNachDruckstufe Then GoTo ARMATURENBLOCKDATEN
                ' From here on the ASTM block works out a class from druckr and tempr, which only
                ' design mode does.
                Utility_ErrPos = "13:BerechGlobal"

                Dim fbez As String = ""
                Dim fehln As Integer = 0
                Dim klass As String = ""
                Dim klass_vorher As String = ""
                Dim klass_interpoliert As String = ""
                ' The numeric outputs start at 3.0E+33F, so any of them the lookup leaves unset
                ' shows that value in the trace below.
                Dim pdiff As Single = 3.0E+33F
                Dim pruedr As Single = 3.0E+33F
                Dim funktion As Integer = 2
                Dim wert1 As Single = 3.0E+33F
                Dim wert2 As Single = 3.0E+33F
                Dim wert3 As Single = 3.0E+33F
                Dim wert4 As Single = 3.0E+33F
                Dim wert5 As Single = 3.0E+33F

                Utility_ErrPos = "14:BerechGlobal"
                UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]")
                UTILITYDebugAusgabe(TW, "----------------------------------------------------------------------------------------------------------------------------", 1)
                ' ASMEDSBestimmen is asked with funktion 2 for the class of druckr at tempr in
                ' table Dummystring. Its klass_interpoliert becomes lyp, the class string later
                ' handed to TypAufbereiten.
                KNOTENL = ASMEDSBestimmen("P0102", funktion, Dummystring, druckr, tempr, klass, klass_vorher, klass_interpoliert,
                    pdiff, pruedr, fbez, fehln, wert1,
                    wert2, wert3, wert4, wert5)

                lyp = klass_interpoliert
                UTILITYDebugAusgabe(TW, "Subroutine ASMEDSBestimmen (Armartur)", 1)
                UTILITYDebugAusgabe(TW, "RCode              [          ]: " & UTILITYMyFormat(KNOTENL, 20) & " |", 2)
                UTILITYDebugAusgabe(TW, "Funktion           [          ]: " & UTILITYMyFormat(funktion, 20) & " |", 2)
                UTILITYDebugAusgabe(TW, "Tabname            [          ]: " & UTILITYMyFormat(Dummystring, 20) & " |", 2)
                UTILITYDebugAusgabe(TW, "druckr             [barg      ]: " & UTILITYMyFormat(druckr, 20) & " |Eingabe", 2)
                UTILITYDebugAusgabe(TW, "tempr              [GrdC      ]: " & UTILITYMyFormat(tempr, 20) & " |", 2)
                UTILITYDebugAusgabe(TW, "klass              [          ]: " & UTILITYMyFormat(klass, 20) & " |", 2)
                UTILITYDebugAusgabe(TW, "klass_vorher       [          ]: " & UTILITYMyFormat(klass_vorher, 20) & " |", 2)
                UTILITYDebugAusgabe(TW, "klass_interpoliert [          ]: " & UTILITYMyFormat(klass_interpoliert, 20) & " |druckstufe_ber", 2)
                UTILITYDebugAusgabe(TW, "pdiff              [barg      ]: " & UTILITYMyFormat(pdiff, 20) & " |", 2)
                UTILITYDebugAusgabe(TW, "pruedr             [barg      ]: " & UTILITYMyFormat(pruedr, 20) & " |", 2)

                'Fehlerbehandlung
                If KNOTENL > 0 Then
                    ' fbez starts with a two-character tag compared case-insensitively. "E:" is
                    ' shown with NO.BMP and "I:" with INFO.BMP, and the message is the text from
                    ' the third character on with trailing blanks removed. So "e:no class  " shows
                    ' "no class". A positive result with any other tag shows nothing.
                    If UCase(Mid(fbez, 1, 2)) = "E:" Then
                        Utility_Meldung = (RTrim(Mid(fbez, 3)))
                        UTILITYDebugAusgabe(TW, "##", 1)
                        UTILITYDebugAusgabe(TW, "Error:" & (Utility_Meldung), 1)
                        UTILITYDebugAusgabe(TW, "##", 1)
                        Call FehlerInfoText(1, "NO.BMP", Utility_Meldung, "", "", 0)
                    End If

                    If UCase(Mid(fbez, 1, 2)) = "I:" Then
                        Utility_Meldung = (RTrim(Mid(fbez, 3)))
                        UTILITYDebugAusgabe(TW, "Info:" & (Utility_Meldung), 1)
                        Call FehlerInfoText(1, "INFO.BMP", Utility_Meldung, "", "", 0)
                    End If
                Else
                    ' A result of zero or less shows message 161 with the class and the table name
                    ' joined by a comma.
                    UTILITYDebugAusgabe(TW, "OK:Berechnete Class und ASME-Tabellenname : " & lyp & " , " & Dummystring, 1)
                    Call FehlerInfoText(1, "OK.BMP", MDIALOG(2, 161), lyp & " , " & Dummystring, "", 0)
                End If
                UTILITYDebugAusgabe(TW, "----------------------------------------------------------------------------------------------------------------------------", 1)

            End If
        End If


        'DIN: Der Druck wurde auch in einer Norm eingegeben.
        Utility_ErrPos = "15:BerechGlobal"
        ' This jump covers the class-mode cases the jump at stage 12 cannot reach: DIN, and ASTM
        ' without its database. As a result, class mode never runs the DIN or EN lookups.
        If AuslegungNachDruckstufe Then GoTo ARMATURENBLOCKDATEN
        If Klasse = "DIN" Then
            ' Blank NormENL and NormENR use the DIN database, and EN on both sides uses the EN
            ' database. The one-sided pairs were stopped at stage 08, so at most one of the two
            ' lookups runs.
            If ANSIClassMaterial = "" And ANSIClassBody = "" Then
                Call FehlerInfoText(0, "", MDIALOG(2, 201), "", "", 0)
                ' The ASME table name is cleared and TempergLabel_3 is set to "-NO-" before the
                ' file check, so both are reset even when the DIN database is missing.
                Dummystring = ""
                bau.form2_bertabname = Dummystring
                TempergLabel_3.Text = "-NO-"

                ' ASTM_table is reused to hold the DIN database path. It is later passed to
                ' ASMEDat, so a design-mode DIN run hands over this path or the EN one.
                ASTM_table = DINDruckstufenDatenbank
                If Not UTILITYFindeDatei(ASTM_table, "") Then
                    Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                    Utility_Meldung = UDIALOG(0, 84) & Utility_NL
                    Utility_Meldung = Utility_Meldung & ASTM_table
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                Else
                    Dim fbez As String = ""
                    Dim fehln As Integer = 0
                    Dim klass As String = ""
                    Dim klass_vorher As String = ""
                    Dim wert1 As Single = 3.0E+33F
                    Dim wert2 As Single = 3.0E+33F
                    Dim wert3 As Single = 3.0E+33F
                    Dim wert4 As Single = 3.0E+33F
                    Dim funktion As Integer = 2

                    'PerformanceDinDruckstufenDatenbank
                    Utility_ErrPos = "16:BerechGlobal"
                    ' DINDSBestimmen is keyed on the material number wstnr rather than on a table
                    ' name, and its klass becomes lyp.
                    KNOTENL = DINDSBestimmen("P0102", funktion, wstnr, druckr, tempr,
                                                   klass, klass_vorher, wert1,
                                                   wert2, wert3, wert4, fbez, fehln)

                    lyp = klass
                    If KNOTENL > 0 Then
                        If UCase(Mid(fbez, 1, 2)) = "E:" Then
                            Utility_Meldung = (RTrim(Mid(fbez, 3)))
                            Call FehlerInfoText(1, "NO.BMP", Utility_Meldung, "", "", 0)
                        End If
                        If UCase(Mid(fbez, 1, 2)) = "I:" Then
                            Utility_Meldung = (RTrim(Mid(fbez, 3)))
                            Call FehlerInfoText(1, "INFO.BMP", Utility_Meldung, "", "", 0)
                        End If
                    Else

                        Call FehlerInfoText(1, "OK.BMP", MDIALOG(2, 160), lyp, "", 0)
                    End If
                End If
            End If
        End If


        'Fehlermeldungen kommen vom DS_BER Programm , DS_Ber_TO.vbp
        Utility_ErrPos = "17:BerechGlobal"
        If Klasse = "DIN" Then
            'PerformanceDin-Druckstufen-Datenbank
            If ANSIClassMaterial = "EN" And ANSIClassBody = "EN" Then
                Call FehlerInfoText(0, "", MDIALOG(2, 198), "", "", 0)
                Dummystring = ""
                bau.form2_bertabname = Dummystring
                TempergLabel_3.Text = "-NO-"

                ASTM_table = ENDruckstufenDatenbank
                If Not UTILITYFindeDatei(ASTM_table, "") Then
                    Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                    Utility_Meldung = UDIALOG(0, 84) & Utility_NL
                    Utility_Meldung = Utility_Meldung & ASTM_table
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                Else
                    Dim fbez As String = ""
                    Dim fehln As Integer = 0
                    Dim klass As String = ""
                    ' The EN lookup takes one extra argument, Grenzwert, which is fixed at 500
                    ' here.
                    Dim Grenzwert As Single = 500
                    Dim klass_vorher As String = ""
                    Dim wert1 As Single = 3.0E+33F
                    Dim wert2 As Single = 3.0E+33F
                    Dim wert3 As Single = 3.0E+33F
                    Dim wert4 As Single = 3.0E+33F
                    Dim funktion As Integer = 2

                    Utility_ErrPos = "18:BerechGlobal"
                    ' ENDSBestimmen is called like the DIN lookup, with wstnr, druckr and tempr.
                    ' Its klass becomes lyp, and fbez is handled with the same E:/I: tags.
                    KNOTENL = ENDSBestimmen("P0102", funktion, wstnr, druckr, tempr, Grenzwert, klass, klass_vorher, wert1,
                                        wert2, wert3, wert4, fbez, fehln)
                    lyp = klass
                    If KNOTENL > 0 Then
                        If UCase(Mid(fbez, 1, 2)) = "E:" Then
                            Utility_Meldung = (RTrim(Mid(fbez, 3)))
                            Call FehlerInfoText(1, "NO.BMP", Utility_Meldung, "", "", 0)
                        End If
                        If UCase(Mid(fbez, 1, 2)) = "I:" Then
                            Utility_Meldung = (RTrim(Mid(fbez, 3)))
                            Call FehlerInfoText(1, "INFO.BMP", Utility_Meldung, "", "", 0)
                        End If
                    Else
                        Call FehlerInfoText(1, "OK.BMP", MDIALOG(2, 160), lyp, "", 0)
                    End If

                End If
            End If
        End If


' Both class-mode jumps and every design-mode path that did not exit with an error arrive here.
ARMATURENBLOCKDATEN:
        'ArmaturenBlockdaten -----------------------------------------------------------------------
        Utility_ErrPos = "19:BerechGlobal"
        Call FehlerInfoText(0, "", MDIALOG(2, 219), "", "", 0)

        ' ArmaturenBlockDaten and ArmaturenDaten both get Klasse and armaturenserie. Of the two,
        ' only a failure of the first ends the run, with code 1.
        Module0.ArmaturenBlockDaten(BCode, Klasse, armaturenserie)
        If BCode <> 0 Then
            BerechFehler = 1
            GoTo BERECHGLOBAL_WEITER
        End If


        'NEU | 2.12.2010
        Call FehlerInfoText(0, "", MDIALOG(2, 202), "", "", 0)
        'Debug-Abschnitt 1------------------ENDE-----------------------------------------------------------------------------------

        'ArmaturenDaten -----------------------------------------------------------------------
        Module0.ArmaturenDaten(BCode, Klasse, armaturenserie)
        If BCode <> 0 Then
        End If



        'Anschlussarten
        Utility_ErrPos = "20:BerechGlobal"
        Call FehlerInfoText(0, "", MDIALOG(2, 204), "", "", 0)

        ' Anschlussarten runs once per side with the local diameters. These hold the norm weld-end
        ' values wherever stage 10 or 11 replaced them.
        Anschlussarten(TW, BCode, Klasse, MCCode, DAL, DIL, "L")
        If BCode <> 0 Then
        End If

        Call FehlerInfoText(0, "", MDIALOG(2, 205), "", "", 0)

        Anschlussarten(TW, BCode, Klasse, MCCode, DAH, DIH, "R")
        If BCode <> 0 Then
        End If


        'KonAnschluss_2 -----------------------------------------------------------------------
        Utility_ErrPos = "21:BerechGlobal"
        Call FehlerInfoText(0, "", MDIALOG(2, 208), "", "", 0)

        ' KonAnschluss is the last step before the valve rows are checked.
        KonAnschluss(TW, BCode)
        If BCode <> 0 Then
        End If


        'Fehlerbehandlung ---------------------------------------------------------------------
        If Temperg_0.Items.Count <= 0 Then

            UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]")

            UTILITYDebugAusgabe(TW, "Error:" & MDIALOG(2, 63), 1)
            UTILITYDebugAusgabe(TW, "Info" & MDIALOG(2, 73) & armaturenserie, 1)
            Call FehlerInfoText(1, "NO.BMP", MDIALOG(2, 63), "", "", 0)
            Call FehlerInfoText(1, "INFO.BMP", MDIALOG(2, 73), armaturenserie, "Arial", 10, "BLAU", "")
            ' Temperg_0 was emptied at the start, so an empty list here means none of the calls
            ' since then added a valve row. Messages 63 and 73 name the series, and the run ends
            ' with 2.
            BerechFehler = 2
            GoTo BERECHGLOBAL_WEITER
        End If

        Utility_ErrPos = "22:BerechGlobal"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]")

        'Start Struktogramm-------------------------------Anfang---------------------------------------------------------- 

        'Start_1
        For Zeilen = 0 To Temperg_0.Items.Count - 1
            ' VB evaluates the For bound once, so rows added to Temperg_0 during the loop are not
            ' visited. ZYLpos holds the current row index as form state while the per-valve
            ' routines run.
            ZYLpos = Zeilen

            ' Mid with start 1 and length 14 returns fewer characters when the row is shorter. For
            ' example, "VT123" stays "VT123".
            ventiltyplaenge14 = Mid(Temperg_0.Items(Zeilen).ToString, 1, 14)
            ventiltyplistenzeile = RTrim(Temperg_0.Items(Zeilen).ToString)


            'Debug-Abschnitt 2------------------STARTEN--------------------------------------------------------------------------------

            UTILITYDebugAusgabe(TW, "Norm                 : " & (Klasse), 1)
            UTILITYDebugAusgabe(TW, "ventiltyplaenge14    : " & (ventiltyplaenge14), 1)
            UTILITYDebugAusgabe(TW, "ventiltyplistenzeile : " & (ventiltyplistenzeile), 1)

            Call FehlerInfoText(0, "", MDIALOG(2, 209), ventiltyplaenge14, "", 10, "BLAU", "")

            UTILITYDebugAusgabe(TW, "----------------------------------------------------------------------------------------------------------------------------", 1)
            'Datenaufbereitung --------------------------------------------------------------------------------------------------
            'ArmaturenDatenAufbereiten_0-----------------------------------------------------------------------

            ArmaturenDatenAufbereiten(TW, BCode, Klasse, ventiltyplaenge14)
            ' A failure in the preparation, in ASMEDat or WSTNRDat, or a nonzero MinDruck result
            ' skips the remaining steps of this row, and the loop goes on with the next row.
            If BCode <> 0 Then
                GoTo NAECHSTES_VENTIL
            End If

            'ASME-Berechnung------------------------------------------------------------------------------------------------------
            If Klasse = "ASTM" Then
                ' Only ASTM shows message 210, but ASMEDat or ASMEDat1 runs for every norm.
                Call FehlerInfoText(0, "", MDIALOG(2, 210), ventiltyplaenge14, "", 0)
            End If

            UTILITYDebugAusgabe(TW, "----------------------------------------------------------------------------------------------------------------------------", 1)

            ' Class mode calls ASMEDat1 with the norm alone. Design mode passes the type key, the
            ' ASME table name, tempr and the database path set at stage 12, 15 or 17.
            If AuslegungNachDruckstufe Then
                ASMEDat1(TW, BCode, Klasse)
            Else
                ASMEDat(TW, BCode, Klasse, ventiltyplaenge14, Dummystring, tempr, ASTM_table)
            End If
            If BCode <> 0 Then
                GoTo NAECHSTES_VENTIL
            End If

            '-----------------------------------------------------------------------------------------------
            Call FehlerInfoText(1, "", MDIALOG(2, 211), "", "", 0)
            UTILITYDebugAusgabe(TW, "----------------------------------------------------------------------------------------------------------------------------", 1)

            ' In a single-line If the Else belongs to the same line, so exactly one of WSTNRDat1
            ' and WSTNRDat runs.
            If AuslegungNachDruckstufe Then WSTNRDat1(TW, BCode, Klasse) Else WSTNRDat(TW, BCode, tempr)
            If BCode <> 0 Then

                ' Codes 101, 100 and 99 get their own trace text, and any other nonzero code gets
                ' a generic one. In every case MinDruck is not reached for this row.
                If BCode = 101 Then
                    UTILITYDebugAusgabe(TW, "##")
                    UTILITYDebugAusgabe(TW, "Fehler=101: Werkstoff veraltet |GoTo NAECHSTES_VENTIL")
                    UTILITYDebugAusgabe(TW, "##")
                Else
                    If BCode = 100 Then
                        UTILITYDebugAusgabe(TW, "##")
                        UTILITYDebugAusgabe(TW, "Fehler=100: Zulaessige Spannung ist nicht vorhanden |GoTo NAECHSTES_VENTIL")
                        UTILITYDebugAusgabe(TW, "##")
                    Else
                        If BCode = 99 Then
                            UTILITYDebugAusgabe(TW, "##")
                            UTILITYDebugAusgabe(TW, "Fehler=99: Ein Bauteil hat den max. Druck ueberschritten |GoTo NAECHSTES_VENTIL")
                            UTILITYDebugAusgabe(TW, "##")
                        Else
                            UTILITYDebugAusgabe(TW, "##")
                            UTILITYDebugAusgabe(TW, "Fehler=" & BCode & ": Es ist ein Fehler bei WSTNRDat aufgetreten |GoTo NAECHSTES_VENTIL")
                            UTILITYDebugAusgabe(TW, "##")
                        End If
                    End If
                End If
            Else

                UTILITYDebugAusgabe(TW, "----------------------------------------------------------------------------------------------------------------------------", 1)
                If AuslegungNachDruckstufe Then
                    ' Both minimum-pressure variants receive the whole trimmed row, not just the
                    ' 14-character key.
                    Call MinDruck1(TW, ventiltyplistenzeile, BCode, Klasse)
                Else
                    Call MinDruck(TW, ventiltyplistenzeile, BCode, Klasse)
                End If
                If BCode = 0 Then
                    ' Message 214 in dark green marks a row that passed. Message 203 in red marks
                    ' a row whose minimum-pressure step returned nonzero.
                    Call FehlerInfoText(1, "OK.BMP", MDIALOG(2, 214), "", "", 10, "DUNKELGRÜN")
                    UTILITYDebugAusgabe(TW, "OK:" & MDIALOG(2, 214) & " |", 1)
                Else
                    Call FehlerInfoText(1, "NO.BMP", MDIALOG(2, 203), "", "", 10, "ROT")
                    UTILITYDebugAusgabe(TW, "##", 1)
                    UTILITYDebugAusgabe(TW, "Error:" & MDIALOG(2, 203) & " |GoTo NAECHSTES_VENTIL", 1)
                    UTILITYDebugAusgabe(TW, "##", 1)
                    GoTo NAECHSTES_VENTIL
                End If
                UTILITYDebugAusgabe(TW, "----------------------------------------------------------------------------------------------------------------------------", 1)
            End If
            '-----------------------------------------------------------------------------------------------
NAECHSTES_VENTIL:
            ' The label ends each row, whether the row passed or was skipped.
            UTILITYDebugAusgabe(TW, "** NAECHSTES_VENTIL ***********************************************************************************************************************", 1)

        Next

        Utility_ErrPos = "23:BerechGlobal"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]")

        ' Stage 23 only traces. Each list is written entry by entry with a note on its content,
        ' and nothing is changed.
        For Zeilen = 0 To Temperg_0.Items.Count - 1
            dummy = Temperg_0.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_0.Items(" & Zeilen & ") : " & dummy & " |", 1)
        Next Zeilen

        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_1.Items.Count - 1
            dummy = Temperg_1.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_1.Items(" & Zeilen & ") : " & UTILITYMyFormat(dummy, 20) & " |Bauteil Werkstoffe", 1)
        Next Zeilen

        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_2.Items.Count - 1
            dummy = Temperg_2.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_2.Items(" & Zeilen & ") : " & UTILITYMyFormat(dummy, 20) & " |", 1)
        Next Zeilen


        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_3.Items.Count - 1
            dummy = Temperg_3.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_3.Items(" & Zeilen & ") : " & UTILITYMyFormat(dummy, 20) & " |", 1)
        Next Zeilen

        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_4.Items.Count - 1
            dummy = Temperg_4.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_4.Items(" & Zeilen & ") : " & UTILITYMyFormat(dummy, 20) & " |", 1)
        Next Zeilen

        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_5.Items.Count - 1
            dummy = Temperg_5.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_5.Items(" & Zeilen & ") : " & UTILITYMyFormat(dummy, 20) & " |", 1)
        Next Zeilen

        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_6.Items.Count - 1
            dummy = Temperg_6.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_6.Items(" & Zeilen & ") : " & UTILITYMyFormat(dummy, 20) & " |psm fur Bauteile", 1)
        Next Zeilen

        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_7.Items.Count - 1
            dummy = Temperg_7.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_7.Items(" & Zeilen & ") : " & UTILITYMyFormat(dummy, 20) & " |{ANSI-Class} = ASME-Class Geaeuse (Schluessel in Datenbank)", 1)
        Next Zeilen

        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_8.Items.Count - 1
            dummy = Temperg_8.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_8.Items(" & Zeilen & ") : " & UTILITYMyFormat(dummy, 20) & " |ASME_PB, MinDruck", 1)
        Next Zeilen

        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_9.Items.Count - 1
            dummy = Temperg_9.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_9.Items(" & Zeilen & ") : " & UTILITYMyFormat(dummy, 20) & " |SM in N/mm2 aus WSTNRDat", 1)
        Next Zeilen

        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_10.Items.Count - 1
            dummy = Temperg_10.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_10.Items(" & Zeilen & ") : " & UTILITYMyFormat(dummy, 20) & " |MaxDruckBauteil", 1)
        Next Zeilen

        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_11.Items.Count - 1
            dummy = Temperg_11.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_11.Items(" & Zeilen & ") : " & UTILITYMyFormat(dummy, 20) & " |MinDruck", 1)
        Next Zeilen

        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_12.Items.Count - 1
            dummy = Temperg_12.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_12.Items(" & Zeilen & ") : " & dummy & " |", 1)
        Next Zeilen

        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_13.Items.Count - 1
            dummy = Temperg_13.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_13.Items(" & Zeilen & ") : " & dummy & " |MinDruck ueberschritten", 1)
        Next Zeilen

        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_14.Items.Count - 1
            dummy = Temperg_14.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_14.Items(" & Zeilen & ") : " & dummy & " |", 1)
        Next Zeilen

        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_15.Items.Count - 1
            dummy = Temperg_15.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_15.Items(" & Zeilen & ") : " & dummy & " |EINTRITT : Zylinderberechnung nur bei Schweissende", 1)
        Next Zeilen


        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_16.Items.Count - 1
            dummy = Temperg_16.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_16.Items(" & Zeilen & ") : " & dummy & " |AUSTRITT : Zylinderberechnung nur bei Schweissende", 1)
        Next Zeilen

        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_17.Items.Count - 1
            dummy = Temperg_17.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_17.Items(" & Zeilen & ") : " & dummy & " |", 1)
        Next Zeilen

        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_18.Items.Count - 1
            dummy = Temperg_18.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_18.Items(" & Zeilen & ") : " & UTILITYMyFormat(dummy, 20) & " |{ANSI-ClassA} = ASME-Class Armatur (Schluessel in Datenbank)", 1)
        Next Zeilen

        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_19.Items.Count - 1
            dummy = Temperg_19.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_19.Items(" & Zeilen & ") : " & dummy & " |", 1)
        Next Zeilen

        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_20.Items.Count - 1
            dummy = Temperg_20.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_20.Items(" & Zeilen & ") : " & dummy & " |", 1)
        Next Zeilen

        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_21.Items.Count - 1
            dummy = Temperg_21.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_21.Items(" & Zeilen & ") : " & dummy & " |", 1)
        Next Zeilen

        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_22.Items.Count - 1
            dummy = Temperg_22.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_22.Items(" & Zeilen & ") : " & dummy & " |", 1)
        Next Zeilen

        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_23.Items.Count - 1
            dummy = Temperg_23.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_23.Items(" & Zeilen & ") : " & dummy & " |Handraddurchmesser", 1)
        Next Zeilen

        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_24.Items.Count - 1
            dummy = Temperg_24.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_24.Items(" & Zeilen & ") : " & dummy & " |", 1)
        Next Zeilen

        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_25.Items.Count - 1
            dummy = Temperg_25.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_25.Items(" & Zeilen & ") : " & dummy & " |", 1)
        Next Zeilen

        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_26.Items.Count - 1
            dummy = Temperg_26.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_26.Items(" & Zeilen & ") : " & dummy & " |EINTRITT : Class mit Hilfe des PSm-Verhaeltnis und bezogen auf das Schweissende berechnet |Standard|Special|Limited|Tabellenname|", 1)
        Next Zeilen

        UTILITYDebugAusgabe(TW, "--", 1)
        For Zeilen = 0 To Temperg_27.Items.Count - 1
            dummy = Temperg_27.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_27.Items(" & Zeilen & ") : " & dummy & " |AUSTRITT : Class mit Hilfe des PSm-Verhaeltnis und bezogen auf das Schweissende berechnet |Standard|Special|Limited|Tabellenname|", 1)
        Next Zeilen

        UTILITYDebugAusgabe(TW, "--", 1)


        'Debug-Abschnitt 2------------------ENDE-----------------------------------------------------------------------------------
        '------------------------------------------------------------------------------------------------------------------------------
        Utility_ErrPos = "24:BerechGlobal"

        'Start_3
        erganzahl = Temperg_12.Items.Count

        ' erganzahl is the number of entries in Temperg_12, which need not match the number of
        ' Temperg_0 rows checked. It is shown in TempergLabel_0.
        TempergLabel_0.Text = erganzahl

        'Entfernen, da in NOClear( wird vorher geclered und nachher geaddet )
        Temperg_7.Items.Clear()
        ' Together with Temperg_7, these lists are emptied after their dump. Temperg_7 is rebuilt
        ' below as running numbers, and the others are listed again after TypAufbereiten.
        Temperg_8.Items.Clear()
        Temperg_9.Items.Clear()
        Temperg_10.Items.Clear()
        Temperg_11.Items.Clear()
        Temperg_18.Items.Clear()
        Temperg_19.Items.Clear()

        'Nach Ablaufplan hier: Kein Ventil: Fehlermeldung ausgeben und Berechnungen beenden
        If erganzahl <= 0 Then
            ' With no results, ErgebnisClear is called with these two arguments, message 132 names
            ' the series, and the run ends with 3.
            ErgebnisClear("BERECHNENGLOBAL", "RTB1.NOClear")

            Utility_ErrPos = "25:BerechGlobal"
            UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]")

            Utility_Meldung = (MDIALOG(2, 132) & armaturenserie)
            UTILITYDebugAusgabe(TW, "##")
            UTILITYDebugAusgabe(TW, "Error:" & (Utility_Meldung) & " |GoTo BERECHGLOBAL_WEITER")
            UTILITYDebugAusgabe(TW, "##")
            'Laut Protokoll Datei ist ein Kein-Ventil ein Fehler, da die Armaturenserie mehrere Ventile enthalten muss
            Call FehlerInfoText(0, "NO.BMP", Utility_Meldung, "", "ARIAL", 10, "ROT", "")
            BerechFehler = 3
            GoTo BERECHGLOBAL_WEITER
        End If

        'Hier das Display aufbauen
        For Zeilen = 0 To erganzahl - 1
            ' Temperg_7 gets one four-digit running number per result. For example, 12 results
            ' give "0001" to "0012".
            Temperg_7.Items.Add(Format(Zeilen + 1, "0000"))
        Next Zeilen

        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]")

        For Zeilen = 0 To Temperg_7.Items.Count - 1
            dummy = Temperg_7.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_7.Items(" & Zeilen & ") : " & dummy & " |L-Nr.", 1)
        Next Zeilen
        UTILITYDebugAusgabe(TW, "--", 1)

        'Aufruf_TYPAUFBEREITEN
        Utility_ErrPos = "26:BerechGlobal"

        ' TypAufbereiten receives the class string lyp, which is four blanks if no lookup ran,
        ' together with the inner and outer diameters of both sides.
        Call TypAufbereiten(TW, BCode, Klasse, lyp, DIL, DIH, DAL, DAH)


        If BCode <> 0 Then
        End If
        Utility_ErrPos = "27:BerechGlobal"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]")

        ' Stage 27 dumps the lists again after TypAufbereiten, with notes on what each column
        ' holds.
        For Zeilen = 0 To Temperg_8.Items.Count - 1
            dummy = Temperg_8.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_8.Items(" & Zeilen & ") : " & dummy & " |dLI lichter Sitzinnendurchmesser in mm", 1)
        Next Zeilen
        UTILITYDebugAusgabe(TW, "--", 1)

        For Zeilen = 0 To Temperg_9.Items.Count - 1
            dummy = Temperg_9.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_9.Items(" & Zeilen & ") : " & dummy & " |Ventil", 1)
        Next Zeilen
        UTILITYDebugAusgabe(TW, "--", 1)

        For Zeilen = 0 To Temperg_10.Items.Count - 1
            dummy = Temperg_10.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_10.Items(" & Zeilen & ") : " & dummy & " |DN oder NPS", 1)
        Next Zeilen
        UTILITYDebugAusgabe(TW, "--", 1)

        For Zeilen = 0 To Temperg_11.Items.Count - 1
            dummy = Temperg_11.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_11.Items(" & Zeilen & ") : " & dummy & " |DS Druckstufe", 1)
        Next Zeilen
        UTILITYDebugAusgabe(TW, "--", 1)

        For Zeilen = 0 To Temperg_17.Items.Count - 1
            dummy = Temperg_17.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_17.Items(" & Zeilen & ") : " & dummy & " |Zetawert am Sitz", 1)
        Next Zeilen
        UTILITYDebugAusgabe(TW, "--", 1)

        For Zeilen = 0 To Temperg_18.Items.Count - 1
            dummy = Temperg_18.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_18.Items(" & Zeilen & ") : " & dummy & " |SempellDS", 1)
        Next Zeilen
        UTILITYDebugAusgabe(TW, "--", 1)

        For Zeilen = 0 To Temperg_19.Items.Count - 1
            dummy = Temperg_19.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_19.Items(" & Zeilen & ") : " & dummy & " |VentilIntern", 1)
        Next Zeilen
        UTILITYDebugAusgabe(TW, "--", 1)

        For Zeilen = 0 To Temperg_20.Items.Count - 1
            dummy = Temperg_20.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_20.Items(" & Zeilen & ") : " & dummy & " |d3 Eintritt", 1)
        Next Zeilen
        UTILITYDebugAusgabe(TW, "--", 1)

        For Zeilen = 0 To Temperg_21.Items.Count - 1
            dummy = Temperg_21.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_21.Items(" & Zeilen & ") : " & dummy & " |d3 Austritt", 1)
        Next Zeilen
        UTILITYDebugAusgabe(TW, "--", 1)

        'Temperg_22, Temperg_23, Temperg_24, Temperg_25, Temperg_26 Befuellung mit neuer Sub
        For Zeilen = 0 To Temperg_22.Items.Count - 1
            dummy = Temperg_22.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_22.Items(" & Zeilen & ") : " & dummy & " |Eingabe/Berechnet , Druckstufe oder Class (TYPAUFBEREITEN_PNorCL_KON)", 1)
        Next Zeilen
        UTILITYDebugAusgabe(TW, "--", 1)

        For Zeilen = 0 To Temperg_23.Items.Count - 1
            dummy = Temperg_23.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_23.Items(" & Zeilen & ") : " & dummy & " |Handraddurchmesser", 1)
        Next Zeilen
        UTILITYDebugAusgabe(TW, "--", 1)


        For Zeilen = 0 To Temperg_24.Items.Count - 1
            dummy = Temperg_24.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_24.Items(" & Zeilen & ") : " & dummy & " |", 1)
        Next Zeilen
        UTILITYDebugAusgabe(TW, "--", 1)

        For Zeilen = 0 To Temperg_25.Items.Count - 1
            dummy = Temperg_25.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_25.Items(" & Zeilen & ") : " & dummy & " |", 1)
        Next Zeilen
        UTILITYDebugAusgabe(TW, "--", 1)


        For Zeilen = 0 To Temperg_26.Items.Count - 1
            dummy = Temperg_26.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_26.Items(" & Zeilen & ") : " & dummy & " |", 1)
        Next Zeilen
        UTILITYDebugAusgabe(TW, "--", 1)

        For Zeilen = 0 To Temperg_27.Items.Count - 1
            dummy = Temperg_27.Items(Zeilen).ToString
            UTILITYDebugAusgabe(TW, "Temperg_27.Items(" & Zeilen & ") : " & dummy & " |", 1)
        Next Zeilen
        UTILITYDebugAusgabe(TW, "--", 1)

        'GeschwindigkeitVA_Eintritt ------------------------------------------------------------------------------------
        Utility_ErrPos = "28:BerechGlobal"
        ' Inlet velocities use DIL and outlet velocities use DIH. Both calls also get ENDDNL and
        ' ENDDIL from stage 06.
        Call GeschwindigkeitenVA(TW, BCode, "L", DIL, ENDDNL, ENDDIL)
        If BCode <> 0 Then
        End If

        'GeschwindigkeitVA_Austritt ------------------------------------------------------------------------------------
        Call GeschwindigkeitenVA(TW, BCode, "R", DIH, ENDDNL, ENDDIL)
        If BCode <> 0 Then
        End If


        'GeschwindigkeitVS berechnen ------------------------------------------------------------------------------------
        Utility_ErrPos = "29:BerechGlobal"
        ' After the two side velocities, the seat velocity, the pressure loss PVS, ZetaA and the
        ' marked velocities follow in this fixed order.
        Call GeschwindigkeitenVS(TW, BCode, ENDDNL, ENDDIL)
        If BCode <> 0 Then
        End If

        'DruckverlustPVS berechnen ------------------------------------------------------------------------------------
        Utility_ErrPos = "30:BerechGlobal"
        Call DruckverlustPVS(TW, BCode, ENDDNL, ENDDIL)
        If BCode <> 0 Then
        End If

        'ZetaA berechnen ------------------------------------------------------------------------------------
        Utility_ErrPos = "31:BerechGlobal"
        ' ZetaA is the only step of this group that gets Klasse instead of ENDDNL and ENDDIL.
        Call ZetaA(TW, BCode, Klasse)
        If BCode <> 0 Then
        End If

        'GeschwindigkeitVSMark ------------------------------------------------------------------------------------
        Utility_ErrPos = "32:BerechGlobal"
        Call GeschwindigkeitenVSMark(TW, BCode, ENDDNL, ENDDIL)
        If BCode <> 0 Then
        End If

        'GeschwindigkeitVAMark berechnen ------------------------------------------------------------------------------------
        Utility_ErrPos = "33:BerechGlobal"

        'Eintritt
        Call GeschwindigkeitenVAMark(TW, BCode, "L", ENDDNL, ENDDIL)
        ' The marked velocity is computed for the inlet here and for the outlet next, with the
        ' same stage 06 values.
        If BCode <> 0 Then
        End If

        'Austritt
        Call GeschwindigkeitenVAMark(TW, BCode, "R", ENDDNL, ENDDIL)
        If BCode <> 0 Then
        End If


        'Auswerten_mit_KONKON _____________________________
        Utility_ErrPos = "34:BerechGlobal"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]")

        Call FehlerInfoText(0, "", MDIALOG(2, 216), "", "", 0)

        ' Ausfiltern is the last step that can end the run, with code 4. In that case nothing is
        ' copied to the zeigerg lists.
        Call Ausfiltern(TW, BCode, ENDDNL, ENDDIL)

        If BCode <> 0 Then
            BerechFehler = 4
            GoTo BERECHGLOBAL_WEITER
        End If

        Utility_ErrPos = "35:BerechGlobal"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]")

        Call FehlerInfoText(0, "", MDIALOG(2, 217), "", "", 0)
        ' After filtering, AuswertenErgebnis gets Klasse, the stage 06 values and -1 as its last
        ' argument.
        Call AuswertenErgebnis(TW, BCode, Klasse, ENDDNL, ENDDIL, -1)
        If BCode <> 0 Then
        End If

        'Start_SchreibeAnf
        Utility_ErrPos = "36:BerechGlobal"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]")

        'Start_SchreibeEnd
        For Zeilen = 0 To Temperg_0.Items.Count - 1
            ' This method only appends to the zeigerg lists and never clears them. Each one gets
            ' the rows of its Temperg list, as strings, after whatever it already holds.
            zeigerg_0.Items.Add(Temperg_0.Items(Zeilen).ToString)
        Next Zeilen
        For Zeilen = 0 To Temperg_1.Items.Count - 1
            zeigerg_1.Items.Add(Temperg_1.Items(Zeilen).ToString)
        Next Zeilen
        For Zeilen = 0 To Temperg_2.Items.Count - 1
            zeigerg_2.Items.Add(Temperg_2.Items(Zeilen).ToString)
        Next Zeilen
        For Zeilen = 0 To Temperg_3.Items.Count - 1
            zeigerg_3.Items.Add(Temperg_3.Items(Zeilen).ToString)
        Next Zeilen
        For Zeilen = 0 To Temperg_4.Items.Count - 1
            zeigerg_4.Items.Add(Temperg_4.Items(Zeilen).ToString)
        Next Zeilen
        For Zeilen = 0 To Temperg_5.Items.Count - 1
            zeigerg_5.Items.Add(Temperg_5.Items(Zeilen).ToString)
        Next Zeilen
        For Zeilen = 0 To Temperg_6.Items.Count - 1
            zeigerg_6.Items.Add(Temperg_6.Items(Zeilen).ToString)
        Next Zeilen
        For Zeilen = 0 To Temperg_7.Items.Count - 1
            zeigerg_7.Items.Add(Temperg_7.Items(Zeilen).ToString)
        Next Zeilen
        For Zeilen = 0 To Temperg_8.Items.Count - 1
            zeigerg_8.Items.Add(Temperg_8.Items(Zeilen).ToString)
        Next Zeilen
        For Zeilen = 0 To Temperg_9.Items.Count - 1
            zeigerg_9.Items.Add(Temperg_9.Items(Zeilen).ToString)
        Next Zeilen
        For Zeilen = 0 To Temperg_10.Items.Count - 1
            zeigerg_10.Items.Add(Temperg_10.Items(Zeilen).ToString)
        Next Zeilen
        For Zeilen = 0 To Temperg_11.Items.Count - 1
            zeigerg_11.Items.Add(Temperg_11.Items(Zeilen).ToString)
        Next Zeilen
        For Zeilen = 0 To Temperg_12.Items.Count - 1
            zeigerg_12.Items.Add(Temperg_12.Items(Zeilen).ToString)
        Next Zeilen
        For Zeilen = 0 To Temperg_13.Items.Count - 1
            zeigerg_13.Items.Add(Temperg_13.Items(Zeilen).ToString)
        Next Zeilen
        For Zeilen = 0 To Temperg_14.Items.Count - 1
            zeigerg_14.Items.Add(Temperg_14.Items(Zeilen).ToString)
        Next Zeilen
        For Zeilen = 0 To Temperg_15.Items.Count - 1
            zeigerg_15.Items.Add(Temperg_15.Items(Zeilen).ToString)
        Next Zeilen

        For Zeilen = 0 To Temperg_16.Items.Count - 1
            zeigerg_16.Items.Add(Temperg_16.Items(Zeilen).ToString)
        Next Zeilen
        For Zeilen = 0 To Temperg_17.Items.Count - 1
            zeigerg_17.Items.Add(Temperg_17.Items(Zeilen).ToString)
        Next Zeilen
        For Zeilen = 0 To Temperg_18.Items.Count - 1
            zeigerg_18.Items.Add(Temperg_18.Items(Zeilen).ToString)
        Next Zeilen
        For Zeilen = 0 To Temperg_19.Items.Count - 1
            zeigerg_19.Items.Add(Temperg_19.Items(Zeilen).ToString)
        Next Zeilen
        For Zeilen = 0 To Temperg_20.Items.Count - 1
            zeigerg_20.Items.Add(Temperg_20.Items(Zeilen).ToString)
        Next Zeilen
        For Zeilen = 0 To Temperg_21.Items.Count - 1
            zeigerg_21.Items.Add(Temperg_21.Items(Zeilen).ToString)
        Next Zeilen
        For Zeilen = 0 To Temperg_22.Items.Count - 1
            zeigerg_22.Items.Add(Temperg_22.Items(Zeilen).ToString)
        Next Zeilen
        For Zeilen = 0 To Temperg_23.Items.Count - 1
            zeigerg_23.Items.Add(Temperg_23.Items(Zeilen).ToString)
        Next Zeilen
        For Zeilen = 0 To Temperg_24.Items.Count - 1
            zeigerg_24.Items.Add(Temperg_24.Items(Zeilen).ToString)
        Next Zeilen
        For Zeilen = 0 To Temperg_25.Items.Count - 1
            zeigerg_25.Items.Add(Temperg_25.Items(Zeilen).ToString)
        Next Zeilen
        For Zeilen = 0 To Temperg_26.Items.Count - 1
            zeigerg_26.Items.Add(Temperg_26.Items(Zeilen).ToString)
        Next Zeilen
        For Zeilen = 0 To Temperg_27.Items.Count - 1
            zeigerg_27.Items.Add(Temperg_27.Items(Zeilen).ToString)
        Next Zeilen

        'ZEIGER

        For Zeilen = 0 To TempEintritt.Items.Count - 1
            dummy = TempEintritt.Items(Zeilen).ToString
            ' The entry and exit lists are copied the same way, with one trace line per entry.
            zeigerg_tempeintritt.Items.Add(dummy)
            UTILITYDebugAusgabe(TW, "Eintritt, TempEintritt.Items(" & Zeilen & ") : " & dummy & " |Eintritt", 1)
        Next Zeilen
        UTILITYDebugAusgabe(TW, "--", 1)

        For Zeilen = 0 To TempAustritt.Items.Count - 1
            dummy = TempAustritt.Items(Zeilen).ToString
            zeigerg_tempaustritt.Items.Add(dummy)
            UTILITYDebugAusgabe(TW, "Austritt, TempAustritt.Items(" & Zeilen & ") : " & dummy & " |Austritt", 1)
        Next Zeilen
        UTILITYDebugAusgabe(TW, "--", 1)


        'Labels___________________________________________________________________________________
        zeigerg_TempergLabel_0.Text = TempergLabel_0.Text
        ' The label texts are copied as they stand: 0 is the result count, 1 the design pressure,
        ' 2 the given stage in class mode, and 3 the ASME table type or "-NO-". TempergLabel_4 is
        ' not set by this method.
        zeigerg_TempergLabel_1.Text = TempergLabel_1.Text
        zeigerg_TempergLabel_2.Text = TempergLabel_2.Text
        zeigerg_TempergLabel_3.Text = TempergLabel_3.Text
        zeigerg_TempergLabel_4.Text = TempergLabel_4.Text

        UTILITYDebugAusgabe(TW, "TempergLabel_0.Text : " & TempergLabel_0.Text & " |Stueckzahl", 1)
        UTILITYDebugAusgabe(TW, "TempergLabel_1.Text : " & TempergLabel_1.Text & " |Auslegungsdruck in barg (Eingabe)", 1)
        UTILITYDebugAusgabe(TW, "TempergLabel_2.Text : " & TempergLabel_2.Text & " |", 1)
        UTILITYDebugAusgabe(TW, "TempergLabel_3.Text : " & TempergLabel_3.Text & " |ASME Tabellentyp", 1)
        UTILITYDebugAusgabe(TW, "TempergLabel_4.Text : " & TempergLabel_4.Text & " |", 1)

BERECHGLOBAL_WEITER:
        ' Every exit, whether normal or by GoTo, reaches this label and logs stage 99 before
        ' returning.
        Utility_ErrPos = "99:BerechGlobal"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]")
    End Sub
    ''' <summary>
    ''' Sizing for the second layout (RB2_1, form2_iausleg(1) = -1): BerechGlobal's steps against the
    ''' given stage (form2_ds_druckstufe / form2_ds_class in TempergLabel_2), with ASMEDat1, WSTNRDat1
    ''' and MinDruck1 in place of ASMEDat, WSTNRDat and MinDruck, and no class worked out from a
    ''' design pressure and temperature.
    ''' </summary>
    Private Sub BerechGlobal1(TW As TextWriterTraceListener, ByRef BerechFehler As Integer)
        ' BerechFehler is passed straight through by reference, so the caller sees whatever code
        ' BerechGlobal sets.
        BerechGlobal(TW, BerechFehler, True)
    End Sub
End Class
