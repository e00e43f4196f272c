' Works out the safety-valve sizing result for one valve selection, writing every result back
' through the ByRef parameters. It first clears the shared f1xx–f6xx fields in BerechnenAllgemein,
' then calls A_CAL1 to prepare pressures and media data, SM_READ to load the valve table values,
' and SM_PMAX at 20 °C and at te. Next come optional lift blocking, the flows qmrech and qmwirk
' from A_QM, and the required area a0erf_mm2. After those it runs the inlet-loss iteration, the
' reaction forces and the noise figures. The A_QM calls share the same coefficients kb, kc, kd and
' ke, and the lift-blocking steps rescale them in place. Because of that, these steps must keep
' their order. Every error exit jumps to label 11111, which only writes the end trace.
Option Strict Off
Option Explicit On

Partial Module P0100_SMBerechnen

#Region "Sicherheitsventil"
    ''' <summary>
    ''' Most parameters are both input and output, so the caller sees any value changed before an
    ''' error exit, including in-place changes to hubblockierung, medium_art, zeta_bekannt, drohr_e
    ''' and drohr_a.
    ''' </summary>
    Private Sub SM_P2(ByVal TW As TextWriterTraceListener, ByVal Info() As String, ByRef fehler As Integer, ByRef Hubblockfehler As Integer, ByRef anzahl_ventile As Single, ByRef ventiltyp As String, ByRef ds As String, ByRef skb As String, ByRef iwahl As Integer, ByRef ifeld As Integer, ByRef hubblockierung As Integer, ByRef qmerfblock As Single, ByRef qverfblock As Single, ByRef HubblockInMM As Single, ByRef medium_art As Single, ByRef sortiment As Single, ByRef regelwerk As String, ByRef rechen_art As Single, ByRef rechen_art_ad As Single, ByRef rechen_art_ad_was As Single, ByRef pansprech As Single, ByRef pberechnen As Single, ByRef peigengegendruck As Single, ByRef pgegen_kon As Single, ByRef pgegen_var As Single, ByRef te As Single, ByRef qmerf As Single, ByRef qverf As Single, ByRef molmasse As Single, ByRef MolaresNormvolumen As Single, ByRef isex As Single, ByRef RealGasFaktor As Single, ByRef g_gas As Single, ByRef g_fluess As Single, ByRef rho_fluess As Single, ByRef visko As Single, ByRef visko_einheit As String, ByRef zeta_bekannt As Single, ByRef drohr_e_eingabe As Single, ByRef drohr_a_eingabe As Single, ByRef drohr_e As Single, ByRef lrohr_e As Single, ByRef stutzen_e As Single, ByRef kruemmer45_e As Single, ByRef kruemmer90_e As Single, ByRef hosen_e As Single, ByRef abzweig90_e As Single, ByRef zeta_einbauten_e As Single, ByRef drohr_a As Single, ByRef lrohr_a As Single, ByRef kruemmer45_a As Single, ByRef kruemmer90_a As Single, ByRef hosen_a As Single, ByRef abzweig90_a As Single, ByRef zeta_einbauten_a As Single, ByRef overpressure As Single, ByRef overpressurebar As Single, ByRef pv As Single, ByRef qmrech As Single, ByRef qvrech As Single, ByRef a0 As Single, ByRef a0erf_mm2 As Single, ByRef dn_e As Single, ByRef dn_a As Single, ByRef class_e As Single, ByRef class_a As Single, ByRef baumass_a As Single, ByRef baumass_b As Single, ByRef baumass_c As Single, ByRef baumass_s As Single, ByRef masse_lbs As Single, ByRef masse As Single, ByRef dn_e_zoll As String, ByRef dn_a_zoll As String, ByRef baumass_a_zoll As String, ByRef baumass_b_zoll As String, ByRef baumass_c_zoll As String, ByRef baumass_s_zoll As String, ByRef alpharech As Single, ByRef qmwirk As Single, ByRef qvwirk As Single, ByRef alphawirk As Single, ByRef pewirk As Single, ByRef zeta_e_max As Single, ByRef le_de_max As Single, ByRef le_max As Single, ByRef pawirk As Single, ByRef fe As Single, ByRef fa As Single, ByRef lwaa As Single, ByRef lpaa As Single, ByRef lwi As Single, ByRef lwi500 As Single, ByRef lwi1000 As Single, ByRef lwi2000 As Single, ByRef lwi4000 As Single, ByRef lwi8000 As Single, ByRef lwa500 As Single, ByRef lwa1000 As Single, ByRef lwa2000 As Single, ByRef lwa4000 As Single, ByRef lwa8000 As Single, ByRef lwaa500 As Single, ByRef lwaa1000 As Single, ByRef lwaa2000 As Single, ByRef lwaa4000 As Single, ByRef lwaa8000 As Single, ByRef lp30 As Single, ByRef lp1 As Single, ByRef pwl As Single, ByRef pslr As Single, ByRef pv_e As Single, ByRef pv_e_prozent As Single, ByRef te_sattdampf As Single, ByRef zeta_e As Single, ByRef zeta_a As Single, ByRef ta As Single, ByRef formel As Single, ByRef pamax_b_20 As Single, ByRef peigengegendruck_status As Integer, ByRef a0api_zoll As Single, ByRef a0ist_zoll As Single, ByRef VentilDurchFlaechenvergleich As Integer, ByRef lp30At As Single, ByRef lp1At As Single)

        Dim meldnr As Integer
        Dim sm2q2kscfluess As Single     'Korrekturfaktor ksc Flüssigkeit
        Dim sm2q2kshfluess As Single     'Korrekturfaktor ksh Flüssigkeit
        Dim sm2q2ksh_gas As Single       'Korrekturfaktor ksh Gas
        Dim sm2q2ksc_gas As Single       'Korrekturfaktor ksc Gas
        ' These locals start at zero and are filled by A_CAL1 (pw_min through pe_min, plus
        ' sm2p1pw_gewaehlt and sm2p1pw_min). Every A_QM call and the inlet-loss iteration read
        ' them.
        Dim pw_min As Single
        Dim pw_gewaehlt As Single
        Dim pe_min As Single
        Dim sm2p1pw_gewaehlt As Single
        Dim sm2p1pw_min As Single
        ' z comes back from A_CAL1 and, for medium_art 1, converts between mass flow and volume
        ' flow (volume = mass / z).
        Dim z As Single
        ' ks comes back from A_CAL1 and, for medium_art 6, splits qmwirk into a gas share ks and a
        ' liquid share 1 − ks.
        Dim ks As Single
        Dim rechen_art_ad_was_kopie As Single
        Dim sm2q2ktht_re As Single
        Dim lopt As Single
        Dim pamax_v As Single
        Dim pamax_b As Single
        ' Stays 0 unless ventiltyp is "O", "C" or "B", which set 1, 2 or 3.
        Dim ind As Single
        Dim ind31 As Single
        Dim ind32 As Single
        Dim ind33 As Single
        Dim ind34 As Single
        Dim ind35 As Single
        ' Table coefficients passed to SM_READ. ka is the upper bound for the lift in mm, kbe
        ' converts between dn and mm, and kb/kd and kc/ke are the gas and liquid pairs that the
        ' lift blocking rescales.
        Dim kbe As Single
        Dim ka As Single
        Dim kb As Single
        Dim kc As Single
        Dim kd As Single
        Dim ke As Single
        Dim kf As Single
        Dim kg As Single
        Dim kh As Single
        Dim rstz_e As Single
        ' hwz_a holds the factor from the "ALPHA" call of A_QM and from SM_HUB. It becomes the new
        ' kd or ke whenever the lift is reduced.
        Dim hwz_a As Single
        Dim dn As Single
        Dim wh_1v As Single
        Dim wh_2v As Single
        Dim wh_3v As Single
        Dim wh_4v As Single
        Dim wh_5v As Single
        Dim wh_6v As Single
        Dim wh_7v As Single
        Dim wh_8v As Single
        Dim wh_9v As Single
        Dim wh_10v As Single
        Dim wh_11v As Single
        Dim mtex1 As Single
        Dim nk As Single
        Dim mk As Single
        Dim qmg As Single
        Dim qmfl As Single
        Dim sm2a1MediumMerker As Single   'Merker für Zweiphasen-Medium
        Dim sm2q2FormelMerker As Single   'Merker für formel
        ' State of the zeta_e search. wh_1s is the target percentage, wh_8s the signed step, wh_7s
        ' the running zeta_e and wh_3s the loop counter.
        Dim wh_1s As Single
        Dim wh_2s As Single
        Dim wh_3s As Integer
        Dim wh_5s As Single
        Dim wh_6s As Single
        Dim wh_7s As Single
        Dim wh_8s As Single
        Dim wh_13s As Integer
        Dim pewirk_iter As Single
        Dim temp1 As Single
        Dim temp2 As Single
        Dim temp4 As Single
        Dim temp5 As Single
        Dim temp6 As Single
        Dim temp7 As Single
        Dim temp8 As Single
        Dim temp9 As Single
        Dim temp10 As Single
        Dim temp11 As Single
        Dim temp12 As Single
        ' Two complete sets of noise results, _g for the gas share and _f for the liquid share.
        ' Only one of the two is copied to the outputs.
        Dim lwi_g As Single
        Dim lwi500_g As Single
        Dim lwi1000_g As Single
        Dim lwi2000_g As Single
        Dim lwi4000_g As Single
        Dim lwi8000_g As Single
        Dim lwa500_g As Single
        Dim lwa1000_g As Single
        Dim lwa2000_g As Single
        Dim lwa4000_g As Single
        Dim lwa8000_g As Single
        Dim lwaa_g As Single
        Dim lwaa500_g As Single
        Dim lwaa1000_g As Single
        Dim lwaa2000_g As Single
        Dim lwaa4000_g As Single
        Dim lwaa8000_g As Single
        Dim lpaa_g As Single
        Dim lp30_g As Single
        Dim lp1_g As Single
        Dim pwl_g As Single
        Dim pslr_g As Single
        Dim lp30At_g As Single
        Dim lp1At_g As Single
        Dim lwi_f As Single
        Dim lwi500_f As Single
        Dim lwi1000_f As Single
        Dim lwi2000_f As Single
        Dim lwi4000_f As Single
        Dim lwi8000_f As Single
        Dim lwa500_f As Single
        Dim lwa1000_f As Single
        Dim lwa2000_f As Single
        Dim lwa4000_f As Single
        Dim lwa8000_f As Single
        Dim lwaa_f As Single
        Dim lwaa500_f As Single
        Dim lwaa1000_f As Single
        Dim lwaa2000_f As Single
        Dim lwaa4000_f As Single
        Dim lwaa8000_f As Single
        Dim lpaa_f As Single
        Dim lp30_f As Single
        Dim lp1_f As Single
        Dim pwl_f As Single
        Dim pslr_f As Single
        Dim lp30At_f As Single
        Dim lp1At_f As Single

        ' Utility_ErrPos records where the calculation currently is, so a later error trace can
        ' name this routine.
        Utility_ErrPos = "01:SM_P2"
        UTILITYDebugAusgabe(TW, "Start SM_P2:" & Now, 1, 1, 0)

#Region "Initialisierung"

#Region "initialisieren der Lokalen Variablen"
        ' String locals start empty. The assignments that follow zero every formula field in
        ' BerechnenAllgemein. That way a field not filled by this run reads 0 rather than a value
        ' left from an earlier calculation.
        Dim msg_tx_pmax As String = ""
        Dim msg_tx As String = ""
        Dim p0 As String = ""
        Dim temp3 As String = ""
        Dim pre_msg As String = ""
        Dim whCountNodes1 As String = ""

        'Werte für a
        BerechnenAllgemein.f101_a = 0.0
        'Werte für w
        BerechnenAllgemein.f101_w = 0.0
        'Werte für c
        BerechnenAllgemein.f101_c = 0.0
        'Werte für kd
        BerechnenAllgemein.f101_kd = 0.0
        'Werte für p1s
        BerechnenAllgemein.f101_p1s = 0.0
        'Werte für kb
        BerechnenAllgemein.f101_kb = 0.0
        'Werte für kbc
        BerechnenAllgemein.f101_kbc = 0.0
        'Werte für t
        BerechnenAllgemein.f101_t = 0.0
        'Werte für z
        BerechnenAllgemein.f101_z = 0.0
        'Werte für m
        BerechnenAllgemein.f101_m = 0.0

        'Werte für a0 (101)
        BerechnenAllgemein.f102_a0 = 0.0
        'Werte für qm
        BerechnenAllgemein.f102_qm = 0.0
        'Werte für psi
        BerechnenAllgemein.f102_psi = 0.0
        'Werte für alphaw
        BerechnenAllgemein.f102_alphaw = 0.0
        'Werte für p0 (101)
        BerechnenAllgemein.f102_p0 = 0.0
        'Werte für t
        BerechnenAllgemein.f102_t = 0.0
        'Werte für z
        BerechnenAllgemein.f102_z = 0.0
        'Werte für m
        BerechnenAllgemein.f102_m = 0.0

        'Werte für a0
        BerechnenAllgemein.f112_a0 = 0.0
        'Werte für qm
        BerechnenAllgemein.f112_qm = 0.0
        'Werte für c
        BerechnenAllgemein.f112_c = 0.0
        'Werte für kdr
        BerechnenAllgemein.f112_Kdr = 0.0
        'Werte für p0
        BerechnenAllgemein.f112_p0 = 0.0
        'Werte für Kb
        BerechnenAllgemein.f112_Kb = 0.0
        'Werte für t
        BerechnenAllgemein.f112_t = 0.0
        'Werte für z
        BerechnenAllgemein.f112_z = 0.0
        'Werte für m
        BerechnenAllgemein.f112_m = 0.0

        'Werte für a
        BerechnenAllgemein.f201_a = 0.0
        'Werte für w
        BerechnenAllgemein.f201_w = 0.0
        'Werte für kd
        BerechnenAllgemein.f201_kd = 0.0
        'Werte für p1s
        BerechnenAllgemein.f201_p1s = 0.0
        'Werte für kn
        BerechnenAllgemein.f201_kn = 0.0
        'Werte für ksh
        BerechnenAllgemein.f201_ksh = 0.0
        'Werte für ksc
        BerechnenAllgemein.f201_ksc = 0.0
        'Werte für kb
        BerechnenAllgemein.f201_kb = 0.0
        'Werte für kbc
        BerechnenAllgemein.f201_kbc = 0.0

        'Werte für a0
        BerechnenAllgemein.f202_a0 = 0.0
        'Werte für x
        BerechnenAllgemein.f202_x = 0.0
        'Werte für qm
        BerechnenAllgemein.f202_qm = 0.0
        'Werte für alphaw
        BerechnenAllgemein.f202_alphaw = 0.0
        'Werte für p0
        BerechnenAllgemein.f202_p0 = 0.0

        'Werte für a
        BerechnenAllgemein.f204_a = 0.0
        'Werte für w
        BerechnenAllgemein.f204_w = 0.0
        'Werte für kd
        BerechnenAllgemein.f204_kd = 0.0
        'Werte für p1s
        BerechnenAllgemein.f204_p1s = 0.0
        'Werte für kn
        BerechnenAllgemein.f204_kn = 0.0
        'Werte für ksh
        BerechnenAllgemein.f204_ksh = 0.0
        'Werte für ksc
        BerechnenAllgemein.f204_ksc = 0.0
        'Werte für kb
        BerechnenAllgemein.f204_kb = 0.0
        'Werte für kbc
        BerechnenAllgemein.f204_kbc = 0.0

        'Werte für a0
        BerechnenAllgemein.f212_a0 = 0.0
        'Werte für ks
        BerechnenAllgemein.f212_ks = 0.0
        'Werte für qm
        BerechnenAllgemein.f212_qm = 0.0
        'Werte für Kdr
        BerechnenAllgemein.f212_Kdr = 0.0
        'Werte für p0
        BerechnenAllgemein.f212_p0 = 0.0

        'Werte für a
        BerechnenAllgemein.f401_a = 0.0
        'Werte für q
        BerechnenAllgemein.f401_q = 0.0
        'Werte für kd
        BerechnenAllgemein.f401_kd = 0.0
        'Werte für kw
        BerechnenAllgemein.f401_kw = 0.0
        'Werte für kv
        BerechnenAllgemein.f401_kv = 0.0
        'Werte für g
        BerechnenAllgemein.f401_g = 0.0
        'Werte für p1
        BerechnenAllgemein.f401_p1 = 0.0
        'Werte für p2
        BerechnenAllgemein.f401_p2 = 0.0

        'Werte für a0
        BerechnenAllgemein.f402_a0 = 0.0
        'Werte für qm
        BerechnenAllgemein.f402_qm = 0.0
        'Werte für kv
        BerechnenAllgemein.f402_kv = 0.0
        'Werte für alphaw
        BerechnenAllgemein.f402_alphaw = 0.0
        'Werte für dp
        BerechnenAllgemein.f402_dp = 0.0
        'Werte für rho
        BerechnenAllgemein.f402_rho = 0.0

        'Werte für a0
        BerechnenAllgemein.f412_a0 = 0.0
        'Werte für qm
        BerechnenAllgemein.f412_qm = 0.0
        'Werte für kv
        BerechnenAllgemein.f412_kv = 0.0
        'Werte für Kdr
        BerechnenAllgemein.f412_kdr = 0.0
        'Werte für p0
        BerechnenAllgemein.f412_p0 = 0.0
        'Werte für pb
        BerechnenAllgemein.f412_pb = 0.0
        'Werte für v
        BerechnenAllgemein.f412_v = 0.0

        ' The two-phase fields come in a gas half and a liquid half, and both halves are cleared.
        BerechnenAllgemein.f601_dampfanteil = 0.0
        BerechnenAllgemein.f601_a_gas = 0.0
        BerechnenAllgemein.f601_w_gas = 0.0
        BerechnenAllgemein.f601_kd_gas = 0.0
        BerechnenAllgemein.f601_p1s_gas = 0.0
        BerechnenAllgemein.f601_kn_gas = 0.0
        BerechnenAllgemein.f601_ksh_gas = 0.0
        BerechnenAllgemein.f601_ksc_gas = 0.0
        BerechnenAllgemein.f601_kb_gas = 0.0
        BerechnenAllgemein.f601_kbc_gas = 0.0

        BerechnenAllgemein.f601_a_fluess = 0.0
        BerechnenAllgemein.f601_q_fluess = 0.0
        BerechnenAllgemein.f601_kd_fluess = 0.0
        BerechnenAllgemein.f601_kw_fluess = 0.0
        BerechnenAllgemein.f601_kv_fluess = 0.0
        BerechnenAllgemein.f601_g_fluess = 0.0
        BerechnenAllgemein.f601_p1_fluess = 0.0
        BerechnenAllgemein.f601_p2_fluess = 0.0

        BerechnenAllgemein.f602_dampfanteil = 0.0
        BerechnenAllgemein.f602_a0_gas = 0.0
        BerechnenAllgemein.f602_x_gas = 0.0
        BerechnenAllgemein.f602_qm_gas = 0.0
        BerechnenAllgemein.f602_alphaw_gas = 0.0
        BerechnenAllgemein.f602_p0_gas = 0.0

        BerechnenAllgemein.f602_a0_fluess = 0.0
        BerechnenAllgemein.f602_qm_fluess = 0.0
        BerechnenAllgemein.f602_kv_fluess = 0.0
        BerechnenAllgemein.f602_alphaw_fluess = 0.0
        BerechnenAllgemein.f602_dp_fluess = 0.0
        BerechnenAllgemein.f602_rho_fluess = 0.0

        BerechnenAllgemein.f612_dampfanteil = 0.0
        BerechnenAllgemein.f612_a0_gas = 0.0
        BerechnenAllgemein.f612_ks_gas = 0.0
        BerechnenAllgemein.f612_qm_gas = 0.0
        BerechnenAllgemein.f612_Kdr_gas = 0.0
        BerechnenAllgemein.f612_p0_gas = 0.0

        BerechnenAllgemein.f612_a0_fluess = 0.0
        BerechnenAllgemein.f612_qm_fluess = 0.0
        BerechnenAllgemein.f612_kv_fluess = 0.0
        BerechnenAllgemein.f612_alphaw_fluess = 0.0
        BerechnenAllgemein.f612_p0_fluess = 0.0
        BerechnenAllgemein.f612_pb_fluess = 0.0
        BerechnenAllgemein.f612_v_fluess = 0.0

        BerechnenAllgemein.f650_dampfanteil = 0.0
        BerechnenAllgemein.f650_omegas = 0.0
        ' These two f650 fields hold text, so they are reset to "" instead of 0.
        BerechnenAllgemein.f650_formel89 = ""
        BerechnenAllgemein.f650_bereich = ""
        BerechnenAllgemein.f650_a = 0.0
        BerechnenAllgemein.f650_q = 0.0
        BerechnenAllgemein.f650_rhol0 = 0.0
        BerechnenAllgemein.f650_kd = 0.0
        BerechnenAllgemein.f650_kb = 0.0
        BerechnenAllgemein.f650_g = 0.0

        'Werte für a0
        BerechnenAllgemein.f651_dampfanteil = 0.0
        BerechnenAllgemein.f651_a0 = 0.0
        'Werte für qm
        BerechnenAllgemein.f651_qm = 0.0
        'Werte für alphaw
        BerechnenAllgemein.f651_alphaw = 0.0
        'Werte für Ps
        BerechnenAllgemein.f651_ps = 0.0
        'Werte für pa
        BerechnenAllgemein.f651_pa = 0.0
        'Werte für te
        BerechnenAllgemein.f651_te = 0.0


        'Werte für a
        BerechnenAllgemein.f652_dampfanteil = 0.0
        BerechnenAllgemein.f652_a = 0.0
        'Werte für w
        BerechnenAllgemein.f652_w = 0.0
        'Werte für kd
        BerechnenAllgemein.f652_kd = 0.0
        'Werte für kb
        BerechnenAllgemein.f652_kb = 0.0
        'Werte für kbc
        BerechnenAllgemein.f652_kbc = 0.0
        'Werte für fc
        BerechnenAllgemein.f652_fc = 0.0
        'Werte für pa
        BerechnenAllgemein.f652_pa = 0.0
        'Werte für te
        BerechnenAllgemein.f652_te = 0.0

#End Region

#End Region

        ' A_CAL1 prepares the operating data: minimum and chosen pressures, overpressure, z, ks,
        ' the kinematic viscosity inputs and the pipe values. It also sets fehler when the input
        ' is rejected.
        BerechnenAllgemein.A_CAL1(TW, Info, fehler, regelwerk, pansprech, pberechnen, peigengegendruck, pgegen_kon, pgegen_var, pw_min, pw_gewaehlt, pe_min, pv, sm2p1pw_gewaehlt, sm2p1pw_min, overpressure, overpressurebar, qmerf, qverf, te, medium_art, molmasse, MolaresNormvolumen, z, g_gas, isex, RealGasFaktor, rho_fluess, g_fluess, rechen_art_ad, rechen_art_ad_was, ks, rechen_art_ad_was_kopie, visko, visko_einheit, drohr_e, lrohr_e, drohr_a, lrohr_a, sm2q2ktht_re, lopt)

        ' Unlike the later exits, this one jumps straight to the end without A_MELD.
        If fehler > 0 Then
            GoTo 11111
        End If

        ' Cleared at the start so the flag only reports a lift below 1 mm found in this run.
        hubblockfehler = 0  'Hinweis auf eine Hubblockierung

        ' Prefix handed to every A_QM call below.
        whCountNodes1 = "SM "

        'Anpassung qmerfblock
        qmerfblock = qmerfblock / 3600.0
        ' Both blocked-lift flows are divided by 3600 before use, so an input of 7200 becomes 2.
        qverfblock = qverfblock / 3600.0

        ' The first line fills qverfblock from a given mass flow. The second then fills qmerfblock
        ' from the volume flow, so whichever of the two was given, both end up set. When both are
        ' zero, nothing changes.
        If medium_art = 1 Then
            If qmerfblock > 0 Then qverfblock = qmerfblock / z
            If qverfblock > 0 Then qmerfblock = qverfblock * z
        ElseIf medium_art = 4 Or medium_art = 6 Then
            If qmerfblock > 0 Then qverfblock = qmerfblock / rho_fluess
            If qverfblock > 0 Then qmerfblock = qverfblock * rho_fluess
        End If

#Region "Festlegung Bauart"
        ' Any other ventiltyp leaves ind at 0, and ind is passed to every A_QM call.
        If ventiltyp = "O" Then ind = 1 ' Offen
        If ventiltyp = "C" Then ind = 2 ' Geschlossen
        If ventiltyp = "B" Then ind = 3
#End Region

#Region "SMREAD - Datentabelle für weitere Routinen bereitstellen"
        ' Loads the values that the later steps depend on: ka, kbe, kb–ke, kf, kg, kh, dn_e, dn_a
        ' and the dimension and mass fields for the selected valve.
        SM_READ(TW, meldnr, regelwerk, medium_art, sortiment, iwahl, ifeld, class_e, class_a, masse_lbs, skb, ds, pre_msg, dn_e_zoll, dn_a_zoll, baumass_a_zoll, baumass_b_zoll, baumass_c_zoll, baumass_s_zoll, ind31, a0api_zoll, ind32, a0ist_zoll, ind33, ind34, kbe, ind35, ka, kb, kc, kd, ke, _
                  kh, _
                  kf, _
                  kg, _
                  dn_e, dn_a, baumass_a, baumass_b, baumass_c, baumass_s, masse, msg_tx)
#End Region

#Region "Berechnung 1 Ruhedruck"
        ' Berechnung der Drücke bei 20°C
        SM_PMAX(TW, 293.15, skb, ds, kh, sm2q2ksh_gas, sm2q2ksc_gas, pamax_v, pamax_b_20, p0, sm2q2kshfluess, sm2q2kscfluess, msg_tx_pmax)
        ' Berechnung der Drücke bei B-Temperatur
        SM_PMAX(TW, te, skb, ds, kh, sm2q2ksh_gas, sm2q2ksc_gas, pamax_v, pamax_b, p0, sm2q2kshfluess, sm2q2kscfluess, msg_tx_pmax)

        ' With zeta_bekannt 0, the pipe diameters follow the nominal sizes dn_e and dn_a, and
        ' zeta_e is later found by iteration. With 1, zeta_e and zeta_a are summed from the
        ' entered pipe and fitting counts. Any other value leaves both unchanged.
        If zeta_bekannt = 0 Then
            drohr_e = dn_e
            zeta_e = 0.0
            drohr_a = dn_a
            zeta_a = 0.0
        ElseIf zeta_bekannt = 1 Then
            ' An entered diameter of 0 means none was given, so the nominal size is used. This
            ' also keeps the divisor in the zeta formula from being zero.
            If drohr_e_eingabe = 0 Then
                drohr_e = dn_e
            End If
            If drohr_a_eingabe = 0 Then
                drohr_a = dn_a
            End If
            ' stutzen_e values 0–3 select the inlet term rstz_e. Any other value leaves rstz_e at
            ' its previous value, which is 0 on first use.
            If stutzen_e = 0 Then rstz_e = 0
            If stutzen_e = 1 Then rstz_e = 0.1
            If stutzen_e = 2 Then rstz_e = 0.25
            If stutzen_e = 3 Then rstz_e = 0.5
            ' Example: lrohr_e 2, drohr_e 50 (divided by 1000 gives 0.05), stutzen_e 1 and one
            ' kruemmer90_e give 0.02·2/0.05 + 0.1 + 0.2 = 1.1.
            zeta_e = 0.02 * lrohr_e / (drohr_e / 1000) + rstz_e + _
                     kruemmer45_e * 0.12 + kruemmer90_e * 0.2 + hosen_e * 0.4 + abzweig90_e * 1.0 + zeta_einbauten_e
            ' The outlet sum has no rstz term. Otherwise it follows the same rule as the inlet.
            zeta_a = 0.02 * lrohr_a / (drohr_a / 1000) + _
                     kruemmer45_a * 0.12 + kruemmer90_a * 0.2 + hosen_a * 0.4 + abzweig90_a * 1.0 + zeta_einbauten_a
        End If
#End Region

#Region "Anfang Berechnung - Eingabefeldkontrollen"


#Region "Durchmesser Oeffnen Schliessen 7 prozentige Hubblockierung"
        ' hubblockierung 1 finds a reduced lift that still passes qmerfblock. A_QM in "ALPHA" mode
        ' returns, in hwz_a, the factor needed for the per-valve blocked flow.
        If hubblockierung = 1 Then
            ' Berechnung mit prozentualer Hubblockierung ( kleine Querschnitte )
            BerechnenAllgemein.A_QM(TW, Info, "ALPHA", qmerfblock / anzahl_ventile, wh_1v, wh_2v, hwz_a, wh_3v, wh_4v, wh_5v, wh_6v, wh_7v, skb, whCountNodes1, regelwerk, sortiment, medium_art, ks, pv, g_fluess, visko, kb, kc, a0api_zoll, ind31, kd, ke, a0ist_zoll, ind32, sm2p1pw_gewaehlt, sm2p1pw_min, pe_min, zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te, zeta_a, drohr_a, ind, pansprech, pberechnen, peigengegendruck, peigengegendruck_status, formel, rechen_art_ad, rechen_art_ad_was_kopie, fehler, sm2q2ktht_re, lopt)
            ' Every A_QM failure from here on is first reported through A_MELD and then ends the
            ' routine.
            If fehler > 0 Then
                BerechnenAllgemein.A_MELD(TW, fehler, 3E+33, 3E+33, 3E+33, "")
                GoTo 11111
            End If

            ' For regelwerk strings starting with "API 520", hwz_a is multiplied by kd/kb before
            ' it is turned into a lift.
            If Mid(regelwerk, 1, 7) = "API 520" Then
                hwz_a = hwz_a * kd / kb
            End If

            ' Mode 2 of SM_HUB is called here with hwz_a and yields dn. Media 1–3 use the "G"
            ' branch and medium 4 uses "F".
            If medium_art = 1 Then
                SM_HUB("G", 2, dn, hwz_a, ka, kbe)
            End If
            If medium_art = 2 Then
                SM_HUB("G", 2, dn, hwz_a, ka, kbe)
            End If
            If medium_art = 3 Then
                SM_HUB("G", 2, dn, hwz_a, ka, kbe)
            End If
            If medium_art = 4 Then
                SM_HUB("F", 2, dn, hwz_a, ka, kbe)
            End If
            ' Two-phase flow has no single factor to invert, so the lift is searched. It is
            ' lowered from ka towards 0 in 0.01 mm steps, and capacity is recomputed at each step.
            If medium_art = 6 Then
                Dim Increment As Single = 0.01
                ' HubblockInMM is the loop variable, so the ByRef output is overwritten on every
                ' step.
                For HubblockInMM = ka To 0 Step -Increment
                    dn = HubblockInMM / kbe
                    SM_HUB("G", 1, dn, hwz_a, ka, kbe)
                    ' kb is scaled by the same ratio as kd, which keeps kb/kd constant. For
                    ' example, kb 0.9 and kd 0.8 with a new hwz_a of 0.4 become kb 0.45 and kd
                    ' 0.4. The next line does the same for kc and ke.
                    kb = kb * hwz_a / kd : kd = hwz_a
                    SM_HUB("F", 1, dn, hwz_a, ka, kbe)
                    kc = kc * hwz_a / ke : ke = hwz_a
                    ' Capacity per valve at the current trial lift, using the just-rescaled
                    ' coefficients.
                    BerechnenAllgemein.A_QM(TW, Info, "QMRECH", qmrech, wh_1v, a0, alpharech, wh_10v, wh_2v, wh_3v, wh_4v, wh_11v, skb, whCountNodes1, regelwerk, sortiment, medium_art, ks, pv, g_fluess, visko, kb, kc, a0api_zoll, ind31, kd, ke, a0ist_zoll, ind32, sm2p1pw_gewaehlt, sm2p1pw_min, pe_min, zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te, zeta_a, drohr_a, ind, pansprech, pberechnen, peigengegendruck, peigengegendruck_status, formel, rechen_art_ad, rechen_art_ad_was_kopie, fehler, sm2q2ktht_re, lopt)
                    If fehler > 0 Then
                        BerechnenAllgemein.A_MELD(TW, fehler, 3E+33, 3E+33, 3E+33, "")
                        GoTo 11111
                    End If

                    ' The first step whose total capacity falls below qmerfblock is one step too
                    ' small. dn is therefore raised back by 0.01 mm, the coefficients are
                    ' recomputed for that lift, and the search stops.
                    If anzahl_ventile * qmrech < qmerfblock Then
                        dn = dn + Increment / kbe
                        SM_HUB("G", 1, dn, hwz_a, ka, kbe)
                        kb = kb * hwz_a / kd : kd = hwz_a
                        SM_HUB("F", 1, dn, hwz_a, ka, kbe)
                        kc = kc * hwz_a / ke : ke = hwz_a
                        Exit For
                    End If
                Next HubblockInMM
            End If

            ' Converts dn back to mm for every medium. For medium 6 this is the last lift tried,
            ' or the one stepped back to.
            HubblockInMM = dn * kbe

            ' The blocked lift can never exceed the table maximum ka.
            If HubblockInMM > ka Then HubblockInMM = ka

            ' A lift below 1 mm is flagged through hubblockfehler and replaced by 1 mm. Switching
            ' hubblockierung to 2 makes the next block recompute the coefficients for that fixed 1
            ' mm lift.
            If HubblockInMM < 1 Then
                hubblockfehler = 1
                ' Fehler
                HubblockInMM = 1
                hubblockierung = 2
            Else
                ' Medium 6 already rescaled kb–ke inside the search loop, so only the other media
                ' are rescaled here.
                If medium_art <> 6 Then
                    kb = kb * hwz_a / kd : kd = hwz_a
                    kc = kc * hwz_a / ke : ke = hwz_a
                End If
            End If
        End If

#End Region

#Region "Durchmesser mit errechneter 7 prozentige Hubblockierung"
        ' hubblockierung 2 takes a given lift in mm (entered, or the 1 mm fallback above). It
        ' converts the lift to dn and uses mode 1 of SM_HUB to get hwz_a.
        If hubblockierung = 2 Then ' Zusatztest fuer prozentuale Hubblockierung
            ' Berechnung mit errechneter Hubblockierung ( grosse Querschnitte )
            dn = HubblockInMM / kbe
            If medium_art = 1 Then
                SM_HUB("G", 1, dn, hwz_a, ka, kbe)
            End If
            If medium_art = 2 Then
                SM_HUB("G", 1, dn, hwz_a, ka, kbe)
            End If
            If medium_art = 3 Then
                SM_HUB("G", 1, dn, hwz_a, ka, kbe)
            End If
            If medium_art = 4 Then
                SM_HUB("F", 1, dn, hwz_a, ka, kbe)
            End If
            ' Two-phase flow needs separate factors for the gas pair kb/kd and the liquid pair
            ' kc/ke, so SM_HUB runs once with "G" and once with "F".
            If medium_art = 6 Then
                SM_HUB("G", 1, dn, hwz_a, ka, kbe)
                kb = kb * hwz_a / kd : kd = hwz_a
                SM_HUB("F", 1, dn, hwz_a, ka, kbe)
                kc = kc * hwz_a / ke : ke = hwz_a
            End If
            ' For one-phase media a single hwz_a rescales both pairs.
            If medium_art <> 6 Then
                kb = kb * hwz_a / kd : kd = hwz_a
                kc = kc * hwz_a / ke : ke = hwz_a
            End If
        End If

#End Region

#Region "Berechnung Qmrech und a0rech"
        ' Computes the per-valve capacity qmrech, the area a0 and alpharech with whatever
        ' coefficients the lift blocking left in place.
        BerechnenAllgemein.A_QM(TW, Info, "QMRECH", qmrech, wh_1v, a0, alpharech, wh_10v, wh_2v, wh_3v, wh_4v, wh_11v, skb, whCountNodes1, regelwerk, sortiment, medium_art, ks, pv, g_fluess, visko, kb, kc, a0api_zoll, ind31, kd, ke, a0ist_zoll, ind32, sm2p1pw_gewaehlt, sm2p1pw_min, pe_min, zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te, zeta_a, drohr_a, ind, pansprech, pberechnen, peigengegendruck, peigengegendruck_status, formel, rechen_art_ad, rechen_art_ad_was_kopie, fehler, sm2q2ktht_re, lopt)

        If fehler > 0 Then
            BerechnenAllgemein.A_MELD(TW, fehler, 3E+33, 3E+33, 3E+33, "")
            GoTo 11111
        End If
#End Region

#Region "Vergleich Qmerf und Qmrech"
        ' Checked only without lift blocking. Example: qmerf 10, 2 valves with qmrech 4.5 gives a
        ' 10 % shortfall. qmrech is then raised to 5 and error 1020 is reported with 10.
        If anzahl_ventile * qmrech < qmerf And hubblockierung = 0 Then
            wh_9v = (qmerf - anzahl_ventile * qmrech) / qmerf * 100.0
            ' Rounding to two places ignores shortfalls below 0.005 %.
            If Math.Round(wh_9v, 2) <> 0 Then
                qmrech = qmerf / anzahl_ventile
                fehler = 1020
                mtex1 = wh_9v
                BerechnenAllgemein.A_MELD(TW, fehler, mtex1, 3E+33, 3E+33, "")
            End If
        End If

#End Region

#Region "3. Durchflussberechnung bei Kennwertakzeptierung"
        ' A second A_QM pass gives the effective values qmwirk, alphawirk, pewirk, pawirk, ta, nk
        ' and mk. The noise and reaction-force steps read them.
        BerechnenAllgemein.A_QM(TW, Info, "QMWIRK", qmwirk, wh_1v, wh_2v, alphawirk, pewirk, nk, mk, ta, pawirk, skb, whCountNodes1, regelwerk, sortiment, medium_art, ks, pv, g_fluess, visko, kb, kc, a0api_zoll, ind31, kd, ke, a0ist_zoll, ind32, sm2p1pw_gewaehlt, sm2p1pw_min, pe_min, zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te, zeta_a, drohr_a, ind, pansprech, pberechnen, peigengegendruck, peigengegendruck_status, formel, rechen_art_ad, rechen_art_ad_was_kopie, fehler, sm2q2ktht_re, lopt)
        If fehler > 0 Then
            BerechnenAllgemein.A_MELD(TW, fehler, 3E+33, 3E+33, 3E+33, "")
            GoTo 11111
        End If

        ' The effective per-valve flow is never reported below the required flow shared over all
        ' valves.
        If anzahl_ventile * qmwirk < qmerf Then qmwirk = qmerf / anzahl_ventile

        ' Volume flows come from mass flows: divided by z for medium_art 1, and by rho_fluess for
        ' liquid and two-phase. Other media leave qvrech and qvwirk unchanged.
        If medium_art = 1 Then
            qvrech = qmrech / z
            qvwirk = qmwirk / z
        ElseIf medium_art = 4 Or medium_art = 6 Then
            qvrech = qmrech / rho_fluess
            qvwirk = qmwirk / rho_fluess
        End If

        ' Example: ks 0.3 and qmwirk 2 give qmg 0.6 and qmfl 1.4. For other media both stay 0, and
        ' they are passed to A_Reaktionskraefte as 0.
        If medium_art = 6 Then
            qmg = (ks * qmwirk)
            qmfl = (1 - ks) * qmwirk
        End If
#End Region

#Region "Erforderlicher Ventilquerschnitt A0erf bei der Berechnungsmethode qm gegeben (nach AD2000)"
        ' rechen_art 1 sizes the required area from the required mass flow. rechen_art 2 sizes it
        ' from qmrech.
        If rechen_art = 1 Then
            If hubblockierung = 1 Then
                ' Re-reads the table so that the coefficients rescaled in place for the blocked
                ' lift are loaded again before the required area is sized.
                SM_READ(TW, meldnr, regelwerk, medium_art, sortiment, iwahl, ifeld, class_e, class_a, masse_lbs, skb, ds, pre_msg, dn_e_zoll, dn_a_zoll, baumass_a_zoll, baumass_b_zoll, baumass_c_zoll, baumass_s_zoll, ind31, a0api_zoll, ind32, a0ist_zoll, ind33, ind34, kbe, ind35, ka, kb, kc, kd, ke, _
                          kh, _
                          kf, _
                          kg, _
                          dn_e, dn_a, baumass_a, baumass_b, baumass_c, baumass_s, masse, msg_tx)

            End If
            ' If no required mass flow was entered, the total computed capacity is used instead.
            ' It is then divided back per valve.
            Dim qm_basis As Single = qmerf
            If qm_basis = 0 Then qm_basis = qmrech * anzahl_ventile
            BerechnenAllgemein.A_QM(TW, Info, "A0ERF", qm_basis / anzahl_ventile, a0erf_mm2, wh_1v, wh_2v, wh_3v, wh_4v, wh_5v, wh_6v, wh_7v, skb, whCountNodes1, regelwerk, sortiment, medium_art, ks, pv, g_fluess, visko, kb, kc, a0api_zoll, ind31, kd, ke, a0ist_zoll, ind32, sm2p1pw_gewaehlt, sm2p1pw_min, pe_min, zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te, zeta_a, drohr_a, ind, pansprech, pberechnen, peigengegendruck, peigengegendruck_status, formel, rechen_art_ad, rechen_art_ad_was_kopie, fehler, sm2q2ktht_re, lopt)
            If fehler > 0 Then
                BerechnenAllgemein.A_MELD(TW, fehler, 3E+33, 3E+33, 3E+33, "")
                GoTo 11111
            End If
            ' The required area is capped at the available area a0.
            If a0erf_mm2 > a0 Then a0erf_mm2 = a0
            ' Erforderlicher Ventilquerschnitt A0erf bei der Berechnungsmethode qv gegeben
        ElseIf rechen_art = 2 Then
            ' Same table reload for the qmrech-based sizing.
            If hubblockierung = 1 Then
                SM_READ(TW, meldnr, regelwerk, medium_art, sortiment, iwahl, ifeld, class_e, class_a, masse_lbs, skb, ds, pre_msg, dn_e_zoll, dn_a_zoll, baumass_a_zoll, baumass_b_zoll, baumass_c_zoll, baumass_s_zoll, ind31, a0api_zoll, ind32, a0ist_zoll, ind33, ind34, kbe, ind35, ka, kb, kc, kd, ke, _
                          kh, _
                          kf, _
                          kg, _
                          dn_e, dn_a, baumass_a, baumass_b, baumass_c, baumass_s, masse, msg_tx)
            End If
            ' qmrech is already a per-valve value, so it is not divided by anzahl_ventile here.
            BerechnenAllgemein.A_QM(TW, Info, "A0ERF", qmrech, a0erf_mm2, wh_1v, wh_2v, wh_3v, wh_4v, wh_5v, wh_6v, wh_7v, skb, whCountNodes1, regelwerk, sortiment, medium_art, ks, pv, g_fluess, visko, kb, kc, a0api_zoll, ind31, kd, ke, a0ist_zoll, ind32, sm2p1pw_gewaehlt, sm2p1pw_min, pe_min, zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te, zeta_a, drohr_a, ind, pansprech, pberechnen, peigengegendruck, peigengegendruck_status, formel, rechen_art_ad, rechen_art_ad_was_kopie, fehler, sm2q2ktht_re, lopt)
            If fehler > 0 Then
                BerechnenAllgemein.A_MELD(TW, fehler, 3E+33, 3E+33, 3E+33, "")
                GoTo 11111
            End If
            If a0erf_mm2 > a0 Then a0erf_mm2 = a0
        End If

#End Region

#Region "Fall 3 Kennwertakzeptierung"

        ' For the rest of the iteration, two-phase flow is treated as medium 4. The original
        ' medium and formel are kept so the next section can restore them after the A_QM calls.
        If medium_art = 6 Then
            medium_art = 4
            sm2a1MediumMerker = 6
            sm2q2FormelMerker = formel
        End If

        ' Applies the blocked-lift factor again. After the reload above, this restores the blocked
        ' values. If kd already equals hwz_a, the ratio is 1 and nothing changes.
        If hubblockierung = 1 Or hubblockierung = 2 Then
            kb = kb * hwz_a / kd : kd = hwz_a
            kc = kc * hwz_a / ke : ke = hwz_a
        End If

#End Region

#Region "SM_P2 - Druckänderung 7 Verlustdruck "
        ' Searches for the largest inlet loss zeta_e that keeps the inlet pressure loss at the 3 %
        ' target. It starts from 0 and takes steps of 1, then −0.1, then 0.01. Each time the
        ' percentage crosses 3 %, the step is divided by −10, so the search turns back with a
        ' finer step.
        If zeta_bekannt = 0 Then
            ' vorgegeben n-Schnitt der Aenderung
            wh_1s = 3 : wh_2s = 0 : wh_5s = -10 : wh_13s = 1 : wh_8s = wh_5s : wh_7s = wh_2s
            wh_3s = 0
            ' Continue Do jumps here after a crossing. The step then shrinks and reverses: 1 →
            ' −0.1 → 0.01 → −0.001.
            Do
                ' n-Schritt anpassen
                wh_8s = wh_8s / -10.0F
                ' A step of 0.001 or less ends the search, so zeta_e is found to within 0.01.
                If System.Math.Abs(wh_8s) > 0.001 Then
                    While True
                        ' Neuer zetae-wert
                        wh_7s = wh_7s + wh_8s
                        ' zeta_e feeds the A_QM call directly. A_QM returns the effective inlet
                        ' pressure in pewirk_iter.
                        zeta_e = wh_7s
                        BerechnenAllgemein.A_QM(TW, Info, "QMWIRK", wh_1v, wh_2v, wh_3v, wh_4v, pewirk_iter, wh_5v, wh_6v, wh_7v, wh_8v, skb, whCountNodes1, regelwerk, sortiment, medium_art, ks, pv, g_fluess, visko, kb, kc, a0api_zoll, ind31, kd, ke, a0ist_zoll, ind32, sm2p1pw_gewaehlt, sm2p1pw_min, pe_min, zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te, zeta_a, drohr_a, ind, pansprech, pberechnen, peigengegendruck, peigengegendruck_status, formel, rechen_art_ad, rechen_art_ad_was_kopie, fehler, sm2q2ktht_re, lopt)
                        ' A fehler of −99 from A_QM ends the search at the current zeta_e, and the
                        ' code is cleared so it does not count as an error.
                        If fehler = -99 Then
                            ' Verlassen der Routine aufgrund des Flächenvergleiches bei offenen Ventilen
                            fehler = 0
                            UTILITYDebugAusgabe(TW, "INFO : Iteration wird verlassen da der Flaechenvergleich in A_QM OK ist.", 0, 0, 0)
                            Exit While
                        End If
                        If fehler > 0 Then
                            BerechnenAllgemein.A_MELD(TW, fehler, 3E+33, 3E+33, 3E+33, "")
                            GoTo 11111
                        End If

                        ' Neuer pe und pv
                        pv_e = sm2p1pw_min - pewirk_iter
                        ' Example: sm2p1pw_min 11, pewirk_iter 10.7 and pansprech 11 give 0.3 / 10
                        ' · 100 = 3 %.
                        pv_e_prozent = pv_e / (pansprech - 1) * 100.0

                        wh_6s = pv_e_prozent
                        ' An exact hit on the target ends the search at once.
                        If wh_6s = wh_1s Then Exit While
                        If wh_13s = 1 Then
                            ' Going up past 3 %, or down below it, restarts the outer loop with
                            ' the next step size.
                            If wh_6s > wh_1s And wh_8s > 0 Or wh_6s < wh_1s And wh_8s < 0 Then Continue Do
                        Else
                            If wh_6s < wh_1s And wh_8s > 0 Or wh_6s > wh_1s And wh_8s < 0 Then Continue Do
                        End If
                        ' Only steps that do not cross the target are counted. More than 1000 of
                        ' them in total end the routine with error 3013.
                        wh_3s = wh_3s + 1
                        If wh_3s > 1000 Then
                            UTILITYDebugAusgabe(TW, "Fehler : Keine Loesung der Iteration moeglich", 0, 0, 0)
                            fehler = 3013
                            BerechnenAllgemein.A_MELD(TW, fehler, 3E+33, 3E+33, 3E+33, "")
                            GoTo 11111
                        End If

                    End While
                End If
                ' Reached after an exact hit, a −99 exit or when the step has become too small.
                Exit Do
            Loop
            ' Resets zeta_bekannt, then stores the result as zeta_e_max and clears zeta_e.
            zeta_bekannt = 0
            zeta_e_max = zeta_e

            zeta_e = 0
            ' Inverts the 0.02·l/(d/1000) pipe term. Example: zeta_e_max 1.1 gives le_de_max 55,
            ' and with drohr_e 50 this makes le_max 2.75.
            le_de_max = zeta_e_max / 0.02
            le_max = le_de_max * drohr_e / 1000.0
        Else
            ' With a known zeta_e, the inlet loss comes from pewirk of the QMWIRK pass, using the
            ' same percentage formula.
            pv_e = sm2p1pw_min - pewirk
            pv_e_prozent = pv_e / (pansprech - 1) * 100.0
        End If

        ' Restores two-phase medium and its formel before the force and noise steps, which handle
        ' medium 6 separately.
        If sm2a1MediumMerker = 6 Then
            medium_art = 6
            sm2a1MediumMerker = 0
            formel = sm2q2FormelMerker
        End If
#End Region

#Region "7.Psi; fe ; fa (Axiale und radiale Reaktionskraefte)"
        ' A_Reaktionskraefte returns the forces fe and fa, from the effective pressures, flows and
        ' the qmg/qmfl split. temp1 to temp12 serve only as work fields here, and the noise step
        ' overwrites temp1, temp2 and temp4.
        BerechnenAllgemein.A_Reaktionskraefte(TW, "SM_P2", medium_art, te, nk, RealGasFaktor, molmasse,
                           pewirk, mk,
                           pe_min, pgegen_kon, pgegen_var, sm2p1pw_min, qmwirk, qmg, qmfl, drohr_e, drohr_a, rho_fluess, _
                           temp1, temp5, temp6, temp4, temp7, temp8, temp9, temp10, temp11, temp12, fe, fa)
#End Region

#Region "Berechnung A_LAUT"
        ' Media 1–3 pass gas specific volumes at inlet (temp1) and outlet (temp2) from the
        ' ideal-gas relation. The numerator is 8314.3 · T · RealGasFaktor and the denominator is
        ' molmasse · p · 100000.
        If medium_art = 1 Or medium_art = 2 Or medium_art = 3 Then
            ' Example: te 300, RealGasFaktor 1, molmasse 29 and pewirk 10 give 8314.3·300 /
            ' (29·10·100000) ≈ 0.086.
            temp1 = 8314.3 * te * RealGasFaktor / (molmasse * pewirk * 100000.0)
            temp2 = 8314.3 * ta * RealGasFaktor / (molmasse * pawirk * 100000.0)
            temp3 = "G"
            BerechnenAllgemein.A_LAUT(TW, medium_art, temp3, pv, pewirk, pawirk, isex, drohr_a, drohr_e, pansprech, qmwirk, temp2, temp1, temp4, te, molmasse, lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000, lwa500, lwa1000, lwa2000, lwa4000, lwa8000, lwaa, lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000, lpaa, lp30, lp1, pwl, pslr, lp30At, lp1At)
        ElseIf medium_art = 4 Then
            ' For liquids, both inlet and outlet volume are 1/rho_fluess.
            temp1 = 1.0 / rho_fluess
            temp2 = 1.0 / rho_fluess
            temp3 = "F"
            BerechnenAllgemein.A_LAUT(TW, medium_art, temp3, pv, pewirk, pawirk, isex, drohr_a, drohr_e, pansprech, qmwirk, temp2, temp1, temp4, te, molmasse, lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000, lwa500, lwa1000, lwa2000, lwa4000, lwa8000, lwaa, lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000, lpaa, lp30, lp1, pwl, pslr, lp30At, lp1At)
        ElseIf medium_art = 6 Then
            ' Two-phase noise is computed separately for the gas share and the liquid share. A
            ' share with no flow is skipped, and its lpaa is set to 0.
            If qmg > 0 Then
                temp1 = 1.0 / rho_fluess
                temp2 = 8314.3 * ta * RealGasFaktor / (molmasse * pawirk * 100000.0)
                temp3 = "G"
                BerechnenAllgemein.A_LAUT(TW, medium_art, temp3, pv, pewirk, pawirk, isex, drohr_a, drohr_e, pansprech, qmg, temp2, temp1, temp4, te, molmasse, lwi_g, lwi500_g, lwi1000_g, lwi2000_g, lwi4000_g, lwi8000_g, lwa500_g, lwa1000_g, lwa2000_g, lwa4000_g, lwa8000_g, lwaa_g, lwaa500_g, lwaa1000_g, lwaa2000_g, lwaa4000_g, lwaa8000_g, lpaa_g, lp30_g, lp1_g, pwl_g, pslr_g, lp30At_g, lp1At_g)
            Else
                lpaa_g = 0
            End If

            If qmfl > 0 Then
                temp1 = 1.0 / rho_fluess
                temp2 = 1.0 / rho_fluess
                temp3 = "F"
                BerechnenAllgemein.A_LAUT(TW, medium_art, temp3, pv, pewirk, pawirk, isex, drohr_a, drohr_e, pansprech, qmfl, temp2, temp1, temp4, te, molmasse, lwi_f, lwi500_f, lwi1000_f, lwi2000_f, lwi4000_f, lwi8000_f, lwa500_f, lwa1000_f, lwa2000_f, lwa4000_f, lwa8000_f, lwaa_f, lwaa500_f, lwaa1000_f, lwaa2000_f, lwaa4000_f, lwaa8000_f, lpaa_f, lp30_f, lp1_f, pwl_f, pslr_f, lp30At_f, lp1At_f)
            Else
                lpaa_f = 0
            End If

            ' The louder share, judged by lpaa, supplies all noise outputs, and a tie goes to gas.
            ' If both shares have no flow, the gas set, still at its initial zeros, is copied.
            If lpaa_g >= lpaa_f Then
                lwi = lwi_g
                lwi500 = lwi500_g
                lwi1000 = lwi1000_g
                lwi2000 = lwi2000_g
                lwi4000 = lwi4000_g
                lwi8000 = lwi8000_g
                lwa500 = lwa500_g
                lwa1000 = lwa1000_g
                lwa2000 = lwa2000_g
                lwa4000 = lwa4000_g
                lwa8000 = lwa8000_g
                lwaa = lwaa_g
                lwaa500 = lwaa500_g
                lwaa1000 = lwaa1000_g
                lwaa2000 = lwaa2000_g
                lwaa4000 = lwaa4000_g
                lwaa8000 = lwaa8000_g
                lpaa = lpaa_g
                lp30 = lp30_g
                lp1 = lp1_g
                pwl = pwl_g
                pslr = pslr_g
                lp30At = lp30At_g
                lp1At = lp1At_g
            Else
                lwi = lwi_f
                lwi500 = lwi500_f
                lwi1000 = lwi1000_f
                lwi2000 = lwi2000_f
                lwi4000 = lwi4000_f
                lwi8000 = lwi8000_f
                lwa500 = lwa500_f
                lwa1000 = lwa1000_f
                lwa2000 = lwa2000_f
                lwa4000 = lwa4000_f
                lwa8000 = lwa8000_f
                lwaa = lwaa_f
                lwaa500 = lwaa500_f
                lwaa1000 = lwaa1000_f
                lwaa2000 = lwaa2000_f
                lwaa4000 = lwaa4000_f
                lwaa8000 = lwaa8000_f
                lpaa = lpaa_f
                lp30 = lp30_f
                lp1 = lp1_f
                pwl = pwl_f
                pslr = pslr_f
                lp30At = lp30At_f
                lp1At = lp1At_f
            End If
        End If
#End Region

#Region "Sonderteil"

        ' Only for sortiment 3, 4, 5 or 13 under regelwerk starting with "AD A2", "TRD 421" or "EN
        ' 4126". Here pansprech is compared with the table limits kf and kg.
        If sortiment = 3 Or sortiment = 4 Or sortiment = 5 Or sortiment = 13 Then
            If Mid(regelwerk, 1, 5) = "AD A2" _
            Or Mid(regelwerk, 1, 7) = "TRD 421" _
            Or Mid(regelwerk, 1, 7) = "EN 4126" _
            Then
                ' Konstruktionsdruck
                If pansprech < kf Then
                    ' Errors 1026 and 1027 are reported with the limit value, but the routine
                    ' carries on to the end instead of jumping out.
                    fehler = 1026
                    mtex1 = kf
                    BerechnenAllgemein.A_MELD(TW, fehler, mtex1, 3E+33, 3E+33, "")
                End If
                ' Konstruktionsdruck
                If pansprech > kg Then
                    fehler = 1027
                    mtex1 = kg
                    BerechnenAllgemein.A_MELD(TW, fehler, mtex1, 3E+33, 3E+33, "")
                End If
            End If
        End If

#End Region

#End Region


11111:

        ' Ende der Routine, Ruecksprung
        UTILITYDebugAusgabe(TW, "Ende SM_P2:" & Now, 1, 1, 0)
        ' Closing trace call, reached both on normal completion and from every jump to 11111.
        UTILITYDebugAusgabe(TW, "", 0, 0, -1)

    End Sub
#End Region


End Module
