' Runs the full calculation for one selected valve out of anzahl_ventile identical valves. Inputs
' come from A_CAL1 and valve data from SD_READ; the routine then derives pressure limits, inlet
' and outlet loss coefficients and, when a lift restriction is requested, lift-adjusted discharge
' coefficients. Next it calls A_QM for QMRECH, QMWIRK and A0ERF, preceded by ALPHA when the lift
' is restricted. The effective pressures and flow from QMWIRK feed the optional search for the
' maximum inlet resistance, A_Reaktionskraefte and A_LAUT. Results go back through the ByRef
' parameters and the shared BerechnenAllgemein fields, which are zeroed first, and every hard
' error jumps to END_VMEDIUM.
Option Strict Off
Option Explicit On

Partial Module P0100_SDBerechnen

    '################################################################################
    Private Sub SD_P2(ByVal TW As System.Diagnostics.TextWriterTraceListener,
                      ByVal Info() As String,
                      ByRef fehler As Integer,
                      ByRef Hubblockfehler As Integer,
                      ByRef anzahl_ventile As Single,
                      ByRef ventiltyp As String,
                      ByRef ds As String,
                      ByRef skb As String,
                      ByRef iwahl As Integer,
                      ByRef ifeld As Integer,
                      ByRef hubblockierung As Integer,
                      ByRef qmerfblock As Single,
                      ByRef qverfblock As Single,
                      ByRef HubblockInMM As Single,
                      ByRef medium_art As Single,
                      ByRef te_design As Single,
                      ByRef ta_design As Single,
                      ByRef pe_design As Single,
                      ByRef pa_design As Single,
                      ByRef sortiment As Single,
                      ByRef regelwerk As String,
                      ByRef rechen_art As Single,
                      ByRef rechen_art_ad As Single,
                      ByRef rechen_art_ad_was As Single,
                      ByRef pansprech As Single,
                      ByRef pberechnen As Single,
                      ByRef peigengegendruck As Single,
                      ByRef pgegen_kon As Single,
                      ByRef pgegen_var As Single,
                      ByRef te As Single,
                      ByRef qmerf As Single,
                      ByRef qverf As Single,
                      ByRef molmasse As Single,
                      ByRef MolaresNormvolumen As Single,
                      ByRef isex As Single,
                      ByRef RealGasFaktor As Single,
                      ByRef g_gas As Single,
                      ByRef g_fluess As Single,
                      ByRef rho_fluess As Single,
                      ByRef visko As Single,
                      ByRef visko_einheit As String,
                      ByRef zeta_bekannt As Single,
                      ByRef drohr_e_eingabe As Single,
                      ByRef drohr_a_eingabe As Single,
                      ByRef drohr_e As Single,
                      ByRef lrohr_e As Single,
                      ByRef stutzen_e As Single,
                      ByRef kruemmer45_e As Single,
                      ByRef kruemmer90_e As Single,
                      ByRef hosen_e As Single,
                      ByRef abzweig90_e As Single,
                      ByRef zeta_einbauten_e As Single,
                      ByRef drohr_a As Single,
                      ByRef lrohr_a As Single,
                      ByRef kruemmer45_a As Single,
                      ByRef kruemmer90_a As Single,
                      ByRef hosen_a As Single,
                      ByRef abzweig90_a As Single,
                      ByRef zeta_einbauten_a As Single,
                      ByRef overpressure As Single,
                      ByRef overpressurebar As Single,
                      ByRef pv As Single,
                      ByRef qmrech As Single,
                      ByRef qvrech As Single,
                      ByRef a0 As Single,
                      ByRef a0erf_mm2 As Single,
                      ByRef dn_e As Single,
                      ByRef dn_a As Single,
                      ByRef dn_e_zoll As Single,
                      ByRef dn_a_zoll As Single,
                      ByRef class_e As Single,
                      ByRef class_a As Single,
                      ByRef baumass_a As Single,
                      ByRef baumass_as As Single,
                      ByRef baumass_b As Single,
                      ByRef baumass_c As Single,
                      ByRef baumass_s As Single,
                      ByRef masse As Single,
                      ByRef alpharech As Single,
                      ByRef qmwirk As Single,
                      ByRef qvwirk As Single,
                      ByRef alphawirk As Single,
                      ByRef pewirk As Single,
                      ByRef zeta_e_max As Single,
                      ByRef le_de_max As Single,
                      ByRef le_max As Single,
                      ByRef pawirk As Single,
                      ByRef fe As Single,
                      ByRef fa As Single,
                      ByRef lwaa As Single,
                      ByRef lpaa As Single,
                      ByRef lwi As Single,
                      ByRef lwi500 As Single,
                      ByRef lwi1000 As Single,
                      ByRef lwi2000 As Single,
                      ByRef lwi4000 As Single,
                      ByRef lwi8000 As Single,
                      ByRef lwa500 As Single,
                      ByRef lwa1000 As Single,
                      ByRef lwa2000 As Single,
                      ByRef lwa4000 As Single,
                      ByRef lwa8000 As Single,
                      ByRef lwaa500 As Single,
                      ByRef lwaa1000 As Single,
                      ByRef lwaa2000 As Single,
                      ByRef lwaa4000 As Single,
                      ByRef lwaa8000 As Single,
                      ByRef lp30 As Single,
                      ByRef lp1 As Single,
                      ByRef pwl As Single,
                      ByRef pslr As Single,
                      ByRef pv_e As Single,
                      ByRef pv_e_prozent As Single,
                      ByRef te_sattdampf As Single,
                      ByRef zeta_e As Single,
                      ByRef zeta_a As Single,
                      ByRef ta As Single,
                      ByRef formel As Single,
                      ByRef pamax_b_20 As Single,
                      ByRef peigengegendruck_status As Integer,
                      ByRef a0api_zoll As Single,
                      ByRef a0ist_zoll As Single,
                      ByRef VentilDurchFlaechenvergleich As Integer,
                      ByRef lp30At As Single,
                      ByRef lp1At As Single)

        Dim pgegen_ges As Single
        Dim pgegen_eig As Single
        Dim pa As Single
        Dim pb As Single
        Dim p0 As Single
        Dim rho_gas As Single
        Dim dampfanteil As Single
        Dim rechenschalter As Single
        Dim frei1 As Single
        Dim frei2 As Single
        Dim frei3 As Single
        Dim frei4 As Single
        Dim frei5 As Single
        Dim frei6 As Single
        Dim frei7 As Single
        Dim ventiltyp_nr As Single
        Dim a0api As Single
        Dim a0ist As Single
        Dim d0 As Single
        Dim hub_max As Single
        Dim alphag As Single
        Dim alphaf As Single
        Dim kdg As Single
        Dim kdf As Single
        Dim pmin As Single
        Dim pmax As Single
        Dim zulassung As Integer
        Dim pamax_c As Single
        Dim pamax_b As Single
        Dim norm_b16_5 As Integer
        Dim pmax_e As Single
        Dim pmax_te As Single
        Dim pmax_r1 As Single
        Dim pmax_r2 As Single
        Dim pmax_r3 As Single
        Dim pmax_r4 As Single
        Dim zeta_stutzen As Single
        ' Receivers for A_QM outputs this routine does not use; several are reused across calls,
        ' so their values mean nothing between calls.
        Dim dummy1, dummy2, dummy3, dummy4, dummy5, dummy6, dummy7, dummy8, dummy9, dummy10 As Single
        Dim tn As Single
        Dim pn As Single
        Dim pewirk_x As Single
        Dim hub_d0 As Single
        Dim alpha_hub As Single
        Dim schrittweite As Single
        Dim abweichung_prozent As Single
        Dim meldewert As Single
        Dim qm_basis As Single
        Dim qm_gas As Single
        Dim qm_fluess As Single
        ' Stays 0 unless medium 6 is temporarily switched to 4 further down, which is the signal
        ' to switch it back.
        Dim medium_art_org As Single
        Dim formel_org As Single
        Dim ziel_prozent As Single
        Dim startwert As Single
        Dim startschritt As Single
        Dim richtung As Integer
        Dim iter_schritt As Single
        Dim iter_wert As Single
        Dim zaehler As Integer
        Dim ist_prozent As Single
        Dim v_ein As Single
        Dim v_aus As Single
        Dim rk_geschw As Single
        Dim rk_par1, rk_par2, rk_par3, rk_par4, rk_par5, rk_par6, rk_par7, rk_par8 As Single
        ' The gas_ and fl_ sets hold separate A_LAUT results for the vapour and liquid parts of
        ' medium 6; the set with the larger lpaa is later copied into the ByRef outputs.
        Dim gas_lwi, gas_lwi500, gas_lwi1000, gas_lwi2000, gas_lwi4000, gas_lwi8000 As Single
        Dim gas_lwa500, gas_lwa1000, gas_lwa2000, gas_lwa4000, gas_lwa8000 As Single
        Dim gas_lwaa, gas_lwaa500, gas_lwaa1000, gas_lwaa2000, gas_lwaa4000, gas_lwaa8000 As Single
        Dim gas_lpaa, gas_lp30, gas_lp1, gas_pwl, gas_pslr, gas_lp30At, gas_lp1At As Single
        Dim fl_lwi, fl_lwi500, fl_lwi1000, fl_lwi2000, fl_lwi4000, fl_lwi8000 As Single
        Dim fl_lwa500, fl_lwa1000, fl_lwa2000, fl_lwa4000, fl_lwa8000 As Single
        Dim fl_lwaa, fl_lwaa500, fl_lwaa1000, fl_lwaa2000, fl_lwaa4000, fl_lwaa8000 As Single
        Dim fl_lpaa, fl_lp30, fl_lp1, fl_pwl, fl_pslr, fl_lp30At, fl_lp1At As Single
        Dim sd_text1 As String
        Dim sd_text2 As String
        Dim kennung As String
        Dim phase As String

        Utility.Utility_ErrPos = "01:SD_P2"
        UTILITYDebugAusgabe(TW, "Start SD_P2:" & Now(), 1, 1, 0)

        sd_text1 = ""
        sd_text2 = ""
        phase = ""
        kennung = ""

        ' Clears every per-formula report field in BerechnenAllgemein before the calculation, so
        ' values left by a previous valve or run cannot appear in this result; the two text fields
        ' of the 650 group are reset to empty strings instead.
        BerechnenAllgemein.f101_a = 0
        BerechnenAllgemein.f101_w = 0
        BerechnenAllgemein.f101_c = 0
        BerechnenAllgemein.f101_kd = 0
        BerechnenAllgemein.f101_p1s = 0
        BerechnenAllgemein.f101_kb = 0
        BerechnenAllgemein.f101_kbc = 0
        BerechnenAllgemein.f101_t = 0
        BerechnenAllgemein.f101_z = 0
        BerechnenAllgemein.f101_m = 0

        BerechnenAllgemein.f102_a0 = 0
        BerechnenAllgemein.f102_qm = 0
        BerechnenAllgemein.f102_psi = 0
        BerechnenAllgemein.f102_alphaw = 0
        BerechnenAllgemein.f102_p0 = 0
        BerechnenAllgemein.f102_t = 0
        BerechnenAllgemein.f102_z = 0
        BerechnenAllgemein.f102_m = 0

        BerechnenAllgemein.f112_a0 = 0
        BerechnenAllgemein.f112_qm = 0
        BerechnenAllgemein.f112_c = 0
        BerechnenAllgemein.f112_Kdr = 0
        BerechnenAllgemein.f112_p0 = 0
        BerechnenAllgemein.f112_Kb = 0
        BerechnenAllgemein.f112_t = 0
        BerechnenAllgemein.f112_z = 0
        BerechnenAllgemein.f112_m = 0

        BerechnenAllgemein.f201_a = 0
        BerechnenAllgemein.f201_w = 0
        BerechnenAllgemein.f201_kd = 0
        BerechnenAllgemein.f201_p1s = 0
        BerechnenAllgemein.f201_kn = 0
        BerechnenAllgemein.f201_ksh = 0
        BerechnenAllgemein.f201_ksc = 0
        BerechnenAllgemein.f201_kb = 0
        BerechnenAllgemein.f201_kbc = 0

        BerechnenAllgemein.f202_a0 = 0
        BerechnenAllgemein.f202_x = 0
        BerechnenAllgemein.f202_qm = 0
        BerechnenAllgemein.f202_alphaw = 0
        BerechnenAllgemein.f202_p0 = 0

        BerechnenAllgemein.f204_a = 0
        BerechnenAllgemein.f204_w = 0
        BerechnenAllgemein.f204_kd = 0
        BerechnenAllgemein.f204_p1s = 0
        BerechnenAllgemein.f204_kn = 0
        BerechnenAllgemein.f204_ksh = 0
        BerechnenAllgemein.f204_ksc = 0
        BerechnenAllgemein.f204_kb = 0
        BerechnenAllgemein.f204_kbc = 0

        BerechnenAllgemein.f212_a0 = 0
        BerechnenAllgemein.f212_ks = 0
        BerechnenAllgemein.f212_qm = 0
        BerechnenAllgemein.f212_Kdr = 0
        BerechnenAllgemein.f212_p0 = 0

        BerechnenAllgemein.f401_a = 0
        BerechnenAllgemein.f401_q = 0
        BerechnenAllgemein.f401_kd = 0
        BerechnenAllgemein.f401_kw = 0
        BerechnenAllgemein.f401_kv = 0
        BerechnenAllgemein.f401_g = 0
        BerechnenAllgemein.f401_p1 = 0
        BerechnenAllgemein.f401_p2 = 0

        BerechnenAllgemein.f402_a0 = 0
        BerechnenAllgemein.f402_qm = 0
        BerechnenAllgemein.f402_kv = 0
        BerechnenAllgemein.f402_alphaw = 0
        BerechnenAllgemein.f402_dp = 0
        BerechnenAllgemein.f402_rho = 0

        BerechnenAllgemein.f412_a0 = 0
        BerechnenAllgemein.f412_qm = 0
        BerechnenAllgemein.f412_kv = 0
        BerechnenAllgemein.f412_kdr = 0
        BerechnenAllgemein.f412_p0 = 0
        BerechnenAllgemein.f412_pb = 0
        BerechnenAllgemein.f412_v = 0

        BerechnenAllgemein.f601_dampfanteil = 0
        BerechnenAllgemein.f601_a_gas = 0
        BerechnenAllgemein.f601_w_gas = 0
        BerechnenAllgemein.f601_kd_gas = 0
        BerechnenAllgemein.f601_p1s_gas = 0
        BerechnenAllgemein.f601_kn_gas = 0
        BerechnenAllgemein.f601_ksh_gas = 0
        BerechnenAllgemein.f601_ksc_gas = 0
        BerechnenAllgemein.f601_kb_gas = 0
        BerechnenAllgemein.f601_kbc_gas = 0
        BerechnenAllgemein.f601_a_fluess = 0
        BerechnenAllgemein.f601_q_fluess = 0
        BerechnenAllgemein.f601_kd_fluess = 0
        BerechnenAllgemein.f601_kw_fluess = 0
        BerechnenAllgemein.f601_kv_fluess = 0
        BerechnenAllgemein.f601_g_fluess = 0
        BerechnenAllgemein.f601_p1_fluess = 0
        BerechnenAllgemein.f601_p2_fluess = 0

        BerechnenAllgemein.f602_dampfanteil = 0
        BerechnenAllgemein.f602_a0_gas = 0
        BerechnenAllgemein.f602_x_gas = 0
        BerechnenAllgemein.f602_qm_gas = 0
        BerechnenAllgemein.f602_alphaw_gas = 0
        BerechnenAllgemein.f602_p0_gas = 0
        BerechnenAllgemein.f602_a0_fluess = 0
        BerechnenAllgemein.f602_qm_fluess = 0
        BerechnenAllgemein.f602_kv_fluess = 0
        BerechnenAllgemein.f602_alphaw_fluess = 0
        BerechnenAllgemein.f602_dp_fluess = 0
        BerechnenAllgemein.f602_rho_fluess = 0

        BerechnenAllgemein.f612_dampfanteil = 0
        BerechnenAllgemein.f612_a0_gas = 0
        BerechnenAllgemein.f612_ks_gas = 0
        BerechnenAllgemein.f612_qm_gas = 0
        BerechnenAllgemein.f612_Kdr_gas = 0
        BerechnenAllgemein.f612_p0_gas = 0
        BerechnenAllgemein.f612_a0_fluess = 0
        BerechnenAllgemein.f612_qm_fluess = 0
        BerechnenAllgemein.f612_kv_fluess = 0
        BerechnenAllgemein.f612_alphaw_fluess = 0
        BerechnenAllgemein.f612_p0_fluess = 0
        BerechnenAllgemein.f612_pb_fluess = 0
        BerechnenAllgemein.f612_v_fluess = 0

        BerechnenAllgemein.f650_dampfanteil = 0
        BerechnenAllgemein.f650_omegas = 0
        BerechnenAllgemein.f650_formel89 = ""
        BerechnenAllgemein.f650_bereich = ""
        BerechnenAllgemein.f650_a = 0
        BerechnenAllgemein.f650_q = 0
        BerechnenAllgemein.f650_rhol0 = 0
        BerechnenAllgemein.f650_kd = 0
        BerechnenAllgemein.f650_kb = 0
        BerechnenAllgemein.f650_g = 0

        BerechnenAllgemein.f651_dampfanteil = 0
        BerechnenAllgemein.f651_a0 = 0
        BerechnenAllgemein.f651_qm = 0
        BerechnenAllgemein.f651_alphaw = 0
        BerechnenAllgemein.f651_ps = 0
        BerechnenAllgemein.f651_pa = 0
        BerechnenAllgemein.f651_te = 0

        BerechnenAllgemein.f652_dampfanteil = 0
        BerechnenAllgemein.f652_a = 0
        BerechnenAllgemein.f652_w = 0
        BerechnenAllgemein.f652_kd = 0
        BerechnenAllgemein.f652_kb = 0
        BerechnenAllgemein.f652_kbc = 0
        BerechnenAllgemein.f652_fc = 0
        BerechnenAllgemein.f652_pa = 0
        BerechnenAllgemein.f652_te = 0

        UTILITYDebugAusgabe(TW, "////////////////////////////////////////////////////////////////////////////////", 1, 1, 0)
        ' VP_SDIN(1) supplies the name and running number of the selected valve, used here only
        ' for the trace header.
        UTILITYDebugAusgabe(TW, "// Gewaehltes Ventil : " & VP_SDIN(1).VentilBez & " (Laufendenummer:" & VP_SDIN(1).ifeld & ")", 1, 1, 0)
        UTILITYDebugAusgabe(TW, "////////////////////////////////////////////////////////////////////////////////", 1, 1, 0)

        '######################################################################
        ' Eingangswerte holen
        '######################################################################
        BerechnenAllgemein.A_CAL1(TW, Info, fehler, regelwerk, pansprech, pberechnen, peigengegendruck, pgegen_kon, pgegen_var, pgegen_ges, pgegen_eig, pa, pv, pb, p0, overpressure, overpressurebar, qmerf, qverf, te, medium_art, molmasse, MolaresNormvolumen, rho_gas, g_gas, isex, RealGasFaktor, rho_fluess, g_fluess, rechen_art_ad, rechen_art_ad_was, dampfanteil, rechenschalter, visko, visko_einheit, drohr_e, lrohr_e, drohr_a, lrohr_a, frei1, frei2)
        ' A_CAL1 fills the pressures, the flow demand, temperature, medium properties and pipe
        ' data; a positive fehler from it ends the routine before any valve data is read.
        If fehler > 0 Then GoTo END_VMEDIUM

        Hubblockfehler = 0
        kennung = "SD "
        ' qmerfblock and qverfblock are ByRef, so this division by 3600 (per hour to per second)
        ' also changes the caller's variables.
        qmerfblock = qmerfblock / 3600
        qverfblock = qverfblock / 3600
        ' Completes whichever of block mass and volume flow is missing from the density. A given
        ' mass flow wins: the second line then only recomputes the same mass from the volume just
        ' derived. Example: gas with rho_gas 2 and qmerfblock 0.5 gives qverfblock 0.25, and the
        ' mass back as 0.5. Media 2 and 3 get no conversion.
        If medium_art = 1 Then
            If qmerfblock > 0 Then qverfblock = qmerfblock / rho_gas
            If qverfblock > 0 Then qmerfblock = qverfblock * rho_gas
        ElseIf medium_art = 4 Or medium_art = 6 Then
            If qmerfblock > 0 Then qverfblock = qmerfblock / rho_fluess
            If qverfblock > 0 Then qmerfblock = qverfblock * rho_fluess
        End If

        ' Maps the letter type to the number passed to A_QM; any other letter leaves ventiltyp_nr
        ' at 0.
        If ventiltyp = "O" Then ventiltyp_nr = 1
        If ventiltyp = "C" Then ventiltyp_nr = 2
        If ventiltyp = "B" Then ventiltyp_nr = 3

        ' Loads the selected valve's data: areas, seat diameter d0, maximum lift, the coefficients
        ' alphag, alphaf, kdg and kdf, the set-pressure range pmin to pmax, sizes, dimensions, the
        ' zulassung flag and the pamax values. Later steps overwrite alphag, alphaf, kdg and kdf,
        ' so a second SD_READ resets them.
        SD_READ(TW, regelwerk, medium_art, sortiment, iwahl, ifeld, class_e, class_a, skb, ds, a0api, a0api_zoll, a0ist, a0ist_zoll, frei3, frei4, d0, frei5, hub_max, alphag, alphaf, kdg, kdf, frei6, frei7, pmin, pmax, dn_e, dn_a, dn_e_zoll, dn_a_zoll, baumass_a, baumass_as, baumass_b, baumass_c, baumass_s, masse, sd_text1, sd_text2, zulassung, pamax_c, pamax_b)
        UTILITYDebugAusgabe(TW, "pamax_c     [bara      ]: " & UTILITYMyFormat(pamax_c, 20) & " |pamax_c aus SD_READ", 1, 1, 0)
        UTILITYDebugAusgabe(TW, "pamax_b     [bara      ]: " & UTILITYMyFormat(pamax_b, 20) & " |pamax_b aus SD_READ", 1, 1, 0)

        ' norm_b16_5 is -1 for sortiment 1, 2, 3, 4, 7, 8, 13 and 14 and 0 for any other value; it
        ' selects which pressure-limit routine runs below.
        norm_b16_5 = 0
        If sortiment = 1 Then norm_b16_5 = -1
        If sortiment = 2 Then norm_b16_5 = -1
        If sortiment = 3 Then norm_b16_5 = -1
        If sortiment = 4 Then norm_b16_5 = -1
        If sortiment = 7 Then norm_b16_5 = -1
        If sortiment = 8 Then norm_b16_5 = -1
        If sortiment = 13 Then norm_b16_5 = -1
        If sortiment = 14 Then norm_b16_5 = -1

        If norm_b16_5 = -1 Then
            ' Each limit routine runs twice. The first call is at 293.15 K (20 °C) with pamax_b_20
            ' as the receiving argument, the second at the working temperature te with pmax_te.
            ' pmax_e and the pmax_r values are overwritten by the second call, so only its values
            ' remain for them.
            SD_PMAX_B16_5(TW, 293.15F, class_e, class_a, te_design, ta_design, pmax_e, pamax_b_20, pmax_r1, pmax_r2)
            UTILITYDebugAusgabe(TW, "Aufruf von SD_PMAX_B16_5 mit 293.15 GrdK = 20 GrdC , pamax_b_20 fuer Faltenbalgabminderung", 1, 1, 0)
            UTILITYDebugAusgabe(TW, "pamax_b_20  [bara      ]: " & UTILITYMyFormat(pamax_b_20, 20) & " |", 1, 1, 0)
            SD_PMAX_B16_5(TW, te, class_e, class_a, te_design, ta_design, pmax_e, pmax_te, pmax_r1, pmax_r2)
        Else
            SD_PMAX_EN1092(TW, 293.15F, skb, ds, class_e, class_a, te_design, ta_design, pmax_e, pamax_b_20, pmax_r1, pmax_r2, pmax_r3, pmax_r4)
            UTILITYDebugAusgabe(TW, "Aufruf von SD_PMAX_EN1092 mit 293.15 GrdK = 20 GrdC , pamax_b_20 fuer Faltenbalgabminderung", 1, 1, 0)
            UTILITYDebugAusgabe(TW, "pamax_b_20  [bara      ]: " & UTILITYMyFormat(pamax_b_20, 20) & " |", 1, 1, 0)
            SD_PMAX_EN1092(TW, te, skb, ds, class_e, class_a, te_design, ta_design, pmax_e, pmax_te, pmax_r1, pmax_r2, pmax_r3, pmax_r4)
        End If

        '#####-> Einsetzen von zeta_e bzw. zeta_a
        If zeta_bekannt = 0 Then
            ' Without known resistances the pipe diameters fall back to the valve's nominal inlet
            ' and outlet sizes, and both loss coefficients start at zero; zeta_e is found later by
            ' the search for the maximum inlet resistance.
            drohr_e = dn_e
            zeta_e = 0
            drohr_a = dn_a
            zeta_a = 0
        ElseIf zeta_bekannt = 1 Then
            ' An entered pipe diameter is kept; a zero entry means the nominal size is used.
            If drohr_e_eingabe = 0 Then drohr_e = dn_e
            If drohr_a_eingabe = 0 Then drohr_a = dn_a
            ' stutzen_e selects the inlet nozzle coefficient 0, 0.1, 0.25 or 0.5; a value outside
            ' 0 to 3 leaves zeta_stutzen at 0.
            If stutzen_e = 0 Then zeta_stutzen = 0
            If stutzen_e = 1 Then zeta_stutzen = 0.1
            If stutzen_e = 2 Then zeta_stutzen = 0.25
            If stutzen_e = 3 Then zeta_stutzen = 0.5
            ' Each loss coefficient is the pipe friction 0.02 * L / D, with the diameter converted
            ' from mm to m, plus a fixed value per fitting. Example: lrohr_e 2, drohr_e 100,
            ' stutzen_e 2 and one 90-degree bend give 0.02 * 2 / 0.1 + 0.25 + 0.2 = 0.85. The
            ' outlet sum has no nozzle term.
            zeta_e = 0.02 * lrohr_e / (drohr_e / 1000) + zeta_stutzen + kruemmer45_e * 0.12 + kruemmer90_e * 0.2 + hosen_e * 0.4 + abzweig90_e * 1.0 + zeta_einbauten_e
            zeta_a = 0.02 * lrohr_a / (drohr_a / 1000) + kruemmer45_a * 0.12 + kruemmer90_a * 0.2 + hosen_a * 0.4 + abzweig90_a * 1.0 + zeta_einbauten_a
        End If

        ' Lift mode 1 derives the lift from the required block flow. A_QM in ALPHA mode returns
        ' the coefficient alpha_hub that one valve needs for qmerfblock / anzahl_ventile, and
        ' SD_HUB turns it into a relative lift hub_d0.
        If hubblockierung = 1 Then
            UTILITYDebugAusgabe(TW, "Hubblockierung:ALPHA (hubblockierung = 1)", 0, 0, 0)
            BerechnenAllgemein.A_QM(TW, Info, "ALPHA", qmerfblock / anzahl_ventile, dummy1, dummy2, alpha_hub, dummy3, dummy4, dummy5, dummy6, dummy7, skb, kennung, regelwerk, sortiment, medium_art, dampfanteil, pv, g_fluess, visko, alphag, alphaf, a0api_zoll, a0api, kdg, kdf, a0ist_zoll, a0ist, pb, p0, pa, zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te, zeta_a, drohr_a, ventiltyp_nr, pansprech, pberechnen, peigengegendruck, peigengegendruck_status, formel, rechen_art_ad, rechenschalter, fehler, frei1, frei2)
            If fehler > 0 Then
                BerechnenAllgemein.A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                GoTo END_VMEDIUM
            End If

            ' When regelwerk starts with API 520, the returned coefficient is rescaled by kdg /
            ' alphag. It is then used as the new kdg, and the later scaling keeps the ratio alphag
            ' / kdg unchanged.
            If Mid(regelwerk, 1, 7) = "API 520" Then alpha_hub = alpha_hub * kdg / alphag

            ' SD_HUB is called with 2 where hub_d0 is read afterwards, and with 1 where alpha_hub
            ' is read afterwards. Media 1 to 3 use the G curve and medium 4 the F curve.
            If medium_art = 1 Then SD_HUB(TW, "G", 2, hub_d0, alpha_hub, hub_max, d0)
            If medium_art = 2 Then SD_HUB(TW, "G", 2, hub_d0, alpha_hub, hub_max, d0)
            If medium_art = 3 Then SD_HUB(TW, "G", 2, hub_d0, alpha_hub, hub_max, d0)
            If medium_art = 4 Then SD_HUB(TW, "F", 2, hub_d0, alpha_hub, hub_max, d0)
            ' Medium 6 has separate gas and liquid coefficients, so no single curve is inverted.
            ' Instead the lift is stepped down from hub_max in 0.01 mm steps, and A_QM computes
            ' the flow of each trial lift until that flow no longer covers the block flow.
            If medium_art = 6 Then
                schrittweite = 0.01F
                ' HubblockInMM serves as the loop variable here and is replaced after the loop by
                ' hub_d0 * d0. If no step falls short, the loop ends near zero lift and the 1 mm
                ' minimum below applies.
                For HubblockInMM = hub_max To 0 Step -schrittweite
                    hub_d0 = HubblockInMM / d0
                    SD_HUB(TW, "G", 1, hub_d0, alpha_hub, hub_max, d0)
                    ' Rescales the coefficient to the lift: alphag * alpha_hub / kdg keeps the
                    ' ratio alphag / kdg, then kdg becomes alpha_hub. Example: alphag 0.8, kdg 0.9
                    ' and alpha_hub 0.45 give alphag 0.4 and kdg 0.45. Because the ratio is kept,
                    ' repeating the step with the same alpha_hub changes nothing.
                    alphag = alphag * alpha_hub / kdg
                    kdg = alpha_hub
                    ' The F call overwrites alpha_hub, so the gas scaling must happen before it;
                    ' alpha_hub ends up holding the liquid value.
                    SD_HUB(TW, "F", 1, hub_d0, alpha_hub, hub_max, d0)
                    alphaf = alphaf * alpha_hub / kdf
                    kdf = alpha_hub

                    UTILITYDebugAusgabe(TW, "Hubblockierung:QMRECH (hubblockierung = 1)(medium_art = 6)", 0, 0, 0)
                    ' Flow of one valve at the trial lift, using the coefficients just scaled.
                    BerechnenAllgemein.A_QM(TW, Info, "QMRECH", qmrech, dummy1, a0, alpharech, dummy10, dummy2, dummy3, dummy4, dummy8, skb, kennung, regelwerk, sortiment, medium_art, dampfanteil, pv, g_fluess, visko, alphag, alphaf, a0api_zoll, a0api, kdg, kdf, a0ist_zoll, a0ist, pb, p0, pa, zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te, zeta_a, drohr_a, ventiltyp_nr, pansprech, pberechnen, peigengegendruck, peigengegendruck_status, formel, rechen_art_ad, rechenschalter, fehler, frei1, frei2)
                    If fehler > 0 Then
                        BerechnenAllgemein.A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                        GoTo END_VMEDIUM
                    End If

                    ' The first lift whose total flow falls short of the block flow ends the
                    ' search. The lift moves back up one step to the previous trial, and both
                    ' coefficients are recomputed for it. If the very first trial already falls
                    ' short, that step lies above hub_max, and the clamp below caps HubblockInMM.
                    If anzahl_ventile * qmrech < qmerfblock Then
                        hub_d0 = hub_d0 + schrittweite / d0
                        SD_HUB(TW, "G", 1, hub_d0, alpha_hub, hub_max, d0)
                        alphag = alphag * alpha_hub / kdg
                        kdg = alpha_hub
                        SD_HUB(TW, "F", 1, hub_d0, alpha_hub, hub_max, d0)
                        alphaf = alphaf * alpha_hub / kdf
                        kdf = alpha_hub
                        Exit For
                    End If
                Next
            End If

            ' Converts the relative lift back to mm and caps it at hub_max.
            HubblockInMM = hub_d0 * d0
            If HubblockInMM > hub_max Then HubblockInMM = hub_max
            ' Lifts below 1 mm are not used. The lift is set to 1 mm, Hubblockfehler is raised,
            ' and the mode switches to 2 (ByRef, so the caller sees it), so the fixed-lift block
            ' below computes the coefficients at 1 mm. The else branch's scaling is skipped in
            ' that case.
            If HubblockInMM < 1 Then
                Hubblockfehler = 1
                HubblockInMM = 1
                hubblockierung = 2
            Else
                ' Medium 6 already scaled its coefficients inside the loop. The other media scale
                ' both alphag and alphaf by the single alpha_hub from SD_HUB.
                If medium_art <> 6 Then
                    alphag = alphag * alpha_hub / kdg
                    kdg = alpha_hub
                    alphaf = alphaf * alpha_hub / kdf
                    kdf = alpha_hub
                End If
            End If
        End If

        ' Lift mode 2 uses a given lift in mm, either from the caller or from the 1 mm fallback
        ' above, and derives alpha_hub from hub_d0 = HubblockInMM / d0. Example: a 3 mm lift with
        ' d0 12 gives hub_d0 0.25.
        If hubblockierung = 2 Then
            hub_d0 = HubblockInMM / d0
            If medium_art = 1 Then SD_HUB(TW, "G", 1, hub_d0, alpha_hub, hub_max, d0)
            If medium_art = 2 Then SD_HUB(TW, "G", 1, hub_d0, alpha_hub, hub_max, d0)
            If medium_art = 3 Then SD_HUB(TW, "G", 1, hub_d0, alpha_hub, hub_max, d0)
            If medium_art = 4 Then SD_HUB(TW, "F", 1, hub_d0, alpha_hub, hub_max, d0)
            If medium_art = 6 Then
                SD_HUB(TW, "G", 1, hub_d0, alpha_hub, hub_max, d0)
                alphag = alphag * alpha_hub / kdg
                kdg = alpha_hub
                SD_HUB(TW, "F", 1, hub_d0, alpha_hub, hub_max, d0)
                alphaf = alphaf * alpha_hub / kdf
                kdf = alpha_hub
            End If
            ' For media 1 to 4 both alphag and alphaf are scaled by one alpha_hub. That value
            ' comes from the G curve for media 1 to 3 and from the F curve for medium 4.
            If medium_art <> 6 Then
                alphag = alphag * alpha_hub / kdg
                kdg = alpha_hub
                alphaf = alphaf * alpha_hub / kdf
                kdf = alpha_hub
            End If
        End If

        UTILITYDebugAusgabe(TW, "Massenstroeme:QMRECH", 0, 0, 0)
        ' QMRECH uses the possibly lift-scaled coefficients and returns the per-valve flow qmrech,
        ' the area a0 and alpharech.
        BerechnenAllgemein.A_QM(TW, Info, "QMRECH", qmrech, dummy1, a0, alpharech, dummy10, dummy2, dummy3, dummy4, dummy8, skb, kennung, regelwerk, sortiment, medium_art, dampfanteil, pv, g_fluess, visko, alphag, alphaf, a0api_zoll, a0api, kdg, kdf, a0ist_zoll, a0ist, pb, p0, pa, zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te, zeta_a, drohr_a, ventiltyp_nr, pansprech, pberechnen, peigengegendruck, peigengegendruck_status, formel, rechen_art_ad, rechenschalter, fehler, frei1, frei2)
        If fehler > 0 Then
            BerechnenAllgemein.A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
            GoTo END_VMEDIUM
        End If

        ' Applies only without a lift restriction. When the valves together deliver less than
        ' required, the shortfall percentage is reported as message 1020 and qmrech is raised to
        ' the required per-valve share; the run continues. Example: qmerf 10, two valves and
        ' qmrech 4.9 give (10 - 9.8) / 10 * 100 = 2 %. A shortfall that rounds to 0.00 % is
        ' ignored.
        If anzahl_ventile * qmrech < qmerf And hubblockierung = 0 Then
            abweichung_prozent = (qmerf - anzahl_ventile * qmrech) / qmerf * 100
            If Math.Round(abweichung_prozent, 2) <> 0 Then
                qmrech = qmerf / anzahl_ventile
                fehler = 1020
                meldewert = abweichung_prozent
                BerechnenAllgemein.A_MELD(TW, fehler, meldewert, MDEF, MDEF, "")
            End If
        End If

        UTILITYDebugAusgabe(TW, "Massenstroeme:QMWIRK", 0, 0, 0)
        ' Info(3) carries a note for A_QM only during this call and is cleared right after, so the
        ' other A_QM calls run without it. Per that note, only this call passes pewirk, tn, pn, ta
        ' and pawirk onward.
        Info(3) = "Nur bei diesem Aufruf von A_QM werden 'pewirk, tn, pn, ta, pawirk' bis in den Bauteilbuffer zurueckgegeben"
        BerechnenAllgemein.A_QM(TW, Info, "QMWIRK", qmwirk, dummy1, dummy2, alphawirk, pewirk, tn, pn, ta, pawirk, skb, kennung, regelwerk, sortiment, medium_art, dampfanteil, pv, g_fluess, visko, alphag, alphaf, a0api_zoll, a0api, kdg, kdf, a0ist_zoll, a0ist, pb, p0, pa, zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te, zeta_a, drohr_a, ventiltyp_nr, pansprech, pberechnen, peigengegendruck, peigengegendruck_status, formel, rechen_art_ad, rechenschalter, fehler, frei1, frei2)
        Info(3) = ""
        If fehler > 0 Then
            BerechnenAllgemein.A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
            GoTo END_VMEDIUM
        End If

        ' The effective flow per valve is never reported below the required share.
        If anzahl_ventile * qmwirk < qmerf Then qmwirk = qmerf / anzahl_ventile

        ' Volume flows are computed only for media 1, 4 and 6; for media 2 and 3, qvrech and
        ' qvwirk keep the values they came in with.
        If medium_art = 1 Then
            qvrech = qmrech / rho_gas
            qvwirk = qmwirk / rho_gas
        ElseIf medium_art = 4 Or medium_art = 6 Then
            qvrech = qmrech / rho_fluess
            qvwirk = qmwirk / rho_fluess
        End If

        ' Splits the effective mass flow of the two-phase medium by the vapour share. Example:
        ' dampfanteil 0.3 and qmwirk 2 give qm_gas 0.6 and qm_fluess 1.4. These shares feed the
        ' reaction forces and the two noise runs.
        If medium_art = 6 Then
            qm_gas = dampfanteil * qmwirk
            qm_fluess = (1 - dampfanteil) * qmwirk
        End If

        ' Mode 1 sizes the required area from the demand, mode 2 from the calculated capacity
        ' qmrech. In both modes, with lift mode 1, SD_READ runs again and resets alphag, alphaf,
        ' kdg and kdf to their read values before A0ERF. The result is capped at the valve's area
        ' a0.
        If rechen_art = 1 Then
            If hubblockierung = 1 Then SD_READ(TW, regelwerk, medium_art, sortiment, iwahl, ifeld, class_e, class_a, skb, ds, a0api, a0api_zoll, a0ist, a0ist_zoll, frei3, frei4, d0, frei5, hub_max, alphag, alphaf, kdg, kdf, frei6, frei7, pmin, pmax, dn_e, dn_a, dn_e_zoll, dn_a_zoll, baumass_a, baumass_as, baumass_b, baumass_c, baumass_s, masse, sd_text1, sd_text2, zulassung, pamax_c, pamax_b)
            qm_basis = qmerf
            ' With qmerf = 0 the required area is based on qmrech of each valve.
            If qm_basis = 0 Then qm_basis = qmrech * anzahl_ventile
            UTILITYDebugAusgabe(TW, "Erforderlicher Querschnitt:A0ERF (rechen_art = 1)", 0, 0, 0)
            BerechnenAllgemein.A_QM(TW, Info, "A0ERF", qm_basis / anzahl_ventile, a0erf_mm2, dummy1, dummy2, dummy3, dummy4, dummy5, dummy6, dummy7, skb, kennung, regelwerk, sortiment, medium_art, dampfanteil, pv, g_fluess, visko, alphag, alphaf, a0api_zoll, a0api, kdg, kdf, a0ist_zoll, a0ist, pb, p0, pa, zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te, zeta_a, drohr_a, ventiltyp_nr, pansprech, pberechnen, peigengegendruck, peigengegendruck_status, formel, rechen_art_ad, rechenschalter, fehler, frei1, frei2)
            If fehler > 0 Then
                BerechnenAllgemein.A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                GoTo END_VMEDIUM
            End If
            If a0erf_mm2 > a0 Then a0erf_mm2 = a0
        ElseIf rechen_art = 2 Then
            If hubblockierung = 1 Then SD_READ(TW, regelwerk, medium_art, sortiment, iwahl, ifeld, class_e, class_a, skb, ds, a0api, a0api_zoll, a0ist, a0ist_zoll, frei3, frei4, d0, frei5, hub_max, alphag, alphaf, kdg, kdf, frei6, frei7, pmin, pmax, dn_e, dn_a, dn_e_zoll, dn_a_zoll, baumass_a, baumass_as, baumass_b, baumass_c, baumass_s, masse, sd_text1, sd_text2, zulassung, pamax_c, pamax_b)
            UTILITYDebugAusgabe(TW, "Erforderlicher Querschnitt:A0ERF (rechen_art = 2)", 0, 0, 0)
            BerechnenAllgemein.A_QM(TW, Info, "A0ERF", qmrech, a0erf_mm2, dummy1, dummy2, dummy3, dummy4, dummy5, dummy6, dummy7, skb, kennung, regelwerk, sortiment, medium_art, dampfanteil, pv, g_fluess, visko, alphag, alphaf, a0api_zoll, a0api, kdg, kdf, a0ist_zoll, a0ist, pb, p0, pa, zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te, zeta_a, drohr_a, ventiltyp_nr, pansprech, pberechnen, peigengegendruck, peigengegendruck_status, formel, rechen_art_ad, rechenschalter, fehler, frei1, frei2)
            If fehler > 0 Then
                BerechnenAllgemein.A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                GoTo END_VMEDIUM
            End If
            If a0erf_mm2 > a0 Then a0erf_mm2 = a0
        End If

        ' Medium 6 is handled as liquid (4) during the scaling and the inlet resistance search.
        ' medium_art_org and formel_org hold the original values, because formel is passed to A_QM
        ' as well; both are restored after the search.
        If medium_art = 6 Then
            medium_art = 4
            medium_art_org = 6
            formel_org = formel
        End If

        ' Reapplies the lift scaling. After a fresh SD_READ this puts the lift-based coefficients
        ' back; where kdg and kdf already equal alpha_hub, the ratio is 1 and the values stay as
        ' they are.
        If hubblockierung = 1 Or hubblockierung = 2 Then
            alphag = alphag * alpha_hub / kdg
            kdg = alpha_hub
            alphaf = alphaf * alpha_hub / kdf
            kdf = alpha_hub
        End If

        '############################################
        ' MAX Widerstaend Eintritt
        '############################################
        If zeta_bekannt = 0 Then
            ' Searches for the inlet loss coefficient zeta_e at which the inlet pressure loss p0 -
            ' pewirk_x equals 3 % of pansprech - 1, stepping zeta_e upward from 0.
            ziel_prozent = 3
            startwert = 0
            startschritt = -10
            richtung = 1
            iter_schritt = startschritt
            iter_wert = startwert
            zaehler = 0
