' Two routines look up and derive data for a valve series. VSE_READ picks one of five fixed-width
' tables by iHaube and reads row iFeldPos into its ByRef outputs. From those values it derives
' API-referenced flow areas and diameters, a material code chosen by temperature, and body
' dimensions taken from a second row list that matches on four keys. VSE_HUB finds the
' V_Tabelle_hub row for an skb key and converts in either direction between a lift ratio and a
' flow coefficient, using a curve that is linear up to a knee and parabolic above it. Both
' routines read module-level tables and write Utility_ErrPos; VSE_READ also writes the two
' Global_alpha values.
Partial Module P0100_VSEBerechnen


    ''' <summary>
    ''' Most parameters are outputs, and te (Kelvin) and regelwerk are the real inputs. With iHaube
    ''' outside 1–5 no table is read, so skb, d0ist and the alpha values keep whatever the caller
    ''' passed in.
    ''' </summary>
    Private Sub VSE_READ(ByRef regelwerk As String, ByRef te As Single,
                         ByRef iHaube As Integer, ByRef iFeldPos As Integer, ByRef skb As String, ByRef ds As String,
                         ByRef baureihe As String, ByRef mat_code As String, ByRef MatcodeEinsetzbar As String,
                         ByRef dn_e As Single, ByRef dn_a As Single, ByRef pansprech_min As Single, ByRef pemin As Single, ByRef pemax As Single,
                         ByRef alpha_gas_api As Single, ByRef alpha_fluess_api As Single, ByRef alpha_gas_ist As Single, ByRef alpha_fluess_ist As Single,
                         ByRef d0ist As Single, ByRef d0ist_zoll As Single, ByRef a0ist As Single, ByRef a0ist_zoll As Single,
                         ByRef a0api As Single, ByRef a0api_zoll As Single, ByRef d0api As Single, ByRef d0api_zoll As Single,
                         ByRef te_min As Single, ByRef te_max As Single, ByRef hub As Single, ByRef pfabanormal As Single, ByRef pfabaverstaerkt As Single,
                         ByRef masse As Single, ByRef baumass_H As Single, ByRef baumass_kH As Single, ByRef baumass_x As Single, ByRef baumass_PN As Single,
                         ByRef baumass_0 As Single, ByRef baumass_1 As Single, ByRef baumass_2 As Single, ByRef baumass_3 As Single, ByRef baumass_4 As Single,
                         ByRef baumass_5 As Single, ByRef baumass_6 As Single, ByRef bild As String)
        ' ************************************************************************************************
        ' Daten der Reihen auslesen
        ' ************************************************************************************************
        Dim dummy_a, dummy_e As Integer
        ' Every later branch tests this code, not iHaube. When it stays empty, no material code or
        ' temperature range is set and the dimension loop scans bau_sem.
        Dim vse_baureihe_code As String = ""
        Utility_ErrPos = "01:VSE_READ"

        ' Übergabeparameter
        ds = "PN"
        ' Outputs that the chosen series or the list match never fill keep the 3.0E+33 marker. For
        ' example, pfabanormal and pfabaverstaerkt are read only for VS*5.
        dn_e = 3.0E+33
        dn_a = 3.0E+33
        pemin = 3.0E+33
        pemax = 3.0E+33
        hub = 3.0E+33
        pfabanormal = 3.0E+33
        pfabaverstaerkt = 3.0E+33
        masse = 3.0E+33
        baumass_H = 3.0E+33
        baumass_kH = 3.0E+33
        baumass_x = 3.0E+33
        baumass_PN = 3.0E+33
        baumass_0 = 3.0E+33
        baumass_1 = 3.0E+33
        baumass_2 = 3.0E+33
        baumass_3 = 3.0E+33
        baumass_4 = 3.0E+33
        baumass_5 = 3.0E+33
        baumass_6 = 3.0E+33
        bild = "STANDARD OHNE LATERNE"

        ' Row layout, with 1-based Mid positions: skb 1–3, inlet DN 5–7, outlet DN 9–11, d0 13–17,
        ' gas and liquid coefficients 19 and 24, series 29–31, pressures 33 and 40, lift 47. Val
        ' stops at the first non-numeric character, and blank fields give 0. The DNs go through
        ' the Integer dummies because the list match below compares against them.
        If iHaube = 1 Then ' VS*0
            vse_baureihe_code = "VS*0"
            ' Einstelldaten VS*0
            skb = Mid(V_Tabelle_vse0(iFeldPos), 1, 3)
            dummy_e = Val(Mid(V_Tabelle_vse0(iFeldPos), 5, 3))
            dummy_a = Val(Mid(V_Tabelle_vse0(iFeldPos), 9, 3))
            d0ist = Val(Mid(V_Tabelle_vse0(iFeldPos), 13, 5))
            alpha_gas_ist = Val(Mid(V_Tabelle_vse0(iFeldPos), 19, 4))
            alpha_fluess_ist = Val(Mid(V_Tabelle_vse0(iFeldPos), 24, 4))
            baureihe = Mid(V_Tabelle_vse0(iFeldPos), 29, 3)
            pemin = Val(Mid(V_Tabelle_vse0(iFeldPos), 33, 6))         ' siehe prgHaube, bitte nichts ändern
            pemax = Val(Mid(V_Tabelle_vse0(iFeldPos), 40, 6))         ' siehe prgHaube, bitte nichts ändern
            hub = Val(Mid(V_Tabelle_vse0(iFeldPos), 47, 5))          ' siehe prgHaube, bitte nichts ändern
            dn_e = dummy_e
            dn_a = dummy_a
            ' Druck um 1 bar erhoeht
            pemin = pemin + 1
            pemax = pemax + 1
        End If
        If iHaube = 2 Then ' VS*1
            vse_baureihe_code = "VS*1"
            ' Einstelldaten VS*1
            skb = Mid(V_Tabelle_vse1(iFeldPos), 1, 3)
            dummy_e = Val(Mid(V_Tabelle_vse1(iFeldPos), 5, 3))
            dummy_a = Val(Mid(V_Tabelle_vse1(iFeldPos), 9, 3))
            d0ist = Val(Mid(V_Tabelle_vse1(iFeldPos), 13, 5))
            alpha_gas_ist = Val(Mid(V_Tabelle_vse1(iFeldPos), 19, 4))
            alpha_fluess_ist = Val(Mid(V_Tabelle_vse1(iFeldPos), 24, 4))
            baureihe = Mid(V_Tabelle_vse1(iFeldPos), 29, 3)
            pemin = Val(Mid(V_Tabelle_vse1(iFeldPos), 33, 6))         ' siehe prgHaube, bitte nichts ändern
            pemax = Val(Mid(V_Tabelle_vse1(iFeldPos), 40, 6))         ' siehe prgHaube, bitte nichts ändern
            hub = Val(Mid(V_Tabelle_vse1(iFeldPos), 47, 5))          ' siehe prgHaube, bitte nichts ändern
            dn_e = dummy_e
            dn_a = dummy_a
            ' Druck um 1 bar erhoeht
            pemin = pemin + 1
            pemax = pemax + 1
        End If
        If iHaube = 3 Then ' VS*2
            vse_baureihe_code = "VS*2"
            ' Einstelldaten VS*2
            skb = Mid(V_Tabelle_vse2(iFeldPos), 1, 3)
            dummy_e = Val(Mid(V_Tabelle_vse2(iFeldPos), 5, 3))
            dummy_a = Val(Mid(V_Tabelle_vse2(iFeldPos), 9, 3))
            d0ist = Val(Mid(V_Tabelle_vse2(iFeldPos), 13, 5))
            alpha_gas_ist = Val(Mid(V_Tabelle_vse2(iFeldPos), 19, 4))
            alpha_fluess_ist = Val(Mid(V_Tabelle_vse2(iFeldPos), 24, 4))
            baureihe = Mid(V_Tabelle_vse2(iFeldPos), 29, 3)
            pemin = Val(Mid(V_Tabelle_vse2(iFeldPos), 33, 6))         ' siehe prgHaube, bitte nichts ändern
            pemax = Val(Mid(V_Tabelle_vse2(iFeldPos), 40, 6))         ' siehe prgHaube, bitte nichts ändern
            hub = Val(Mid(V_Tabelle_vse2(iFeldPos), 47, 5))          ' siehe prgHaube, bitte nichts ändern
            dn_e = dummy_e
            dn_a = dummy_a
            ' Druck um 1 bar erhoeht
            pemin = pemin + 1
            pemax = pemax + 1
        End If
        If iHaube = 4 Then ' VS*4
            vse_baureihe_code = "VS*4"
            ' Einstelldaten VS*4
            skb = Mid(V_Tabelle_vse4(iFeldPos), 1, 3)
            dummy_e = Val(Mid(V_Tabelle_vse4(iFeldPos), 5, 3))
            dummy_a = Val(Mid(V_Tabelle_vse4(iFeldPos), 9, 3))
            d0ist = Val(Mid(V_Tabelle_vse4(iFeldPos), 13, 5))
            alpha_gas_ist = Val(Mid(V_Tabelle_vse4(iFeldPos), 19, 4))
            alpha_fluess_ist = Val(Mid(V_Tabelle_vse4(iFeldPos), 24, 4))
            baureihe = Mid(V_Tabelle_vse4(iFeldPos), 29, 3)
            pemin = Val(Mid(V_Tabelle_vse4(iFeldPos), 33, 6))         ' siehe prgHaube, bitte nichts ändern
            pemax = Val(Mid(V_Tabelle_vse4(iFeldPos), 40, 6))         ' siehe prgHaube, bitte nichts ändern
            hub = Val(Mid(V_Tabelle_vse4(iFeldPos), 47, 5))          ' siehe prgHaube, bitte nichts ändern
            dn_e = dummy_e
            dn_a = dummy_a
            ' Druck um 1 bar erhoeht
            pemin = pemin + 1
            pemax = pemax + 1
        End If
        ' VS*5 rows carry two more pressures at 47 and 53, so the lift moves to position 58.
        If iHaube = 5 Then ' VS*5
            vse_baureihe_code = "VS*5"
            ' Einstelldaten VS*5
            skb = Mid(V_Tabelle_vse5(iFeldPos), 1, 3)
            dummy_e = Val(Mid(V_Tabelle_vse5(iFeldPos), 5, 3))
            dummy_a = Val(Mid(V_Tabelle_vse5(iFeldPos), 9, 3))
            d0ist = Val(Mid(V_Tabelle_vse5(iFeldPos), 13, 5))
            alpha_gas_ist = Val(Mid(V_Tabelle_vse5(iFeldPos), 19, 4))
            alpha_fluess_ist = Val(Mid(V_Tabelle_vse5(iFeldPos), 24, 4))
            baureihe = Mid(V_Tabelle_vse5(iFeldPos), 29, 3)
            pemin = Val(Mid(V_Tabelle_vse5(iFeldPos), 33, 6))         ' siehe prgHaube, bitte nichts ändern
            pemax = Val(Mid(V_Tabelle_vse5(iFeldPos), 40, 6))         ' siehe prgHaube, bitte nichts ändern
            pfabanormal = Val(Mid(V_Tabelle_vse5(iFeldPos), 47, 5))   ' siehe prgHaube, bitte nichts ändern
            pfabaverstaerkt = Val(Mid(V_Tabelle_vse5(iFeldPos), 53, 4))   ' siehe prgHaube, bitte nichts ändern
            hub = Val(Mid(V_Tabelle_vse5(iFeldPos), 58, 4))          ' siehe prgHaube, bitte nichts ändern
            dn_e = dummy_e
            dn_a = dummy_a
            ' Druck um 1 bar erhoeht
            pemin = pemin + 1
            pemax = pemax + 1
            ' The two extra VS*5 pressures get the same 1-bar offset as pemin and pemax.
            pfabanormal = pfabanormal + 1
            pfabaverstaerkt = pfabaverstaerkt + 1
        End If


        ' Berechnung
        alpha_gas_api = 0.975
        ' The liquid coefficient is scaled by the same ratio 0.975 / alpha_gas_ist that the area
        ' uses below.
        alpha_fluess_api = alpha_fluess_ist * alpha_gas_api / alpha_gas_ist ' nicht wirklich; siehe S0102 VSE-Katalog HP
        d0ist_zoll = d0ist / 25.4
        a0ist = d0ist ^ 2 * PI / 4
        a0ist_zoll = d0ist_zoll ^ 2 * PI / 4
        ' Keeps area × gas coefficient constant when switching to the 0.975 reference. Example:
        ' d0ist 20 mm and alpha_gas_ist 0.78 give a0ist 314.16 mm², a0api 314.16 × 0.8 = 251.33
        ' mm², and d0api 20 × √0.8 ≈ 17.89 mm.
        a0api = a0ist * alpha_gas_ist / alpha_gas_api
        ' 645.16 is 25.4², which converts mm² to in² in the same way the diameter is divided by
        ' 25.4.
        a0api_zoll = a0api / 645.16
        d0api = Math.Sqrt(a0api * 4 / PI)
        d0api_zoll = Math.Sqrt(a0api_zoll * 4 / PI)

        ' Starts from pemin after the 1-bar increase, so the ASME floor below applies to the
        ' raised value.
        pansprech_min = pemin

        If regelwerk = "ASME VIII" Then
            If pansprech_min <= 2.0341973 Then pansprech_min = 2.0341973
        End If

        ' Feder, Material, Temperaturen einsetzen
        mat_code = "  "
        ' te is in Kelvin, and Int floors the Celsius value. The te_min/te_max pairs are the same
        ' bands in Kelvin: 77.15 K = −196 °C, 473.15 K = 200 °C, 823.15 K = 550 °C. A temperature
        ' outside every band leaves mat_code as two blanks.
        If vse_baureihe_code = "VS*0" Then
            te_min = 77.15 : te_max = 473.15 ' K
            If Int(te - 273.15) >= -196 And Int(te - 273.15) < -10 Then
                mat_code = "16"
            ElseIf Int(te - 273.15) >= -10 And Int(te - 273.15) <= 200 Then
                mat_code = "17"
            End If
            MatcodeEinsetzbar = "16|17|"
        ElseIf vse_baureihe_code = "VS*1" Then                       ' nur Kohlenstoffstahl
            te_min = 77.15 : te_max = 823.15 ' K
            ' The first branch excludes −10, so the third branch is reached only when Int gives
            ' exactly −10, which yields "14". Values below −10 set no code for this series.
            If Int(te - 273.15) > -10 And Int(te - 273.15) <= 400 Then
                mat_code = "12"
            ElseIf Int(te - 273.15) > 400 And Int(te - 273.15) <= 550 Then
                mat_code = "13"
            ElseIf Int(te - 273.15) >= -10 And Int(te - 273.15) <= 400 Then
                mat_code = "14"
            End If
            MatcodeEinsetzbar = "12|13|14|"
        ElseIf vse_baureihe_code = "VS*2" Or vse_baureihe_code = "VS*4" Then                       ' rostfreier Stahl
            te_min = 77.15 : te_max = 823.15 ' K
            If Int(te - 273.15) >= -196 And Int(te - 273.15) < -10 Then
                mat_code = "26"
            ElseIf Int(te - 273.15) >= -10 And Int(te - 273.15) <= 400 Then
                mat_code = "22"
            ElseIf Int(te - 273.15) > 400 And Int(te - 273.15) <= 550 Then
                mat_code = "23"
            End If
            MatcodeEinsetzbar = "22|23|26|27|28|"
        ElseIf vse_baureihe_code = "VS*5" Then                       ' nur Kohlenstoffstahl
            te_min = 77.15 : te_max = 823.15 ' K
            If Int(te - 273.15) >= -196 And Int(te - 273.15) < -10 Then
                mat_code = "56"
            ElseIf Int(te - 273.15) >= -10 And Int(te - 273.15) <= 400 Then
                mat_code = "52"
            ElseIf Int(te - 273.15) > 400 And Int(te - 273.15) <= 550 Then
                mat_code = "53"
            End If
            MatcodeEinsetzbar = "52|53|56|57|59|60|61"
        End If


        '
        ' Berechnungsdaten einsetzen
        '
        Dim i As Integer
        Dim baureihe_code As String = ""
        ' Arrays are read from index 1. By default 96 rows of bau_sem are scanned, and VS*0 scans
        ' only 4 rows of bau_vs0.
        Dim baureihe_anzahl As Integer = 96
        baureihe_code = Trim(baureihe)
        If vse_baureihe_code = "VS*0" Then
            baureihe_anzahl = 4
            baureihe_code = ""
        End If
        Dim baureihe_in_liste As String = ""
        Dim dn_e_in_liste As String = ""
        Dim skb_in_liste As String = ""
        Dim dn_a_in_liste As String = ""
        Dim matcode_in_liste As String = ""
        Dim vergleich As String = ""


        ' The loop has no exit, so when several rows match, the last one supplies the values. With
        ' no match, every dimension keeps the marker set at the top.
        For i = 1 To baureihe_anzahl
            baureihe_in_liste = bau_sem(i)
            If vse_baureihe_code = "VS*0" Then baureihe_in_liste = bau_vs0(i)
            ' List layout: inlet DN 1–3, skb 5–8, outlet DN 10–12, material/series key 14–16, then
            ' the dimension columns.
            dn_e_in_liste = Trim(Mid(baureihe_in_liste, 1, 3))
            skb_in_liste = Trim(Mid(baureihe_in_liste, 5, 4))
            dn_a_in_liste = Trim(Mid(baureihe_in_liste, 10, 3))
            matcode_in_liste = Trim(Mid(baureihe_in_liste, 14, 3))
            ' Each position of vergleich records one key. The DNs compare numerically, while skb
            ' and series compare as trimmed text, and the fourth key is matched against baureihe,
            ' not mat_code.
            vergleich = "NNNN"
            If Val(dn_e_in_liste) = dummy_e Then Mid(vergleich, 1, 1) = "J"
            If skb_in_liste = Trim(skb) Then Mid(vergleich, 2, 1) = "J"
            If Val(dn_a_in_liste) = dummy_a Then Mid(vergleich, 3, 1) = "J"
            If matcode_in_liste = Trim(baureihe) Then Mid(vergleich, 4, 1) = "J"
            If vergleich = "JJJJ" Then
                If vse_baureihe_code <> "VS*0" Then ' VS*1 - VS*4
                    baumass_PN = Val(Mid(baureihe_in_liste, 18, 2))
                    baumass_0 = Val(Mid(baureihe_in_liste, 21, 3))
                    baumass_1 = Val(Mid(baureihe_in_liste, 25, 4))
                    baumass_2 = Val(Mid(baureihe_in_liste, 29, 4))
                    baumass_3 = Val(Mid(baureihe_in_liste, 33, 4))
                    baumass_4 = Val(Mid(baureihe_in_liste, 37, 4))
                    baumass_5 = Val(Mid(baureihe_in_liste, 41, 4))
                    baumass_H = Val(Mid(baureihe_in_liste, 45, 4))
                    masse = Val(Mid(baureihe_in_liste, 50, 4))
                    ' Mehrgewicht der Haube (kg) bei Stahlausführung
                    baumass_kH = Nothing
                    If Asc(skb_in_liste) >= 65 And Asc(skb_in_liste) <= 72 Then
                        baumass_kH = 50 ' normal
                    End If
                    If Asc(skb_in_liste) >= 74 And Asc(skb_in_liste) <= 77 Then
                        baumass_kH = 70 ' verstärkt
                    End If
                    If Asc(skb_in_liste) >= 78 And Asc(skb_in_liste) <= 82 Then
                        baumass_kH = 110 ' stark
                    End If

                    If vse_baureihe_code = "VS*5" Then   ' für Weichdichtende Aggregate gibt es keine SKB mit Mehrgewicht der Haube
                        ' For VS*5 and these keys, the extra hood mass is folded into baumass_H
                        ' and kH is cleared. "AIV" starts with A, so it adds 50.
                        If skb_in_liste = "AIV" Or skb_in_liste = "A" Or skb_in_liste = "B" Or skb_in_liste = "C" _
                            Or skb_in_liste = "D" Or skb_in_liste = "E" Or skb_in_liste = "F" Or skb_in_liste = "G" Or skb_in_liste = "H" Then
                            baumass_H += baumass_kH
                            baumass_kH = Nothing
                            bild = "MIT LATERNE"
                        End If
                    End If


                    baumass_x = Nothing ' Mehrgewicht durch Haubenverlängerung (kg) (kann unbegrenzt bis zu x1000 kg gesteigert werden)
                    ' These bands differ from the kH bands above: A–G give 300, H–R give 700 and
                    ' S–Z give 900.
                    If Asc(skb_in_liste) >= 65 And Asc(skb_in_liste) <= 71 Then
                        baumass_x = 300 ' bis 2 m
                    End If
                    If Asc(skb_in_liste) >= 72 And Asc(skb_in_liste) <= 82 Then
                        baumass_x = 700 ' bis 4 m
                    End If
                    If Asc(skb_in_liste) >= 83 And Asc(skb_in_liste) <= 90 Then
                        baumass_x = 900 ' bis 6 m
                    End If
                    ' A first character of S or higher switches the picture whatever the series,
                    ' even when the VS*5 rule above did not.
                    If Asc(skb_in_liste) >= 83 Then bild = "MIT LATERNE"
                Else
                    ' VS*0 rows use a shifted layout with no PN, kH or x columns, so those keep
                    ' the marker.
                    bild = "VSE0"                                    ' VS*0
                    baumass_0 = Val(Mid(baureihe_in_liste, 18, 4))
                    baumass_1 = Val(Mid(baureihe_in_liste, 22, 4))
                    baumass_2 = Val(Mid(baureihe_in_liste, 26, 4))
                    baumass_3 = Val(Mid(baureihe_in_liste, 30, 4))
                    baumass_4 = Val(Mid(baureihe_in_liste, 34, 4))
                    baumass_5 = Val(Mid(baureihe_in_liste, 38, 4))
                    baumass_H = Val(Mid(baureihe_in_liste, 42, 3))
                    masse = Val(Mid(baureihe_in_liste, 46, 4))
                End If
            End If
        Next i

        ' A matching row has its material field equal to Trim(baureihe), so this tests the
        ' matched row. Without a match the dimensions already hold the not-available marker.
        If Trim(baureihe) = "V" Then
            ' Only the dimension fields go back to the marker; masse and bild keep the values from
            ' the matched row.
            baumass_H = Val(3.0E+33)
            baumass_kH = Val(3.0E+33)
            baumass_x = Val(3.0E+33)
            baumass_PN = Val(3.0E+33)
            baumass_0 = Val(3.0E+33)
            baumass_1 = Val(3.0E+33)
            baumass_2 = Val(3.0E+33)
            baumass_3 = Val(3.0E+33)
            baumass_4 = Val(3.0E+33)
            baumass_5 = Val(3.0E+33)
            baumass_6 = Val(3.0E+33)
        End If

        ' Copies the table coefficients into module-level globals so code outside this routine can
        ' read them.
        Global_alpha_gas_ist = alpha_gas_ist
        Global_alpha_fluess_ist = alpha_fluess_ist
        '
        ' Ende Berechnungsdaten
        '

    End Sub


    ' Hub- und Durchflussgrafen
    Private Sub VSE_HUB(ByRef aggregat As String, ByRef funktion As Integer,
                            ByRef hd0 As Single, ByRef alphaw As Single, ByRef hub As Single, ByRef d0ist As Single,
                            ByRef skb As String)
        ' Marks the table-scan section in the shared Utility_ErrPos. funktion 1 computes alphaw
        ' from hd0, funktion 2 computes hd0 from alphaw, and both write back through the ByRef
        ' parameters.
        Utility_ErrPos = "01:VSE_HUB"

        Dim i As Integer
        Dim alphaw0 As Single
        Dim alphaw1 As Single
        Dim alphaw2 As Single
        Dim hd0_1 As Single
        Dim hd0_2 As Single
        Dim hd0_max As Single
        Dim pp As Single
        Dim qq As Single
        Dim beta As Single
        Dim gamma As Single
        Dim plus_pq As Single
        Dim minus_q_durch_2 As Single

        ' The first row whose 4-character key equals Trim(skb) is used. Aggregat "G" reads the
        ' columns from 6 and "F" the columns from 30. With no matching row, or any other aggregat,
        ' all four values stay 0.
        For i = 1 To UBound(V_Tabelle_hub)
            ' Hubdaten
            If Trim(Mid(V_Tabelle_hub(i), 1, 4)) = Trim(skb) Then

                If aggregat = "G" Then
                    alphaw1 = Val(Mid(V_Tabelle_hub(i), 6, 5))

                    hd0_2 = Val(Mid(V_Tabelle_hub(i), 12, 5))
                    alphaw2 = Val(Mid(V_Tabelle_hub(i), 18, 5))    ' alphaw maximal

                    hd0_max = Val(Mid(V_Tabelle_hub(i), 24, 5))    ' hd0 bei alphaw maximal
                End If

                If aggregat = "F" Then
                    alphaw1 = Val(Mid(V_Tabelle_hub(i), 30, 5))

                    hd0_2 = Val(Mid(V_Tabelle_hub(i), 36, 5))
                    alphaw2 = Val(Mid(V_Tabelle_hub(i), 42, 5))    ' alphaw maximal

                    hd0_max = Val(Mid(V_Tabelle_hub(i), 48, 5))    ' hd0 bei alphaw maximal
                End If


                Exit For
            End If
        Next i

        Utility_ErrPos = "02:VSE_HUB"
        ' Slope of the linear segment from the origin to the knee at hd0_2, where the value
        ' reaches alphaw1.
        alphaw0 = alphaw1 / hd0_2

        hd0_1 = hd0_2
        ' Fits a parabola q·h² + p·h through (hd0_2, alphaw1) and (hd0_max, alphaw2), so beta
        ' comes out as zero apart from rounding. Example: knee (0.1, 0.3) and maximum (0.3, 0.7)
        ' give p ≈ 3.333 and q ≈ −3.333. Equal knee and maximum points fall back to the straight
        ' line.
        If hd0_2 <> hd0_max And alphaw1 <> alphaw2 Then
            pp = ((alphaw1 * (hd0_max ^ 2) - alphaw2 * (hd0_2 ^ 2)) / (hd0_2 * (hd0_max ^ 2) - (hd0_2 ^ 2) * hd0_max))
            qq = (alphaw1 - pp * hd0_2) / (hd0_2 ^ 2)
            beta = (alphaw1 - qq * (hd0_2 ^ 2) - pp * hd0_2)
        Else
            pp = 0
            qq = 0
            beta = 0
        End If
        ' The coefficient is capped at its tabulated maximum in both directions.
        gamma = alphaw2

        ' The lift ratio is first clamped to the range 0 to hub / d0ist, and the clamped value is
        ' returned to the caller.
        If funktion = 1 Then
            If hd0 < 0 Then hd0 = 0
            If hd0 > hub / d0ist Then hd0 = hub / d0ist
            ' With the example curve, hd0 0.05 gives 3 × 0.05 = 0.15, and hd0 0.2 gives −3.333 ×
            ' 0.04 + 3.333 × 0.2 ≈ 0.533.
            If hd0 <= hd0_1 Or qq = 0 Then
                alphaw = alphaw0 * hd0
            Else
                alphaw = (qq * hd0 ^ 2) + (pp * hd0) + beta
            End If
            If alphaw < 0 Then alphaw = 0
            If alphaw > gamma Then alphaw = gamma

        ElseIf funktion = 2 Then
            ' Inverse direction: alphaw is clamped first, and the clamped value is also returned
            ' to the caller.
            If alphaw < 0 Then alphaw = 0
            If alphaw > gamma Then alphaw = gamma
            ' plus_pq briefly holds the knee coefficient (alphaw0 × hd0_1 = alphaw1) before it is
            ' reused as p/q.
            plus_pq = alphaw0 * hd0_1
            If alphaw <= plus_pq Or qq = 0 Then
                hd0 = alphaw / alphaw0
            Else
                ' Solves q·h² + p·h + beta − alphaw = 0 by h = −p/(2q) ± √((p/(2q))² − (beta −
                ' alphaw)/q). Example: alphaw 0.533 gives p/q = −1 and a constant of 0.16, so h =
                ' 0.5 − 0.3 = 0.2.
                plus_pq = pp / qq
                minus_q_durch_2 = beta / qq - alphaw / qq
                hd0 = -plus_pq / 2 - Math.Sqrt((plus_pq / 2) ^ 2 - minus_q_durch_2)
                ' The smaller root is tried first, and the larger root is used only when the
                ' smaller one is not positive.
                If hd0 <= 0 Then hd0 = -plus_pq / 2 + Math.Sqrt((plus_pq / 2) ^ 2 - minus_q_durch_2)
            End If

            ' The result is clamped to the same lift range as in funktion 1. Any funktion other
            ' than 1 or 2 leaves hd0 and alphaw unchanged.
            If hd0 < 0 Then hd0 = 0
            If hd0 > hub / d0ist Then hd0 = hub / d0ist

        End If
    End Sub
End Module
