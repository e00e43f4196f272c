' Sizes one safety valve of the V/S/E series with the adjusting ring (P2) selected, and returns
' every result through the ByRef parameters of VSE_P2. The path runs A_CAL1 for relieving pressure
' and required flow, then VSE_READ for the valve's table data. An optional lift restriction
' rescales the flow coefficients qv_n1, qv_n2, qv_pex and rg_max, and A_QM then works in its
' ALPHA, QMRECH, QMWIRK and A0ERF modes to give capacity, actual flow and required area. When the
' inlet zeta is unknown, it is searched until the inlet pressure loss reaches 3 percent, after
' which A_Reaktionskraefte and A_LAUT supply reaction forces and sound levels. The shared
' BerechnenAllgemein formula fields are zeroed on entry and written to the trace at the end, and
' every failure with fehler above zero jumps to the single exit label.
Option Explicit On

Imports System.Math

Partial Module P0100_VSEBerechnen


    '****************************************************************
    '* Name       : VSE_P2                                          *
    '****************************************************************
    '*                                                              *
    '* Berechnung der V/S/E - Serie                                 *
    '* Stellring (P2) gewaehlt                                      *
    '*                                                              *
    '****************************************************************
    Private Sub VSE_P2( _
                             ByVal TW As System.Diagnostics.TextWriterTraceListener, _
                             ByVal Info() As String, _
                             ByRef fehler As Integer, _
                             ByRef Hubblockfehler As Integer, _
                             ByRef anzahl_ventile As Single, _
                             ByRef ventiltyp As String, _
                             ByRef ds As String, _
                             ByRef skb As String, _
                             ByRef iwahl As Integer, _
                             ByRef ifeld As Integer, _
                             ByRef hubblockierung As Integer, _
                             ByRef qmerfblock As Single, _
                             ByRef qverfblock As Single, _
                             ByRef HubblockInMM As Single, _
                             ByRef medium_art As Single, _
                             ByRef sortiment As Single, _
                             ByRef regelwerk As String, _
                             ByRef rechen_art As Single, _
                             ByRef rechen_art_ad As Single, _
                             ByRef rechen_art_ad_was As Single, _
                             ByRef pansprech As Single, _
                             ByRef pberechnen As Single, _
                             ByRef peigengegendruck As Single, _
                             ByRef pgegen_kon As Single, _
                             ByRef pgegen_var As Single, _
                             ByRef te As Single, _
                             ByRef qmerf As Single, _
                             ByRef qverf As Single, _
                             ByRef molmasse As Single, _
                             ByRef MolaresNormvolumen As Single, _
                             ByRef isex As Single, _
                             ByRef RealGasFaktor As Single, _
                             ByRef g_gas As Single, _
                             ByRef g_fluess As Single, _
                             ByRef rho_fluess As Single, _
                             ByRef visko As Single, _
                             ByRef visko_einheit As String, _
                             ByRef zeta_bekannt As Single, _
                             ByRef drohr_e_eingabe As Single, _
                             ByRef drohr_a_eingabe As Single, _
                             ByRef drohr_e As Single, _
                             ByRef lrohr_e As Single, _
                             ByRef stutzen_e As Single, _
                             ByRef kruemmer45_e As Single, _
                             ByRef kruemmer90_e As Single, _
                             ByRef hosen_e As Single, _
                             ByRef abzweig90_e As Single, _
                             ByRef zeta_einbauten_e As Single, _
                             ByRef drohr_a As Single, _
                             ByRef lrohr_a As Single, _
                             ByRef kruemmer45_a As Single, _
                             ByRef kruemmer90_a As Single, _
                             ByRef hosen_a As Single, _
                             ByRef abzweig90_a As Single, _
                             ByRef zeta_einbauten_a As Single, _
                             ByRef overpressure As Single, _
                             ByRef overpressurebar As Single, _
                             ByRef pv As Single, _
                             ByRef qmrech As Single, _
                             ByRef qvrech As Single, _
                             ByRef a0 As Single, _
                             ByRef a0erf_mm2 As Single, _
                             ByRef dn_e As Single, _
                             ByRef dn_a As Single, _
                             ByRef alpharech As Single, _
                             ByRef qmwirk As Single, _
                             ByRef qvwirk As Single, _
                             ByRef alphawirk As Single, _
                             ByRef pewirk As Single, _
                             ByRef zeta_e_max As Single, _
                             ByRef le_de_max As Single, _
                             ByRef le_max As Single, _
                             ByRef pawirk As Single, _
                             ByRef fe As Single, _
                             ByRef fa As Single, _
                             ByRef lwaa As Single, _
                             ByRef lpaa As Single, _
                             ByRef lwi As Single, _
                             ByRef lwi500 As Single, _
                             ByRef lwi1000 As Single, _
                             ByRef lwi2000 As Single, _
                             ByRef lwi4000 As Single, _
                             ByRef lwi8000 As Single, _
                             ByRef lwa500 As Single, _
                             ByRef lwa1000 As Single, _
                             ByRef lwa2000 As Single, _
                             ByRef lwa4000 As Single, _
                             ByRef lwa8000 As Single, _
                             ByRef lwaa500 As Single, _
                             ByRef lwaa1000 As Single, _
                             ByRef lwaa2000 As Single, _
                             ByRef lwaa4000 As Single, _
                             ByRef lwaa8000 As Single, _
                             ByRef lp30 As Single, _
                             ByRef lp1 As Single, _
                             ByRef pwl As Single, _
                             ByRef pslr As Single, _
                             ByRef pv_e As Single, _
                             ByRef pv_e_prozent As Single, _
                             ByRef te_sattdampf As Single, _
                             ByRef zeta_e As Single, _
                             ByRef zeta_a As Single, _
                             ByRef ta As Single, _
                             ByRef formel As Single, _
                             ByRef pfabanormal As Single, _
                             ByRef pfabaverstaerkt As Single, _
                             ByRef masse As Single, _
                             ByRef baumass_H As Single, _
                             ByRef baumass_kH As Single, _
                             ByRef baumass_x As Single, _
                             ByRef baumass_PN As Single, _
                             ByRef baumass_0 As Single, _
                             ByRef baumass_1 As Single, _
                             ByRef baumass_2 As Single, _
                             ByRef baumass_3 As Single, _
                             ByRef baumass_4 As Single, _
                             ByRef baumass_5 As Single, _
                             ByRef baumass_6 As Single, _
                             ByRef bild As String, _
                             ByRef peigengegendruck_status As Integer, _
                             ByRef a0api_zoll As Single, _
                             ByRef a0ist_zoll As Single, _
                             ByRef VentilDurchFlaechenvergleich As Integer, _
                             ByRef lp30At As Single, _
                             ByRef lp1At As Single)


        ' Locals that receive the ByRef outputs of A_CAL1, VSE_READ, A_QM, VSE_HUB and
        ' A_Reaktionskraefte. Several (u, ps, wx, tx, vw, wv, xx, yy, cp, cc) only fill output
        ' slots of those calls and are otherwise not used in this routine. All Single locals start
        ' at 0, and some branches below depend on that, for example the lift fraction staying 0
        ' when no VSE_HUB call matches the medium.
        Dim rg_min As Single
        Dim rg As Single
        Dim lamax As Single
        Dim lb As Single
        Dim la As Single
        Dim masse_berechnet As Single
        Dim dampfanteil As Single
        Dim ad_was As Single
        Dim qford As Single
        Dim oa As Single
        Dim ityp As Single
        Dim kd As String
        Dim gi As Single
        Dim nb As Single
        Dim lae As Single
        Dim qv_n1 As Single
        Dim qv_n2 As Single
        Dim qv_pex As Single
        Dim rg_max As Single
        Dim hub As Single
        Dim ag1 As Single
        Dim tct_uz As Single
        Dim lp As Single
        Dim ly As Single
        Dim ml As Single
        Dim ml1 As Single
        Dim mp As Single
        Dim hk As Single
        Dim u As Single
        Dim ps As Single
        Dim mi As Single
        Dim wx As Single
        Dim tx As Single
        Dim vw As Single
        Dim wv As Single
        Dim xx As Single
        Dim yy As Single
        Dim cp As Single
        Dim cc As Single
        Dim sh As Single
        Dim vx As Single
        Dim pe_iter As Single
        Dim tsg As Single
        Dim hubblockierung_hilfswert As Single
        Dim faktor As Single
        Dim odh As Single
        Dim qm_geram As Single
        Dim qm_warmwasser As Single
        Dim zdhx As Single
        Dim gf As Single
        Dim ts As Single
        Dim vt As Single
        Dim rw As Single
        Dim ua As Single
        Dim uv As Single
        Dim sw As Single
        Dim um As Single
        Dim md As Single
        Dim a3 As Single
        Dim lq As Single
        Dim bd As Single
        Dim textausgabe As String

        ' For hot water (medium_art 6), the steam part and the water part each get their own full
        ' set of sound results. After both A_LAUT runs, one set is copied into the ByRef outputs.
        Dim lwi_gas As Single
        Dim lwi500_gas As Single
        Dim lwi1000_gas As Single
        Dim lwi2000_gas As Single
        Dim lwi4000_gas As Single
        Dim lwi8000_gas As Single
        Dim lwa500_gas As Single
        Dim lwa1000_gas As Single
        Dim lwa2000_gas As Single
        Dim lwa4000_gas As Single
        Dim lwa8000_gas As Single
        Dim lwaa_gas As Single
        Dim lwaa500_gas As Single
        Dim lwaa1000_gas As Single
        Dim lwaa2000_gas As Single
        Dim lwaa4000_gas As Single
        Dim lwaa8000_gas As Single
        Dim lpaa_gas As Single
        Dim lp30_gas As Single
        Dim lp1_gas As Single
        Dim pwl_gas As Single
        Dim pslr_gas As Single
        Dim lp30At_gas As Single
        Dim lp1At_gas As Single

        ' Water-part counterparts of the _gas set above. They stay 0 unless the water mass flow is
        ' positive.
        Dim lwi_wasser As Single
        Dim lwi500_wasser As Single
        Dim lwi1000_wasser As Single
        Dim lwi2000_wasser As Single
        Dim lwi4000_wasser As Single
        Dim lwi8000_wasser As Single
        Dim lwa500_wasser As Single
        Dim lwa1000_wasser As Single
        Dim lwa2000_wasser As Single
        Dim lwa4000_wasser As Single
        Dim lwa8000_wasser As Single
        Dim lwaa_wasser As Single
        Dim lwaa500_wasser As Single
        Dim lwaa1000_wasser As Single
        Dim lwaa2000_wasser As Single
        Dim lwaa4000_wasser As Single
        Dim lwaa8000_wasser As Single
        Dim lpaa_wasser As Single
        Dim lp30_wasser As Single
        Dim lp1_wasser As Single
        Dim pwl_wasser As Single
        Dim pslr_wasser As Single
        Dim lp30At_wasser As Single
        Dim lp1At_wasser As Single


        ' Records the current position in the shared Utility field. The exit label overwrites it
        ' with the "99" marker, so after a return it shows whether the routine reached its end.
        Utility.Utility_ErrPos = "01:VSE_P2"
        Utility.UTILITYDebugAusgabe(TW, "Start VSE_P2:" & Now(), 1, 1)

        ' These strings are filled ByRef by VSE_READ and are used afterwards only for the valve
        ' designation and the trace.
        Dim lwaa_wert As String = ""
        Dim textausgabe_ventilserie As String = ""
        Dim hublbg As String = ""
        Dim textausgabe_baureihe As String = ""

        ' The f1xx, f2xx, f4xx and f6xx fields are module-level state of BerechnenAllgemein, which
        ' the formula-specific block at the end prints according to formel. Zeroing every group
        ' here keeps values left over from an earlier calculation out of this run's trace whenever
        ' the current calculation does not write them.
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

        ' The two-phase groups (601, 602, 612) hold separate gas and liquid parameter sets. The
        ' 650 group also holds two text fields, which are cleared to an empty string instead of 0.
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


        '=============================================================================================================================
        'Aufruf A_CAL1  (Ermittlung  pv und qmerf)
        '=============================================================================================================================

        BerechnenAllgemein.A_CAL1(TW, Info, fehler, regelwerk, pansprech, pberechnen, peigengegendruck, _
              pgegen_kon, pgegen_var, rg_min, rg, lamax, pv, lb, la, overpressure, _
              overpressurebar, qmerf, qverf, te, medium_art, molmasse, MolaresNormvolumen, _
              masse_berechnet, g_gas, isex, RealGasFaktor, rho_fluess, g_fluess, rechen_art_ad, _
              rechen_art_ad_was, dampfanteil, ad_was, visko, visko_einheit, drohr_e, lrohr_e, drohr_a, lrohr_a, qford, oa)

        ' If A_CAL1 could not determine the pressures and the required flow, nothing downstream
        ' can be computed, so control goes straight to the exit without the A_MELD call used by
        ' the later checks.
        If fehler > 0 Then
            GoTo VSE_P2_Ende
        End If


        ' Set to 1 only further down, when the lift restriction found for hubblockierung 1 comes
        ' out below 1 mm.
        Hubblockfehler = 0

        ' Series code passed to every A_QM call of this routine.
        kd = "VSE"

        ' Converts the blocked-lift flows from per hour to per second, the unit used by qmrech and
        ' qmwirk (the trace multiplies by 3600 to show kg/h and m3/h). Because both are ByRef, the
        ' caller's variables also hold the per-second values afterwards; for example, 7200 kg/h
        ' becomes 2 kg/s.
        qmerfblock = qmerfblock / 3600
        qverfblock = qverfblock / 3600

        ' Completes whichever of mass flow and volume flow was given. For gas (1) it uses the
        ' density from A_CAL1, for liquid (4) and hot water (6) rho_fluess. Example with
        ' masse_berechnet 4: qmerfblock 2 gives qverfblock 0.5, and the second test then
        ' recomputes qmerfblock as 0.5 × 4 = 2, unchanged. If only qverfblock was given, the mass
        ' flow is derived from it.
        If medium_art = 1 Then
            If qmerfblock > 0 Then
                qverfblock = qmerfblock / masse_berechnet
            End If
            If qverfblock > 0 Then
                qmerfblock = qverfblock * masse_berechnet
            End If

        ElseIf (medium_art = 4) Or (medium_art = 6) Then
            If qmerfblock > 0 Then
                qverfblock = qmerfblock / rho_fluess
            End If
            If qverfblock > 0 Then
                qmerfblock = qverfblock * rho_fluess
            End If
        End If


        ' Maps the type code string to the numeric housing type passed to A_QM. "5" maps to 3, and
        ' "3" or any other string leaves ityp at its initial 0.
        If ventiltyp = "0" Then ityp = 0
        If ventiltyp = "1" Then ityp = 1
        If ventiltyp = "2" Then ityp = 2
        If ventiltyp = "4" Then ityp = 4     'vz
        If ventiltyp = "5" Then ityp = 3

        ' Loads the table data of the selected valve: nominal inlet and outlet diameters, flow
        ' coefficients qv_n1, qv_n2, qv_pex and rg_max, nominal lift hub, maximum lift hk, areas,
        ' masses, dimensions and picture. The lift restriction below rescales the coefficients in
        ' place, which is why VSE_READ is called again before the required-area calculation.
        VSE_READ(regelwerk, te, iwahl, ifeld, skb, ds, textausgabe_baureihe, textausgabe_ventilserie, hublbg, _
                                dn_e, dn_a, gi, nb, lae, qv_n1, qv_n2, qv_pex, rg_max, hub, ag1, tct_uz, a0ist_zoll, lp, a0api_zoll, _
                                ly, ml, ml1, mp, hk, pfabanormal, pfabaverstaerkt, _
                                masse, baumass_H, baumass_kH, baumass_x, baumass_PN, baumass_0, baumass_1, baumass_2, baumass_3, baumass_4, baumass_5, baumass_6, bild)


        ' Without known losses, the pipes are taken at the valve's nominal sizes with zero zeta.
        ' The permissible inlet zeta is then found by the iteration further down.
        If zeta_bekannt = 0 Then
            drohr_e = dn_e
            zeta_e = 0
            drohr_a = dn_a
            zeta_a = 0
        ElseIf zeta_bekannt = 1 Then

            ' A pipe diameter entered as 0 falls back to the nominal diameter from VSE_READ.
            If drohr_e_eingabe = 0 Then drohr_e = dn_e
            If drohr_a_eingabe = 0 Then drohr_a = dn_a

            ' Inlet nozzle loss by code: 0→0, 1→0.1, 2→0.25, 3→0.5. Any other code leaves tsg at
            ' 0, its initial value.
            If stutzen_e = 0 Then tsg = 0
            If stutzen_e = 1 Then tsg = 0.1
            If stutzen_e = 2 Then tsg = 0.25
            If stutzen_e = 3 Then tsg = 0.5

            ' Pipe friction uses a fixed friction factor of 0.02 on L/D, with the length in m and
            ' the diameter converted from mm to m. Each 45° bend, 90° bend, Y-piece and 90° branch
            ' adds its fixed coefficient per count. Example: 1 m of 100 mm pipe gives 0.2, nozzle
            ' code 2 adds 0.25, and two 90° bends add 0.4, so zeta_e = 0.85.
            zeta_e = 0.02 * lrohr_e / (drohr_e / 1000) + _
                           tsg + _
                           kruemmer45_e * 0.12 + _
                           kruemmer90_e * 0.2 + _
                           hosen_e * 0.4 + _
                           abzweig90_e * 1 + _
                           zeta_einbauten_e

            ' The outlet side uses the same coefficients but has no nozzle term.
            zeta_a = 0.02 * lrohr_a / (drohr_a / 1000) + _
                           kruemmer45_a * 0.12 + _
                           kruemmer90_a * 0.2 + _
                           hosen_a * 0.4 + _
                           abzweig90_a * 1 + _
                           zeta_einbauten_a

        End If


        ' Lift restriction derived from a blocked flow. A_QM in ALPHA mode gets the blocked flow
        ' per valve and returns mi, which VSE_HUB then turns into a lift fraction of the nominal
        ' lift.
        If hubblockierung = 1 Then

            BerechnenAllgemein.A_QM(TW, Info, "ALPHA", qmerfblock / anzahl_ventile, u, ps, mi, wx, tx, vw, wv, xx, skb, kd, _
                                   regelwerk, sortiment, medium_art, dampfanteil, pv, g_fluess, visko, qv_n1, qv_n2, a0api_zoll, _
                                   lp, qv_pex, rg_max, a0ist_zoll, tct_uz, lb, la, lamax, _
                                   zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te, _
                                   zeta_a, drohr_a, ityp, pansprech, pberechnen, peigengegendruck, _
                                   peigengegendruck_status, formel, rechen_art_ad, ad_was, fehler, qford, oa)

            If fehler > 0 Then
                BerechnenAllgemein.A_MELD(TW, fehler)
                GoTo VSE_P2_Ende
            End If
            ' Under API 520, mi is scaled by the ratio qv_pex/qv_n1 before the lift lookup.
            ' Example: mi 0.4, qv_pex 0.9, qv_n1 0.8 gives 0.45.
            If Mid(regelwerk, 1, 7) = "API 520" Then mi = mi * qv_pex / qv_n1

            ' Gases (1 to 3) use the "G" curve and liquid (4) the "F" curve. In mode 2, VSE_HUB
            ' sets hubblockierung_hilfswert, the lift as a fraction of hub, from mi. For a medium
            ' code that has no call here, the fraction stays 0, which leads to the under-1-mm case
            ' below.
            If medium_art = 1 Then
                VSE_HUB("G", 2, hubblockierung_hilfswert, mi, hk, hub, skb)
            End If
            If medium_art = 2 Then
                VSE_HUB("G", 2, hubblockierung_hilfswert, mi, hk, hub, skb)
            End If
            If medium_art = 3 Then
                VSE_HUB("G", 2, hubblockierung_hilfswert, mi, hk, hub, skb)
            End If
            If medium_art = 4 Then
                VSE_HUB("F", 2, hubblockierung_hilfswert, mi, hk, hub, skb)
            End If

            ' Hot water has no single curve lookup. The lift is instead scanned downward, and the
            ' capacity is recalculated at each step.
            If medium_art = 6 Then
                faktor = 0.01

                ' Steps from the maximum lift hk down to 0 in 0.01 mm increments. The ByRef
                ' HubblockInMM serves as the loop variable and is overwritten after the loop.
                For HubblockInMM = hk To 0 Step -faktor

                    hubblockierung_hilfswert = HubblockInMM / hub

                    ' In mode 1, VSE_HUB turns the lift fraction into mi. The gas curve rescales
                    ' qv_n1/qv_pex and the liquid curve rescales qv_n2/rg_max. Each rescale keeps
                    ' the ratio qv_n1:qv_pex fixed while qv_pex becomes mi; for example, 0.8 and
                    ' 0.9 with mi 0.45 become 0.4 and 0.45. Because qv_pex always ends equal to
                    ' mi, repeated passes do not compound.
                    VSE_HUB("G", 1, hubblockierung_hilfswert, mi, hk, hub, skb)
                    qv_n1 = qv_n1 * mi / qv_pex
                    qv_pex = mi
                    VSE_HUB("F", 1, hubblockierung_hilfswert, mi, hk, hub, skb)
                    qv_n2 = qv_n2 * mi / rg_max
                    rg_max = mi

                    ' Per-valve capacity at the current trial lift, using the coefficients just
                    ' rescaled.
                    BerechnenAllgemein.A_QM(TW, Info, "QMRECH", qmrech, u, a0, alpharech, cp, ps, wx, tx, cc, skb, kd, _
                                          regelwerk, sortiment, medium_art, dampfanteil, pv, g_fluess, visko, qv_n1, qv_n2, a0api_zoll, _
                                          lp, qv_pex, rg_max, a0ist_zoll, tct_uz, lb, la, lamax, _
                                          zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te, _
                                          zeta_a, drohr_a, ityp, pansprech, pberechnen, peigengegendruck, _
                                          peigengegendruck_status, formel, rechen_art_ad, ad_was, fehler, qford, oa)

                    If fehler > 0 Then
                        BerechnenAllgemein.A_MELD(TW, fehler)
                        GoTo VSE_P2_Ende
                    End If

                    ' At the first lift where the total capacity of all valves falls below the
                    ' blocked flow, the scan steps back one increment. That gives the smallest
                    ' lift on the 0.01 mm grid below hk that still carries the flow. The
                    ' coefficients are reapplied for that lift before leaving. If capacity never
                    ' falls short, the fraction from the last step near zero remains.
                    If anzahl_ventile * qmrech < qmerfblock Then

                        hubblockierung_hilfswert = hubblockierung_hilfswert + faktor / hub

                        VSE_HUB("G", 1, hubblockierung_hilfswert, mi, hk, hub, skb)
                        qv_n1 = qv_n1 * mi / qv_pex
                        qv_pex = mi
                        VSE_HUB("F", 1, hubblockierung_hilfswert, mi, hk, hub, skb)
                        qv_n2 = qv_n2 * mi / rg_max
                        rg_max = mi

                        Exit For
                    End If

                Next

            End If

            ' Converts the lift fraction back to mm and never allows more than the maximum lift
            ' hk.
            HubblockInMM = hubblockierung_hilfswert * hub

            If HubblockInMM > hk Then
                HubblockInMM = hk
            End If

            ' A restriction under 1 mm is flagged through Hubblockfehler and replaced by exactly 1
            ' mm. Setting hubblockierung to 2 sends the calculation through the fixed-lift branch
            ' below, and because the parameter is ByRef, the caller also sees it changed to 2.
            If HubblockInMM < 1 Then
                Hubblockfehler = 1

                HubblockInMM = 1
                hubblockierung = 2

            Else
                ' Hot water was already rescaled inside the scan. The other media apply the mi
                ' from their VSE_HUB call to both coefficient pairs here.
                If medium_art <> 6 Then
                    qv_n1 = qv_n1 * mi / qv_pex
                    qv_pex = mi
                    qv_n2 = qv_n2 * mi / rg_max
                    rg_max = mi
                End If
            End If


        End If


        ' Fixed lift restriction given in mm, either by the caller or forced to 1 mm above. It is
        ' converted to a fraction of hub, and VSE_HUB mode 1 gives the matching mi.
        If hubblockierung = 2 Then

            hubblockierung_hilfswert = HubblockInMM / hub

            If medium_art = 1 Then
                VSE_HUB("G", 1, hubblockierung_hilfswert, mi, hk, hub, skb)
            End If
            If medium_art = 2 Then
                VSE_HUB("G", 1, hubblockierung_hilfswert, mi, hk, hub, skb)
            End If
            If medium_art = 3 Then
                VSE_HUB("G", 1, hubblockierung_hilfswert, mi, hk, hub, skb)
            End If
            If medium_art = 4 Then
                VSE_HUB("F", 1, hubblockierung_hilfswert, mi, hk, hub, skb)
            End If
            ' Hot water takes mi from the gas curve for the qv_n1 pair and from the liquid curve
            ' for the qv_n2 pair.
            If medium_art = 6 Then
                VSE_HUB("G", 1, hubblockierung_hilfswert, mi, hk, hub, skb)
                qv_n1 = qv_n1 * mi / qv_pex
                qv_pex = mi
                VSE_HUB("F", 1, hubblockierung_hilfswert, mi, hk, hub, skb)
                qv_n2 = qv_n2 * mi / rg_max
                rg_max = mi
            End If

            ' For the other media, one mi from one curve rescales both coefficient pairs.
            If medium_art <> 6 Then
                qv_n1 = qv_n1 * mi / qv_pex
                qv_pex = mi
                qv_n2 = qv_n2 * mi / rg_max
                rg_max = mi
            End If

        End If


        ' Computes the per-valve capacity qmrech with the possibly restricted coefficients,
        ' together with the available area a0 and the calculated discharge coefficient alpharech.
        BerechnenAllgemein.A_QM(TW, Info, "QMRECH", qmrech, u, a0, alpharech, cp, ps, wx, tx, cc, skb, kd, _
                              regelwerk, sortiment, medium_art, dampfanteil, pv, g_fluess, visko, qv_n1, qv_n2, a0api_zoll, _
                              lp, qv_pex, rg_max, a0ist_zoll, tct_uz, lb, la, lamax, _
                              zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te, _
                              zeta_a, drohr_a, ityp, pansprech, pberechnen, peigengegendruck, _
                              peigengegendruck_status, formel, rechen_art_ad, ad_was, fehler, qford, oa)


        If fehler > 0 Then
            BerechnenAllgemein.A_MELD(TW, fehler)
            GoTo VSE_P2_Ende
        End If

        ' Only without a lift restriction: odh is the shortfall as a percentage of the required
        ' flow. Example: qmerf 10, two valves at 4.9 each → total 9.8, odh = 2; qmrech is raised
        ' to 5, and warning 1020 is reported with that percentage. Rounding to two decimals
        ' ignores a shortfall below 0.005 percent.
        If anzahl_ventile * qmrech < qmerf And hubblockierung = 0 Then
            odh = (qmerf - anzahl_ventile * qmrech) / qmerf * 100
            If Round(odh, 2) <> 0 Then
                qmrech = qmerf / anzahl_ventile
                fehler = 1020
                BerechnenAllgemein.A_MELD(TW, fehler, odh)
            End If
        End If

        ' Actual per-valve flow at the relieving condition. The same call also returns the inlet
        ' and outlet pressures pewirk and pawirk, the outlet temperature ta, sh and vx, which the
        ' force and sound calculations use.
        BerechnenAllgemein.A_QM(TW, Info, "QMWIRK", qmwirk, u, ps, alphawirk, pewirk, sh, vx, ta, pawirk, skb, kd, _
                              regelwerk, sortiment, medium_art, dampfanteil, pv, g_fluess, visko, qv_n1, qv_n2, a0api_zoll, _
                              lp, qv_pex, rg_max, a0ist_zoll, tct_uz, lb, la, lamax, _
                              zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te, _
                              zeta_a, drohr_a, ityp, pansprech, pberechnen, peigengegendruck, _
                              peigengegendruck_status, formel, rechen_art_ad, ad_was, fehler, qford, oa)


        If fehler > 0 Then
            BerechnenAllgemein.A_MELD(TW, fehler)
            GoTo VSE_P2_Ende
        End If

        ' The actual flow is raised silently to the required flow per valve whenever the valves
        ' together would deliver less.
        If anzahl_ventile * qmwirk < qmerf Then
            qmwirk = qmerf / anzahl_ventile
        End If

        ' Volume flows are derived only for gas (1), liquid (4) and hot water (6). For media 2 and
        ' 3, qvrech and qvwirk are not assigned here.
        If medium_art = 1 Then
            qvrech = qmrech / masse_berechnet
            qvwirk = qmwirk / masse_berechnet
        ElseIf (medium_art = 4) Or (medium_art = 6) Then
            qvrech = qmrech / rho_fluess
            qvwirk = qmwirk / rho_fluess
        End If

        '*** Heisswasser
        If medium_art = 6 Then
            qm_geram = dampfanteil * qmwirk
            qm_warmwasser = (1 - dampfanteil) * qmwirk
        End If


        ' rechen_art 1 sizes the required area from the required flow. After a blocked-flow
        ' restriction, VSE_READ reloads the unscaled table coefficients. The restriction is put
        ' back from mi further down.
        If rechen_art = 1 Then

            If hubblockierung = 1 Then
                VSE_READ(regelwerk, te, iwahl, ifeld, skb, ds, textausgabe_baureihe, textausgabe_ventilserie, hublbg, _
                                        dn_e, dn_a, gi, nb, lae, qv_n1, qv_n2, qv_pex, rg_max, hub, ag1, tct_uz, a0ist_zoll, lp, a0api_zoll, _
                                        ly, ml, ml1, mp, hk, pfabanormal, pfabaverstaerkt, _
                                        masse, baumass_H, baumass_kH, baumass_x, baumass_PN, baumass_0, baumass_1, baumass_2, baumass_3, baumass_4, baumass_5, baumass_6, bild)

            End If
            ' If no required flow was given, the calculated total capacity serves as the basis.
            ' The per-valve share then goes to A0ERF.
            Dim qm_basis As Single = qmerf
            If qm_basis = 0 Then qm_basis = qmrech * anzahl_ventile
            BerechnenAllgemein.A_QM(TW, Info, "A0ERF", qm_basis / anzahl_ventile, a0erf_mm2, u, ps, wx, tx, vw, wv, xx, skb, kd, _
                                  regelwerk, sortiment, medium_art, dampfanteil, pv, g_fluess, visko, qv_n1, qv_n2, a0api_zoll, _
                                  lp, qv_pex, rg_max, a0ist_zoll, tct_uz, lb, la, lamax, _
                                  zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te, _
                                  zeta_a, drohr_a, ityp, pansprech, pberechnen, peigengegendruck, _
                                  peigengegendruck_status, formel, rechen_art_ad, ad_was, fehler, qford, oa)

            If fehler > 0 Then
                BerechnenAllgemein.A_MELD(TW, fehler)
                GoTo VSE_P2_Ende
            End If

            ' The required area is never reported larger than the available area a0.
            If a0erf_mm2 > a0 Then
                a0erf_mm2 = a0
            End If
        ElseIf rechen_art = 2 Then

            ' rechen_art 2 sizes the required area from the calculated per-valve capacity instead
            ' of the required flow.
            If hubblockierung = 1 Then

                VSE_READ(regelwerk, te, iwahl, ifeld, skb, ds, textausgabe_baureihe, textausgabe_ventilserie, hublbg, _
                                        dn_e, dn_a, gi, nb, lae, qv_n1, qv_n2, qv_pex, rg_max, hub, ag1, tct_uz, a0ist_zoll, lp, a0api_zoll, _
                                        ly, ml, ml1, mp, hk, pfabanormal, pfabaverstaerkt, _
                                        masse, baumass_H, baumass_kH, baumass_x, baumass_PN, baumass_0, baumass_1, baumass_2, baumass_3, baumass_4, baumass_5, baumass_6, bild)
            End If

            BerechnenAllgemein.A_QM(TW, Info, "A0ERF", qmrech, a0erf_mm2, u, ps, wx, tx, vw, wv, xx, skb, kd, _
                                  regelwerk, sortiment, medium_art, dampfanteil, pv, g_fluess, visko, qv_n1, qv_n2, a0api_zoll, _
                                  lp, qv_pex, rg_max, a0ist_zoll, tct_uz, lb, la, lamax, _
                                  zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te, _
                                  zeta_a, drohr_a, ityp, pansprech, pberechnen, peigengegendruck, _
                                  peigengegendruck_status, formel, rechen_art_ad, ad_was, fehler, qford, oa)



            If fehler > 0 Then
                BerechnenAllgemein.A_MELD(TW, fehler)
                GoTo VSE_P2_Ende
            End If

            If a0erf_mm2 > a0 Then
                a0erf_mm2 = a0
            End If

        End If

        'Heisswasser
        If medium_art = 6 Then
            ' For the following A_QM calls, hot water is calculated as a liquid. zdhx marks the
            ' switch, and gf keeps formel because A_QM receives formel ByRef. Both are restored
            ' after the zeta search, so the formula shown in the trace is the one set before these
            ' liquid-mode calls.
            medium_art = 4
            zdhx = 6
            gf = formel
        End If


        ' Reapplies the restriction from mi, which matters after the VSE_READ reload above. Where
        ' qv_pex and rg_max already equal mi, the factor mi/qv_pex is 1 and nothing changes.
        If hubblockierung = 1 Or hubblockierung = 2 Then
            qv_n1 = qv_n1 * mi / qv_pex
            qv_pex = mi
            qv_n2 = qv_n2 * mi / rg_max
            rg_max = mi
        End If


        If zeta_bekannt = 0 Then

            Dim Ziel_pv_e_prozent As Single
            Dim Startzeta As Single
            Dim Schrittweite As Single
            Dim Iteration_Richtung As Integer
            Dim Iteration_Schrittweite As Single
            Dim Iteration_Zeta As Single
            Dim Iteration_Counter As Integer
            Dim Iteration_pv_e_prozent As Single

            ' Search setup: target inlet loss 3 percent, start at zeta 0. The step starts at -10
            ' so that its first division by -10 gives +1.
            Ziel_pv_e_prozent = 3
            Startzeta = 0
            Schrittweite = -10
            Iteration_Richtung = 1
            Iteration_Schrittweite = Schrittweite
            Iteration_Zeta = Startzeta
            Iteration_Counter = 0

