' Runs the final sizing calculation for the form in two calls to P0100_SMBerechnen.SMBerechnen and
' stores the results in the shared GlobalBufferV4.bau record. The first call (was = 3) returns
' only the calculated mass and volume flow, which are converted per medium into the nameplate norm
' flow. The second call (was = 2) fills every result argument, and those are then copied into the
' form9_ and Geometrie_ fields. Toolbar buttons 3 and 4 are disabled at the start and enabled
' again only when both calls return something other than 1, while trace output goes to a text file
' that is deleted afterwards unless debug logging is switched on.
Partial Public Class smdaten1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing. Its input comes from Module1.AlleWerteAufbereiten
    ''' and GlobalBufferV4.bau, and its output goes back into GlobalBufferV4.bau and the enabled
    ''' state of the two toolbar buttons.
    ''' </summary>
    Private Sub SM_Berechnen2()

        ' The wert, vorgabe and zusatz locals form the input set that both SMBerechnen calls
        ' receive in the same positions. The long run of other Single locals are the result slots
        ' that only the second call is given.
        Dim wert01, wert02, wert03 As Single
        Dim peigengegendruck_status As Integer
        Dim wert04, wert05, wert06, wert07, wert08, wert09, wert10, wert11, wert12, wert13, wert14, wert15 As Single
        Dim wert16, wert17, wert18, wert19, wert20, wert21, wert22, wert23, wert24, wert25, wert26, wert27 As Single
        Dim wert28, wert29, wert30, wert31, wert32, wert33, wert34, wert35, wert36 As Single
        Dim vorgabe1, vorgabe2 As Single
        Dim status_rueckgabe As Integer
        Dim vorh_querschnitt, erf_querschnitt, drohr_eintritt, drohr_austritt As Single
        Dim iclass_e, iclass_a, baumass_a, baumass_b, baumass_c, baumass_s As Single
        Dim masse_lbs, masse_kg, qmrech, qvrech As Single
        Dim rechn_alpha, wirkl_massenstrom, wirkl_volumenstrom, wirkl_alpha As Single
        Dim ueberdruck_eintritt, max_zeta_eintritt, max_le_de_eintritt, max_le_eintritt, ueberdruck_austritt As Single
        Dim reaktionsk_eintritt, reaktionsk_austritt As Single
        Dim lwaa, lpaa, lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000 As Single
        Dim lwa500, lwa1000, lwa2000, lwa4000, lwa8000 As Single
        Dim lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000 As Single
        Dim lp30, lp1, pwl, pslr As Single
        Dim druckverl_eintritt_b, druckverl_eintritt_p, teintritt_sattdampf As Single
        Dim zeta_eintritt, zeta_austritt, ta, formel As Single
        Dim pa_berechnet, te_berechnet, pamax_b_20 As Single
        Dim zusatz1, zusatz2, zusatz3, zusatz4 As Single
        Dim f01, f02, f03, f04, f05, f06, f07, f08, f09, f10 As Single
        Dim f11, f12, f13, f14, f15, f16, f17, f18, f19, f20 As Single
        Dim a0api_zoll, a0ist_zoll, lp30At, lp1At As Single
        Dim cursor_alt As System.Windows.Forms.Cursor
        Dim rueckgabe, was, unterfall, hilfswert As Integer
        Dim ergebnis_hilf, molmasse_luft, molares_normvolumen, unbelegt As Single
        ' String and integer result slots start as empty and 0, and unassigned Single locals start
        ' at 0. A result the second call does not set is therefore copied to the buffer as empty
        ' or 0 rather than left over from an earlier run.
        Dim f650_bereich As String = ""
        Dim f650_formel89 As String = ""
        Dim dn_eintritt_z As String = ""
        Dim dn_austritt_z As String = ""
        Dim baumass_a_z As String = ""
        Dim baumass_b_z As String = ""
        Dim baumass_c_z As String = ""
        Dim baumass_s_z As String = ""
        Dim flaechenvergleich As Integer = 0

        ' Each stage overwrites Utility.Utility_ErrPos with its own marker, so after an exception
        ' the variable shows the last stage that was reached.
        Utility.Utility_ErrPos = "00:SM_Berechnen2"

        ' Ausgabe Text Datei
        Dim debugListener As TextWriterTraceListener = Nothing
        Dim debugDatei As String = ""
        ' The empty Catch makes the trace file optional: if the path lookup or file creation
        ' fails, debugListener stays Nothing and the calculation still runs.
        Try
            debugDatei = [Global].Global_SM_Berechnen2
            ' File.CreateText creates the file or overwrites an existing one, so each run starts a
            ' fresh trace.
            debugListener = New TextWriterTraceListener(System.IO.File.CreateText(debugDatei))
            Debug.Listeners.Add(debugListener)
        Catch ex As Exception
        End Try

        ' The Finally part of this block always detaches and closes the trace listener, whether
        ' the calculation finishes or throws.
        Try
        Utility.Utility_ErrPos = "01:SM_Berechnen2"
        ' The previous cursor is saved here and restored at the very end of the method, after the
        ' Try block.
        cursor_alt = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Utility.Utility_ErrPos = "02:SM_Berechnen2"
        ' AlleWerteAufbereiten is handed all input slots once, and both SMBerechnen calls reuse
        ' them. vorgabe1 and vorgabe2 are set back to 0 before each call, so whatever this call
        ' leaves in them is not what the calculation receives.
        Module1.AlleWerteAufbereiten("SM_Berechnen2", wert01, wert02, wert03, wert04, wert05, wert06, wert07, wert08, wert09, wert10, wert11, wert12, wert13, wert14, wert15, wert16, wert17, wert18, wert19, wert20, wert21, wert22, wert23, wert24, wert25, wert26, wert27, wert28, wert29, wert30, wert31, wert32, wert33, wert34, wert35, wert36, vorgabe1, vorgabe2, zusatz1, zusatz2, zusatz3, zusatz4)

        Utility.Utility_ErrPos = "03:SM_Berechnen2"
        ' The buttons are disabled before any calculation. A pass that returns 1, or an exception,
        ' therefore leaves them disabled, because only the end of a successful second pass turns
        ' them back on.
        GlobalBufferV4.bau.form1_iEndauslegung_OK = 0
        ToolBarButton3.Enabled = CBool(GlobalBufferV4.bau.form1_iEndauslegung_OK)
        ToolBarButton4.Enabled = CBool(GlobalBufferV4.bau.form1_iEndauslegung_OK)

        ' Pass 1 (was = 3) only needs qmrech and qvrech. All other result slots get MDEF,
        ' empty strings or 0, so nothing from this pass lands in the local result
        ' variables.
        was = 3
        ' unterfall, hilfswert, vorgabe1, vorgabe2 and ergebnis_hilf are control inputs of
        ' SMBerechnen and are zeroed for this pass.
        unterfall = 0
        hilfswert = 0
        vorgabe1 = 0
        vorgabe2 = 0
        ergebnis_hilf = 0

        Utility.UTILITYDebugAusgabe(debugListener, "*****************************************", 0, 0, 0)
        Utility.UTILITYDebugAusgabe(debugListener, "Form14.SM_Berechnen2", 0, 0, 0)
        Utility.UTILITYDebugAusgabe(debugListener, "Normbedingungen fuer Typenschild bestimmen", 0, 0, 0)
        Utility.UTILITYDebugAusgabe(debugListener, "was = 3 = Rueckgabe von qmrech und qvrech", 0, 0, 0)
        Utility.UTILITYDebugAusgabe(debugListener, "*****************************************", 0, 0, 0)

        Utility.Utility_ErrPos = "04:SM_Berechnen2"
        ' In this pass, qmrech and qvrech are the only result slots bound to local variables. The
        ' other output positions get MDEF, empty strings or 0, as the preceding comment describes.
        rueckgabe = P0100_SMBerechnen.SMBerechnen(debugListener, SM_Info, was, unterfall, GlobalBufferV4.bau.form2_ZetaAktiviert, GlobalBufferV4.bau.form2_SchallAktiviert, GlobalBufferV4.bau.form2_schallnorm, GlobalBufferV4.bau.form2_schallnorm1, GlobalBufferV4.bau.form2_schallnorm2, GlobalBufferV4.bau.form2_schallnorm3, GlobalBufferV4.bau.form1_iSortiment, GlobalBufferV4.bau.form2_iregelwerk, GlobalBufferV4.bau.form2_imedium, hilfswert, vorgabe1, vorgabe2, ergebnis_hilf, GlobalBufferV4.bau.form2_u_visco, zusatz1, zusatz2, zusatz3, zusatz4,
            wert01, wert02, wert03, wert04, wert05, wert06, wert07, wert08, wert09, wert10, wert11, wert12, wert13, wert14, wert15, wert16, wert17, wert18, wert19, wert20, wert21, wert22, wert23, wert24, wert25, wert26, wert27, wert28, wert29, wert30, wert31, wert32, wert33, wert34, wert35, wert36,
            GlobalBufferV4.bau.form28_bmethode, GlobalBufferV4.bau.form28_bmethodewas, GlobalBufferV4.bau.form1_VentilMenge, GlobalBufferV4.bau.form1_VentilHaube, GlobalBufferV4.bau.form1_VentilDS, GlobalBufferV4.bau.form1_VentilSKB, GlobalBufferV4.bau.form1_Ventiliwahl, GlobalBufferV4.bau.form1_Ventilifeld,
            status_rueckgabe, peigengegendruck_status, a0api_zoll, a0ist_zoll, qmrech, qvrech,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            "", "", "", "", "", "", "", "", 0, MDEF, MDEF)

        ' A return value of 1 skips the nameplate conversion, the second pass and the copying of
        ' results, leaving the buttons disabled and the buffer fields unchanged.
        If rueckgabe <> 1 Then
            Utility.Utility_ErrPos = "05:SM_Berechnen2"
            ' These three values are only consumed by the UnitUmrechnen1 call in the medium 1
            ' branch. unbelegt is passed as MDEF.
            molmasse_luft = 28.96F
            unbelegt = MDEF
            molares_normvolumen = GlobalBufferV4.bau.form2_MolaresNormvolumen

            ' Media 1 to 3 are the mass-flow cases and log qmrech. Media 4 to 6 use qvrech
            ' instead.
            If GlobalBufferV4.bau.form2_imedium = 1 Or GlobalBufferV4.bau.form2_imedium = 2 Or GlobalBufferV4.bau.form2_imedium = 3 Then
                Utility.UTILITYDebugAusgabe(debugListener, "~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~", 0, 0, 0)
                Utility.UTILITYDebugAusgabe(debugListener, "Typenschild Angaben auf dem Ausdruck     ", 0, 0, 0)
                Utility.UTILITYDebugAusgabe(debugListener, "qmrech                       [kg/h   ] : " & Utility.UTILITYMyFormat(qmrech, 20) & " |mit overpressure in % =" & CStr(10.0F), 1, 1, 0)
            End If

            ' Only one norm field is written per medium: form9_rechn_massenstrom_norm for media 1
            ' to 3, and form9_rechn_volumenstrom_norm for media 4 to 6. For any other medium
            ' value, neither field is touched and both keep their previous contents.
            If GlobalBufferV4.bau.form2_imedium = 1 Then
                Einheiten.UNITGruppe = 16
                Einheiten.UNITEinheit = 1
                Einheiten.UNITEinheitNeu = 13
                Einheiten.UNITWert = qmrech
                ' Medium 1 uses UnitUmrechnen1, which, unlike the plain UnitUmrechnen in the other
                ' branches, also receives the molar mass, the molar norm volume and the input
                ' values wert13 and wert14.
                Einheiten.UNITRcode = Einheiten.UnitUmrechnen1("Form14.05:SM_Berechnen2", Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis, molmasse_luft, molares_normvolumen, unbelegt, wert13, wert14)
                ' An MDEF conversion result is turned into 0 before formatting, so the stored norm
                ' flow is 0 rather than the marker value.
                If Einheiten.UNITErgebnis = MDEF Then Einheiten.UNITErgebnis = 0
                ' UnitAufbereiten formats the result into the string Einheiten.UNITra using
                ' Utility.Utility_sdecimal, and the next line parses that string back. The value
                ' stored for medium 1 is therefore the formatted number, not the raw conversion
                ' result.
                Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
                Einheiten.UNITErgebnis = CSng(Einheiten.UNITra)
                GlobalBufferV4.bau.form9_rechn_massenstrom_norm = Einheiten.UNITErgebnis
            ElseIf GlobalBufferV4.bau.form2_imedium = 2 Then
                Einheiten.UNITGruppe = 7
                Einheiten.UNITEinheit = 1
                Einheiten.UNITEinheitNeu = 4
                Einheiten.UNITWert = qmrech
                Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
                GlobalBufferV4.bau.form9_rechn_massenstrom_norm = Einheiten.UNITErgebnis
            ElseIf GlobalBufferV4.bau.form2_imedium = 3 Then
                Einheiten.UNITGruppe = 7
                Einheiten.UNITEinheit = 1
                Einheiten.UNITEinheitNeu = 4
                Einheiten.UNITWert = qmrech
                Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
                GlobalBufferV4.bau.form9_rechn_massenstrom_norm = Einheiten.UNITErgebnis
            ElseIf GlobalBufferV4.bau.form2_imedium = 4 Or GlobalBufferV4.bau.form2_imedium = 5 Or GlobalBufferV4.bau.form2_imedium = 6 Then
                Einheiten.UNITGruppe = 8
                Einheiten.UNITEinheit = 1
                Einheiten.UNITEinheitNeu = 8
                Einheiten.UNITWert = qvrech
                Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
                GlobalBufferV4.bau.form9_rechn_volumenstrom_norm = Einheiten.UNITErgebnis
            End If

            ' The unit label printed here is whatever Einheiten.UNITText holds after the
            ' conversion above. It is padded with spaces and cut to exactly 7 characters to keep
            ' the log columns aligned.
            If GlobalBufferV4.bau.form2_imedium = 1 Or GlobalBufferV4.bau.form2_imedium = 2 Or GlobalBufferV4.bau.form2_imedium = 3 Then
                Utility.UTILITYDebugAusgabe(debugListener, "form9_rechn_massenstrom_norm [" & Mid(Einheiten.UNITText & Space(7), 1, 7) & "] : " & Utility.UTILITYMyFormat(Einheiten.UNITErgebnis, 20) & " |mit overpressure in % =" & CStr(10.0F), 1, 1, 0)
                Utility.UTILITYDebugAusgabe(debugListener, "~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~", 0, 0, 0)
            End If

            ' The same control inputs are zeroed again, so the second call starts from the same
            ' values as the first, regardless of what the first call did with them.
            was = 2
            unterfall = 0
            hilfswert = 0
            vorgabe1 = 0
            vorgabe2 = 0
            ergebnis_hilf = 0

            Utility.UTILITYDebugAusgabe(debugListener, "******************************", 0, 0, 0)
            Utility.UTILITYDebugAusgabe(debugListener, "Form14.SM_Berechnen2", 0, 0, 0)
            Utility.UTILITYDebugAusgabe(debugListener, "was = 2 = Normale Endauslegung", 0, 0, 0)
            Utility.UTILITYDebugAusgabe(debugListener, "******************************", 0, 0, 0)

            Utility.Utility_ErrPos = "06:SM_Berechnen2"
            ' Unlike pass 1, every result position is bound to a local here. qmrech and qvrech are
            ' passed again, and the values this call leaves in them are the ones stored in
            ' form9_rechn_massenstrom and form9_rechn_volumenstrom.
            rueckgabe = P0100_SMBerechnen.SMBerechnen(debugListener, SM_Info, was, unterfall, GlobalBufferV4.bau.form2_ZetaAktiviert, GlobalBufferV4.bau.form2_SchallAktiviert, GlobalBufferV4.bau.form2_schallnorm, GlobalBufferV4.bau.form2_schallnorm1, GlobalBufferV4.bau.form2_schallnorm2, GlobalBufferV4.bau.form2_schallnorm3, GlobalBufferV4.bau.form1_iSortiment, GlobalBufferV4.bau.form2_iregelwerk, GlobalBufferV4.bau.form2_imedium, hilfswert, vorgabe1, vorgabe2, ergebnis_hilf, GlobalBufferV4.bau.form2_u_visco, zusatz1, zusatz2, zusatz3, zusatz4,
                wert01, wert02, wert03, wert04, wert05, wert06, wert07, wert08, wert09, wert10, wert11, wert12, wert13, wert14, wert15, wert16, wert17, wert18, wert19, wert20, wert21, wert22, wert23, wert24, wert25, wert26, wert27, wert28, wert29, wert30, wert31, wert32, wert33, wert34, wert35, wert36,
                GlobalBufferV4.bau.form28_bmethode, GlobalBufferV4.bau.form28_bmethodewas, GlobalBufferV4.bau.form1_VentilMenge, GlobalBufferV4.bau.form1_VentilHaube, GlobalBufferV4.bau.form1_VentilDS, GlobalBufferV4.bau.form1_VentilSKB, GlobalBufferV4.bau.form1_Ventiliwahl, GlobalBufferV4.bau.form1_Ventilifeld,
                status_rueckgabe, peigengegendruck_status, a0api_zoll, a0ist_zoll, qmrech, qvrech,
                vorh_querschnitt, erf_querschnitt, drohr_eintritt, drohr_austritt, iclass_e, iclass_a, baumass_a, baumass_b, baumass_c, baumass_s, masse_lbs, masse_kg,
                rechn_alpha, wirkl_massenstrom, wirkl_volumenstrom, wirkl_alpha, ueberdruck_eintritt, max_zeta_eintritt, max_le_de_eintritt, max_le_eintritt, ueberdruck_austritt, reaktionsk_eintritt, reaktionsk_austritt,
                lwaa, lpaa, lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000, lwa500, lwa1000, lwa2000, lwa4000, lwa8000, lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000,
                lp30, lp1, pwl, pslr, druckverl_eintritt_b, druckverl_eintritt_p, teintritt_sattdampf, zeta_eintritt, zeta_austritt, ta, formel, pa_berechnet, te_berechnet, pamax_b_20,
                f01, f02, f03, f04, f05, f06, f07, f08, f09, f10, f11, f12, f13, f14, f15, f16, f17, f18, f19, f20,
                f650_bereich, f650_formel89, dn_eintritt_z, dn_austritt_z, baumass_a_z, baumass_b_z, baumass_c_z, baumass_s_z, flaechenvergleich, lp30At, lp1At)

            Utility.Utility_ErrPos = "07:SM_Berechnen2"
            ' The results are copied into the shared buffer even when this second call returns 1.
            ' Only the button state below depends on that return value.
            GlobalBufferV4.bau.form9_VentilDurchFlaechenvergleich = flaechenvergleich
            GlobalBufferV4.bau.form9_vorh_querschnitt_a0api_zoll = a0api_zoll
            GlobalBufferV4.bau.form9_vorh_querschnitt_a0ist_zoll = a0ist_zoll
            GlobalBufferV4.bau.form9_peigengegendruck_status = peigengegendruck_status
            GlobalBufferV4.bau.form9_vorh_querschnitt = vorh_querschnitt
            GlobalBufferV4.bau.form9_erf_querschnitt = erf_querschnitt
            GlobalBufferV4.bau.form9_rechn_massenstrom = qmrech
            GlobalBufferV4.bau.form9_rechn_volumenstrom = qvrech
            GlobalBufferV4.bau.form9_rechn_alphawert = rechn_alpha
            GlobalBufferV4.bau.form9_wirkl_massenstrom = wirkl_massenstrom
            GlobalBufferV4.bau.form9_wirkl_volumenstrom = wirkl_volumenstrom
            GlobalBufferV4.bau.form9_wirkl_alphawert = wirkl_alpha
            GlobalBufferV4.bau.form9_ueberdruck_eintritt = ueberdruck_eintritt
            GlobalBufferV4.bau.form9_max_zeta_eintritt = max_zeta_eintritt
            GlobalBufferV4.bau.form9_max_le_de_eintritt = max_le_de_eintritt
            GlobalBufferV4.bau.form9_max_le_eintritt = max_le_eintritt
            GlobalBufferV4.bau.form9_drohr_eintritt = drohr_eintritt
            GlobalBufferV4.bau.form9_drohr_austritt = drohr_austritt
            GlobalBufferV4.bau.form9_ueberdruck_austritt = ueberdruck_austritt
            GlobalBufferV4.bau.form9_pamax_b_20 = pamax_b_20
            GlobalBufferV4.bau.form9_reaktionsk_eintritt = reaktionsk_eintritt
            GlobalBufferV4.bau.form9_reaktionsk_austritt = reaktionsk_austritt
            GlobalBufferV4.bau.form9_lwaa = lwaa
            GlobalBufferV4.bau.form9_lpaa = lpaa
            GlobalBufferV4.bau.form9_lwi = lwi
            GlobalBufferV4.bau.form9_lwi500 = lwi500
            GlobalBufferV4.bau.form9_lwi1000 = lwi1000
            GlobalBufferV4.bau.form9_lwi2000 = lwi2000
            GlobalBufferV4.bau.form9_lwi4000 = lwi4000
            GlobalBufferV4.bau.form9_lwi8000 = lwi8000
            GlobalBufferV4.bau.form9_lwa500 = lwa500
            GlobalBufferV4.bau.form9_lwa1000 = lwa1000
            GlobalBufferV4.bau.form9_lwa2000 = lwa2000
            GlobalBufferV4.bau.form9_lwa4000 = lwa4000
            GlobalBufferV4.bau.form9_lwa8000 = lwa8000
            GlobalBufferV4.bau.form9_lwaa500 = lwaa500
            GlobalBufferV4.bau.form9_lwaa1000 = lwaa1000
            GlobalBufferV4.bau.form9_lwaa2000 = lwaa2000
            GlobalBufferV4.bau.form9_lwaa4000 = lwaa4000
            GlobalBufferV4.bau.form9_lwaa8000 = lwaa8000
            GlobalBufferV4.bau.form9_lp30 = lp30
            GlobalBufferV4.bau.form9_lp1 = lp1
            GlobalBufferV4.bau.form9_lp30At = lp30At
            GlobalBufferV4.bau.form9_lp1At = lp1At
            GlobalBufferV4.bau.form9_pwl = pwl
            GlobalBufferV4.bau.form9_pslr = pslr
            GlobalBufferV4.bau.form9_druckverl_eintritt_b = druckverl_eintritt_b
            GlobalBufferV4.bau.form9_druckverl_eintritt_p = druckverl_eintritt_p
            GlobalBufferV4.bau.form9_teintritt_sattdampf = teintritt_sattdampf
            GlobalBufferV4.bau.form9_zeta_eintritt = zeta_eintritt
            GlobalBufferV4.bau.form9_zeta_austritt = zeta_austritt
            GlobalBufferV4.bau.form9_ta = ta
            GlobalBufferV4.bau.form9_formel = formel
            ' pa_berechnet and te_berechnet go into the EndAus_ fields, not form9_ fields, unlike
            ' their neighbours.
            GlobalBufferV4.bau.EndAus_pa_berechnet = pa_berechnet
            GlobalBufferV4.bau.EndAus_te_berechnet = te_berechnet
            GlobalBufferV4.bau.form9_f01 = f01
            GlobalBufferV4.bau.form9_f02 = f02
            GlobalBufferV4.bau.form9_f03 = f03
            GlobalBufferV4.bau.form9_f04 = f04
            GlobalBufferV4.bau.form9_f05 = f05
            GlobalBufferV4.bau.form9_f06 = f06
            GlobalBufferV4.bau.form9_f07 = f07
            GlobalBufferV4.bau.form9_f08 = f08
            GlobalBufferV4.bau.form9_f09 = f09
            GlobalBufferV4.bau.form9_f10 = f10
            GlobalBufferV4.bau.form9_f11 = f11
            GlobalBufferV4.bau.form9_f12 = f12
            GlobalBufferV4.bau.form9_f13 = f13
            GlobalBufferV4.bau.form9_f14 = f14
            GlobalBufferV4.bau.form9_f15 = f15
            GlobalBufferV4.bau.form9_f16 = f16
            GlobalBufferV4.bau.form9_f17 = f17
            GlobalBufferV4.bau.form9_f18 = f18
            GlobalBufferV4.bau.form9_f19 = f19
            GlobalBufferV4.bau.form9_f20 = f20
            GlobalBufferV4.bau.form9_f650_bereich = f650_bereich
            GlobalBufferV4.bau.form9_f650_formel89 = f650_formel89
            ' The inlet and outlet pipe values are stored twice: in form9_drohr_eintritt and
            ' form9_drohr_austritt above, and in the Geometrie_ fields here.
            GlobalBufferV4.bau.Geometrie_dn_eintritt_m = drohr_eintritt
            GlobalBufferV4.bau.Geometrie_dn_austritt_m = drohr_austritt
            GlobalBufferV4.bau.Geometrie_iclass_e = iclass_e
            GlobalBufferV4.bau.Geometrie_iclass_a = iclass_a
            GlobalBufferV4.bau.Geometrie_baumass_a_m = baumass_a
            ' The as dimension has no result slot in SMBerechnen, so its metric field is set to
            ' MDEF and its text field to an empty string.
            GlobalBufferV4.bau.Geometrie_baumass_as_m = MDEF
            GlobalBufferV4.bau.Geometrie_baumass_b_m = baumass_b
            GlobalBufferV4.bau.Geometrie_baumass_c_m = baumass_c
            GlobalBufferV4.bau.Geometrie_baumass_s_m = baumass_s
            GlobalBufferV4.bau.Geometrie_masse_lbs = masse_lbs
            GlobalBufferV4.bau.Geometrie_masse_kg = masse_kg
            GlobalBufferV4.bau.Geometrie_dn_eintritt_z = dn_eintritt_z
            GlobalBufferV4.bau.Geometrie_dn_austritt_z = dn_austritt_z
            GlobalBufferV4.bau.Geometrie_baumass_a_z = baumass_a_z
            GlobalBufferV4.bau.Geometrie_baumass_as_z = ""
            GlobalBufferV4.bau.Geometrie_baumass_b_z = baumass_b_z
            GlobalBufferV4.bau.Geometrie_baumass_c_z = baumass_c_z
            GlobalBufferV4.bau.Geometrie_baumass_s_z = baumass_s_z

            ' These summary lines read their values back from the buffer fields just written, so
            ' they show exactly what was stored.
            Utility.UTILITYDebugAusgabe(debugListener, " ", 0, 0, -1)
            Utility.UTILITYDebugAusgabe(debugListener, "##################################", 0, 0, -1)
            Utility.UTILITYDebugAusgabe(debugListener, "## Ergebnisse gewaehltes Ventil ##", 0, 0, -1)
            Utility.UTILITYDebugAusgabe(debugListener, "##################################", 0, 0, -1)
            Utility.UTILITYDebugAusgabe(debugListener, "a0api_zoll   [inch2    ] : " & Utility.UTILITYMyFormat(GlobalBufferV4.bau.form9_vorh_querschnitt_a0api_zoll, 20) & " |Aus Datenbestand des gewaehlten Ventils", 0, 0, 0)
            Utility.UTILITYDebugAusgabe(debugListener, "a0ist_zoll   [inch2    ] : " & Utility.UTILITYMyFormat(GlobalBufferV4.bau.form9_vorh_querschnitt_a0ist_zoll, 20) & " |Aus Datenbestand des gewaehlten Ventils", 0, 0, 0)
            ' The cross-sections are held in square metres and scaled by 1,000,000 for the mm² log
            ' column. For example, 0.0012 m² is printed as 1200.
            Utility.UTILITYDebugAusgabe(debugListener, "a0           [mm2      ] : " & Utility.UTILITYMyFormat(GlobalBufferV4.bau.form9_vorh_querschnitt * 1000000.0F, 20) & " |Vorhandener Querschnitt", 0, 0, 0)
            Utility.UTILITYDebugAusgabe(debugListener, "a0_erf       [mm2      ] : " & Utility.UTILITYMyFormat(GlobalBufferV4.bau.form9_erf_querschnitt * 1000000.0F, 20) & " |Erforderlicher Qerschnitt", 0, 0, 0)
            ' flaechenvergleich is the integer the second call returned and was copied above into
            ' form9_VentilDurchFlaechenvergleich. Only the value 1 adds this info line.
            If flaechenvergleich = 1 Then Utility.UTILITYDebugAusgabe(debugListener, "INFO : Iteration in A_QM wurde verlassen da der Flaechenvergleich (a0 = a0_erf) OK ist.", 0, 0, -1)
            Utility.UTILITYDebugAusgabe(debugListener, "##################################", 0, 0, -1)

            ' This checks the return value of the second call. A return of 1 here keeps the
            ' buttons disabled even though the results were already stored.
            If rueckgabe <> 1 Then
                Utility.Utility_ErrPos = "08:SM_Berechnen2"
                ' -1 is the value that makes CBool yield True. CBool(0) gives False, so the state
                ' 0 set at the start keeps the buttons disabled.
                GlobalBufferV4.bau.form1_iEndauslegung_OK = -1
                ToolBarButton3.Enabled = CBool(GlobalBufferV4.bau.form1_iEndauslegung_OK)
                ToolBarButton4.Enabled = CBool(GlobalBufferV4.bau.form1_iEndauslegung_OK)
            End If
        End If

        Finally
        ' Marks the cleanup stage. An exception raised in it would otherwise be reported under the
        ' last calculation marker.
        Utility.Utility_ErrPos = "99:SM_Berechnen2"
        ' The empty Catch absorbs any failure while detaching the listener, including the
        ' exception raised when debugListener is Nothing because the trace file could not be
        ' created.
        Try
            debugListener.Flush()
            Debug.Listeners.Remove(debugListener)
            debugListener.Close()
        Catch ex As Exception
        End Try
        End Try

        ' When debug logging is off, the trace file is deleted after each run, so it exists only
        ' while the method is running. This step and the cursor restore run only when the Try
        ' block finished without an exception.
        If Utility.Utility_DebugLog = 0 Then
            If Utility.UTILITYFindeDatei(debugDatei, "") Then Kill(debugDatei)
        End If

        ' Puts back the cursor saved before the wait cursor was shown.
        System.Windows.Forms.Cursor.Current = cursor_alt

    End Sub

End Class
