''' <summary>
''' Derives a required flow cross-section area and diameter from process and medium data.
''' QuerschnittBerechnen turns the regulation code into a fixed-width name, fixes the method
''' settings, optionally switches debug logging off, and calls QuerschnittBerechnen_P2. P2 first
''' runs BerechnenAllgemein.A_CAL1 to get the intermediate quantities, and only if that reports no
''' error does it call A_QM in "A0ERF" mode for the effective area. That area is then divided by the
''' alpha value and converted into a diameter. Results leave through ByRef arguments, with MDEF
''' marking an undefined value, and any error is reduced to the return code 1.
''' </summary>
Module P0100_QSBerechnen
   Public Function QuerschnittBerechnen(ByVal TW As System.Diagnostics.TextWriterTraceListener,
                                        ByVal Info() As String, _
                                        ByVal was As Integer, _
                                        ByVal aktion As Integer, _
                                        ByVal iregelwerk As Integer, _
                                        ByVal medium_art As Single, _
                                        ByVal Alphawert As Single, _
                                        ByVal pansprech As Single, _
                                        ByVal pberechnen As Single, _
                                        ByVal peigengegendruck As Single, _
                                        ByVal pgegen_kon As Single, _
                                        ByVal pgegen_var As Single, _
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
                                        ByVal RealGasFaktor As Single, _
                                        ByVal sex As Single, _
                                        ByVal overpressure As Single, _
                                        ByVal overpressurebar As Single, _
                                        ByRef a0eff_mm2 As Single, _
                                        ByRef a0erf_mm2 As Single, _
                                        ByRef d0erf_mm As Single) As Integer
      Dim supererr As Integer
      Dim fehler As Integer
      Dim Regelwerk As String = ""
      Dim BerechnungVon_Regelwerk As String = ""
      Dim BerechnungVon_Aktion As String = ""
      Dim k As Single
      Dim bmethode As Single
      Dim bmethodewas As Single
      ' The method values come from the shared GlobalBufferV4.bau record, so they must be set
      ' before the call.
      Dim bmethode_form28 As Single = GlobalBufferV4.bau.form28_bmethode
      Dim bmethodewas_form28 As Single = GlobalBufferV4.bau.form28_bmethodewas
      Dim DebugLogTemporaer As String = ""

      ' When the registry value ENTWICKLUNG/DebugLogTemporaerQS is "1", debug logging is off for
      ' this calculation; the saved Utility_DebugLog is put back before returning.
      UTILITYLeseVBREG("", "ENTWICKLUNG", "DebugLogTemporaerQS", "", DebugLogTemporaer)
      Utility_DebugLogSave = Utility_DebugLog
      If Trim(DebugLogTemporaer) = "1" Then Utility_DebugLog = 0

      Utility_ErrPos = "01:QuerschnittBerechnen"
      supererr = 0
      fehler = 0

      ' Fixed inputs: k goes to P2 as sortiment, bmethode as rechen_art and bmethodewas as pv, the
      ' matching being purely by position.
      k = 6
      bmethode = 1
      bmethodewas = 0

      ' Names are padded to nine characters and the fire label to six. A code outside 1 to 8
      ' leaves Regelwerk empty, and P2 then runs with an empty name.
      If iregelwerk = 1 Then
         Regelwerk = "API 520  "
         BerechnungVon_Regelwerk = "NOFIRE"
      ElseIf iregelwerk = 2 Then
         Regelwerk = "API 520  "
         BerechnungVon_Regelwerk = "FIRE  "
      ElseIf iregelwerk = 3 Then
         Regelwerk = "ASME VIII"
         BerechnungVon_Regelwerk = "NOFIRE"
      ElseIf iregelwerk = 4 Then
         Regelwerk = "AD A2    "
         BerechnungVon_Regelwerk = "NOFIRE"
      ElseIf iregelwerk = 5 Then
         Regelwerk = "TRD 421  "
         BerechnungVon_Regelwerk = "NOFIRE"
      ElseIf iregelwerk = 6 Then
         Regelwerk = "BS 6759  "
         BerechnungVon_Regelwerk = "NOFIRE"
      ElseIf iregelwerk = 7 Then
         Regelwerk = "EN 4126  "
         BerechnungVon_Regelwerk = "NOFIRE"
      ElseIf iregelwerk = 8 Then
         Regelwerk = "ASME I   "
         BerechnungVon_Regelwerk = "NOFIRE"
      End If

      ' Info is an array, so this step name is visible to the caller; Info needs at least three
      ' elements.
      Info(2) = "QuerschnittBerechnen_P2"

      fehler = 0
      ' bez_rho_gas arrives as g_gas, bez_rho_fluess as g_fluess and sex as isex, by position
      ' only.
      QuerschnittBerechnen_P2(TW, Info, fehler, medium_art, k, Regelwerk, bmethode, bmethode_form28, bmethodewas_form28, Alphawert, pansprech, pberechnen, peigengegendruck, pgegen_kon, pgegen_var, te, qmerf, qverf, molmasse, MolaresNormvolumen, sex, RealGasFaktor, bez_rho_gas, bez_rho_fluess, rho_fluess, overpressure, overpressurebar, bmethodewas, a0eff_mm2, a0erf_mm2, d0erf_mm)
      ' Any positive error code gives 1; zero or a negative code gives 0.
      If fehler > 0 Then
         supererr = 1
      End If

      Utility_DebugLog = Utility_DebugLogSave
      Return (supererr)

   End Function

   Private Sub QuerschnittBerechnen_P2(ByVal TW As System.Diagnostics.TextWriterTraceListener,
                                       ByVal Info() As String, _
                                       ByRef fehler As Integer, _
                                       ByVal medium_art As Single, _
                                       ByVal sortiment As Single, _
                                       ByVal regelwerk As String, _
                                       ByVal rechen_art As Single, _
                                       ByVal rechen_art_ad As Single, _
                                       ByVal rechen_art_ad_was As Single, _
                                       ByVal alphawert As Single, _
                                       ByVal pansprech As Single, _
                                       ByVal pberechnen As Single, _
                                       ByVal peigengegendruck As Single, _
                                       ByVal pgegen_kon As Single, _
                                       ByVal pgegen_var As Single, _
                                       ByVal te As Single, _
                                       ByVal qmerf As Single, _
                                       ByVal qverf As Single, _
                                       ByVal molmasse As Single, _
                                       ByVal MolaresNormvolumen As Single, _
                                       ByVal isex As Single, _
                                       ByVal RealGasFaktor As Single, _
                                       ByVal g_gas As Single, _
                                       ByVal g_fluess As Single, _
                                       ByVal rho_fluess As Single, _
                                       ByVal overpressure As Single, _
                                       ByVal overpressurebar As Single, _
                                       ByVal pv As Single, _
                                       ByRef a0eff_mm2 As Single, _
                                       ByRef a0erf_mm2 As Single, _
                                       ByRef d0erf_mm As Single)

      Dim gastyp As String
      Dim apiveriion As String
      Dim cp_art As String = ""
      Dim gie As Single, fe As Single, a1eff As Single, w As Single, p1_m As Single, dichte_m As Single
      Dim gie_m As Single, fe_m As Single, ke As Single, ap2_zaehler As Single, ap2_nenner As Single, pap2_m As Single, txt As Single
      Dim zo As Single, pap2_r As Single, signo2 As Single, sigtheta_p As Single, zo2 As Single
      Dim cp As Single, r As Single, sigtheta As Single, gammakappa As Single
      Dim v2_m As Single, v_idp As Single, a_m As Single
      Dim E1 As Single, E2 As Single, E3 As Single, E4 As Single, E5 As Single, E6 As Single, E7 As Single
      Dim NennerIDP As Single
      Dim Rho As Single
      Dim Lambda As Single
      Dim ZwischenFehlerCode As Integer


      Utility_ErrPos = "01:QuerschnittBerechnen_P2"
      UTILITYDebugAusgabe(TW, "Start QuerschnittBerechnen_P2:" & CStr(Now()), 1, 1, 0)

      ' Anfangswerte abfüllen
      gastyp = ""
      apiveriion = ""
      E4 = 11.11
      sigtheta_p = 0
      E6 = 11.11
      zo2 = 0
      signo2 = 0
      cp_art = "CP   "

      ' A_CAL1 fills the intermediate values (gie, fe, w, p1_m, dichte_m, zo, pap2_r, Rho, Lambda
      ' and others) that A_QM uses below. The E4/E6 start values set above are its inputs here.
      BerechnenAllgemein.A_CAL1(TW, Info, fehler, regelwerk, pansprech, pberechnen, peigengegendruck, pgegen_kon, pgegen_var, gie, fe, w, pv, p1_m, dichte_m, overpressure, overpressurebar, qmerf, qverf, te, medium_art, molmasse, MolaresNormvolumen, a1eff, g_gas, isex, RealGasFaktor, rho_fluess, g_fluess, rechen_art_ad, rechen_art_ad_was, zo, pap2_r, signo2, cp_art, E4, sigtheta_p, E6, zo2, Rho, Lambda)
      ' Zero or negative counts as success; on failure no result argument is touched and the
      ' caller's values remain.
      If fehler <= 0 Then               '13.02.2019

         gastyp = "QS "
         apiveriion = ""

         ' Inputs fixed for A_QM: with NennerIDP at 1 the qmerf value passes through unchanged,
         ' and the E factors and v2_m/v_idp are reset regardless of what A_CAL1 returned.
         NennerIDP = 1.0
         E4 = 11110 : v2_m = 0
         E6 = 11110 : v_idp = 0
         E1 = 1.0 : E2 = 1.0 : E3 = 1.0 : E7 = 1.0 : E5 = 1.0

         BerechnenAllgemein.A_QM(TW, Info, "A0ERF", qmerf / NennerIDP, a0eff_mm2, gie_m, fe_m, ke, ap2_zaehler, ap2_nenner, pap2_m, txt, apiveriion, gastyp, regelwerk, sortiment,
                                 medium_art, zo, pv, g_fluess, signo2, E3, E7, cp, r, E1, E2, sigtheta, gammakappa, p1_m, dichte_m, w, v2_m, E4, rho_fluess, molmasse, RealGasFaktor, isex, te, v_idp, E6, E5, pansprech, pberechnen, peigengegendruck, ZwischenFehlerCode, a_m, rechen_art_ad, pap2_r, fehler, Rho, Lambda)

         If fehler > 0 Then
            ' On an A_QM error only a0eff_mm2 may have been written, by A_QM itself; a0erf_mm2 and
            ' d0erf_mm keep the caller's values.
            A_MELD(TW, fehler, 3.0E+33, 3.0E+33, 3.0E+33, "")
         Else
            Utility_ErrPos = "02:QuerschnittBerechnen_P2"
            ' An undefined effective area becomes 0, so both results below come out as 0 instead
            ' of being computed from MDEF.
            If a0eff_mm2 = MDEF Then a0eff_mm2 = 0.0
            a0erf_mm2 = MDEF
            d0erf_mm = MDEF
            ' Both results stay MDEF without an alpha value. Example: a0eff 100 mm² and alpha 0.5
            ' give a0erf 200 mm² and d0erf = sqrt(800/π) ≈ 15.96 mm. Alpha 0 yields an infinite
            ' area, or NaN when a0eff is 0.
            If alphawert <> MDEF Then
               a0erf_mm2 = a0eff_mm2 / alphawert
               d0erf_mm = Math.Sqrt(a0erf_mm2 * 4 / PI)
            End If
         End If

      End If

      ' These closing trace lines are written on every path, whether or not a calculation step
      ' failed.
      UTILITYDebugAusgabe(TW, "Ende QuerschnittBerechnen_P2:" & CStr(Now()), 1, 1, 0)
      UTILITYDebugAusgabe(TW, "", 0, 0, -1)

   End Sub

End Module
