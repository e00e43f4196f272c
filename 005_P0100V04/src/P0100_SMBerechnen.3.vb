' Selects and sizes valves of one series for a given duty. General process values are derived
' once. Then each of the 24 catalog candidates in selection rows 2 and 3 is read and given
' pressure and temperature limits. Each candidate is checked against pipe losses, back pressure
' and flange ratings and gets the number of units it would need. Results are stored per row in
' VP_SM_C (row 2) and VP_SM_B (row 3), each tagged with a three-letter passt code and numbered F
' flags. A second pass picks, per row, the candidate with the fewest units whose code is "FFF" and
' that is VentilMoeglich, falling back to "FTF". Fatal calculation errors are reported through
' A_MELD and end the procedure with fehler set.
Option Strict Off
Option Explicit On

Partial Module P0100_SMBerechnen

    ''' <summary>
    ''' fehler comes back as 0 or as the error number that was passed to A_MELD. drohr_e and drohr_a
    ''' are rewritten for every candidate, so after the call they hold the last candidate's values.
    ''' Candidate results are returned through VP_SM_C and VP_SM_B, which are not local to this
    ''' procedure, not through parameters.
    ''' </summary>
    Private Sub SM_P1(ByVal TW As TextWriterTraceListener, ByVal Info() As String _
         , ByRef fehler As Integer, ByRef sortiment As Single, ByRef regelwerk As String, ByRef rechen_art As Single, ByRef fire As String, ByRef medium As String, ByRef medium_art As Single, ByRef te_design As Single, ByRef ta_design As Single, ByRef pe_design As Single, ByRef pa_design As Single, ByRef pansprech As Single, ByRef pberechnen As Single _
         , ByRef peigengegendruck As Single, ByRef pgegen_kon As Single, ByRef pgegen_var As Single, ByRef te As Single, ByRef qmerf As Single, ByRef qverf As Single, ByRef molmasse As Single, ByRef MolaresNormvolumen As Single _
         , ByRef g_gas As Single, ByRef isex As Single, ByRef RealGasFaktor As Single, ByRef rho_fluess As Single, ByRef g_fluess As Single, ByRef visko As Single, ByRef visko_einheit As String, ByRef zeta_bekannt As Single _
         , ByRef drohr_e_eingabe As Single, ByRef drohr_a_eingabe As Single, ByRef drohr_e As Single, ByRef lrohr_e As Single, ByRef stutzen_e As Single, ByRef kruemmer45_e As Single, ByRef kruemmer90_e As Single, ByRef hosen_e As Single, ByRef abzweig90_e As Single, ByRef zeta_einbauten_e As Single, ByRef drohr_a As Single, ByRef lrohr_a As Single _
         , ByRef kruemmer45_a As Single, ByRef kruemmer90_a As Single, ByRef hosen_a As Single, ByRef abzweig90_a As Single, ByRef zeta_einbauten_a As Single, ByRef pv As Single, ByRef overpressure As Single, ByRef overpressurebar As Single, ByRef rechen_art_ad As Single, ByRef rechen_art_ad_was As Single, ByRef peigengegendruck_status As Integer, ByRef a0api_zoll As Single, ByRef a0ist_zoll As Single)

        '*** SCHLEIFENVERWALTUNG
        Dim IndexTotalI As Integer
        ' IndexTotalI walks the candidates of a row while sizing. IndexTotalK walks unit counts in
        ' the selection pass, and IndexTotal walks candidates inside that pass. iwahl is the
        ' current row.
        Dim IndexTotalK As Integer
        Dim IndexTotal As Integer
        Dim iwahl As Integer
        '***

        '*** PRUEFUNG
        Dim TestF21 As Integer
        ' TestF21, TestF22 and menge_pmax feed the first, second and third character of passt.
        ' FehlerStatus 19 marks a tolerated 3013 result from A_QM. FehlerKontrolle marks an
        ' invalid flow value. Either of these last two removes the candidate from selection.
        Dim TestF22 As Integer
        Dim menge_pmax As Integer
        Dim FehlerStatus As Integer
        Dim FehlerKontrolle As Integer
        '***

        '*** ERGAEBNISVERWALTUNG
        Dim OK_TC As Integer
        ' OK_C_TC and OK_B_TC become 1 when an "FFF" candidate was chosen for row 2 or row 3.
        ' While they stay 0, the "FTF" fallback search runs for that row.
        Dim OK_C_TC As Integer
        Dim OK_B_TC As Integer
        Dim MaxWahlC_TC As Integer
        Dim MaxWahlB_TC As Integer
        '***

        '*** VENTILDATEN
        Dim ventilimvario As Integer
        ' Valve data for the current candidate, passed to SM_READ on each iteration and then used
        ' by the checks and both A_QM calls.
        Dim bnb_ende1 As Single
        Dim bnb_ende2 As Single
        Dim bnb_art As Single
        Dim a0api As Single
        Dim a0ist As Single
        Dim lager_min As Single
        Dim lager_max As Single
        Dim kv_durchgang As Single
        Dim kv100 As Single
        Dim textilzahl As Single
        Dim beiwert1 As Single
        Dim beiwert2 As Single
        Dim beiwert3 As Single
        Dim beiwert4 As Single
        Dim bnb_wert1 As Single
        Dim bnb_wert2 As Single
        Dim bnb_wert3 As Single
        Dim bnb_wert4 As Single
        Dim bnb_wert5 As Single
        Dim bnb_wert6 As Single
        Dim bnb_wert7 As Single
        Dim d_eintritt As Single
        Dim d_austritt As Single
        '***

        '*** GRENZWERTE
        Dim p_min As Single
        ' These limits are handed to SM_READ, SM_PMAX and SM_VENTILBEZ_ALLEDATEN per candidate.
        ' pgegen_max_C caps pawirk in row 2 and pgegen_max_B caps it in row 3.
        Dim p_nenn As Single
        Dim p_max As Single
        Dim pgegen_max_C As Single
        Dim pgegen_max_B As Single
        Dim t_min As Single
        Dim t_max As Single
        '***

        '*** BERECHNUNG
        Dim in_pgegen_kon As Single
        Dim in_pgegen_var As Single
        Dim dp_vorgabe As Single
        Dim pansprech_abs As Single
        Dim pansprech_wirk As Single
        Dim z_eingabe As Single
        Dim dampfdruck As Single
        Dim rey As Single
        Dim ventil_dn As Single
        Dim traegheit As Single
        Dim zeta_e As Single
        Dim zeta_a As Single
        Dim zeta_stutzen As Single
        ' qmrech and qmwirk are the flows from the two A_QM modes. pewirk and pawirk come from the
        ' QMWIRK call and drive the inlet-loss and back-pressure ratios.
        Dim qmrech As Single
        Dim qmwirk As Single
        Dim pewirk_rech As Single
        Dim pawirk_rech As Single
        Dim pewirk As Single
        Dim pawirk As Single
        Dim zw_wert1 As Single
        Dim zw_wert2 As Single
        Dim zw_wert3 As Single
        Dim zw_wert4 As Single
        Dim zw_wert5 As Single
        Dim zw_wert6 As Single
        Dim ausgabe_wert As Single
        Dim wahlpunkt As Single
        Dim druckverhaeltnis As Single
        Dim qmanutz As Single
        '***

        '*** ERWEITERUNG VARIABLEN DEFINITION*** dP_em
        Dim pv_e_BAR As Single
        Dim pv_e_PROZENT As Single
        '***

        Utility.Utility_ErrPos = "01:SM_P1"

        Call UTILITYDebugAusgabe(TW, "Start SM_P1:" & Now, 1, 1, 0)

        ' One row per selection point. Column 1 holds the row id, column 3 the number of
        ' candidates, and columns 4 to 27 the unit count of candidates 1 to 24. Candidate i sits
        ' in column i+3, so candidate 24 lands in column 27, the last one the declaration allows.
        Dim feldverwaltung(3, 27) As Integer
        ' MaxWahlPunkte_SM is the last row index. ButtonSortierung_SM gives, per row, the highest
        ' unit count the selection pass will try (9999 for rows 1 to 3).
        Dim MaxWahlPunkte_SM As Integer = 3
        Dim ButtonSortierung_SM As Integer() = {0, 9999, 9999, 9999}

        Dim VentilBezeichnung As String = ""

        '*** MATCODE
        Dim mat_code As String = ""
        Dim String_Matcode As String = ""
        '***

        Dim zusatz As String = ""
        Dim bnb_dimension As String = ""
        Dim bnb_system As String = ""
        Dim ventil_art As String = ""
        Dim bnb_normart As String = ""
        Dim bnb_name As String = ""
        Dim bnb_material_rwdr As String = ""
        Dim bnb_material As String = ""
        Dim bnb_vorfabrikat As String = ""
        Dim bnb_baureihe As String = ""
        Dim katalog_dimension As String = ""
        Dim bnb_flansch As String = ""

        ' For each row, the OK_ flags turn -1 once any "FFF" (or "FTF") candidate exists.
        ' StueckMindest and IndeXmindest track the fewest units seen and the candidate holding
        ' them; 0 means none found yet.
        Dim OK_C As Integer = 0
        Dim OK_B As Integer = 0
        Dim StueckMindestC As Integer = 0
        Dim StueckMindestB As Integer = 0
        Dim IndeXmindestC_I As Integer = 0
        Dim IndeXmindestB_I As Integer = 0
        Dim OK_C_FTF As Integer = 0
        Dim OK_B_FTF As Integer = 0
        Dim StueckMindestC_FTF As Integer = 0
        Dim StueckMindestB_FTF As Integer = 0
        Dim IndeXmindestC_FTF As Integer = 0
        Dim IndeXmindestB_FTF As Integer = 0

        Utility.Utility_ErrPos = "02:SM_P1" '** EX_P1

        ' A_CAL1 runs once, before any candidate is read. The values it leaves in in_pgegen_kon,
        ' in_pgegen_var, dp_vorgabe, pansprech_abs, pansprech_wirk, dampfdruck, rey, ventil_dn,
        ' traegheit and the fluid arguments are shared by every candidate below.
        Call BerechnenAllgemein.A_CAL1(TW, Info, fehler, regelwerk, pansprech, pberechnen, peigengegendruck, pgegen_kon, pgegen_var, in_pgegen_kon _
        , in_pgegen_var, dp_vorgabe, pv, pansprech_abs, pansprech_wirk, overpressure, overpressurebar, qmerf, qverf, te, medium_art _
        , molmasse, MolaresNormvolumen, z_eingabe, g_gas, isex, RealGasFaktor, rho_fluess, g_fluess, rechen_art_ad, rechen_art_ad_was _
        , dampfdruck, rey, visko, visko_einheit, drohr_e, lrohr_e, drohr_a, lrohr_a, ventil_dn, traegheit)

        Utility.Utility_ErrPos = "03:SM_P1" '** EX_P1

        ' A positive fehler from A_CAL1 skips the whole search. Only the end trace is written, and
        ' fehler is returned as it is.
        If fehler > 0 Then
            'nichts zu tun
        ElseIf zeta_e > 100 Then
            fehler = 3001
            Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
        ElseIf zeta_a > 100 Then
            fehler = 3002
            Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
        Else

            ' ventil_art "SM " is passed to both A_QM calls. mat_code starts blank, and SM_PMAX is
            ' given it for each candidate.
            ventil_art = "SM "
            mat_code = "  "

            ' Felder für iterative Suche anlegen
            For IndexTotalI = 0 To MaxWahlPunkte_SM
                For IndexTotalK = 0 To 27
                    feldverwaltung(IndexTotalI, IndexTotalK) = 0
                Next
            Next

            ' Each row gets its id in column 1 and 24 candidates in column 3. The id becomes
            ' wahlpunkt for A_QM and decides whether results go to VP_SM_C (2) or VP_SM_B (3).
            feldverwaltung(1, 1) = 1
            feldverwaltung(1, 2) = 0
            feldverwaltung(1, 3) = 24
            feldverwaltung(2, 1) = 2
            feldverwaltung(2, 2) = 0
            feldverwaltung(2, 3) = 24
            feldverwaltung(3, 1) = 3
            feldverwaltung(3, 2) = 0
            feldverwaltung(3, 3) = 24

            ' PROGRESSBAR
            pbar1.Minimum = 0
            pbar1.Maximum = feldverwaltung(1, 3) - 1
            pbar1.Value = 0
            pbar1.Step = 1
            pbar2.Minimum = 0
            pbar2.Maximum = feldverwaltung(2, 3) - 1
            pbar2.Value = 0
            pbar2.Step = 1
            pbar3.Minimum = 0
            pbar3.Maximum = feldverwaltung(3, 3) - 1
            pbar3.Value = 0
            pbar3.Step = 1

            'Schleife ueber alle benoetigten Zeilen
            For iwahl = 2 To MaxWahlPunkte_SM

                For IndexTotalI = 1 To feldverwaltung(iwahl, 3)

                    If iwahl = 1 Then pbar1.PerformStep()
                    If iwahl = 2 Then pbar2.PerformStep()
                    If iwahl = 3 Then pbar3.PerformStep()

                    ' Per-candidate test state is reset here, so one valve's failures cannot mark
                    ' the next one.
                    TestF21 = 0
                    TestF22 = 0
                    menge_pmax = 0
                    FehlerStatus = 0
                    FehlerKontrolle = 0

                    ' VP_SM(1) is the working record for the current candidate. It is reset here,
                    ' filled through the steps below, and stored into VP_SM_C or VP_SM_B at the
                    ' end of the iteration.
                    VP_SM(1).Initialize()

                    ' SM_READ receives the row, the position IndexTotalI, regelwerk, medium_art
                    ' and sortiment. The valve data it is handed (areas, beiwert coefficients,
                    ' d_eintritt, d_austritt, p_min and the bnb fields) drive every later check
                    ' for this candidate.
                    Call SM_READ(TW, ventilimvario, regelwerk, medium_art, sortiment, iwahl, IndexTotalI, bnb_ende1, bnb_ende2, bnb_art, bnb_normart _
                              , bnb_name, bnb_dimension, bnb_material_rwdr, bnb_material, bnb_vorfabrikat, bnb_baureihe, katalog_dimension, bnb_flansch, a0api, a0api_zoll _
                              , a0ist, a0ist_zoll, lager_min, lager_max, kv_durchgang, kv100, textilzahl, beiwert1, beiwert2, beiwert3, beiwert4 _
                              , p_min, bnb_wert1, bnb_wert2, d_eintritt, d_austritt, bnb_wert3, bnb_wert4, bnb_wert5, bnb_wert6, bnb_wert7, zusatz)

                    ' This first call fills VP_SM before the start trace, which reads
                    ' VP_SM(1).VentilBez right after it.
                    Call SM_VENTILBEZ_ALLEDATEN(TW, regelwerk, sortiment, bnb_system, zusatz, bnb_dimension, bnb_normart, ventilimvario _
                            , pansprech, pberechnen, peigengegendruck, peigengegendruck_status, p_min, p_nenn, p_max, pgegen_max_C, pgegen_max_B _
                            , in_pgegen_kon, in_pgegen_var, te, t_min, t_max, dp_vorgabe, pgegen_kon, pgegen_var, d_eintritt, d_austritt _
                            , bnb_material_rwdr, bnb_material, bnb_ende1, bnb_ende2, beiwert3, beiwert4, VP_SM)

                    'Debug-Ausgabe
                    VentilBezeichnung = VP_SM(1).VentilBez
                    ' Only the local copy is tidied for the trace line. VP_SM(1).VentilBez keeps
                    ' its original spacing.
                    Call UTILITYStringReplace("  ", " ", VentilBezeichnung)
                    Call UTILITYStringReplace("  ", " ", VentilBezeichnung)
                    Call UTILITYStringReplace(" - ", "-", VentilBezeichnung)
                    Call UTILITYDebugAusgabe(TW, "//////////////////////////////////////////////////////////////////////////////////////////", 0, 0, 0)
                    Call UTILITYDebugAusgabe(TW, "// Aktuelles Ventil : " & VentilBezeichnung & " BEGINN DER AUSLEGUNG (Laufendenummer:" & CStr(IndexTotalI) & ")", 0, 0, 0)
                    Call UTILITYDebugAusgabe(TW, "//////////////////////////////////////////////////////////////////////////////////////////", 0, 0, 0)

                    ' Because row ids equal row numbers, wahlpunkt is 2 or 3 here.
                    wahlpunkt = feldverwaltung(iwahl, 1)

                    ' SM_PMAX receives te and the valve's norm, name and system together with
                    ' p_min to t_max, pgegen_max_C, pgegen_max_B and mat_code. The checks below
                    ' and the flange step then use these variables.
                    Call SM_PMAX(TW, te, bnb_normart, bnb_name, p_min, p_nenn, p_max, pgegen_max_C, pgegen_max_B, mat_code, t_min, t_max, bnb_system)

                    Utility.Utility_ErrPos = "04:SM_P1" '** EX_P1

                    ' The record starts as "TTT". The evaluation further down turns each letter to
                    ' "F" when its test stays clear.
                    VP_SM(1).passt = "TTT"

                    ' The second call to SM_VENTILBEZ_ALLEDATEN comes after SM_PMAX. It is
                    ' therefore passed the limits as they stand after that call, not the values
                    ' seen by the first call.
                    Call SM_VENTILBEZ_ALLEDATEN(TW, regelwerk, sortiment, bnb_system, zusatz, bnb_dimension, bnb_normart, ventilimvario _
                            , pansprech, pberechnen, peigengegendruck, peigengegendruck_status, p_min, p_nenn, p_max, pgegen_max_C, pgegen_max_B _
                            , in_pgegen_kon, in_pgegen_var, te, t_min, t_max, dp_vorgabe, pgegen_kon, pgegen_var, d_eintritt, d_austritt _
                            , bnb_material_rwdr, bnb_material, bnb_ende1, bnb_ende2, beiwert3, beiwert4, VP_SM)

                    VP_SM(1).MatCode = mat_code
                    ' MatCode may be cleared later by the flange check, while pmax_matcode keeps
                    ' the code that SM_PMAX produced.
                    VP_SM(1).pmax_matcode = mat_code
                    VP_SM(1).iSortiment = CInt(sortiment)

                    ' Prüfung der Temperatur und des Ansprechdrucks
                    If te < t_min Then
                        VP_SM(1).F21 = -1
                        TestF21 = 1
                    End If

                    If te > t_max Then
                        VP_SM(1).F22 = -1
                        TestF21 = 1
                    End If

                    If pansprech < p_min Then
                        VP_SM(1).F02 = -1
                        TestF21 = 1
                    End If

                    If pansprech > p_max Then
                        VP_SM(1).F03 = -1
                        TestF22 = 1
                    End If

                    ' Widerstandsbeiwerte der Ein- und Austrittsleitung
                    If zeta_bekannt = 0 Then
                        drohr_e = d_eintritt
                        zeta_e = 0
                        drohr_a = d_austritt
                        zeta_a = 0
                    ElseIf zeta_bekannt = 1 Then
                        ' An entered diameter of 0 means use the valve's own connection diameter
                        ' for that side.
                        If drohr_e_eingabe = 0 Then drohr_e = d_eintritt
                        If drohr_a_eingabe = 0 Then drohr_a = d_austritt

                        ' Stub codes 0 to 3 map to inlet coefficients 0, 0.1, 0.25 and 0.5. Any
                        ' other code leaves zeta_stutzen at its value from an earlier candidate,
                        ' or 0.
                        If stutzen_e = 0 Then zeta_stutzen = 0
                        If stutzen_e = 1 Then zeta_stutzen = 0.1
                        If stutzen_e = 2 Then zeta_stutzen = 0.25
                        If stutzen_e = 3 Then zeta_stutzen = 0.5

                        ' Friction term 0.02·L/d, with d divided by 1000, plus the fitting
                        ' coefficients. Example: lrohr_e 1, drohr_e 50 gives 0.02·1/0.05 = 0.4.
                        ' Adding stutzen code 2 (0.25) and one 90° bend (0.2) gives zeta_e 0.85.
                        ' The outlet side has no stub term.
                        zeta_e = 0.02 * lrohr_e / (drohr_e / 1000) + zeta_stutzen + kruemmer45_e * 0.12 + kruemmer90_e * 0.2 + hosen_e * 0.4 + abzweig90_e * 1.0 + zeta_einbauten_e
                        zeta_a = 0.02 * lrohr_a / (drohr_a / 1000) + kruemmer45_a * 0.12 + kruemmer90_a * 0.2 + hosen_a * 0.4 + abzweig90_a * 1.0 + zeta_einbauten_a

                        ' A coefficient above 100 is fatal for the whole run. The jump to 99999
                        ' abandons the remaining candidates and the selection pass, and fehler
                        ' stays 3001 (inlet) or 3002 (outlet).
                        If zeta_e > 100 Or zeta_a > 100 Then
                            If zeta_e > 100 Then fehler = 3001 Else fehler = 3002
                            Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                            GoTo 99999
                        End If

                        ' A pipe narrower than 90 % of the valve connection is flagged. Example:
                        ' d_eintritt 50 and drohr_e 40 gives 40 < 45, so F04 is set.
                        If drohr_e < 0.9 * d_eintritt Then
                            VP_SM(1).F04 = -1
                            TestF21 = 1
                        End If

                        If drohr_a < 0.9 * d_austritt Then
                            VP_SM(1).F05 = -1
                            TestF21 = 1
                        End If
                    End If

                    VP_SM(1).ZetaBekannt = CInt(zeta_bekannt)
                    VP_SM(1).drohr_e = drohr_e
                    VP_SM(1).drohr_a = drohr_a

                    ' The QMRECH mode fills qmrech, the flow one valve of this candidate is rated
                    ' for, which later sets the unit count. Both A_QM calls get identical inputs
                    ' apart from the mode and the output slots.
                    Call BerechnenAllgemein.A_QM(TW, Info, "QMRECH", qmrech, zw_wert1, zw_wert2, zw_wert3, pewirk_rech, zw_wert4, zw_wert5, zw_wert6, pawirk_rech _
                            , bnb_normart, ventil_art, regelwerk, sortiment, medium_art, dampfdruck, pv, g_fluess, visko, beiwert1, beiwert2, a0api_zoll, a0api _
                            , beiwert3, beiwert4, a0ist_zoll, a0ist, pansprech_abs, pansprech_wirk, dp_vorgabe, zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor _
                            , isex, te, zeta_a, drohr_a, wahlpunkt, pansprech, pberechnen, peigengegendruck, peigengegendruck_status, ausgabe_wert, rechen_art_ad _
                            , rey, fehler, ventil_dn, traegheit)

                    ' Error 3013 is tolerated. fehler is cleared so the loop goes on, and
                    ' FehlerStatus 19 later removes this candidate from selection. Any other error
                    ' is reported and ends the procedure.
                    If fehler > 0 Then
                        If fehler <> 3013 Then
                            Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                            GoTo 99999
                        End If
                        fehler = 0
                        FehlerStatus = 19
                    End If

                    ' The QMWIRK mode fills qmwirk plus pewirk and pawirk, the inlet and outlet
                    ' pressures used by the loss and back-pressure checks below.
                    Call BerechnenAllgemein.A_QM(TW, Info, "QMWIRK", qmwirk, zw_wert1, zw_wert2, zw_wert3, pewirk, zw_wert4, zw_wert5, zw_wert6, pawirk _
                            , bnb_normart, ventil_art, regelwerk, sortiment, medium_art, dampfdruck, pv, g_fluess, visko, beiwert1, beiwert2, a0api_zoll, a0api _
                            , beiwert3, beiwert4, a0ist_zoll, a0ist, pansprech_abs, pansprech_wirk, dp_vorgabe, zeta_e, drohr_e, rho_fluess, molmasse, RealGasFaktor _
                            , isex, te, zeta_a, drohr_a, wahlpunkt, pansprech, pberechnen, peigengegendruck, peigengegendruck_status, ausgabe_wert, rechen_art_ad _
                            , rey, fehler, ventil_dn, traegheit)

                    If fehler > 0 Then
                        If fehler <> 3013 Then
                            Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                            GoTo 99999
                        End If
                        fehler = 0
                        FehlerStatus = 19
                    End If

                    ' Druckverlust am Eintritt
                    pv_e_BAR = pansprech_wirk - pewirk
                    pv_e_PROZENT = pv_e_BAR / (pansprech - 1) * 100

                    VP_SM(1).pv_e_BAR = pv_e_BAR
                    VP_SM(1).pv_e_PROZENT = pv_e_PROZENT
                    VP_SM(1).pewirk_BARA = pewirk
                    VP_SM(1).pansprechwirk_BARA = pansprech_wirk

                    ' Global_DruckverlustAmEintritt is compared on the same percentage scale. A
                    ' candidate at or above it fails the first passt letter.
                    If pv_e_PROZENT >= Global_DruckverlustAmEintritt Then
                        VP_SM(1).F20 = -1
                        TestF21 = 1
                    End If

                    If iwahl = 1 Then
                        'nichts zu tun
                    ElseIf iwahl = 2 Then

                        ' The limit on constant back pressure depends on medium_art: 0.5 for types
                        ' 1 to 3 and 0.8 for types 4 to 6. The stored limit and the F10 checks
                        ' below use the same figures. Other medium types get neither a stored
                        ' limit nor an F10 check.
                        If medium_art = 1 Then VP_SM(1).v_pgegen_kon_max_PROZENT = 0.5
                        If medium_art = 2 Then VP_SM(1).v_pgegen_kon_max_PROZENT = 0.5
                        If medium_art = 3 Then VP_SM(1).v_pgegen_kon_max_PROZENT = 0.5
                        If medium_art = 4 Then VP_SM(1).v_pgegen_kon_max_PROZENT = 0.8
                        If medium_art = 5 Then VP_SM(1).v_pgegen_kon_max_PROZENT = 0.8
                        If medium_art = 6 Then VP_SM(1).v_pgegen_kon_max_PROZENT = 0.8

                        If medium_art = 1 Then
                            If in_pgegen_kon > 0.5 Then
                                VP_SM(1).F10 = -1
                                TestF21 = 1
                            End If
                        End If

                        If medium_art = 2 Then
                            If in_pgegen_kon > 0.5 Then
                                VP_SM(1).F10 = -1
                                TestF21 = 1
                            End If
                        End If

                        If medium_art = 3 Then
                            If in_pgegen_kon > 0.5 Then
                                VP_SM(1).F10 = -1
                                TestF21 = 1
                            End If
                        End If

                        If medium_art = 4 Then
                            If in_pgegen_kon > 0.8 Then
                                VP_SM(1).F10 = -1
                                TestF21 = 1
                            End If
                        End If

                        If medium_art = 5 Then
                            If in_pgegen_kon > 0.8 Then
                                VP_SM(1).F10 = -1
                                TestF21 = 1
                            End If
                        End If

                        If medium_art = 6 Then
                            If in_pgegen_kon > 0.8 Then
                                VP_SM(1).F10 = -1
                                TestF21 = 1
                            End If
                        End If

                        ' In row 2, any positive variable back pressure is flagged, and the stored
                        ' variable limit is 0.
                        If in_pgegen_var > 0.0 Then
                            VP_SM(1).F11 = -1
                            TestF21 = 1
                        End If
                        VP_SM(1).v_pgegen_var_max_PROZENT = 0

                        ' Example: pawirk 2.6, pgegen_kon 1 and pewirk 11 give (2.6-1)/10 = 0.16 >
                        ' 0.15, so F12 is set. A pawirk of 2.5 gives exactly 0.15 and passes.
                        If dp_vorgabe > 1 Or zeta_bekannt = 1 Then
                            druckverhaeltnis = (pawirk - pgegen_kon) / (pewirk - 1)
                            If druckverhaeltnis > 0.15 Then
                                VP_SM(1).F12 = -1
                                TestF21 = 1
                            End If
                            VP_SM(1).dv_PROZENT = druckverhaeltnis
                            VP_SM(1).dv_max_PROZENT = 0.15
                        End If

                        ' An outlet pressure above the row-2 ceiling counts against the second
                        ' passt letter, not the first.
                        If pawirk > pgegen_max_C Then
                            VP_SM(1).F13 = -1
                            TestF22 = 1
                        End If

                    ElseIf iwahl = 3 Then

                        ' Row 3 allows up to 0.5 for both constant and variable back pressure,
                        ' whatever the medium.
                        If in_pgegen_kon > 0.5 Then
                            VP_SM(1).F14 = -1
                            TestF21 = 1
                        End If
                        VP_SM(1).v_pgegen_kon_max_PROZENT = 0.5

                        If in_pgegen_var > 0.5 Then
                            VP_SM(1).F15 = -1
                            TestF21 = 1
                        End If
                        VP_SM(1).v_pgegen_var_max_PROZENT = 0.5

                        If dp_vorgabe > 1 Or zeta_bekannt = 1 Then
                            ' Example: pawirk 6 and pewirk 11 give 5/10 = 0.5 and pass. A pawirk
                            ' of 6.1 gives 0.51 and sets F16.
                            druckverhaeltnis = (pawirk - 1) / (pewirk - 1)
                            If druckverhaeltnis > 0.5 Then
                                VP_SM(1).F16 = -1
                                TestF21 = 1
                            End If
                            VP_SM(1).dv_PROZENT = druckverhaeltnis
                            VP_SM(1).dv_max_PROZENT = 0.5
                        End If

                        If pawirk > pgegen_max_B Then
                            VP_SM(1).F17 = -1
                            TestF22 = 1
                        End If

                    End If

                    Utility.Utility_ErrPos = "05:SM_P1" '** EX_P1
                    ' Only these four connection systems get a flange rating check. For any other
                    ' system menge_pmax stays 0, so the third passt letter becomes "F".
                    If bnb_system = "APIFF" Or bnb_system = "APIGG" Then

                        ' The rating routine gets the current outlet pressure and the design
                        ' temperatures and pressures. It fills menge_pmax and the list of usable
                        ' material codes, String_Matcode.
                        Call SM_PMAX_B16_5(TW, te, bnb_ende1 _
                         , bnb_ende2, pberechnen, pawirk, te_design, ta_design, pe_design, pa_design, menge_pmax, String_Matcode, VP_SM)

                        VP_SM(1).MatcodeEinsetzbar = String_Matcode
                        ' MatcodeEinsetzbar always receives the list. MatCode is cleared when the
                        ' candidate's code is not found in it.
                        If InStr(String_Matcode, Trim(mat_code)) = 0 Then VP_SM(1).MatCode = ""

                        'den höchst zulässigen Druck überprüfen
                        If menge_pmax = 1 Then VP_SM(1).F18 = -1

                    ElseIf bnb_system = "DINFF" Or bnb_system = "DINGG" Then

                        Call SM_PMAX_EN1092(TW, te, bnb_ende1, bnb_ende2, pberechnen, pawirk _
                                            , te_design, ta_design, pe_design, pa_design, menge_pmax, String_Matcode, mat_code, VP_SM)

                        VP_SM(1).MatcodeEinsetzbar = String_Matcode
                        If InStr(String_Matcode, Trim(mat_code)) = 0 Then VP_SM(1).MatCode = ""

                        'den höchst zulässigen Druck überprüfen
                        If menge_pmax = 1 Then VP_SM(1).F18 = -1
                    End If

                    ' A flow that SingleErrorKontrolle rejects marks the candidate through
                    ' FehlerKontrolle and later removes it from selection.
                    If SingleErrorKontrolle(qmrech) = -1 Then FehlerKontrolle = 1
                    If SingleErrorKontrolle(qmerf) = -1 Then FehlerKontrolle = 1

                    Utility.Utility_ErrPos = "06:SM_P1" '** EX_P1
                    ' Units needed round up unless the fraction is at most 0.011, and never fall
                    ' below 1. Example: qmerf 1000 and qmrech 400 give 2.5+0.989, which truncates
                    ' to 3. A ratio of 2.005 gives 2. A non-finite ratio fails the Integer
                    ' conversion, and the empty Catch leaves the column at 0.
                    Try
                        feldverwaltung(iwahl, IndexTotalI + 3) = Int(Math.Max(1, qmerf / qmrech + 0.989))
                    Catch
                    End Try

                    VP_SM(1).Stueck = feldverwaltung(iwahl, IndexTotalI + 3)
                    VP_SM(1).qmrech = qmrech
                    VP_SM(1).qmerf = qmerf

                    ' Utilisation of one valve in percent. Example: 1000 required against 400
                    ' rated gives 250.
                    qmanutz = VP_SM(1).qmerf * 100 / VP_SM(1).qmrech
                    If SingleErrorKontrolle(qmanutz) = -1 Then FehlerKontrolle = 1

                    VP_SM(1).qmanutz = qmanutz

                    VP_SM(1).pawirk_BARA = pawirk

                    VP_SM(1).iwahl = iwahl
                    VP_SM(1).ifeld = IndexTotalI

                    VP_SM(1).passt = "TTT"

                    '*** PASST? ERWEITERUNG WERTUNG
                    If TestF21 = 0 Then Mid(VP_SM(1).passt, 1, 1) = "F"
                    If TestF22 = 0 Then Mid(VP_SM(1).passt, 2, 1) = "F"
                    If menge_pmax = 0 Then Mid(VP_SM(1).passt, 3, 1) = "F"

                    ' A tolerated 3013 result forces "TTT" and zero results. The candidate can
                    ' then match neither "FFF" nor "FTF" in selection.
                    If FehlerStatus = 19 Then
                        VP_SM(1).passt = "TTT"
                        VP_SM(1).Stueck = 0
                        VP_SM(1).qmrech = 0
                        VP_SM(1).qmerf = 0
                        VP_SM(1).qmanutz = 0
                        VP_SM(1).F19 = -1
                    End If

                    ' This override runs after the 3013 one, so a candidate can carry both F19 and
                    ' F27.
                    If FehlerKontrolle = 1 Then
                        VP_SM(1).passt = "TTT"
                        VP_SM(1).Stueck = 0
                        VP_SM(1).qmrech = 0
                        VP_SM(1).qmerf = 0
                        VP_SM(1).qmanutz = 0
                        VP_SM(1).F27 = -1
                    End If

                    ' Ergebnis ablegen und kleinste Stueckzahl merken
                    If feldverwaltung(iwahl, 1) = 2 Then
                        VP_SM_C(IndexTotalI) = VP_SM(1)

                        If VP_SM(1).passt = "FFF" Then
                            OK_C = -1
                            If StueckMindestC = 0 Then
                                StueckMindestC = VP_SM(1).Stueck
                                IndeXmindestC_I = IndexTotalI
                            Else
                                If VP_SM(1).Stueck < StueckMindestC Then
                                    StueckMindestC = VP_SM(1).Stueck
                                    IndeXmindestC_I = IndexTotalI
                                End If
                            End If
                        End If

                        If VP_SM(1).passt = "FTF" Then
                            OK_C_FTF = -1
                            If StueckMindestC_FTF = 0 Then
                                StueckMindestC_FTF = VP_SM(1).Stueck
                                IndeXmindestC_FTF = IndexTotalI
                            Else
                                If VP_SM(1).Stueck < StueckMindestC_FTF Then
                                    StueckMindestC_FTF = VP_SM(1).Stueck
                                    IndeXmindestC_FTF = IndexTotalI
                                End If
                            End If
                        End If
                    End If

                    ' Row 3 mirrors row 2 but stores into VP_SM_B and uses the B counters.
                    If feldverwaltung(iwahl, 1) = 3 Then
                        VP_SM_B(IndexTotalI) = VP_SM(1)

                        If VP_SM(1).passt = "FFF" Then
                            OK_B = -1
                            If StueckMindestB = 0 Then
                                StueckMindestB = VP_SM(1).Stueck
                                IndeXmindestB_I = IndexTotalI
                            Else
                                If VP_SM(1).Stueck < StueckMindestB Then
                                    StueckMindestB = VP_SM(1).Stueck
                                    IndeXmindestB_I = IndexTotalI
                                End If
                            End If
                        End If

                        If VP_SM(1).passt = "FTF" Then
                            OK_B_FTF = -1
                            If StueckMindestB_FTF = 0 Then
                                StueckMindestB_FTF = VP_SM(1).Stueck
                                IndeXmindestB_FTF = IndexTotalI
                            Else
                                If VP_SM(1).Stueck < StueckMindestB_FTF Then
                                    StueckMindestB_FTF = VP_SM(1).Stueck
                                    IndeXmindestB_FTF = IndexTotalI
                                End If
                            End If
                        End If
                    End If

                    'Debug-Ausgabe
                    VentilBezeichnung = VP_SM(1).VentilBez
                    Call UTILITYStringReplace("  ", " ", VentilBezeichnung)
                    Call UTILITYStringReplace("  ", " ", VentilBezeichnung)
                    Call UTILITYStringReplace(" - ", "-", VentilBezeichnung)
                    Call UTILITYDebugAusgabe(TW, "//////////////////////////////////////////////////////////////////////////////////////////", 0, 0, 0)
                    Call UTILITYDebugAusgabe(TW, "// Aktuelles Ventil : " & VentilBezeichnung & " ENDE DER AUSLEGUNG (Laufendenummer:" & CStr(IndexTotalI) & ")", 0, 0, 0)
                    Call UTILITYDebugAusgabe(TW, "//////////////////////////////////////////////////////////////////////////////////////////", 0, 0, 0)

                Next

                ' After a row finishes, its bar is forced full. The Try keeps a failing progress
                ' update from stopping the sizing.
                Try
                    If iwahl = 1 Then
                        pbar1.Maximum = 10
                        pbar1.Value = 10
                    End If
                    If iwahl = 2 Then
                        pbar2.Maximum = 10
                        pbar2.Value = 10
                    End If
                    If iwahl = 3 Then
                        pbar3.Maximum = 10
                        pbar3.Value = 10
                    End If
                Catch
                End Try
            Next

            '*** INDEXSORTIERUNG
            OK_TC = 0
            OK_C_TC = 0
            OK_B_TC = 0

            ' Rows with no "FFF" candidate skip straight to 2000 and are left to the "FTF"
            ' fallback further down.
            For iwahl = 2 To MaxWahlPunkte_SM
                If iwahl = 2 And OK_C = 0 Then GoTo 2000
                If iwahl = 3 And OK_B = 0 Then GoTo 2000

                ' No "FFF" candidate needs fewer units than StueckMindestC or StueckMindestB, so
                ' the search starts at that count without missing one. It starts at 1 when nothing
                ' was recorded.
                MaxWahlC_TC = 1
                If iwahl = 2 And StueckMindestC > 0 Then MaxWahlC_TC = StueckMindestC
                If iwahl = 3 And StueckMindestB > 0 Then MaxWahlC_TC = StueckMindestB

                MaxWahlB_TC = 1
                If iwahl = 2 And IndeXmindestC_I > 0 Then MaxWahlB_TC = IndeXmindestC_I
                If iwahl = 3 And IndeXmindestB_I > 0 Then MaxWahlB_TC = IndeXmindestB_I

                ' Tries unit counts upward from the smallest one found, up to 9999. For each count
                ' it scans all candidates from the first index. The
                ' first "FFF" candidate that is also VentilMoeglich is taken. VentilMoeglich is
                ' not part of passt, so the fewest-unit candidate may be rejected here and a
                ' higher count chosen.
                For IndexTotalK = MaxWahlC_TC To ButtonSortierung_SM(iwahl)
                    For IndexTotal = 1 To feldverwaltung(iwahl, 3)

                        If feldverwaltung(iwahl, IndexTotal + 3) = IndexTotalK Then
                            If iwahl = 1 Then
                                ' Nichts zu tun
                            ElseIf iwahl = 2 Then
                                If VP_SM_C(IndexTotal).passt = "FFF" And VP_SM_C(IndexTotal).VentilMoeglich Then
                                    ' Element 1 of VP_SM_C also holds candidate 1's own record.
                                    ' Optimal is stored there whichever candidate wins.
                                    VP_SM_C(1).Optimal = IndexTotal
                                    OK_C_TC = 1
                                    GoTo 2000
                                End If
                            ElseIf iwahl = 3 Then
                                If VP_SM_B(IndexTotal).passt = "FFF" And VP_SM_B(IndexTotal).VentilMoeglich Then
                                    VP_SM_B(1).Optimal = IndexTotal
                                    OK_B_TC = 1
                                    GoTo 2000
                                End If
                            End If
                        End If
                    Next
                Next

