' Runs one safety-valve calculation. It turns the caller's many inputs into the internal settings
' the two calculation stages expect, calls the stage chosen by was, and converts that stage's
' results into output units. Control runs in a fixed order: debug-logging setup, lift-blocking
' mode, pipe-resistance switch, rule-set texts and viscosity unit, fixed overrides for the
' nameplate modes 3 and 5, then SM_P1 for was = 1 or SM_P2 for was 2 to 6. Every early exit jumps
' to the Rücksprung label, so the shared Utility_DebugLog setting is restored before returning.
' Numeric results reach the caller through the ByRef parameters. The return value only signals
' completion (0) or a stage error (1).
Partial Module P0100_SMBerechnen
    'Hauptroutine zur Berechnung des Sicherheitsventils
    'was:
    '1 = Erstberechnung (Düse oder Ventil unbekannt)
    '2 = Auslegung mit Eingabe des Sicherheitsventils oder der Düse
    '3 = Typenschildberechnung 
    'ZetaAktiviert:
    '0 = Nein
    '-1 = Rohrleitungswiederstand wird berücksichtigt
    'sortiment:
    '1 = National Board Zertifikat | ANSI-Anschluß | API 526 vom 02.1984
    '2 = National Board Zertifikat | ANSI-Anschluß | API 526 vom 04.2009

    Public Function SMBerechnen(ByVal TW As System.Diagnostics.TextWriterTraceListener,
                          ByVal Info() As String,
                          ByVal was As Integer,
                          ByVal aktion As Integer,
                          ByVal ZetaAktiviert As Integer,
                          ByVal SchallAktiviert As Integer,
                          ByVal schallnorm As Integer,
                          ByVal schallnorm1 As Integer,
                          ByVal schallnorm2 As Integer,
                          ByVal schallnorm3 As Integer,
                          ByVal sortiment As Single,
                          ByVal iregelwerk As Integer,
                          ByVal medium_art As Single,
                          ByVal HubblockGewaehlt As Integer,
                          ByVal qmerfblock As Single,
                          ByVal qverfblock As Single,
                          ByRef HubblockInMM As Single,
                          ByVal ivisko_einheit As Integer,
                          ByVal te_design As Single,
                          ByVal ta_design As Single,
                          ByVal pe_design As Single,
                          ByVal pa_design As Single,
                          ByVal pansprech As Single,
                          ByVal pberechnen As Single,
                          ByVal peigengegendruck As Single,
                          ByVal pgegen_kon As Single,
                          ByVal pgegen_var As Single,
                          ByVal pv As Single,
                          ByVal te As Single,
                          ByVal qmerf As Single,
                          ByVal qverf As Single,
                          ByVal bez_rho_gas As Single,
                          ByVal molmasse As Single,
                          ByVal MolaresNormvolumen As Single,
                          ByVal scfm_faktor As Single,
                          ByVal ncmh_faktor As Single,
                          ByVal rho_fluess As Single,
                          ByVal bez_rho_fluess As Single,
                          ByVal visko As Single,
                          ByVal RealGasFaktor As Single,
                          ByVal sex As Single,
                          ByVal overpressure As Single,
                          ByVal overpressurebar As Single,
                          ByVal drohr_e As Single,
                          ByVal lrohr_e As Single,
                          ByVal drohr_a As Single,
                          ByVal lrohr_a As Single,
                          ByVal stutzen_e As Single,
                          ByVal kruemmer45_e As Single,
                          ByVal kruemmer90_e As Single,
                          ByVal hosen_e As Single,
                          ByVal abzweig90_e As Single,
                          ByVal zeta_einbauten_e As Single,
                          ByVal kruemmer45_a As Single,
                          ByVal kruemmer90_a As Single,
                          ByVal hosen_a As Single,
                          ByVal abzweig90_a As Single,
                          ByVal zeta_einbauten_a As Single,
                          ByVal rechen_art_ad As Single,
                          ByVal rechen_art_ad_was As Single,
                          ByVal anzahl_ventile As Single,
                          ByVal ventiltyp As String,
                          ByVal ds As String,
                          ByVal skb As String,
                          ByVal iwahl As Integer,
                          ByVal ifeld As Integer,
                          ByRef Hubblockfehler As Integer,
                          ByRef peigengegendruck_status As Integer,
                          ByRef a0api_zoll As Single,
                          ByRef a0ist_zoll As Single,
                          Optional ByRef qmrech As Single = 3.0E+33,
                          Optional ByRef qvrech As Single = 3.0E+33,
                          Optional ByRef a0 As Single = 3.0E+33,
                          Optional ByRef a0_erf As Single = 3.0E+33,
                          Optional ByRef dn_e As Single = 3.0E+33,
                          Optional ByRef dn_a As Single = 3.0E+33,
                          Optional ByRef class_e As Single = 3.0E+33,
                          Optional ByRef class_a As Single = 3.0E+33,
                          Optional ByRef baumass_a As Single = 3.0E+33,
                          Optional ByRef baumass_b As Single = 3.0E+33,
                          Optional ByRef baumass_c As Single = 3.0E+33,
                          Optional ByRef baumass_s As Single = 3.0E+33,
                          Optional ByRef masse_lbs As Single = 3.0E+33,
                          Optional ByRef masse As Single = 3.0E+33,
                          Optional ByRef alpharech As Single = 3.0E+33,
                          Optional ByRef qmwirk As Single = 3.0E+33,
                          Optional ByRef qvwirk As Single = 3.0E+33,
                          Optional ByRef alphawirk As Single = 3.0E+33,
                          Optional ByRef pewirk As Single = 3.0E+33,
                          Optional ByRef zeta_e_max As Single = 3.0E+33,
                          Optional ByRef le_de_max As Single = 3.0E+33,
                          Optional ByRef le_max As Single = 3.0E+33,
                          Optional ByRef pawirk As Single = 3.0E+33,
                          Optional ByRef fe As Single = 3.0E+33,
                          Optional ByRef fa As Single = 3.0E+33,
                          Optional ByRef lwaa As Single = 3.0E+33,
                          Optional ByRef lpaa As Single = 3.0E+33,
                          Optional ByRef lwi As Single = 3.0E+33,
                          Optional ByRef lwi500 As Single = 3.0E+33,
                          Optional ByRef lwi1000 As Single = 3.0E+33,
                          Optional ByRef lwi2000 As Single = 3.0E+33,
                          Optional ByRef lwi4000 As Single = 3.0E+33,
                          Optional ByRef lwi8000 As Single = 3.0E+33,
                          Optional ByRef lwa500 As Single = 3.0E+33,
                          Optional ByRef lwa1000 As Single = 3.0E+33,
                          Optional ByRef lwa2000 As Single = 3.0E+33,
                          Optional ByRef lwa4000 As Single = 3.0E+33,
                          Optional ByRef lwa8000 As Single = 3.0E+33,
                          Optional ByRef lwaa500 As Single = 3.0E+33,
                          Optional ByRef lwaa1000 As Single = 3.0E+33,
                          Optional ByRef lwaa2000 As Single = 3.0E+33,
                          Optional ByRef lwaa4000 As Single = 3.0E+33,
                          Optional ByRef lwaa8000 As Single = 3.0E+33,
                          Optional ByRef lp30 As Single = 3.0E+33,
                          Optional ByRef lp1 As Single = 3.0E+33,
                          Optional ByRef pwl As Single = 3.0E+33,
                          Optional ByRef pslr As Single = 3.0E+33,
                          Optional ByRef pv_e As Single = 3.0E+33,
                          Optional ByRef pv_e_prozent As Single = 3.0E+33,
                          Optional ByRef te_sattdampf As Single = 3.0E+33,
                          Optional ByRef zeta_e As Single = 3.0E+33,
                          Optional ByRef zeta_a As Single = 3.0E+33,
                          Optional ByRef ta As Single = 3.0E+33,
                          Optional ByRef formel As Single = 3.0E+33,
                          Optional ByRef pa_berechnet As Single = 3.0E+33,
                          Optional ByRef te_berechnet As Single = 3.0E+33,
                          Optional ByRef pamax_b_20 As Single = 3.0E+33,
                          Optional ByRef f01 As Single = 3.0E+33,
                          Optional ByRef f02 As Single = 3.0E+33,
                          Optional ByRef f03 As Single = 3.0E+33,
                          Optional ByRef f04 As Single = 3.0E+33,
                          Optional ByRef f05 As Single = 3.0E+33,
                          Optional ByRef f06 As Single = 3.0E+33,
                          Optional ByRef f07 As Single = 3.0E+33,
                          Optional ByRef f08 As Single = 3.0E+33,
                          Optional ByRef f09 As Single = 3.0E+33,
                          Optional ByRef f10 As Single = 3.0E+33,
                          Optional ByRef f11 As Single = 3.0E+33,
                          Optional ByRef f12 As Single = 3.0E+33,
                          Optional ByRef f13 As Single = 3.0E+33,
                          Optional ByRef f14 As Single = 3.0E+33,
                          Optional ByRef f15 As Single = 3.0E+33,
                          Optional ByRef f16 As Single = 3.0E+33,
                          Optional ByRef f17 As Single = 3.0E+33,
                          Optional ByRef f18 As Single = 3.0E+33,
                          Optional ByRef f19 As Single = 3.0E+33,
                          Optional ByRef f20 As Single = 3.0E+33,
                          Optional ByRef f650_bereichX As String = "",
                          Optional ByRef f650_formel89X As String = "",
                          Optional ByRef dn_e_zoll As String = "",
                          Optional ByRef dn_a_zoll As String = "",
                          Optional ByRef baumass_a_zoll As String = "",
                          Optional ByRef baumass_b_zoll As String = "",
                          Optional ByRef baumass_c_zoll As String = "",
                          Optional ByRef baumass_s_zoll As String = "",
                          Optional ByRef VentilDurchFlaechenvergleich As Integer = 0,
                          Optional ByRef lp30At As Single = 3.0E+33,
                          Optional ByRef lp1At As Single = 3.0E+33) As Integer

        ' Return code. It stays 0 on success and on the deliberate skips (supercritical steam
        ' flag, unsupported sortiment). It becomes 1 only when SM_P1 or SM_P2 sets fehler above 0.
        Dim ergebnis As Integer
        ' Receives the required area from SM_P2 unscaled. It is copied into the ByRef a0_erf only
        ' after division, so a0_erf keeps the caller's value whenever SM_P2 is not run or fails.
        Dim a0_erf_intern As Single
        Dim fehler As Integer
        Dim visko_wahl As String = ""
        Dim zetaeda As Single, drohr_e_zeta As Single, drohr_a_zeta As Single
        Dim SV_typ As String = ""
        Dim rech_art As String = ""
        Dim hubblockierung As Integer
        Dim hubblockdef As String = ""
        Dim zm As Single
        Dim debugwert As String = ""


        'Set debugmodus off
        Utility.UTILITYLeseVBREG("", "ENTWICKLUNG", "DebugLogTemporaerSM", "", debugwert)
        ' The global log switch is saved first because Rücksprung restores it. Every path,
        ' including each GoTo exit, passes that label, so any suppression lasts only for this
        ' call.
        Utility_DebugLogSave = Utility_DebugLog
        ' Only the exact value "1", after trimming spaces, turns logging off. Any other or empty
        ' value leaves the current setting untouched.
        If Trim(debugwert) = "1" Then Utility_DebugLog = 0

        ' Records the current position for the global error-location tracking before any work
        ' starts.
        Utility_ErrPos = "01:SMBerechnen"
        ' The progress-bar resets are wrapped so that an unusable bar cannot abort the
        ' calculation. Any exception here is ignored, and ergebnis keeps its default of 0 either
        ' way.
        Try
            pbar1.Value = 0
            pbar2.Value = 0
            pbar3.Value = 0
            pbar4.Value = 0
            pbar5.Value = 0
            ergebnis = 0
        Catch
        End Try

        fehler = 0
        visko_wahl = ""
        ' Default value handed to both stages. The nameplate modes 3 and 5 raise it to 2 below.
        zm = 1.0!
        ' Cleared before SM_P2 so the caller never sees a value left from an earlier call when
        ' SM_P2 does not run.
        VentilDurchFlaechenvergleich = 0
        hubblockierung = 0
        ' Lift blocking is derived only when the caller selected it with -1. was 4 gives mode 1,
        ' and was 5 or 6 gives mode 2. For example, HubblockGewaehlt = -1 with was = 2 still
        ' leaves hubblockierung at 0.
        If HubblockGewaehlt = -1 Then
            If was = 4 Then
                hubblockierung = 1
            ElseIf was = 5 Then
                hubblockierung = 2
            ElseIf was = 6 Then
                hubblockierung = 2
            End If
        End If

        ' With pipe resistance enabled (-1), the flag becomes 1 and the pipe diameters are copied
        ' into the separate zeta diameters. Otherwise all three are zero, while drohr_e and
        ' drohr_a themselves are still passed to the stages unchanged.
        If ZetaAktiviert = -1 Then
            zetaeda = 1.0!
            drohr_e_zeta = drohr_e
            drohr_a_zeta = drohr_a
        Else
            zetaeda = 0.0!
            drohr_e_zeta = 0.0!
            drohr_a_zeta = 0.0!
        End If

        ' Maps the rule-set number to a fixed-width type text (nine characters) and a
        ' fire/non-fire mode text (six characters). iregelwerk = 8, or any value not listed,
        ' leaves both strings empty.
        If iregelwerk = 1 Then
            SV_typ = "API 520  "
            rech_art = "NOFIRE"
        ElseIf iregelwerk = 2 Then
            SV_typ = "API 520  "
            rech_art = "FIRE  "
        ElseIf iregelwerk = 3 Then
            SV_typ = "ASME VIII"
            rech_art = "NOFIRE"
        ElseIf iregelwerk = 4 Then
            SV_typ = "AD A2    "
            rech_art = "NOFIRE"
        ElseIf iregelwerk = 5 Then
            SV_typ = "TRD 421  "
            rech_art = "NOFIRE"
        ElseIf iregelwerk = 6 Then
            SV_typ = "BS 6759  "
            rech_art = "NOFIRE"
        ElseIf iregelwerk = 7 Then
            SV_typ = "EN 4126  "
            rech_art = "NOFIRE"
        ElseIf iregelwerk = 8 Then
        End If

        'Mengeneinheit für die Viskosität bestimmen
        If medium_art = 4.0! Then
            ' The viscosity unit text is set only for medium type 4. For any other medium, or an
            ' ivisko_einheit outside 1 to 6, visko_wahl stays empty.
            If ivisko_einheit = 1 Then
                visko_wahl = "M2/S "
            End If
            If ivisko_einheit = 2 Then
                visko_wahl = "MM2/S"
            End If
            If ivisko_einheit = 3 Then
                visko_wahl = "CST  "
            End If
            If ivisko_einheit = 4 Then
                visko_wahl = "NS/M2"
            End If
            If ivisko_einheit = 5 Then
                visko_wahl = "CP   "
            End If
            ' Units 5 and 6 both map to the same text "CP   ".
            If ivisko_einheit = 6 Then
                visko_wahl = "CP   "
            End If
        End If

        '2012-08-07 Änderung Formelrechnung
        'Uberkritischer Dampfzustand
        If was = 3 Or was = 5 Then
            ' In the nameplate modes 3 and 5, the supercritical steam flag in the shared bau
            ' settings stops the run after one log line. The jump skips both stages, and the
            ' return code stays 0.
            If bau.form2_Ueberkritisch_Dampf_ASME = 1 Then
                Utility.UTILITYDebugAusgabe(TW, "UEBERKRITISCHER DAMPFZUSTAND , Diese Berechnung wird nicht durchgefuehrt", 0, 0, 0)
                GoTo Rücksprung
            End If

            ' Modes 3 and 5 always calculate with zm = 2, ASME VIII, non-fire and an overpressure
            ' of 10. These values replace what iregelwerk and overpressure supplied. Because these
            ' are ByVal parameters, the overrides affect only this call.
            zm = 2.0!
            SV_typ = "ASME VIII"
            rech_art = "NOFIRE"
            overpressure = 10.0!
            ' Each medium branch replaces the caller's medium properties with fixed values, so
            ' flow and property inputs given for these modes are ignored. Medium 1 gets a fixed
            ' te, molmasse and sex with RealGasFaktor 1, and qmerf and qverf are zeroed.
            If medium_art = 1.0! Then
                medium_art = medium_art
                te = 15.556!
                qmerf = 0.0!
                qverf = 0.0!
                molmasse = 28.96!
                bez_rho_gas = 0.0!
                sex = 1.4!
                RealGasFaktor = 1.0!
                rho_fluess = 0.0!
                bez_rho_fluess = 0.0!
                visko = 0.0!
                visko_wahl = ""
            ElseIf medium_art = 2.0! Then
                medium_art = medium_art
                te = 0.0!
                qmerf = 0.0!
                qverf = 0.0!
                molmasse = 0.0!
                bez_rho_gas = 0.0!
                sex = 0.0!
                RealGasFaktor = 0.0!
                rho_fluess = 0.0!
                bez_rho_fluess = 0.0!
                visko = 0.0!
                visko_wahl = ""
            ElseIf medium_art = 3.0! Then
                ' Medium type 3 is passed on as type 2 in these modes, with the same zeroed
                ' property set as type 2.
                medium_art = 2
                te = 0.0!
                qmerf = 0.0!
                qverf = 0.0!
                molmasse = 0.0!
                bez_rho_gas = 0.0!
                sex = 0.0!
                RealGasFaktor = 0.0!
                rho_fluess = 0.0!
                bez_rho_fluess = 0.0!
                visko = 0.0!
                visko_wahl = ""
            ElseIf medium_art = 4.0! Or medium_art = 5.0! Or medium_art = 6.0! Then
                ' Media 4, 5 and 6 keep the caller's visko and the visko_wahl derived above, which
                ' is empty for 5 and 6. They get rho_fluess = 1000 and a fixed te, and all gas
                ' properties are zeroed. A medium_art outside 1 to 6 falls through with its inputs
                ' unchanged.
                medium_art = medium_art
                te = 21.111!
                qmerf = 0.0!
                qverf = 0.0!
                molmasse = 0.0!
                bez_rho_gas = 0.0!
                sex = 0.0!
                RealGasFaktor = 0.0!
                rho_fluess = 1000.0!
                bez_rho_fluess = 0.0!
                visko = visko
                visko_wahl = visko_wahl

            End If
        End If


        ' Info(2) carries a short text naming the current pass, so Info must hold at least three
        ' entries. For was 2 to 6 this text is overwritten further down.
        Info(2) = "was = 1ter Durchlauf SBerechnen"
        ' The first pass runs only SM_P1. The SM_P2 block below is limited to was 2 to 6, so a was
        ' = 1 call leaves qmrech, a0 and the other SM_P2 outputs untouched.
        If was = 1 Then
            ' 1ter Durchlauf Ventilneuberechnung
            fehler = 0
            Call SM_P1(TW, Info, fehler, sortiment, SV_typ, zm, rech_art, hubblockdef,
                               medium_art,
                               te_design, ta_design, pe_design, pa_design, pansprech, pberechnen, peigengegendruck, pgegen_kon, pgegen_var,
                               te, qmerf, qverf, molmasse, MolaresNormvolumen, bez_rho_gas, sex, RealGasFaktor,
                               rho_fluess, bez_rho_fluess, visko, visko_wahl,
                               zetaeda, drohr_e_zeta, drohr_a_zeta,
                               drohr_e, lrohr_e, stutzen_e, kruemmer45_e, kruemmer90_e, hosen_e, abzweig90_e, zeta_einbauten_e,
                               drohr_a, lrohr_a, kruemmer45_a, kruemmer90_a, hosen_a, abzweig90_a, zeta_einbauten_a,
                               pv, overpressure, overpressurebar, rechen_art_ad, rechen_art_ad_was, peigengegendruck_status, a0api_zoll, a0ist_zoll)

            ' A positive fehler from SM_P1 sets the return code to 1 and jumps straight to the
            ' exit.
            If fehler > 0 Then
                ergebnis = 1
                GoTo Rücksprung
            End If
        End If


        If was = 3 Or was = 5 Then
            'Berechnung nicht durchzuführen bei anderen sortimenten
            If sortiment <> 1.0! And sortiment <> 2.0! Then
                Utility.UTILITYDebugAusgabe(TW, "******************************************************************", 1, 1, 0)
                Utility.UTILITYDebugAusgabe(TW, "INFO : Nur bei Sortiment 1 und 2 vorgesehen", 1, 1, 0)
                Utility.UTILITYDebugAusgabe(TW, "1 = National Board Zertifikat | ANSI-Anschluß | API 526 vom 02.1984", 1, 1, 0)
                Utility.UTILITYDebugAusgabe(TW, "2 = National Board Zertifikat | ANSI-Anschluß | API 526 vom 04.2009", 1, 1, 0)
                Utility.UTILITYDebugAusgabe(TW, "******************************************************************", 1, 1, 0)
                GoTo Rücksprung
            End If
        End If

        ' At most one of these lines matches. A was outside 2 to 6 keeps the first-pass text set
        ' above.
        If was = 2 Then Info(2) = "was = 2 normale endauslegung"
        If was = 3 Then Info(2) = "was = 3 typenschild"
        If was = 4 Then Info(2) = "was = 4 endauslegung mit hubblockierung"
        If was = 5 Then Info(2) = "was = 5 typenschild  mit hubblockierung , rueckgabe hub"
        If was = 6 Then Info(2) = "was = 6 typenschild  mit hubblockierung , eingabe hub, rueckgabe massenstroeme"

        ' All final-sizing and nameplate modes share SM_P2. was itself is not passed on, so the
        ' mode reaches SM_P2 only through hubblockierung, the overridden inputs and the sortiment.
        If was = 2 Or was = 3 Or was = 4 Or was = 5 Or was = 6 Then

            fehler = 0
            ' Both error outputs are cleared before the call, so any nonzero value afterwards
            ' comes from this SM_P2 run.
            Hubblockfehler = 0
            Call SM_P2(TW, Info,
            fehler,
            Hubblockfehler,
            anzahl_ventile,
            ventiltyp,
            ds,
            skb,
            iwahl,
            ifeld,
            hubblockierung,
            qmerfblock,
            qverfblock,
            HubblockInMM,
            medium_art,
            sortiment,
            SV_typ,
            zm,
            rechen_art_ad,
            rechen_art_ad_was,
            pansprech, pberechnen, peigengegendruck, pgegen_kon, pgegen_var,
            te, qmerf, qverf,
            molmasse, MolaresNormvolumen,
            sex, RealGasFaktor,
            bez_rho_gas, bez_rho_fluess,
            rho_fluess, visko, visko_wahl,
            zetaeda, drohr_e_zeta, drohr_a_zeta,
            drohr_e, lrohr_e, stutzen_e, kruemmer45_e, kruemmer90_e, hosen_e, abzweig90_e, zeta_einbauten_e,
            drohr_a, lrohr_a, kruemmer45_a, kruemmer90_a, hosen_a, abzweig90_a, zeta_einbauten_a,
            overpressure, overpressurebar, pv,
            qmrech, qvrech, a0, a0_erf_intern, dn_e, dn_a, class_e, class_a, baumass_a, baumass_b, baumass_c, baumass_s, masse_lbs, masse,
            dn_e_zoll, dn_a_zoll, baumass_a_zoll, baumass_b_zoll, baumass_c_zoll, baumass_s_zoll,
            alpharech, qmwirk, qvwirk, alphawirk, pewirk, zeta_e_max, le_de_max, le_max, pawirk, fe, fa,
            lwaa, lpaa, lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000, lwa500, lwa1000, lwa2000, lwa4000, lwa8000,
            lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000, lp30, lp1, pwl, pslr,
            pv_e, pv_e_prozent, te_sattdampf, zeta_e, zeta_a, ta, formel,
            pamax_b_20, peigengegendruck_status, a0api_zoll, a0ist_zoll,
            VentilDurchFlaechenvergleich,
            lp30At, lp1At)

            ' On failure, none of the unit conversions run and FormelBelegen is not called. The
            ' ByRef outputs then keep whatever SM_P2 left in them, unconverted.
            If fehler > 0 Then
                ergebnis = 1
            Else

                'Massenströme in [kg/h] und [qvwirk in m³/h] ausgeben
                pewirk = pewirk - 1.0!
                ' pewirk and pawirk are both lowered by exactly 1 before returning. For example, a
                ' pawirk of 2.5 from SM_P2 is returned as 1.5.
                pawirk = pawirk - 1.0!
                ' Areas are divided by one million; for example, 2000 from SM_P2 becomes 0.002.
                ' The required area is taken from the local a0_erf_intern, not from the caller's
                ' a0_erf.
                a0 = a0 / 1000000.0
                a0_erf = a0_erf_intern / 1000000.0
                ' Multiplying by 3600 turns the per-second flows into the per-hour flows named
                ' above. For example, 0.5 becomes 1800.
                qmrech = qmrech * 3600.0!
                qvrech = qvrech * 3600.0!
                qmwirk = qmwirk * 3600.0!
                qvwirk = qvwirk * 3600.0!

                ' fe and fa are divided by 1000; for example, 45 becomes 0.045.
                fe = fe / 1000.0!
                fa = fa / 1000.0!

                ' Subtracting 273.15 turns a Kelvin value into degrees Celsius; for example, 300 K
                ' becomes 26.85.
                ta = ta - 273.15

                ' Expands the formula number from SM_P2 into the f01 to f20 values, the two
                ' formula texts, pa_berechnet and te_berechnet. This happens only after a
                ' successful SM_P2 run.
                Call BerechnenAllgemein.FormelBelegen(TW, formel,
                     f01, f02, f03, f04, f05, f06, f07, f08, f09, f10,
                     f11, f12, f13, f14, f15, f16, f17, f18, f19, f20,
                     f650_formel89X, f650_bereichX, pa_berechnet, te_berechnet)

            End If
        End If
' Single exit point. The normal flow and every GoTo end here.
Rücksprung:
        ' Restores the log switch saved at the start, undoing any temporary suppression.
        Utility_DebugLog = Utility_DebugLogSave

        ' 0 means completed or deliberately skipped; 1 means SM_P1 or SM_P2 reported an error.
        Return ergebnis
    End Function
End Module
