Option Strict Off
Option Explicit On

Partial Module BerechnenAllgemein

    '*******************************************************************************************
    'Subroutine A_QM
    'Benötigte Ausgabedaten aus A_PE
    '
    'Benötigte Eingabedaten aus BerechnenAllgemein
    'Benötigte Eingabedaten aus CBerechnen
    '*******************************************************************************************
    Public Sub A_QM(ByVal TW As System.Diagnostics.TextWriterTraceListener, ByVal Info() As String, ByRef modus As String, ByRef qm As Single, ByRef a0erf_mm2 As Single, ByRef a0 As Single, ByRef alpha As Single, ByRef pe As Single, ByRef tn As Single, ByRef pn As Single, ByRef ta As Single, ByRef pa As Single, ByRef skb As String, ByRef baureihe As String, ByRef regelwerk As String, ByRef sortiment As Single, ByRef medium_art As Single, ByRef dampfanteil As Single, ByRef pv As Single, ByRef g_fluess As Single, ByRef visko As Single, ByRef alpha_gas_api As Single, ByRef alpha_fluess_api As Single, ByRef a0api_zoll As Single, ByRef a0api As Single, ByRef alpha_gas_ist As Single, ByRef alpha_fluess_ist As Single, ByRef a0ist_zoll As Single, ByRef a0ist As Single, ByRef pansprechrech As Single, ByRef pansprechwirk As Single, ByRef pgegen As Single, ByRef zeta_e As Single, ByRef drohr_e As Single, ByRef rho_fluess As Single, ByRef molmasse As Single, ByRef RealGasFaktor As Single, ByRef isex As Single, ByRef te As Single, ByRef zeta_a As Single, ByRef drohr_a As Single, ByRef ihaubetyp As Single, ByRef pansprech As Single, ByRef pberechnen As Single, ByRef peigengegendruck As Single, ByRef peigengegendruck_status As Integer, ByRef formel As Single, ByRef rechen_art_ad As Single, ByRef omegas As Single, ByRef fehler As Integer, ByRef v_fluess As Single, ByRef v_dampf As Single)
        ' A_QM works in one of four modes chosen by the prefix of modus. QMRECH and QMWIRK iterate
        ' the mass flow qm, starting at 0.1 kg/s, until the required area a0erf matches the valve
        ' area within 0.1 %. A0ERF takes qm as given and computes a0erf in a single pass. ALPHA
        ' also takes qm as given and returns alpha scaled by the ratio of required to actual area;
        ' the flashing-water methods return 1 instead. The branch is chosen first by medium_art (1
        ' gas, 2 and 3 steam, 4 liquid, 6 flashing water) and then by the prefix of regelwerk, or
        ' by rechen_art_ad for flashing water. Many arguments are ByRef and are written back to
        ' the caller, among them modus, qm, pe, pa, pv, pn, tn, ta, alpha, a0, a0erf_mm2, formel
        ' and fehler.
        Dim alpha_gas As Single
        Dim alpha_fluess As Single
        Dim a0_zoll As Single
        Dim a0erf As Single
        Dim c_koeff As Single
        Dim fak_p As Single
        Dim kbc As Single
        Dim fak_t As Single
        Dim fak_v As Single
        Dim c_en As Single
        Dim kb_en As Single
        Dim veral As Single
        Dim kb As Single
        Dim psi As Single
        Dim kn As Single
        Dim ksh As Single
        Dim ksc As Single
        Dim x_ad As Single
        Dim ks As Single
        Dim kw As Single
        Dim kv As Single
        Dim qm_gas As Single
        Dim qm_fluess As Single
        Dim pe_gas As Single
        Dim pe_fluess As Single
        Dim ta_gas As Single
        Dim tn_gas As Single
        Dim pa_gas As Single
        Dim pn_gas As Single
        Dim ta_fluess As Single
        Dim tn_fluess As Single
        Dim pa_fluess As Single
        Dim pn_fluess As Single
        Dim pv_grenz As Single
        Dim pv_rel As Single
        Dim pa_rel As Single
        Dim eta As Single
        Dim f_eta As Single
        Dim p_krit As Single
        Dim eta_a As Single
        Dim pb As Single
        Dim g_spez As Single
        Dim pberechnen_psi As Single
        Dim kd_ad652 As Single
        Dim a0erf_gas As Single
        Dim a0erf_fluess As Single
        Dim rho_fluess_l0 As Single
        Dim v_spez As Single
        Dim aw As Single
        Dim kd As Single
        Dim kdr As Single
        Dim xqm As Single
        Dim xpe As Single
        Dim xpa As Single
        Dim xte As Single
        Dim faktor As Single
        Dim schleifendurchlauf1 As Single
        Dim schleifenanzahl As Single
        Dim fehlerksh As Integer
        Dim fehlerksc As Integer

        ' Every exit path, including the error exits, passes the label schlueder at the end, which
        ' sets Utility_ErrPos to "99:A_QM". A value of "01:A_QM" left behind therefore means the
        ' routine did not reach its end.
        Utility_ErrPos = "01:A_QM"

        Dim DruckInfoText_A_QM As String = ""
        Dim DruckInfoText_A_QM_v As String = ""
        ' fehler is ByRef. Clearing it here stops an error code left from an earlier call from
        ' ending the loops below, which test fehler > 0 after each call to A_PA. The codes set in
        ' this routine are 3013, for the 1000-pass limit or a kv below 0.1, and -99, which several
        ' branches set on a converged pass.
        fehler = 0

        '------------------------------------------------------------------------------------------------
        'Eingabewerte auf Großbuchstaben umformatieren (Kleinbuchstabe können nicht in der Listbox angezeigt werden)
        '------------------------------------------------------------------------------------------------
        modus = modus.ToUpper()

        'PE ermitteln
        If Mid(modus, 1, 6) = "QMRECH" Or Mid(modus, 1, 5) = "A0ERF" Or Mid(modus, 1, 5) = "ALPHA" Then
            ' QMRECH, A0ERF and ALPHA size against pansprechrech; QMWIRK sizes against
            ' pansprechwirk. For any other modus prefix, pe keeps the value the caller passed in.
            ' The suffix in DruckInfoText_PE only labels the report.
            pe = pansprechrech
            DruckInfoText_PE = " (pansprechrech)"
        End If
        If Mid(modus, 1, 6) = "QMWIRK" Then
            pe = pansprechwirk
            DruckInfoText_PE = " (pansprechwirk)"
        End If

        'PA ermitteln
        pa = pgegen
        ' pa starts at pgegen and is passed to A_PA on every pass of the loops below. The
        ' flashing-water branches replace pa with the larger of the gas and liquid back pressures
        ' on each pass.
        DruckInfoText_PA = ""
        If medium_art = 6 Then
            DruckInfoText_PE = ""
            DruckInfoText_PA = ""
        End If

        '----------------------------------------------------------------------------------------------
        'Baureihe auswählen
        'Stoffwerte alpha_gas, alpha_fluess und a0_zoll [in2] für API
        '----------------------------------------------------------------------------------------------
        If Mid(regelwerk, 1, 7) = "API 520" Then
            ' For API 520 in QMRECH, A0ERF and ALPHA, the API coefficients and the API area are
            ' used: a0api_zoll in in² and a0api in mm². In QMWIRK, API 520 takes the _ist values,
            ' as every other rule set does.
            If Mid(modus, 1, 6) = "QMRECH" Or Mid(modus, 1, 5) = "A0ERF" Or Mid(modus, 1, 5) = "ALPHA" Then
                alpha_gas = alpha_gas_api
                alpha_fluess = alpha_fluess_api
                a0_zoll = a0api_zoll
                a0 = a0api

            ElseIf Mid(modus, 1, 6) = "QMWIRK" Then
                ' In QMWIRK the _ist coefficients are divided by 0.9. For example, an
                ' alpha_gas_ist of 0.72 gives an alpha_gas of 0.8. Every rule set branch below
                ' repeats this division, and the two texts record it for the trace.
                alpha_gas = alpha_gas_ist / 0.9
                alpha_fluess = alpha_fluess_ist / 0.9
                a0_zoll = a0ist_zoll
                a0 = a0ist
                DruckInfoText_A_QM = "alpha_gas = " & alpha_gas_ist & " / 0.9"
                DruckInfoText_A_QM_v = "alpha_fluess = " & alpha_fluess_ist & " / 0.9"
            End If

            'Stoffwerte alpha_gas, alpha_fluess und a0_zoll [in2] für andere Regelwerke
        Else
            If Mid(regelwerk, 1, 9) = "ASME VIII" Or Mid(regelwerk, 1, 5) = "AD A2" Or Mid(regelwerk, 1, 7) = "TRD 421" Then
                If Mid(modus, 1, 6) = "QMRECH" Or Mid(modus, 1, 5) = "A0ERF" Or Mid(modus, 1, 5) = "ALPHA" Then
                    alpha_gas = alpha_gas_ist
                    alpha_fluess = alpha_fluess_ist
                    a0_zoll = a0ist_zoll
                    a0 = a0ist
                ElseIf Mid(modus, 1, 6) = "QMWIRK" Then
                    alpha_gas = alpha_gas_ist / 0.9
                    alpha_fluess = alpha_fluess_ist / 0.9
                    a0_zoll = a0ist_zoll
                    a0 = a0ist
                    DruckInfoText_A_QM = "alpha_gas = " & alpha_gas_ist & " / 0.9"
                    DruckInfoText_A_QM_v = "alpha_fluess = " & alpha_fluess_ist & " / 0.9"
                End If
            ElseIf Mid(regelwerk, 1, 6) = "ASME I" Then
                If Mid(modus, 1, 6) = "QMRECH" Or Mid(modus, 1, 5) = "A0ERF" Or Mid(modus, 1, 5) = "ALPHA" Then
                    alpha_gas = alpha_gas_ist
                    alpha_fluess = alpha_fluess_ist
                    a0_zoll = a0ist_zoll
                    a0 = a0ist
                ElseIf Mid(modus, 1, 6) = "QMWIRK" Then
                    alpha_gas = alpha_gas_ist / 0.9
                    alpha_fluess = alpha_fluess_ist / 0.9
                    a0_zoll = a0ist_zoll
                    a0 = a0ist
                    DruckInfoText_A_QM = "alpha_gas = " & alpha_gas_ist & " / 0.9"
                    DruckInfoText_A_QM_v = "alpha_fluess = " & alpha_fluess_ist & " / 0.9"
                End If
            ElseIf Mid(regelwerk, 1, 7) = "EN 4126" Then
                If Mid(modus, 1, 6) = "QMRECH" Or Mid(modus, 1, 5) = "A0ERF" Or Mid(modus, 1, 5) = "ALPHA" Then
                    alpha_gas = alpha_gas_ist
                    alpha_fluess = alpha_fluess_ist
                    a0_zoll = a0ist_zoll
                    a0 = a0ist
                ElseIf Mid(modus, 1, 6) = "QMWIRK" Then
                    alpha_gas = alpha_gas_ist / 0.9
                    alpha_fluess = alpha_fluess_ist / 0.9
                    a0_zoll = a0ist_zoll
                    a0 = a0ist
                    DruckInfoText_A_QM = "alpha_gas = " & alpha_gas_ist & " / 0.9"
                    DruckInfoText_A_QM_v = "alpha_fluess = " & alpha_fluess_ist & " / 0.9"
                End If
            End If
        End If
        '----------------------------------------------------------------------------------------------
        'Falls modus='QMRECH' Or Modus='QMWIRK' Then Startwert qm=0.1
        '----------------------------------------------------------------------------------------------
        If Mid(modus, 1, 6) = "QMRECH" Or Mid(modus, 1, 6) = "QMWIRK" Then qm = 0.1

        'Falls modus='A0ERF' Or Modus="ALPHA" Then  qm übergabewert
        If Mid(modus, 1, 5) = "A0ERF" Or Mid(modus, 1, 5) = "ALPHA" Then
            '----------------------------------------------------------------------------------------------
            'Ohne Massenstrom (qm = 0) kann a0erf nicht ermittelt werden
            '----------------------------------------------------------------------------------------------
            If qm > 0 Then qm = qm
            ' In A0ERF and ALPHA, qm is an input. With qm exactly 0 the routine returns at once
            ' with alpha 0. a0erf is local here, so a0erf_mm2 and formel keep the caller's values.
            If qm = 0 Then
                a0erf = 0
                alpha = 0
                GoTo schlueder
            End If
        End If
        ' faktor is the exponent of the correction qm * (a0 / a0erf) ^ faktor. With faktor 1 the
        ' step is a plain proportional rescale. a0erf grows linearly with qm while pe and pa stay
        ' fixed, so a single step would land on the target. Because pe and pa move with qm, the
        ' loop repeats.
        faktor = 1
        ' schleifendurchlauf1 counts the passes since the last halving of faktor. schleifenanzahl
        ' counts all passes and stops every loop with fehler 3013 after 1000. Both are Single, but
        ' they only hold small whole numbers, which Single stores exactly.
        schleifendurchlauf1 = 1
        schleifenanzahl = 1
        'u:--------------------------------------------------------------------------------------
        'Info Datei
        'u:--------------------------------------------------------------------------------------
        UTILITYDebugAusgabe(TW, "####################################################################################################", 1, 1, 0)
        ' The trace header is written once, before any loop. alpha_gas, alpha_fluess and a0_zoll
        ' show the values picked above, after any division by 0.9.
        UTILITYDebugAusgabe(TW, "Start A_QM", 1, 1, 0)
        UTILITYDebugAusgabe(TW, "Modus                    : " & modus, 2, 2, 0)
        If Mid(modus, 1, 6) = "QMRECH" Or Mid(modus, 1, 5) = "A0ERF" Or Mid(modus, 1, 5) = "ALPHA" Then UTILITYDebugAusgabe(TW, "pe             [bar abs] : " & UTILITYMyFormat(pe, 20) & " |pe = pansprechrech", 2, 2, 0)
        If Mid(modus, 1, 6) = "QMWIRK" Then UTILITYDebugAusgabe(TW, "pe             [bar abs] : " & UTILITYMyFormat(pe, 20) & " |pe = pansprechwirk", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "pa             [bar abs] : " & UTILITYMyFormat(pa, 20) & " |pa = pgegen = ((pgegen_kon - 1) + (pgegen_var - 1)) + 1  wird in A_CAL1 belegt", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "Baureihe                 : " & baureihe, 2, 2, 0)
        UTILITYDebugAusgabe(TW, "Regelwerk                : " & regelwerk, 2, 2, 0)
        ' A sortiment value outside 1 to 16 prints no line; sortiment is only logged here.
        If sortiment = 1 Then UTILITYDebugAusgabe(TW, "Sortiment                : " & UTILITYMyFormat(sortiment, 20) & " |1 = National Board Zertifikat | ANSI-Anschluß | API 526 vom 02.1984", 2, 2, 0)
        If sortiment = 2 Then UTILITYDebugAusgabe(TW, "Sortiment                : " & UTILITYMyFormat(sortiment, 20) & " |2 = National Board Zertifikat | ANSI-Anschluß | API 526 vom 04.2009", 2, 2, 0)
        If sortiment = 3 Then UTILITYDebugAusgabe(TW, "Sortiment                : " & UTILITYMyFormat(sortiment, 20) & " |3 = VdTÜV Bauteilprüfung      | ANSI-Anschluß | API 526 vom 02.1984", 2, 2, 0)
        If sortiment = 4 Then UTILITYDebugAusgabe(TW, "Sortiment                : " & UTILITYMyFormat(sortiment, 20) & " |4 = VdTÜV Bauteilprüfung      | ANSI-Anschluß | API 526 vom 04.2009", 2, 2, 0)
        If sortiment = 5 Then UTILITYDebugAusgabe(TW, "Sortiment                : " & UTILITYMyFormat(sortiment, 20) & " |5 = VdTÜV Bauteilprüfung      | DIN -Anschluß |", 2, 2, 0)
        If sortiment = 6 Then UTILITYDebugAusgabe(TW, "Sortiment                : " & UTILITYMyFormat(sortiment, 20) & " |6 = QUERSCHNITT Berechnung    |               |", 2, 2, 0)
        If sortiment = 7 Then UTILITYDebugAusgabe(TW, "Sortiment                : " & UTILITYMyFormat(sortiment, 20) & " |7 = Nicht Zertifiziert        | ANSI-Anschluß | API 526 vom 02.1984", 2, 2, 0)
        If sortiment = 8 Then UTILITYDebugAusgabe(TW, "Sortiment                : " & UTILITYMyFormat(sortiment, 20) & " |8 = Nicht Zertifiziert        | ANSI-Anschluß | API 526 vom 04.2009", 2, 2, 0)
        If sortiment = 9 Then UTILITYDebugAusgabe(TW, "Sortiment                : " & UTILITYMyFormat(sortiment, 20) & " |9 = Nicht Zertifiziert        | DIN -Anschluß |", 2, 2, 0)
        If sortiment = 10 Then UTILITYDebugAusgabe(TW, "Sortiment                : " & UTILITYMyFormat(sortiment, 20) & " |10 = Britisch Standard BS 6759 | ANSI-Anschluß | API 526 vom 02.1984", 2, 2, 0)
        If sortiment = 11 Then UTILITYDebugAusgabe(TW, "Sortiment                : " & UTILITYMyFormat(sortiment, 20) & " |11 = Britisch Standard BS 6759 | ANSI-Anschluß | API 526 vom 04.2009", 2, 2, 0)
        If sortiment = 12 Then UTILITYDebugAusgabe(TW, "Sortiment                : " & UTILITYMyFormat(sortiment, 20) & " |12 = Britisch Standard BS 6759 | DIN -Anschluß |", 2, 2, 0)
        If sortiment = 13 Then UTILITYDebugAusgabe(TW, "Sortiment                : " & UTILITYMyFormat(sortiment, 20) & " |13 = VdTÜV Bauteilprüfung      | ANSI-Anschluß |", 2, 2, 0)
        If sortiment = 14 Then UTILITYDebugAusgabe(TW, "Sortiment                : " & UTILITYMyFormat(sortiment, 20) & " |14 = Nicht Zertifiziert        | ANSI-Anschluß |", 2, 2, 0)
        If sortiment = 15 Then UTILITYDebugAusgabe(TW, "Sortiment                : " & UTILITYMyFormat(sortiment, 20) & " |15 = Abblaseventil SEP (Nicht Zertifiziert)| ANSI-Anschluß |", 2, 2, 0)
        If sortiment = 16 Then UTILITYDebugAusgabe(TW, "Sortiment                : " & UTILITYMyFormat(sortiment, 20) & " |16 = Abblaseventil SEP (Zertifiziert)      | ANSI-Anschluß |", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "Sitzkennbuchstabe        : " & skb, 2, 2, 0)
        ' For medium_art 5, or any value other than 1, 2, 3, 4 and 6, no medium line is printed
        ' and no branch below runs. Only this header is logged, and the outputs keep the values
        ' set above.
        If medium_art = 1 Then UTILITYDebugAusgabe(TW, "Medium                   : Gas", 2, 2, 0)
        If medium_art = 2 Then UTILITYDebugAusgabe(TW, "Medium                   : Sattdampf", 2, 2, 0)
        If medium_art = 3 Then UTILITYDebugAusgabe(TW, "Medium                   : Ueberhitzter Dampf", 2, 2, 0)
        If medium_art = 4 Then UTILITYDebugAusgabe(TW, "Medium                   : Fluessigkeit (nicht fuer ausdampfende Medien)", 2, 2, 0)
        If medium_art = 6 Then UTILITYDebugAusgabe(TW, "Medium                   : Wasser (mit Ausdampfung)", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "alpha_gas    [         ] : " & UTILITYMyFormat(alpha_gas, 20) & " |" & DruckInfoText_A_QM, 2, 2, 0)
        UTILITYDebugAusgabe(TW, "alpha_fluess [         ] : " & UTILITYMyFormat(alpha_fluess, 20) & " |" & DruckInfoText_A_QM_v, 2, 2, 0)
        ' dampfanteil is printed as stored. The flashing-water branches multiply qm by it
        ' directly, so there it is a fraction from 0 to 1.
        UTILITYDebugAusgabe(TW, "Dampfanteil  [%        ] : " & UTILITYMyFormat(dampfanteil, 20) & " |", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "a0_zoll      [in2      ] : " & UTILITYMyFormat(a0_zoll, 20) & " |", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "a0           [mm2      ] : " & UTILITYMyFormat(a0, 20) & " |", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "te           [GrdK     ] : " & UTILITYMyFormat(te, 20) & " |", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "qm           [kg/s     ] : " & UTILITYMyFormat(qm, 20) & " |", 2, 2, 0)
        UTILITYDebugAusgabe(TW, " ", 2, 2, 0)

        ' Gas branch. Each rule set block below is its own Do loop, and it leaves only by GoTo or
        ' Exit Do.
        If medium_art = 1 Then
            '**************************************************************************************
            'Medium = Gas
            '**************************************************************************************
            If Mid(regelwerk, 1, 7) = "API 520" Or Mid(regelwerk, 1, 9) = "ASME VIII" Then
                '----------------------------------------------------------------------------------------------
                '--Medium = Gas
                '--Regelwerk = API 520 | ASME VIII
                'Vollhub: a0erf [in2] Berechnung nach Formel 1 (API 520 Teil I Abs. 4.4.3 - ASME VIII GL. UG-131- (e)1)
                '----------------------------------------------------------------------------------------------
                formel = 101
                Do
                    ' A_PE runs before A_PA, and both run before the factor routines, because A_PA
                    ' and the factor routines receive pe and pa as arguments. The fehler check
                    ' right after A_PA ends the pass before any factor is computed from a failed
                    ' back-pressure result.
                    A_PE(TW, Info, medium_art, "G", modus, qm, pe, pansprechrech, pansprechwirk, te, molmasse, zeta_e, drohr_e, rho_fluess)
                    A_PA(TW, Info, medium_art, "G", modus, peigengegendruck, pe, qm, tn, pn, ta, pa, isex, molmasse, RealGasFaktor, te, zeta_a, drohr_a, pgegen, rho_fluess, fehler, peigengegendruck_status)
                    ' A positive fehler from A_PA ends the routine with qm at the value of the
                    ' current pass. No area is computed in that pass, and the report values are
                    ' not written.
                    If fehler > 0 Then GoTo schlueder
                    A_FAK(TW, regelwerk, pe, pa, isex, c_koeff, fak_p, kbc, fak_t, fak_v, c_en, kb_en)
                    A_VERAL(TW, pe, pa, veral, baureihe, regelwerk, skb)
                    ' veral comes from A_VERAL at the current pe and pa, so alpha is recomputed on
                    ' every pass. For example, alpha_gas 0.8 and veral 0.95 give 0.76.
                    alpha = alpha_gas * veral
                    A_KB(TW, regelwerk, ihaubetyp, pansprech, pa, kb)
                    kd = alpha                                                    'kd mit alpha = alpha_gas * veral ermitteln
                    ' Worked conversions for the US customary formula: 0.1 kg/s gives 0.1 * 2.2046
                    ' * 3600 = 793.7 lb/h, and 10 bar abs gives 145.04 psi abs.
                    xqm = qm * 2.2046F * 3600                                     'qm von kg/s in lbs/h umrechnen
                    xpe = pe * 14.504F                                            'pe von bar in psi umrechnen
                    ' For example, 300 K gives 26.85 * 1.8 + 492 = 540.33 °R.
                    xte = (te - 273.15) * 1.8 + 32 + 460                          'te [Grad Kelvin] in te [Grad Rankine] umrechnen
                    ' a0erf is in in² and is compared below against a0_zoll, not a0. It grows with
                    ' qm and with the root of te * RealGasFaktor / molmasse. A zero in c_koeff,
                    ' kd, xpe, kb, kbc or molmasse gives an infinite Single result rather than an
                    ' exception.
                    a0erf = xqm / (c_koeff * kd * xpe * kb * kbc) * Math.Sqrt(xte * RealGasFaktor / molmasse)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Subroutine A_QM : API 520 und ASME VIII", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf = xqm / (c * kd * xpe * kb * kbc) * Math.Sqrt(xte * RealGasFaktor / molmasse)", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Formel                     : " & UTILITYMyFormat(formel, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf        [in2    ]     : " & UTILITYMyFormat(a0erf, 20) & " |engster stroemungsquerschnitt", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0           [in2    ]     : " & UTILITYMyFormat(a0_zoll, 20) & " |vergleichs stroemungsquerschnitt", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pe           [bar abs]     : " & UTILITYMyFormat(pe, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "xpe          [psi abs]     : " & UTILITYMyFormat(xpe, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "kd           [-      ]     : " & UTILITYMyFormat(kd, 20) & " |alpha = alpha_gas * veral", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "qm           [kg/s   ]     : " & UTILITYMyFormat(qm, 20) & " |massenstrom", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "xqm          [lbs/h  ]     : " & UTILITYMyFormat(xqm, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "te           [GrdK   ]     : " & UTILITYMyFormat(te, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "xte          [GrdR   ]     : " & UTILITYMyFormat(xte, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "molmasse     [kg/kmol]     : " & UTILITYMyFormat(molmasse, 20) & " |molare Masse", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "RealGasFaktor[-      ]     : " & UTILITYMyFormat(RealGasFaktor, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "c            [-      ]     : " & UTILITYMyFormat(c_koeff, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "kb           [-      ]     : " & UTILITYMyFormat(kb, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "kbc          [-      ]     : " & UTILITYMyFormat(kbc, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pa     [bar abs]     : " & UTILITYMyFormat(pa, 20) & " |" & modus, 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    'A0ERF: übergabewert Menge (qm)
                    If Mid(modus, 1, 5) = "A0ERF" Then GoTo schluederA_QM
                    'ALPHA: Mit Hilfe von qm die Leistung (alpha) ermitteln
                    If Mid(modus, 1, 5) = "ALPHA" Then
                        ' Here alpha equals alpha_gas * veral, so dividing by veral leaves
                        ' alpha_gas * a0erf / a0_zoll. For example, alpha_gas 0.8, a0erf 0.9 in²
                        ' and a0_zoll 1.0 in² give 0.72. The exit goes straight to schlueder, so
                        ' in this mode a0erf_mm2 and the f101 report values are not written.
                        alpha = alpha * a0erf / a0_zoll / veral
                        GoTo schlueder
                    End If
                    'Ende, wenn a0erf mit qm dem Querschnitt a0 entspricht
                    If Math.Abs((a0_zoll - a0erf) / a0_zoll) <= 0.001 Then
                        ' The tolerance is relative, 0.1 %: with a0_zoll at 1.0 in², any a0erf
                        ' from 0.999 to 1.001 ends the loop. a0_zoll must be nonzero. -99 marks
                        ' the converged result; the AD A2 and EN 4126 gas blocks below end without
                        ' setting it.
                        fehler = -99
                        If Mid(modus, 1, 5) = "A0ERF" Then GoTo schluederA_QM
                        GoTo schlueder
                    End If
                    'über den Faktor (faktor) an a0erf approximieren
                    qm = qm * (a0_zoll / a0erf) ^ faktor
                    'Schleifendurchlaufzähler1 = Schleifendurchlaufzähler1 +1 (weil Last A_PA ist)
                    schleifendurchlauf1 = schleifendurchlauf1 + 1
                    ' After 20 passes without convergence the step is damped. faktor 1 becomes
                    ' 0.5, so an area ratio of 1.21 changes qm by 10 % instead of 21 %. The
                    ' counter restarts at 0, so the next halving comes 21 passes later.
                    If schleifendurchlauf1 > 20 Then faktor = faktor / 2 : schleifendurchlauf1 = 0
                    'Check ob Zähler1 > iterations-Obergrenze
                    schleifenanzahl = schleifenanzahl + 1
                    ' Reaching the limit ends the routine with fehler 3013 and qm at the last
                    ' iterate. The liquid branches use the same code for a kv below 0.1.
                    If schleifenanzahl > 1000 Then fehler = 3013 : GoTo schlueder
                Loop
            End If


            ' AD A2 gas works in metric units: xqm in kg/h (0.1 kg/s gives 360 kg/h), pe in bar
            ' abs and te in K. a0erf comes out in mm² and is compared with a0 rather than a0_zoll.
            ' A_FAK and A_KB are not called here; psi from A_PSI is the only factor taken from pe
            ' and pa besides veral.
            If Mid(regelwerk, 1, 5) = "AD A2" Then
                '----------------------------------------------------------------------------------------------
                '----Medium = Gas
                '----Regelwerk = AD A2
                'Vollhub: a0erf [mm2] Berechnung nach Formel 1 (AD-Merkblatt A2, Seite 11, 8.313.1)
                '----------------------------------------------------------------------------------------------
                formel = 102
                Do
                    A_PE(TW, Info, medium_art, "G", modus, qm, pe, pansprechrech, pansprechwirk, te, molmasse, zeta_e, drohr_e, rho_fluess)
                    A_PA(TW, Info, medium_art, "G", modus, peigengegendruck, pe, qm, tn, pn, ta, pa, isex, molmasse, RealGasFaktor, te, zeta_a, drohr_a, pgegen, rho_fluess, fehler, peigengegendruck_status)
                    If fehler > 0 Then GoTo schlueder
                    A_PSI(TW, regelwerk, pe, pa, isex, psi)
                    A_VERAL(TW, pe, pa, veral, baureihe, regelwerk, skb)
                    alpha = alpha_gas * veral
                    aw = alpha
                    xqm = qm * 3600
                    a0erf = 0.1791 * xqm / (psi * aw * pe) * Math.Sqrt(te * RealGasFaktor / molmasse)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Subroutine A_QM : AD A2", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf = 0.1791 * xqm / (psi * aw * pe) * Math.Sqrt(te * RealGasFaktor / molmasse)", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Formel                     : " & UTILITYMyFormat(formel, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf        [mm2    ]     : " & UTILITYMyFormat(a0erf, 20) & " |engster stroemungsquerschnitt", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0           [mm2    ]     : " & UTILITYMyFormat(a0, 20) & " |vergleichs stroemungsquerschnitt", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pe           [bar abs]     : " & UTILITYMyFormat(pe, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "aw           [-      ]     : " & UTILITYMyFormat(aw, 20) & " |alpha = alpha_gas * veral", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "qm           [kg/s   ]     : " & UTILITYMyFormat(qm, 20) & " |massenstrom", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "xqm          [kg/h   ]     : " & UTILITYMyFormat(xqm, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "te           [GrdK   ]     : " & UTILITYMyFormat(te, 20) & " |Abblasetemperatur", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "molmasse     [kg/kmol]     : " & UTILITYMyFormat(molmasse, 20) & " |molare Masse", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "RealGasFaktor[-      ]     : " & UTILITYMyFormat(RealGasFaktor, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "psi          [-      ]     : " & UTILITYMyFormat(psi, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pa           [bar abs]     : " & UTILITYMyFormat(pa, 20) & " |" & modus, 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    'A0ERF: übergabewert Menge (qm)
                    If Mid(modus, 1, 5) = "A0ERF" Then GoTo schluederA_QM
                    'ALPHA: Mit Hilfe von qm die Leistung (alpha) ermitteln
                    If Mid(modus, 1, 5) = "ALPHA" Then
                        ' The ALPHA scaling is the same as in the API block, but both areas are in
                        ' mm².
                        alpha = alpha * a0erf / a0 / veral
                        GoTo schlueder
                    End If
                    'Ende, wenn a0erf mit qm dem Querschnitt a0 entspricht
                    If Math.Abs((a0 - a0erf) / a0) <= 0.001 Then GoTo schlueder
                    'über den Faktor (faktor) an a0erf approximieren
                    qm = qm * (a0 / a0erf) ^ faktor
                    'Schleifendurchlaufzähler1 = Schleifendurchlaufzähler1 +1 (weil Last A_PA ist)
                    schleifendurchlauf1 = schleifendurchlauf1 + 1
                    If schleifendurchlauf1 > 20 Then faktor = faktor / 2 : schleifendurchlauf1 = 0
                    'Check ob Zähler1 > iterations-Obergrenze
                    schleifenanzahl = schleifenanzahl + 1
                    If schleifenanzahl > 1000 Then fehler = 3013 : GoTo schlueder
                Loop
            End If


            If Mid(regelwerk, 1, 7) = "EN 4126" Then
                '----------------------------------------------------------------------------------------------
                '----Medium = Gas
                '----Regelwerk = EN ISO 4126
                'Vollhub: a0erf [mm2] Berechnung nach Formel 1 (Proposal for SRV Steam Sizing ISO 4126 part 7.xls>Nomencl>Valve area)
                '----------------------------------------------------------------------------------------------
                formel = 112
                ' Unlike the two blocks above, A0ERF leaves this loop with Exit Do. That reaches
                ' schluederA_QM only because this block is the last one before the label; a block
                ' added after it would also run in A0ERF mode. A converged pass here ends with
                ' fehler 0, not -99.
                Do
                    A_PE(TW, Info, medium_art, "G", modus, qm, pe, pansprechrech, pansprechwirk, te, molmasse, zeta_e, drohr_e, rho_fluess)
                    A_PA(TW, Info, medium_art, "G", modus, peigengegendruck, pe, qm, tn, pn, ta, pa, isex, molmasse, RealGasFaktor, te, zeta_a, drohr_a, pgegen, rho_fluess, fehler, peigengegendruck_status)
                    If fehler > 0 Then GoTo schlueder
                    A_VERAL(TW, pe, pa, veral, baureihe, regelwerk, skb)
                    alpha = alpha_gas * veral
                    A_FAK(TW, regelwerk, pe, pa, isex, c_koeff, fak_p, kbc, fak_t, fak_v, c_en, kb_en)
                    kdr = alpha                                                   'Kdr mit alpha = alpha_gas * veral ermitteln
                    xqm = qm * 3600
                    ' This is the same relation in metric form: kg/h, bar abs, K, with a0erf in
                    ' mm². c_en and kb_en come from the same A_FAK call that the API block uses
                    ' for c_koeff and kbc.
                    a0erf = xqm / (pe * c_en * kdr * kb_en * Math.Sqrt(molmasse / (te * RealGasFaktor)))
                    UTILITYDebugAusgabe(TW, "Subroutine A_QM : EN ISO 4126", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf = xqm / (pe * c_EN * kdr * kb_EN * Math.Sqrt(molmasse / (te * RealGasFaktor)))", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Formel                     : " & UTILITYMyFormat(formel, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf        [mm2    ]     : " & UTILITYMyFormat(a0erf, 20) & " |engster stroemungsquerschnitt", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0           [mm2    ]     : " & UTILITYMyFormat(a0, 20) & " |vergleichs stroemungsquerschnitt", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pe           [bar abs]     : " & UTILITYMyFormat(pe, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Kdr          [-      ]     : " & UTILITYMyFormat(kdr, 20) & " |alpha = alpha_gas * veral", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "qm           [kg/s   ]     : " & UTILITYMyFormat(qm, 20) & " |massenstrom", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "xqm          [kg/h   ]     : " & UTILITYMyFormat(xqm, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "te           [GrdK   ]     : " & UTILITYMyFormat(te, 20) & " |Abblasetemperatur", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "molmasse     [kg/kmol]     : " & UTILITYMyFormat(molmasse, 20) & " |molare Masse", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "RealGasFaktor[-      ]     : " & UTILITYMyFormat(RealGasFaktor, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "c_EN         [-      ]     : " & UTILITYMyFormat(c_en, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "kb_EN        [-      ]     : " & UTILITYMyFormat(kb_en, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pa           [bar abs]     : " & UTILITYMyFormat(pa, 20) & " |" & modus, 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    'A0ERF: übergabewert Menge (qm)
                    If Mid(modus, 1, 5) = "A0ERF" Then Exit Do       'Exit Do->Untere Schleife A_QM verlassen
                    'ALPHA: Mit Hilfe von qm die Leistung (alpha) ermitteln
                    If Mid(modus, 1, 5) = "ALPHA" Then
                        alpha = alpha * a0erf / a0 / veral
                        GoTo schlueder
                    End If
                    'Ende, wenn a0erf mit qm dem Querschnitt a0 entspricht
                    If Math.Abs((a0 - a0erf) / a0) <= 0.001 Then GoTo schlueder
                    'über den Faktor (faktor) an a0erf approximieren
                    qm = qm * (a0 / a0erf) ^ faktor
                    'Schleifendurchlaufzähler1 = Schleifendurchlaufzähler1 +1 (weil Last A_PA ist)
                    schleifendurchlauf1 = schleifendurchlauf1 + 1
                    If schleifendurchlauf1 > 20 Then faktor = faktor / 2 : schleifendurchlauf1 = 0
                    'Check ob Zähler1 > iterations-Obergrenze
                    schleifenanzahl = schleifenanzahl + 1
                    If schleifenanzahl > 1000 Then fehler = 3013 : GoTo schlueder
                Loop
            End If

' Only A0ERF exits arrive here: the GoTo from the first two blocks and the fall-through after Exit
' Do from the EN 4126 block. Converged QMRECH and QMWIRK passes, ALPHA, errors and the iteration
' limit go straight to schlueder. In those modes, a0erf_mm2 and the f1xx report values keep
' whatever they held before the call.
schluederA_QM:

            'Ausgabe a0erf_mm2
            If formel = 101 Then
                ' Formula 101 computes in in², so the result is converted at 645.16 mm² per in².
                ' For example, 0.5 in² gives 322.58 mm². The f101 values are stored in the US
                ' customary units the formula used: lb/h, psi abs and °R.
                a0erf_mm2 = a0erf * 645.16   'Ausgabe [mm2]
                f101_a = a0erf
                f101_w = xqm
                f101_c = c_koeff
                f101_kd = kd
                f101_p1s = xpe
                f101_kb = kb
                f101_kbc = kbc
                f101_t = xte
                f101_z = RealGasFaktor
                f101_m = molmasse
            ElseIf formel = 102 Then
                ' AD A2 and EN 4126 already compute in mm², so no conversion is needed. The f102
                ' and f112 values keep kg/h, bar abs and K.
                a0erf_mm2 = a0erf            'Ausgabe [mm2]
                f102_a0 = a0erf
                f102_qm = xqm
                f102_psi = psi
                f102_alphaw = aw
                f102_p0 = pe
                f102_t = te
                f102_z = RealGasFaktor
                f102_m = molmasse
            ElseIf formel = 112 Then
                a0erf_mm2 = a0erf    'Ausgabe [mm2]
                f112_a0 = a0erf
                f112_qm = xqm
                f112_c = c_en
                f112_Kdr = kdr
                f112_p0 = pe
                f112_Kb = kb_en
                f112_t = te
                f112_z = RealGasFaktor
                f112_m = molmasse
            End If

        ElseIf medium_art = 2 Or medium_art = 3 Then
            '*************************************************************************************************************************
            'Medium = Sattdampf, Ueberhitzer Dampf
            '*************************************************************************************************************************
            If Mid(regelwerk, 1, 7) = "API 520" Or Mid(regelwerk, 1, 9) = "ASME VIII" Then
                '----------------------------------------------------------------------------------------------
                '----Medium = Sattdampf, Ueberhitzer-Dampf
                '----Regelwerk = API 520 | ASME VIII
                'Vollhub: a0erf [in2] Berechnung nach Formel 1 (API 520 Teil I Abs. 4.4.5 - ASME VIII GL. UG-131- (e)2)
                '----------------------------------------------------------------------------------------------
                formel = 201
                ' Steam under API 520 or ASME VIII computes in in², with flow in lb/h and pressure
                ' in psi abs. The formula has no temperature or molar-mass term; superheat and
                ' pressure enter only through kn, ksh and ksc, taken at the current pe.
                Do
                    ' Steam passes "G" to A_PE and A_PA, the same flag as gas. Only the liquid
                    ' branches, and the inlet side of flashing water, pass "F".
                    A_PE(TW, Info, medium_art, "G", modus, qm, pe, pansprechrech, pansprechwirk, te, molmasse, zeta_e, drohr_e, rho_fluess)
                    A_PA(TW, Info, medium_art, "G", modus, peigengegendruck, pe, qm, tn, pn, ta, pa, isex, molmasse, RealGasFaktor, te, zeta_a, drohr_a, pgegen, rho_fluess, fehler, peigengegendruck_status)
                    If fehler > 0 Then GoTo schlueder
                    A_VERAL(TW, pe, pa, veral, baureihe, regelwerk, skb)
                    alpha = alpha_gas * veral
                    A_KN(TW, pe, kn, regelwerk)
                    A_KSH(TW, pe, ksh, medium_art, te, fehlerksh)
                    A_KSC(TW, pe, ksc, medium_art, te, fehlerksc)
                    If fehlerksh > 0 And fehlerksc > 0 Then
                        If fehlerksh > 0 Then fehler = fehlerksh : GoTo schlueder
                        If fehlerksc > 0 Then fehler = fehlerksc : GoTo schlueder
                    End If
                    ' A_KB and A_FAK take pa, so they must follow A_PA. This keeps kb and kbc from
                    ' the same pass as the area they scale.
                    A_KB(TW, regelwerk, ihaubetyp, pansprech, pa, kb)
                    A_FAK(TW, regelwerk, pe, pa, isex, c_koeff, fak_p, kbc, fak_t, fak_v, c_en, kb_en)
                    kd = alpha
                    xqm = qm * 2.2046F * 3600                                     'qm von kg/s in lbs/h umrechnen
                    xpe = pe * 14.504F                                            'pe von bar in psi umrechnen
                    a0erf = xqm / (51.5 * kd * xpe * kn * ksh * ksc * kb * kbc)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Subroutine A_QM : API 520 und ASME VIII", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf = xqm / (51.5 * kd * xpe * kn * ksh * kb * kbc)", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Formel               : " & UTILITYMyFormat(formel, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf  [in2    ]     : " & UTILITYMyFormat(a0erf, 20) & " |engster stroemungsquerschnitt", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0     [in2    ]     : " & UTILITYMyFormat(a0_zoll, 20) & " |vergleichs stroemungsquerschnitt", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pe     [bar abs]     : " & UTILITYMyFormat(pe, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "xpe    [psi abs]     : " & UTILITYMyFormat(xpe, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "kd     [-      ]     : " & UTILITYMyFormat(kd, 20) & " |alpha = alpha_gas * veral", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "qm     [kg/s   ]     : " & UTILITYMyFormat(qm, 20) & " |massenstrom", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "xqm    [lbs/h  ]     : " & UTILITYMyFormat(xqm, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "kn     [-      ]     : " & UTILITYMyFormat(kn, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "ksh    [-      ]     : " & UTILITYMyFormat(ksh, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "ksc    [-      ]     : " & UTILITYMyFormat(ksc, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "kb     [-      ]     : " & UTILITYMyFormat(kb, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "kbc    [-      ]     : " & UTILITYMyFormat(kbc, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pa     [bar abs]     : " & UTILITYMyFormat(pa, 20) & " |" & modus, 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    'A0ERF: übergabewert Menge (qm)
                    If Mid(modus, 1, 5) = "A0ERF" Then GoTo schluederA_QM_API
                    'ALPHA: Mit Hilfe von qm die Leistung (alpha) ermitteln
                    If Mid(modus, 1, 5) = "ALPHA" Then
                        ' The ALPHA scaling is the same as for gas, in in², with veral divided out
                        ' again.
                        alpha = alpha * a0erf / a0_zoll / veral
                        GoTo schlueder
                    End If
                    'Ende, wenn a0erf mit qm dem Querschnitt a0 entspricht
                    If Math.Abs((a0_zoll - a0erf) / a0_zoll) <= 0.001 Then
                        ' -99 marks convergence, as in the gas block for API 520 and ASME VIII.
                        fehler = -99
                        If Mid(modus, 1, 5) = "A0ERF" Then GoTo schluederA_QM_API
                        GoTo schlueder
                    End If
                    'über den Faktor (faktor) an a0erf approximieren
                    qm = qm * (a0_zoll / a0erf) ^ faktor
                    'Schleifendurchlaufzähler1 = Schleifendurchlaufzähler1 +1 (weil Last A_PA ist)
                    schleifendurchlauf1 = schleifendurchlauf1 + 1
                    If schleifendurchlauf1 > 20 Then faktor = faktor / 2 : schleifendurchlauf1 = 0
                    'Check ob Zähler1 > iterations-Obergrenze
                    schleifenanzahl = schleifenanzahl + 1
                    If schleifenanzahl > 1000 Then fehler = 3013 : GoTo schlueder
                Loop
            End If


            If Mid(regelwerk, 1, 6) = "ASME I" Then
                '----------------------------------------------------------------------------------------------
                '----Medium = Sattdampf, Ueberhitzer-Dampf
                '----Regelwerk = ASME I
                '----------------------------------------------------------------------------------------------
                formel = 204
                Do
                    A_PE(TW, Info, medium_art, "G", modus, qm, pe, pansprechrech, pansprechwirk, te, molmasse, zeta_e, drohr_e, rho_fluess)
                    A_PA(TW, Info, medium_art, "G", modus, peigengegendruck, pe, qm, tn, pn, ta, pa, isex, molmasse, RealGasFaktor, te, zeta_a, drohr_a, pgegen, rho_fluess, fehler, peigengegendruck_status)
                    If fehler > 0 Then GoTo schlueder
                    A_VERAL(TW, pe, pa, veral, baureihe, regelwerk, skb)
                    alpha = alpha_gas * veral
                    A_KN(TW, pe, kn, regelwerk)
                    A_KSH(TW, pe, ksh, medium_art, te, fehlerksh)
                    A_KSC(TW, pe, ksc, medium_art, te, fehlerksc)
                    If fehlerksh > 0 And fehlerksc > 0 Then
                        If fehlerksh > 0 Then fehler = fehlerksh : GoTo schlueder
                        If fehlerksc > 0 Then fehler = fehlerksc : GoTo schlueder
                    End If
                    A_KB(TW, regelwerk, ihaubetyp, pansprech, pa, kb)
                    A_FAK(TW, regelwerk, pe, pa, isex, c_koeff, fak_p, kbc, fak_t, fak_v, c_en, kb_en)
                    kd = alpha
                    xqm = qm * 2.2046F * 3600                                     'qm von kg/s in lbs/h umrechnen
                    xpe = pe * 14.504F                                            'pe von bar in psi umrechnen
                    a0erf = xqm / (51.5 * kd * xpe * kn * ksh * ksc * kb * kbc)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Subroutine A_QM : ASME I", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf = xqm / (51.5 * kd * xpe * kn * ksh * kb * kbc)", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Formel               : " & UTILITYMyFormat(formel, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf  [in2    ]     : " & UTILITYMyFormat(a0erf, 20) & " |engster stroemungsquerschnitt", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0     [in2    ]     : " & UTILITYMyFormat(a0_zoll, 20) & " |vergleichs stroemungsquerschnitt", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pe     [bar abs]     : " & UTILITYMyFormat(pe, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "xpe    [psi abs]     : " & UTILITYMyFormat(xpe, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "kd     [-      ]     : " & UTILITYMyFormat(kd, 20) & " |alpha = alpha_gas * veral", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "qm     [kg/s   ]     : " & UTILITYMyFormat(qm, 20) & " |massenstrom", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "xqm    [lbs/h  ]     : " & UTILITYMyFormat(xqm, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "kn     [-      ]     : " & UTILITYMyFormat(kn, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "ksh    [-      ]     : " & UTILITYMyFormat(ksh, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "ksc    [-      ]     : " & UTILITYMyFormat(ksc, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "kb     [-      ]     : " & UTILITYMyFormat(kb, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "kbc    [-      ]     : " & UTILITYMyFormat(kbc, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pa     [bar abs]     : " & UTILITYMyFormat(pa, 20) & " |" & modus, 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    'A0ERF: übergabewert Menge (qm)
                    If Mid(modus, 1, 5) = "A0ERF" Then GoTo schluederA_QM_API
                    'ALPHA: Mit Hilfe von qm die Leistung (alpha) ermitteln
                    If Mid(modus, 1, 5) = "ALPHA" Then
                        alpha = alpha * a0erf / a0_zoll / veral
                        GoTo schlueder
                    End If
                    'Ende, wenn a0erf mit qm dem Querschnitt a0 entspricht
                    If Math.Abs((a0_zoll - a0erf) / a0_zoll) <= 0.001 Then
                        fehler = -99
                        If Mid(modus, 1, 5) = "A0ERF" Then GoTo schluederA_QM_API
                        GoTo schlueder
                    End If
                    'über den Faktor (faktor) an a0erf approximieren
                    qm = qm * (a0_zoll / a0erf) ^ faktor
                    'Schleifendurchlaufzähler1 = Schleifendurchlaufzähler1 +1 (weil Last A_PA ist)
                    schleifendurchlauf1 = schleifendurchlauf1 + 1
                    If schleifendurchlauf1 > 20 Then faktor = faktor / 2 : schleifendurchlauf1 = 0
                    'Check ob Zähler1 > iterations-Obergrenze
                    schleifenanzahl = schleifenanzahl + 1
                    If schleifenanzahl > 1000 Then fehler = 3013 : GoTo schlueder
                Loop
            End If


            ' AD A2 and TRD 421 steam compute in mm², kg/h and bar abs. x_ad comes from A_X at the
            ' current pe, pa and te. A_X can set fehler as well, so a second check follows it.
            If Mid(regelwerk, 1, 5) = "AD A2" Or Mid(regelwerk, 1, 7) = "TRD 421" Then
                '----------------------------------------------------------------------------------------------
                '----Medium = Sattdampf, Ueberhitzer-Dampf
                '---Regelwerk = AD A2 | TRD 421
                '----------------------------------------------------------------------------------------------
                formel = 202
                Do
                    A_PE(TW, Info, medium_art, "G", modus, qm, pe, pansprechrech, pansprechwirk, te, molmasse, zeta_e, drohr_e, rho_fluess)
                    A_PA(TW, Info, medium_art, "G", modus, peigengegendruck, pe, qm, tn, pn, ta, pa, isex, molmasse, RealGasFaktor, te, zeta_a, drohr_a, pgegen, rho_fluess, fehler, peigengegendruck_status)
                    If fehler > 0 Then GoTo schlueder
                    'Berechnung x
                    A_X(TW, pe, pa, x_ad, medium_art, te, isex, fehler)
                    If fehler > 0 Then GoTo schlueder
                    A_VERAL(TW, pe, pa, veral, baureihe, regelwerk, skb)
                    alpha = alpha_gas * veral
                    aw = alpha
                    xqm = qm * 3600
                    ' For example, x_ad 0.5, xqm 3600 kg/h, aw 0.8 and pe 10 bar give 0.5 * 3600 /
                    ' 8 = 225 mm².
                    a0erf = x_ad * xqm / (aw * pe)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Subroutine A_QM : AD A2 und TRD 421", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf = x * xqm / (aw* pe)", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Formel               : " & UTILITYMyFormat(formel, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf  [mm2    ]     : " & UTILITYMyFormat(a0erf, 20) & " |engster stroemungsquerschnitt", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0     [mm2    ]     : " & UTILITYMyFormat(a0, 20) & " |vergleichs stroemungsquerschnitt", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pe     [bar abs]     : " & UTILITYMyFormat(pe, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "aw     [-      ]     : " & UTILITYMyFormat(aw, 20) & " |alpha = alpha_gas * veral", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "qm     [kg/s   ]     : " & UTILITYMyFormat(qm, 20) & " |massenstrom", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "xqm    [kg/h   ]     : " & UTILITYMyFormat(xqm, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "x      [-      ]     : " & UTILITYMyFormat(x_ad, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pa     [bar abs]     : " & UTILITYMyFormat(pa, 20) & " |" & modus, 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    'A0ERF: übergabewert Menge (qm)
                    If Mid(modus, 1, 5) = "A0ERF" Then GoTo schluederA_QM_API
                    'ALPHA: Mit Hilfe von qm die Leistung (alpha) ermitteln
                    If Mid(modus, 1, 5) = "ALPHA" Then
                        alpha = alpha * a0erf / a0 / veral
                        GoTo schlueder
                    End If
                    'Ende, wenn a0erf mit qm dem Querschnitt a0 entspricht
                    If Math.Abs((a0 - a0erf) / a0) <= 0.001 Then GoTo schlueder
                    'über den Faktor (faktor) an a0erf approximieren
                    qm = qm * (a0 / a0erf) ^ faktor
                    'Schleifendurchlaufzähler1 = Schleifendurchlaufzähler1 +1 (weil Last A_PA ist)
                    schleifendurchlauf1 = schleifendurchlauf1 + 1
                    If schleifendurchlauf1 > 20 Then faktor = faktor / 2 : schleifendurchlauf1 = 0
                    'Check ob Zähler1 > iterations-Obergrenze
                    schleifenanzahl = schleifenanzahl + 1
                    If schleifenanzahl > 1000 Then fehler = 3013 : GoTo schlueder
                Loop
            End If


            ' EN 4126 steam: ks comes from A_X_EN4126 for the medium_art passed as an Integer, and
            ' a0erf is in mm². As in the EN gas block, A0ERF leaves with Exit Do and reaches
            ' schluederA_QM_API only because no block follows this one.
            If Mid(regelwerk, 1, 7) = "EN 4126" Then
                '----------------------------------------------------------------------------------------------
                '----Medium = Sattdampf, Ueberhitzer-Dampf
                '----Regelwerk = EN 4126
                'Vollhub: a0erf [mm2] Berechnung nach Formel 2 (Proposal for SRV Steam Sizing ISO 4126 part 7.xls)
                '----------------------------------------------------------------------------------------------
                formel = 212
                Do
                    A_PE(TW, Info, medium_art, "G", modus, qm, pe, pansprechrech, pansprechwirk, te, molmasse, zeta_e, drohr_e, rho_fluess)
                    A_PA(TW, Info, medium_art, "G", modus, peigengegendruck, pe, qm, tn, pn, ta, pa, isex, molmasse, RealGasFaktor, te, zeta_a, drohr_a, pgegen, rho_fluess, fehler, peigengegendruck_status)
                    If fehler > 0 Then GoTo schlueder
                    'Berechnung ks
                    A_X_EN4126(TW, CInt(medium_art), pe, te, ks, fehler)
                    If fehler > 0 Then GoTo schlueder
                    A_VERAL(TW, pe, pa, veral, baureihe, regelwerk, skb)
                    alpha = alpha_gas * veral
                    kdr = alpha
                    xqm = qm * 3600
                    a0erf = ks * xqm / (kdr * pe)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Subroutine A_QM : EN ISO 4126", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf = ks * xqm / (kdr * pe)", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Formel               : " & UTILITYMyFormat(formel, 20) & " |", 2, 2, 0)
                    ' faktor appears only in this trace. It shows how far the damping has gone: 1,
                    ' then 0.5, 0.25 and so on.
                    UTILITYDebugAusgabe(TW, "faktor               : " & UTILITYMyFormat(faktor, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf  [mm2    ]     : " & UTILITYMyFormat(a0erf, 20) & " |engster stroemungsquerschnitt , a0erf = ks * xqm / (kdr * pe)", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0     [mm2    ]     : " & UTILITYMyFormat(a0, 20) & " |vergleichs stroemungsquerschnitt", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "qm     [kg/s   ]     : " & UTILITYMyFormat(qm, 20) & " |Massenstrom", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "xqm    [kg/h   ]     : " & UTILITYMyFormat(xqm, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pe     [bar abs]     : " & UTILITYMyFormat(pe, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "kdr    [-      ]     : " & UTILITYMyFormat(kdr, 20) & " |alpha = alpha_gas * veral", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "ks     [m/s    ]     : " & UTILITYMyFormat(ks, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pa     [bar abs]     : " & UTILITYMyFormat(pa, 20) & " |" & modus, 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    'A0ERF: übergabewert Menge (qm)
                    If Mid(modus, 1, 5) = "A0ERF" Then
                        UTILITYDebugAusgabe(TW, "///////////////////////////////////////////////////", 0, 0, 0)
                        UTILITYDebugAusgabe(TW, "Schleife verlassen in A_QM, Modus=A0ERF (goto 2000)", 0, 0, 0)
                        UTILITYDebugAusgabe(TW, "///////////////////////////////////////////////////", 0, 0, 0)
                        Exit Do         'Exit Do->Untere Schleife A_QM verlassen
                    End If
                    'ALPHA: Mit Hilfe von qm die Leistung (alpha) ermitteln
                    If Mid(modus, 1, 5) = "ALPHA" Then
                        alpha = alpha * a0erf / a0 / veral
                        GoTo schlueder
                    End If
                    'Ende, wenn a0erf mit qm dem Querschnitt a0 entspricht
                    If Math.Abs((a0 - a0erf) / a0) <= 0.001 Then
                        UTILITYDebugAusgabe(TW, "//////////////////////////////////////////////////////////////////////////", 0, 0, 0)
                        UTILITYDebugAusgabe(TW, "Subroutine A_QM verlassen = Math.Abs((a0 - a0erf) / a0) <= 0.001", 0, 0, 0)
                        UTILITYDebugAusgabe(TW, "//////////////////////////////////////////////////////////////////////////", 0, 0, 0)
                        GoTo schlueder
                    End If
                    'über den Faktor (faktor) an a0erf approximieren
                    qm = qm * (a0 / a0erf) ^ faktor
                    UTILITYDebugAusgabe(TW, "//////////////////////////////////////////////////////////////////////////", 0, 0, 0)
                    UTILITYDebugAusgabe(TW, "Naechster Schleifendurchlauf in A_QM mit qm [kg/s]=" & UTILITYMyFormat(qm, 20) & " |qm = qm * (a0 / a0erf) ^ faktor", 0, 0, 0)
                    UTILITYDebugAusgabe(TW, "//////////////////////////////////////////////////////////////////////////", 0, 0, 0)
                    'Schleifendurchlaufzähler1 = Schleifendurchlaufzähler1 +1 (weil Last A_PA ist)
                    schleifendurchlauf1 = schleifendurchlauf1 + 1
                    If schleifendurchlauf1 > 20 Then faktor = faktor / 2 : schleifendurchlauf1 = 0
                    'Check ob Zähler1 > iterations-Obergrenze
                    schleifenanzahl = schleifenanzahl + 1
                    If schleifenanzahl > 1000 Then fehler = 3013 : GoTo schlueder
                Loop
            End If

' As with schluederA_QM, only A0ERF exits arrive here. The other modes skip the f2xx report
' values.
schluederA_QM_API:

            'Ausgabe a0erf_mm2
            If formel = 201 Then
                ' Formulas 201 and 204 compute in in² and are converted at 645.16 mm² per in².
                ' Formulas 202 and 212 already compute in mm².
                a0erf_mm2 = a0erf * 645.16    'Ausgabe [mm2]
                f201_a = a0erf
                f201_w = xqm
                f201_kd = kd
                f201_p1s = xpe
                f201_kn = kn
                f201_ksh = ksh
                f201_ksc = ksc
                f201_kb = kb
                f201_kbc = kbc
            ElseIf formel = 202 Then
                a0erf_mm2 = a0erf              'Ausgabe [mm2]
                f202_a0 = a0erf
                f202_x = x_ad
                f202_qm = xqm
                f202_alphaw = aw
                f202_p0 = pe
            ElseIf formel = 204 Then
                a0erf_mm2 = a0erf * 645.16    'Ausgabe [mm2]
                f204_a = a0erf
                f204_w = xqm
                f204_kd = kd
                f204_p1s = xpe
                f204_kn = kn
                f204_ksh = ksh
                f204_ksc = ksc
                f204_kb = kb
                f204_kbc = kbc
            ElseIf formel = 212 Then
                a0erf_mm2 = a0erf                'Ausgabe [mm2]
                f212_a0 = a0erf
                f212_ks = ks
                f212_qm = xqm
                f212_Kdr = kdr
                f212_p0 = pe
            End If

        ElseIf medium_art = 4 Then
            '*******************************************************************************************
            'Medium = Fluessigkeit
            '*******************************************************************************************

            If Mid(regelwerk, 1, 7) = "API 520" Or Mid(regelwerk, 1, 9) = "ASME VIII" Then
                '----------------------------------------------------------------------------------------------
                '----Medium = Fluessigkeit
                '----Regelwerk = API 520 | ASME VIII
                'Vollhub: a0erf [in2] Berechnung nach Formel 3 (API 520 Teil I Abs. 4.4.4 | ASME VIII GL. UG-131- (e)1)
                '----------------------------------------------------------------------------------------------
                formel = 401
                ' Liquid under API 520 or ASME VIII is sized from volume flow in US gal/min and
                ' from the pressure difference xpe - xpa. Back pressure therefore enters directly,
                ' not only through kw.
                Do
                    A_PE(TW, Info, medium_art, "F", modus, qm, pe, pansprechrech, pansprechwirk, te, molmasse, zeta_e, drohr_e, rho_fluess)
                    A_PA(TW, Info, medium_art, "F", modus, peigengegendruck, pe, qm, tn, pn, ta, pa, isex, molmasse, RealGasFaktor, te, zeta_a, drohr_a, pgegen, rho_fluess, fehler, peigengegendruck_status)
                    If fehler > 0 Then GoTo schlueder
                    alpha = alpha_fluess
                    ' kw comes from A_KW with pa, and kv from A_KV, which receives the current qm.
                    ' Both are re-evaluated on every pass.
                    A_KW(TW, ihaubetyp, pansprech, pa, kw)
                    A_KV(TW, qm, rho_fluess, g_fluess, visko, a0ist_zoll, kv)
                    ' When pe is below pa, pe is raised to pa + 0.01 bar, so xpe - xpa is at least
                    ' about 0.145 psi and the square root stays real. pe is ByRef, so the caller
                    ' sees the raised value if the routine ends in this pass.
                    If pe < pa Then pe = pa + 0.01
                    kd = alpha
                    ' qm is converted from kg/s to US gal/min: divided by 0.003785 m³ per gallon
                    ' and by the density, then multiplied by 60. For example, 1 kg/s of a 1000
                    ' kg/m³ liquid gives 15.85 gal/min. rho_fluess must be nonzero.
                    xqm = qm / 0.003785F / rho_fluess * 60                        'USgal pro min
                    xpe = pe * 14.504F
                    xpa = pa * 14.504F
                    'xqm=USgal pro min, xpe=druck in psi
                    a0erf = xqm / (38 * kd * kw * kv) * Math.Sqrt(g_fluess / (xpe - xpa))

                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Subroutine A_QM : API 520 und ASME VIII", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf = xqm / (38 * kd * kw * kv) * Math.Sqrt(g_fluess / (xpe - xpa))", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Formel                 : " & UTILITYMyFormat(formel, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf      [in2      ] : " & UTILITYMyFormat(a0erf, 20) & " |engster stroemungsquerschnitt", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0         [in2      ] : " & UTILITYMyFormat(a0_zoll, 20) & " |vergleichs stroemungsquerschnitt", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "qm         [kg/s     ] : " & UTILITYMyFormat(qm, 20) & " |massenstrom", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "xqm        [USgal/min] : " & UTILITYMyFormat(xqm, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pe         [bar abs  ] : " & UTILITYMyFormat(pe, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "xpe        [psi abs  ] : " & UTILITYMyFormat(xpe, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pa         [bar abs  ] : " & UTILITYMyFormat(pa, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "xpa        [psi abs  ] : " & UTILITYMyFormat(xpa, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "kd         [-        ] : " & UTILITYMyFormat(kd, 20) & " |alpha = alpha_fluess", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "kw         [-        ] : " & UTILITYMyFormat(kw, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "kv         [-        ] : " & UTILITYMyFormat(kv, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "g_fluess   [-        ] : " & UTILITYMyFormat(g_fluess, 20) & " |Bezogene Dichte", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pa         [bar abs]   : " & UTILITYMyFormat(pa, 20) & " |" & modus, 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    'A0ERF: übergabewert Menge (qm)
                    If Mid(modus, 1, 5) = "A0ERF" Then GoTo schluederA_QM_fluess
                    'ALPHA: Mit Hilfe von qm die Leistung (alpha) ermitteln
                    If Mid(modus, 1, 5) = "ALPHA" Then
                        ' For liquids, alpha equals alpha_fluess with no veral factor, so it is
                        ' scaled by the area ratio alone. For example, 0.65 * 0.9 / 1.0 gives
                        ' 0.585. A kv below 0.1 sets fehler 3013, but alpha is still returned.
                        If kv < 0.1 Then fehler = 3013
                        alpha = alpha * a0erf / a0_zoll
                        GoTo schlueder
                    End If
                    'Ende, wenn a0erf mit qm dem Querschnitt a0 entspricht
                    If Math.Abs((a0_zoll - a0erf) / a0_zoll) <= 0.001 Then
                        ' A converged pass with kv below 0.1 ends with fehler 3013, the same code
                        ' as the iteration limit, and not with -99.
                        If kv < 0.1 Then fehler = 3013 : GoTo schlueder
                        fehler = -99
                        If Mid(modus, 1, 5) = "A0ERF" Then GoTo schluederA_QM_fluess
                        GoTo schlueder
                    End If
                    'über den Faktor (faktor) an a0erf approximieren
                    qm = qm * (a0_zoll / a0erf) ^ faktor
                    'Schleifendurchlaufzähler1 = Schleifendurchlaufzähler1 +1 (weil Last A_PA ist)
                    schleifendurchlauf1 = schleifendurchlauf1 + 1
                    If schleifendurchlauf1 > 20 Then faktor = faktor / 2 : schleifendurchlauf1 = 0
                    'Check ob Zähler1 > iterations-Obergrenze
                    schleifenanzahl = schleifenanzahl + 1
                    If schleifenanzahl > 1000 Then fehler = 3013 : GoTo schlueder
                Loop
            End If


            ' AD A2 liquid computes in mm², with kg/h, bar and kg/m³. Density enters directly
            ' under the root, and there is no kw factor.
            If Mid(regelwerk, 1, 5) = "AD A2" Then
                '----------------------------------------------------------------------------------------------
                '----Medium = Fluessigkeit
                '----Regelwerk = AD A2
                'Vollhub: a0erf [mm2] Berechnung nach Formel 2
                '(AD-Merkblatt A2,Seite 11)
                '----------------------------------------------------------------------------------------------
                formel = 402
                Do
                    A_PE(TW, Info, medium_art, "F", modus, qm, pe, pansprechrech, pansprechwirk, te, molmasse, zeta_e, drohr_e, rho_fluess)
                    A_PA(TW, Info, medium_art, "F", modus, peigengegendruck, pe, qm, tn, pn, ta, pa, isex, molmasse, RealGasFaktor, te, zeta_a, drohr_a, pgegen, rho_fluess, fehler, peigengegendruck_status)
                    If fehler > 0 Then GoTo schlueder
                    A_KV(TW, qm, rho_fluess, g_fluess, visko, a0ist_zoll, kv)
                    alpha = alpha_fluess
                    ' This is the same guard as in the API block: it keeps pe - pa positive before
                    ' the root.
                    If pe < pa Then pe = pa + 0.01
                    aw = alpha
                    xqm = qm * 3600
                    a0erf = 0.6211 * xqm / (kv * aw * Math.Sqrt((pe - pa) * rho_fluess))
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Subroutine A_QM : AD A2", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf = 0.6211 * xqm / (kv * aw * Math.Sqrt((pe - pa) * rho_fluess))", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Formel               : " & UTILITYMyFormat(formel, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf  [mm2    ]     : " & UTILITYMyFormat(a0erf, 20) & " |engster stroemungsquerschnitt", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0     [mm2    ]     : " & UTILITYMyFormat(a0, 20) & " |vergleichs stroemungsquerschnitt", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pe     [bar abs]     : " & UTILITYMyFormat(pe, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pa     [bar abs]     : " & UTILITYMyFormat(pa, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "aw     [-      ]     : " & UTILITYMyFormat(aw, 20) & " |alpha = alpha_fluess", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "qm     [kg/s   ]     : " & UTILITYMyFormat(qm, 20) & " |massenstrom", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "xqm    [kg/h   ]     : " & UTILITYMyFormat(xqm, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pa     [bar abs]     : " & UTILITYMyFormat(pa, 20) & " |" & modus, 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    'A0ERF: übergabewert Menge (qm)
                    If Mid(modus, 1, 5) = "A0ERF" Then GoTo schluederA_QM_fluess
                    'ALPHA: Mit Hilfe von qm die Leistung (alpha) ermitteln
                    If Mid(modus, 1, 5) = "ALPHA" Then
                        If kv < 0.1 Then fehler = 3013
                        alpha = alpha * a0erf / a0
                        GoTo schlueder
                    End If
                    'Ende, wenn a0erf mit qm dem Querschnitt a0 entspricht
                    If Math.Abs((a0 - a0erf) / a0) <= 0.001 Then
                        If kv < 0.1 Then fehler = 3013 : GoTo schlueder
                        fehler = -99
                        If Mid(modus, 1, 5) = "A0ERF" Then GoTo schluederA_QM_fluess
                        GoTo schlueder
                    End If
                    'über den Faktor (faktor) an a0erf approximieren
                    qm = qm * (a0 / a0erf) ^ faktor
                    'Schleifendurchlaufzähler1 = Schleifendurchlaufzähler1 +1 (weil Last A_PA ist)
                    schleifendurchlauf1 = schleifendurchlauf1 + 1
                    If schleifendurchlauf1 > 20 Then faktor = faktor / 2 : schleifendurchlauf1 = 0
                    'Check ob Zähler1 > iterations-Obergrenze
                    schleifenanzahl = schleifenanzahl + 1
                    If schleifenanzahl > 1000 Then fehler = 3013 : GoTo schlueder
                Loop
            End If


            ' EN 4126 liquid uses the specific volume v_fluess in m³/kg instead of density.
            ' v_fluess comes from the caller and is not updated inside the loop.
            If Mid(regelwerk, 1, 7) = "EN 4126" Then
                '----------------------------------------------------------------------------------------------
                '----Medium = Fluessigkeit
                '----Regelwerk = EN 4126
                '----------------------------------------------------------------------------------------------
                formel = 412
                Do
                    A_PE(TW, Info, medium_art, "F", modus, qm, pe, pansprechrech, pansprechwirk, te, molmasse, zeta_e, drohr_e, rho_fluess)
                    A_PA(TW, Info, medium_art, "F", modus, peigengegendruck, pe, qm, tn, pn, ta, pa, isex, molmasse, RealGasFaktor, te, zeta_a, drohr_a, pgegen, rho_fluess, fehler, peigengegendruck_status)
                    If fehler > 0 Then GoTo schlueder
                    A_KV(TW, qm, rho_fluess, g_fluess, visko, a0ist_zoll, kv)
                    alpha = alpha_fluess
                    If pe < pa Then pe = pa + 0.01
                    kdr = alpha
                    xqm = qm * 3600
                    ' v_spez only mirrors v_fluess for the trace.
                    v_spez = v_fluess
                    a0erf = xqm / (1.61 * kdr * kv) * Math.Sqrt(v_fluess / (pe - pa))
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Subroutine A_QM : EN ISO 4126", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf = (xqm / (1.61 * kdr * kv)) * Math.Sqrt(v / (pe - pa))", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Formel               : " & UTILITYMyFormat(formel, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf  [mm2    ]     : " & UTILITYMyFormat(a0erf, 20) & " |engster stroemungsquerschnitt", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0     [mm2    ]     : " & UTILITYMyFormat(a0, 20) & " |vergleichs stroemungsquerschnitt", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "qm     [kg/s   ]     : " & UTILITYMyFormat(qm, 20) & " |Massenstrom", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "xqm    [kg/h   ]     : " & UTILITYMyFormat(xqm, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pa     [bar abs]     : " & UTILITYMyFormat(pa, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pe     [bar abs]     : " & UTILITYMyFormat(pe, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Kdr    [-      ]     : " & UTILITYMyFormat(kdr, 20) & " |alpha = alpha_fluess", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Kv     [-      ]     : " & UTILITYMyFormat(kv, 20) & " |Kv=Viskositäts Korrekturfaktor", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "v      [m3/kg  ]     : " & UTILITYMyFormat(v_spez, 20) & " |v=spezifisches volumen , Berechnet in A_CAL1", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pa     [bar abs]     : " & UTILITYMyFormat(pa, 20) & " |" & modus, 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    'A0ERF: übergabewert Menge (qm)
                    If Mid(modus, 1, 5) = "A0ERF" Then Exit Do                'Exit Do->Untere Schleife A_QM verlassen
                    'ALPHA: Mit Hilfe von qm die Leistung (alpha) ermitteln
                    If Mid(modus, 1, 5) = "ALPHA" Then
                        If kv < 0.1 Then fehler = 3013
                        alpha = alpha * a0erf / a0
                        GoTo schlueder
                    End If
                    'Ende, wenn a0erf mit qm dem Querschnitt a0 entspricht
                    If Math.Abs((a0 - a0erf) / a0) <= 0.001 Then
                        If kv < 0.1 Then fehler = 3013 : GoTo schlueder
                        fehler = -99
                        If Mid(modus, 1, 5) = "A0ERF" Then Exit Do             'Exit Do->Untere Schleife A_QM verlassen
                        GoTo schlueder
                    End If
                    'über den Faktor (faktor) an a0erf approximieren
                    qm = qm * (a0 / a0erf) ^ faktor
                    'Schleifendurchlaufzähler1 = Schleifendurchlaufzähler1 +1 (weil Last A_PA ist)
                    schleifendurchlauf1 = schleifendurchlauf1 + 1
                    If schleifendurchlauf1 > 20 Then faktor = faktor / 2 : schleifendurchlauf1 = 0
                    'Check ob Zähler1 > iterations-Obergrenze
                    schleifenanzahl = schleifenanzahl + 1
                    If schleifenanzahl > 1000 Then fehler = 3013 : GoTo schlueder
                Loop
            End If

' As with the other labels, only A0ERF exits arrive here; converged, ALPHA and error exits skip
' the f4xx values.
schluederA_QM_fluess:
            'Ausgabe a0erf_mm2
            If formel = 401 Then
                ' Formula 401 computes in in² and is converted at 645.16 mm² per in². f401_q is
                ' stored in US gal/min, and f401_p1 and f401_p2 in psi abs.
                a0erf_mm2 = a0erf * 645.16    'Ausgabe [mm2]
                f401_a = a0erf
                f401_q = xqm
                f401_kd = kd
                f401_kw = kw
                f401_kv = kv
                f401_g = g_fluess
                f401_p1 = xpe
                f401_p2 = xpa
            ElseIf formel = 402 Then
                a0erf_mm2 = a0erf    'Ausgabe [mm2]
                f402_a0 = a0erf
                f402_qm = xqm
                f402_kv = kv
                f402_alphaw = aw
                ' f402_dp is stored as a difference. pe here may be the value raised to pa + 0.01
                ' bar.
                f402_dp = pe - pa
                f402_rho = rho_fluess
            ElseIf formel = 412 Then
                a0erf_mm2 = a0erf    'Ausgabe [mm2]
                f412_a0 = a0erf
                f412_qm = xqm
                f412_kv = kv
                f412_kdr = kdr
                f412_p0 = pe
                f412_pb = pa
                f412_v = v_fluess
            End If

        ElseIf medium_art = 6 Then
            '*************************************************************************************************************************
            'Medium = Wasser (mit Ausdampfung)
            '*************************************************************************************************************************
            If rechen_art_ad = 3 Then
                ' This flashing-water method for rechen_art_ad 3 is driven by omegas. The density
                ' is converted to lb/ft³ once, before the loop, because it does not change with
                ' qm; 1000 kg/m³ gives 62.43 lb/ft³. The loops for rechen_art_ad 3, 4 and 5 leave
                ' only by GoTo, so when one of them runs, the rule set blocks further down are
                ' never reached.
                formel = 650
                rho_fluess_l0 = rho_fluess * 0.06242795644724209                  'kg/m3 in lb/ft3 umrechnen
                Do
                    ' The flow is split by dampfanteil as a fraction. For example, qm 2 kg/s with
                    ' dampfanteil 0.25 sends 0.5 kg/s to the gas back-pressure calculation and 1.5
                    ' kg/s to the liquid one.
                    qm_gas = dampfanteil * qm
                    qm_fluess = (1 - dampfanteil) * qm
                    ' A_PE runs once for the whole flow with "F", and the gas side reuses the
                    ' resulting pe.
                    A_PE(TW, Info, medium_art, "F", modus, qm, pe, pansprechrech, pansprechwirk, te, molmasse, zeta_e, drohr_e, rho_fluess)
                    pe_gas = pe
                    pe_fluess = pe
                    A_PA(TW, Info, medium_art, "G", modus, peigengegendruck, pe_gas, qm_gas, tn_gas, pn_gas, ta_gas, pa_gas, isex, molmasse, RealGasFaktor, te, zeta_a, drohr_a, pgegen, rho_fluess, fehler, peigengegendruck_status)
                    If fehler > 0 Then GoTo schlueder
                    A_PA(TW, Info, medium_art, "F", modus, peigengegendruck, pe_fluess, qm_fluess, tn_fluess, pn_fluess, ta_fluess, pa_fluess, isex, molmasse, RealGasFaktor, te, zeta_a, drohr_a, pgegen, rho_fluess, fehler, peigengegendruck_status)
                    If fehler > 0 Then GoTo schlueder
                    ' The higher of the two back pressures governs the whole valve. ta and tn are
                    ' taken from the gas side.
                    pa = Math.Max(pa_gas, pa_fluess)
                    ta = ta_gas
                    pn = Math.Max(pn_gas, pn_fluess)
                    tn = tn_gas
                    ' pv_grenz sets the boundary between the two regimes as a fraction of pe. For
                    ' example, omegas 1 gives 2 / 3, so with pe at 10 bar, a pv above 6.67 bar
                    ' takes the low-subcooling path.
                    pv_grenz = 2 * omegas / (1 + 2 * omegas)
                    If pv > pv_grenz * pe Then
                        pa_rel = pa / pe
                        pv_rel = pv / pe
                        ' The inner loop scans eta upward from 0.5 in steps of 0.01 until f_eta is
                        ' no longer negative. f_eta is forced to 0 once eta reaches pv_rel, so the
                        ' scan stops at the first step at or above pv_rel if no earlier root is
                        ' found. With pv_rel at or below 0.5 the result is 0.5. Math.Log needs
                        ' pv_rel above 0.
                        eta = 0.5
                        Do
                            f_eta = (omegas ^ 2 - 2 * omegas + 1) / (2 * pv_rel * omegas) * eta ^ 2 - 2 * (omegas - 1) * eta + omegas * pv_rel * Math.Log(eta / pv_rel) + 1.5 * omegas * pv_rel - 1
                            If eta >= pv_rel Then f_eta = 0
                            If f_eta >= 0 Then Exit Do
                            eta = eta + 0.01F
                        Loop Until eta > 1
                        ' p_krit is the pressure at the found ratio; pe 10 bar with eta 0.6 gives
                        ' 6 bar. A back pressure below p_krit means critical flow, evaluated at
                        ' eta; otherwise the flow is subcritical and is evaluated at pa / pe.
                        p_krit = eta * pe
                        If p_krit > pa Then eta_a = eta
                        If p_krit <= pa Then eta_a = pa_rel
                        If p_krit > pa Then f650_bereich = "Low Subcooling / Critical Flow"
                        If p_krit <= pa Then f650_bereich = "Low Subcooling / Subcritical Flow"
                        ' g_spez is a mass flux in lb/(s·ft²), and pe is converted to psi before
                        ' the root. eta_a must be nonzero, and pv_rel / eta_a must be positive for
                        ' the logarithm.
                        g_spez = 68.09 * (2 * (1 - pv_rel) + 2 * (omegas * pv_rel * Math.Log(pv_rel / eta_a) - (omegas - 1) * (pv_rel - eta_a))) ^ 0.5 / (omegas * (pv_rel / eta_a - 1) + 1) * Math.Sqrt(pe * 14.503774389728312 * rho_fluess_l0)
                        UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                        UTILITYDebugAusgabe(TW, "g         [lb/s*ft2] : " & UTILITYMyFormat(g_spez, 20) & " |Spezifischer Massenstrom", 2, 2, 0)
                        UTILITYDebugAusgabe(TW, "Formel               : " & UTILITYMyFormat(f650_formel89, 20) & " |", 2, 2, 0)
                        UTILITYDebugAusgabe(TW, "Bereich              : " & UTILITYMyFormat(f650_bereich, 100), 2, 2, 0)
                        UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    End If
                    ' In the high-subcooling path, the pressure drop runs to pb, the larger of pv
                    ' and pa. For example, pe 10, pv 3 and pa 2 bar give pb 3 and critical flow;
                    ' with pa 4, pb is 4 and the flow is subcritical.
                    If pv < pv_grenz * pe Then
                        If pv > pa Then pb = pv
                        If pv <= pa Then pb = pa
                        If pv > pa Then f650_bereich = "High Subcooling / Critical Flow"
                        If pv <= pa Then f650_bereich = "High Subcooling / Subcritical Flow"
                        g_spez = 96.3 * (rho_fluess_l0 * (pe - pb) * 14.503774389728312) ^ 0.5
                        UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                        UTILITYDebugAusgabe(TW, "g         [lb/s*ft2] : " & UTILITYMyFormat(g_spez, 20) & " |Spezifischer Massenstrom", 2, 2, 0)
                        UTILITYDebugAusgabe(TW, "Formel               : " & UTILITYMyFormat(f650_formel89, 20) & " |", 2, 2, 0)
                        UTILITYDebugAusgabe(TW, "Bereich              : " & UTILITYMyFormat(f650_bereich, 100), 2, 2, 0)
                        UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    End If

                    ' alpha is weighted by dampfanteil. For example, dampfanteil 0.2, alpha_gas
                    ' 0.8, veral 1 and alpha_fluess 0.6 give 0.2 * 0.8 + 0.8 * 0.6 = 0.64.
                    A_VERAL(TW, pe, pa, veral, baureihe, regelwerk, skb)
                    alpha = dampfanteil * alpha_gas * veral + (1 - dampfanteil) * alpha_fluess
                    A_KW(TW, ihaubetyp, pansprech, pa, kw)
                    ' This guard comes after g_spez, which has already used the unraised pe in
                    ' this pass.
                    If pe < pa Then pe = pa + 0.01
                    ' xqm is the US gal/min of the whole flow, converted the same way as in
                    ' formula 401.
                    xqm = qm / 0.003785F / rho_fluess * 60
                    kd = alpha
                    ' a0erf is in in² and is compared below with a0_zoll. kd, kw and g_spez must
                    ' be nonzero.
                    a0erf = 0.3208 * xqm * rho_fluess_l0 / (kd * kw * g_spez)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf = 0.3208 * xqm * rho_fluess_l0 / (kd * kw * g)", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Formel                    : " & UTILITYMyFormat(formel, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf         [in2      ] : " & UTILITYMyFormat(a0erf, 20) & " |engster stroemungsquerschnitt", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0            [in2      ] : " & UTILITYMyFormat(a0_zoll, 20) & " |vergleichs stroemungsquerschnitt", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "qm            [kg/s     ] : " & UTILITYMyFormat(qm, 20) & " |massenstrom", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "xqm           [USgal/min] : " & UTILITYMyFormat(xqm, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "kd            [-        ] : " & UTILITYMyFormat(kd, 20) & " |alpha = dampfanteil * alpha_gas * veral + (1 - dampfanteil) * alpha_fluess", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "kw            [-        ] : " & UTILITYMyFormat(kw, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "rho_fluess_l0 [lb/ft3   ] : " & UTILITYMyFormat(rho_fluess_l0, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "g             [lb/s*ft2 ] : " & UTILITYMyFormat(g_spez, 20) & " |Spezifischer Massenstrom", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Dampfanteil   [%        ] : " & UTILITYMyFormat(dampfanteil, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pv            [bar abs  ] : " & UTILITYMyFormat(pv, 20) & " |Eingabe : Dampfueberdruck" & modus, 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pa            [bar abs  ] : " & UTILITYMyFormat(pa, 20) & " |" & modus, 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    'A0ERF: übergabewert Menge (qm)
                    If Mid(modus, 1, 5) = "A0ERF" Then GoTo schluederA_QM_Misch
                    'ALPHA: Leistung (alpha) = 1
                    If Mid(modus, 1, 5) = "ALPHA" Then alpha = 1 : GoTo schlueder
                    'Ende, wenn a0erf mit qm dem Querschnitt a0 entspricht
                    If Math.Abs((a0_zoll - a0erf) / a0_zoll) <= 0.001 Then
                        ' -99 marks convergence. In ALPHA mode, every flashing-water method has
                        ' already returned alpha 1 above without using a0erf.
                        fehler = -99
                        If Mid(modus, 1, 5) = "A0ERF" Then GoTo schluederA_QM_Misch
                        GoTo schlueder
                    End If
                    'über den Faktor (faktor) an a0erf approximieren
                    qm = qm * (a0_zoll / a0erf) ^ faktor
                    'Schleifendurchlaufzähler1 = Schleifendurchlaufzähler1 +1 (weil Last A_PA ist)
                    schleifendurchlauf1 = schleifendurchlauf1 + 1
                    If schleifendurchlauf1 > 20 Then faktor = faktor / 2 : schleifendurchlauf1 = 0
                    'Check ob Zähler1 > iterations-Obergrenze
                    schleifenanzahl = schleifenanzahl + 1
                    If schleifenanzahl > 1000 Then fehler = 3013 : GoTo schlueder
                Loop
            End If


            ' For rechen_art_ad 4, the area depends on the flow and pberechnen, with a0erf in mm²
            ' compared against a0. pberechnen does not change inside the loop, so pe and pa reach
            ' the result only through veral.
            If rechen_art_ad = 4 Then
                formel = 651
                Do
                    qm_gas = dampfanteil * qm
                    qm_fluess = (1 - dampfanteil) * qm
                    A_PE(TW, Info, medium_art, "F", modus, qm, pe, pansprechrech, pansprechwirk, te, molmasse, zeta_e, drohr_e, rho_fluess)
                    pe_gas = pe
                    pe_fluess = pe
                    A_PA(TW, Info, medium_art, "G", modus, peigengegendruck, pe_gas, qm_gas, tn_gas, pn_gas, ta_gas, pa_gas, isex, molmasse, RealGasFaktor, te, zeta_a, drohr_a, pgegen, rho_fluess, fehler, peigengegendruck_status)
                    If fehler > 0 Then GoTo schlueder
                    A_PA(TW, Info, medium_art, "F", modus, peigengegendruck, pe_fluess, qm_fluess, tn_fluess, pn_fluess, ta_fluess, pa_fluess, isex, molmasse, RealGasFaktor, te, zeta_a, drohr_a, pgegen, rho_fluess, fehler, peigengegendruck_status)
                    If fehler > 0 Then GoTo schlueder
                    pa = Math.Max(pa_gas, pa_fluess)
                    ta = ta_gas
                    pn = Math.Max(pn_gas, pn_fluess)
                    tn = tn_gas
                    A_VERAL(TW, pe, pa, veral, baureihe, regelwerk, skb)
                    alpha = alpha_gas * veral
                    ' pe does not enter formula 651. This guard only affects the pe returned and
                    ' the next pass.
                    If pe < pa Then pe = pa + 0.01
                    xqm = qm * 3600
                    aw = alpha
                    ' For example, xqm 3600 kg/h, aw 0.8 and pberechnen 10 bar give 3600 / (5.5 *
                    ' 0.8 * 4.786), about 171 mm².
                    a0erf = xqm / (5.5 * aw * pberechnen ^ 0.68)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf = xqm / (5.5 * aw * pberechnen ^ 0.68)", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Formel                    : " & UTILITYMyFormat(formel, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf         [mm2      ] : " & UTILITYMyFormat(a0erf, 20) & " |engster stroemungsquerschnitt", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0            [mm2      ] : " & UTILITYMyFormat(a0_zoll, 20) & " |vergleichs stroemungsquerschnitt", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pberechnen    [bar abs  ] : " & UTILITYMyFormat(pberechnen, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "qm            [kg/s     ] : " & UTILITYMyFormat(qm, 20) & " |massenstrom", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "xqm           [kg/h     ] : " & UTILITYMyFormat(xqm, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "aw            [-        ] : " & UTILITYMyFormat(aw, 20) & " | alpha = alpha_gas * veral", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pa            [bar abs  ] : " & UTILITYMyFormat(pa, 20) & " |" & modus, 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    'A0ERF: übergabewert Menge (qm)
                    If Mid(modus, 1, 5) = "A0ERF" Then GoTo schluederA_QM_Misch
                    'ALPHA: Leistung (alpha) = 1
                    If Mid(modus, 1, 5) = "ALPHA" Then alpha = 1 : GoTo schlueder
                    'Ende, wenn a0erf mit qm dem Querschnitt a0 entspricht
                    If Math.Abs((a0 - a0erf) / a0) <= 0.001 Then GoTo schlueder
                    'über den Faktor (faktor) an a0erf approximieren
                    qm = qm * (a0 / a0erf) ^ faktor
                    'Schleifendurchlaufzähler1 = Schleifendurchlaufzähler1 +1 (weil Last A_PA ist)
                    schleifendurchlauf1 = schleifendurchlauf1 + 1
                    If schleifendurchlauf1 > 20 Then faktor = faktor / 2 : schleifendurchlauf1 = 0
                    'Check ob Zähler1 > iterations-Obergrenze
                    schleifenanzahl = schleifenanzahl + 1
                    If schleifenanzahl > 1000 Then fehler = 3013 : GoTo schlueder
                Loop
            End If


            ' rechen_art_ad 5 computes in US units: xqm in lb/h and a0erf in in², compared with
            ' a0_zoll.
            If rechen_art_ad = 5 Then
                formel = 652
                Do
                    qm_gas = dampfanteil * qm
                    qm_fluess = (1 - dampfanteil) * qm
                    A_PE(TW, Info, medium_art, "F", modus, qm, pe, pansprechrech, pansprechwirk, te, molmasse, zeta_e, drohr_e, rho_fluess)
                    pe_gas = pe
                    pe_fluess = pe
                    A_PA(TW, Info, medium_art, "G", modus, peigengegendruck, pe_gas, qm_gas, tn_gas, pn_gas, ta_gas, pa_gas, isex, molmasse, RealGasFaktor, te, zeta_a, drohr_a, pgegen, rho_fluess, fehler, peigengegendruck_status)
                    If fehler > 0 Then GoTo schlueder
                    A_PA(TW, Info, medium_art, "F", modus, peigengegendruck, pe_fluess, qm_fluess, tn_fluess, pn_fluess, ta_fluess, pa_fluess, isex, molmasse, RealGasFaktor, te, zeta_a, drohr_a, pgegen, rho_fluess, fehler, peigengegendruck_status)
                    If fehler > 0 Then GoTo schlueder
                    pa = Math.Max(pa_gas, pa_fluess)
                    ta = ta_gas
                    pn = Math.Max(pn_gas, pn_fluess)
                    tn = tn_gas
                    A_VERAL(TW, pe, pa, veral, baureihe, regelwerk, skb)
                    alpha = alpha_gas * veral
                    ' pe is raised before A_FAK and the fc rescaling below, both of which use pe.
                    If pe < pa Then pe = pa + 0.01
                    A_KB(TW, regelwerk, ihaubetyp, pansprech, pa, kb)
                    A_FAK(TW, regelwerk, pe, pa, isex, c_koeff, fak_p, kbc, fak_t, fak_v, c_en, kb_en)
                    'pberechnen in psi umrechnen
                    pberechnen_psi = (pberechnen - 1) * 14.503774389728312
                    ' pberechnen_psi is gauge pressure: (pberechnen - 1) bar times 14.5038, so 11
                    ' bar abs gives 145.04 psi. The cubic in that pressure, scaled by 10000, is
                    ' the value the trace labels fc.
                    kd_ad652 = 0.003536 + 0.016772 * pberechnen_psi - 0.000004475 * pberechnen_psi ^ 2 + 0.0000000005331 * pberechnen_psi ^ 3
                    kd_ad652 = kd_ad652 * 10000.0
                    ' This rescales fc from pberechnen to the current pe, with both taken as gauge
                    ' values and a 1.1 margin on pberechnen. For example, pe 12 and pberechnen 11
                    ' bar abs give 11 / (10 * 1.1) = 1.0. pberechnen must differ from 1 bar.
                    kd_ad652 = kd_ad652 * ((pe - 1) / ((pberechnen - 1) * 1.1))
                    ' alpha_gas_ist / 0.81 enters here. Dividing by alpha on the next line cancels
                    ' against kd = alpha in the area formula, so a0erf does not depend on veral,
                    ' only on alpha_gas_ist. alpha must be nonzero.
                    kd_ad652 = kd_ad652 * (alpha_gas_ist / 0.9 / 0.9)
                    kd_ad652 = kd_ad652 / alpha
                    xqm = qm * 2.2046F * 3600                                     'qm von kg/s in lbs/h umrechnen
                    kd = alpha
                    ' The area is in in². kd, fc, kb and kbc must all be nonzero.
                    a0erf = xqm / (kd * kd_ad652 * kb * kbc)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf = xqm / (kd * fc * kb * kbc)", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Formel               : " & UTILITYMyFormat(formel, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf  [in2    ]     : " & UTILITYMyFormat(a0erf, 20) & " |engster stroemungsquerschnitt", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0     [in2    ]     : " & UTILITYMyFormat(a0_zoll, 20) & " |vergleichs stroemungsquerschnitt", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "kd     [-      ]     : " & UTILITYMyFormat(kd, 20) & " |alpha = alpha_gas * veral", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "fc     [-      ]     : " & UTILITYMyFormat(kd_ad652, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "kb     [-      ]     : " & UTILITYMyFormat(kb, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "kbc    [-      ]     : " & UTILITYMyFormat(kbc, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pa     [bar abs]     : " & UTILITYMyFormat(pa, 20) & " |" & modus, 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)

                    'A0ERF: übergabewert Menge (qm)
                    If Mid(modus, 1, 5) = "A0ERF" Then GoTo schluederA_QM_Misch
                    'ALPHA: Leistung (alpha) = 1
                    If Mid(modus, 1, 5) = "ALPHA" Then alpha = 1 : GoTo schlueder
                    'Ende, wenn a0erf mit qm dem Querschnitt a0 entspricht
                    If Math.Abs((a0_zoll - a0erf) / a0_zoll) <= 0.001 Then
                        fehler = -99
                        If Mid(modus, 1, 5) = "A0ERF" Then GoTo schluederA_QM_Misch
                        GoTo schlueder
                    End If
                    'über den Faktor (faktor) an a0erf approximieren
                    qm = qm * (a0_zoll / a0erf) ^ faktor
                    'Schleifendurchlaufzähler1 = Schleifendurchlaufzähler1 +1 (weil Last A_PA ist)
                    schleifendurchlauf1 = schleifendurchlauf1 + 1
                    If schleifendurchlauf1 > 20 Then faktor = faktor / 2 : schleifendurchlauf1 = 0
                    'Check ob Zähler1 > iterations-Obergrenze
                    schleifenanzahl = schleifenanzahl + 1
                    If schleifenanzahl > 1000 Then fehler = 3013 : GoTo schlueder
                Loop
            End If


            '----------------------------------------------------------------------------------------------
            '----Medium = Wasser (mit Ausdampfung)
            '----Regelwerk = API 520 | ASME VIII
            'Vollhub: a0erf [in2] Berechnung nach Formel 16 - 17 (API 520 Teil I Abs. 4.4.7 | ASME VIII GL. UG-131- (k))
            '----------------------------------------------------------------------------------------------
            If Mid(regelwerk, 1, 7) = "API 520" Or Mid(regelwerk, 1, 9) = "ASME VIII" Then
                ' API 520 and ASME VIII flashing water sums a steam part, in the form of formula
                ' 201 with pe_gas, and a liquid part, in the form of formula 401 with pe and pa.
                ' Both parts are in in². These blocks run only for rechen_art_ad values other than
                ' 3, 4 and 5.
                formel = 601
                Do
                    qm_gas = dampfanteil * qm
                    qm_fluess = (1 - dampfanteil) * qm
                    A_PE(TW, Info, medium_art, "F", modus, qm, pe, pansprechrech, pansprechwirk, te, molmasse, zeta_e, drohr_e, rho_fluess)
                    ' pe_gas is set only for rechen_art_ad 1 and 2, and both take the inlet
                    ' pressure.
                    If rechen_art_ad = 1 Then pe_gas = pe 'Kreisel-Rechnung Eingabe PV (pv)
                    If rechen_art_ad = 2 Then pe_gas = pe 'Kreisel-Rechnung BerechnungPV (pberechnen = pe)
                    pe_fluess = pe
                    A_PA(TW, Info, medium_art, "G", modus, peigengegendruck, pe_gas, qm_gas, tn_gas, pn_gas, ta_gas, pa_gas, isex, molmasse, RealGasFaktor, te, zeta_a, drohr_a, pgegen, rho_fluess, fehler, peigengegendruck_status)
                    If fehler > 0 Then GoTo schlueder
                    A_PA(TW, Info, medium_art, "F", modus, peigengegendruck, pe_fluess, qm_fluess, tn_fluess, pn_fluess, ta_fluess, pa_fluess, isex, molmasse, RealGasFaktor, te, zeta_a, drohr_a, pgegen, rho_fluess, fehler, peigengegendruck_status)
                    If fehler > 0 Then GoTo schlueder
                    pa = Math.Max(pa_gas, pa_fluess)
                    ' When pa exceeds pv, pv is raised to the back pressure; pv is ByRef, so the
                    ' caller receives the raised value. The steam-side factors veral, kn and ksh
                    ' are evaluated at pv, while the steam area itself uses pe_gas.
                    If pa > pv Then pv = pa
                    ta = ta_gas
                    pn = Math.Max(pn_gas, pn_fluess)
                    tn = tn_gas
                    A_VERAL(TW, pv, pa, veral, baureihe, regelwerk, skb)
                    alpha = alpha_gas * veral
                    A_KN(TW, pv, kn, regelwerk)
                    A_KSH(TW, pv, ksh, medium_art, te, fehlerksh)
                    ' ksc is fixed at 1 in this method, and A_KSC is not called.
                    ksc = 1
                    fehlerksc = 0
                    If fehlerksh > 0 And fehlerksc > 0 Then
                        If fehlerksh > 0 Then fehler = fehlerksh : GoTo schlueder
                        If fehlerksc > 0 Then fehler = fehlerksc : GoTo schlueder
                    End If
                    A_KB(TW, regelwerk, ihaubetyp, pansprech, pa, kb)
                    A_FAK(TW, regelwerk, pe, pa, isex, c_koeff, fak_p, kbc, fak_t, fak_v, c_en, kb_en)
                    ' The steam part is in in²: qm_gas in lb/h over 51.5 times the factors and
                    ' pe_gas in psi. alpha here still holds alpha_gas * veral.
                    a0erf_gas = qm_gas * 2.2046 * 3600 / (51.5 * alpha * (pe_gas * 14.504) * kn * ksh * ksc * kb * kbc)
                    ' alpha is reused and holds alpha_fluess from here on. In QMRECH and QMWIRK,
                    ' the value returned on convergence is therefore alpha_fluess.
                    alpha = alpha_fluess
                    A_KW(TW, ihaubetyp, pansprech, pa, kw)
                    A_KV(TW, qm, rho_fluess, g_fluess, visko, a0ist_zoll, kv)
                    If pe < pa Then pe = pa + 0.01
                    ' The liquid part uses qm_fluess in US gal/min and the full difference pe - pa
                    ' in psi.
                    a0erf_fluess = qm_fluess / 0.003785 / rho_fluess * 60 / (38 * alpha * kw * kv) * Math.Sqrt(g_fluess / (pe * 14.504 - pa * 14.504))
                    a0erf = a0erf_gas + a0erf_fluess          'unterschied zu AD-Regelwerk und TRD421

                    'A0ERF: übergabewert Menge (qm)
                    If Mid(modus, 1, 5) = "A0ERF" Then GoTo schluederA_QM_Misch
                    'ALPHA: Leistung (alpha) = 1
                    If Mid(modus, 1, 5) = "ALPHA" Then alpha = 1 : GoTo schlueder
                    'Ende, wenn a0erf mit qm dem Querschnitt a0 entspricht
                    If Math.Abs((a0_zoll - a0erf) / a0_zoll) <= 0.001 Then
                        fehler = -99
                        If Mid(modus, 1, 5) = "A0ERF" Then GoTo schluederA_QM_Misch
                        GoTo schlueder
                    End If
                    'über den Faktor (faktor) an a0erf approximieren
                    qm = qm * (a0_zoll / a0erf) ^ faktor
                    'Schleifendurchlaufzähler1 = Schleifendurchlaufzähler1 +1 (weil Last A_PA ist)
                    schleifendurchlauf1 = schleifendurchlauf1 + 1
                    If schleifendurchlauf1 > 20 Then faktor = faktor / 2 : schleifendurchlauf1 = 0
                    'Check ob Zähler1 > iterations-Obergrenze
                    schleifenanzahl = schleifenanzahl + 1
                    If schleifenanzahl > 1000 Then fehler = 3013 : GoTo schlueder
                Loop
            End If


            '----------------------------------------------------------------------------------------------
            '----Medium = Wasser (mit Ausdampfung)
            '----Regelwerk = AD A2 | TRD 421
            '----------------------------------------------------------------------------------------------
            If Mid(regelwerk, 1, 5) = "AD A2" Or Mid(regelwerk, 1, 7) = "TRD 421" Then
                ' AD A2 and TRD 421 flashing water sums the formula 202 steam area, with x_ad from
                ' A_X at pv and pa, and the formula 402 liquid area. Both are in mm² and are
                ' compared with a0.
                formel = 602
                Do
                    qm_gas = dampfanteil * qm
                    qm_fluess = (1 - dampfanteil) * qm
                    A_PE(TW, Info, medium_art, "F", modus, qm, pe, pansprechrech, pansprechwirk, te, molmasse, zeta_e, drohr_e, rho_fluess)
                    If rechen_art_ad = 1 Then pe_gas = pe 'Kreisel-Rechnung Eingabe PV (pv)
                    If rechen_art_ad = 2 Then pe_gas = pe 'Kreisel-Rechnung BerechnungPV (pberechnen = pe)
                    pe_fluess = pe
                    A_PA(TW, Info, medium_art, "G", modus, peigengegendruck, pe_gas, qm_gas, tn_gas, pn_gas, ta_gas, pa_gas, isex, molmasse, RealGasFaktor, te, zeta_a, drohr_a, pgegen, rho_fluess, fehler, peigengegendruck_status)
                    If fehler > 0 Then GoTo schlueder
                    A_PA(TW, Info, medium_art, "F", modus, peigengegendruck, pe_fluess, qm_fluess, tn_fluess, pn_fluess, ta_fluess, pa_fluess, isex, molmasse, RealGasFaktor, te, zeta_a, drohr_a, pgegen, rho_fluess, fehler, peigengegendruck_status)
                    If fehler > 0 Then GoTo schlueder
                    pa = Math.Max(pa_gas, pa_fluess)
                    If pa > pv Then pv = pa
                    ta = ta_gas
                    pn = Math.Max(pn_gas, pn_fluess)
                    tn = tn_gas
                    A_X(TW, pv, pa, x_ad, medium_art, te, isex, fehler)
                    If fehler > 0 Then GoTo schlueder
                    A_VERAL(TW, pv, pa, veral, baureihe, regelwerk, skb)
                    alpha = alpha_gas * veral
                    aw = alpha
                    ' xqm is reused for both parts and ends holding the liquid part only. That is
                    ' why the report below recomputes qm_gas * 3600 and qm_fluess * 3600 instead
                    ' of reading xqm.
                    xqm = qm_gas * 3600
                    a0erf_gas = x_ad * xqm / (aw * pe_gas)
                    A_KV(TW, qm, rho_fluess, g_fluess, visko, a0ist_zoll, kv)
                    alpha = alpha_fluess
                    If pe < pa Then pe = pa + 0.01
                    aw = alpha
                    xqm = qm_fluess * 3600
                    a0erf_fluess = 0.6211 * xqm / (kv * aw * Math.Sqrt((pe - pa) * rho_fluess))
                    a0erf = a0erf_gas + a0erf_fluess          'unterschied zu API 520 und ASME VIII
                    'A0ERF: übergabewert Menge (qm)
                    If Mid(modus, 1, 5) = "A0ERF" Then GoTo schluederA_QM_Misch
                    'ALPHA: Leistung (alpha) = 1
                    If Mid(modus, 1, 5) = "ALPHA" Then alpha = 1 : GoTo schlueder
                    'Ende, wenn a0erf mit qm dem Querschnitt a0 entspricht
                    If Math.Abs((a0 - a0erf) / a0) <= 0.001 Then GoTo schlueder
                    'über den Faktor (faktor) an a0erf approximieren
                    qm = qm * (a0 / a0erf) ^ faktor
                    'Schleifendurchlaufzähler1 = Schleifendurchlaufzähler1 +1 (weil Last A_PA ist)
                    schleifendurchlauf1 = schleifendurchlauf1 + 1
                    If schleifendurchlauf1 > 20 Then faktor = faktor / 2 : schleifendurchlauf1 = 0
                    'Check ob Zähler1 > iterations-Obergrenze
                    schleifenanzahl = schleifenanzahl + 1
                    If schleifenanzahl > 1000 Then fehler = 3013 : GoTo schlueder
                Loop
            End If

            '----------------------------------------------------------------------------------------------
            '----Medium = Wasser (mit Ausdampfung)
            '----Regelwerk = EN 4126
            '----------------------------------------------------------------------------------------------
            If Mid(regelwerk, 1, 7) = "EN 4126" Then
                ' EN 4126 flashing water sums the formula 212 steam area and the formula 412
                ' liquid area, both in mm². A0ERF leaves with Exit Do, which reaches
                ' schluederA_QM_Misch because this is the last block.
                formel = 612
                Do
                    qm_gas = dampfanteil * qm
                    qm_fluess = (1 - dampfanteil) * qm
                    A_PE(TW, Info, medium_art, "F", modus, qm, pe, pansprechrech, pansprechwirk, te, molmasse, zeta_e, drohr_e, rho_fluess)
                    If rechen_art_ad = 1 Then pe_gas = pe 'Kreisel-Rechnung Eingabe PV (pv)
                    If rechen_art_ad = 2 Then pe_gas = pe 'Kreisel-Rechnung BerechnungPV (pberechnen = pe)
                    pe_fluess = pe
                    A_PA(TW, Info, medium_art, "G", modus, peigengegendruck, pe_gas, qm_gas, tn_gas, pn_gas, ta_gas, pa_gas, isex, molmasse, RealGasFaktor, te, zeta_a, drohr_a, pgegen, rho_fluess, fehler, peigengegendruck_status)
                    If fehler > 0 Then GoTo schlueder
                    A_PA(TW, Info, medium_art, "F", modus, peigengegendruck, pe_fluess, qm_fluess, tn_fluess, pn_fluess, ta_fluess, pa_fluess, isex, molmasse, RealGasFaktor, te, zeta_a, drohr_a, pgegen, rho_fluess, fehler, peigengegendruck_status)
                    If fehler > 0 Then GoTo schlueder
                    pa = Math.Max(pa_gas, pa_fluess)
                    If pa > pv Then pv = pa
                    ta = ta_gas
                    pn = Math.Max(pn_gas, pn_fluess)
                    tn = tn_gas
                    ' ks is taken at pv, while the steam area below divides by pe_gas.
                    A_X_EN4126(TW, CInt(medium_art), pv, te, ks, fehler)
                    If fehler > 0 Then GoTo schlueder
                    A_VERAL(TW, pv, pa, veral, baureihe, regelwerk, skb)
                    alpha = alpha_gas * veral
                    kdr = alpha
                    xqm = qm_gas * 3600
                    a0erf_gas = ks * xqm / (kdr * pe_gas)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Subroutine A_QM : EN ISO 4126 (Erf. Querschnitt fuer Anteil Dampf)", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "'--------------------------------------------------------------------------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "'-- Proposal for SRV Steam Sizing ISO 4126 part 7.xls", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "'--------------------------------------------------------------------------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf_gas = ks * xqm / (kdr * pe_gas)", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Formel                    : " & UTILITYMyFormat(formel, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf_gas   [mm2    ]     : " & UTILITYMyFormat(a0erf_gas, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Dampfanteil [%      ]     : " & UTILITYMyFormat(dampfanteil * 100, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "xqm         [kg/h   ]     : " & UTILITYMyFormat(xqm, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pe_gas      [bar abs]     : " & UTILITYMyFormat(pe_gas, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "kdr         [-      ]     : " & UTILITYMyFormat(kdr, 20) & " |alpha = alpha_gas * veral", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "ks          [-      ]     : " & UTILITYMyFormat(ks, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pv          [bar abs  ] : " & UTILITYMyFormat(pv, 20) & " |Eingabe : Dampfueberdruck" & modus, 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pa          [bar abs  ] : " & UTILITYMyFormat(pa, 20) & " |" & modus, 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)

                    A_KV(TW, qm, rho_fluess, g_fluess, visko, a0ist_zoll, kv)
                    alpha = alpha_fluess
                    If pe < pa Then pe = pa + 0.01
                    kdr = alpha
                    xqm = qm_fluess * 3600
                    v_spez = v_fluess
                    a0erf_fluess = xqm / (1.61 * kdr * kv) * Math.Sqrt(v_spez / (pe - pa))
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Subroutine A_QM : EN ISO 4126 (Erf. Querschnitt fuer Anteil Wasser)", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "'--------------------------------------------------------------------------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "'-- Abschnitt 9.3.4 , DIN EN ISO 4126-1 Mai 2004", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "'--------------------------------------------------------------------------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf_fluess = (xqm / (1.61 * kdr * kv)) * Math.Sqrt(v / (pe - pa))", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Formel                    : " & UTILITYMyFormat(formel, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf_fluess[mm2    ]     : " & UTILITYMyFormat(a0erf_fluess, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "xqm         [kg/h   ]     : " & UTILITYMyFormat(xqm, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pa          [bar abs]     : " & UTILITYMyFormat(pa, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pe          [bar abs]     : " & UTILITYMyFormat(pe, 20) & " |", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Kdr         [-      ]     : " & UTILITYMyFormat(kdr, 20) & " |alpha = alpha_fluess", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "Kv          [-      ]     : " & UTILITYMyFormat(kv, 20) & " |Kv=Viskositaets Korrekturfaktor", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "v           [m3/kg  ]     : " & UTILITYMyFormat(v_spez, 20) & " |v=spezifisches volumen , Berechnet in A_CAL1", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "pa          [bar abs  ] : " & UTILITYMyFormat(pa, 20) & " |" & modus, 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)

                    a0erf = a0erf_gas + a0erf_fluess

                    UTILITYDebugAusgabe(TW, "Ergebniss", 2, 2, 0)
                    UTILITYDebugAusgabe(TW, "a0erf       [mm2    ]     : " & UTILITYMyFormat(a0erf, 20) & " |engster stroemungsquerschnitt , a0erf = a0erf_gas + a0erf_fluess", 3, 3, 0)
                    UTILITYDebugAusgabe(TW, "a0          [mm2    ]     : " & UTILITYMyFormat(a0, 20) & " |vergleichs stroemungsquerschnitt", 3, 3, 0)
                    UTILITYDebugAusgabe(TW, "a0erf_gas   [mm2    ]     : " & UTILITYMyFormat(a0erf_gas, 20) & " |", 3, 3, 0)
                    UTILITYDebugAusgabe(TW, "a0erf_fluess[mm2    ]     : " & UTILITYMyFormat(a0erf_fluess, 20) & " |", 3, 3, 0)
                    UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
                    'A0ERF: übergabewert Menge (qm)
                    If Mid(modus, 1, 5) = "A0ERF" Then Exit Do   'Exit Do->Untere Schleife A_QM verlassen
                    'ALPHA: Leistung (alpha) = 1
                    If Mid(modus, 1, 5) = "ALPHA" Then alpha = 1 : GoTo schlueder
                    'Ende, wenn a0erf mit qm dem Querschnitt a0 entspricht
                    If Math.Abs((a0 - a0erf) / a0) <= 0.001 Then GoTo schlueder
                    'über den Faktor (faktor) an a0erf approximieren
                    qm = qm * (a0 / a0erf) ^ faktor
                    'Schleifendurchlaufzähler1 = Schleifendurchlaufzähler1 +1 (weil Last A_PA ist)
                    schleifendurchlauf1 = schleifendurchlauf1 + 1
                    If schleifendurchlauf1 > 20 Then faktor = faktor / 2 : schleifendurchlauf1 = 0
                    'Check ob Zähler1 > iterations-Obergrenze
                    schleifenanzahl = schleifenanzahl + 1
                    If schleifenanzahl > 1000 Then fehler = 3013 : GoTo schlueder
                Loop
            End If

' Only A0ERF exits arrive here. Converged, ALPHA and error exits skip the f6xx values.
schluederA_QM_Misch:
            'Ausgabe a0erf_mm2
            If formel = 601 Then
                ' f601_w_gas, f601_q_fluess and the psi values are recomputed from qm_gas,
                ' qm_fluess, pe and pa rather than copied from the loop. f601_kd_gas holds
                ' alpha_gas without veral.
                a0erf_mm2 = a0erf * 645.16       'Ausgabe[mm2]
                f601_dampfanteil = dampfanteil
                f601_a_gas = a0erf_gas
                f601_w_gas = qm_gas * 2.2046 * 3600
                f601_kd_gas = alpha_gas
                f601_p1s_gas = pe_gas * 14.504
                f601_kn_gas = kn
                f601_ksh_gas = ksh
                f601_ksc_gas = ksc
                f601_kb_gas = kb
                f601_kbc_gas = kbc
                f601_a_fluess = a0erf_fluess
                f601_q_fluess = qm_fluess / 0.003785 / rho_fluess * 60
                f601_kd_fluess = alpha_fluess
                f601_kw_fluess = kw
                f601_kv_fluess = kv
                f601_g_fluess = g_fluess
                f601_p1_fluess = pe * 14.504
                f601_p2_fluess = pa * 14.504
            ElseIf formel = 602 Then
                a0erf_mm2 = a0erf                'Ausgabe[mm2]
                f602_dampfanteil = dampfanteil
                f602_a0_gas = a0erf_gas
                f602_x_gas = x_ad
                f602_qm_gas = qm_gas * 3600
                f602_alphaw_gas = alpha_gas
                f602_p0_gas = pe_gas
                f602_a0_fluess = a0erf_fluess
                f602_qm_fluess = qm_fluess * 3600
                f602_kv_fluess = kv
                f602_alphaw_fluess = alpha_fluess
                f602_dp_fluess = pe - pa
                f602_rho_fluess = rho_fluess
            ElseIf formel = 612 Then
                a0erf_mm2 = a0erf                'Ausgabe[mm2]
                f612_dampfanteil = dampfanteil
                f612_a0_gas = a0erf_gas
                f612_ks_gas = ks
                f612_qm_gas = qm_gas * 3600
                f612_Kdr_gas = alpha_gas
                f612_p0_gas = pe_gas
                f612_a0_fluess = a0erf_fluess
                f612_qm_fluess = qm_fluess * 3600
                f612_kv_fluess = kv
                f612_alphaw_fluess = alpha_fluess
                f612_p0_fluess = pe
                f612_pb_fluess = pa
                f612_v_fluess = v_fluess
            ElseIf formel = 650 Then
                ' Formulas 650 and 652 compute in in² and are converted at 645.16 mm² per in².
                ' Formula 651 already computes in mm².
                a0erf_mm2 = a0erf * 645.16       'Ausgabe [mm2]
                f650_dampfanteil = dampfanteil
                f650_omegas = omegas
                f650_formel89 = f650_formel89
                f650_bereich = f650_bereich
                f650_a = a0erf
                f650_q = xqm
                f650_rhol0 = rho_fluess_l0
                f650_kd = kd
                f650_kb = kw
                f650_g = g_spez
            ElseIf formel = 651 Then
                a0erf_mm2 = a0erf              'Ausgabe [mm2]
                f651_dampfanteil = dampfanteil
                f651_a0 = a0erf
                f651_qm = xqm
                f651_alphaw = aw
                f651_ps = pberechnen
                f651_pa = pberechnen
                f651_te = te
            ElseIf formel = 652 Then
                a0erf_mm2 = a0erf * 645.16     'Ausgabe [mm2]
                f652_dampfanteil = dampfanteil
                f652_a = a0erf
                f652_w = xqm
                f652_kd = kd
                f652_kb = kb
                f652_kbc = kbc
                f652_fc = kd_ad652
                f652_pa = pberechnen
                f652_te = te
            End If
        End If

' This is the common exit. Every path reaches it, including the label blocks above, which fall
' through after their End If.
schlueder:

        UTILITYDebugAusgabe(TW, "Ende A_QM", 1, 1, 0)
        UTILITYDebugAusgabe(TW, "####################################################################################################", 1, 1, 0)
        Utility_ErrPos = "99:A_QM"
    End Sub

End Module
