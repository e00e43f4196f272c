' Sizes valves of the SEP series. The common process values are prepared once, and then each of
' the 687 table rows is read as a candidate. Each candidate is checked against its temperature,
' pressure, pipe-loss and back-pressure limits, and gets a capacity and a required piece count.
' The working record VP_SEP(1) is reset and filled for each row, then stored in VP_SEP_O under the
' row number, while A_CYCLES keeps the piece counts for the final search. A three-letter Passt
' code records which check groups passed. The closing search writes into VP_SEP_O(1).Optimal the
' row with the fewest pieces among fully passing candidates, or else among candidates failing only
' on pressure. Error codes from the helpers, other than the tolerated 3013 from A_QM, end the run
' before that search.
Partial Module P0100_SEPBerechnen

	''' <summary>
	''' All results leave through ByRef arguments (drohr_e, drohr_a, fehler, a0api_zoll, a0ist_zoll
	''' and the values A_CAL1 fills) and through the shared arrays VP_SEP and VP_SEP_O. A caller
	''' must read fehler first, because a nonzero value means the candidate search was skipped.
	''' </summary>
	Private Sub SEP_P1(ByVal TW As System.Diagnostics.TextWriterTraceListener, ByVal Info() As String, ByRef fehler As Integer, ByRef sortiment As Single, ByRef regelwerk As String, ByRef rechen_art As Single, ByRef fire As String, ByRef medium As String, ByRef medium_art As Single, ByRef te_design As Single, ByRef ta_design As Single, ByRef pe_design As Single, ByRef pa_design As Single, ByRef pansprech As Single, ByRef pberechnen As Single, ByRef peigengegendruck As Single, ByRef pgegen_kon As Single, ByRef pgegen_var As Single, ByRef te As Single, ByRef qmerf As Single, ByRef qverf As Single, ByRef molmasse As Single, ByRef MolaresNormvolumen As Single, ByRef g_gas As Single, ByRef isex As Single, ByRef RealGasFaktor As Single, ByRef rho_fluess As Single, ByRef g_fluess As Single, ByRef visko As Single, ByRef visko_einheit As String, ByRef zeta_bekannt As Single, ByRef drohr_e_eingabe As Single, ByRef drohr_a_eingabe As Single, ByRef drohr_e As Single, ByRef lrohr_e As Single, ByRef stutzen_e As Single, ByRef kruemmer45_e As Single, ByRef kruemmer90_e As Single, ByRef hosen_e As Single, ByRef abzweig90_e As Single, ByRef zeta_einbauten_e As Single, ByRef drohr_a As Single, ByRef lrohr_a As Single, ByRef kruemmer45_a As Single, ByRef kruemmer90_a As Single, ByRef hosen_a As Single, ByRef abzweig90_a As Single, ByRef zeta_einbauten_a As Single, ByRef pv As Single, ByRef overpressure As Single, ByRef overpressurebar As Single, ByRef rechen_art_ad As Single, ByRef rechen_art_ad_was As Single, ByRef peigengegendruck_status As Integer, ByRef a0api_zoll As Single, ByRef a0ist_zoll As Single)

		'----------------------------------------------------------------------------------------------------
		'           Berechnen SEP  
		'----------------------------------------------------------------------------------------------------

		Dim pmax As Single
		Dim pamax As Single
		Dim tmin As Single
		Dim tmax As Single
		Dim pamax_c As Single
		Dim grenzwert_c As Single
		Dim qm_wert1 As Single
		Dim qm_wert2 As Single
		Dim qm_wert3 As Single
		Dim qm_wert4 As Single
		Dim qm_wert5 As Single
		Dim qm_wert6 As Single
		Dim qm_wert7 As Single
		Dim qm_wert8 As Single
		Dim parech As Single
		Dim perech As Single
		Dim qmrech As Single
		Dim qmwirk As Single
		Dim pawirk As Single
		Dim pewirk As Single
		Dim pgegen_kon_max As Single
		Dim pgegen_var_max As Single
		Dim rho_gas As Single
		Dim zeta_stutzen_e As Single
		Dim pgegen As Single
		Dim p_eintritt As Single
		Dim pansprechwirk As Single
		Dim dichte_15 As Single
		Dim viskositaet_15 As Single
		Dim zeta_summe_e As Single
		Dim zeta_summe_a As Single
		Dim pmin_c As Single
		Dim pmax_c As Single
		Dim drohr_e_tab As Single
		Dim drohr_a_tab As Single
		Dim dn_e As Single
		Dim dn_a As Single
		Dim nennweite As Single
		Dim anschluss_e As Single
		Dim anschluss_a As Single
		Dim a0api_mm2 As Single
		Dim a0ist_mm2 As Single
		Dim sep_wert1 As Single
		Dim sep_wert2 As Single
		Dim sep_wert3 As Single
		Dim kennwert1 As Single
		Dim kennwert2 As Single
		Dim sep_wert4 As Single
		Dim sep_wert5 As Single
		Dim sep_wert6 As Single
		Dim sep_wert7 As Single
		Dim sep_wert8 As Single
		Dim sep_wert9 As Single
		Dim mindestens_eine_melde_fsms_available As Single
		Dim kennwert3 As Single
		Dim kennwert4 As Single

		Dim ventil_id As Integer

		' begin: Dimensionierungs-Routine

		Utility_ErrPos = "01:SEP_P1"
		Call UtilityDebugAusgabe(TW, "Start SEP_P1:" & CStr(Now), 1, 1, 0)

		Dim A_CYCLES(3, 690) As Integer
		Dim anzahl_koerper As Integer = 1
		Dim zuTestendeGroessen() As Integer = {0, 9999, 9999, 9999}
		Dim ventil_bez As String = ""

		Dim laufvarfeld As Integer
		Dim zaehler As Integer
		Dim ifeld As Integer
		Dim meldekontrolle As Integer
		Dim druckkontrolle_alles_iO As Integer
		Dim temperaturalllkontrolle As Integer
		Dim mindestens_1_einsatzmoeglichkeit_geprueft As Integer
		Dim error_reset As Integer
		Dim rechenfehler As Integer

		Dim pmax_matcode As String = ""
		Dim pmax_matcodes_einsetzbar As String = ""

		Dim laufvarliste As Integer

		Dim res_dv_prozent As Single

		Dim baureihe As String = ""
		Dim ausfuehrung As String = ""
		Dim ausfuehrung_zusatz As String = ""
		Dim zertifiziert As String = ""

		Dim v_pe_e As Single
		Dim v_pe_e_prozent As Single
		Dim listen_nr As Single

		Dim ventiltyp As String = ""
		Dim ventilkennung As String = ""
		Dim bez_e As String = ""
		Dim bez_a As String = ""
		Dim druckstufe_e As String = ""
		Dim druckstufe_a As String = ""

		Dim zaehler_min As Integer
		Dim zaehler_max As Integer

		Dim nur_check_nichtiO As Integer = 0
		Dim nur_check_iO As Integer = 0
		Dim nur_check_iO_ifeld As Integer = 0
		Dim nur_check_nichtiO_pruefdruck As Integer = 0
		Dim nur_check_iO_pruefdruck As Integer = 0
		Dim nur_check_iO_pruefdruck_ifeld As Integer = 0

		Utility_ErrPos = "02:SEP_P1"

		' A_CAL1 derives the run-wide values from the inputs once, before the candidate loop: back
		' pressures, effective set and inlet pressures, gas or liquid properties, and the two
		' extra kennwert values. Every candidate then reuses these values.
		Call A_CAL1(TW, _
						Info, _
						fehler, _
						regelwerk, _
						pansprech, _
						pberechnen, _
						peigengegendruck, _
						pgegen_kon, _
						pgegen_var, _
						pgegen_kon_max, _
						pgegen_var_max, _
						pgegen, _
						pv, _
						p_eintritt, _
						pansprechwirk, _
						overpressure, _
						overpressurebar, _
						qmerf, _
						qverf, _
						te, _
						medium_art, _
						molmasse, _
						MolaresNormvolumen, _
						rho_gas, _
						g_gas, _
						isex, _
						RealGasFaktor, _
						rho_fluess, _
						g_fluess, _
						rechen_art_ad, _
						rechen_art_ad_was, _
						dichte_15, _
						viskositaet_15, _
						visko, _
						visko_einheit, _
						drohr_e, _
						lrohr_e, _
						drohr_a, _
						lrohr_a, _
						kennwert3, _
						kennwert4)

		Utility_ErrPos = "03:SEP_P1"
		' A nonzero code from A_CAL1 skips the loop and the final search entirely, so VP_SEP_O is
		' not refilled on this run.
		If fehler > 0 Then GoTo FEHLERSTOP

		' The two loss sums are only calculated per candidate, inside the loop, where the same 100
		' limit is checked again with the same error codes.
		If zeta_summe_e > 100 Then
			fehler = 3001
			Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
			GoTo FEHLERSTOP
		End If

		If zeta_summe_a > 100 Then
			fehler = 3002
			Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
			GoTo FEHLERSTOP
		End If

		ventiltyp = "SEP"
		pmax_matcode = "  "

		' A_CYCLES is cleared for every row up to anzahl_koerper and every column, so that a
		' candidate whose piece count cannot be computed keeps 0 there.
		For laufvarfeld = 0 To anzahl_koerper
			For zaehler = 0 To 690
				A_CYCLES(laufvarfeld, zaehler) = 0
			Next zaehler
		Next laufvarfeld

		' Row 1 of A_CYCLES describes the single list: column 1 is its list number (handed to A_QM
		' as listen_nr), and column 3 is the candidate count. Columns 4 onwards hold one piece
		' count per candidate, so candidate 687 lands in column 690, the last one the array has.
		A_CYCLES(1, 1) = 1
		A_CYCLES(1, 2) = 0
		A_CYCLES(1, 3) = 687

		' Progress-bar setup is wrapped in Try so that a failing pbar1 cannot stop the
		' calculation.
		Try
			pbar1.Minimum = 0
			pbar1.Maximum = A_CYCLES(1, 3) - 1
			pbar1.Value = 0
			pbar1.Step = 1
		Catch
		End Try

		laufvarliste = 1

		Try
			' The whole candidate loop sits inside one Try. An exception ends the loop early, but
			' the search after it still runs over the records already stored.
			For laufvarfeld = 1 To A_CYCLES(laufvarliste, 3)

				pbar1.PerformStep()

				' These flags are reset per candidate. Each one turns its letter of Passt into
				' "T", and error_reset or rechenfehler later overrides the whole code.
				meldekontrolle = 0
				druckkontrolle_alles_iO = 0
				temperaturalllkontrolle = 0
				error_reset = 0
				rechenfehler = 0

				VP_SEP(1).Initialize()

				' SEP_READ loads the table row given by laufvarliste and laufvarfeld: sizes, flow
				' areas, pressure limits, tabulated pipe diameters and the variant fields that the
				' checks below depend on.
				Call SEP_READ(TW, regelwerk, medium_art, sortiment, laufvarliste, laufvarfeld, _
							  dn_e, dn_a, nennweite, ventilkennung, bez_e, bez_a, anschluss_e, anschluss_a, _
							  a0ist_mm2, a0ist_zoll, sep_wert1, sep_wert2, sep_wert3, kennwert1, kennwert2, _
							  pmin_c, pmax_c, drohr_e_tab, drohr_a_tab, _
							  sep_wert4, sep_wert5, sep_wert6, sep_wert7, sep_wert8, sep_wert9, _
							  baureihe, ausfuehrung, ausfuehrung_zusatz, zertifiziert, pamax_c, grenzwert_c, ventil_id)

				' This first call builds the designation for the debug header. It runs again
				' below, once the limits have been adjusted for SE and SEE.
				Call SEP_VENTILBEZ_ALLEDATEN(TW, regelwerk, sortiment, bez_e, bez_a, ventilkennung, drohr_e_tab, drohr_a_tab, anschluss_e, anschluss_a, dn_e, dn_a, _
											 pansprech, pberechnen, peigengegendruck, peigengegendruck_status, pmin_c, pmax_c, pmax, pamax, pamax_c, grenzwert_c, _
											 pgegen_kon_max, pgegen_var_max, te, tmin, tmax, pgegen, pgegen_kon, pgegen_var, _
											 baureihe, ausfuehrung, ausfuehrung_zusatz, zertifiziert, druckstufe_e, druckstufe_a, ventil_id, kennwert1, kennwert2, VP_SEP)

				ventil_bez = VP_SEP(1).VentilBez
				' The double-space replacement runs twice so that runs of up to four spaces also
				' collapse to one.
				UTILITYStringReplace("  ", " ", ventil_bez)
				UTILITYStringReplace("  ", " ", ventil_bez)
				UTILITYStringReplace(" - ", "-", ventil_bez)

				Call UtilityDebugAusgabe(TW, "//////////////////////////////////////////////////////////////////////////////////////////", 0, 0, 0)
				Call UtilityDebugAusgabe(TW, "// Aktuelles Ventil : " & ventil_bez & " BEGINN DER AUSLEGUNG (Laufendenummer:" & CStr(laufvarfeld) & ")", 0, 0, 0)
				Call UtilityDebugAusgabe(TW, "//////////////////////////////////////////////////////////////////////////////////////////", 0, 0, 0)

				Utility_ErrPos = "04:SEP_P1"

				listen_nr = A_CYCLES(laufvarliste, 1)

				' This call supplies pmax, pamax, tmin and tmax from the inlet and outlet sizes
				' and the temperature, together with the pressure stages of both connections.
				Call SEP_PMAX_B16_5(TW, ausfuehrung, te, dn_e, dn_a, te_design, ta_design, pmax, pamax, tmin, tmax, druckstufe_e, druckstufe_a)

				Utility_ErrPos = "05:SEP_P1"

				' For SE, the limits from SEP_PMAX_B16_5 are replaced by the row's own pmax_c and
				' pamax_c and by a fixed range. Because te is in kelvin (273.15 is subtracted
				' below to get °C), 78.15 to 903.15 means -195 to 630 °C.
				If ausfuehrung = "SE" Then
					druckstufe_e = ""
					druckstufe_a = ""
					pmax = pmax_c
					pamax = pamax_c
					tmin = 78.15
					tmax = 903.15
				End If

				' For SEE, only the inlet side takes the row's own limit. The outlet keeps pamax
				' and its pressure stage.
				If ausfuehrung = "SEE" Then
					druckstufe_e = ""
					pmax = pmax_c
				End If

				VP_SEP(1).Passt = "TTT"

				' Called again so that it receives the final pmax, pamax, tmin, tmax and pressure
				' stages after the SE/SEE overrides.
				Call SEP_VENTILBEZ_ALLEDATEN(TW, regelwerk, sortiment, bez_e, bez_a, ventilkennung, drohr_e_tab, drohr_a_tab, anschluss_e, anschluss_a, dn_e, dn_a, _
											 pansprech, pberechnen, peigengegendruck, peigengegendruck_status, pmin_c, pmax_c, pmax, pamax, pamax_c, grenzwert_c, _
											 pgegen_kon_max, pgegen_var_max, te, tmin, tmax, pgegen, pgegen_kon, pgegen_var, _
											 baureihe, ausfuehrung, ausfuehrung_zusatz, zertifiziert, druckstufe_e, druckstufe_a, ventil_id, kennwert1, kennwert2, VP_SEP)

				VP_SEP(1).pmax_matcode = pmax_matcode
				VP_SEP(1).iSortiment = sortiment

				' Temperature and pressure-range violations set meldekontrolle, the first Passt
				' letter. Exceeding pmax instead belongs to the pressure group, the second letter,
				' which the fallback search treats differently.
				If te < tmin Then
					VP_SEP(1).F21 = -1
					meldekontrolle = 1
				End If
				If te > tmax Then
					VP_SEP(1).F22 = -1
					meldekontrolle = 1
				End If
				If pansprech < pmin_c Then
					VP_SEP(1).F02 = -1
					meldekontrolle = 1
				End If
				If pansprech > pmax_c Then
					VP_SEP(1).F23 = -1
					meldekontrolle = 1
				End If
				If pansprech > pmax Then
					VP_SEP(1).F03 = -1
					druckkontrolle_alles_iO = 1
				End If

				' With no known piping (zeta_bekannt 0), the tabulated diameters are used and no
				' pipe losses are counted.
				If zeta_bekannt = 0 Then

					drohr_e = drohr_e_tab
					zeta_summe_e = 0
					drohr_a = drohr_a_tab
					zeta_summe_a = 0

				ElseIf zeta_bekannt = 1 Then

					' A diameter entered as 0 means none was given, so the tabulated value is
					' used.
					If drohr_e_eingabe = 0 Then
						drohr_e = drohr_e_tab
					End If

					If drohr_a_eingabe = 0 Then
						drohr_a = drohr_a_tab
					End If

					If stutzen_e = 0 Then zeta_stutzen_e = 0          'scharfkantig
					If stutzen_e = 1 Then zeta_stutzen_e = 0.1        'leicht eingezogen
					If stutzen_e = 2 Then zeta_stutzen_e = 0.25       'konisch eingezogen
					If stutzen_e = 3 Then zeta_stutzen_e = 0.5        'abgerundet

					' The sum uses a friction factor of 0.02 times length over diameter, with the
					' diameter converted from mm to m, plus fixed losses per fitting. Example:
					' lrohr_e 2, drohr_e 50, stutzen_e 3 and two 90° bends give 0.02*2/0.05 + 0.5
					' + 2*0.2 = 1.7. A diameter of 0 with a nonzero length gives an infinite sum,
					' which fails the 100 check as error 3001.
					zeta_summe_e = 0.02 * lrohr_e / (drohr_e / 1000) + zeta_stutzen_e + kruemmer45_e * 0.12 + kruemmer90_e * 0.2 + hosen_e * 0.4 + abzweig90_e * 1 + zeta_einbauten_e
					zeta_summe_a = 0.02 * lrohr_a / (drohr_a / 1000) + kruemmer45_a * 0.12 + kruemmer90_a * 0.2 + hosen_a * 0.4 + abzweig90_a * 1 + zeta_einbauten_a

					If zeta_summe_e > 100 Then
						fehler = 3001
						Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
						GoTo FEHLERSTOP
					End If

					If zeta_summe_a > 100 Then
						fehler = 3002
						Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
						GoTo FEHLERSTOP
					End If

					' Pipes narrower than 90 % of the tabulated size are flagged. With a tabulated
					' 50 mm, anything below 45 mm sets F04 or F05.
					If drohr_e < 0.9 * drohr_e_tab Then
						VP_SEP(1).F04 = -1
						meldekontrolle = 1
					End If
					If drohr_a < 0.9 * drohr_a_tab Then
						VP_SEP(1).F05 = -1
						meldekontrolle = 1
					End If

				End If

				VP_SEP(1).ZetaBekannt = zeta_bekannt
				VP_SEP(1).drohr_e = drohr_e
				VP_SEP(1).drohr_a = drohr_a

				' The first A_QM pass, in mode "QMRECH", yields the calculated capacity qmrech
				' with perech and parech. Error 3013 is tolerated: it is cleared and remembered in
				' error_reset, which later marks the candidate with F19 and zeroes its figures.
				Call A_QM(TW, Info, "QMRECH", qmrech, qm_wert1, qm_wert2, qm_wert3, perech, qm_wert4, qm_wert5, qm_wert6, parech _
						, ventilkennung, ventiltyp, regelwerk, sortiment, medium_art, dichte_15 _
						, pv, g_fluess, visko, qm_wert7, qm_wert8, a0api_zoll, a0api_mm2, kennwert1, kennwert2, a0ist_zoll, a0ist_mm2 _
						, p_eintritt, pansprechwirk, pgegen, zeta_summe_e, drohr_e, rho_fluess _
						, molmasse, RealGasFaktor, isex _
						, te, zeta_summe_a, drohr_a, listen_nr, pansprech, pberechnen, peigengegendruck, peigengegendruck_status _
						, mindestens_eine_melde_fsms_available _
						, rechen_art_ad, viskositaet_15 _
						, fehler _
						, kennwert3, kennwert4)
				If fehler > 0 Then
					If fehler = 3013 Then
						fehler = 0
						error_reset = 19
					Else
						Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
						GoTo FEHLERSTOP
					End If
				End If

				' The second pass, in mode "QMWIRK", yields the effective inlet and outlet
				' pressures pewirk and pawirk, which the inlet-loss and back-pressure checks below
				' use. It handles 3013 in the same way.
				Call A_QM(TW, Info, "QMWIRK", qmwirk, qm_wert1, qm_wert2, qm_wert3, pewirk, qm_wert4, qm_wert5, qm_wert6, pawirk _
						, ventilkennung, ventiltyp, regelwerk, sortiment, medium_art, dichte_15 _
						, pv, g_fluess, visko, qm_wert7, qm_wert8, a0api_zoll, a0api_mm2, kennwert1, kennwert2, a0ist_zoll, a0ist_mm2 _
						, p_eintritt, pansprechwirk, pgegen, zeta_summe_e, drohr_e, rho_fluess _
						, molmasse, RealGasFaktor, isex _
						, te, zeta_summe_a, drohr_a, listen_nr, pansprech, pberechnen, peigengegendruck, peigengegendruck_status _
						, mindestens_eine_melde_fsms_available _
						, rechen_art_ad, viskositaet_15 _
						, fehler _
						, kennwert3, kennwert4)
				If fehler > 0 Then
					If fehler = 3013 Then
						fehler = 0
						error_reset = 19
					Else
						Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
						GoTo FEHLERSTOP
					End If
				End If

				v_pe_e = pansprechwirk - pewirk

				' Subtracting 1 from pansprech turns it from bara into an over-pressure. Example:
				' pansprech 11, pansprechwirk 11 and pewirk 10.7 give 0.3 / 10 * 100 = 3 %, which
				' is flagged with F20 if it reaches Global_DruckverlustAmEintritt.
				v_pe_e_prozent = v_pe_e / (pansprech - 1) * 100

				VP_SEP(1).pv_e_BAR = v_pe_e
				VP_SEP(1).pv_e_PROZENT = v_pe_e_prozent

				VP_SEP(1).pewirk = pewirk
				VP_SEP(1).pansprechwirk = pansprechwirk

				If v_pe_e_prozent >= Global_DruckverlustAmEintritt Then
					VP_SEP(1).F20 = -1
					meldekontrolle = 1
				End If

				'----------------------------------------------------------------------------
				' Debug-Liste der wichtigsten Parameter schreiben
				'----------------------------------------------------------------------------

				Call UtilityDebugAusgabe(TW, "Subroutine SEP_P1", 1, 1, 0)
				Call UtilityDebugAusgabe(TW, "Ausfuehrung             : " & UtilityMyFormat(ausfuehrung, 20) & " |", 2, 2, 0)
				Call UtilityDebugAusgabe(TW, "Ausfuehrung             : " & UtilityMyFormat(ausfuehrung_zusatz, 20) & " |", 2, 2, 0)
				Call UtilityDebugAusgabe(TW, "Zertifiziert            : " & UtilityMyFormat(zertifiziert, 20) & " |", 2, 2, 0)
				Call UtilityDebugAusgabe(TW, "pgegen      [bara      ]: " & UtilityMyFormat(pgegen, 20) & " |pgegen = ((pgegen_kon - 1) + (pgegen_var - 1)) + 1 ", 2, 2, 0)
				Call UtilityDebugAusgabe(TW, "pewirk      [bara      ]: " & UtilityMyFormat(pewirk, 20) & " |aus A_QM", 2, 2, 0)
				Call UtilityDebugAusgabe(TW, "pawirk      [bara      ]: " & UtilityMyFormat(pawirk, 20) & " |aus A_QM", 2, 2, 0)
				Call UtilityDebugAusgabe(TW, "pamax       [bara      ]: " & UtilityMyFormat(pamax, 20) & " |aus SEP_PMAX_B16_5", 2, 2, 0)
				Call UtilityDebugAusgabe(TW, "pamax_c     [bara      ]: " & UtilityMyFormat(pamax_c, 20) & " |pamax_c aus SEP_READ", 2, 2, 0)

				' Any positive maximum back pressure delivered by A_CAL1 flags the candidate. The
				' stored percentages stay 0.
				If pgegen_kon_max > 0 Then
					VP_SEP(1).F06 = -1
					meldekontrolle = 1
				End If
				VP_SEP(1).v_pgegen_kon_max_PROZENT = 0

				If pgegen_var_max > 0 Then
					VP_SEP(1).F07 = -1
					meldekontrolle = 1
				End If
				VP_SEP(1).v_pgegen_var_max_PROZENT = 0

				' With back pressure above 1 bara or with known piping, the ratio of outlet to
				' inlet over-pressure is limited to 0.3, despite the name holding a fraction
				' rather than a percent. Example: pawirk 3 and pewirk 11 give 2/10 = 0.2, which
				' passes.
				If pgegen > 1 Or zeta_bekannt = 1 Then
					res_dv_prozent = (pawirk - 1) / (pewirk - 1)
					If res_dv_prozent > 0.3 Then
						VP_SEP(1).F08 = -1
						meldekontrolle = 1
					End If
					VP_SEP(1).dv_PROZENT = res_dv_prozent
					VP_SEP(1).dv_max_PROZENT = 0.3
				End If

				' The row's own outlet limit pamax_c is enforced only when ausfuehrung_zusatz is
				' blank. The pamax check below applies to every candidate.
				If Trim(ausfuehrung_zusatz) = "" Then
					If pawirk > pamax_c Then
						VP_SEP(1).F09 = -1
						druckkontrolle_alles_iO = 1
						Call UtilityDebugAusgabe(TW, "If pawirk > pamax_c then Gegendruck zu hoch (SEP_READ)", 1, 1, 0)
					End If
				End If

				If pawirk > pamax Then
					VP_SEP(1).F25 = -1
					druckkontrolle_alles_iO = 1
					Call UtilityDebugAusgabe(TW, "If pawirk > pamax then Gegendruck zu hoch", 1, 1, 0)
				End If

				Utility_ErrPos = "06:SEP_P1"

				' This call checks the material codes against design temperatures and pressures
				' and sets temperaturalllkontrolle, the third Passt letter, together with the
				' chosen code and the usable code list.
				Call SEP_PMAX_AlleMC_B16_5(TW, _
										   ausfuehrung, _
										   te, _
										   dn_e, _
										   dn_a, _
										   pberechnen, _
										   pawirk, _
										   te_design, _
										   ta_design, _
										   pe_design, _
										   pa_design, _
										   temperaturalllkontrolle, _
										   pmax_matcodes_einsetzbar, _
										   pmax_matcode, _
										   VP_SEP)

				If ausfuehrung = "SE" Then
					Call UtilityDebugAusgabe(TW, "----------", 1, 1, 0)
					Call UtilityDebugAusgabe(TW, "Start SE=Schweissendenventil", 1, 1, 0)

					' For SE, the result of the material call is overridden. The temperature group
					' always passes, and the code follows te in °C: up to 425 gives 15, up to 550
					' gives 16, up to 590 gives 17, above 630 gives no code, and between 590 and
					' 630 the code stays 18. Example: te 773.15 K is 500 °C, which gives code 16
					' with the list "18|16|17|".
					temperaturalllkontrolle = 0   ' Alles iO	
					pmax_matcode = "18"
					pmax_matcodes_einsetzbar = "18"

					If Math.Round(te - 273.15, 2) <= 425.0# Then
						pmax_matcode = "15"
						pmax_matcodes_einsetzbar = "18|15|16|17|"
						Call UtilityDebugAusgabe(TW, "Eingegebene Temperatur" & " <= " & CStr(425.0F) & " °C", 2, 2, 0)
					ElseIf Math.Round(te - 273.15, 2) <= 550.0# Then
						pmax_matcode = "16"
						pmax_matcodes_einsetzbar = "18|16|17|"
						Call UtilityDebugAusgabe(TW, "Eingegebene Temperatur" & " <= " & CStr(590.0F) & " °C", 2, 2, 0)
					ElseIf Math.Round(te - 273.15, 2) <= 590.0# Then
						pmax_matcode = "17"
						pmax_matcodes_einsetzbar = "18|17|"
						Call UtilityDebugAusgabe(TW, "Eingegebene Temperatur" & " <= " & CStr(590.0F) & " °C", 2, 2, 0)
					ElseIf Math.Round(te - 273.15, 2) > 630.0# Then
						pmax_matcode = ""
						pmax_matcodes_einsetzbar = ""
						Call UtilityDebugAusgabe(TW, "Eingegebene Temperatur" & " > " & CStr(630.0F) & " °C , Kein Mateialcode einsetzbar", 2, 2, 0)
					End If

					Call UtilityDebugAusgabe(TW, "MatcodeEinsetzbar : " & pmax_matcodes_einsetzbar, 2, 2, 0)
					Call UtilityDebugAusgabe(TW, "Matcode gewaehlt  : " & pmax_matcode, 2, 2, 0)
					Call UtilityDebugAusgabe(TW, "Ende SE=Schweissendenventil", 1, 1, 0)
					Call UtilityDebugAusgabe(TW, "----------", 1, 1, 0)
				End If        'Ende: If ausfuehrung = "SE" Then

				If ausfuehrung = "SEE" Then
				End If

				'----------------------------------------------------------------------
				' VP Liste speichern
				'----------------------------------------------------------------------

				Utility_ErrPos = "07:SEP_P1"

				VP_SEP(1).MatCode = pmax_matcode
				VP_SEP(1).MatcodeEinsetzbar = pmax_matcodes_einsetzbar

				' The chosen code is kept only if it occurs as text in the pipe-separated usable
				' list. Otherwise the stored code is cleared.
				If InStr(pmax_matcodes_einsetzbar, Trim(pmax_matcode)) = 0 Then
					VP_SEP(1).MatCode = ""
				End If

				If temperaturalllkontrolle = 1 Then
					VP_SEP(1).F18 = -1
				End If

				' A non-finite or otherwise invalid capacity, as judged by SingleErrorKontrolle,
				' marks a calculation error. That error later forces "TTT" and F27.
				If SingleErrorKontrolle(qmrech) = -1 Then
					rechenfehler = 1
				End If
				If SingleErrorKontrolle(qmerf) = -1 Then
					rechenfehler = 1
				End If

				Utility_ErrPos = "08:SEP_P1"
				Try
					' The piece count is the ratio rounded up, with a tolerance of 0.011. 250/100
					' gives Int(3.489) = 3, 200.5/100 gives Int(2.994) = 2, and any ratio up to 1
					' gives 1. If qmrech is 0, the infinite ratio makes CInt throw, so the cell
					' keeps its cleared 0.
					A_CYCLES(laufvarliste, laufvarfeld + 3) = CInt(Int(Math.Max(1, qmerf / qmrech + 0.989)))
				Catch
				End Try

				VP_SEP(1).Stueck = A_CYCLES(laufvarliste, laufvarfeld + 3)
				VP_SEP(1).qmrech = qmrech
				VP_SEP(1).qmerf = qmerf

				Dim res_qmmanutz As Single
				' This is the utilisation in percent of the calculated capacity for one piece.
				' Example: qmerf 80 and qmrech 100 give 80.
				res_qmmanutz = VP_SEP(1).qmerf * 100 / VP_SEP(1).qmrech
				If SingleErrorKontrolle(res_qmmanutz) = -1 Then
					rechenfehler = 1
				End If

				VP_SEP(1).qmanutz = res_qmmanutz
				VP_SEP(1).pawirk_BARA = pawirk

				VP_SEP(1).iwahl = laufvarliste
				VP_SEP(1).ifeld = laufvarfeld

				' Passt starts as "TTT". Each letter becomes "F" when its group had no failure, so
				' "FFF" means that every check passed and "FTF" means that only pressure checks
				' failed.
				VP_SEP(1).Passt = "TTT"

				If meldekontrolle = 0 Then Mid(VP_SEP(1).Passt, 1, 1) = "F"
				If druckkontrolle_alles_iO = 0 Then Mid(VP_SEP(1).Passt, 2, 1) = "F"
				If temperaturalllkontrolle = 0 Then Mid(VP_SEP(1).Passt, 3, 1) = "F"

				' A tolerated A_QM error or an invalid number removes the candidate from both
				' searches: Passt goes back to "TTT" and the flow figures and piece count become
				' 0.
				If error_reset = 19 Then
					VP_SEP(1).Passt = "TTT"
					VP_SEP(1).Stueck = 0
					VP_SEP(1).qmrech = 0
					VP_SEP(1).qmerf = 0
					VP_SEP(1).qmanutz = 0
					VP_SEP(1).F19 = -1
				End If

				If rechenfehler = 1 Then
					VP_SEP(1).Passt = "TTT"
					VP_SEP(1).Stueck = 0
					VP_SEP(1).qmrech = 0
					VP_SEP(1).qmerf = 0
					VP_SEP(1).qmanutz = 0
					VP_SEP(1).F27 = -1
				End If

				' Range 15 excludes certified rows and range 16 excludes uncertified rows, by
				' forcing them to "TTT".
				If sortiment = 15 And UCase(Trim(zertifiziert)) = "JA" Then
					VP_SEP(1).Passt = "TTT"
				End If
				If sortiment = 16 And UCase(Trim(zertifiziert)) = "NEIN" Then
					VP_SEP(1).Passt = "TTT"
				End If

				' The finished record goes into VP_SEP_O at the candidate's own position, which is
				' what both searches and Optimal refer to.
				VP_SEP_O(laufvarfeld) = VP_SEP(1)

				' Tracks the smallest piece count among fully passing candidates, and the first
				' row where it occurs. A later row replaces the stored one only with a strictly
				' smaller count, so ties keep the earlier row.
				If VP_SEP(1).Passt = "FFF" Then
					nur_check_nichtiO = -1
					If nur_check_iO = 0 Then
						nur_check_iO = VP_SEP(1).Stueck
						nur_check_iO_ifeld = laufvarfeld
					Else
						If VP_SEP(1).Stueck < nur_check_iO Then
							nur_check_iO = VP_SEP(1).Stueck
							nur_check_iO_ifeld = laufvarfeld
						End If
					End If
				End If

				' This is the same bookkeeping for candidates that failed only the pressure group,
				' and it is used only when no fully passing candidate is found.
				If VP_SEP(1).Passt = "FTF" Then
					nur_check_nichtiO_pruefdruck = -1
					If nur_check_iO_pruefdruck = 0 Then
						nur_check_iO_pruefdruck = VP_SEP(1).Stueck
						nur_check_iO_pruefdruck_ifeld = laufvarfeld
					Else
						If VP_SEP(1).Stueck < nur_check_iO_pruefdruck Then
							nur_check_iO_pruefdruck = VP_SEP(1).Stueck
							nur_check_iO_pruefdruck_ifeld = laufvarfeld
						End If
					End If
				End If

				ventil_bez = VP_SEP(1).VentilBez
				UTILITYStringReplace("  ", " ", ventil_bez)
				UTILITYStringReplace("  ", " ", ventil_bez)
				UTILITYStringReplace(" - ", "-", ventil_bez)

				Call UtilityDebugAusgabe(TW, "//////////////////////////////////////////////////////////////////////////////////////////", 0, 0, 0)
				Call UtilityDebugAusgabe(TW, "// Aktuelles Ventil : " & ventil_bez & " ENDE DER AUSLEGUNG (Laufendenummer:" & CStr(laufvarfeld) & ")", 0, 0, 0)
				Call UtilityDebugAusgabe(TW, "//////////////////////////////////////////////////////////////////////////////////////////", 0, 0, 0)

			Next laufvarfeld

			' After the loop the bar is set to full on a 10-step scale, inside its own Try like
			' the setup.
			Try
				pbar1.Maximum = 10
				pbar1.Value = 10
			Catch
			End Try

		Catch ex As Exception
			' The dialog title shows the last stage marker, and the message shows the full
			' exception text. Execution then continues to the search with whatever records were
			' stored.
			Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
			Utility_Meldung = UDIALOG(0, 9) & Utility_NL
			Utility_Meldung &= ex.ToString()
			Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
		End Try

		'---------------------------------------------------------------------------
		' minimalen CUT = nach temperaturalllkontrolle aktuallisieren
		'---------------------------------------------------------------------------

		Call UtilityDebugAusgabe(TW, " ", 0, 0, 0)
		Call UtilityDebugAusgabe(TW, "***********************************************************************************************", 1, 1, 0)

		mindestens_1_einsatzmoeglichkeit_geprueft = 0

		For laufvarliste = 1 To anzahl_koerper

			' With no fully passing candidate, the first search is skipped and
			' mindestens_1_einsatzmoeglichkeit_geprueft stays 0, which opens the fallback search.
			If laufvarliste = 1 And nur_check_nichtiO = 0 Then GoTo EinGefundenSchleifeVerlassen1

			zaehler_min = 1
			If laufvarliste = 1 And nur_check_iO > 0 Then
				zaehler_min = nur_check_iO
			End If

			zaehler_max = 1
			If laufvarliste = 1 And nur_check_iO_ifeld > 0 Then
				zaehler_max = nur_check_iO_ifeld
			End If

			' The search starts from the smallest recorded piece count and from its row, and takes
			' the first "FFF" row whose count matches. Example: row 5 with 3 pieces and row 9 with
			' 2 pieces give a start at count 2 and row 9, so Optimal becomes 9 at once.
			' zuTestendeGroessen(1) caps the count at 9999.
			For zaehler = zaehler_min To zuTestendeGroessen(laufvarliste)

				For ifeld = zaehler_max To A_CYCLES(laufvarliste, 3)

					If A_CYCLES(laufvarliste, ifeld + 3) = zaehler Then

						If laufvarliste = 1 Then
							If VP_SEP_O(ifeld).Passt = "FFF" Then
								' The chosen row number is stored in the first entry of VP_SEP_O,
								' not in the chosen record itself.
								VP_SEP_O(1).Optimal = ifeld
								mindestens_1_einsatzmoeglichkeit_geprueft = 1
								GoTo EinGefundenSchleifeVerlassen1
							End If
						End If

					End If

				Next ifeld

			Next zaehler

EinGefundenSchleifeVerlassen1:
2000:
		Next laufvarliste
		Call UtilityDebugAusgabe(TW, "***********************************************************************************************", 1, 1, 0)

		' This is the fallback for when no fully passing row was chosen. It runs the same search
		' over "FTF" rows, starting from their smallest piece count and its row.
		If mindestens_1_einsatzmoeglichkeit_geprueft = 0 Then
			If nur_check_nichtiO_pruefdruck = -1 Then
				laufvarliste = 1
				zaehler_min = 1
				zaehler_max = 1

				If nur_check_iO_pruefdruck > 0 Then
					zaehler_min = nur_check_iO_pruefdruck
				End If

				If nur_check_iO_pruefdruck_ifeld > 0 Then
					zaehler_max = nur_check_iO_pruefdruck_ifeld
				End If

				For zaehler = zaehler_min To zuTestendeGroessen(laufvarliste)

					For ifeld = zaehler_max To A_CYCLES(laufvarliste, 3)

						If A_CYCLES(laufvarliste, ifeld + 3) = zaehler Then

							If VP_SEP_O(ifeld).Passt = "FTF" Then
								VP_SEP_O(1).Optimal = ifeld
								GoTo EinGefundenSchleifeVerlassen2
							End If
						End If

					Next ifeld
				Next zaehler

EinGefundenSchleifeVerlassen2:
2001:
			End If
		End If
' Error exits land here, skipping both searches, so Optimal is not set on this run.
FEHLERSTOP:
99999:
		Call UtilityDebugAusgabe(TW, "Ende SEP_P1:" & CStr(Now), 1, 1, 0)
		Call UtilityDebugAusgabe(TW, "", 0, 0, -1)

	End Sub

End Module
