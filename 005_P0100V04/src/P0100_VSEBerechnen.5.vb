Partial Module P0100_VSEBerechnen

    '----------------------------------------------------------------------------------------------
    ' VSE_READ_DATEN: Tabellen für VSE_READ und VSE_HUB (P0100_VSEBerechnen.4.vb), je Zeile feste
    ' Spalten, Index 0 bleibt leer.
    ' V_Tabelle_vse0..5: 1-3 skb, 5-7 DN ein, 9-11 DN aus, 13-17 d0, 19-22 alpha Gas, 24-27 alpha
    '   Flüssigkeit, 29-31 Baureihe, 33-38 pe min, 40-45 pe max, 47-51 Hub (vse5: 47-51 und 53-56
    '   Faltenbalgdrücke, 58-61 Hub).
    ' V_Tabelle_hub: 1-4 skb, Gas 6-10/12-16/18-22/24-28, Flüssigkeit 30-34/36-40/42-46/48-52.
    ' bau_sem (VS*1-5): 1-3 DN ein, 5-8 skb, 10-12 DN aus, 14-16 Baureihe, 18-19 PN, Masse 0..5
    '   ab 21, H 45-48, Gewicht 50-53. bau_vs0 (VS*0): Masse 0..5 ab 18 (4-stellig), H 42-44,
    '   Gewicht 46-49.
    ' BEISPIELDATEN: je Baureihe zwei Musterzeilen, kein Katalog.
    '----------------------------------------------------------------------------------------------
    Public Sub VSE_READ_DATEN()
        ' Utility_ErrPos is set to "01" on entry and to "02" at the end, so whatever reads it can
        ' tell which part of the routine ran last.
        Utility_ErrPos = "01:VSE_READ_DATEN"

        ' Each table starts with an empty entry so that row 1 is the first valve, matching VSE_P1,
        ' whose ifeld starts at 1. By the column layout above, row 1 reads skb "D", DN in 025, DN
        ' out 040, d0 14.00, alpha gas 0.78, alpha liquid 0.50, series VS0, pe min 0.50, pe max
        ' 40.00 and lift 3.50.
        V_Tabelle_vse0 = New String() {"",
            "D   025 040 14.00 0.78 0.50 VS0   0.50  40.00  3.50",
            "F   032 050 22.00 0.78 0.50 VS0   0.50  40.00  5.50"}
        V_Tabelle_vse1 = New String() {"",
            "D   025 040 14.00 0.78 0.50 VS1   0.50  40.00  3.50",
            "F   032 050 22.00 0.78 0.50 VS1   0.50  40.00  5.50"}
        V_Tabelle_vse2 = New String() {"",
            "D   025 040 14.00 0.78 0.50 VS2   0.50  40.00  3.50",
            "F   032 050 22.00 0.78 0.50 VS2   0.50  40.00  5.50"}
        V_Tabelle_vse4 = New String() {"",
            "D   025 040 14.00 0.78 0.50 VS4   0.50  40.00  3.50",
            "F   032 050 22.00 0.78 0.50 VS4   0.50  40.00  5.50"}
        ' These rows are longer because of the two extra bellows pressures. For example, row 1
        ' holds 16.0 in columns 47-51, 25.0 in columns 53-56 and the lift 3.5 in columns 58-61.
        V_Tabelle_vse5 = New String() {"",
            "D   025 040 14.00 0.78 0.50 VS5   0.50  40.00  16.0 25.0  3.5",
            "F   032 050 22.00 0.78 0.50 VS5   0.50  40.00  16.0 25.0  5.5"}
        ' The lift rows put skb in columns 1-4 and then eight five-character fields. For row "D",
        ' the gas fields are 0.40, 0.15, 0.78 and 0.30, and the liquid fields are 0.30, 0.15, 0.50
        ' and 0.30.
        V_Tabelle_hub = New String() {"",
            "D     0.40  0.15  0.78  0.30  0.30  0.15  0.50  0.30",
            "F     0.40  0.15  0.78  0.30  0.30  0.15  0.50  0.30"}

        Dim i As Integer
        ' Both arrays are blanked over their full bound before filling, so slots beyond the sample
        ' rows hold "" and not values from an earlier call. The fixed indices below require
        ' bau_sem to reach at least index 8 and bau_vs0 at least index 2.
        For i = 0 To UBound(bau_sem) : bau_sem(i) = "" : Next
        For i = 0 To UBound(bau_vs0) : bau_vs0(i) = "" : Next
        ' Rows come in pairs per series, skb D and F. For row 1, DN in is 025, skb "D", DN out
        ' 040, series VS1 and PN 40. The six masses 100 to 160 lie between column 21 and column
        ' 44, then come H 400 (columns 45-48) and weight 25 (columns 50-53).
        bau_sem(1) = "025 D    040 VS1 40 100  120 130 140 150 160 400   25"
        bau_sem(2) = "032 F    050 VS1 40 110  130 140 150 160 170 450   32"
        bau_sem(3) = "025 D    040 VS2 40 100  120 130 140 150 160 400   25"
        bau_sem(4) = "032 F    050 VS2 40 110  130 140 150 160 170 450   32"
        bau_sem(5) = "025 D    040 VS4 40 100  120 130 140 150 160 400   25"
        bau_sem(6) = "032 F    050 VS4 40 110  130 140 150 160 170 450   32"
        bau_sem(7) = "025 D    040 VS5 40 100  120 130 140 150 160 400   25"
        bau_sem(8) = "032 F    050 VS5 40 110  130 140 150 160 170 450   32"
        ' In the VS0 layout each mass takes four columns from column 18. The sixth mass (" 160",
        ' columns 38-41) therefore runs directly into H "300" (columns 42-44) with no space
        ' between them, and the weight 20 sits in columns 46-49.
        bau_vs0(1) = "025 D    040 VS0  100 120 130 140 150 160300   20"
        bau_vs0(2) = "032 F    050 VS0  110 130 140 150 160 170350   28"

        Utility_ErrPos = "02:VSE_READ_DATEN"
    End Sub

    '----------------------------------------------------------------------------------------------
    ' VSE_P1: legt jedes Ventil der fünf Baureihen (iwahl 1..5 = VS*0, VS*1, VS*2, VS*4, VS*5) aus
    ' und legt das Ergebnis je Tabellenzeile in VP_VSE_0, _1, _2, _4 bzw. _5 ab. Danach wird je
    ' Baureihe Optimal auf Element 1 gesetzt: das passende Ventil ("FFF") mit der kleinsten
    ' Stückzahl, sonst das mit nur zu hohem Gegendruck ("FTF"). Ablauf wie SD_P1, Berechnung wie
    ' VSE_P2 (A_CAL1, VSE_READ, A_QM).
    '----------------------------------------------------------------------------------------------
    Private Sub VSE_P1(ByVal TW As System.Diagnostics.TextWriterTraceListener, _
               ByVal Info() As String, _
               ByRef fehler As Integer, _
               ByRef sortiment As Single, _
               ByRef regelwerk As String, _
               ByRef rechen_art As Single, _
               ByRef fire As String, _
               ByRef medium As String, _
               ByRef medium_art As Single, _
               ByRef te_design As Single, _
               ByRef ta_design As Single, _
               ByRef pe_design As Single, _
               ByRef pa_design As Single, _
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
               ByRef g_gas As Single, _
               ByRef isex As Single, _
               ByRef RealGasFaktor As Single, _
               ByRef rho_fluess As Single, _
               ByRef g_fluess As Single, _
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
               ByRef pv As Single, _
               ByRef overpressure As Single, _
               ByRef overpressurebar As Single, _
               ByRef rechen_art_ad As Single, _
               ByRef rechen_art_ad_was As Single, _
               ByRef peigengegendruck_status As Integer, _
               ByRef a0api_zoll As Single, _
               ByRef a0ist_zoll As Single)

        Dim pgegen_kon_rel, pgegen_var_rel, pgegen, pe_abs, pe_teuer As Single
        Dim masse_berechnet, dampfanteil, ad_was, qford, oa As Single
        Dim skb As String = ""
        Dim ds As String = ""
        Dim baureihe As String = ""
        Dim mat_code As String = ""
        Dim MatcodeEinsetzbar As String = ""
        Dim bild As String = ""
        Dim dn_e, dn_a, pansprech_min, pemin, pemax As Single
        Dim alpha_gas_api, alpha_fluess_api, alpha_gas_ist, alpha_fluess_ist As Single
        Dim d0ist, d0ist_zoll, a0ist, a0api, d0api, d0api_zoll, te_min, te_max, hub As Single
        Dim pfabanormal, pfabaverstaerkt, masse, baumass_H, baumass_kH, baumass_x, baumass_PN As Single
        Dim baumass_0, baumass_1, baumass_2, baumass_3, baumass_4, baumass_5, baumass_6 As Single
        Dim zeta_e, zeta_a, tsg, ityp, formel As Single
        Dim qmrech, qmwirk, u, a0, alpharech, cp, ps, wx, tx, cc, pewirk, pawirk, dv, pv_e_BAR, pv_e_PROZENT As Single
        ' kd is passed unchanged as the valve-kind code to both A_QM calls.
        Dim kd As String = "VSE"
        ' The three flags become the three letters of Passt: operating limits (pipe, temperature,
        ' pressure, inlet loss), back pressure, and material code.
        Dim k_passt, k_passt_gg, k_passt_mc As Integer
        Dim iwahl, ifeld, iopt As Integer
        Dim tabelle() As String
        Dim liste() As VentilPasstVSE

        Utility.Utility_ErrPos = "01:VSE_P1"
        UTILITYDebugAusgabe(TW, "Start VSE_P1:" & Now(), 1, 1, 0)

        ' A_CAL1 derives the shared quantities once, before any valve is looked at: pgegen,
        ' pe_abs, pe_teuer, dampfanteil, ad_was, qford and oa. Every table row then reuses these
        ' values. If A_CAL1 reports an error, no result list is touched.
        A_CAL1(TW, Info, fehler, regelwerk, pansprech, pberechnen, peigengegendruck, pgegen_kon, pgegen_var, _
               pgegen_kon_rel, pgegen_var_rel, pgegen, pv, pe_abs, pe_teuer, overpressure, overpressurebar, qmerf, qverf, te, _
               medium_art, molmasse, MolaresNormvolumen, masse_berechnet, g_gas, isex, RealGasFaktor, rho_fluess, g_fluess, _
               rechen_art_ad, rechen_art_ad_was, dampfanteil, ad_was, visko, visko_einheit, drohr_e, lrohr_e, drohr_a, lrohr_a, qford, oa)
        If fehler > 0 Then Exit Sub

        For iwahl = 1 To 5
            Select Case iwahl
                ' liste is given the array reference of VP_VSE_x, so writing liste(ifeld) fills
                ' that global list directly. Series VS*5 is passed to A_QM as ityp 3, not 5.
                Case 1 : tabelle = V_Tabelle_vse0 : liste = VP_VSE_0 : ityp = 0
                Case 2 : tabelle = V_Tabelle_vse1 : liste = VP_VSE_1 : ityp = 1
                Case 3 : tabelle = V_Tabelle_vse2 : liste = VP_VSE_2 : ityp = 2
                Case 4 : tabelle = V_Tabelle_vse4 : liste = VP_VSE_4 : ityp = 4
                Case Else : tabelle = V_Tabelle_vse5 : liste = VP_VSE_5 : ityp = 3
            End Select

            ' The bound is the smaller of the two upper bounds, so a longer table never writes
            ' past the result list and a shorter table is never read past its end. With the sample
            ' tables, ifeld runs 1 to 2.
            For ifeld = 1 To Math.Min(UBound(tabelle), UBound(liste))
                Utility.Utility_ErrPos = "02:VSE_P1"
                ' VP_VSE(1) is a scratch record. It is initialised for every row, filled step by
                ' step, and stored into liste(ifeld) at the end of the row.
                VP_VSE(1).Initialize()
                k_passt = 0 : k_passt_gg = 0 : k_passt_mc = 0

                ' VSE_READ returns the catalogue values of row ifeld of series iwahl through ByRef
                ' arguments. Among them are DN, the pressure and temperature limits, the alpha
                ' values, the areas and the material codes.
                VSE_READ(regelwerk, te, iwahl, ifeld, skb, ds, baureihe, mat_code, MatcodeEinsetzbar, _
                         dn_e, dn_a, pansprech_min, pemin, pemax, alpha_gas_api, alpha_fluess_api, alpha_gas_ist, alpha_fluess_ist, _
                         d0ist, d0ist_zoll, a0ist, a0ist_zoll, a0api, a0api_zoll, d0api, d0api_zoll, te_min, te_max, hub, _
                         pfabanormal, pfabaverstaerkt, masse, baumass_H, baumass_kH, baumass_x, baumass_PN, _
                         baumass_0, baumass_1, baumass_2, baumass_3, baumass_4, baumass_5, baumass_6, bild)

                ' Rohrleitung wie in VSE_P2
                If zeta_bekannt = 0 Then
                    ' Without known resistances, the pipes are taken at valve DN and carry no
                    ' loss. Otherwise an empty pipe input defaults to DN, and zeta sums
                    ' 0.02·L/(d/1000), the nozzle term (inlet only) and the fittings. For example,
                    ' lrohr_e 1 with drohr_e 25 gives 0.8; adding stutzen_e 2 (0.25) and one 90°
                    ' bend (0.2) gives 1.25.
                    drohr_e = dn_e : zeta_e = 0
                    drohr_a = dn_a : zeta_a = 0
                Else
                    If drohr_e_eingabe = 0 Then drohr_e = dn_e
                    If drohr_a_eingabe = 0 Then drohr_a = dn_a
                    tsg = 0
                    If stutzen_e = 1 Then tsg = 0.1
                    If stutzen_e = 2 Then tsg = 0.25
                    If stutzen_e = 3 Then tsg = 0.5
                    zeta_e = 0.02 * lrohr_e / (drohr_e / 1000) + tsg + kruemmer45_e * 0.12 + kruemmer90_e * 0.2 + _
                             hosen_e * 0.4 + abzweig90_e * 1 + zeta_einbauten_e
                    zeta_a = 0.02 * lrohr_a / (drohr_a / 1000) + kruemmer45_a * 0.12 + kruemmer90_a * 0.2 + _
                             hosen_a * 0.4 + abzweig90_a * 1 + zeta_einbauten_a
                    ' A pipe narrower than 90 % of the valve DN fails the first letter. For
                    ' example, with DN 25 a 22 pipe is flagged, because 22 < 22.5.
                    If drohr_e < 0.9 * dn_e Then VP_VSE(1).F04 = -1 : k_passt = 1
                    If drohr_a < 0.9 * dn_a Then VP_VSE(1).F05 = -1 : k_passt = 1
                End If

                ' The set pressure is checked against the catalogue's minimum set pressure and
                ' against pe max.
                If te < te_min Then VP_VSE(1).F21 = -1 : k_passt = 1
                If te > te_max Then VP_VSE(1).F22 = -1 : k_passt = 1
                If pansprech < pansprech_min Then VP_VSE(1).F02 = -1 : k_passt = 1
                If pansprech > pemax Then VP_VSE(1).F03 = -1 : k_passt = 1

                Utility.Utility_ErrPos = "03:VSE_P1"
                ' The QMRECH call yields qmrech, the rated capacity. QMWIRK runs only if QMRECH
                ' left fehler at 0. Its outputs are positional and differ from the first call: the
                ' third, fifth and ninth slots now receive ps, pewirk and pawirk.
                A_QM(TW, Info, "QMRECH", qmrech, u, a0, alpharech, cp, ps, wx, tx, cc, skb, kd, _
                     regelwerk, sortiment, medium_art, dampfanteil, pv, g_fluess, visko, alpha_gas_api, alpha_fluess_api, a0api_zoll, _
                     a0api, alpha_gas_ist, alpha_fluess_ist, a0ist_zoll, a0ist, pe_abs, pe_teuer, pgegen, _
                     zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te, _
                     zeta_a, drohr_a, ityp, pansprech, pberechnen, peigengegendruck, _
                     peigengegendruck_status, formel, rechen_art_ad, ad_was, fehler, qford, oa)
                If fehler = 0 Then
                    A_QM(TW, Info, "QMWIRK", qmwirk, u, ps, alpharech, pewirk, wx, tx, cc, pawirk, skb, kd, _
                         regelwerk, sortiment, medium_art, dampfanteil, pv, g_fluess, visko, alpha_gas_api, alpha_fluess_api, a0api_zoll, _
                         a0api, alpha_gas_ist, alpha_fluess_ist, a0ist_zoll, a0ist, pe_abs, pe_teuer, pgegen, _
                         zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te, _
                         zeta_a, drohr_a, ityp, pansprech, pberechnen, peigengegendruck, _
                         peigengegendruck_status, formel, rechen_art_ad, ad_was, fehler, qford, oa)
                End If
                ' Error 3013 is tolerated, and the row is marked F19 further down. Any other error
                ' is reported and ends the whole run, so this row, the remaining rows and every
                ' Optimal not yet set stay unwritten.
                If fehler > 0 And fehler <> 3013 Then
                    A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                    Exit Sub
                End If

                ' This is the inlet loss as a share of the set overpressure (pansprech − 1). For
                ' example, pe_teuer − pewirk = 0.3 with pansprech 11 gives 3 %. It is flagged when
                ' it reaches Global_DruckverlustAmEintritt.
                pv_e_BAR = pe_teuer - pewirk
                pv_e_PROZENT = pv_e_BAR / (pansprech - 1) * 100
                If pv_e_PROZENT >= Global_DruckverlustAmEintritt Then VP_VSE(1).F20 = -1 : k_passt = 1

                ' Gegendruck: Faltenbalg (VS*5) bis 50 %, sonst bis 15 % des Ansprechüberdrucks
                VP_VSE(1).dv_max_PROZENT = 0.15
                ' The bellows series (iwahl 5) allows a ratio up to 0.5, every other series up to
                ' 0.15.
                If iwahl = 5 Then VP_VSE(1).dv_max_PROZENT = 0.5
                ' The ratio is checked only when there is back pressure (pgegen > 1) or known
                ' resistances. For example, pawirk 2.5 and pewirk 11 give 1.5/10 = 0.15, which
                ' still passes. A ratio above the limit sets only the second letter of Passt,
                ' through F16 for bellows or F08 otherwise.
                If pgegen > 1 Or zeta_bekannt = 1 Then
                    dv = (pawirk - 1) / (pewirk - 1)
                    VP_VSE(1).dv_PROZENT = dv
                    If dv > VP_VSE(1).dv_max_PROZENT Then
                        If iwahl = 5 Then VP_VSE(1).F16 = -1 Else VP_VSE(1).F08 = -1
                        k_passt_gg = 1
                    End If
                End If

                ' InStr matches substrings, so the code passes if it appears anywhere in
                ' MatcodeEinsetzbar. A blank code always fails.
                If Trim(mat_code) = "" Or InStr(MatcodeEinsetzbar, Trim(mat_code)) = 0 Then
                    VP_VSE(1).F18 = -1 : k_passt_mc = 1
                End If

                VP_VSE(1).Stueck = 0
                ' Stueck rounds qmerf/qmrech up, unless the fraction is below 0.011, and is at
                ' least 1. For example, 1000/400 = 2.5 becomes 3.489 and then 3; 800/400 = 2
                ' becomes 2.989 and then 2; 2.005 stays 2.
                If qmrech > 0 Then VP_VSE(1).Stueck = Int(Math.Max(1, qmerf / qmrech + 0.989))
                VP_VSE(1).qmrech = qmrech
                ' qmanutz is the utilisation in percent. For example, qmerf 1000 with qmrech 400
                ' gives 250.
                If qmrech > 0 Then VP_VSE(1).qmanutz = qmerf * 100 / qmrech
                ' A letter turns "F" when its flag stayed 0, so "F" means no objection. "FFF" fits
                ' fully, and "FTF" fails only on back pressure.
                VP_VSE(1).Passt = "TTT"
                If k_passt = 0 Then Mid(VP_VSE(1).Passt, 1, 1) = "F"
                If k_passt_gg = 0 Then Mid(VP_VSE(1).Passt, 2, 1) = "F"
                If k_passt_mc = 0 Then Mid(VP_VSE(1).Passt, 3, 1) = "F"
                ' This covers error 3013, a qmanutz rejected by SingleErrorKontrolle, or no
                ' capacity. fehler is cleared so that the loop goes on, and the row is zeroed with
                ' Passt "TTT". Such a row can never be chosen as the optimum.
                If fehler = 3013 Or SingleErrorKontrolle(VP_VSE(1).qmanutz) = -1 Or qmrech <= 0 Then
                    fehler = 0
                    VP_VSE(1).Passt = "TTT"
                    VP_VSE(1).Stueck = 0
                    VP_VSE(1).qmrech = 0
                    VP_VSE(1).qmanutz = 0
                    VP_VSE(1).F19 = -1
                End If

                ' For example, baureihe "VS1", skb "D" and DN 25/40 give "VS1  D  DN 25 / 40".
                VP_VSE(1).VentilBez = Trim(baureihe) & "  " & Trim(skb) & "  DN " & dn_e & " / " & dn_a
                VP_VSE(1).baureihe = baureihe
                VP_VSE(1).skb = Trim(skb)
                VP_VSE(1).ds = ds
                VP_VSE(1).dn_e = dn_e
                VP_VSE(1).dn_a = dn_a
                VP_VSE(1).alpha_gas_ist = alpha_gas_ist
                VP_VSE(1).alpha_fluess_ist = alpha_fluess_ist
                VP_VSE(1).MatCode = mat_code
                VP_VSE(1).MatcodeEinsetzbar = MatcodeEinsetzbar
                VP_VSE(1).pansprech_BARA = pansprech
                VP_VSE(1).pansprech_min_BARA = pansprech_min
                VP_VSE(1).pemax_BARA = pemax
                VP_VSE(1).pberechnen_BARA = pberechnen
                VP_VSE(1).peigengegendruck_BARA = peigengegendruck
                VP_VSE(1).pv_e_PROZENT = pv_e_PROZENT
                VP_VSE(1).te_min_grdK = te_min
                VP_VSE(1).te_max_grdK = te_max
                VP_VSE(1).v_pgegen_kon_PROZENT = pgegen_kon_rel
                VP_VSE(1).v_pgegen_var_PROZENT = pgegen_var_rel
                VP_VSE(1).regelwerk = regelwerk
                VP_VSE(1).iSortiment = CInt(sortiment)
                VP_VSE(1).iwahl = iwahl
                VP_VSE(1).ifeld = ifeld
                ' The completed scratch record goes into the series list through the array
                ' reference taken above.
                liste(ifeld) = VP_VSE(1)
                UTILITYDebugAusgabe(TW, "Ventil " & VP_VSE(1).VentilBez & " Passt " & VP_VSE(1).Passt & " Stueck " & VP_VSE(1).Stueck, 1, 1, 0)
            Next ifeld

            ' Optimum: kleinste Stückzahl unter "FFF", sonst unter "FTF"; bei Gleichstand die erste Zeile.
            iopt = 0
            ' Only "FFF" rows are considered first. Because the comparison is strict, a tie keeps
            ' the earlier row: Stueck 3 in row 1 and Stueck 2 in row 2 give iopt 2. "FTF" rows are
            ' searched only when no "FFF" row exists.
            For ifeld = 1 To Math.Min(UBound(tabelle), UBound(liste))
                If liste(ifeld).Passt = "FFF" Then
                    If iopt = 0 OrElse liste(ifeld).Stueck < liste(iopt).Stueck Then iopt = ifeld
                End If
            Next ifeld
            If iopt = 0 Then
                For ifeld = 1 To Math.Min(UBound(tabelle), UBound(liste))
                    If liste(ifeld).Passt = "FTF" Then
                        If iopt = 0 OrElse liste(ifeld).Stueck < liste(iopt).Stueck Then iopt = ifeld
                    End If
                Next ifeld
            End If
            ' The index is stored on element 1 of the list only. A value of 0 means no row
            ' qualified, and the list must have an element 1.
            liste(1).Optimal = iopt
        Next iwahl

        Utility.Utility_ErrPos = "99:VSE_P1"
        UTILITYDebugAusgabe(TW, "Ende VSE_P1:" & Now(), 1, 1, 0)
    End Sub

End Module
