Partial Module P0100_SEPBerechnen

    '************************************************************************************************************
    '
    'Berechnung Überdruckventil
    '
    '************************************************************************************************************
    Public Function SEPBerechnen( _
                                 ByVal TW As System.Diagnostics.TextWriterTraceListener, _
                                 ByVal Info As String(), _
                                 ByVal was As Integer, _
                                 ByVal aktion As Integer, _
                                    ByVal ZetaAktiviert As Integer, _
                                    ByVal SchallAktiviert As Integer, _
                                    ByVal schallnorm As Integer, _
                                    ByVal schallnorm1 As Integer, _
                                    ByVal schallnorm2 As Integer, _
                                    ByVal schallnorm3 As Integer, _
                                    ByVal sortiment As Single, _
                                    ByVal iregelwerk As Integer, _
                                    ByVal medium_art As Single, _
                                    ByVal HubblockGewaehlt As Integer, _
                                    ByVal qmerfblock As Single, _
                                    ByVal qverfblock As Single, _
                                    ByRef HubblockInMM As Single, _
                                    ByVal ivisko_einheit As Integer, _
                                    ByVal te_design As Single, _
                                    ByVal ta_design As Single, _
                                    ByVal pe_design As Single, _
                                    ByVal pa_design As Single, _
                                    ByVal pansprech As Single, _
                                    ByVal pberechnen As Single, _
                                    ByVal peigengegendruck As Single, _
                                    ByVal pgegen_kon As Single, _
                                    ByVal pgegen_var As Single, _
                                    ByVal pv As Single, _
                                    ByVal te As Single, _
                                    ByVal qmerf As Single, _
                                    ByVal qverf As Single, _
                                    ByVal bez_rho_gas As Single, _
                                    ByVal molmasse As Single, _
                                    ByVal MolaresNormvolumen As Single, _
                                    ByVal scfm_faktor As Single, _
                                    ByVal ncmh_faktor As Single, _
                                    ByVal rho_fluess As Single, _
                                    ByVal bez_rho_fluess As Single, _
                                    ByVal visko As Single, _
                                    ByVal RealGasFaktor As Single, _
                                    ByVal sex As Single, _
                                    ByVal overpressure As Single, _
                                    ByVal overpressurebar As Single, _
                                    ByVal drohr_e As Single, _
                                    ByVal lrohr_e As Single, _
                                    ByVal drohr_a As Single, _
                                    ByVal lrohr_a As Single, _
                                    ByVal stutzen_e As Single, _
                                    ByVal kruemmer45_e As Single, _
                                    ByVal kruemmer90_e As Single, _
                                    ByVal hosen_e As Single, _
                                    ByVal abzweig90_e As Single, _
                                    ByVal zeta_einbauten_e As Single, _
                                    ByVal kruemmer45_a As Single, _
                                    ByVal kruemmer90_a As Single, _
                                    ByVal hosen_a As Single, _
                                    ByVal abzweig90_a As Single, _
                                    ByVal zeta_einbauten_a As Single, _
                                    ByVal rechen_art_ad As Single, _
                                    ByVal rechen_art_ad_was As Single, _
                                    ByVal anzahl_ventile As Single, _
                                    ByVal ventiltyp As String, _
                                    ByVal ds_e As String, _
                                    ByVal ds_a As String, _
                                    ByVal skb As String, _
                                    ByVal iwahl As Integer, _
                                    ByVal ifeld As Integer, _
                                    ByRef Hubblockfehler As Integer, _
                                    ByRef peigengegendruck_status As Integer, _
                                    ByRef a0api_zoll As Single, _
                                    ByRef a0ist_zoll As Single, _
                                    Optional ByRef qmrech As Single = MDEF, _
                                    Optional ByRef qvrech As Single = MDEF, _
                                    Optional ByRef a0 As Single = MDEF, _
                                    Optional ByRef a0_erf As Single = MDEF, _
                                    Optional ByRef dn_e As Single = MDEF, _
                                    Optional ByRef dn_a As Single = MDEF, _
                                    Optional ByRef dn_e_zoll As Single = MDEF, _
                                    Optional ByRef dn_a_zoll As Single = MDEF, _
                                    Optional ByRef class_e As Single = MDEF, _
                                    Optional ByRef class_a As Single = MDEF, _
                                    Optional ByRef baumass_a As Single = MDEF, _
                                    Optional ByRef baumass_as As Single = MDEF, _
                                    Optional ByRef baumass_b As Single = MDEF, _
                                    Optional ByRef baumass_bs As Single = MDEF, _
                                    Optional ByRef baumass_h1 As Single = MDEF, _
                                    Optional ByRef masse As Single = MDEF, _
                                    Optional ByRef alpharech As Single = MDEF, _
                                    Optional ByRef qmwirk As Single = MDEF, _
                                    Optional ByRef qvwirk As Single = MDEF, _
                                    Optional ByRef alphawirk As Single = MDEF, _
                                    Optional ByRef pewirk As Single = MDEF, _
                                    Optional ByRef zeta_e_max As Single = MDEF, _
                                    Optional ByRef le_de_max As Single = MDEF, _
                                    Optional ByRef le_max As Single = MDEF, _
                                    Optional ByRef pawirk As Single = MDEF, _
                                    Optional ByRef fe As Single = MDEF, _
                                    Optional ByRef fa As Single = MDEF, _
                                    Optional ByRef lwaa As Single = MDEF, _
                                    Optional ByRef lpaa As Single = MDEF, _
                                    Optional ByRef lwi As Single = MDEF, _
                                    Optional ByRef lwi500 As Single = MDEF, _
                                    Optional ByRef lwi1000 As Single = MDEF, _
                                    Optional ByRef lwi2000 As Single = MDEF, _
                                    Optional ByRef lwi4000 As Single = MDEF, _
                                    Optional ByRef lwi8000 As Single = MDEF, _
                                    Optional ByRef lwa500 As Single = MDEF, _
                                    Optional ByRef lwa1000 As Single = MDEF, _
                                    Optional ByRef lwa2000 As Single = MDEF, _
                                    Optional ByRef lwa4000 As Single = MDEF, _
                                    Optional ByRef lwa8000 As Single = MDEF, _
                                    Optional ByRef lwaa500 As Single = MDEF, _
                                    Optional ByRef lwaa1000 As Single = MDEF, _
                                    Optional ByRef lwaa2000 As Single = MDEF, _
                                    Optional ByRef lwaa4000 As Single = MDEF, _
                                    Optional ByRef lwaa8000 As Single = MDEF, _
                                    Optional ByRef lp30 As Single = MDEF, _
                                    Optional ByRef lp1 As Single = MDEF, _
                                    Optional ByRef pwl As Single = MDEF, _
                                    Optional ByRef pslr As Single = MDEF, _
                                    Optional ByRef pv_e As Single = MDEF, _
                                    Optional ByRef pv_e_prozent As Single = MDEF, _
                                    Optional ByRef te_sattdampf As Single = MDEF, _
                                    Optional ByRef zeta_e As Single = MDEF, _
                                    Optional ByRef zeta_a As Single = MDEF, _
                                    Optional ByRef ta As Single = MDEF, _
                                    Optional ByRef formel As Single = MDEF, _
                                    Optional ByRef pa_berechnet As Single = MDEF, _
                                    Optional ByRef te_berechnet As Single = MDEF, _
                                    Optional ByRef pamax_b_20 As Single = MDEF, _
                                    Optional ByRef f01 As Single = MDEF, _
                                    Optional ByRef f02 As Single = MDEF, _
                                    Optional ByRef f03 As Single = MDEF, _
                                    Optional ByRef f04 As Single = MDEF, _
                                    Optional ByRef f05 As Single = MDEF, _
                                    Optional ByRef f06 As Single = MDEF, _
                                    Optional ByRef f07 As Single = MDEF, _
                                    Optional ByRef f08 As Single = MDEF, _
                                    Optional ByRef f09 As Single = MDEF, _
                                    Optional ByRef f10 As Single = MDEF, _
                                    Optional ByRef f11 As Single = MDEF, _
                                    Optional ByRef f12 As Single = MDEF, _
                                    Optional ByRef f13 As Single = MDEF, _
                                    Optional ByRef f14 As Single = MDEF, _
                                    Optional ByRef f15 As Single = MDEF, _
                                    Optional ByRef f16 As Single = MDEF, _
                                    Optional ByRef f17 As Single = MDEF, _
                                    Optional ByRef f18 As Single = MDEF, _
                                    Optional ByRef f19 As Single = MDEF, _
                                    Optional ByRef f20 As Single = MDEF, _
                                    Optional ByRef f650_bereichX As String = "", _
                                    Optional ByRef f650_formel89X As String = "", _
                                    Optional ByRef VentilDurchFlaechenvergleich As Integer = 0, _
                                    Optional ByRef lp30At As Single = MDEF, _
                                    Optional ByRef lp1At As Single = MDEF, _
                                    Optional ByRef d0ist As Single = MDEF) As Integer


      ' Return value: it stays 0 for every early exit (supercritical steam, wrong sortiment, a was
      ' outside 1 to 6) and becomes 1 only when SEP_P1 or SEP_P2 reports fehler > 0.
      Dim Fehlercode As Integer
      ' Receives the required area from SEP_P2 in that routine's units; only on success is it
      ' scaled into the ByRef a0_erf, so a failed or skipped run leaves the caller's a0_erf as it
      ' was.
      Dim a0_erf_intern As Single
      ' Error count written by SEP_P1 and SEP_P2; it is reset to 0 right before each call, and any
      ' positive value counts as failure.
      Dim fehler As Integer
      ' Starts empty and is passed to both routines; the nameplate branch empties it again for
      ' media 2 and 3.
      Dim medium_bez As String = ""
      ' 1 or 0 depending on ZetaAktiviert, passed on together with drohr_e_zeta and drohr_a_zeta.
      Dim einbauten_aktiv As Single
      Dim drohr_e_zeta As Single
      Dim drohr_a_zeta As Single
      ' Filled from iregelwerk below; it stays empty when iregelwerk is not 1 to 8, unless a
      ' nameplate call overrides it.
      Dim regelwerk_name As String = ""
      Dim feuerfall As String = ""
      ' Lift-block mode handed to SEP_P2: 0 without lift blocking, 1 for was 4, 2 for was 5 or 6.
      Dim he_was As Integer
      ' Passed only to SEP_P1 and never set here, so SEP_P1 receives it empty.
      Dim zusatztext As String = ""
      ' Design basis flag for both routines: 1 by default, 2 for nameplate calls.
      Dim a0API_grundAuslegung As Single

      ' Setting read below; the value "1" (after trimming) switches debug logging off for this
      ' calculation only.
      Dim DebugLogTemporaerSEP As String

      '------------------------------------------------------------------------------------------------------------------
      '   DebugLOG SPEICHERN UND AUF NO setzen
      '------------------------------------------------------------------------------------------------------------------
      DebugLogTemporaerSEP = ""
      ' The local is cleared first, so unless this lookup of DebugLogTemporaerSEP in section
      ' ENTWICKLUNG writes "1" into it, logging keeps its current setting.
      Utility.UTILITYLeseVBREG("", "ENTWICKLUNG", "DebugLogTemporaerSEP", "", DebugLogTemporaerSEP)
      ' Saved before any change, so the restore at rueck puts back the caller's setting whether or
      ' not it was switched off here.
      Utility_DebugLogSave = Utility_DebugLog
      If Trim(DebugLogTemporaerSEP) = "1" Then
         Utility_DebugLog = 0
      End If
      '-------------------------------------------------------------------------------------------------------------------

      Utility_ErrPos = "01:SEPBerechnen"

      ' The progress bars are reset inside Try so that a failure there does not stop the
      ' calculation; if it throws, Fehlercode and fehler keep their Integer default of 0 anyway.
      Try
         pbar1.Value = 0 : pbar2.Value = 0 : pbar3.Value = 0 : pbar4.Value = 0 : pbar5.Value = 0
         Fehlercode = 0
         fehler = 0
      Catch ex_0 As Exception
      End Try

      a0API_grundAuslegung = 1
      ' Cleared on entry so a value left in the caller's variable never survives; only SEP_P2 can
      ' set it again.
      VentilDurchFlaechenvergleich = 0

      he_was = 0

      ' -1 is the VB value of True, and any other value leaves he_was 0 even for was 4 to 6.
      ' Example: HubblockGewaehlt = -1 with was = 6 gives he_was = 2; with was = 2 it stays 0.
      If (HubblockGewaehlt = -1) Then
         If (was = 4) Then
            he_was = 1
         ElseIf (was = 5) Then
            he_was = 2
         ElseIf (was = 6) Then
            he_was = 2
         End If
      End If


      ' Same -1 test. When it is off, both zeta diameters are 0, while the real pipe diameters
      ' drohr_e and drohr_a are still passed separately.
      If (ZetaAktiviert = -1) Then
         'Einbauten mit "Zeta"
         einbauten_aktiv = 1
         drohr_e_zeta = drohr_e
         drohr_a_zeta = drohr_a
      Else
         einbauten_aktiv = 0
         drohr_e_zeta = 0
         drohr_a_zeta = 0
      End If


      ' Maps the code selection to a name padded to nine characters and a fire case; only 2
      ' selects FIRE. Example: iregelwerk = 7 gives "EN 4126  " with NOFIRE, and 9 leaves both
      ' strings empty.
      If (iregelwerk = 1) Then
         regelwerk_name = "API 520  "
         feuerfall = "NOFIRE"
      ElseIf (iregelwerk = 2) Then
         regelwerk_name = "API 520  "
         feuerfall = "FIRE  "
      ElseIf (iregelwerk = 3) Then
         regelwerk_name = "ASME VIII"
         feuerfall = "NOFIRE"
      ElseIf (iregelwerk = 4) Then
         regelwerk_name = "AD A2    "
         feuerfall = "NOFIRE"
      ElseIf (iregelwerk = 5) Then
         regelwerk_name = "TRD 421  "
         feuerfall = "NOFIRE"
      ElseIf (iregelwerk = 6) Then
         regelwerk_name = "BS 6759  "
         feuerfall = "NOFIRE"
      ElseIf (iregelwerk = 7) Then
         regelwerk_name = "EN 4126  "
         feuerfall = "NOFIRE"
      ElseIf (iregelwerk = 8) Then
         regelwerk_name = "ASME I   "
         feuerfall = "NOFIRE"
      End If


      ' Nameplate calls override the design settings here, before any calculation runs.
      If was = 3 Or was = 5 Then
         ' Aufruf aus einem Typenschild
         If GlobalBufferV4.bau.form2_Ueberkritisch_Dampf_ASME = 1 Then
            ' The supercritical steam flag in GlobalBufferV4 ends the call; Fehlercode is still 0,
            ' so the caller sees no error and gets no new results.
            Call UTILITYDebugAusgabe(TW, "UEBERKRITISCHER DAMPFZUSTAND , Diese Berechnung wird nicht durchgefuehrt", 0, 0, 0)
            GoTo rueck
         End If
         ' Design basis, code name, fire case and overpressure are forced whatever iregelwerk and
         ' overpressure say. These parameters are ByVal, so only this call's copies change.
         a0API_grundAuslegung = 2
         regelwerk_name = "ASME I"
         feuerfall = "NOFIRE"
         overpressure = 3
         ' For media 2 and 3, all medium data (temperature, required flows, gas and liquid
         ' properties, viscosity) is zeroed; other media keep their data.
         If medium_art = 2 Then
            medium_art = medium_art
            te = 0
            qmerf = 0
            qverf = 0
            molmasse = 0
            bez_rho_gas = 0
            sex = 0
            RealGasFaktor = 0
            rho_fluess = 0
            bez_rho_fluess = 0
            visko = 0
            medium_bez = ""
         ElseIf medium_art = 3 Then
            ' Medium 3 is handled as medium 2 from here on; for example, an input of 3 reaches
            ' SEP_P2 as 2 with every property value 0.
            medium_art = 2
            te = 0
            qmerf = 0
            qverf = 0
            molmasse = 0
            bez_rho_gas = 0
            sex = 0
            RealGasFaktor = 0
            rho_fluess = 0
            bez_rho_fluess = 0
            visko = 0
            medium_bez = ""
         End If
      End If


      ' Default text for Info(2); was 2 to 6 overwrite it below, so it remains only for was 1 and
      ' for values outside 1 to 6.
      Info(2) = "was = 1ter Durchlauf SBerechnen"

      ' First pass. Of this function's ByRef outputs, only peigengegendruck_status, a0api_zoll and
      ' a0ist_zoll are passed to SEP_P1.
      If (was = 1) Then
         fehler = 0
         Call SEP_P1(TW, Info, fehler, sortiment, regelwerk_name, a0API_grundAuslegung, feuerfall, zusatztext, medium_art, te_design _
                              , ta_design, pe_design, pa_design, pansprech, pberechnen, peigengegendruck, pgegen_kon, pgegen_var, te, qmerf, qverf, molmasse _
                              , MolaresNormvolumen, bez_rho_gas, sex, RealGasFaktor, rho_fluess, bez_rho_fluess, visko, medium_bez, einbauten_aktiv, drohr_e_zeta, drohr_a_zeta, drohr_e, lrohr_e, stutzen_e _
                              , kruemmer45_e, kruemmer90_e, hosen_e, abzweig90_e, zeta_einbauten_e, drohr_a, lrohr_a, kruemmer45_a, kruemmer90_a, hosen_a _
                              , abzweig90_a, zeta_einbauten_a, pv, overpressure, overpressurebar, rechen_art_ad, rechen_art_ad_was _
                              , peigengegendruck_status, a0api_zoll, a0ist_zoll)
         ' After a successful first pass, control falls through; since was = 1 fails every later
         ' test, the function returns 0.
         If fehler > 0 Then
            Fehlercode = 1
            GoTo rueck
         End If
      End If

      ' This check comes after the SEP_P1 block, but only nameplate calls reach it, and they never
      ' run SEP_P1.
      If was = 3 Or was = 5 Then
         ' Aufruf aus einem Typenschild
         If sortiment <> 16 Then
            Call UTILITYDebugAusgabe(TW, "******************************************************************", 1, 1, 0)
            Call UTILITYDebugAusgabe(TW, "INFO : Nur bei Sortiment 16 ", 1, 1, 0)
            Call UTILITYDebugAusgabe(TW, "16 = Abblaseventil SEP (Zertifiziert)      | ANSI-Anschluß |", 1, 1, 0)
            Call UTILITYDebugAusgabe(TW, "******************************************************************", 1, 1, 0)
            ' This is only a notice in the debug output; leaving through rueck with Fehlercode 0
            ' means a wrong sortiment is not reported as an error.
            GoTo rueck
         End If

      End If
      '-----------------------------------------------------------------------------------------------
      '
      '                                  Berechnungsroutine
      '
      '-----------------------------------------------------------------------------------------------
      If (was = 2) Then
         ' Info(2) records which final-sizing mode ran; was values outside 2 to 6 leave the
         ' first-pass text in place.
         Info(2) = "was = 2 normale endauslegung"
      ElseIf (was = 3) Then
         Info(2) = "was = 3 typenschild"
      ElseIf (was = 4) Then
         Info(2) = "was = 4 endauslegung mit hubblockierung"
      ElseIf (was = 5) Then
         Info(2) = "was = 5 typenschild  mit hubblockierung , rueckgabe hub"
      ElseIf (was = 6) Then
         Info(2) = "was = 6 typenschild  mit hubblockierung , eingabe hub, rueckgabe massenstroeme"
      End If

      ' Final sizing for every mode except the first pass; he_was, set above, tells SEP_P2 whether
      ' and how lift blocking applies.
      If (was = 2) Or (was = 3) Or (was = 4) Or (was = 5) Or (was = 6) Then

         fehler = 0
         ' Cleared before the call so that a lift-block error left in the caller's variable is
         ' never returned. The Info texts describe was 5 as returning the lift and was 6 as taking
         ' it as input, which is why HubblockInMM is passed ByRef.
         Hubblockfehler = 0
         ' Results go straight into the caller's ByRef parameters, except the required area, which
         ' goes into a0_erf_intern and is scaled only on success.
         Call SEP_P2(TW, Info, fehler, Hubblockfehler, anzahl_ventile, ventiltyp, ds_e, ds_a, skb, iwahl, _
                                      ifeld, he_was, qmerfblock, qverfblock, HubblockInMM, medium_art, te_design, ta_design _
                                      , pe_design, pa_design _
                                      , sortiment, regelwerk_name, a0API_grundAuslegung, rechen_art_ad, rechen_art_ad_was, pansprech, pberechnen, peigengegendruck _
                                      , pgegen_kon, pgegen_var, te, qmerf, qverf, molmasse, MolaresNormvolumen _
                                      , sex, RealGasFaktor, bez_rho_gas, bez_rho_fluess, rho_fluess, visko, medium_bez, einbauten_aktiv, drohr_e_zeta _
                                      , drohr_a_zeta, drohr_e, lrohr_e, stutzen_e, kruemmer45_e, kruemmer90_e, hosen_e _
                                      , abzweig90_e, zeta_einbauten_e, drohr_a, lrohr_a, kruemmer45_a, kruemmer90_a _
                                      , hosen_a, abzweig90_a, zeta_einbauten_a, overpressure, overpressurebar, pv _
                                      , qmrech, qvrech, a0, a0_erf_intern, dn_e, dn_a, dn_e_zoll, dn_a_zoll, class_e, class_a, baumass_a, baumass_as _
                                      , baumass_b, baumass_bs, baumass_h1, masse, alpharech, qmwirk, qvwirk, alphawirk, pewirk, zeta_e_max _
                                      , le_de_max, le_max, pawirk, fe, fa, lwaa, lpaa, lwi, lwi500, lwi1000, lwi2000 _
                                      , lwi4000, lwi8000, lwa500, lwa1000, lwa2000, lwa4000, lwa8000, lwaa500, lwaa1000 _
                                      , lwaa2000, lwaa4000, lwaa8000, lp30, lp1, pwl, pslr, pv_e, pv_e_prozent, te_sattdampf, zeta_e, zeta_a, ta, formel, pamax_b_20, peigengegendruck_status, a0api_zoll, a0ist_zoll _
                                      , VentilDurchFlaechenvergleich, lp30At, lp1At, d0ist)

         ' On failure the outputs stay in whatever units SEP_P2 wrote, and FormelBelegen is not
         ' called.
         If (fehler > 0) Then
            Fehlercode = 1
         Else
            '----------------------------------
            ' Normalisieren Aus- und Eingabebereich auf Grad - bar
            pewirk = pewirk - 1
            ' pewirk and pawirk are both lowered by one, for example 11.0 becomes 10.0, to bring
            ' them onto the bar scale named above.
            pawirk = pawirk - 1
            '----------------------------------
            ' Normalisieren Aus- und Eingabebereich auf mm - m2
            a0 = a0 / 1000000.0
            ' Dividing by 1,000,000 turns square millimetres into square metres for a0 and a0_erf;
            ' for example, 2000 becomes 0.002.
            a0_erf = a0_erf_intern / 1000000.0
            ' The four flow results are multiplied by 3600, a per-second to per-hour scaling; for
            ' example, 1.5 becomes 5400.
            qmrech = qmrech * 3600
            qvrech = qvrech * 3600
            qmwirk = qmwirk * 3600
            qvwirk = qvwirk * 3600
            ' fe and fa are divided by 1000; for example, 250 becomes 0.25.
            fe = fe / 1000
            fa = fa / 1000
            ' Subtracting 273.15 turns kelvin into degrees Celsius; for example, 300 becomes
            ' 26.85.
            ta = ta - 273.15


            ' Runs only after a successful SEP_P2. It passes formel as SEP_P2 left it, together
            ' with the ByRef slots f01 to f20, the two text fields, pa_berechnet and te_berechnet.
            BerechnenAllgemein.FormelBelegen(TW, formel, f01, f02, f03, f04, f05, f06, f07, f08 _
                                           , f09, f10, f11, f12, f13, f14, f15, f16, f17, f18, f19, f20, f650_formel89X, f650_bereichX _
                                           , pa_berechnet, te_berechnet)
         End If

      End If

' Single exit point: every GoTo and every normal path ends here, so the saved debug setting is
' restored before any return.
rueck:

      '------------------------------------------------------------------------------------------------------------------
      '   DebugLOG Wiederherstellen
      '------------------------------------------------------------------------------------------------------------------
      Utility_DebugLog = Utility_DebugLogSave
      '-------------------------------------------------------------------------------------------------------------------

      Return Fehlercode
   End Function

End Module