2000:
            Next

            If OK_TC = 0 Then
            End If

            ' Runs only when no "FFF" candidate was chosen for row 2. It repeats the search over
            ' "FTF" candidates from their smallest unit count, or from 1 if none exist. If nothing
            ' qualifies up to 9999 units, Optimal is left as it was.
            If OK_C_TC = 0 Then
                iwahl = 2
                MaxWahlC_TC = 1
                MaxWahlB_TC = 1
                If StueckMindestC_FTF > 0 Then MaxWahlC_TC = StueckMindestC_FTF
                If IndeXmindestC_FTF > 0 Then MaxWahlB_TC = IndeXmindestC_FTF

                For IndexTotalK = MaxWahlC_TC To ButtonSortierung_SM(iwahl)
                    For IndexTotal = 1 To feldverwaltung(iwahl, 3)
                        If feldverwaltung(iwahl, IndexTotal + 3) = IndexTotalK Then
                            If VP_SM_C(IndexTotal).passt = "FTF" And VP_SM_C(IndexTotal).VentilMoeglich Then
                                VP_SM_C(1).Optimal = IndexTotal
                                GoTo 2002
                            End If
                        End If
                    Next
                Next
2002:
            End If

            ' Same fallback for row 3, searching VP_SM_B and writing its choice to
            ' VP_SM_B(1).Optimal.
            If OK_B_TC = 0 Then
                iwahl = 3
                MaxWahlC_TC = 1
                MaxWahlB_TC = 1
                If StueckMindestB_FTF > 0 Then MaxWahlC_TC = StueckMindestB_FTF
                If IndeXmindestB_FTF > 0 Then MaxWahlB_TC = IndeXmindestB_FTF

                For IndexTotalK = MaxWahlC_TC To ButtonSortierung_SM(iwahl)
                    For IndexTotal = 1 To feldverwaltung(iwahl, 3)
                        If feldverwaltung(iwahl, IndexTotal + 3) = IndexTotalK Then
                            If VP_SM_B(IndexTotal).passt = "FTF" And VP_SM_B(IndexTotal).VentilMoeglich Then
                                VP_SM_B(1).Optimal = IndexTotal
                                GoTo 2003
                            End If
                        End If
                    Next
                Next
2003:
            End If

        End If

        '*** Ende der Prozedur und Debugausgabe
99999:
        ' Reached both at normal completion and through GoTo 99999 after a fatal error, so the end
        ' trace is always written.
        Call UTILITYDebugAusgabe(TW, "Ende SM_P1:" & Now, 1, 1, 0)
        Call UTILITYDebugAusgabe(TW, "", 0, 0, -1)

    End Sub
End Module