Neue_Schrittweite:
            ' Every entry divides the step by -10: +1, -0.1, +0.01, and so on. After each
            ' overshoot the search therefore reverses direction with a tenfold finer step.
            Iteration_Schrittweite = Iteration_Schrittweite / -10

            ' Once the step magnitude is no longer above 0.001, the search ends, and the last zeta
            ' tried stands as the result.
            If Abs(Iteration_Schrittweite) > 0.001 Then

                Do
                    ' Moves zeta_e to the next candidate. A_QM reads it directly.
                    Iteration_Zeta = Iteration_Zeta + Iteration_Schrittweite
                    zeta_e = Iteration_Zeta

                    ' QMWIRK at the trial inlet zeta. pe_iter takes the output slot that pewirk
                    ' occupies in the earlier QMWIRK call, so it is the inlet pressure reached at
                    ' this zeta.
                    BerechnenAllgemein.A_QM(TW, Info, "QMWIRK", u, ps, wx, tx, pe_iter, vw, wv, xx, yy, skb, kd, _
                      regelwerk, sortiment, medium_art, dampfanteil, pv, g_fluess, visko, qv_n1, qv_n2, a0api_zoll, _
                      lp, qv_pex, rg_max, a0ist_zoll, tct_uz, lb, la, lamax, _
                      zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te, _
                      zeta_a, drohr_a, ityp, pansprech, pberechnen, peigengegendruck, _
                      peigengegendruck_status, formel, rechen_art_ad, ad_was, fehler, qford, oa)

                    'Umschalten der Fehler. Bei einem NICHTFEHLER "-99" wurde die Iteration bereits in A_QM vollendet.

                    If fehler = -99 Then
                        ' The -99 code only signals that A_QM already finished the area
                        ' comparison. It is cleared so that no later fehler check treats it as a
                        ' failure.
                        fehler = 0
                        Utility.UTILITYDebugAusgabe(TW, "INFO : Iteration wird verlassen da der Flaechenvergleich in A_QM OK ist.", 0, 0)
                        Exit Do
                    End If

                    If fehler > 0 Then
                        BerechnenAllgemein.A_MELD(TW, fehler)
                        GoTo VSE_P2_Ende
                    End If

                    '* Druckverlust und prozentual ermitteln
                    pv_e = la - pe_iter
                    ' Inlet loss relative to the set pressure minus 1 bar. Example: la 11, pe_iter
                    ' 10.7, pansprech 11 → pv_e 0.3 bar → 0.3 / 10 × 100 = 3 percent.
                    pv_e_prozent = pv_e / (pansprech - 1) * 100

                    Iteration_pv_e_prozent = pv_e_prozent

                    ' An exact hit on the target ends the search early. Otherwise it ends through
                    ' the step-size limit.
                    If Iteration_pv_e_prozent = Ziel_pv_e_prozent Then
                        Exit Do
                    End If

                    'Ueber das Ziel hinaus: mit kleinerer Schrittweite in Gegenrichtung weiter
                    If Iteration_Richtung = 1 Then
                        ' Iteration_Richtung stays 1 throughout this routine, so only this test
                        ' runs. And binds tighter than Or here: an overshoot is either a positive
                        ' step that passed above the target or a negative step that dropped below
                        ' it.
                        If Iteration_pv_e_prozent > Ziel_pv_e_prozent And Iteration_Schrittweite > 0 Or Iteration_pv_e_prozent < Ziel_pv_e_prozent And Iteration_Schrittweite < 0 Then
                            GoTo Neue_Schrittweite
                        End If
                    Else
                        If Iteration_pv_e_prozent < Ziel_pv_e_prozent And Iteration_Schrittweite > 0 Or Iteration_pv_e_prozent > Ziel_pv_e_prozent And Iteration_Schrittweite < 0 Then
                            GoTo Neue_Schrittweite
                        End If
                    End If

                    ' Counts the non-overshooting steps across all step sizes together and is
                    ' never reset between refinements.
                    Iteration_Counter = Iteration_Counter + 1

                    'Abbruch der Iteration wenn äußere, innere Schleife zusammen über 1000 mal durchlaufen
                    If Iteration_Counter > 1000 Then
                        Utility.UTILITYDebugAusgabe(TW, "Fehler : Keine Loesung der Iteration moeglich", 0, 0)
                        ' More than 1000 steps without convergence ends the whole calculation with
                        ' error 3013.
                        fehler = 3013
                        BerechnenAllgemein.A_MELD(TW, fehler)
                        GoTo VSE_P2_Ende
                    End If

                Loop

            End If


            ' The converged value becomes the maximum permissible inlet zeta. zeta_e is reset to
            ' 0, so the force and sound calculations and the trace run with no inlet loss. pv_e
            ' and pv_e_prozent keep the values from the last iteration.
            zeta_bekannt = 0
            zeta_e_max = zeta_e
            zeta_e = 0


            ' Converts the zeta back to an equivalent pipe length using the same friction factor
            ' 0.02 as the zeta formula above. Example: zeta 1.5 → le/de 75 → with a 100 mm pipe,
            ' le_max = 7.5 m, shown as 7500 mm.
            le_de_max = zeta_e_max / 0.02
            le_max = le_de_max * drohr_e / 1000


        Else

            ' With known losses, the inlet loss comes straight from the actual inlet pressure of
            ' the QMWIRK call. Example: la 11, pewirk 10.8, pansprech 11 → 0.2 bar, i.e. 2
            ' percent.
            pv_e = la - pewirk
            pv_e_prozent = pv_e / (pansprech - 1) * 100

        End If

        'Ventilserie: Heisswasser: Zuweisung der variablen zur Konstanten
        If zdhx = 6 Then
            ' Restores hot water and its formula number after the liquid-mode calculations.
            medium_art = 6
            zdhx = 0
            formel = gf
        End If


        ' Reaction forces at inlet and outlet in N (the trace shows them in kN). The steam and
        ' water flows are zero unless the medium is hot water. This call also writes ts, which the
        ' sound branches below overwrite.
        BerechnenAllgemein.A_Reaktionskraefte(TW, "VSE_P2", medium_art, te, sh, RealGasFaktor, molmasse, pewirk, vx, _
                                        lamax, pgegen_kon, pgegen_var, la, qmwirk, qm_geram, qm_warmwasser, _
                                        drohr_e, drohr_a, rho_fluess, ts, ua, uv, rw, sw, um, md, a3, lq, bd, fe, fa)


        If medium_art = 1 Or medium_art = 2 Or medium_art = 3 Then

            ' Specific volume at inlet and outlet from the ideal-gas relation, using 8314.3
            ' J/(kmol·K), the real-gas factor and the pressure converted from bar to Pa. Example:
            ' air with M 29 at 300 K and 10 bar gives about 0.086 m3/kg.
            ts = 8314.3 * te * RealGasFaktor / (molmasse * pewirk * 100000.0)

            vt = 8314.3 * ta * RealGasFaktor / (molmasse * pawirk * 100000.0)

            lwaa_wert = "G"

            BerechnenAllgemein.A_LAUT(TW, medium_art, lwaa_wert, pv, pewirk, pawirk, isex, drohr_a, _
                               drohr_e, pansprech, qmwirk, vt, ts, rw, te, molmasse, _
                               lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000, _
                               lwa500, lwa1000, lwa2000, lwa4000, lwa8000, _
                               lwaa, lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000, lpaa, _
                               lp30, lp1, pwl, pslr, lp30At, lp1At)


        ElseIf medium_art = 4 Then

            ' For a liquid, both specific volumes are taken as the reciprocal of the liquid
            ' density.
            ts = 1 / rho_fluess
            vt = 1 / rho_fluess
            lwaa_wert = "F"

            BerechnenAllgemein.A_LAUT(TW, medium_art, lwaa_wert, pv, pewirk, pawirk, isex, drohr_a, _
                               drohr_e, pansprech, qmwirk, vt, ts, rw, te, molmasse, _
                               lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000, _
                               lwa500, lwa1000, lwa2000, lwa4000, lwa8000, _
                               lwaa, lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000, lpaa, _
                               lp30, lp1, pwl, pslr, lp30At, lp1At)


        ElseIf medium_art = 6 Then

            'Luftschall:
            If qm_geram > 0 Then
                ' The steam part uses the liquid specific volume at the inlet and the ideal-gas
                ' volume at the outlet conditions, and it runs with its own mass flow qm_geram.
                ts = 1 / rho_fluess
                vt = 8314.3 * ta * RealGasFaktor / (molmasse * pawirk * 100000.0)
                lwaa_wert = "G"
                BerechnenAllgemein.A_LAUT(TW, medium_art, lwaa_wert, pv, pewirk, pawirk, isex, drohr_a, _
                                   drohr_e, pansprech, qm_geram, vt, ts, rw, te, molmasse, _
                                   lwi_gas, lwi500_gas, lwi1000_gas, lwi2000_gas, lwi4000_gas, lwi8000_gas, _
                                   lwa500_gas, lwa1000_gas, lwa2000_gas, lwa4000_gas, lwa8000_gas, _
                                   lwaa_gas, lwaa500_gas, lwaa1000_gas, lwaa2000_gas, lwaa4000_gas, lwaa8000_gas, lpaa_gas, _
                                   lp30_gas, lp1_gas, pwl_gas, pslr_gas, lp30At_gas, lp1At_gas)
            Else
                ' With no steam flow, its pressure level is set to 0 so that the water result wins
                ' the comparison below.
                lpaa_gas = 0
            End If


            'Körperschall Wasser
            If qm_warmwasser > 0 Then
                ts = 1 / rho_fluess
                vt = 1 / rho_fluess
                lwaa_wert = "F"

                BerechnenAllgemein.A_LAUT(TW, medium_art, lwaa_wert, pv, pewirk, pawirk, isex, drohr_a, _
                                   drohr_e, pansprech, qm_warmwasser, vt, ts, rw, te, molmasse, _
                                   lwi_wasser, lwi500_wasser, lwi1000_wasser, lwi2000_wasser, lwi4000_wasser, lwi8000_wasser, _
                                   lwa500_wasser, lwa1000_wasser, lwa2000_wasser, lwa4000_wasser, lwa8000_wasser, _
                                   lwaa_wasser, lwaa500_wasser, lwaa1000_wasser, lwaa2000_wasser, lwaa4000_wasser, lwaa8000_wasser, lpaa_wasser, _
                                   lp30_wasser, lp1_wasser, pwl_wasser, pslr_wasser, lp30At_wasser, lp1At_wasser)
            Else
                ' With no water flow, its pressure level is set to 0 so that the steam result wins
                ' the comparison below.
                lpaa_wasser = 0
            End If

            'Wahl Dampf/Wasser
            If lpaa_gas >= lpaa_wasser Then
                lwi = lwi_gas
                lwi500 = lwi500_gas
                lwi1000 = lwi1000_gas
                lwi2000 = lwi2000_gas
                lwi4000 = lwi4000_gas
                lwi8000 = lwi8000_gas
                lwa500 = lwa500_gas
                lwa1000 = lwa1000_gas
                lwa2000 = lwa2000_gas
                lwa4000 = lwa4000_gas
                lwa8000 = lwa8000_gas
                lwaa = lwaa_gas
                lwaa500 = lwaa500_gas
                lwaa1000 = lwaa1000_gas
                lwaa2000 = lwaa2000_gas
                lwaa4000 = lwaa4000_gas
                lwaa8000 = lwaa8000_gas
                lpaa = lpaa_gas
                lp30 = lp30_gas
                lp1 = lp1_gas
                lp30At = lp30At_gas
                lp1At = lp1At_gas
                pwl = pwl_gas
                pslr = pslr_gas
            Else
                lwi = lwi_wasser
                lwi500 = lwi500_wasser
                lwi1000 = lwi1000_wasser
                lwi2000 = lwi2000_wasser
                lwi4000 = lwi4000_wasser
                lwi8000 = lwi8000_wasser
                lwa500 = lwa500_wasser
                lwa1000 = lwa1000_wasser
                lwa2000 = lwa2000_wasser
                lwa4000 = lwa4000_wasser
                lwa8000 = lwa8000_wasser
                lwaa = lwaa_wasser
                lwaa500 = lwaa500_wasser
                lwaa1000 = lwaa1000_wasser
                lwaa2000 = lwaa2000_wasser
                lwaa4000 = lwaa4000_wasser
                lwaa8000 = lwaa8000_wasser
                lpaa = lpaa_wasser
                lp30 = lp30_wasser
                lp1 = lp1_wasser
                lp30At = lp30At_wasser
                lp1At = lp1At_wasser
                pwl = pwl_wasser
                pslr = pslr_wasser
            End If


        End If


        textausgabe = ""
        ' Builds the valve designation from the global series and ring texts, the type code, ds,
        ' the nominal inlet size, skb, the outlet size and the series text. Each numeric value is
        ' converted to a string by Trim.
        textausgabe = Trim(GlobalBufferV4.bau.form1_VentilSerie)
        textausgabe = textausgabe & Trim(GlobalBufferV4.bau.EndAus_StellringGewaehlt)
        textausgabe = textausgabe & Trim(ventiltyp)
        textausgabe = textausgabe & Trim(ds) & ". - "
        textausgabe = textausgabe & Trim((dn_e)) & " "
        textausgabe = textausgabe & Trim((skb)) & " "
        textausgabe = textausgabe & Trim((dn_a)) & " - "
        textausgabe = textausgabe & Trim(textausgabe_baureihe)

        ' Trace of the selected valve and its lookup keys. It is written only on a successful run,
        ' because every error jump skips to the exit label.
        Utility.UTILITYDebugAusgabe(TW, "Ventilbezeichnung    : " & textausgabe, 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "iventiltyp (Haube)   : " & CStr(ityp), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "iwahl                : " & CStr(iwahl), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "ifeld                : " & CStr(ifeld), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "regelwerk            : " & regelwerk, 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "te               [K] : " & te, 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "ds                   : ." & ds, 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "skb                  : " & skb, 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "baureihe             : " & textausgabe_baureihe, 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "mat_code             : " & textausgabe_ventilserie, 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "MatcodeEinsetzbar    : " & hublbg, 2, 2)
        Utility.UTILITYDebugAusgabe(TW, " ", 2, 2)

        Utility.UTILITYDebugAusgabe(TW, "Anzahl Ventile               -     " & CStr(anzahl_ventile), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Vorh. Querschnitt            mm2   " & CStr(a0), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Erf.  Querschnitt            mm2   " & CStr(a0erf_mm2), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "DN Eintritt                  mm    " & CStr(dn_e), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "DN Austritt                  mm    " & CStr(dn_a), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Hub Blockierung              mm    " & CStr(HubblockInMM), 2, 2)

        ' Flows are held per second internally and multiplied by 3600 for the per-hour trace.
        Utility.UTILITYDebugAusgabe(TW, "Rechn. Massenstrom  (qmrech) kg/h  " & CStr(qmrech * 3600), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Rechn. Volumenstrom (qvrech) m3/h  " & CStr(qvrech * 3600), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Rechn. Alphawert             -     " & CStr(alpharech), 2, 2)

        Utility.UTILITYDebugAusgabe(TW, "Wirkl. Massenstrom           kg/h  " & CStr(qmwirk * 3600), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Wirkl. Volumenstrom          m3/h  " & CStr(qvwirk * 3600), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Wirkl. Alphawert             -     " & CStr(alphawirk), 2, 2)

        ' Subtracting 1 converts the absolute pressures to the gauge values labelled barg.
        Utility.UTILITYDebugAusgabe(TW, "Ueberdruck   Eintritt        barg  " & CStr(pewirk - 1), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Max. Zeta    Eintritt        -     " & CStr(zeta_e_max), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Max. le/de   Eintritt        -     " & CStr(le_de_max), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Max. le      Eintritt        mm    " & CStr(le_max * 1000), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Ueberdruck   Austritt        barg  " & CStr(pawirk - 1), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Reaktionskr. Eintritt        kN    " & CStr(fe / 1000), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Reaktionskr. Austritt        kN    " & CStr(fa / 1000), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Schall Inn.                  dB    " & CStr(lwi), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Schall Inn.      500         dB    " & CStr(lwi500), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Schall Inn.     1000         dB    " & CStr(lwi1000), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Schall Inn.     2000         dB    " & CStr(lwi2000), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Schall Inn.     4000         dB    " & CStr(lwi4000), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Schall Inn.     8000         dB    " & CStr(lwi8000), 2, 2)

        Utility.UTILITYDebugAusgabe(TW, "Schall aus. Ub.  500         dB    " & CStr(lwa500), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Schall aus. Ub. 1000         dB    " & CStr(lwa1000), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Schall aus. Ub. 2000         dB    " & CStr(lwa2000), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Schall aus. Ub. 4000         dB    " & CStr(lwa4000), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Schall aus. Ub. 8000         dB    " & CStr(lwa8000), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Schall aus. Bw.              dBA   " & CStr(lwaa), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Schall aus. Bw.  500         dBA   " & CStr(lwaa500), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Schall aus. Bw. 1000         dBA   " & CStr(lwaa1000), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Schall aus. Bw. 2000         dBA   " & CStr(lwaa2000), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Schall aus. Bw. 4000         dBA   " & CStr(lwaa4000), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Schall aus. Bw. 8000         dBA   " & CStr(lwaa8000), 2, 2)

        Utility.UTILITYDebugAusgabe(TW, "Schalldruckpegel             dBA   " & CStr(lpaa), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Schalldruckpegel   30m       dB    " & CStr(lp30), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Schalldruckpegel    1m       dB    " & CStr(lp1), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Schalldruckpegel   30m Atm   dB    " & CStr(lp30At), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Schalldruckpegel    1m Atm   dB    " & CStr(lp1At), 2, 2)

        Utility.UTILITYDebugAusgabe(TW, "Druckverlust Eintritt        bar   " & CStr(pv_e), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Druckverlust Eintritt        %     " & CStr(pv_e_prozent), 2, 2)
        ' Temperatures are held in Kelvin and shown in °C.
        Utility.UTILITYDebugAusgabe(TW, "Temperatur Eintritt          grdC  " & CStr(te - 273.15), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Zeta Eintritt                -     " & CStr(zeta_e), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Zeta Austritt                -     " & CStr(zeta_a), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, "Temperatur Austritt          grdC  " & CStr(ta - 273.15), 2, 2)
        Utility.UTILITYDebugAusgabe(TW, " ", 2, 2)

        ' Prints the intermediate values of the formula recorded in formel. These are the shared
        ' fields zeroed at the start, so any field this run did not fill shows 0.
        Utility.UTILITYDebugAusgabe(TW, "Formel                   -         " & CStr(formel), 2, 2)
        If formel = 101 Then
            ' Formulas 101, 201, 401, 650 and 652 report US units (inch2, lbs/h, psia, gal/min).
            ' Formulas 102, 112, 202, 212, 402, 412 and 651 report metric units.
            Utility.UTILITYDebugAusgabe(TW, "A                        inch2     " & CStr(BerechnenAllgemein.f101_a), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "W                        lbs/h     " & CStr(BerechnenAllgemein.f101_w), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "C                        -         " & CStr(BerechnenAllgemein.f101_c), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Kd                       -         " & CStr(BerechnenAllgemein.f101_kd), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "P1`                      psia      " & CStr(BerechnenAllgemein.f101_p1s), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Kb                       -         " & CStr(BerechnenAllgemein.f101_kb), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Kbc                      -         " & CStr(BerechnenAllgemein.f101_kbc), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "T                        grdR      " & CStr(BerechnenAllgemein.f101_t), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Z                        -         " & CStr(BerechnenAllgemein.f101_z), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "M                        kg/kmol   " & CStr(BerechnenAllgemein.f101_m), 2, 2)

        ElseIf formel = 102 Then
            Utility.UTILITYDebugAusgabe(TW, "A0                       mm2       " & CStr(BerechnenAllgemein.f102_a0), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "qm                       kg/h      " & CStr(BerechnenAllgemein.f102_qm), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "psi                      -         " & CStr(BerechnenAllgemein.f102_psi), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "alphaw                   -         " & CStr(BerechnenAllgemein.f102_alphaw), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "p0                       bara      " & CStr(BerechnenAllgemein.f102_p0), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "T                        K         " & CStr(BerechnenAllgemein.f102_t), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Z                        -         " & CStr(BerechnenAllgemein.f102_z), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "M                        kg/kmol   " & CStr(BerechnenAllgemein.f102_m), 2, 2)

        ElseIf formel = 112 Then
            Utility.UTILITYDebugAusgabe(TW, "A0                       mm2       " & CStr(BerechnenAllgemein.f112_a0), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "qm                       kg/h      " & CStr(BerechnenAllgemein.f112_qm), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "C                        -         " & CStr(BerechnenAllgemein.f112_c), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Kdr                      -         " & CStr(BerechnenAllgemein.f112_Kdr), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "p0                       bara      " & CStr(BerechnenAllgemein.f112_p0), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Kb                       -         " & CStr(BerechnenAllgemein.f112_Kb), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "T                        K         " & CStr(BerechnenAllgemein.f112_t), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Z                        -         " & CStr(BerechnenAllgemein.f112_z), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "M                        kg/kmol   " & CStr(BerechnenAllgemein.f112_m), 2, 2)

        ElseIf formel = 201 Then
            Utility.UTILITYDebugAusgabe(TW, "A                        inch2     " & CStr(BerechnenAllgemein.f201_a), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "W                        lbs/h     " & CStr(BerechnenAllgemein.f201_w), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Kd                       -         " & CStr(BerechnenAllgemein.f201_kd), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "P1`                      psia      " & CStr(BerechnenAllgemein.f201_p1s), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Kn                       -         " & CStr(BerechnenAllgemein.f201_kn), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Ksh                      -         " & CStr(BerechnenAllgemein.f201_ksh), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Ksc                      -         " & CStr(BerechnenAllgemein.f201_ksc), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Kb                       -         " & CStr(BerechnenAllgemein.f201_kb), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Kbc                      -         " & CStr(BerechnenAllgemein.f201_kbc), 2, 2)

        ElseIf formel = 202 Then
            Utility.UTILITYDebugAusgabe(TW, "A0                       mm2       " & CStr(BerechnenAllgemein.f202_a0), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "x                        -         " & CStr(BerechnenAllgemein.f202_x), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "qm                       kg/h      " & CStr(BerechnenAllgemein.f202_qm), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "alphaw                   -         " & CStr(BerechnenAllgemein.f202_alphaw), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "p0                       bara      " & CStr(BerechnenAllgemein.f202_p0), 2, 2)

        ElseIf formel = 212 Then
            Utility.UTILITYDebugAusgabe(TW, "A0                       mm2       " & CStr(BerechnenAllgemein.f212_a0), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "ks                       m/s       " & CStr(BerechnenAllgemein.f212_ks), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "qm                       kg/h      " & CStr(BerechnenAllgemein.f212_qm), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Kdr                      -         " & CStr(BerechnenAllgemein.f212_Kdr), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "p0                       bara      " & CStr(BerechnenAllgemein.f212_p0), 2, 2)

        ElseIf formel = 401 Then
            Utility.UTILITYDebugAusgabe(TW, "A                        inch2     " & CStr(BerechnenAllgemein.f401_a), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Q                        USGAL/min " & CStr(BerechnenAllgemein.f401_q), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Kd                       -         " & CStr(BerechnenAllgemein.f401_kd), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Kw                       -         " & CStr(BerechnenAllgemein.f401_kw), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Kv                       -         " & CStr(BerechnenAllgemein.f401_kv), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "G                        -         " & CStr(BerechnenAllgemein.f401_g), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "p1                       psia      " & CStr(BerechnenAllgemein.f401_p1), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "p2                       psia      " & CStr(BerechnenAllgemein.f401_p2), 2, 2)

        ElseIf formel = 402 Then
            Utility.UTILITYDebugAusgabe(TW, "A0                       mm2       " & CStr(BerechnenAllgemein.f402_a0), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "qm                       kg/h      " & CStr(BerechnenAllgemein.f402_qm), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Kv                       -         " & CStr(BerechnenAllgemein.f402_kv), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "alphaw                   -         " & CStr(BerechnenAllgemein.f402_alphaw), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "dp                       bar       " & CStr(BerechnenAllgemein.f402_dp), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "rho                      kg/m3     " & CStr(BerechnenAllgemein.f402_rho), 2, 2)

        ElseIf formel = 412 Then
            Utility.UTILITYDebugAusgabe(TW, "A0                       mm2       " & CStr(BerechnenAllgemein.f412_a0), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "qm                       kg/h      " & CStr(BerechnenAllgemein.f412_qm), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Kv                       -         " & CStr(BerechnenAllgemein.f412_kv), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Kdr                      -         " & CStr(BerechnenAllgemein.f412_kdr), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "p0                       bar abs   " & CStr(BerechnenAllgemein.f412_p0), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "pb                       bar abs   " & CStr(BerechnenAllgemein.f412_pb), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "rho                      m3/kg     " & CStr(BerechnenAllgemein.f412_v), 2, 2)

        ElseIf formel = 650 Then
            ' The two-phase formulas store the steam fraction as a fraction and print it
            ' multiplied by 100 as a percentage.
            Utility.UTILITYDebugAusgabe(TW, "Dampfanteil              %         " & CStr(BerechnenAllgemein.f650_dampfanteil * 100), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Omegas                   -         " & CStr(BerechnenAllgemein.f650_omegas), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Formel89                 -         " & BerechnenAllgemein.f650_formel89, 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Bereich                  -         " & BerechnenAllgemein.f650_bereich, 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "A                        inch2     " & CStr(BerechnenAllgemein.f650_a), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Q                        gal/min   " & CStr(BerechnenAllgemein.f650_q), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Rhol0                    lb/ft3    " & CStr(BerechnenAllgemein.f650_rhol0), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Kd                       -         " & CStr(BerechnenAllgemein.f650_kd), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Kb                       -         " & CStr(BerechnenAllgemein.f650_kb), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "G                        lb/s*ft2  " & CStr(BerechnenAllgemein.f650_g), 2, 2)

        ElseIf formel = 651 Then
            Utility.UTILITYDebugAusgabe(TW, "Dampfanteil              %         " & CStr(BerechnenAllgemein.f651_dampfanteil * 100), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "A0                       mm2       " & CStr(BerechnenAllgemein.f651_a0), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "qm                       kg/h      " & CStr(BerechnenAllgemein.f651_qm), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "AlphaW                   -         " & CStr(BerechnenAllgemein.f651_alphaw), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "pS                       bara      " & CStr(BerechnenAllgemein.f651_ps), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "pa (berechnet)           barg      " & CStr(BerechnenAllgemein.f651_pa), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "te (berechnet)           grdC      " & CStr(BerechnenAllgemein.f651_te - 273.15), 2, 2)


        ElseIf formel = 652 Then
            Utility.UTILITYDebugAusgabe(TW, "Dampfanteil              %         " & CStr(BerechnenAllgemein.f652_dampfanteil * 100), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "A                        inch2     " & CStr(BerechnenAllgemein.f652_a), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "W                        lbs/hr    " & CStr(BerechnenAllgemein.f652_w), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Kd                       -         " & CStr(BerechnenAllgemein.f652_kd), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Kb                       -         " & CStr(BerechnenAllgemein.f652_kb), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "Kbc                      -         " & CStr(BerechnenAllgemein.f652_kbc), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "FC                       lb/hr/in2 " & CStr(BerechnenAllgemein.f652_fc), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "pa (berechnet)           barg      " & CStr(BerechnenAllgemein.f652_pa), 2, 2)
            Utility.UTILITYDebugAusgabe(TW, "te (berechnet)           grdC      " & CStr(BerechnenAllgemein.f652_te - 273.15), 2, 2)

        End If

' Single exit point for the normal path and for every error jump. The position marker and the end
' time are written to the trace in all cases.
VSE_P2_Ende:
        Utility.Utility_ErrPos = "99:VSE_P2"
        Utility.UTILITYDebugAusgabe(TW, "Ende VSE_P2:" & Now(), 1, 1)
        Utility.UTILITYDebugAusgabe(TW, "", 0, 0, -1)

    End Sub


End Module
