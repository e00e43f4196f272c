' Parses one fixed-width row of S_Tabelle into class, nominal size, dimension, mass, ds,
' Ausfuehrung and pressure outputs, then fills area, diameter, lift, coefficient and
' pmin_966/pmax_966 outputs from the code in the row's first two columns. Values flow from the row
' text through Val into local temporaries. The pressures also pass through UnitUmrechnen and
' rounding. They are then copied into the ByRef outputs, where the Ausfuehrung and code checks
' overwrite some dimensions with 9999. Sortiment 6, 10, 11 and 12 return before the pressure
' offsets and the code table. On the full path the actual gas and liquid coefficients are finally
' copied to global_alpha_gas_ist and global_alpha_fluess_ist, and Utility.Utility_ErrPos and
' UNITRcode are written as shared state along the way.
Partial Module P0100_SBerechnung

    ''' <summary>
    ''' Reads row iFeldPos of the fixed-width table S_Tabelle into the size, dimension and
    ''' pressure outputs. S_P1 reads rows 1 to max_col (40, 78 for sortiment 1 and 2 under ASME
    ''' VIII, 2237 otherwise), so S_Tabelle must reach that index; pressures are in psi as in
    ''' SD_ANSI_Tabelle, dimensions in inch. It then sets the orifice data from the letter
    ''' in skb. Outputs not written on a path keep the caller's values, so they hold no table data
    ''' after an early return or an unknown letter.
    ''' </summary>
    Private Sub S_READ(ByVal TW As System.Diagnostics.TextWriterTraceListener,
                            ByVal regelwerk As String, ByVal medium_art As Single, ByVal sortiment As Single,
                            ByVal iHaube As Integer, ByVal iFeldPos As Integer,
                            ByRef class_e As Single, ByRef class_a As Single,
                            ByRef skb As String, ByRef ds As String,
                            ByRef a0api As Single, ByRef a0api_zoll As Single, ByRef a0ist As Single, ByRef a0ist_zoll As Single, ByRef d0api As Single, ByRef d0api_zoll As Single, ByRef d0ist As Single, ByRef d0ist_zoll As Single, ByRef hub As Single, ByRef alpha_gas_api As Single, ByRef alpha_fluess_api As Single, ByRef alpha_gas_ist As Single, ByRef alpha_fluess_ist As Single,
                            ByRef pansprech_min As Single, ByRef pansprech_max As Single,
                            ByRef pmin_966 As Single, ByRef pmax_966 As Single,
                            ByRef dn_e As Single, ByRef dn_a As Single, ByRef dn_e_zoll As Single, ByRef dn_a_zoll As Single, ByRef baumass_a As Single, ByRef baumass_as As Single, ByRef baumass_b As Single, ByRef baumass_c As Single, ByRef baumass_s As Single, ByRef masse As Single,
                            ByRef haube As String, ByRef Ausfuehrung As String,
                            ByRef BauteilGeprueft_966 As Integer,
                            ByRef pamax_OC As Single, ByRef pamax_B As Single)


        Dim class_e_Tmp, class_a_Tmp As Integer
        Dim baumass_a_Tmp, baumass_as_Tmp, baumass_b_Tmp, baumass_c_Tmp As Single
        ' The Roh variables hold pressures exactly as read from the row; the matching _Tmp
        ' variables, and pamax_OC and pamax_B directly, receive them after UnitUmrechnen and
        ' rounding, so raw and converted figures never share a variable.
        Dim pansprech_max_Roh, pansprech_min_Roh, pansprech_min_B_Roh, pamax_OC_Roh, pamax_B_Roh As Single
        Dim pansprech_max_Tmp, pansprech_min_Tmp, pansprech_min_B_Tmp As Single
        ' Sizes and classes are Integer, so Val's Double result is rounded when assigned, with
        ' midpoints going to the even number; a field reading 2.5 arrives as 2.
        Dim dn_e_Tmp, dn_a_Tmp As Integer
        Dim dn_e_Tmp_zoll, dn_a_Tmp_zoll As Integer
        Dim masse_Tmp As Single

        Dim i As Integer

        ' Sets the shared error-position marker before any table access, so anything that later
        ' reads Utility.Utility_ErrPos sees this routine.
        Utility.Utility_ErrPos = "01:S_READ"

        ' Both inch sizes start at zero; the Val reads below overwrite them, and a blank field
        ' also yields 0.
        dn_e_Tmp_zoll = 0
        dn_a_Tmp_zoll = 0

        ' SAPI hat nur die ANSI-Tabelle S_Tabelle (Spalten wie SD_ANSI_Tabelle). Mid(row, 1 + n, w)
        ' reads w characters from zero-based column n. A short row yields "", and Val of that gives 0.

            skb = Trim(Mid(S_Tabelle(iFeldPos), 1 + 0, 2))

            ' Fields sit at fixed zero-based columns separated by one blank: code 0-1, inlet class
            ' 3-5, inlet DN 7-9, inlet inch size 11-13, outlet class 15-17, outlet DN 19-21,
            ' outlet inch size 23-25. Val skips leading blanks and stops at the first non-numeric
            ' character, so " 150" gives 150.
            class_e_Tmp = Val(Mid(S_Tabelle(iFeldPos), 1 + 3, 3))        'Dichtung 150/1000 lb
            dn_e_Tmp = Val(Mid(S_Tabelle(iFeldPos), 1 + 7, 3))           'DN 20 - 500/ NPS ½”-20”
            dn_e_Tmp_zoll = Val(Mid(S_Tabelle(iFeldPos), 1 + 11, 3))     'DN 0 - 500/ NPS ½”-20”
            class_a_Tmp = Val(Mid(S_Tabelle(iFeldPos), 1 + 15, 3))       'Dichtung 150/1000 lb
            dn_a_Tmp = Val(Mid(S_Tabelle(iFeldPos), 1 + 19, 3))          'DN 20 - 500/ NPS ½”-20”
            dn_a_Tmp_zoll = Val(Mid(S_Tabelle(iFeldPos), 1 + 23, 3))     'DN 0 - 500/ NPS ½”-20”

            ' From column 27 the numeric fields are seven characters wide with one blank between
            ' them: maximum set pressure 27-33, the four dimensions at 35, 43, 51 and 59, and mass
            ' 67-73.
            pansprech_max_Roh = Val(Mid(S_Tabelle(iFeldPos), 1 + 27, 7)) 'SD-Pansprech-Druck
            baumass_a_Tmp = Val(Mid(S_Tabelle(iFeldPos), 1 + 35, 7))     'Baulä 1
            baumass_as_Tmp = Val(Mid(S_Tabelle(iFeldPos), 1 + 43, 7))    'Baulä as
            baumass_b_Tmp = Val(Mid(S_Tabelle(iFeldPos), 1 + 51, 7))     'Baulä 2
            baumass_c_Tmp = Val(Mid(S_Tabelle(iFeldPos), 1 + 59, 7))     'Baulä 3
            masse_Tmp = Val(Mid(S_Tabelle(iFeldPos), 1 + 67, 7))         'Masse

            ' The ds field (columns 75-77) is taken untrimmed, so a filled field is passed on with
            ' its padding, e.g. "01 " when only two characters are used.
            ds = Mid(S_Tabelle(iFeldPos), 1 + 75, 3)                     'dichtungstypen

            ' Only a blank ds gets a default, and only for inlet class 150 ("01") or 300 ("03");
            ' any other class leaves ds blank.
            If Trim(ds) = "" Then
                If class_e_Tmp = 150 Then
                    ds = "01"
                End If
                If class_e_Tmp = 300 Then
                    ds = "03"
                End If
            End If

            ' Columns 79 to 109 continue the seven-wide layout: two minimum set pressures, then
            ' the two maxima. The second minimum is used only for iHaube 3 further down.
            pansprech_min_Roh = Val(Mid(S_Tabelle(iFeldPos), 1 + 79, 7))
            pansprech_min_B_Roh = Val(Mid(S_Tabelle(iFeldPos), 1 + 87, 7))
            pamax_OC_Roh = Val(Mid(S_Tabelle(iFeldPos), 1 + 95, 7))             'Pa max Oeffnen kalt
            pamax_B_Roh = Val(Mid(S_Tabelle(iFeldPos), 1 + 103, 7))             'Pa max Normalbetrieb

            ' Ausfuehrung occupies columns 111-117, the last field of the row.
            Ausfuehrung = UCase(Trim(Mid(S_Tabelle(iFeldPos), 1 + 111, 7)))

            ' Each raw pressure goes through UnitUmrechnen with identical unit arguments, and the
            ' converted value lands in the fifth argument. UNITRcode is overwritten by every call,
            ' so after this block it holds only the status of the pamax_B conversion.
            UNITRcode = UnitUmrechnen(pansprech_max_Roh, 1, 1, 3, pansprech_max_Tmp)
            UNITRcode = UnitUmrechnen(pansprech_min_Roh, 1, 1, 3, pansprech_min_Tmp)
            UNITRcode = UnitUmrechnen(pansprech_min_B_Roh, 1, 1, 3, pansprech_min_B_Tmp)
            ' pamax_OC and pamax_B are written here, before any early return, so they carry
            ' converted, rounded values even when the later +1 is skipped.
            UNITRcode = UnitUmrechnen(pamax_OC_Roh, 1, 1, 3, pamax_OC)
            UNITRcode = UnitUmrechnen(pamax_B_Roh, 1, 1, 3, pamax_B)

            ' Math.Round with one digit works on the widened Double and rounds midpoints to even;
            ' e.g. a converted 145.0377 becomes 145.0, and after the +1 further down it is
            ' returned as 146.0.
            pansprech_max_Tmp = Math.Round(pansprech_max_Tmp, 1)
            pansprech_min_Tmp = Math.Round(pansprech_min_Tmp, 1)
            pansprech_min_B_Tmp = Math.Round(pansprech_min_B_Tmp, 1)
            pamax_OC = Math.Round(pamax_OC, 1)
            pamax_B = Math.Round(pamax_B, 1)


        ' All eleven size, class, dimension and mass outputs are overwritten from the row on every
        ' call, before the Ausfuehrung and code checks below replace some of them. The Integer
        ' classes and sizes widen to Single here.
        class_e = class_e_Tmp
        class_a = class_a_Tmp
        dn_e = dn_e_Tmp
        dn_a = dn_a_Tmp
        dn_e_zoll = dn_e_Tmp_zoll
        dn_a_zoll = dn_a_Tmp_zoll
        baumass_a = baumass_a_Tmp
        baumass_as = baumass_as_Tmp
        baumass_b = baumass_b_Tmp
        baumass_c = baumass_c_Tmp
        masse = masse_Tmp

        ' Ausfuehrung was upper-cased and trimmed when read, so "sot" also matches. The listed
        ' ranges get class 2500, all others 400. Dimensions and mass become 9999 regardless of
        ' the row.
        If Ausfuehrung = "SOT" Or Ausfuehrung = "SCT" Or Ausfuehrung = "SBT" Then
            ' i acts as a found flag: it stays 0 unless sortiment equals one of 1, 2, 3, 4, 7, 8,
            ' 13 or 14, which sets it to -1. Because sortiment is a Single, only exact whole
            ' values match; e.g. sortiment 5 or 7.5 leaves i at 0, and both classes become 400.
            i = 0
            If sortiment = 1 Then
                i = -1
            End If
            If sortiment = 2 Then
                i = -1
            End If
            If sortiment = 3 Then
                i = -1
            End If
            If sortiment = 4 Then
                i = -1
            End If
            If sortiment = 7 Then
                i = -1
            End If
            If sortiment = 8 Then
                i = -1
            End If
            If sortiment = 13 Then
                i = -1
            End If
            If sortiment = 14 Then
                i = -1
            End If
            If i = -1 Then
                class_e = 2500
                class_a = 2500
            Else
                class_e = 400
                class_a = 400
            End If
            baumass_a = 9999
            baumass_as = 9999
            baumass_b = 9999
            baumass_c = 9999
            masse = 9999
        End If
        ' skb was trimmed when read, so this plain comparison matches the Trim(skb) tests below.
        ' For these codes only as, c and mass become 9999; baumass_a and baumass_b keep the row
        ' values unless the Ausfuehrung block has already set them. A plain "T" is not in the list
        ' and keeps every dimension.
        If skb = "T1" Or skb = "U" Or skb = "V" Or skb = "W" Or skb = "X" Or skb = "Y" Or skb = "Z" Then
            baumass_as = 9999
            baumass_c = 9999
            masse = 9999
        End If


        ' For these four sortiment values, class, size, dimension, mass and the converted pamax_OC
        ' and pamax_B are set. Not set are pansprech_max, pansprech_min, haube,
        ' BauteilGeprueft_966, the orifice outputs and the two globals, and the +1 below is not
        ' applied.
        If sortiment = 6 Then Exit Sub
        If sortiment = 10 Then Exit Sub
        If sortiment = 11 Then Exit Sub
        If sortiment = 12 Then Exit Sub

        ' The +1 comes after rounding, so each pressure output on this path is the rounded
        ' converted value plus one; e.g. 19.96 rounds to 20.0 and is returned as 21.0.
        pamax_OC = pamax_OC + 1
        pamax_B = pamax_B + 1

        pansprech_max = pansprech_max_Tmp + 1
        ' The minimum comes from the first minimum column for iHaube 1 and 2 and from the second
        ' for iHaube 3; any other iHaube leaves pansprech_min, and haube below, as the caller
        ' passed them.
        If iHaube = 1 Then pansprech_min = pansprech_min_Tmp + 1
        If iHaube = 2 Then pansprech_min = pansprech_min_Tmp + 1
        If iHaube = 3 Then pansprech_min = pansprech_min_B_Tmp + 1

        If iHaube = 1 Then haube = "O"
        If iHaube = 2 Then haube = "C"
        If iHaube = 3 Then haube = "B"

        ' BauteilGeprueft_966 is an Integer, so True is stored as -1, and the False set below for
        ' medium_art 4 is stored as 0.
        BauteilGeprueft_966 = True

        'Tabellen Ventilkenndaten ermitteln!
        If Trim(skb) = "D" Then
            ' D shares E's areas, diameters and pmax_966 but has half its lift, 2.1 against 4.2,
            ' and lower API and actual coefficients. Under the ASME VIII rule below its actual
            ' coefficients become the same 0.827 and 0.576 as every other code.
            a0api_zoll = 0.196
            ' The API diameter is derived from the API area as sqrt(4A/π): 0.196 gives about
            ' 0.4996 inch, and times 25.4 about 12.69 mm in d0api.
            d0api_zoll = Math.Sqrt(a0api_zoll * 4 / PI)
            d0api = Math.Sqrt(a0api_zoll * 4 / PI) * 25.4
            ' a0api is the inch area times 645.16, rounded to a whole number: 0.196 × 645.16 ≈
            ' 126.45, stored as 126. The same relation holds for every letter from D to T, e.g. 16
            ' × 645.16 ≈ 10322.6 → 10323 for R.
            a0api = 126
            alpha_gas_api = 0.5521084
            alpha_fluess_api = 0.3897414
            ' d0ist_zoll comes from the millimetre diameter, 14 / 25.4 ≈ 0.551. a0ist is
            ' π·d0ist²/4 rounded, 153.94 → 154, and a0ist_zoll is the exact area in square inches,
            ' 153.94 / 645.16 ≈ 0.239.
            d0ist = 14
            d0ist_zoll = d0ist / 25.4
            a0ist = 154
            a0ist_zoll = 0.239
            hub = 2.1
            alpha_gas_ist = 0.47
            alpha_fluess_ist = 0.33

            ' pmin_966 is 1.2 for every code from D to T and 1.1 for T1 to Z, while pmax_966 never
            ' rises with size: 501 for D and E, down to 101 for T and T1 and 17 for Z.
            pmin_966 = 1.2
            pmax_966 = 501

            ' Only the first nine characters of regelwerk are compared, case-sensitively, so "ASME
            ' VIII Div. 1" matches while lower case or a leading blank does not. A match replaces
            ' both actual coefficients whatever the letter set.
            If (sortiment = 7 Or sortiment = 8 Or sortiment = 14) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576 'Ksd
            End If

        ElseIf Trim(skb) = "E" Then
            ' From E onward the lift equals 0.3 × d0ist: 14 × 0.3 = 4.2 here and 438 × 0.3 = 131.4
            ' for Z. Only D departs from this, with 0.15 × 14 = 2.1.
            a0api_zoll = 0.196
            d0api_zoll = Math.Sqrt(a0api_zoll * 4 / PI)
            d0api = Math.Sqrt(a0api_zoll * 4 / PI) * 25.4
            a0api = 126
            ' E through T share alpha_gas_api 0.975, alpha_fluess_api 0.685 and actual values 0.83
            ' and 0.58; among them only areas, diameters, lift and pmax_966 differ.
            alpha_gas_api = 0.975
            alpha_fluess_api = 0.685
            d0ist = 14
            d0ist_zoll = d0ist / 25.4
            a0ist = 154
            a0ist_zoll = 0.239
            hub = 4.2
            alpha_gas_ist = 0.83
            alpha_fluess_ist = 0.58

            pmin_966 = 1.2
            pmax_966 = 501

            If (sortiment = 7 Or sortiment = 8 Or sortiment = 14) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576 'Ksd
            End If

        ElseIf Trim(skb) = "F" Then
            a0api_zoll = 0.307
            d0api_zoll = Math.Sqrt(a0api_zoll * 4 / PI)
            d0api = Math.Sqrt(a0api_zoll * 4 / PI) * 25.4
            a0api = 198
            alpha_gas_api = 0.975
            alpha_fluess_api = 0.685
            d0ist = 17.5
            d0ist_zoll = d0ist / 25.4
            a0ist = 241
            a0ist_zoll = 0.373
            hub = 5.25
            alpha_gas_ist = 0.83
            alpha_fluess_ist = 0.58

            pmin_966 = 1.2
            pmax_966 = 451

            If (sortiment = 7 Or sortiment = 8 Or sortiment = 14) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576 'Ksd
            End If

        ElseIf Trim(skb) = "G" Then
            ' For G, 22.5 mm gives π·22.5²/4 ≈ 397.6, stored as 398, and about 0.616 square
            ' inches.
            a0api_zoll = 0.503
            d0api_zoll = Math.Sqrt(a0api_zoll * 4 / PI)
            d0api = Math.Sqrt(a0api_zoll * 4 / PI) * 25.4
            a0api = 325
            alpha_gas_api = 0.975
            alpha_fluess_api = 0.685

            d0ist = 22.5
            d0ist_zoll = d0ist / 25.4
            a0ist = 398
            a0ist_zoll = 0.616
            hub = 6.75
            alpha_gas_ist = 0.83
            alpha_fluess_ist = 0.58

            pmin_966 = 1.2
            pmax_966 = 316

            If (sortiment = 7 Or sortiment = 8 Or sortiment = 14) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576 'Ksd
            End If

        ElseIf Trim(skb) = "H" Then
            a0api_zoll = 0.785
            d0api_zoll = Math.Sqrt(a0api_zoll * 4 / PI)
            d0api = Math.Sqrt(a0api_zoll * 4 / PI) * 25.4
            a0api = 506
            alpha_gas_api = 0.975
            alpha_fluess_api = 0.685

            d0ist = 28
            d0ist_zoll = d0ist / 25.4
            a0ist = 616
            a0ist_zoll = 0.954
            hub = 8.4
            alpha_gas_ist = 0.83
            alpha_fluess_ist = 0.58

            pmin_966 = 1.2
            pmax_966 = 281

            If (sortiment = 7 Or sortiment = 8 Or sortiment = 14) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576 'Ksd
            End If

        ElseIf Trim(skb) = "J" Then
            a0api_zoll = 1.287
            d0api_zoll = Math.Sqrt(a0api_zoll * 4 / PI)
            d0api = Math.Sqrt(a0api_zoll * 4 / PI) * 25.4
            a0api = 830
            alpha_gas_api = 0.975
            alpha_fluess_api = 0.685

            d0ist = 36
            d0ist_zoll = d0ist / 25.4
            a0ist = 1018
            a0ist_zoll = 1.578
            hub = 10.8
            alpha_gas_ist = 0.83
            alpha_fluess_ist = 0.58

            pmin_966 = 1.2
            pmax_966 = 281

            If (sortiment = 7 Or sortiment = 8 Or sortiment = 14) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576 'Ksd
            End If

        ElseIf Trim(skb) = "K" Then
            a0api_zoll = 1.838
            d0api_zoll = Math.Sqrt(a0api_zoll * 4 / PI)
            d0api = Math.Sqrt(a0api_zoll * 4 / PI) * 25.4
            a0api = 1186
            alpha_gas_api = 0.975
            alpha_fluess_api = 0.685

            d0ist = 43
            d0ist_zoll = d0ist / 25.4
            a0ist = 1452
            a0ist_zoll = 2.251
            hub = 12.9
            alpha_gas_ist = 0.83
            alpha_fluess_ist = 0.58

            pmin_966 = 1.2
            pmax_966 = 281

            If (sortiment = 7 Or sortiment = 8 Or sortiment = 14) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576 'Ksd
            End If

        ElseIf Trim(skb) = "L" Then
            a0api_zoll = 2.853
            d0api_zoll = Math.Sqrt(a0api_zoll * 4 / PI)
            d0api = Math.Sqrt(a0api_zoll * 4 / PI) * 25.4
            a0api = 1841
            alpha_gas_api = 0.975
            alpha_fluess_api = 0.685

            d0ist = 53
            d0ist_zoll = d0ist / 25.4
            a0ist = 2206
            a0ist_zoll = 3.42
            hub = 15.9
            alpha_gas_ist = 0.83
            alpha_fluess_ist = 0.58

            pmin_966 = 1.2
            pmax_966 = 281

            If (sortiment = 7 Or sortiment = 8 Or sortiment = 14) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576 'Ksd
            End If

        ElseIf Trim(skb) = "M" Then
            a0api_zoll = 3.6
            d0api_zoll = Math.Sqrt(a0api_zoll * 4 / PI)
            d0api = Math.Sqrt(a0api_zoll * 4 / PI) * 25.4
            a0api = 2323
            alpha_gas_api = 0.975
            alpha_fluess_api = 0.685

            d0ist = 60
            d0ist_zoll = d0ist / 25.4
            a0ist = 2827
            a0ist_zoll = 4.382
            hub = 18
            alpha_gas_ist = 0.83
            alpha_fluess_ist = 0.58

            pmin_966 = 1.2
            pmax_966 = 251

            If (sortiment = 7 Or sortiment = 8 Or sortiment = 14) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576 'Ksd
            End If

        ElseIf Trim(skb) = "N" Then
            a0api_zoll = 4.34
            d0api_zoll = Math.Sqrt(a0api_zoll * 4 / PI)
            d0api = Math.Sqrt(a0api_zoll * 4 / PI) * 25.4
            a0api = 2800
            alpha_gas_api = 0.975
            alpha_fluess_api = 0.685

            d0ist = 66
            d0ist_zoll = d0ist / 25.4
            a0ist = 3421
            a0ist_zoll = 5.303
            hub = 19.8
            alpha_gas_ist = 0.83
            alpha_fluess_ist = 0.58

            pmin_966 = 1.2
            pmax_966 = 221

            If (sortiment = 7 Or sortiment = 8 Or sortiment = 14) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576 'Ksd
            End If

        ElseIf Trim(skb) = "P" Then
            a0api_zoll = 6.38
            d0api_zoll = Math.Sqrt(a0api_zoll * 4 / PI)
            d0api = Math.Sqrt(a0api_zoll * 4 / PI) * 25.4
            a0api = 4116
            alpha_gas_api = 0.975
            alpha_fluess_api = 0.685

            d0ist = 79
            d0ist_zoll = d0ist / 25.4
            a0ist = 4902
            a0ist_zoll = 7.598
            hub = 23.7
            alpha_gas_ist = 0.83
            alpha_fluess_ist = 0.58

            pmin_966 = 1.2
            pmax_966 = 221

            If (sortiment = 7 Or sortiment = 8 Or sortiment = 14) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576 'Ksd
            End If

        ElseIf Trim(skb) = "Q" Then
            a0api_zoll = 11.05
            d0api_zoll = Math.Sqrt(a0api_zoll * 4 / PI)
            d0api = Math.Sqrt(a0api_zoll * 4 / PI) * 25.4
            a0api = 7129
            alpha_gas_api = 0.975
            alpha_fluess_api = 0.685

            d0ist = 104
            d0ist_zoll = d0ist / 25.4
            a0ist = 8495
            a0ist_zoll = 13.17
            hub = 31.2
            alpha_gas_ist = 0.83
            alpha_fluess_ist = 0.58

            pmin_966 = 1.2
            pmax_966 = 221

            If (sortiment = 7 Or sortiment = 8 Or sortiment = 14) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576 'Ksd
            End If

        ElseIf Trim(skb) = "R" Then
            ' R's API area is a whole 16 square inches: sqrt(16 × 4 / π) ≈ 4.514 inch, about 114.6
            ' mm, against an actual bore of 125.
            a0api_zoll = 16
            d0api_zoll = Math.Sqrt(a0api_zoll * 4 / PI)
            d0api = Math.Sqrt(a0api_zoll * 4 / PI) * 25.4
            a0api = 10323
            alpha_gas_api = 0.975
            alpha_fluess_api = 0.685

            d0ist = 125
            d0ist_zoll = d0ist / 25.4
            a0ist = 12271
            a0ist_zoll = 19.02
            hub = 37.5
            alpha_gas_ist = 0.83
            alpha_fluess_ist = 0.58

            pmin_966 = 1.2
            pmax_966 = 171

            If (sortiment = 7 Or sortiment = 8 Or sortiment = 14) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576 'Ksd
            End If

        ElseIf Trim(skb) = "T" Then
            ' "T" and "T1" are told apart because the comparison is on the whole trimmed string; T
            ' is the last code with area-derived API values.
            a0api_zoll = 26
            d0api_zoll = Math.Sqrt(a0api_zoll * 4 / PI)
            d0api = Math.Sqrt(a0api_zoll * 4 / PI) * 25.4
            a0api = 16774
            alpha_gas_api = 0.975
            alpha_fluess_api = 0.685

            d0ist = 160
            d0ist_zoll = d0ist / 25.4
            a0ist = 20106
            a0ist_zoll = 31.161
            hub = 48
            alpha_gas_ist = 0.83
            alpha_fluess_ist = 0.58

            pmin_966 = 1.2
            pmax_966 = 101

            If (sortiment = 7 Or sortiment = 8 Or sortiment = 14) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576  'Ksd
            End If

        ElseIf Trim(skb) = "T1" Then
            ' From T1 to Z all six API outputs receive 3 * 10 ^ 33, a number that still fits in a
            ' Single, instead of values derived from an area.
            a0api_zoll = 3 * 10 ^ 33
            d0api_zoll = 3 * 10 ^ 33
            d0api = 3 * 10 ^ 33
            a0api = 3 * 10 ^ 33
            alpha_gas_api = 3 * 10 ^ 33
            alpha_fluess_api = 3 * 10 ^ 33
            d0ist = 185
            d0ist_zoll = d0ist / 25.4
            a0ist = 26880
            a0ist_zoll = 41.664
            hub = 55.5
            ' For T1 to Z the actual gas coefficient starts at 0.78 and the liquid one at 0.58;
            ' only the gas value can rise to 0.8 with outlet size.
            alpha_gas_ist = 0.78
            alpha_fluess_ist = 0.58
            ' The outlet DN read from the row decides: for T1 an outlet of 350 is above 300 and
            ' gives 0.8, while exactly 300 keeps 0.78. The limit grows with the code: 350 for U,
            ' 400 for V, 500 for W and X, 600 for Y, 700 for Z.
            If dn_a_Tmp > 300 Then
                alpha_gas_ist = 0.8
            End If

            ' Only T1 to Z clear BauteilGeprueft_966 for medium_art 4; for D to T it stays at the
            ' True set above.
            If medium_art = 4 Then
                BauteilGeprueft_966 = False
            End If

            pmin_966 = 1.1
            pmax_966 = 101

            ' Sortiment 1 and 2 get the ASME VIII coefficients only for T1 to Z. Both ASME checks
            ' run after the outlet-size rule, so under ASME VIII 0.827 also replaces a raised 0.8.
            If (sortiment = 1 Or sortiment = 2) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576 'Ksd
            End If

            If (sortiment = 7 Or sortiment = 8 Or sortiment = 14) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576  'Ksd
            End If

        ElseIf Trim(skb) = "U" Then
            a0api_zoll = 3 * 10 ^ 33
            d0api_zoll = 3 * 10 ^ 33
            d0api = 3 * 10 ^ 33
            a0api = 3 * 10 ^ 33
            alpha_gas_api = 3 * 10 ^ 33
            alpha_fluess_api = 3 * 10 ^ 33

            d0ist = 206
            d0ist_zoll = d0ist / 25.4
            a0ist = 33329
            a0ist_zoll = 51.66
            hub = 61.8
            alpha_gas_ist = 0.78
            alpha_fluess_ist = 0.58
            If dn_a_Tmp > 350 Then
                alpha_gas_ist = 0.8
            End If
            If medium_art = 4 Then
                BauteilGeprueft_966 = False
            End If
            pmin_966 = 1.1
            pmax_966 = 72

            If (sortiment = 1 Or sortiment = 2) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576 'Ksd
            End If
            If (sortiment = 7 Or sortiment = 8 Or sortiment = 14) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576  'Ksd
            End If

        ElseIf Trim(skb) = "V" Then
            a0api_zoll = 3 * 10 ^ 33
            d0api_zoll = 3 * 10 ^ 33
            d0api = 3 * 10 ^ 33
            a0api = 3 * 10 ^ 33
            alpha_gas_api = 3 * 10 ^ 33
            alpha_fluess_api = 3 * 10 ^ 33

            d0ist = 230
            d0ist_zoll = d0ist / 25.4
            a0ist = 41547
            a0ist_zoll = 64.399
            hub = 69
            alpha_gas_ist = 0.78
            alpha_fluess_ist = 0.58
            If dn_a_Tmp > 400 Then
                alpha_gas_ist = 0.8
            End If
            If medium_art = 4 Then
                BauteilGeprueft_966 = False
            End If
            pmin_966 = 1.1
            pmax_966 = 72

            If (sortiment = 1 Or sortiment = 2) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576 'Ksd
            End If
            If (sortiment = 7 Or sortiment = 8 Or sortiment = 14) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576  'Ksd
            End If

        ElseIf Trim(skb) = "W" Then
            a0api_zoll = 3 * 10 ^ 33
            d0api_zoll = 3 * 10 ^ 33
            d0api = 3 * 10 ^ 33
            a0api = 3 * 10 ^ 33
            alpha_gas_api = 3 * 10 ^ 33
            alpha_fluess_api = 3 * 10 ^ 33

            d0ist = 270
            d0ist_zoll = d0ist / 25.4
            a0ist = 57255
            a0ist_zoll = 88.746
            hub = 81
            alpha_gas_ist = 0.78
            alpha_fluess_ist = 0.58
            If dn_a_Tmp > 500 Then
                alpha_gas_ist = 0.8
            End If
            If medium_art = 4 Then
                BauteilGeprueft_966 = False
            End If
            pmin_966 = 1.1
            pmax_966 = 64

            If (sortiment = 1 Or sortiment = 2) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576 'Ksd
            End If
            If (sortiment = 7 Or sortiment = 8 Or sortiment = 14) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576  'Ksd
            End If

        ElseIf Trim(skb) = "X" Then
            a0api_zoll = 3 * 10 ^ 33
            d0api_zoll = 3 * 10 ^ 33
            d0api = 3 * 10 ^ 33
            a0api = 3 * 10 ^ 33
            alpha_gas_api = 3 * 10 ^ 33
            alpha_fluess_api = 3 * 10 ^ 33

            d0ist = 323
            d0ist_zoll = d0ist / 25.4
            a0ist = 81939
            a0ist_zoll = 127
            hub = 96.9
            alpha_gas_ist = 0.78
            alpha_fluess_ist = 0.58
            ' X uses the same outlet limit of 500 as W, so an outlet DN of exactly 500 keeps 0.78
            ' for both codes.
            If dn_a_Tmp > 500 Then
                alpha_gas_ist = 0.8
            End If
            If medium_art = 4 Then
                BauteilGeprueft_966 = False
            End If
            pmin_966 = 1.1
            pmax_966 = 21

            If (sortiment = 1 Or sortiment = 2) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576 'Ksd
            End If
            If (sortiment = 7 Or sortiment = 8 Or sortiment = 14) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576  'Ksd
            End If

        ElseIf Trim(skb) = "Y" Then
            a0api_zoll = 3 * 10 ^ 33
            d0api_zoll = 3 * 10 ^ 33
            d0api = 3 * 10 ^ 33
            a0api = 3 * 10 ^ 33
            alpha_gas_api = 3 * 10 ^ 33
            alpha_fluess_api = 3 * 10 ^ 33

            d0ist = 376
            d0ist_zoll = d0ist / 25.4
            a0ist = 111036
            a0ist_zoll = 172.1
            hub = 112.8
            alpha_gas_ist = 0.78
            alpha_fluess_ist = 0.58
            If dn_a_Tmp > 600 Then
                alpha_gas_ist = 0.8
            End If
            If medium_art = 4 Then
                BauteilGeprueft_966 = False
            End If
            pmin_966 = 1.1
            pmax_966 = 21

            If (sortiment = 1 Or sortiment = 2) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576 'Ksd
            End If
            If (sortiment = 7 Or sortiment = 8 Or sortiment = 14) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576  'Ksd
            End If

        ElseIf Trim(skb) = "Z" Then
            a0api_zoll = 3 * 10 ^ 33
            d0api_zoll = 3 * 10 ^ 33
            d0api = 3 * 10 ^ 33
            a0api = 3 * 10 ^ 33
            alpha_gas_api = 3 * 10 ^ 33
            alpha_fluess_api = 3 * 10 ^ 33

            d0ist = 438
            d0ist_zoll = d0ist / 25.4
            a0ist = 150674
            a0ist_zoll = 233.545
            hub = 131.4
            alpha_gas_ist = 0.78
            alpha_fluess_ist = 0.58
            ' Z has the highest outlet limit; an outlet DN of 700 or less keeps its gas
            ' coefficient at 0.78.
            If dn_a_Tmp > 700 Then
                alpha_gas_ist = 0.8
            End If
            If medium_art = 4 Then
                BauteilGeprueft_966 = False
            End If

            pmin_966 = 1.1
            pmax_966 = 17

            If (sortiment = 1 Or sortiment = 2) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576 'Ksd
            End If
            If (sortiment = 7 Or sortiment = 8 Or sortiment = 14) And Mid(regelwerk, 1, 9) = "ASME VIII" Then
                alpha_gas_ist = 0.827 'Ksd
                alpha_fluess_ist = 0.576  'Ksd
            End If
        End If

        ' The actual coefficients are copied into the globals only here, after the letter chain.
        ' If the code matches no branch, the globals receive the values the caller passed in.
        ' After the early return for sortiment 6, 10, 11 or 12, the globals keep whatever an
        ' earlier call stored.
        global_alpha_gas_ist = alpha_gas_ist
        global_alpha_fluess_ist = alpha_fluess_ist

    End Sub

End Module