' Each jump back here reverses the step and makes it ten times smaller: the start value -10 gives
' 1 on the first pass, then -0.1, 0.01 and so on. The search ends with the current zeta_e once the
' step size is no longer above 0.001.
ITERATION_START:
            iter_schritt = iter_schritt / -10
            If Math.Abs(iter_schritt) > 0.001 Then
                Do
                    iter_wert = iter_wert + iter_schritt
                    zeta_e = iter_wert
                    UTILITYDebugAusgabe(TW, "Maximale Widerstaende Eintritt:QMWIRK", 0, 0, 0)
                    ' Only pewirk_x is used from this QMWIRK call; medium_art is 4 here when the
                    ' medium is 6.
                    BerechnenAllgemein.A_QM(TW, Info, "QMWIRK", dummy1, dummy2, dummy3, dummy4, pewirk_x, dummy5, dummy6, dummy7, dummy9, skb, kennung, regelwerk, sortiment, medium_art, dampfanteil, pv, g_fluess, visko, alphag, alphaf, a0api_zoll, a0api, kdg, kdf, a0ist_zoll, a0ist, pb, p0, pa, zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te, zeta_a, drohr_a, ventiltyp_nr, pansprech, pberechnen, peigengegendruck, peigengegendruck_status, formel, rechen_art_ad, rechenschalter, fehler, frei1, frei2)
                    ' A value of -99 means the area comparison in A_QM already passes. The search
                    ' stops at the current zeta_e, and VentilDurchFlaechenvergleich reports this
                    ' to the caller.
                    If fehler = -99 Then
                        fehler = 0
                        UTILITYDebugAusgabe(TW, "INFO : Iteration wird verlassen da der Flaechenvergleich in A_QM OK ist.", 0, 0, 0)
                        VentilDurchFlaechenvergleich = 1
                        Exit Do
                    End If
                    ' Positive errors from A_QM during the search are dropped, so a single failed
                    ' trial does not stop it.
                    If fehler > 0 Then
                        UTILITYDebugAusgabe(TW, "Fehler aus A_PA und A_X_EN4126 werden ignoriert", 0, 0, 0)
                        fehler = 0
                    End If

                    ' Example: pansprech 11 and p0 - pewirk_x of 0.3 give 0.3 / 10 * 100 = 3 %,
                    ' which meets the target exactly.
                    pv_e = p0 - pewirk_x
                    pv_e_prozent = pv_e / (pansprech - 1) * 100
                    ist_prozent = pv_e_prozent

                    ' An exact hit on the target ends the search without further refinement.
                    If ist_prozent = ziel_prozent Then Exit Do

                    ' With richtung 1, the loss is taken to grow with zeta_e. A result beyond the
                    ' target while stepping up, or below it while stepping down, counts as an
                    ' overshoot and refines the step.
                    If richtung = 1 Then
                        If ist_prozent > ziel_prozent And iter_schritt > 0 Or ist_prozent < ziel_prozent And iter_schritt < 0 Then GoTo ITERATION_START
                    Else
                        If ist_prozent < ziel_prozent And iter_schritt > 0 Or ist_prozent > ziel_prozent And iter_schritt < 0 Then GoTo ITERATION_START
                    End If

                    ' zaehler is not reset at ITERATION_START, so the 5000 limit covers all
                    ' refinement stages together; exceeding it ends the routine with error 3013.
                    zaehler = zaehler + 1
                    If zaehler > 5000 Then
                        UTILITYDebugAusgabe(TW, "Fehler : Keine Loesung der Iteration moeglich", 0, 0, 0)
                        fehler = 3013
                        BerechnenAllgemein.A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                        GoTo END_VMEDIUM
                    End If
                Loop
            End If

            '#####-> Einsetzen von le_de_max und le_max
            zeta_bekannt = 0
            ' The found value is kept as zeta_e_max, and zeta_e goes back to 0. le_de_max is the
            ' straight pipe length, in diameters, that gives this loss at friction 0.02; le_max is
            ' that length in m. Example: zeta_e_max 1.5 and drohr_e 50 give 75 and 3.75.
            zeta_e_max = zeta_e
            zeta_e = 0
            le_de_max = zeta_e_max / 0.02
            le_max = le_de_max * drohr_e / 1000
        Else
            ' With known resistances, the inlet loss comes straight from the QMWIRK result pewirk.
            pv_e = p0 - pewirk
            pv_e_prozent = pv_e / (pansprech - 1) * 100
        End If

        ' Restores medium 6 and its formel for the reaction forces and noise, which treat the two
        ' phases separately.
        If medium_art_org = 6 Then
            medium_art = 6
            medium_art_org = 0
            formel = formel_org
        End If

        ' Takes the effective state, meaning pewirk, tn, pn, pa, qmwirk and, for medium 6, the
        ' phase split, and returns the forces fe and fa. Its velocity output rk_geschw is also
        ' passed to A_LAUT.
        BerechnenAllgemein.A_Reaktionskraefte(TW, "SD_P2", medium_art, te, tn, RealGasFaktor, molmasse, pewirk, pn, pa, pgegen_kon, pgegen_var, p0, qmwirk, qm_gas, qm_fluess, drohr_e, drohr_a, rho_fluess, v_ein, rk_par1, rk_par2, rk_geschw, rk_par3, rk_par4, rk_par5, rk_par6, rk_par7, rk_par8, fe, fa)

        If medium_art = 1 Or medium_art = 2 Or medium_art = 3 Then
            ' Specific volume from the ideal gas law with 8314.3 J/(kmol K), converting bar to Pa.
            ' Example: te 293.15, RealGasFaktor 1, molmasse 28.96 and pewirk 1 give about 0.84.
            v_ein = 8314.3 * te * RealGasFaktor / (molmasse * pewirk * 100000.0)
            v_aus = 8314.3 * ta * RealGasFaktor / (molmasse * pawirk * 100000.0)
            phase = "G"
            BerechnenAllgemein.A_LAUT(TW, medium_art, phase, pv, pewirk, pawirk, isex, drohr_a, drohr_e, pansprech, qmwirk, v_aus, v_ein, rk_geschw, te, molmasse, lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000, lwa500, lwa1000, lwa2000, lwa4000, lwa8000, lwaa, lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000, lpaa, lp30, lp1, pwl, pslr, lp30At, lp1At)
        ElseIf medium_art = 4 Then
            v_ein = 1 / rho_fluess
            v_aus = 1 / rho_fluess
            phase = "F"
            BerechnenAllgemein.A_LAUT(TW, medium_art, phase, pv, pewirk, pawirk, isex, drohr_a, drohr_e, pansprech, qmwirk, v_aus, v_ein, rk_geschw, te, molmasse, lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000, lwa500, lwa1000, lwa2000, lwa4000, lwa8000, lwaa, lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000, lpaa, lp30, lp1, pwl, pslr, lp30At, lp1At)
        ElseIf medium_art = 6 Then
            ' Each phase that has flow gets its own A_LAUT run. The vapour run uses the liquid
            ' volume at the inlet and a gas volume at the outlet. A phase without flow gets lpaa
            ' 0, so the other set wins below.
            If qm_gas > 0 Then
                v_ein = 1 / rho_fluess
                v_aus = 8314.3 * ta * RealGasFaktor / (molmasse * pawirk * 100000.0)
                phase = "G"
                BerechnenAllgemein.A_LAUT(TW, medium_art, phase, pv, pewirk, pawirk, isex, drohr_a, drohr_e, pansprech, qm_gas, v_aus, v_ein, rk_geschw, te, molmasse, gas_lwi, gas_lwi500, gas_lwi1000, gas_lwi2000, gas_lwi4000, gas_lwi8000, gas_lwa500, gas_lwa1000, gas_lwa2000, gas_lwa4000, gas_lwa8000, gas_lwaa, gas_lwaa500, gas_lwaa1000, gas_lwaa2000, gas_lwaa4000, gas_lwaa8000, gas_lpaa, gas_lp30, gas_lp1, gas_pwl, gas_pslr, gas_lp30At, gas_lp1At)
            Else
                gas_lpaa = 0
            End If

            If qm_fluess > 0 Then
                v_ein = 1 / rho_fluess
                v_aus = 1 / rho_fluess
                phase = "F"
                BerechnenAllgemein.A_LAUT(TW, medium_art, phase, pv, pewirk, pawirk, isex, drohr_a, drohr_e, pansprech, qm_fluess, v_aus, v_ein, rk_geschw, te, molmasse, fl_lwi, fl_lwi500, fl_lwi1000, fl_lwi2000, fl_lwi4000, fl_lwi8000, fl_lwa500, fl_lwa1000, fl_lwa2000, fl_lwa4000, fl_lwa8000, fl_lwaa, fl_lwaa500, fl_lwaa1000, fl_lwaa2000, fl_lwaa4000, fl_lwaa8000, fl_lpaa, fl_lp30, fl_lp1, fl_pwl, fl_pslr, fl_lp30At, fl_lp1At)
            Else
                fl_lpaa = 0
            End If

            ' The set with the larger lpaa becomes the reported noise result; a tie goes to the
            ' vapour set.
            If gas_lpaa >= fl_lpaa Then
                lwi = gas_lwi
                lwi500 = gas_lwi500
                lwi1000 = gas_lwi1000
                lwi2000 = gas_lwi2000
                lwi4000 = gas_lwi4000
                lwi8000 = gas_lwi8000
                lwa500 = gas_lwa500
                lwa1000 = gas_lwa1000
                lwa2000 = gas_lwa2000
                lwa4000 = gas_lwa4000
                lwa8000 = gas_lwa8000
                lwaa = gas_lwaa
                lwaa500 = gas_lwaa500
                lwaa1000 = gas_lwaa1000
                lwaa2000 = gas_lwaa2000
                lwaa4000 = gas_lwaa4000
                lwaa8000 = gas_lwaa8000
                lpaa = gas_lpaa
                lp30 = gas_lp30
                lp1 = gas_lp1
                pwl = gas_pwl
                pslr = gas_pslr
                lp30At = gas_lp30At
                lp1At = gas_lp1At
            Else
                lwi = fl_lwi
                lwi500 = fl_lwi500
                lwi1000 = fl_lwi1000
                lwi2000 = fl_lwi2000
                lwi4000 = fl_lwi4000
                lwi8000 = fl_lwi8000
                lwa500 = fl_lwa500
                lwa1000 = fl_lwa1000
                lwa2000 = fl_lwa2000
                lwa4000 = fl_lwa4000
                lwa8000 = fl_lwa8000
                lwaa = fl_lwaa
                lwaa500 = fl_lwaa500
                lwaa1000 = fl_lwaa1000
                lwaa2000 = fl_lwaa2000
                lwaa4000 = fl_lwaa4000
                lwaa8000 = fl_lwaa8000
                lpaa = fl_lpaa
                lp30 = fl_lp30
                lp1 = fl_lp1
                pwl = fl_pwl
                pslr = fl_pslr
                lp30At = fl_lp30At
                lp1At = fl_lp1At
            End If
        End If

        ' For sortiment 3, 4, 5 and 13 under a regelwerk starting with AD A2, TRD 421 or EN 4126,
        ' a valve with zulassung 0 ends the run with error 1028.
        If sortiment = 3 Or sortiment = 4 Or sortiment = 5 Or sortiment = 13 Then
            If Mid(regelwerk, 1, 5) = "AD A2" Or Mid(regelwerk, 1, 7) = "TRD 421" Or Mid(regelwerk, 1, 7) = "EN 4126" Then
                If zulassung = 0 Then
                    fehler = 1028
                    BerechnenAllgemein.A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                    GoTo END_VMEDIUM
                End If
            End If
        End If

        If sortiment = 3 Or sortiment = 4 Or sortiment = 5 Or sortiment = 13 Then
            If Mid(regelwerk, 1, 5) = "AD A2" Or Mid(regelwerk, 1, 7) = "TRD 421" Or Mid(regelwerk, 1, 7) = "EN 4126" Then
                ' A set pressure outside the valve's pmin to pmax range is reported as 1016 or
                ' 1017 with the violated limit, without ending the run; both checks always run.
                If pansprech < pmin Then
                    fehler = 1016
                    meldewert = pmin
                    BerechnenAllgemein.A_MELD(TW, fehler, meldewert, MDEF, MDEF, "")
                End If
                If pansprech > pmax Then
                    fehler = 1017
                    meldewert = pmax
                    BerechnenAllgemein.A_MELD(TW, fehler, meldewert, MDEF, MDEF, "")
                End If
            End If
        End If

' Every hard error jumps here, so the outputs of later steps keep the values they had on entry.
END_VMEDIUM:
        UTILITYDebugAusgabe(TW, "Ende SD_P2:" & Now(), 1, 1, 0)
        UTILITYDebugAusgabe(TW, "", 0, 0, -1)

    End Sub

End Module
