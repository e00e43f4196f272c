' Runs one valve calculation, and the mode in was decides which pass runs. With was = 1 it runs
' the search pass through S_P1; with was = 2 to 6 it calculates the chosen valve ds/skb through
' S_P2. The nameplate modes 3 and 5 first replace the medium inputs with fixed reference values
' under ASME VIII. Results come back through the ByRef parameters, whose default 3.0E+33 marks a
' value not set. After S_P2 the results are rescaled and turned into inch text, millimetres and
' pounds, and FormelBelegen fills the formula outputs. The function returns 1 when S_P1 or S_P2
' reports errors through i, otherwise 0, and every path ends at schluss.
Partial Module P0100_SBerechnung

    '---------------------------------------------------------------------
    Public Function SBerechnen(ByVal TW As System.Diagnostics.TextWriterTraceListener,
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

        ' "1" : 1. Durchlauf Suchen nach Ventil
        ' "2" : 2. Durchlauf Berechnen mit gefundenem Ventil ds,skb
        ' "3" : Typenschild
        ' "4" : s.O mit Hubblockierung
        ' "5" : Typenschild mit Hubblockierung
        ' "6" : s.O


        '     ifeld   : 0 -> feldstaerken werden zurueckgegeben
        '               1 -> feldstaerken werden zurueckgegeben + Verteilung Grafik

        '   rechen_art_ad  2.0 ( DIN EN 13 445 )
        '                  3.0 ( DIN EN 12 952 )


        '
        '  Eingaben
        '  --------
        '
        '  qmerf     [ Kg/h ]
        '  qverf     [ m3/h ]
        '

        '
        '  Ragasfaktor : real_zu_ideal_gas_faktor ( fuer mittux )
        '  Ragasfaktor : 1.0 , heisst : kein realgas / kein mittux
        '
        '  Ragasfaktor : 0.0 , heisst : finde realgasfaktor fuer alle realgase ( also auch mhutt )


        '
        '  PA_ABSOLUT und P3_ABSOLUT [bara] daempfer
        '  P4_ABSOLUT               [bara]
        '  PDR_MIN                  [bara]
        '  TE_MIN , TE_MAX          [ K ]

        '     w r     enthaelt Rohrleitungswiderstand und Ein - Austrittswiderstand

        Dim a0_erf_intern As Single
        ' S_P2 liefert die Tabellenwerte der Zoll-Nennweiten, Baumasse (Zoll) und Masse als Zahl; die
        ' Schnittstelle gibt sie wie SMBerechnen als Zoll-Text und metrisch zurück.
        Dim dn_e_zoll_wert As Single
        ' dn_e_zoll_wert and dn_a_zoll_wert receive numeric inch sizes from S_P2 and become the
        ' text outputs dn_e_zoll and dn_a_zoll after the calculation.
        Dim dn_a_zoll_wert As Single
        ' Receives a value from S_P2 that this function does not pass back to its caller.
        Dim baumass_as As Single

        Utility.UTILITYDebugAusgabe(TW, "Sub SBerechnen", 1, 1)

        ' i is the error count filled by S_P1 or S_P2; any value above 0 makes the function return
        ' 1.
        Dim i As Integer
        Dim iaktion As Integer
        ' sner and fire hold the fixed-width standard name and fire case chosen from iregelwerk
        ' below, and both are handed to S_P1 and S_P2.
        Dim sner As String = ""
        Dim fire As String = ""
        Dim textPuffer As String = ""

        ' Stays empty unless medium_art is 4, in which case it holds the unit text chosen by
        ' ivisko_einheit.
        Dim viskoeinheit As String = ""
        '  Default = Kein Ventil

        Dim find_pv As Single
        ' zeta_ein and the two *_zeta diameters are 1 and the pipe diameters when ZetaAktiviert is
        ' set, otherwise all zero; S_P1 and S_P2 receive these as well as the raw diameters.
        Dim zeta_ein As Single
        Dim drohr_e_zeta As Single
        Dim drohr_a_zeta As Single

        Dim DebugLogTemporaerS As String = ""
        ' Reads the development setting DebugLogTemporaerS; when it is "1", debug logging is
        ' switched off for this call. The previous Utility_DebugLog value is saved first and put
        ' back at schluss, so the switch does not outlive the call.
        Utility.UTILITYLeseVBREG("", "ENTWICKLUNG", "DebugLogTemporaerS", "", DebugLogTemporaerS)
        Utility.Utility_DebugLogSave = Utility.Utility_DebugLog
        If Trim(DebugLogTemporaerS) = "1" Then
            Utility.Utility_DebugLog = 0
        End If
        Utility.Utility_ErrPos = "01:SBerechnen"

        ' The progress bars are reset inside a Try with an empty Catch, so a failure here is
        ' ignored and the calculation goes on; the result is 0 either way, since an Integer
        ' function result starts at 0.
        Try
            pbar1.Value = 0
            pbar2.Value = 0
            pbar3.Value = 0
            pbar4.Value = 0
            pbar5.Value = 0
            SBerechnen = 0

        Catch

        End Try
        i = 0
        viskoeinheit = ""
        ' find_pv is 1.0 for the design modes and is raised to 2.0 below for the nameplate modes 3
        ' and 5.
        find_pv = 1.0#
        ' Cleared before any S_P2 call, so a run that stops early hands back 0 here.
        VentilDurchFlaechenvergleich = 0

        '  HubblockGewaehlt = -1  Wenn True
        iaktion = 0
        ' HubblockGewaehlt is an Integer compared with True, which VB converts to -1, so only -1
        ' counts as selected. iaktion then becomes 1 for was = 4 and 2 for was = 5 or 6. It stays
        ' 0 for other modes or when nothing is selected, and it is passed to S_P2.
        If HubblockGewaehlt = True Then

            If was = 4 Then
                iaktion = 1
            ElseIf was = 5 Then
                iaktion = 2
            ElseIf was = 6 Then
                iaktion = 2
            End If
        End If


        ' Follows the same -1 rule as HubblockGewaehlt: only ZetaAktiviert = -1 switches the zeta
        ' values on.
        If ZetaAktiviert = True Then
            zeta_ein = 1.0#
            drohr_e_zeta = drohr_e
            drohr_a_zeta = drohr_a
        Else
            zeta_ein = 0.0#
            drohr_e_zeta = 0.0#
            drohr_a_zeta = 0.0#

        End If


        ' Maps iregelwerk 1–7 to a standard name and fire case, and only 2 selects FIRE. Value 8,
        ' or any other value, leaves sner and fire empty.
        If iregelwerk = 1 Then '  api schluessel ==> High Capacity
            sner = "API 520  "
            fire = "NOFIRE"
        ElseIf iregelwerk = 2 Then
            sner = "API 520  "
            fire = "FIRE  "
        ElseIf iregelwerk = 3 Then '  asme schluessel ==> VIII
            sner = "ASME VIII"
            fire = "NOFIRE"
        ElseIf iregelwerk = 4 Then '  ad a2 regelwerk
            sner = "AD A2    "
            fire = "NOFIRE"
        ElseIf iregelwerk = 5 Then '  trd 421
            sner = "TRD 421  "
            fire = "NOFIRE"
        ElseIf iregelwerk = 6 Then '  bs 6759  [ british standard ]
            sner = "BS 6759  "
            fire = "NOFIRE"
        ElseIf iregelwerk = 7 Then '  en 4126
            sner = "EN 4126  "
            fire = "NOFIRE"
        ElseIf iregelwerk = 8 Then
        End If

        ' Unit texts exist only for medium_art 4; codes 5 and 6 both give CP, and other codes
        ' leave the text empty.
        If medium_art = 4.0# Then
            If ivisko_einheit = 1 Then viskoeinheit = "M2/S "
            If ivisko_einheit = 2 Then viskoeinheit = "MM2/S"
            If ivisko_einheit = 3 Then viskoeinheit = "CST  "
            If ivisko_einheit = 4 Then viskoeinheit = "NS/M2"
            If ivisko_einheit = 5 Then viskoeinheit = "CP   "
            If ivisko_einheit = 6 Then viskoeinheit = "CP   "
        End If

        '  Umrechnung nur wenn Eingabe Gas / Dampf
        '
        If (was = 3) Or (was = 5) Then

            ' Nameplate modes 3 and 5 need iregelwerk 3; with any other value the function logs a
            ' notice and returns 0 without calculating.
            If (iregelwerk <> 3) Then
                Call Utility.UTILITYDebugAusgabe(TW, "*********************************************", 1, 1)
                Call Utility.UTILITYDebugAusgabe(TW, "INFO : Nur bei Regelwerk ASME VIII vorgesehen", 1, 1)
                Call Utility.UTILITYDebugAusgabe(TW, "*********************************************", 1, 1)
                GoTo schluss
            End If

        End If


        '  Umrechnung nur wenn Eingabe Gas / Dampf
        '
        If (was = 3) Or (was = 5) Then

            'Kann nur bei Dampfmedium berechnet werden
            'sonst Exit
            '
            If GlobalBufferV4.bau.form2_Ueberkritisch_Dampf_ASME = 1 Then

                ' A supercritical steam flag in GlobalBufferV4 also ends modes 3 and 5 early, with
                ' return value 0.
                Call Utility.UTILITYDebugAusgabe(TW, "UEBERKRITISCHER DAMPFZUSTAND , Diese Berechnung wird nicht durchgefuehrt", 0, 0)
                GoTo schluss
            End If


            ' Nameplate modes force ASME VIII, NOFIRE, find_pv 2 and overpressure 10; these
            ' parameters are ByVal, so only this call sees the change.
            find_pv = 2.0#
            sner = "ASME VIII"
            fire = "NOFIRE"

            overpressure = 10.0#

            ' Each medium branch zeroes qmerf and qverf and replaces the property inputs with
            ' fixed values. Medium 1 gets te 15.556, molar mass 28.96, sex 1.4 and RealGasFaktor
            ' 1.0. Media 2 and 3 get zeros, and 3 is recoded as 2. Media 4–6 get te 21.111 and
            ' rho_fluess 1000 while keeping visko, and codes outside 1–6 keep the caller's inputs.
            If medium_art = 1.0# Then ' Name des Mediums = Luft ( ohne Namen )

                medium_art = medium_art   ' Name des Mediums = Luft ( ohne Namen )
                te = 15.556
                qmerf = 0.0#
                qverf = 0.0#
                molmasse = 28.96#
                bez_rho_gas = 0.0#
                sex = 1.4#
                RealGasFaktor = 1.0#   '  es wird nur gewollter Massenfluss eingegeben
                rho_fluess = 0.0#
                bez_rho_fluess = 0.0#
                visko = 0.0#
                viskoeinheit = ""

            ElseIf medium_art = 2.0# Then  ' gas real gas , tkleinx scheint noch zu klein zu sein

                medium_art = medium_art
                te = 0.0#
                qmerf = 0.0#
                qverf = 0.0#
                molmasse = 0.0#
                bez_rho_gas = 0.0#
                sex = 0.0#
                RealGasFaktor = 0.0#
                rho_fluess = 0.0#
                bez_rho_fluess = 0.0#
                visko = 0.0#
                viskoeinheit = ""

            ElseIf medium_art = 3.0# Then

                medium_art = 2.0#  ' Name des Mediums = Luft ( ohne Namen )
                te = 0.0#
                qmerf = 0.0#
                qverf = 0.0#
                molmasse = 0.0#
                bez_rho_gas = 0.0#
                sex = 0.0#
                RealGasFaktor = 0.0#
                rho_fluess = 0.0#
                bez_rho_fluess = 0.0#
                visko = 0.0#
                viskoeinheit = ""

            ElseIf medium_art = 4.0# Or medium_art = 5.0# Or medium_art = 6.0# Then

                medium_art = medium_art
                te = 21.111
                qmerf = 0.0#
                qverf = 0.0#
                molmasse = 0.0#
                bez_rho_gas = 0.0#
                sex = 0.0#
                RealGasFaktor = 0.0#
                rho_fluess = 1000.0#
                bez_rho_fluess = 0.0#
                visko = visko
                viskoeinheit = viskoeinheit

            End If

        End If

        ' Info(2) carries a mode description into S_P1 or S_P2; for was 2–6 the lines below
        ' overwrite this text.
        Info(2) = "was = 1ter Durchlauf SBerechnen"

        '  1.Durchlauf
        '
        If was = 1 Then
            ' Mode 1 runs only the search pass: S_P1 gets the flows and medium properties and
            ' reports errors through i, and S_P2 is not reached.
            i = 0
            S_P1(TW, Info, i, sortiment, sner, find_pv, fire, textPuffer, medium_art, te_design, ta_design, pe_design, pa_design, pansprech, pberechnen, peigengegendruck, pgegen_kon, pgegen_var, te, qmerf, qverf, molmasse, MolaresNormvolumen, bez_rho_gas, sex, RealGasFaktor, rho_fluess, bez_rho_fluess, visko, viskoeinheit, zeta_ein, drohr_e_zeta, drohr_a_zeta, drohr_e, lrohr_e, stutzen_e, kruemmer45_e, kruemmer90_e, hosen_e, abzweig90_e, zeta_einbauten_e, drohr_a, lrohr_a, kruemmer45_a, kruemmer90_a, hosen_a, abzweig90_a, zeta_einbauten_a, pv, overpressure, overpressurebar, rechen_art_ad, rechen_art_ad_was, peigengegendruck_status, a0api_zoll, a0ist_zoll)
            If i > 0 Then
                SBerechnen = 1
                GoTo schluss
            End If

        End If

        '  geaenderte Werte  i = 1 , 3 , 4 , 5 , 6
        '  nicht geaenderte Werte  rho_gas etc.
        '
        If was = 2 Then Info(2) = "was = 2 normale endauslegung"
        If was = 3 Then Info(2) = "was = 3 typenschild"
        If was = 4 Then Info(2) = "was = 4 endauslegung mit hubblockierung"
        If was = 5 Then Info(2) = "was = 5 typenschild  mit hubblockierung , rueckgabe hub"
        If was = 6 Then Info(2) = "was = 6 typenschild  mit hubblockierung , eingabe hub, rueckgabe massenstroeme"

        If (was = 2) Or (was = 3) Or (was = 4) Or (was = 5) Or (was = 6) Then

            i = 0
            ' Hubblockfehler is cleared before S_P2, so the caller only sees a Hubblock error
            ' raised in this run.
            Hubblockfehler = 0

            ' S_P2 fills the result parameters; a0_erf goes through a0_erf_intern so it can be
            ' rescaled before being handed back.
            S_P2(TW, Info, i, Hubblockfehler, anzahl_ventile, ventiltyp, ds, skb, iwahl, ifeld, iaktion, qmerfblock, qverfblock, HubblockInMM, medium_art, te_design, ta_design, pe_design, pa_design, sortiment, sner, find_pv, rechen_art_ad, rechen_art_ad_was, pansprech, pberechnen, peigengegendruck, pgegen_kon, pgegen_var, te, qmerf, qverf, molmasse, MolaresNormvolumen, sex, RealGasFaktor, bez_rho_gas, bez_rho_fluess, rho_fluess, visko, viskoeinheit, zeta_ein, drohr_e_zeta, drohr_a_zeta, drohr_e, lrohr_e, stutzen_e, kruemmer45_e, kruemmer90_e, hosen_e, abzweig90_e, zeta_einbauten_e, drohr_a, lrohr_a, kruemmer45_a, kruemmer90_a, hosen_a, abzweig90_a, zeta_einbauten_a, overpressure, overpressurebar, pv, qmrech, qvrech, a0, a0_erf_intern, dn_e, dn_a, dn_e_zoll_wert, dn_a_zoll_wert, class_e, class_a, baumass_a, baumass_as, baumass_b, baumass_c, baumass_s, masse, alpharech, qmwirk, qvwirk, alphawirk, pewirk, zeta_e_max, le_de_max, le_max, pawirk, fe, fa, lwaa, lpaa, lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000, lwa500, lwa1000, lwa2000, lwa4000, lwa8000, lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000, lp30, lp1, pwl, pslr, pv_e, pv_e_prozent, te_sattdampf, zeta_e, zeta_a, ta, formel, pamax_b_20, peigengegendruck_status, a0api_zoll, a0ist_zoll, VentilDurchFlaechenvergleich, lp30At, lp1At)
            If (i > 0) Then
                SBerechnen = 1
                GoTo schluss
            End If

            '*********************************************************
            '*                                                       *
            '*   nach 2. Durchlauf ( Berechnung )                    *
            '*   skalierung und uebergabe grosser zahlen             *
            '*   an nachfolgespeichermodul                           *
            '*   ------------------------------------------          *
            '*                                                       *
            '*********************************************************
            '
            pewirk = pewirk - 1.0#
            ' pewirk and pawirk as returned by S_P2 are both lowered by 1.0, e.g. 11.0 becomes
            ' 10.0.
            pawirk = pawirk - 1.0#
            ' Dividing by 1000 ^ 2 = 1,000,000 rescales the areas, e.g. 2,500,000 becomes 2.5;
            ' a0_erf gets the same scale from its internal copy.
            a0 = a0 / 1000.0# ^ 2  ' berechnungen gebenimmer Norm von erfoderlichen Sitzfläche mm2
            a0_erf = a0_erf_intern / 1000.0# ^ 2  'berechnungen gebenimmer Norm von erfoderlichen Sitzfläche mm2
            ' The four flow results are multiplied by 3600, e.g. 0.5 becomes 1800.
            qmrech = qmrech * 3600.0#
            qvrech = qvrech * 3600.0#
            qmwirk = qmwirk * 3600.0#
            qvwirk = qvwirk * 3600.0#
            ' fe and fa are divided by 1000, e.g. 1500 becomes 1.5.
            fe = fe / 1000.0#
            fa = fa / 1000.0#

            ' Converts ta from kelvin to degrees Celsius, e.g. 373.15 becomes 100.
            ta = ta - 273.15

            ' S_Tabelle führt Baumasse in Zoll und die Masse in kg; 9999 heisst "kein Wert".
            dn_e_zoll = CStr(dn_e_zoll_wert) & " "
            ' The inch texts are built before the measures below are converted, so baumass_*_zoll
            ' keep the inch figures while the numeric outputs become millimetres; a 9999 marker
            ' stays as the text "9999".
            dn_a_zoll = CStr(dn_a_zoll_wert) & " "
            baumass_a_zoll = CStr(baumass_a)
            baumass_b_zoll = CStr(baumass_b)
            baumass_c_zoll = CStr(baumass_c)
            baumass_s_zoll = CStr(baumass_s)
            ' A mass below 9999 kg is turned into pounds by dividing by 0.45359237, e.g. 14 kg
            ' gives about 30.86 lb; for the 9999 marker masse_lbs gets 3.0E+33 instead.
            If masse < 9999 Then masse_lbs = masse / 0.45359237 Else masse_lbs = 3.0E+33
            ' Inch measures become millimetres by multiplying by 25.4, e.g. 4.13 gives 104.902;
            ' the 9999 marker becomes 3.0E+33, the same value the optional parameters use as their
            ' default.
            If baumass_a < 9999 Then baumass_a = baumass_a * 25.4 Else baumass_a = 3.0E+33
            If baumass_b < 9999 Then baumass_b = baumass_b * 25.4 Else baumass_b = 3.0E+33
            If baumass_c < 9999 Then baumass_c = baumass_c * 25.4 Else baumass_c = 3.0E+33
            If baumass_s < 9999 Then baumass_s = baumass_s * 25.4 Else baumass_s = 3.0E+33
            ' masse itself stays in kg; only the 9999 marker is replaced.
            If masse >= 9999 Then masse = 3.0E+33

            ' formel is wrapped in parentheses, so VB passes a copy and FormelBelegen cannot
            ' change the caller's formel even if its parameter is ByRef.
            FormelBelegen(TW, (formel), f01, f02, f03, f04, f05, f06, f07, f08, f09, f10, f11, f12, f13, f14, f15, f16, f17, f18, f19, f20, f650_formel89X, f650_bereichX, pa_berechnet, te_berechnet)

        End If

' Common exit for all early GoTo jumps and for normal completion.
schluss:

        ' Restores the debug-log flag saved before the optional temporary switch-off.
        Utility.Utility_DebugLog = Utility.Utility_DebugLogSave

    End Function

End Module
