' Runs one sizing and check pass for the valve held in VP_SEP(1) and returns every result through
' ByRef parameters; Imports System.Math lets Abs and Round be written unqualified. The pass first
' zeroes the shared BerechnenAllgemein formula fields, then works out pressures and flows with
' A_CAL1, table data with SEP_READ and pressure–temperature limits with SEP_PMAX_B16_5. Next it
' derives the inlet and outlet resistance coefficients and, if lift is restricted, rescales the kv
' values from SEP_HUB. Only then does it call A_QM in its QMRECH, QMWIRK and A0ERF modes, because
' each mode reads the kv values as they stand at that point. Reaction forces and noise (A_LAUT)
' follow. Any positive fehler is reported through A_MELD (the A_CAL1 check excepted) and jumps to
' fehlerhier.
Imports System.Math
Partial Module P0100_SEPBerechnen

    ''' <summary>
    ''' Nearly every parameter is ByRef, so inputs and results share one list and some inputs are
    ''' changed in place. qmerfblock and qverfblock are divided by 3600, hubblockierung can switch
    ''' from 1 to 2, HubblockInMM is overwritten and zeta_bekannt and zeta_e are reset. A caller
    ''' that reuses these variables for a second call therefore gets different inputs. A positive
    ''' fehler on return marks an aborted pass.
    ''' </summary>
    Private Sub SEP_P2(ByVal TW As TextWriterTraceListener, ByVal Info() As String,
                                     ByRef fehler As Int32, ByRef Hubblockfehler As Int32,
                                     ByRef anzahl_ventile As Single, ByRef ventiltyp As String, ByRef ds_e As String, ByRef ds_a As String, ByRef skb As String,
                                     ByRef iwahl As Int32, ByRef ifeld As Int32, ByRef hubblockierung As Int32,
                                     ByRef qmerfblock As Single, ByRef qverfblock As Single, ByRef HubblockInMM As Single,
                                     ByRef medium_art As Single,
                                     ByRef te_design As Single, ByRef ta_design As Single,
                                     ByRef pe_design As Single, ByRef pa_design As Single,
                                     ByRef sortiment As Single, ByRef regelwerk As String,
                                     ByRef rechen_art As Single, ByRef rechen_art_ad As Single, ByRef rechen_art_ad_was As Single,
                                     ByRef pansprech As Single, ByRef pberechnen As Single, ByRef peigengegendruck As Single,
                                     ByRef pgegen_kon As Single, ByRef pgegen_var As Single,
                                     ByRef te As Single, ByRef qmerf As Single, ByRef qverf As Single,
                                     ByRef molmasse As Single, ByRef MolaresNormvolumen As Single, ByRef isex As Single, ByRef RealGasFaktor As Single,
                                     ByRef g_gas As Single, ByRef g_fluess As Single, ByRef rho_fluess As Single, ByRef visko As Single, ByRef visko_einheit As String,
                                     ByRef zeta_bekannt As Single,
                                     ByRef drohr_e_eingabe As Single, ByRef drohr_a_eingabe As Single,
                                     ByRef drohr_e As Single, ByRef lrohr_e As Single, ByRef stutzen_e As Single, ByRef kruemmer45_e As Single, ByRef kruemmer90_e As Single, ByRef hosen_e As Single, ByRef abzweig90_e As Single, ByRef zeta_einbauten_e As Single,
                                     ByRef drohr_a As Single, ByRef lrohr_a As Single, ByRef kruemmer45_a As Single, ByRef kruemmer90_a As Single, ByRef hosen_a As Single, ByRef abzweig90_a As Single, ByRef zeta_einbauten_a As Single,
                                     ByRef overpressure As Single, ByRef overpressurebar As Single, ByRef pv As Single,
                                     ByRef qmrech As Single, ByRef qvrech As Single,
                                     ByRef a0 As Single, ByRef a0erf_mm2 As Single,
                                     ByRef dn_e As Single, ByRef dn_a As Single, ByRef dn_e_zoll As Single, ByRef dn_a_zoll As Single, ByRef class_e As Single, ByRef class_a As Single, ByRef baumass_a As Single, ByRef baumass_as As Single, ByRef baumass_b As Single, ByRef baumass_bs As Single, ByRef baumass_h1 As Single, ByRef masse As Single,
                                     ByRef alpharech As Single, ByRef qmwirk As Single, ByRef qvwirk As Single, ByRef alphawirk As Single, ByRef pewirk As Single,
                                     ByRef zeta_e_max As Single, ByRef le_de_max As Single, ByRef le_max As Single,
                                     ByRef pawirk As Single, ByRef fe As Single, ByRef fa As Single, ByRef lwaa As Single, ByRef lpaa As Single, ByRef lwi As Single,
                                     ByRef lwi500 As Single, ByRef lwi1000 As Single, ByRef lwi2000 As Single, ByRef lwi4000 As Single, ByRef lwi8000 As Single,
                                     ByRef lwa500 As Single, ByRef lwa1000 As Single, ByRef lwa2000 As Single, ByRef lwa4000 As Single, ByRef lwa8000 As Single,
                                     ByRef lwaa500 As Single, ByRef lwaa1000 As Single, ByRef lwaa2000 As Single, ByRef lwaa4000 As Single, ByRef lwaa8000 As Single,
                                     ByRef lp30 As Single, ByRef lp1 As Single, ByRef pwl As Single, ByRef pslr As Single,
                                     ByRef pv_e As Single, ByRef pv_e_prozent As Single, ByRef te_sattdampf As Single,
                                     ByRef zeta_e As Single, ByRef zeta_a As Single,
                                     ByRef ta As Single, ByRef formel As Single, ByRef pamax_b_20 As Single,
                                     ByRef peigengegendruck_status As Int32,
                                     ByRef a0api_zoll As Single, ByRef a0ist_zoll As Single,
                                     ByRef VentilDurchFlaechenvergleich As Int32,
                                     ByRef lp30At As Single, ByRef lp1At As Single, ByRef d0ist As Single)

        ' dn is a lift ratio: the lift in the same unit as hub_max, divided by d0ist; df carries
        ' the SEP_HUB result that the kv values are scaled by.
        Dim dn As Single
        Dim x As Single
        Dim y As Single
        Dim z As Single
        Dim df As Single
        Dim ds As Single
        Dim dt As Single
        Dim as1 As Single

        ' Receive values from the zeta search and the A0ERF calls; only pe_iter is read
        ' afterwards.
        Dim pe_iter As Single
        Dim ds_iter As Single
        Dim df_iter As Single
        Dim ta_iter As Single
        Dim pa_iter As Single

        Dim zeta_stutzen As Single

        ' State of the decade search for the maximum inlet coefficient: target percentage,
        ' accumulated coefficient, current step, direction flag and last measured loss.
        Dim til_t As Single
        Dim til_alt As Single
        Dim alph_diff As Single
        Dim richtung As Int32
        Dim x_alt As Single
        Dim x_neu As Single
        Dim x_ist As Single

        ' tstep is the lift decrement of the mixed-medium search; tok counts search passes without
        ' refinement and caps them at 5000.
        Dim tstep As Single
        Dim tok As Int32

        Dim dsa As Single
        Dim dfa As Single

        Dim cal1_wert1 As Single
        Dim cal1_wert2 As Single
        Dim cal1_wert3 As Single
        Dim cal1_wert4 As Single
        Dim cal1_pv As Single
        Dim cal1_wert5 As Single
        Dim cal1_wert6 As Single
        Dim cal1_wert7 As Single
        Dim cal1_wert8 As Single
        Dim cal1_wert9 As Single

        Dim read_wert1 As Single
        Dim read_wert2 As Single
        Dim read_wert3 As Single
        Dim read_wert4 As Single
        Dim read_wert5 As Single
        Dim read_wert6 As Single
        Dim read_wert7 As Single
        Dim read_wert8 As Int32
        Dim hub_max As Single

        ' kv_fluess_org and kv_gas_org are loaded by SEP_READ and serve as the base for each kv
        ' rescale; after each rescale they are replaced by the df just used, so the next rescale
        ' is relative to it.
        Dim kv_fluess As Single
        Dim kv_gas As Single
        Dim kv_fluess_org As Single
        Dim kv_gas_org As Single
        Dim a0api As Single

        Dim p_ta As Single
        Dim p_ts As Single
        Dim p_te As Single
        Dim p_tes As Single
        Dim fall As String
        Dim dn_min As String
        Dim dn_max As String
        Dim flansch_ID_e As String
        Dim flansch_ID_a As String
        ' Filled by SEP_PMAX_B16_5.
        Dim fehlerliste As String = ""
        Dim fehlerliste_pt As String = ""

        ' Passed empty into SEP_PMAX_B16_5.
        Dim V_Block As String = ""
        Dim diff As Single
        ' Percentage shortfall handed to A_MELD with error 1020.
        Dim fehler_save As Single
        Dim Stutzen_HubLast As Single
        ' Total flow used for the rechen_art = 1 area calculation.
        Dim qm_1 As Single

        ' Outputs of A_Reaktionskraefte; of the force values only reakt_kraft is passed on to
        ' A_LAUT.
        Dim xa As Single
        Dim ya As Single
        Dim za As Single
        Dim reakt_a As Single
        Dim reakt_b As Single
        Dim reakt_c As Single
        Dim reakt_d As Single
        Dim reakt_e As Single
        Dim reakt_f As Single
        Dim reakt_g As Single
        Dim reakt_kraft As Single
        Dim spez_vol_e As Single
        Dim spez_vol_a As Single


        ' Sets the shared position marker to this routine before anything else runs.
        Utility.Utility_ErrPos = "01:SEP_P2"
        Call Utility.UTILITYDebugAusgabe(TW, "Start SEP_P2:" & Now(), 1, 1, 0)
        ' The strings SEP_READ fills are set to empty first, so they are not Nothing when passed
        ' ByRef.
        fall = ""
        dn_min = ""
        dn_max = ""
        flansch_ID_e = ""
        flansch_ID_a = ""


        ' Every f1xx to f6xx field of BerechnenAllgemein is zeroed, so any field this pass does
        ' not write reads as 0 and not as a value left from an earlier valve.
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
        ' The two f650 text fields are cleared to empty strings rather than zero.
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

        ' Einstellung Info:
        Call Utility.UTILITYDebugAusgabe(TW, "////////////////////////////////////////////////////////////////////////////////", 1, 1, 0)
        ' Entry 1 of VP_SEP is the valve this pass works on; its name and running number go to the
        ' trace.
        Call Utility.UTILITYDebugAusgabe(TW, "// Gewaehltes Ventil : " & VP_SEP(1).VentilBez & " (Laufendenummer:" & VP_SEP(1).ifeld & ")", 1, 1, 0)
        Call Utility.UTILITYDebugAusgabe(TW, "////////////////////////////////////////////////////////////////////////////////", 1, 1, 0)

        ' A_CAL1 fills pv, cal1_pv, overpressure and the cal1_wert values, which are then passed
        ' unchanged to every A_QM call; cal1_pv is later also the reference pressure for the inlet
        ' loss.
        Call A_CAL1(TW, Info,
                fehler,
                regelwerk,
                pansprech, pberechnen, peigengegendruck, pgegen_kon, pgegen_var,
                cal1_wert1, cal1_wert2, cal1_wert3, pv, cal1_wert4, cal1_pv,
                overpressure, overpressurebar,
                qmerf, qverf, te,
                medium_art, molmasse, MolaresNormvolumen,
                cal1_wert5, g_gas, isex, RealGasFaktor,
                rho_fluess, g_fluess,
                rechen_art_ad, rechen_art_ad_was, cal1_wert6, cal1_wert7,
                visko, visko_einheit,
                drohr_e, lrohr_e,
                drohr_a, lrohr_a,
                cal1_wert8, cal1_wert9)
        ' An A_CAL1 error leaves at once, without the A_MELD call the later checks make.
        If fehler > 0 Then GoTo fehlerhier


        ' Cleared here so it is 1 only if this pass forces the lift to its 1.0 floor.
        Hubblockfehler = 0
        fall = "SEP"
        ' Divides the block flows in place, e.g. 7200 becomes 2; only these two block values are
        ' divided here, qmerf is used as passed.
        qmerfblock = qmerfblock / 3600
        qverfblock = qverfblock / 3600

        ' Fixed at 1 and passed to every A_QM call. SEP_READ and SEP_PMAX_B16_5 then load class,
        ' sizes, d0ist, hub_max, kv bases and pressure–temperature limits for the chosen entry.
        Stutzen_HubLast = 1


        ' DN und Klasse aus Haupttabelle auslesen
        Call SEP_READ(TW, regelwerk, medium_art, sortiment,
              iwahl, ifeld,
              class_e, class_a,
              read_wert1, skb,
              ds_e, ds_a,
              dn_e_zoll, dn_a_zoll,
              read_wert2,
              a0ist_zoll,
              d0ist,
              read_wert3, hub_max, kv_fluess_org,
              kv_gas_org, read_wert4, read_wert5,
              dn_e, dn_a,
              baumass_a, baumass_as, baumass_b, baumass_bs, baumass_h1, masse,
              dn_min, dn_max, flansch_ID_e, flansch_ID_a, read_wert6, read_wert7, read_wert8)


        ' Maximum Working Pressure PMAX_B16_5 / Pressure Temperature PT_B16_5
        Call SEP_PMAX_B16_5(TW, V_Block, te,
                                          class_e, class_a,
                                          te_design, ta_design,
                                          p_te, p_tes, p_ta, p_ts,
                                          fehlerliste, fehlerliste_pt)


        ' Druckverlust Eintrittseite:
        ' Wenn der Widerstandsbeiwert bekannt ist über Eingabe:
        If zeta_bekannt = 0 Then
            ' Unknown resistances: pipe diameters default to the table sizes and both coefficients
            ' start at 0; the inlet value is found by the search further down.
            drohr_e = dn_e
            zeta_e = 0
            drohr_a = dn_a
            zeta_a = 0
        ElseIf zeta_bekannt = 1 Then
            ' A zero flag means no diameter was entered, so the table size is used; otherwise the
            ' passed drohr_e or drohr_a stays.
            If drohr_e_eingabe = 0 Then
                drohr_e = dn_e
            End If
            If drohr_a_eingabe = 0 Then
                drohr_a = dn_a
            End If
            ' Nozzle codes 0 to 3 map to 0, 0.1, 0.25 and 0.5; any other code leaves zeta_stutzen
            ' at its default of 0, since the Dim has no initializer.
            If stutzen_e = 0 Then
                zeta_stutzen = 0
            End If
            If stutzen_e = 1 Then
                zeta_stutzen = 0.1
            End If
            If stutzen_e = 2 Then
                zeta_stutzen = 0.25
            End If
            If stutzen_e = 3 Then
                zeta_stutzen = 0.5
            End If
            ' Pipe friction 0.02·L/D plus fittings, with drohr_e divided by 1000 to match
            ' lrohr_e's unit. Example: lrohr_e 0.5, drohr_e 50, nozzle code 1 and one 90° bend
            ' give 0.2 + 0.1 + 0.2 = 0.5. A drohr_e of 0 would make the friction term infinite.
            zeta_e = 0.02 * lrohr_e / (drohr_e / 1000) + zeta_stutzen + 0.12 * kruemmer45_e + 0.2 * kruemmer90_e + 0.4 * hosen_e + 1.0 * abzweig90_e + zeta_einbauten_e
            ' Same form for the outlet but without a nozzle term, using drohr_a.
            zeta_a = 0.02 * lrohr_a / (drohr_a / 1000) + 0.12 * kruemmer45_a + 0.2 * kruemmer90_a + 0.4 * hosen_a + 1.0 * abzweig90_a + zeta_einbauten_a
        End If

        ' Berechnung df und Hubblockierung 3.22
        If hubblockierung = 1 Then

            '******************************************************************************************************
            ' Hubblockierung 3.22 : Ermittle den erf. Querschnitt ALPHA einer (effektiven) Federbelasteten-Einheit
            Call Utility.UTILITYDebugAusgabe(TW, "Hubblockierung:ALPHA (hubblockierung = 1)", 0, 0, 0)
            ' Lift restriction: A_QM in ALPHA mode gets the per-valve block flow and leaves in df
            ' the value passed on to SEP_HUB; anzahl_ventile must not be 0.
            Call A_QM(TW, Info,
                             "ALPHA", qmerfblock / anzahl_ventile, x, y, df, z, as1, ds_iter, df_iter, ta_iter, skb,
                             fall, regelwerk, sortiment,
                             medium_art, cal1_wert6, pv, g_fluess, visko,
                             kv_fluess, kv_gas, a0api_zoll, a0api, kv_fluess_org, kv_gas_org, a0ist_zoll, read_wert2,
                             cal1_wert4, cal1_pv, cal1_wert3,
                             zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te,
                             zeta_a, drohr_a,
                             Stutzen_HubLast, pansprech, pberechnen, peigengegendruck, peigengegendruck_status, formel, rechen_art_ad, cal1_wert7, fehler, cal1_wert8, cal1_wert9)
            If fehler > 0 Then
                Call A_MELD(TW, fehler)
                GoTo fehlerhier
            End If


            ' Only regelwerk values whose first seven characters are "API 520" rescale df by the
            ' ratio of the kv base to the current kv before the lift lookup.
            If Mid(regelwerk, 1, 7) = "API 520" Then
                df = df * kv_fluess_org / kv_fluess
            End If
            ' Media 1, 2 and 3 all use the "G" curve and medium 4 the "F" curve, in mode 2, which
            ' sets dn used below. For media outside 1 to 4 and 6 no lookup runs, dn keeps its
            ' default 0, and the lift falls under 1 further on.
            If medium_art = 1 Then 'G
                Call SEP_HUB(TW, "G", 2, dn, df, hub_max, d0ist)
            End If
            If medium_art = 2 Then 'S
                Call SEP_HUB(TW, "G", 2, dn, df, hub_max, d0ist)
            End If
            If medium_art = 3 Then 'D
                Call SEP_HUB(TW, "G", 2, dn, df, hub_max, d0ist)
            End If
            If medium_art = 4 Then 'F
                Call SEP_HUB(TW, "F", 2, dn, df, hub_max, d0ist)
            End If
            If medium_art = 6 Then 'GF
                '******************************************************************************************************
                ' Hubblockierung Iteration mit dn startend bei dn, suche nach der einer (effektiven) Federbelasteten-Einheit mit QMRECH

                tstep = 0.01

                ' Mixed medium: steps the lift down from hub_max in 0.01 steps and recomputes the
                ' flow at each step until it falls short of the block flow.
                For HubblockInMM = hub_max To 0 Step -tstep

                    ' Converts the trial lift into dn, e.g. lift 2.5 with d0ist 25 gives 0.1.
                    dn = HubblockInMM / d0ist

                    Call SEP_HUB(TW, "G", 1, dn, df, hub_max, d0ist)
                    ' Rescale then rebase: kv 2 with base 1 and df 0.8 gives kv 1.6 and base 0.8;
                    ' a later df of 0.7 gives 1.6·0.7/0.8 = 1.4, the same as scaling the first kv
                    ' directly.
                    kv_fluess = kv_fluess * df / kv_fluess_org
                    kv_fluess_org = df
                    Call SEP_HUB(TW, "F", 1, dn, df, hub_max, d0ist)
                    kv_gas = kv_gas * df / kv_gas_org
                    kv_gas_org = df

                    Call Utility.UTILITYDebugAusgabe(TW, "Hubblockierung:QMRECH (hubblockierung = 1)(medium_art = 6)", 0, 0, 0)
                    ' Flow for one valve at the trial lift, computed from the kv values just
                    ' rescaled.
                    Call A_QM(TW, Info,
                                    "QMRECH", qmrech, x, a0, alpharech, dt, y, z, as1, ds, skb,
                                    fall, regelwerk, sortiment,
                                    medium_art, cal1_wert6, pv, g_fluess, visko,
                                    kv_fluess, kv_gas, a0api_zoll, a0api, kv_fluess_org, kv_gas_org, a0ist_zoll, read_wert2,
                                    cal1_wert4, cal1_pv, cal1_wert3,
                                    zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te,
                                    zeta_a, drohr_a,
                                    Stutzen_HubLast, pansprech, pberechnen, peigengegendruck, peigengegendruck_status, formel, rechen_art_ad, cal1_wert7, fehler, cal1_wert8, cal1_wert9)
                    If fehler > 0 Then
                        Call A_MELD(TW, fehler)
                        GoTo fehlerhier
                    End If

                    ' The first lift that falls short is undone by one step. For example, if lift
                    ' 1.20 is too low, dn is moved back to 1.21/d0ist, the kv values are rescaled
                    ' there and the loop ends. If no lift falls short, dn keeps the last trial
                    ' value.
                    If anzahl_ventile * qmrech < qmerfblock Then
                        dn = dn + tstep / d0ist
                        Call SEP_HUB(TW, "G", 1, dn, df, hub_max, d0ist)
                        kv_fluess = kv_fluess * df / kv_fluess_org
                        kv_fluess_org = df
                        Call SEP_HUB(TW, "F", 1, dn, df, hub_max, d0ist)
                        kv_gas = kv_gas * df / kv_gas_org
                        kv_gas_org = df
                        Exit For
                    End If

                Next
                '******************************************************************************************************

            End If
            ' Turns dn back into a lift and caps it at the table maximum.
            HubblockInMM = dn * d0ist
            If HubblockInMM > hub_max Then
                HubblockInMM = hub_max
            End If

            ' A lift under 1 is flagged, set to 1 and switched to mode 2, so the next block
            ' recomputes kv at that lift; hubblockierung is ByRef, so the caller sees 2.
            If HubblockInMM < 1 Then
                Hubblockfehler = 1
                HubblockInMM = 1
                hubblockierung = 2
                ' KV-Berechnung mit theoretischem Hub 1.0mm
            Else
                ' Other media apply the df from their single mode-2 lookup once; the mixed medium
                ' has already rescaled in its loop.
                If medium_art <> 6 Then
                    kv_fluess = kv_fluess * df / kv_fluess_org
                    kv_fluess_org = df
                    kv_gas = kv_gas * df / kv_gas_org
                    kv_gas_org = df
                End If
            End If

        End If

        ' Differenzierung Qmrech
        ' Berechnung df_mbar und Hubblockierung 3.23 ENDE
        ' KV-Berechnung mit theoretischer Hub des Ventiles
        If hubblockierung = 2 Then
            ' Fixed lift: from HubblockInMM as passed, or from the 1.0 floor above. E.g. lift 1
            ' with d0ist 20 gives dn 0.05, and the mode-1 lookup then gives df.
            dn = HubblockInMM / d0ist
            If medium_art = 1 Then 'G
                Call SEP_HUB(TW, "G", 1, dn, df, hub_max, d0ist)
            End If
            If medium_art = 2 Then 'S
                Call SEP_HUB(TW, "G", 1, dn, df, hub_max, d0ist)
            End If
            If medium_art = 3 Then 'D
                Call SEP_HUB(TW, "G", 1, dn, df, hub_max, d0ist)
            End If
            If medium_art = 4 Then 'F
                Call SEP_HUB(TW, "F", 1, dn, df, hub_max, d0ist)
            End If
            ' Mixed medium takes a separate df from each curve, rescaling one kv after each
            ' lookup.
            If medium_art = 6 Then
                Call SEP_HUB(TW, "G", 1, dn, df, hub_max, d0ist)
                kv_fluess = kv_fluess * df / kv_fluess_org
                kv_fluess_org = df
                Call SEP_HUB(TW, "F", 1, dn, df, hub_max, d0ist)
                kv_gas = kv_gas * df / kv_gas_org
                kv_gas_org = df
            End If
            ' Other media scale both kv values by the same df.
            If medium_art <> 6 Then
                kv_fluess = kv_fluess * df / kv_fluess_org
                kv_fluess_org = df
                kv_gas = kv_gas * df / kv_gas_org
                kv_gas_org = df
            End If
        End If

        ' QMRECH mode sets the per-valve qmrech, a0 and alpharech from the kv values as they now
        ' stand; it runs whether or not lift is restricted.
        Call Utility.UTILITYDebugAusgabe(TW, "Massenstroeme:QMRECH", 0, 0, 0)
        ' Rechengroessen
        Call A_QM(TW, Info,
               "QMRECH", qmrech, x, a0, alpharech, dt, y, z, as1, ds, skb,
               fall, regelwerk, sortiment,
               medium_art, cal1_wert6, pv, g_fluess, visko,
               kv_fluess, kv_gas, a0api_zoll, a0api, kv_fluess_org, kv_gas_org, a0ist_zoll, read_wert2,
               cal1_wert4, cal1_pv, cal1_wert3,
               zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te,
               zeta_a, drohr_a,
               Stutzen_HubLast, pansprech, pberechnen, peigengegendruck, peigengegendruck_status, formel, rechen_art_ad, cal1_wert7, fehler, cal1_wert8, cal1_wert9)
        ' Same pattern after each A_QM call: report through A_MELD and skip to the common exit.
        If fehler > 0 Then
            Call A_MELD(TW, fehler)
            GoTo fehlerhier
        End If

        ' Flaechenvergleich rechnerisch erf. und gewaehlter der Qm
        If anzahl_ventile * qmrech < qmerf And hubblockierung = 0 Then
            '1.3.1 Grundeinstellung falls erforderliche Durchflussmenge nur mit zu Klein gewähltem Ventilquerschnitt erfüllt werden kann, wird das minimal erforderliche Ventil mit nachfolgender Fehlermeldung ausgewählt
            diff = ((qmerf - anzahl_ventile * qmrech) / qmerf) * 100
            ' Only without lift restriction: shortfall in percent, e.g. qmerf 1000 and two valves
            ' at 450 give 10. Rounding to two places ignores shortfalls under about 0.005 %. A
            ' real shortfall sets qmrech to the required share (500) and reports 1020 with the
            ' percentage, without leaving the routine.
            If Round(diff, 2) <> 0 Then
                qmrech = qmerf / anzahl_ventile
                fehler = 1020
                fehler_save = diff
                Call A_MELD(TW, fehler, fehler_save)
            End If
        End If


        ' QMWIRK mode gives the working flow, alphawirk, inlet and outlet pressures pewirk and
        ' pawirk, dsa, dfa and ta at the coefficients fixed above.
        Call Utility.UTILITYDebugAusgabe(TW, "Massenstroeme:QMWIRK", 0, 0, 0)
        ' Rechengroessen
        Call A_QM(TW, Info,
               "QMWIRK", qmwirk, x, y, alphawirk, pewirk, dsa, dfa, ta, pawirk, skb,
               fall, regelwerk, sortiment,
               medium_art, cal1_wert6, pv, g_fluess, visko,
               kv_fluess, kv_gas, a0api_zoll, a0api, kv_fluess_org, kv_gas_org, a0ist_zoll, read_wert2,
               cal1_wert4, cal1_pv, cal1_wert3,
               zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te,
               zeta_a, drohr_a,
               Stutzen_HubLast, pansprech, pberechnen, peigengegendruck, peigengegendruck_status,
               formel, rechen_art_ad, cal1_wert7, fehler, cal1_wert8, cal1_wert9)
        ' Reports and leaves on a positive fehler from QMWIRK.
        If fehler > 0 Then
            Call A_MELD(TW, fehler)
            GoTo fehlerhier
        End If

        '1.3.1 Grundeinstellung falls erforderliche Durchflussmenge nur mit zu Klein gewähltem Ventilquerschnitt erfüllt werden kann, wird das minimal erforderliche Ventil mit nachfolgender Fehlermeldung ausgewählt
        If anzahl_ventile * qmwirk < qmerf Then
            ' Working flow is raised to at least the required per-valve share (e.g. 480 becomes
            ' 500 for qmerf 1000 and two valves), with no message and regardless of lift
            ' restriction.
            qmwirk = qmerf / anzahl_ventile
        End If


        ' Auslegung/Nachrechnen:
        If rechen_art = 1 Then
            ' Design mode takes the required total; if it is 0, the valves' own total capacity is
            ' used, e.g. two valves at 300 give 600, 300 per valve.
            qm_1 = qmerf
            If qm_1 = 0 Then qm_1 = anzahl_ventile * qmrech
            '**************************************************************************
            Call Utility.UTILITYDebugAusgabe(TW, "Erforderlicher Querschnitt:A0ERF (rechen_art = 1)", 0, 0, 0)
            ' A0ERF mode returns the area needed for that per-valve flow in a0erf_mm2.
            Call A_QM(TW, Info,
                         "A0ERF", qm_1 / anzahl_ventile, a0erf_mm2, x, y, z, as1, ds_iter, df_iter, ta_iter, skb,
                         fall, regelwerk, sortiment,
                         medium_art, cal1_wert6, pv, g_fluess, visko,
                         kv_fluess, kv_gas, a0api_zoll, a0api, kv_fluess_org, kv_gas_org, a0ist_zoll, read_wert2,
                         cal1_wert4, cal1_pv, cal1_wert3,
                         zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te,
                         zeta_a, drohr_a,
                         Stutzen_HubLast, pansprech, pberechnen, peigengegendruck, peigengegendruck_status, formel, rechen_art_ad, cal1_wert7, fehler, cal1_wert8, cal1_wert9)
            If fehler > 0 Then
                Call A_MELD(TW, fehler)
                GoTo fehlerhier
            End If
            ' The required area is capped at the area a0 found by QMRECH.
            If a0erf_mm2 > a0 Then
                a0erf_mm2 = a0
            End If
        ElseIf rechen_art = 2 Then
            '**************************************************************************
            Call Utility.UTILITYDebugAusgabe(TW, "Erforderlicher Querschnitt:A0ERF (rechen_art = 2)", 0, 0, 0)
            ' Check mode sizes the area for qmrech, which is already per valve; any rechen_art
            ' other than 1 or 2 leaves a0erf_mm2 as passed.
            Call A_QM(TW, Info,
                         "A0ERF", qmrech, a0erf_mm2, x, y, z, as1, ds_iter, df_iter, ta_iter, skb,
                         fall, regelwerk, sortiment,
                         medium_art, cal1_wert6, pv, g_fluess, visko,
                         kv_fluess, kv_gas, a0api_zoll, a0api, kv_fluess_org, kv_gas_org, a0ist_zoll, read_wert2,
                         cal1_wert4, cal1_pv, cal1_wert3,
                         zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te,
                         zeta_a, drohr_a,
                         Stutzen_HubLast, pansprech, pberechnen, peigengegendruck, peigengegendruck_status, formel, rechen_art_ad, cal1_wert7, fehler, cal1_wert8, cal1_wert9)
            If fehler > 0 Then
                Call A_MELD(TW, fehler)
                GoTo fehlerhier
            End If
            If a0erf_mm2 > a0 Then
                a0erf_mm2 = a0
            End If
        End If

        ' With unknown inlet resistance the largest inlet coefficient giving a 3 % inlet pressure
        ' loss is searched for; otherwise the loss is simply measured.
        If zeta_bekannt = 0 Then

            ' ********************************************************************************
            ' wenn die maximalen Widerstaende auf der Eintrittsseite unbekannt sind -> iterieren
            ' Iteration -> suchen einen Widerstandsbeiwert der zu einer lediglich noch 3% Druck-
            ' Verlust am Eintritt fuehrt
            til_t = 3    ' Vorgabewert Abweichung von 3%
            ' Decade search: the step starts at -10 and each Schritt1 divides it by -10, so steps
            ' run 1, -0.1, 0.01 and so on. The search ends when the step's magnitude reaches 0.001
            ' or less.
            til_alt = 0
            alph_diff = -10   'Vorgangsschrittweite
            ' richtung is set to 1 here and not changed in this routine, so the test at Schritt2
            ' always takes its first branch.
            richtung = 1
            x_neu = alph_diff
            x_alt = til_alt
            tok = 0

' Shrinks and reverses the step once the loss has crossed the target.
Schritt1:   x_neu = x_neu / -10

            If Abs(x_neu) <= 0.001 Then
                GoTo Schritt4
            End If

            ' Pruefe: groesser/kleiner Abbruchkriterium
Schritt2:   x_alt = x_alt + x_neu

            ' The accumulated trial value becomes the inlet coefficient seen by A_QM.
            zeta_e = x_alt

            Call Utility.UTILITYDebugAusgabe(TW, "Maximale Widerstaende Eintritt:QMWIRK", 0, 0, 0)
            ' Only pe_iter from this QMWIRK call is used; the other outputs go to scratch locals.
            Call A_QM(TW, Info,
                    "QMWIRK", x, y, z, as1, pe_iter, ds_iter, df_iter, ta_iter, pa_iter, skb,
                    fall, regelwerk, sortiment,
                    medium_art, cal1_wert6, pv, g_fluess, visko,
                    kv_fluess, kv_gas, a0api_zoll, a0api, kv_fluess_org, kv_gas_org, a0ist_zoll, read_wert2,
                    cal1_wert4, cal1_pv, cal1_wert3,
                    zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te,
                    zeta_a, drohr_a,
                    Stutzen_HubLast, pansprech, pberechnen, peigengegendruck, peigengegendruck_status, formel, rechen_art_ad, cal1_wert7, fehler, cal1_wert8, cal1_wert9)

            ' -99 means A_QM's area comparison already passes. The error is cleared,
            ' VentilDurchFlaechenvergleich is set to 1 (only this path sets it), and the current
            ' zeta_e is taken as the maximum.
            If fehler = -99 Then
                fehler = 0
                Call Utility.UTILITYDebugAusgabe(TW, "INFO : Iteration wird verlassen da der Flaechenvergleich in A_QM OK ist.", 0, 0, 0)
                VentilDurchFlaechenvergleich = 1
                GoTo Schritt4
            ElseIf fehler > 0 Then
                Call A_MELD(TW, fehler)
                GoTo fehlerhier
            End If

            ' Inlet loss as a percentage of pansprech − 1, e.g. cal1_pv 11, pe_iter 10.7 and
            ' pansprech 11 give 0.3/10·100 = 3 %; pansprech 1 would divide by zero.
            pv_e = cal1_pv - pe_iter
            pv_e_prozent = pv_e / (pansprech - 1) * 100

            'Pressurevariables
            x_ist = pv_e_prozent


            ' Hitting 3 % exactly in Single arithmetic is rare; the search normally ends on step
            ' size.
            If x_ist = til_t Then
                GoTo Schritt4
            Else
                If richtung = 1 Then
                    ' A positive step past the target, or a negative step below it, means the
                    ' target was crossed, so the step is refined. Example with loss rising with
                    ' zeta: 1 → 1.5 %, 2 → 2.8 %, 3 → 3.4 % triggers step -0.1; 2.9 → 3.1 % and
                    ' 2.8 → 2.95 % triggers step 0.01.
                    If x_ist > til_t And x_neu > 0 Or x_ist < til_t And x_neu < 0 Then
                        GoTo Schritt1
                    End If
                Else
                    If x_ist < til_t And x_neu > 0 Or x_ist > til_t And x_neu < 0 Then
                        GoTo Schritt1
                    End If
                End If
            End If
            ' Counts passes that keep the same step; more than 5000 ends the search with error
            ' 3013.
            tok = tok + 1
            If tok > 5000 Then
                Call Utility.UTILITYDebugAusgabe(TW, "Fehler : Keine Loesung der Iteration moeglich", 0, 0, 0)
                fehler = 3013
                Call A_MELD(TW, fehler)
                GoTo fehlerhier
            End If
            GoTo Schritt2


' Both search exits meet here; zeta_bekannt is returned as 0.
Schritt4:   zeta_bekannt = 0

            ' The found value is returned as zeta_e_max and zeta_e is handed back as 0.
            zeta_e_max = zeta_e
            zeta_e = 0

            ' Inverts the 0.02·L/D friction term, e.g. zeta 0.5 gives L/D 25, and with drohr_e 50
            ' a length of 25·50/1000 = 1.25 in lrohr_e's unit.
            le_de_max = zeta_e_max / 0.02
            le_max = le_de_max * drohr_e / 1000

        Else
            ' zeta_bekannt = 1

            pv_e = cal1_pv - pewirk
            ' With known resistances the loss is measured against the pewirk from QMWIRK; the
            ' formula is the same as in the search.
            pv_e_prozent = pv_e / (pansprech - 1) * 100

        End If

        ' Reaktionskraefte
        Call A_Reaktionskraefte(TW, "SEP_P2", medium_art, te, dsa, RealGasFaktor, molmasse, pewirk, dfa, cal1_wert3, pgegen_kon, pgegen_var, cal1_pv, qmwirk, xa, ya, drohr_e, drohr_a, rho_fluess, spez_vol_e, za, reakt_a, reakt_kraft, reakt_b, reakt_c, reakt_d, reakt_e, reakt_f, reakt_g, fe, fa)

        'Berechnung des spezifischen Volumens
        spez_vol_e = 8314.3 * te * RealGasFaktor / (molmasse * pewirk * 100000.0#)
        ' Real-gas specific volume v = 8314.3·T·Z/(M·p), with pressure times 100000. E.g. ta 300,
        ' Z 1, M 28.96, pawirk 1 give 2494290/2896000 ≈ 0.861; pawirk or molmasse 0 would divide
        ' by zero. Both volumes feed A_LAUT.
        spez_vol_a = 8314.3 * ta * RealGasFaktor / (molmasse * pawirk * 100000.0#)

        ' Laermberechnungen
        fall = "G"

        ' fall was changed from "SEP" to "G" just before this; A_LAUT fills all the sound-power
        ' and sound-pressure outputs from the working state.
        Call A_LAUT(TW, medium_art, fall,
                 pv, pewirk, pawirk,
                 isex, drohr_a, drohr_e,
                 pansprech, qmwirk, spez_vol_a, spez_vol_e, reakt_kraft, te, molmasse,
                 lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000,
                 lwa500, lwa1000, lwa2000, lwa4000, lwa8000,
                 lwaa, lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000, lpaa, lp30, lp1, pwl, pslr,
                 lp30At, lp1At)

' Common exit, reached both by normal completion and by every error jump; results already written
' stay in the ByRef parameters.
fehlerhier:

        ' Trace of the end, then a closing debug call with -1 as its last argument.
        Call Utility.UTILITYDebugAusgabe(TW, "Ende SEP2:" & Now(), 1, 1, 0)
        Call Utility.UTILITYDebugAusgabe(TW, "", 0, 0, -1)

    End Sub

End Module
