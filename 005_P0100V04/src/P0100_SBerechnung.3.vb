' Runs the valve sizing for up to three series, kept as rows 1 to 3 of the kol matrix, and keeps a
' running best valve for each series. Each table column is read, checked for range, flow, pipe
' loss, back pressure and material, and its outcome is stored in the series array as a
' three-letter Passt code and a required valve count (Stueck). Flow results per seat letter are
' cached as text in cLBMassenstrom, so later columns with the same seat skip A_QM when no pipe
' losses are entered. After the loop, the final search walks kol for the smallest count with Passt
' "FFF" and falls back to "FTF". A helper error other than 3013 sets fehler and jumps to the
' common exit, skipping the search.
Partial Module P0100_SBerechnung


    ''' <summary>
    ''' Sizes every valve of the three series (kol rows 1 to 3) and stores each result by column in
    ''' VP_SAPI_O, VP_SAPI_C or VP_SAPI_B. It then sets Optimal on element 1 of each array. When
    ''' fehler &gt; 0 on return, the run stopped early and no optimum was selected.
    ''' </summary>
    Private Sub S_P1(ByVal TW As System.Diagnostics.TextWriterTraceListener, _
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


        'lokale Deklarationen
        Dim pmax_Flansch As Single
        ' pamax, tmin and tmax come from S_PMAX_B16_5, which runs once per valve only for the
        ' listed sortiment values. They are then checked against pawirk and te and handed to
        ' S_VENTILBEZ_ALLEDATEN.
        Dim pamax As Single
        Dim tmin As Single
        Dim tmax As Single
        Dim te_grenz_1 As Single
        Dim te_grenz_2 As Single
        ' pan_c and pan_b arrive with each valve row from S_READ. pan_c caps pawirk in series 1
        ' and 2 and pan_b caps it in series 3, and neither check runs when the valve carries a
        ' special key.
        Dim pan_c As Single
        Dim pan_b As Single

        ' These are the output slots handed to the two A_QM calls. Only qmrech, qmabs, pewirk and
        ' pawirk are read back in this routine.
        Dim qmabs_nenn As Single
        Dim qmrel As Single
        Dim lmgton As Single
        Dim qmweis As Single
        Dim qmsys As Single
        Dim eritto As Single
        Dim pewirk_rech As Single
        Dim pawirk_rech As Single
        Dim qmrech As Single
        Dim qmabs As Single
        Dim pewirk As Single
        Dim pawirk As Single

        ' A_CAL1 fills these once, before any valve is read. Every valve and every series then
        ' uses them unchanged.
        Dim pgegen_kon_rel As Single
        Dim pgegen_var_rel As Single
        Dim pgegen As Single
        Dim k_gas As Single
        Dim stutzen As Single
        Dim pe_abs As Single
        Dim pe_teuer As Single
        Dim medium_faktor As Single
        Dim rechen_modus As Single
        ' These are the inlet and outlet resistance sums. They are rebuilt per valve when
        ' zeta_bekannt = 1 and forced to 0 when it is 0, so A_QM sees no pipe losses in that case.
        Dim du_zu_p As Single
        Dim du_ab_p As Single
        Dim psprech_min As Single
        Dim psprech_max As Single
        Dim drohr_e_vent As Single
        Dim drohr_a_vent As Single
        Dim vent_wert_e As Single
        Dim vent_wert_a As Single
        Dim nennweite_e As Single
        Dim nennweite_a As Single
        Dim a0api As Single
        Dim a0ist As Single
        Dim alpha_gas As Single
        Dim alpha_fluess As Single
        Dim alpha_gas_api As Single
        Dim alpha_fluess_api As Single
        Dim sd_wert01 As Single
        Dim sd_wert02 As Single
        Dim sd_wert03 As Single
        Dim sd_wert04 As Single
        Dim sd_wert05 As Single
        Dim sd_wert06 As Single
        Dim sd_wert07 As Single
        Dim sd_wert08 As Single
        Dim sd_wert09 As Single
        Dim sd_wert10 As Single
        Dim sd_wert11 As Single
        Dim sd_wert12 As Single
        Dim sd_wert13 As Single
        Dim durchflussrichtung As Single
        Dim ist3013 As Single
        Dim ist3014 As Single

        ' dv is the outlet-to-inlet pressure ratio from the series checks. It is only recomputed
        ' when pgegen > 1 or zeta_bekannt = 1, so otherwise it keeps the value from an earlier
        ' valve.
        Dim dv As Single
        Dim pv_e_BAR As Single
        Dim pv_e_PROZENT As Single
        Dim konzept As Single
        Dim qmanutz As Single

        Dim ven_kennzahl As Integer

        ' k is reused as a flag: it is -1 when sortiment is 1, 2, 3, 4, 7, 8, 13 or 14, the cases
        ' that get the flange and material-code routines.
        Dim k As Integer
        ' max_col is the number of valve columns scanned in each series and also the column bound
        ' of kol.
        Dim max_col As Integer
        Dim anz As Integer
        ' limit(n) is the highest valve count the final search tries for series n. Only indices 1
        ' to 3 are used by that search.
        Dim limit(3) As Integer
        ' In kol, row n is series n. Columns 1 to 3 hold the series number, a count and the last
        ' valve column, and column j + 3 holds the valve count computed for valve j.
        Dim kol(,) As Integer

        ' loopak_min_obj is the first series evaluated, and it is also the first series searched.
        ' loopak_obj and loopak_ven are the series and valve loop counters.
        Dim loopak_min_obj As Integer
        Dim loopak_obj As Integer
        Dim loopak_ven As Integer
        Dim i As Integer
        Dim j As Integer

        ' Each flag feeds one letter of Passt. k_passt covers range, flow and pipe checks,
        ' k_passt_gg covers flange and back-pressure limits, and k_passt_mc covers the
        ' material-code check.
        Dim k_passt As Integer
        Dim k_passt_gg As Integer
        Dim k_passt_mc As Integer

        ' These are set to 1 when the final search finds an "FFF" valve in series 1, 2 or 3, which
        ' suppresses the "FTF" fallback for that series.
        Dim statusFound_ven_offen As Integer
        Dim statusFound_ven_closed As Integer
        Dim statusFound_ven_one_closed As Integer

        ' It is set to 19 when A_QM returns error 3013. The valve is then rejected with F19 and is
        ' not cached.
        Dim ergQMWIRKIstKleiner As Integer
        Dim istVentilFehlerhaft As Integer

        ' rechobj is the index of the cache entry for the current seat letter in cLBMassenstrom,
        ' or -1 to force a fresh A_QM calculation.
        Dim rechobj As Integer
        Dim stueck_start As Integer
        Dim ven_start As Integer

        ' For each series, these track whether any "FFF" valve was seen, its smallest valve count,
        ' and the first valve column with that count. A count of 0 means none has been recorded
        ' yet.
        Dim new_found_o As Integer = 0
        Dim new_found_c As Integer = 0
        Dim new_found_b As Integer = 0
        Dim new_stueck_o As Integer = 0
        Dim new_stueck_c As Integer = 0
        Dim new_stueck_b As Integer = 0
        Dim new_ven_o As Integer = 0
        Dim new_ven_c As Integer = 0
        Dim new_ven_b As Integer = 0
        ' These are the same trackers for records whose Passt is "FTF", meaning only the
        ' back-pressure/flange letter failed.
        Dim gg_found_o As Integer = 0
        Dim gg_found_c As Integer = 0
        Dim gg_found_b As Integer = 0
        Dim gg_stueck_o As Integer = 0
        Dim gg_stueck_c As Integer = 0
        Dim gg_stueck_b As Integer = 0
        Dim gg_ven_o As Integer = 0
        Dim gg_ven_c As Integer = 0
        Dim gg_ven_b As Integer = 0

        ' pmax_matCode is written by S_PMAX_AlleMC_B16_5 and copied into each record; it starts as
        ' two blanks.
        Dim pmax_matCode As String = ""
        Dim MatCodeEinsetzbar As String = ""
        Dim mat_code As String = ""
        ' strSonderschlüssel is the special key read with the valve row. When it is non-blank it
        ' skips the pan_c/pan_b limit and may exclude the valve from a series.
        Dim strSonderschlüssel As String = ""
        Dim strVergleich As String = ""
        Dim SD As String = ""
        Dim Sitzkennbuchstabe_Sitz As String = ""
        Dim ven_typ As String = ""

        ' It holds the fields of a cache entry split on "|": index 0 is the seat, and 1 to 4 are
        ' qmrech, pe_teuer, pewirk and pawirk.
        Dim regelwerk_eingabe_auto() As String


        ' Utility_ErrPos is updated at each stage so the catch handler can put the last reached
        ' stage into its message box title.
        Utility.Utility_ErrPos = "01:S_P1"
        UTILITYDebugAusgabe(TW, "Start S_P1:" & Now(), 1, 1, 0)

        ' The default column count is 2237. Rule sets starting with "API 520" stop at 1962,
        ' because the log says seat letters T1 to Z lack API values.
        max_col = 2237
        If Mid(regelwerk, 1, 7) = "API 520" Then
            max_col = 1962
            UTILITYDebugAusgabe(TW, "Regelwerk               : " & regelwerk, 2, 2, 0)
            UTILITYDebugAusgabe(TW, "ACHTUNG : Sitzkennbuchstaben T1 bis Z können nicht berechnet werden", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "          API-Werte fehlen -> alpha_gas_api , alpha_fluess_api , usw...", 2, 2, 0)
        End If

        ' For the listed sortiment values the column count drops to 40. It becomes 0 under API
        ' 520, in which case no valve loop runs at all. It becomes 78 for sortiment 1 or 2 under a
        ' rule set starting with "ASME VIII".
        k = 0
        If sortiment = 1 Then k = -1
        If sortiment = 2 Then k = -1
        If sortiment = 3 Then k = -1
        If sortiment = 4 Then k = -1
        If sortiment = 7 Then k = -1
        If sortiment = 8 Then k = -1
        If sortiment = 13 Then k = -1
        If sortiment = 14 Then k = -1

        If k = -1 Then

            max_col = 40

            If Mid(regelwerk, 1, 7) = "API 520" Then
                max_col = 0
                UTILITYDebugAusgabe(TW, "Regelwerk               : " & regelwerk, 2, 2, 0)
                UTILITYDebugAusgabe(TW, "ACHTUNG : Sitzkennbuchstaben T1 bis Z können nicht berechnet werden", 2, 2, 0)
                UTILITYDebugAusgabe(TW, "          API-Werte fehlen -> alpha_gas_api , alpha_fluess_api , usw...", 2, 2, 0)
            End If

            If (sortiment = 1 Or sortiment = 2) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                max_col = 78
                UTILITYDebugAusgabe(TW, "Regelwerk               : " & regelwerk, 2, 2, 0)
                UTILITYDebugAusgabe(TW, "ACHTUNG : Sitzkennbuchstaben T1 bis Z", 2, 2, 0)
                UTILITYDebugAusgabe(TW, "          Sortiment 1+2 , National Board zertifiziert", 2, 2, 0)
            End If

        End If


        ' The columns run up to max_col + 3 so that valve max_col lands in column max_col + 3. For
        ' example, max_col 40 gives columns 0 to 43.
        ReDim kol(3, max_col + 3)
        ' anz is the last series index: series 1, 2 and 3 are looped. Each limit of 9999 caps the
        ' valve count tried by the final search.
        anz = 3
        limit(0) = 0
        limit(1) = 9999
        limit(2) = 9999
        limit(3) = 9999

        '-----------------------------
        Utility.Utility_ErrPos = "02:S_P1"
        '-----------------------------

        A_CAL1(TW, Info, fehler, regelwerk, pansprech, pberechnen, peigengegendruck, pgegen_kon, pgegen_var, _
                       pgegen_kon_rel, pgegen_var_rel, pgegen, pv, pe_abs, pe_teuer, _
                       overpressure, overpressurebar, qmerf, qverf, te, medium_art, molmasse, MolaresNormvolumen, _
                       k_gas, g_gas, isex, RealGasFaktor, rho_fluess, g_fluess, rechen_art_ad, rechen_art_ad_was, _
                       medium_faktor, rechen_modus, visko, visko_einheit, _
                       drohr_e, lrohr_e, drohr_a, lrohr_a, ist3013, ist3014)

        '-----------------------------
        Utility.Utility_ErrPos = "03:S_P1"
        '-----------------------------

        If fehler > 0 Then GoTo 99999

        If du_zu_p > 100 Then
            ' Errors 3001 and 3002 stop the whole run through the common exit. At this point both
            ' sums still hold their initial 0.
            fehler = 3001
            A_MELD(TW, fehler, _
                          MDEF, MDEF, MDEF, "")
            GoTo 99999
        End If

        If du_ab_p > 100 Then
            fehler = 3002
            A_MELD(TW, fehler, _
                          MDEF, MDEF, MDEF, "")
            GoTo 99999
        End If


        'Vorbelegung
        SD = "S  "
        ' SD is passed to both A_QM calls. pmax_matCode starts as two blanks until the first
        ' material check overwrites it.
        pmax_matCode = "  "

        ' Clearing every cell, row 0 included, means any valve column never written, for example
        ' one with a blank seat letter, keeps count 0 and cannot match a count of 1 or more in the
        ' search.
        For loopak_ven = 0 To anz
            For i = 0 To max_col + 3
                kol(loopak_ven, i) = 0
            Next
        Next

        '1. Sortiment = 1
        kol(1, 1) = 1 'Konzept
        kol(1, 2) = 0 'Anzahl geprüfte Stk
        kol(1, 3) = max_col 'Spaltenobergrenze

        '2. Sortiment = 2
        kol(2, 1) = 2 'Konzept
        kol(2, 2) = 0 'Anzahl geprüfte Stk
        kol(2, 3) = max_col 'Spaltenobergrenze

        '3. Sortiment = 3
        kol(3, 1) = 3 'Konzept
        kol(3, 2) = 0 'Anzahl geprüfte Stk
        kol(3, 3) = max_col 'Spaltenobergrenze


        ' Series 1 is the default first series. Media 1, 4, 5 and 6 start at series 2 instead.
        loopak_min_obj = 1

        ' For these media series 1 is not evaluated. The loop starts at series 2, so the "NO"
        ' marker on VP_SAPI_O(1) is never overwritten.
        If medium_art = 1 Or medium_art = 4 Or medium_art = 5 Or medium_art = 6 Then
            loopak_min_obj = 2
            VP_SAPI_O(1).Passt = "NO"
        End If

        Try

            ' Progress bar setup is wrapped in a Try with an empty Catch, so a failing property
            ' set, such as a Maximum of -1 when max_col is 0, is ignored and sizing still runs.
            pbar1.Minimum = 0
            pbar1.Maximum = kol(1, 3) - 1
            pbar1.Value = 0
            pbar1.Step = 1

            pbar2.Minimum = 0
            pbar2.Maximum = kol(2, 3) - 1
            pbar2.Value = 0
            pbar2.Step = 1

            pbar3.Minimum = 0
            pbar3.Maximum = kol(3, 3) - 1
            pbar3.Value = 0
            pbar3.Step = 1

        Catch enew As Exception
        End Try


        ' An exception anywhere in the two loops ends the remaining valves and series. It shows a
        ' message box and then falls through to the search with whatever records were stored.
        Try
            For loopak_obj = loopak_min_obj To anz

                ' kol(loopak_obj, 3) was set to max_col, so every series scans the same number of
                ' columns.
                For loopak_ven = 1 To kol(loopak_obj, 3)

                    If loopak_obj = 1 Then pbar1.PerformStep()
                    If loopak_obj = 2 Then pbar2.PerformStep()
                    If loopak_obj = 3 Then pbar3.PerformStep()

                    ' All per-valve flags are cleared here, because later checks only ever set
                    ' them to 1 or 19.
                    k_passt = 0
                    k_passt_gg = 0
                    k_passt_mc = 0
                    ergQMWIRKIstKleiner = 0
                    istVentilFehlerhaft = 0

                    ' VP_SAPI(1) is the working record for the current valve. It is filled during
                    ' the checks and copied into the series array at the end of the iteration.
                    VP_SAPI(1).Initialize()

                    ' S_READ reads the table row for this series and column. It supplies the seat
                    ' letter, connection sizes, limits, coefficients and the special key.
                    S_READ(TW, regelwerk, medium_art, sortiment, loopak_obj, loopak_ven, _
                            nennweite_e, nennweite_a, Sitzkennbuchstabe_Sitz, ven_typ, _
                            a0api, a0api_zoll, a0ist, a0ist_zoll, _
                            sd_wert01, sd_wert02, sd_wert03, sd_wert04, sd_wert05, _
                            alpha_gas, alpha_fluess, alpha_gas_api, alpha_fluess_api, _
                            psprech_min, psprech_max, sd_wert06, sd_wert07, _
                            drohr_e_vent, drohr_a_vent, vent_wert_e, vent_wert_a, _
                            sd_wert08, sd_wert09, sd_wert10, sd_wert11, sd_wert12, sd_wert13, _
                            mat_code, strSonderschlüssel, ven_kennzahl, pan_c, pan_b)

                    ' Eine Tabellenzeile ohne Sitzkennbuchstaben ist kein Ventil: sie wird nicht ausgelegt.
                    If Sitzkennbuchstabe_Sitz = "" Then Continue For

                    ' This first call builds the record from the row data. The valve name it fills
                    ' is used in the log header below.
                    S_VENTILBEZ_ALLEDATEN(TW, regelwerk, sortiment, mat_code, ven_kennzahl, strSonderschlüssel, ven_typ, Sitzkennbuchstabe_Sitz, _
                            drohr_e_vent, drohr_a_vent, vent_wert_e, vent_wert_a, nennweite_e, nennweite_a, _
                            pansprech, pberechnen, peigengegendruck, peigengegendruck_status, psprech_min, psprech_max, _
                            pmax_Flansch, pamax, pan_c, pan_b, pgegen_kon_rel, pgegen_var_rel, te, tmin, tmax, pgegen, _
                            pgegen_kon, pgegen_var, alpha_gas_api, alpha_fluess_api, VP_SAPI)

                    ' The valve name is normalised for the log by collapsing double blanks twice
                    ' and tightening " - " to "-".
                    strVergleich = VP_SAPI(1).VentilBez
                    UTILITYStringReplace("  ", " ", strVergleich)
                    UTILITYStringReplace("  ", " ", strVergleich)
                    UTILITYStringReplace(" - ", "-", strVergleich)

                    UTILITYDebugAusgabe(TW, "//////////////////////////////////////////////////////////////////////////////////////////", 0, 0, 0)
                    UTILITYDebugAusgabe(TW, "// Aktuelles Ventil : " & strVergleich & " BEGINN DER AUSLEGUNG (Laufendenummer:" & loopak_ven & ")", 0, 0, 0)
                    UTILITYDebugAusgabe(TW, "//////////////////////////////////////////////////////////////////////////////////////////", 0, 0, 0)

                    '-----------------------------
                    Utility.Utility_ErrPos = "04:S_P1"
                    '-----------------------------

                    konzept = kol(loopak_obj, 1)

                    k = 0
                    If sortiment = 1 Then k = -1
                    If sortiment = 2 Then k = -1
                    If sortiment = 3 Then k = -1
                    If sortiment = 4 Then k = -1

                    If sortiment = 7 Then k = -1
                    If sortiment = 8 Then k = -1

                    If sortiment = 13 Then k = -1
                    If sortiment = 14 Then k = -1

                    ' For the listed sortiment values, S_PMAX_B16_5 recomputes the flange limits
                    ' for this valve's inlet and outlet sizes and the design temperatures.
                    If k = -1 Then
                        S_PMAX_B16_5(TW, te, nennweite_e, nennweite_a, te_design, ta_design, pmax_Flansch, pamax, tmin, tmax)
                    End If

                    '-----------------------------
                    Utility.Utility_ErrPos = "05:S_P1"
                    '-----------------------------

                    VP_SAPI(1).Passt = "TTT" 'Zurücksetzen
                    ' Called again after S_PMAX_B16_5 so the record carries
                    ' this valve's pmax_Flansch, pamax, tmin and tmax. The call above still
                    ' received the values left from the previous valve.
                    S_VENTILBEZ_ALLEDATEN(TW, regelwerk, sortiment, mat_code, ven_kennzahl, strSonderschlüssel, ven_typ, Sitzkennbuchstabe_Sitz, _
                            drohr_e_vent, drohr_a_vent, vent_wert_e, vent_wert_a, nennweite_e, nennweite_a, _
                            pansprech, pberechnen, peigengegendruck, peigengegendruck_status, psprech_min, psprech_max, _
                            pmax_Flansch, pamax, pan_c, pan_b, pgegen_kon_rel, pgegen_var_rel, te, tmin, tmax, pgegen, _
                            pgegen_kon, pgegen_var, alpha_gas_api, alpha_fluess_api, VP_SAPI)


                    ' Until S_PMAX_AlleMC_B16_5 runs further down, pmax_matCode still holds the
                    ' previous valve's result (two blanks for the first valve).
                    VP_SAPI(1).pmax_matcode = pmax_matCode
                    VP_SAPI(1).iSortiment = CInt(sortiment)


                    ' A temperature outside tmin to tmax, or a set-pressure outside psprech_min to
                    ' psprech_max, makes the first Passt letter "T".
                    If te < tmin Then
                        k_passt = 1
                    End If

                    If te > tmax Then
                        k_passt = 1
                    End If

                    If te_grenz_1 > tmax Then
                        k_passt = 1
                    End If

                    If te_grenz_2 > tmax Then
                        k_passt = 1
                    End If

                    ' Only the lower set-pressure bound also records flag F02. The upper bound
                    ' sets k_passt without a flag.
                    If pansprech < psprech_min Then
                        VP_SAPI(1).F02 = -1
                        k_passt = 1
                    End If

                    If pansprech > psprech_max Then
                        k_passt = 1
                    End If

                    ' A set pressure above the flange rating affects the second Passt letter, not
                    ' the first. The valve can then still qualify as an "FTF" fallback.
                    If pansprech > pmax_Flansch Then
                        VP_SAPI(1).F03 = -1
                        k_passt_gg = 1
                    End If

                    ' With zeta_bekannt = 0, the pipe diameters are taken from the valve
                    ' connections and no losses are applied. With 1, the user diameters are used
                    ' unless they are 0.
                    If zeta_bekannt = 0 Then
                        drohr_e = drohr_e_vent
                        du_zu_p = 0
                        drohr_a = drohr_a_vent
                        du_ab_p = 0
                    ElseIf zeta_bekannt = 1 Then
                        If drohr_e_eingabe = 0 Then drohr_e = drohr_e_vent
                        If drohr_a_eingabe = 0 Then drohr_a = drohr_a_vent
                        ' stutzen_e selects a fixed inlet nozzle coefficient: 0, 1, 2 or 3 give 0,
                        ' 0.1, 0.25 or 0.5. Any other value leaves stutzen at its previous value.
                        If stutzen_e = 0 Then stutzen = 0
                        If stutzen_e = 1 Then stutzen = 0.1
                        If stutzen_e = 2 Then stutzen = 0.25
                        If stutzen_e = 3 Then stutzen = 0.5

                        ' The pipe term divides by drohr_e/1000. For example, lrohr_e 2 with
                        ' drohr_e 50 gives 0.02*2/0.05 = 0.8; adding stutzen 0.25 and one 90° bend
                        ' at 0.2 gives du_zu_p = 1.25.
                        du_zu_p = (0.02 * lrohr_e / (drohr_e / 1000) + stutzen + kruemmer45_e * 0.12 + kruemmer90_e * 0.2 + hosen_e * 0.4 + abzweig90_e * 1.0 + zeta_einbauten_e)
                        ' The outlet sum uses the same fitting coefficients but has no nozzle
                        ' term.
                        du_ab_p = (0.02 * lrohr_a / (drohr_a / 1000) + kruemmer45_a * 0.12 + kruemmer90_a * 0.2 + hosen_a * 0.4 + abzweig90_a * 1.0 + zeta_einbauten_a)

                        ' Here a sum above 100 aborts the entire run with fehler 3001 or 3002, not
                        ' just this valve.
                        If du_zu_p > 100 Then
                            fehler = 3001
                            A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                            GoTo 99999
                        End If

                        If du_ab_p > 100 Then
                            fehler = 3002
                            A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                            GoTo 99999
                        End If

                        ' Pipes narrower than 90% of the valve connection are rejected. For
                        ' example, a connection of 50 fails any drohr_e below 45 with F04, and the
                        ' outlet check works the same way with F05.
                        If drohr_e < 0.9 * drohr_e_vent Then
                            VP_SAPI(1).F04 = -1
                            k_passt = 1
                        End If

                        If drohr_a < 0.9 * drohr_a_vent Then
                            VP_SAPI(1).F05 = -1
                            k_passt = 1
                        End If

                    End If


                    ' The record stores the diameters actually used, which are either the user
                    ' values or the valve connection sizes.
                    VP_SAPI(1).ZetaBekannt = CInt(zeta_bekannt)
                    VP_SAPI(1).drohr_e = drohr_e
                    VP_SAPI(1).drohr_a = drohr_a


                    ' The cache key is the seat letter followed by "|", so "J|" cannot match an
                    ' entry for "J2".
                    strVergleich = Sitzkennbuchstabe_Sitz & "|"
                    rechobj = cLBMassenstrom.FindString(strVergleich)

                    ' Seats T1 and U to Z, and medium 6, always bypass the cache and go through
                    ' A_QM.
                    If Sitzkennbuchstabe_Sitz = "T1" Or Sitzkennbuchstabe_Sitz = "U" Or Sitzkennbuchstabe_Sitz = "V" Or Sitzkennbuchstabe_Sitz = "W" Or Sitzkennbuchstabe_Sitz = "X" Or Sitzkennbuchstabe_Sitz = "Y" Or Sitzkennbuchstabe_Sitz = "Z" Then rechobj = -1

                    If medium_art = 6 Then rechobj = -1

                    ' Cached values are used only when zeta_bekannt = 0. The key holds just the
                    ' seat letter, while with known losses the results depend on per-valve pipe
                    ' inputs.
                    If rechobj <> -1 And zeta_bekannt = 0 Then

                        ' Commas are turned into dots because Val only accepts "." as the decimal
                        ' separator. Format may have written a comma under the current culture.
                        strVergleich = cLBMassenstrom.Items(rechobj).ToString
                        UTILITYStringReplace(",", ".", strVergleich)

                        regelwerk_eingabe_auto = Split(strVergleich, "|")
                        qmrech = Val(regelwerk_eingabe_auto(1))
                        pe_teuer = Val(regelwerk_eingabe_auto(2))
                        pewirk = Val(regelwerk_eingabe_auto(3))
                        pawirk = Val(regelwerk_eingabe_auto(4))

                        UTILITYDebugAusgabe(TW, "Info : SPEEDY-Konzept in S_P1 wird benutzt", 1, 1, 0)

                    Else

                        ' Both A_QM calls receive the same inputs and differ only in the mode
                        ' string and the output slots. The QMRECH call yields qmrech, and the
                        ' QMWIRK call yields qmabs, pewirk and pawirk.
                        A_QM(TW, Info, "QMRECH", qmrech, qmabs_nenn, qmrel, lmgton, pewirk_rech, qmweis, qmsys, eritto, pawirk_rech, _
                             Sitzkennbuchstabe_Sitz, SD, regelwerk, sortiment, medium_art, medium_faktor, pv, g_fluess, visko, _
                             alpha_gas, alpha_fluess, a0api_zoll, a0api, alpha_gas_api, alpha_fluess_api, a0ist_zoll, a0ist, _
                             pe_abs, pe_teuer, pgegen, du_zu_p, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te, du_ab_p, drohr_a, konzept, _
                             pansprech, pberechnen, peigengegendruck, peigengegendruck_status, durchflussrichtung, rechen_art_ad, rechen_modus, fehler, ist3013, ist3014)

                        ' Error 3013 is tolerated: fehler is cleared and the valve is only marked
                        ' for later rejection. Any other error is reported and ends the whole run
                        ' at the exit label.
                        If fehler > 0 Then
                            If fehler = 3013 Then
                                fehler = 0
                                ergQMWIRKIstKleiner = 19
                            Else
                                A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                                GoTo 99999
                            End If
                        End If

                        ' The second call is checked the same way, so a 3013 from either call
                        ' marks the valve with 19.
                        A_QM(TW, Info, "QMWIRK", qmabs, qmabs_nenn, qmrel, lmgton, pewirk, qmweis, qmsys, eritto, pawirk, _
                             Sitzkennbuchstabe_Sitz, SD, regelwerk, sortiment, medium_art, medium_faktor, pv, g_fluess, visko, _
                             alpha_gas, alpha_fluess, a0api_zoll, a0api, alpha_gas_api, alpha_fluess_api, a0ist_zoll, a0ist, _
                             pe_abs, pe_teuer, pgegen, du_zu_p, drohr_e, rho_fluess, molmasse, RealGasFaktor, isex, te, du_ab_p, drohr_a, konzept, _
                             pansprech, pberechnen, peigengegendruck, peigengegendruck_status, durchflussrichtung, rechen_art_ad, rechen_modus, fehler, ist3013, ist3014)

                        If fehler > 0 Then
                            If fehler = 3013 Then
                                fehler = 0
                                ergQMWIRKIstKleiner = 19
                            Else
                                A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                                GoTo 99999
                            End If
                        End If

                        ' Entry layout is seat|qmrech|pe_teuer|pewirk|pawirk with fixed-width
                        ' numbers. It is written after every valve computed by A_QM without error
                        ' 3013.
                        strVergleich = Sitzkennbuchstabe_Sitz & "|" & Format(qmrech, "0000000000.0000") & "|"
                        strVergleich = strVergleich & Format(pe_teuer, "0000000000.0000") & "|"
                        strVergleich = strVergleich & Format(pewirk, "0000000000.0000") & "|"
                        strVergleich = strVergleich & Format(pawirk, "0000000000.0000")

                        ' Entries are added only when neither A_QM call returned 3013, so rejected
                        ' valves never seed the cache.
                        If ergQMWIRKIstKleiner = 0 Then cLBMassenstrom.Items.Add(strVergleich)

                    End If


                    ' Inlet loss is the gap between pe_teuer and pewirk. For example, 11.0 and
                    ' 10.7 with pansprech 11 give 0.3 bar and 0.3/10*100 = 3%.
                    pv_e_BAR = pe_teuer - pewirk
                    ' Single division does not throw: pansprech = 1 yields an infinite or NaN
                    ' percentage instead of an exception.
                    pv_e_PROZENT = pv_e_BAR / (pansprech - 1) * 100

                    VP_SAPI(1).pv_e_BAR = pv_e_BAR
                    VP_SAPI(1).pv_e_PROZENT = pv_e_PROZENT

                    VP_SAPI(1).pewirk = pewirk
                    VP_SAPI(1).pansprechwirk = pe_teuer


                    ' A loss at or above the global inlet limit rejects the valve with F20.
                    If pv_e_PROZENT >= Global_DruckverlustAmEintritt Then
                        VP_SAPI(1).F20 = -1
                        k_passt = 1
                    End If


                    UTILITYDebugAusgabe(TW, "Subroutine S_P1", 1, 1, 0)
                    UTILITYDebugAusgabe(TW, "pgegen      [bara      ]: " & UTILITYMyFormat(pgegen, 20) & " |pgegen = ((pgegen_kon - 1) + (pgegen_var - 1)) + 1 ", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pewirk      [bara      ]: " & UTILITYMyFormat(pewirk, 20) & " |aus A_QM", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pawirk      [bara      ]: " & UTILITYMyFormat(pawirk, 20) & " |aus A_QM", 2, 2, 0)

                    ' k is not reset before this test, so it still holds -1 from the sortiment
                    ' test above for the listed values.
                    If sortiment = 1 Then k = -1
                    If sortiment = 2 Then k = -1
                    If sortiment = 3 Then k = -1
                    If sortiment = 4 Then k = -1

                    If sortiment = 7 Then k = -1
                    If sortiment = 8 Then k = -1

                    If sortiment = 13 Then k = -1
                    If sortiment = 14 Then k = -1


                    If k = -1 Then
                        UTILITYDebugAusgabe(TW, "pamax       [bara      ]: " & UTILITYMyFormat(pamax, 20) & " |aus S_PMAX_B16_5", 2, 2, 0)
                    Else
                        UTILITYDebugAusgabe(TW, "pamax       [bara      ]: " & UTILITYMyFormat(pamax, 20) & " |aus S_PMAX_B16_5", 2, 2, 0)
                    End If

                    UTILITYDebugAusgabe(TW, "pamax_c     [bara      ]: " & UTILITYMyFormat(pan_c, 20) & " |pamax_c aus S_READ", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pamax_b     [bara      ]: " & UTILITYMyFormat(pan_b, 20) & " |pamax_b aus S_READ", 2, 2, 0)

                    ' The back-pressure rules differ per series. Each rule that fails sets its own
                    ' F flag and either k_passt or k_passt_gg.
                    If loopak_obj = 1 Then

                        ' Series 1 accepts only media 2 and 3. It rejects any constant or variable
                        ' back pressure, with limits 0 recorded in the record.
                        If (medium_art <> 2) And (medium_art <> 3) Then
                            VP_SAPI(1).F01 = -1
                            k_passt = 1
                        End If

                        If pgegen_kon_rel > 0.0 Then
                            VP_SAPI(1).F06 = -1
                            k_passt = 1
                        End If

                        VP_SAPI(1).v_pgegen_kon_max_PROZENT = 0


                        If pgegen_var_rel > 0.0 Then
                            VP_SAPI(1).F07 = -1
                            k_passt = 1
                        End If

                        VP_SAPI(1).v_pgegen_var_max_PROZENT = 0


                        'Sonstige Kontrollen
                        If pgegen > 1 Or zeta_bekannt = 1 Then

                            '- Berechnung dv
                            dv = (pawirk - 1) / (pewirk - 1)
                            ' dv compares outlet and inlet overpressure. For example, pawirk 2.2
                            ' and pewirk 11 give 1.2/10 = 0.12, which is within 0.15. dv_PROZENT
                            ' stores this ratio as is.
                            If dv > 0.15 Then
                                VP_SAPI(1).F08 = -1
                                k_passt = 1
                            End If
                            VP_SAPI(1).dv_PROZENT = dv

                            VP_SAPI(1).dv_max_PROZENT = 0.15

                        End If


                        ' The pan_c limit from S_READ applies only to valves without a special
                        ' key. pamax from the flange routine always applies.
                        If Trim(strSonderschlüssel) = "" Then
                            If pawirk > pan_c Then
                                VP_SAPI(1).F09 = -1
                                k_passt_gg = 1

                                UTILITYDebugAusgabe(TW, "If pawirk > pamax_c then Gegendruck zu hoch (S_READ)", 1, 1, 0)
                            End If
                        End If

                        ' pamax applies even with a special key. It only affects the second Passt
                        ' letter and sets no F flag.
                        If pawirk > pamax Then
                            k_passt_gg = 1

                            UTILITYDebugAusgabe(TW, "If pawirk > pamax then Gegendruck zu hoch", 1, 1, 0)
                        End If


                    ElseIf loopak_obj = 2 Then

                        ' Series 2 allows constant back pressure up to 0.5 of the reference for
                        ' media 1 to 3 and up to 0.8 for media 4 to 6. Other medium values record
                        ' no limit and get no check.
                        If medium_art = 1 Then
                            VP_SAPI(1).v_pgegen_kon_max_PROZENT = 0.5
                        End If

                        If medium_art = 2 Then
                            VP_SAPI(1).v_pgegen_kon_max_PROZENT = 0.5
                        End If

                        If medium_art = 3 Then
                            VP_SAPI(1).v_pgegen_kon_max_PROZENT = 0.5
                        End If

                        If medium_art = 4 Then
                            VP_SAPI(1).v_pgegen_kon_max_PROZENT = 0.8
                        End If

                        If medium_art = 5 Then
                            VP_SAPI(1).v_pgegen_kon_max_PROZENT = 0.8
                        End If

                        If medium_art = 6 Then
                            VP_SAPI(1).v_pgegen_kon_max_PROZENT = 0.8
                        End If

                        ' These checks repeat the limits recorded above: exceeding them sets F10
                        ' and fails the first Passt letter.
                        If medium_art = 1 Then
                            If pgegen_kon_rel > 0.5 Then
                                VP_SAPI(1).F10 = -1
                                k_passt = 1
                            End If
                        End If

                        If medium_art = 2 Then
                            If pgegen_kon_rel > 0.5 Then
                                VP_SAPI(1).F10 = -1
                                k_passt = 1
                            End If
                        End If

                        If medium_art = 3 Then
                            If pgegen_kon_rel > 0.5 Then
                                VP_SAPI(1).F10 = -1
                                k_passt = 1
                            End If
                        End If

                        If medium_art = 4 Then
                            If pgegen_kon_rel > 0.8 Then
                                VP_SAPI(1).F10 = -1
                                k_passt = 1
                            End If
                        End If

                        If medium_art = 5 Then
                            If pgegen_kon_rel > 0.8 Then
                                VP_SAPI(1).F10 = -1
                                k_passt = 1
                            End If
                        End If

                        If medium_art = 6 Then
                            If pgegen_kon_rel > 0.8 Then
                                VP_SAPI(1).F10 = -1
                                k_passt = 1
                            End If
                        End If

                        ' Variable back pressure is never allowed in series 2.
                        If pgegen_var_rel > 0.0 Then
                            VP_SAPI(1).F11 = -1
                            k_passt = 1
                        End If

                        VP_SAPI(1).v_pgegen_var_max_PROZENT = 0

                        If pgegen > 1 Or zeta_bekannt = 1 Then

                            '- Berechnung dv
                            dv = (pawirk - pgegen_kon) / (pewirk - 1)
                            ' Series 2 subtracts pgegen_kon instead of 1, so constant back
                            ' pressure does not count. For example, pawirk 3, pgegen_kon 2.5 and
                            ' pewirk 11 give 0.5/10 = 0.05.
                            If dv > 0.15 Then
                                VP_SAPI(1).F12 = -1
                                k_passt = 1
                            End If
                            VP_SAPI(1).dv_PROZENT = dv

                            VP_SAPI(1).dv_max_PROZENT = 0.15

                        End If


                        ' As in series 1, the pan_c limit is skipped for valves with a special
                        ' key. Here the flag is F13.
                        If Trim(strSonderschlüssel) = "" Then
                            If pawirk > pan_c Then
                                VP_SAPI(1).F13 = -1
                                k_passt_gg = 1

                                UTILITYDebugAusgabe(TW, "If pawirk > pamax_c then Gegendruck zu hoch (S_READ)", 1, 1, 0)
                            End If
                        End If

                        If pawirk > pamax Then
                            k_passt_gg = 1

                            UTILITYDebugAusgabe(TW, "If pawirk > pamax then Gegendruck zu hoch", 1, 1, 0)
                        End If


                    ElseIf loopak_obj = 3 Then

                        'Sortiment 3
                        '*************

                        If pgegen_kon_rel > 0.5 Then
                            VP_SAPI(1).F14 = -1
                            k_passt = 1
                        End If
                        ' Series 3 permits both constant and variable back pressure up to 0.5. It
                        ' also allows dv up to 0.5 and checks pawirk against pan_b.
                        VP_SAPI(1).v_pgegen_kon_max_PROZENT = 0.5


                        If pgegen_var_rel > 0.5 Then
                            VP_SAPI(1).F15 = -1
                            k_passt = 1
                        End If

                        VP_SAPI(1).v_pgegen_var_max_PROZENT = 0.5


                        If pgegen > 1 Or zeta_bekannt = 1 Then

                            '- Berechnung dv
                            dv = (pawirk - 1) / (pewirk - 1)
                            ' The same formula as series 1 is used, with limit 0.5. For example,
                            ' pawirk 5 and pewirk 11 give 4/10 = 0.4, which passes.
                            If dv > 0.5 Then
                                VP_SAPI(1).F16 = -1
                                k_passt = 1
                            End If
                            VP_SAPI(1).dv_PROZENT = dv
                            VP_SAPI(1).dv_max_PROZENT = 0.5

                        End If

                        If Trim(strSonderschlüssel) = "" Then
                            If pawirk > pan_b Then
                                VP_SAPI(1).F17 = -1
                                k_passt_gg = 1

                                UTILITYDebugAusgabe(TW, "If pawirk > pamax_b then Gegendruck zu hoch (S_READ)", 1, 1, 0)
                            End If
                        End If

                        If pawirk > pamax Then
                            k_passt_gg = 1

                            UTILITYDebugAusgabe(TW, "If pawirk > pamax then Gegendruck zu hoch", 1, 1, 0)
                        End If


                    End If


                    '-----------------------------
                    Utility.Utility_ErrPos = "06:S_P1"
                    '-----------------------------

                    k = 0
                    If sortiment = 1 Then k = -1
                    If sortiment = 2 Then k = -1
                    If sortiment = 3 Then k = -1
                    If sortiment = 4 Then k = -1

                    If sortiment = 7 Then k = -1
                    If sortiment = 8 Then k = -1

                    If sortiment = 13 Then k = -1
                    If sortiment = 14 Then k = -1

                    ' For the listed sortiment values, S_PMAX_AlleMC_B16_5 checks the material
                    ' codes against the design conditions. It updates pmax_matCode,
                    ' MatCodeEinsetzbar and k_passt_mc.
                    If k = -1 Then
                        S_PMAX_AlleMC_B16_5(TW, te, nennweite_e, nennweite_a, pberechnen, pawirk, te_design, ta_design, pe_design, pa_design, k_passt_mc, MatCodeEinsetzbar, pmax_matCode, VP_SAPI)
                    End If

                    '-----------------------------
                    Utility.Utility_ErrPos = "07:S_P1"
                    '-----------------------------

                    VP_SAPI(1).MatCode = pmax_matCode
                    VP_SAPI(1).MatcodeEinsetzbar = MatCodeEinsetzbar
                    ' The chosen material code is kept only when its trimmed text occurs within
                    ' the list of usable codes. Otherwise MatCode is blanked, while
                    ' MatcodeEinsetzbar stays filled.
                    If InStr(MatCodeEinsetzbar, Trim(pmax_matCode)) = 0 Then
                        VP_SAPI(1).MatCode = ""
                    End If

                    ' F18 only records the material failure. The third Passt letter is set from
                    ' k_passt_mc further down.
                    If k_passt_mc = 1 Then
                        VP_SAPI(1).F18 = -1
                    End If

                    'Sonstige Kontrollen
                    If SingleErrorKontrolle(qmrech) = -1 Then
                        istVentilFehlerhaft = 1
                    End If

                    ' A -1 from SingleErrorKontrolle on qmrech, qmerf or the utilisation marks the
                    ' valve faulty. The valve is then forced to "TTT" with F27.
                    If SingleErrorKontrolle(qmerf) = -1 Then
                        istVentilFehlerhaft = 1
                    End If

                    Utility.Utility_ErrPos = "08:S_P1"

                    Try
                        ' The count rounds up unless the fraction is below 0.011. For example,
                        ' qmerf 2500 and qmrech 1000 give Int(3.489) = 3, but 2.005 gives
                        ' Int(2.994) = 2. The minimum is 1. A zero qmrech makes the conversion
                        ' overflow; the empty Catch then leaves the column at its cleared value 0.
                        kol(loopak_obj, loopak_ven + 3) = Int(Math.Max(1, qmerf / qmrech + 0.989))
                    Catch
                    End Try

                    VP_SAPI(1).Stueck = kol(loopak_obj, loopak_ven + 3)
                    VP_SAPI(1).qmrech = qmrech

                    ' The utilisation is qmerf as a percentage of one valve's capacity. For
                    ' example, qmerf 800 with qmrech 1000 gives 80.
                    qmanutz = qmerf * 100 / VP_SAPI(1).qmrech
                    If SingleErrorKontrolle(qmanutz) = -1 Then
                        istVentilFehlerhaft = 1
                    End If
                    VP_SAPI(1).qmanutz = qmanutz

                    VP_SAPI(1).pawirk_BARA = pawirk
                    VP_SAPI(1).iwahl = loopak_obj
                    VP_SAPI(1).ifeld = loopak_ven
                    ' Passt is rebuilt from "TTT", and each letter becomes "F" only when its flag
                    ' stayed 0. "FFF" fits fully, and "FTF" fails only the back-pressure/flange
                    ' limits.
                    VP_SAPI(1).Passt = "TTT"

                    If k_passt = 0 Then Mid(VP_SAPI(1).Passt, 1, 1) = "F"
                    If k_passt_gg = 0 Then Mid(VP_SAPI(1).Passt, 2, 1) = "F"
                    If k_passt_mc = 0 Then Mid(VP_SAPI(1).Passt, 3, 1) = "F"

                    ' A 3013 or faulty valve is forced to "TTT" with zeroed results, so neither
                    ' search can choose it. Its column in kol still holds the computed count.
                    If ergQMWIRKIstKleiner = 19 Then
                        VP_SAPI(1).Passt = "TTT"
                        VP_SAPI(1).Stueck = 0
                        VP_SAPI(1).qmrech = 0
                        VP_SAPI(1).qmanutz = 0

                        VP_SAPI(1).F19 = -1
                    End If

                    If istVentilFehlerhaft = 1 Then
                        VP_SAPI(1).Passt = "TTT"
                        VP_SAPI(1).Stueck = 0
                        VP_SAPI(1).qmrech = 0
                        VP_SAPI(1).qmanutz = 0

                        VP_SAPI(1).F27 = -1
                    End If


                    ' A special key excludes a valve from a series. Series 1 drops SCH, SCT, SBH
                    ' and SBT; series 2 drops SOH, SOT, SBH and SBT; series 3 drops SOH, SCH, SOT
                    ' and SCT.
                    If strSonderschlüssel <> "" Then
                        If loopak_obj = 1 And strSonderschlüssel = "SCH" Then VP_SAPI(1).Passt = "TTT"
                        If loopak_obj = 1 And strSonderschlüssel = "SCT" Then VP_SAPI(1).Passt = "TTT"
                        If loopak_obj = 1 And strSonderschlüssel = "SBH" Then VP_SAPI(1).Passt = "TTT"
                        If loopak_obj = 1 And strSonderschlüssel = "SBT" Then VP_SAPI(1).Passt = "TTT"

                        If loopak_obj = 2 And strSonderschlüssel = "SOH" Then VP_SAPI(1).Passt = "TTT"
                        If loopak_obj = 2 And strSonderschlüssel = "SOT" Then VP_SAPI(1).Passt = "TTT"
                        If loopak_obj = 2 And strSonderschlüssel = "SBH" Then VP_SAPI(1).Passt = "TTT"
                        If loopak_obj = 2 And strSonderschlüssel = "SBT" Then VP_SAPI(1).Passt = "TTT"

                        If loopak_obj = 3 And strSonderschlüssel = "SOH" Then VP_SAPI(1).Passt = "TTT"
                        If loopak_obj = 3 And strSonderschlüssel = "SCH" Then VP_SAPI(1).Passt = "TTT"
                        If loopak_obj = 3 And strSonderschlüssel = "SOT" Then VP_SAPI(1).Passt = "TTT"
                        If loopak_obj = 3 And strSonderschlüssel = "SCT" Then VP_SAPI(1).Passt = "TTT"

                    End If


                    ' Series 1 records go to VP_SAPI_O at the same index as their column, so an
                    ' array index always equals the kol column minus 3.
                    If kol(loopak_obj, 1) = 1 Then

                        VP_SAPI_O(loopak_ven) = VP_SAPI(1)

                        ' The tracker keeps the smallest count, and because it uses a strict "<"
                        ' the first column wins ties. For example, counts 3 at column 5, 2 at 9
                        ' and 2 at 12 leave new_stueck_o 2 and new_ven_o 9.
                        If VP_SAPI(1).Passt = "FFF" Then
                            new_found_o = -1

                            If new_stueck_o = 0 Then
                                new_stueck_o = VP_SAPI(1).Stueck
                                new_ven_o = loopak_ven

                            Else
                                If VP_SAPI(1).Stueck < new_stueck_o Then
                                    new_stueck_o = VP_SAPI(1).Stueck
                                    new_ven_o = loopak_ven
                                End If
                            End If

                        End If


                        ' "FTF" records are tracked separately, as candidates for when a series
                        ' has no "FFF" record.
                        If VP_SAPI(1).Passt = "FTF" Then
                            gg_found_o = -1

                            If gg_stueck_o = 0 Then
                                gg_stueck_o = VP_SAPI(1).Stueck
                                gg_ven_o = loopak_ven

                            Else
                                If VP_SAPI(1).Stueck < gg_stueck_o Then
                                    gg_stueck_o = VP_SAPI(1).Stueck
                                    gg_ven_o = loopak_ven
                                End If
                            End If

                        End If

                    End If

                    ' Series 2 uses the same copy and tracking, with VP_SAPI_C and the _c
                    ' trackers.
                    If kol(loopak_obj, 1) = 2 Then
                        VP_SAPI_C(loopak_ven) = VP_SAPI(1)

                        If VP_SAPI(1).Passt = "FFF" Then
                            new_found_c = -1

                            If new_stueck_c = 0 Then
                                new_stueck_c = VP_SAPI(1).Stueck
                                new_ven_c = loopak_ven

                            Else
                                If VP_SAPI(1).Stueck < new_stueck_c Then
                                    new_stueck_c = VP_SAPI(1).Stueck
                                    new_ven_c = loopak_ven
                                End If
                            End If

                        End If


                        If VP_SAPI(1).Passt = "FTF" Then
                            gg_found_c = -1

                            If gg_stueck_c = 0 Then
                                gg_stueck_c = VP_SAPI(1).Stueck
                                gg_ven_c = loopak_ven

                            Else
                                If VP_SAPI(1).Stueck < gg_stueck_c Then
                                    gg_stueck_c = VP_SAPI(1).Stueck
                                    gg_ven_c = loopak_ven
                                End If
                            End If

                        End If
                    End If

                    ' Series 3 uses the same copy and tracking, with VP_SAPI_B and the _b
                    ' trackers.
                    If kol(loopak_obj, 1) = 3 Then
                        VP_SAPI_B(loopak_ven) = VP_SAPI(1)

                        If VP_SAPI(1).Passt = "FFF" Then
                            new_found_b = -1

                            If new_stueck_b = 0 Then
                                new_stueck_b = VP_SAPI(1).Stueck
                                new_ven_b = loopak_ven

                            Else
                                If VP_SAPI(1).Stueck < new_stueck_b Then
                                    new_stueck_b = VP_SAPI(1).Stueck
                                    new_ven_b = loopak_ven
                                End If
                            End If

                        End If


                        If VP_SAPI(1).Passt = "FTF" Then
                            gg_found_b = -1

                            If gg_stueck_b = 0 Then
                                gg_stueck_b = VP_SAPI(1).Stueck
                                gg_ven_b = loopak_ven

                            Else
                                If VP_SAPI(1).Stueck < gg_stueck_b Then
                                    gg_stueck_b = VP_SAPI(1).Stueck
                                    gg_ven_b = loopak_ven
                                End If
                            End If

                        End If

                    End If

                    strVergleich = VP_SAPI(1).VentilBez
                    UTILITYStringReplace("  ", " ", strVergleich)
                    UTILITYStringReplace("  ", " ", strVergleich)
                    UTILITYStringReplace(" - ", "-", strVergleich)


                    UTILITYDebugAusgabe(TW, "//////////////////////////////////////////////////////////////////////////////////////////", 0, 0, 0)
                    UTILITYDebugAusgabe(TW, "// Aktuelles Ventil : " & strVergleich & " ENDE DER AUSLEGUNG (Laufendenummer:" & loopak_ven & ")", 0, 0, 0)
                    UTILITYDebugAusgabe(TW, "//////////////////////////////////////////////////////////////////////////////////////////", 0, 0, 0)


                Next loopak_ven

                ' After each series the bar is filled to full. Errors are ignored, as in the
                ' setup.
                Try
                    If loopak_obj = 1 Then
                        pbar1.Maximum = 10
                        pbar1.Value = 10
                    End If

                    If loopak_obj = 2 Then
                        pbar2.Maximum = 10
                        pbar2.Value = 10
                    End If

                    If loopak_obj = 3 Then
                        pbar3.Maximum = 10
                        pbar3.Value = 10
                    End If
                Catch enew As Exception
                End Try


            Next loopak_obj

        Catch ex As Exception
            ' The message combines dialog texts from UDIALOG with the stage from Utility_ErrPos
            ' and the exception text. fehler is not set, so the search below still runs.
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

        End Try


        UTILITYDebugAusgabe(TW, " ", 0, 0, 0)
        UTILITYDebugAusgabe(TW, "***********************************************************************************************", 1, 1, 0)


        ' All three statuses start unfound. Only a skipped series 1 counts as found beforehand.
        statusFound_ven_offen = 0
        statusFound_ven_closed = 0
        statusFound_ven_one_closed = 0

        ' With series 1 skipped it counts as found, so neither search nor the "FTF" fallback
        ' touches VP_SAPI_O.
        If loopak_min_obj = 2 Then statusFound_ven_offen = 1

        'Suche in Tabellenzeilen "Objektanzahl"
        For loopak_obj = loopak_min_obj To anz

            ' A series without any "FFF" record goes straight to the next series and is left to
            ' the "FTF" fallback.
            If loopak_obj = 1 And new_found_o = 0 Then GoTo 2000
            If loopak_obj = 2 And new_found_c = 0 Then GoTo 2000
            If loopak_obj = 3 And new_found_b = 0 Then GoTo 2000

            ' The search starts at the tracked smallest count and the first column having it. For
            ' example, new_stueck_c 2 and new_ven_c 9 start at i = 2 and j = 9.
            stueck_start = 1
            If loopak_obj = 1 And new_stueck_o > 0 Then stueck_start = new_stueck_o
            If loopak_obj = 2 And new_stueck_c > 0 Then stueck_start = new_stueck_c
            If loopak_obj = 3 And new_stueck_b > 0 Then stueck_start = new_stueck_b

            ven_start = 1
            If loopak_obj = 1 And new_ven_o > 0 Then ven_start = new_ven_o
            If loopak_obj = 2 And new_ven_c > 0 Then ven_start = new_ven_c
            If loopak_obj = 3 And new_ven_b > 0 Then ven_start = new_ven_b

            ' Because the trackers already hold the minimum count and its first column, the very
            ' first cell tested normally matches. In the example above that sets
            ' VP_SAPI_C(1).Optimal = 9.
            For i = stueck_start To limit(loopak_obj)
                For j = ven_start To kol(loopak_obj, 3)
                    ' A column is taken only when its count equals i and its record is still
                    ' "FFF". Optimal is stored on element 1 as the index of the chosen record.
                    If kol(loopak_obj, j + 3) = i Then
                        If loopak_obj = 1 Then
                            If VP_SAPI_O(j).Passt = "FFF" Then
                                VP_SAPI_O(1).Optimal = j
                                statusFound_ven_offen = 1
                                GoTo 2000
                            End If
                        ElseIf loopak_obj = 2 Then
                            If VP_SAPI_C(j).Passt = "FFF" Then
                                VP_SAPI_C(1).Optimal = j
                                statusFound_ven_closed = 1
                                GoTo 2000
                            End If
                        ElseIf loopak_obj = 3 Then
                            If VP_SAPI_B(j).Passt = "FFF" Then
                                VP_SAPI_B(1).Optimal = j
                                statusFound_ven_one_closed = 1
                                GoTo 2000
                            End If
                        End If
                    End If
                Next j
            Next i

2000:
        Next loopak_obj

        UTILITYDebugAusgabe(TW, "***********************************************************************************************", 1, 1, 0)

        ' The "FTF" fallback for series 1 runs only when no "FFF" valve was selected. It uses the
        ' gg trackers the same way as the main search.
        If statusFound_ven_offen = 0 Then
            If gg_found_o = -1 Then
                loopak_obj = 1
                stueck_start = 1
                ven_start = 1
                If gg_stueck_o > 0 Then stueck_start = gg_stueck_o
                If gg_ven_o > 0 Then ven_start = gg_ven_o

                ' The fallback scan follows the same rules: the first column from gg_ven_o with
                ' count i and Passt "FTF" becomes Optimal.
                For i = stueck_start To limit(loopak_obj)
                    For j = ven_start To kol(loopak_obj, 3)
                        If kol(loopak_obj, j + 3) = i Then
                            If VP_SAPI_O(j).Passt = "FTF" Then
                                VP_SAPI_O(1).Optimal = j
                                GoTo 2001
                            End If
                        End If
                    Next j
                Next i

2001:
            End If
        End If

        ' The same fallback for series 2 sets VP_SAPI_C(1).Optimal.
        If statusFound_ven_closed = 0 Then
            If gg_found_c = -1 Then
                loopak_obj = 2
                stueck_start = 1
                ven_start = 1
                If gg_stueck_c > 0 Then stueck_start = gg_stueck_c
                If gg_ven_c > 0 Then ven_start = gg_ven_c

                For i = stueck_start To limit(loopak_obj)
                    For j = ven_start To kol(loopak_obj, 3)
                        If kol(loopak_obj, j + 3) = i Then
                            If VP_SAPI_C(j).Passt = "FTF" Then
                                VP_SAPI_C(1).Optimal = j
                                GoTo 2002
                            End If
                        End If
                    Next j
                Next i

2002:
            End If
        End If

        ' The same fallback for series 3 sets VP_SAPI_B(1).Optimal.
        If statusFound_ven_one_closed = 0 Then
            If gg_found_b = -1 Then
                loopak_obj = 3
                stueck_start = 1
                ven_start = 1
                If gg_stueck_b > 0 Then stueck_start = gg_stueck_b
                If gg_ven_b > 0 Then ven_start = gg_ven_b

                For i = stueck_start To limit(loopak_obj)
                    For j = ven_start To kol(loopak_obj, 3)
                        If kol(loopak_obj, j + 3) = i Then
                            If VP_SAPI_B(j).Passt = "FTF" Then
                                VP_SAPI_B(1).Optimal = j
                                GoTo 2003
                            End If
                        End If
                    Next j
                Next i

2003:
            End If
        End If

99999:

        ' Every error path lands at the exit label just before this point, so the end marker is
        ' always logged. Optimal is left unset for every series when the run stopped early.
        UTILITYDebugAusgabe(TW, "Ende S_P1:" & Now(), 1, 1, 0)
        UTILITYDebugAusgabe(TW, "", 0, 0, -1)
    End Sub

End Module
