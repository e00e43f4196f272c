Partial Module BerechnenAllgemein

#Region " Allgemeine Unterprogramme "

    '################################################################################################
    '#  Berechnung Alphawert-Abfall veral
    '################################################################################################
    Public Sub A_VERAL(ByVal TW As TextWriterTraceListener, ByVal pe As Single, ByVal pa As Single,
                            ByRef veral As Single, ByVal baureihe As String, ByVal regelwerk As String, ByVal skb As String)

        Utility_ErrPos = "01:A_VERAL"

        Dim pdv As Single
        Dim alpha_gas As Single
        Dim alpha_fluess As Single
        Dim alpha_1 As Single
        Dim alpha_1_strich As Single
        Dim alpha_2_strich As Single
        Dim alphaGEM As Single
        Dim koef(0) As Single

        pdv = pa / pe

        Call UTILITYDebugAusgabe(TW, "##########", 3, 3, 0)
        Call UTILITYDebugAusgabe(TW, "Subroutine A_VERAL : " & regelwerk, 3, 3, 0)
        Call UTILITYDebugAusgabe(TW, "pa               [bar abs]  : " & UTILITYMyFormat(pa, 20) & " |" & DruckInfoText_PA, 4, 4, 0)
        Call UTILITYDebugAusgabe(TW, "pe               [bar abs]  : " & UTILITYMyFormat(pe, 20) & " |" & DruckInfoText_PE, 4, 4, 0)
        Call UTILITYDebugAusgabe(TW, "dv               [-      ]  : " & UTILITYMyFormat(pdv, 20) & " |dv = pa / pe", 4, 4, 0)
        Call UTILITYDebugAusgabe(TW, "baureihe                    : " & UTILITYMyFormat(baureihe, 20) & " |", 4, 4, 0)
        Call UTILITYDebugAusgabe(TW, "SKB                         : " & UTILITYMyFormat(skb, 20) & " |", 4, 4, 0)

        If baureihe = "QS " Then
            veral = 1.0
            GoTo 99
        End If

        'Für Baureihe VSE
        If Mid$(baureihe, 1, 3) = "VSE" Then
        Else
            'ASME I verwendet keinen Alphawert-Abfall
            If Mid(regelwerk, 1, 6) = "ASME I" Then
                veral = 1.0
                GoTo 99
            End If

            'API-520 & ASME VIII verwendet keinen Alphawert-Abfall für Ausblasefläche (efektive Fläche)
            If Mid$(regelwerk, 1, 7) = "API 520" Or Mid$(regelwerk, 1, 9) = "ASME VIII" Then
                veral = 1.0
                '-----------------------------------------------------------------------
                '-- Nach Abstimmung mit Technik wird streng nach Regelwerk kein Abfall (veral = 1)
                '-- berücksichtigt, um Nachteile gegenüber Wettbewerb zu vermeiden.
                '-----------------------------------------------------------------------
                Call UTILITYDebugAusgabe(TW, "'-----------------------------------------------------------------------", 4, 4, 0)
                Call UTILITYDebugAusgabe(TW, "'-- Nach Abstimmung mit Technik wird streng nach Regelwerk kein Abfall (veral = 1)", 4, 4, 0)
                Call UTILITYDebugAusgabe(TW, "'-- beruecksichtigt, um Nachteile gegenueber Wettbewerb zu vermeiden.", 4, 4, 0)
                Call UTILITYDebugAusgabe(TW, "'-----------------------------------------------------------------------", 4, 4, 0)
                GoTo 99
            End If

            If Mid$(regelwerk, 1, 5) = "AD A2" Or
               Mid$(regelwerk, 1, 7) = "TRD 421" Or
               Mid$(regelwerk, 1, 7) = "EN 4126" Then

                '-----------------------------------------------------------------------
                '-- Alphawert-Abfall Baureihe S,SD : VdTUeV 966 09.2010 Diagramm 2
                '--                  Baureihe SM   : VdTUeV 972 03.2014 Diagramm 2
                '-----------------------------------------------------------------------
                Call UTILITYDebugAusgabe(TW, "'-----------------------------------------------------------------------", 4, 4, 0)
                Call UTILITYDebugAusgabe(TW, "'-- Alphawert-Abfall Baureihe S,SD : VdTUeV 966 09.2010 Diagramm 2", 4, 4, 0)
                Call UTILITYDebugAusgabe(TW, "'--                  Baureihe SM   : VdTUeV 972 03.2014 Diagramm 2", 4, 4, 0)
                Call UTILITYDebugAusgabe(TW, "'-----------------------------------------------------------------------", 4, 4, 0)

                If baureihe = "S  " Or baureihe = "SD " Then
                    If Trim(skb) = "D" Then
                        alpha_gas = 0.47
                        alpha_fluess = 0.33
                        Call UTILITYDebugAusgabe(TW, "AlphaGas       [-      ]  : " & UTILITYMyFormat(alpha_gas, 20) & " |VdTUeV 966 Seite 4", 4, 4, 0)
                        Call UTILITYDebugAusgabe(TW, "AlphaFluess    [-      ]  : " & UTILITYMyFormat(alpha_fluess, 20) & " |VdTUeV 966 Seite 4", 4, 4, 0)

                        If pdv <= 0.29 Then
                            veral = 1.0
                            GoTo 99
                        End If
                        If pdv > 0.29 And pdv <= 0.8 Then
                            alphaGEM = 0.5625 * (0.77897 * pdv ^ 3 - 1.58268 * pdv ^ 2 + 0.67306 * pdv + 0.7544732)
                            veral = alphaGEM / alpha_gas
                            GoTo 99
                        End If
                        If pdv > 0.8 Then
                            '-----------------------------------------------------
                            ' Ermittlung alpha1 strich
                            '------------------------------------------------------
                            alpha_1 = 0.8
                            alpha_1_strich = 0.5625 * (0.77897 * alpha_1 ^ 3 - 1.58268 * alpha_1 ^ 2 + 0.67306 * alpha_1 + 0.7544732)

                            '------------------------------------------------------
                            ' Ermittlung alpha2 strich
                            '-------------------------------------------------------
                            alpha_2_strich = 0.5625 * (2.33691 * alpha_1 ^ 2 - 3.16536 * alpha_1 ^ 1 + 0.67306)
                            Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)

                            veral = alphaGEM / alpha_gas
                            GoTo 99
                        End If

                    ElseIf Trim(skb) = "E" Or Trim(skb) = "F" Or Trim(skb) = "G" Or Trim(skb) = "H" Or Trim(skb) = "J" Or Trim(skb) = "K" Then
                        alpha_gas = 0.83
                        alpha_fluess = 0.58

                        Call UTILITYDebugAusgabe(TW, "AlphaGas       [-      ]  : " & UTILITYMyFormat(alpha_gas, 20) & " |VdTUeV 966 Seite 4", 4, 4, 0)
                        Call UTILITYDebugAusgabe(TW, "AlphaFluess    [-      ]  : " & UTILITYMyFormat(alpha_fluess, 20) & " |VdTUeV 966 Seite 4", 4, 4, 0)

                        If pdv <= 0.29 Then
                            veral = 1.0
                            GoTo 99
                        End If
                        If pdv > 0.29 And pdv <= 0.8 Then
                            alphaGEM = (0.77897 * pdv ^ 3 - 1.58268 * pdv ^ 2 + 0.67306 * pdv + 0.7489176)
                            veral = alphaGEM / alpha_gas
                            GoTo 99
                        End If
                        If pdv > 0.8 Then
                            '-----------------------------------------------------
                            ' Ermittlung alpha1 strich
                            '------------------------------------------------------
                            alpha_1 = 0.8
                            alpha_1_strich = (0.77897 * alpha_1 ^ 3 - 1.58268 * alpha_1 ^ 2 + 0.67306 * alpha_1 + 0.7489176)

                            '------------------------------------------------------
                            ' Ermittlung alpha2 strich
                            '------------------------------------------------------
                            alpha_2_strich = (2.33691 * alpha_1 ^ 2 - 3.16536 * alpha_1 ^ 1 + 0.67306)
                            Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)

                            veral = alphaGEM / alpha_gas
                            GoTo 99
                        End If

                    ElseIf Trim(skb) = "L" Or Trim(skb) = "M" Or Trim(skb) = "N" Or Trim(skb) = "P" Or Trim(skb) = "Q" Or Trim(skb) = "R" Or Trim(skb) = "T" Then
                        alpha_gas = 0.83
                        alpha_fluess = 0.58

                        Call UTILITYDebugAusgabe(TW, "AlphaGas       [-      ]  : " & UTILITYMyFormat(alpha_gas, 20) & " |VdTUeV 966 Seite 4", 4, 4, 0)
                        Call UTILITYDebugAusgabe(TW, "AlphaFluess    [-      ]  : " & UTILITYMyFormat(alpha_fluess, 20) & " |VdTUeV 966 Seite 4", 4, 4, 0)

                        If pdv <= 0.2 Then
                            veral = 1.0
                            GoTo 99
                        End If
                        If pdv > 0.2 And pdv <= 0.8 Then
                            alphaGEM = 5.035 * pdv ^ 5 - 13.52012 * pdv ^ 4 + 14.0255 * pdv ^ 3 - 7.12155 * pdv ^ 2 + 1.42814 * pdv + 0.7370509
                            veral = alphaGEM / alpha_gas
                            GoTo 99
                        End If
                        If pdv > 0.8 Then
                            '-----------------------------------------------------
                            ' Ermittlung alpha1 strich
                            '------------------------------------------------------
                            alpha_1 = 0.8
                            alpha_1_strich = 5.035 * alpha_1 ^ 5 - 13.52012 * alpha_1 ^ 4 + 14.0255 * alpha_1 ^ 3 - 7.12155 * alpha_1 ^ 2 + 1.42814 * alpha_1 + 0.7370509
                            '------------------------------------------------------
                            ' Ermittlung alpha2 strich
                            '------------------------------------------------------
                            alpha_2_strich = 25.175 * alpha_1 ^ 4 - 54.08048 * alpha_1 ^ 3 + 42.0765 * alpha_1 ^ 2 - 14.2431 * alpha_1 ^ 1 + 1.42814
                            Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)

                            veral = alphaGEM / alpha_gas
                            GoTo 99
                        End If

                    ElseIf Trim(skb) = "T1" Or Trim(skb) = "U" Or Trim(skb) = "V" Or Trim(skb) = "W" Or Trim(skb) = "X" Or Trim(skb) = "Y" Or Trim(skb) = "Z" Then
                        alpha_gas = 0.78
                        alpha_fluess = 0.58
                        koef = {0.926969, 0.801489, -2.445087, 1.4820915}
                        If Math.Round(Global_alpha_gas_ist, 2) = 0.8 Then
                            alpha_gas = 0.8
                            alpha_fluess = 0.58

                            'Polynom-Koeffizienten für SKB = U, V, W, X, Y, Z und alpha_gas = 0.8
                            koef = {0.933839, 0.759522, -2.38396, 1.4450392}

                            Call UTILITYDebugAusgabe(TW, "AlphaGas       [-      ]  : " & UTILITYMyFormat(alpha_gas, 20) & " |VdTUeV 966 Seite 4", 4, 4, 0)
                            Call UTILITYDebugAusgabe(TW, "AlphaFluess    [-      ]  : " & UTILITYMyFormat(alpha_fluess, 20) & " |VdTUeV 966 Seite 4", 4, 4, 0)
                            Call UTILITYDebugAusgabe(TW, "Koeff                     : " & UTILITYMyFormat(alpha_fluess, 20) & " |koef = {0.933839, 0.759522, -2.38396, 1.4450392}", 4, 4, 0)
                        Else
                            Call UTILITYDebugAusgabe(TW, "AlphaGas       [-      ]  : " & UTILITYMyFormat(alpha_gas, 20) & " |VdTUeV 966 Seite 4", 4, 4, 0)
                            Call UTILITYDebugAusgabe(TW, "AlphaFluess    [-      ]  : " & UTILITYMyFormat(alpha_fluess, 20) & " |VdTUeV 966 Seite 4", 4, 4, 0)
                            Call UTILITYDebugAusgabe(TW, "Koeff                     : " & UTILITYMyFormat(alpha_fluess, 20) & " |koef = {0.926969, 0.801489, -2.445087, 1.4820915}", 4, 4, 0)

                        End If

                        If pdv <= 0.23 Then
                            veral = 1.0
                            GoTo 99
                        End If
                        If pdv > 0.23 And pdv <= 0.8 Then
                            veral = Polynom(pdv, koef, 0)

                            GoTo 99
                        End If
                        If pdv > 0.8 Then
                            '-----------------------------------------------------
                            ' Ermittlung alpha1 strich
                            '------------------------------------------------------
                            alpha_1 = 0.8

                            alpha_1_strich = alpha_gas * Polynom(alpha_1, koef, 0)

                            alpha_2_strich = alpha_gas * Polynom(alpha_1, koef, 1)

                            Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)

                            veral = alphaGEM / alpha_gas
                            GoTo 99
                        End If

                    End If
                    GoTo 99

                End If

                If baureihe = "SM " Then
                    If Mid$(skb, 1, 2) = "D1" Then
                        alpha_gas = 0.56
                        alpha_fluess = 0.39

                        If pdv <= 0.35 Then
                            veral = 1.0
                            GoTo 99
                        End If
                        If pdv > 0.35 And pdv <= 0.7 Then
                            alphaGEM = -0.33 * pdv ^ 2 - 0.024 * pdv + 0.608825
                            veral = alphaGEM / alpha_gas
                            GoTo 99
                        End If
                        If pdv > 0.7 Then
                            '-----------------------------------------------------
                            ' Ermittlung alpha1 strich
                            '------------------------------------------------------
                            alpha_1 = 0.7
                            alpha_1_strich = -0.33 * alpha_1 ^ 2 - 0.024 * alpha_1 + 0.608825
                            '------------------------------------------------------
                            ' Ermittlung alpha2 strich
                            '------------------------------------------------------
                            alpha_2_strich = -0.66 * alpha_1 ^ 1 - 0.024
                            Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)

                            veral = alphaGEM / alpha_gas
                            GoTo 99
                        End If

                    ElseIf Mid$(skb, 1, 1) = "D" Then

                    End If
                    GoTo 99
                End If
                '--------------------------------------------------------
                'Für Baureihen SEP
                '--------------------------------------------------------
                If baureihe = "SEP" Then

                    If Trim(skb) = "J1" Or Trim(skb) = "K1" Then
                        alpha_gas = 0.83
                        alpha_fluess = 0.58

                        Call UTILITYDebugAusgabe(TW, "AlphaGas       [-      ]  : " & UTILITYMyFormat(alpha_gas, 20) & " |VdTUeV 966 Seite 4", 4, 4, 0)
                        Call UTILITYDebugAusgabe(TW, "AlphaFluess    [-      ]  : " & UTILITYMyFormat(alpha_fluess, 20) & " |VdTUeV 966 Seite 4", 4, 4, 0)

                        If pdv <= 0.29 Then
                            veral = 1.0
                            GoTo 99
                        End If
                        If pdv > 0.29 And pdv <= 0.8 Then
                            alphaGEM = (0.77897 * pdv ^ 3 - 1.58268 * pdv ^ 2 + 0.67306 * pdv + 0.7489176)
                            veral = alphaGEM / alpha_gas
                            GoTo 99
                        End If

                        If pdv > 0.8 Then
                            '-----------------------------------------------------
                            ' Ermittlung alpha1 strich
                            '------------------------------------------------------
                            alpha_1 = 0.8
                            alpha_1_strich = (0.77897 * alpha_1 ^ 3 - 1.58268 * alpha_1 ^ 2 + 0.67306 * alpha_1 + 0.7489176)
                            '------------------------------------------------------
                            ' Ermittlung alpha2 strich
                            '------------------------------------------------------
                            alpha_2_strich = (2.33691 * alpha_1 ^ 2 - 3.16536 * alpha_1 ^ 1 + 0.67306)
                            Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)

                            veral = alphaGEM / alpha_gas
                            GoTo 99
                        End If

                    ElseIf Trim(skb) = "L" Then
                        alpha_gas = 0.83
                        alpha_fluess = 0.58

                        Call UTILITYDebugAusgabe(TW, "AlphaGas       [-      ]  : " & UTILITYMyFormat(alpha_gas, 20) & " |VdTUeV 966 Seite 4", 4, 4, 0)
                        Call UTILITYDebugAusgabe(TW, "AlphaFluess    [-      ]  : " & UTILITYMyFormat(alpha_fluess, 20) & " |VdTUeV 966 Seite 4", 4, 4, 0)

                        If pdv <= 0.2 Then
                            veral = 1.0
                            GoTo 99
                        End If
                        If pdv > 0.2 And pdv <= 0.8 Then
                            alphaGEM = 5.035 * pdv ^ 5 - 13.52012 * pdv ^ 4 + 14.0255 * pdv ^ 3 - 7.12155 * pdv ^ 2 + 1.42814 * pdv + 0.7370509
                            veral = alphaGEM / alpha_gas
                            GoTo 99
                        End If

                        If pdv > 0.8 Then
                            '-----------------------------------------------------
                            ' Ermittlung alpha1 strich
                            '------------------------------------------------------
                            alpha_1 = 0.8
                            alpha_1_strich = 5.035 * alpha_1 ^ 5 - 13.52012 * alpha_1 ^ 4 + 14.0255 * alpha_1 ^ 3 - 7.12155 * alpha_1 ^ 2 + 1.42814 * alpha_1 + 0.7370509
                            '------------------------------------------------------
                            ' Ermittlung alpha2 strich
                            '------------------------------------------------------
                            alpha_2_strich = 25.175 * alpha_1 ^ 4 - 54.08048 * alpha_1 ^ 3 + 42.0765 * alpha_1 ^ 2 - 14.2431 * alpha_1 ^ 1 + 1.42814
                            Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)

                            veral = alphaGEM / alpha_gas
                            GoTo 99
                        End If

                    ElseIf Trim(skb) = "M" Or Trim(skb) = "N" Or Trim(skb) = "P" Or Trim(skb) = "Q" Or Trim(skb) = "R" Or Trim(skb) = "T" Then
                        alpha_gas = 0.83
                        alpha_fluess = 0.58

                        Call UTILITYDebugAusgabe(TW, "AlphaGas       [-      ]  : " & UTILITYMyFormat(alpha_gas, 20) & " |VdTUeV 966 Seite 4", 4, 4, 0)
                        Call UTILITYDebugAusgabe(TW, "AlphaFluess    [-      ]  : " & UTILITYMyFormat(alpha_fluess, 20) & " |VdTUeV 966 Seite 4", 4, 4, 0)

                        If pdv <= 0.2 Then
                            veral = 1.0
                            GoTo 99
                        End If
                        If pdv > 0.2 And pdv <= 0.8 Then
                            alphaGEM = 5.035 * pdv ^ 5 - 13.52012 * pdv ^ 4 + 14.0255 * pdv ^ 3 - 7.12155 * pdv ^ 2 + 1.42814 * pdv + 0.7370509
                            veral = alphaGEM / alpha_gas
                            GoTo 99
                        End If

                        If pdv > 0.8 Then
                            '-----------------------------------------------------
                            ' Ermittlung alpha1 strich
                            '------------------------------------------------------
                            alpha_1 = 0.8
                            alpha_1_strich = 5.035 * alpha_1 ^ 5 - 13.52012 * alpha_1 ^ 4 + 14.0255 * alpha_1 ^ 3 - 7.12155 * alpha_1 ^ 2 + 1.42814 * alpha_1 + 0.7370509
                            '------------------------------------------------------
                            ' Ermittlung alpha2 strich
                            '------------------------------------------------------
                            alpha_2_strich = 25.175 * alpha_1 ^ 4 - 54.08048 * alpha_1 ^ 3 + 42.0765 * alpha_1 ^ 2 - 14.2431 * alpha_1 ^ 1 + 1.42814
                            Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)

                            veral = alphaGEM / alpha_gas
                            GoTo 99
                        End If

                    End If
                    GoTo 99
                End If

            End If
        End If

        '-----------------------------------------------------------------------
        '-- Baureihe VSE : Alphawert-Abfall nach VdTÜV 519 07.2009 Diagramm 2 + 5
        '-----------------------------------------------------------------------
        Call UTILITYDebugAusgabe(TW, "'-----------------------------------------------------------------------", 4, 4, 0)
        Call UTILITYDebugAusgabe(TW, "'-- Baureihe VSE : Alphawert-Abfall nach VdTÜV 519 07.2009 Diagramm 2 + 5", 4, 4, 0)
        Call UTILITYDebugAusgabe(TW, "'-----------------------------------------------------------------------", 4, 4, 0)

        If Mid$(skb, 1, 3) = "75 " Or Mid$(skb, 1, 3) = "90 " Then

            alpha_gas = 0.75
            alpha_fluess = 0.55

            If pdv <= 0.4 Then
                veral = 1.0
                GoTo 99
            End If
            If pdv > 0.4 And pdv <= 0.85 Then
                alphaGEM = 0.75 - 0.811111111111111 * (pdv - 0.4) ^ 2
                veral = alphaGEM / alpha_gas
                GoTo 99
            End If
            If pdv > 0.85 Then
                '-----------------------------------------------------
                ' Ermittlung alpha1 strich
                '------------------------------------------------------
                alpha_1 = 0.85
                alpha_1_strich = 0.75 - 0.811111111111111 * (alpha_1 - 0.4) ^ 2

                '------------------------------------------------------
                ' Ermittlung alpha2 strich
                '-------------------------------------------------------
                alpha_2_strich = -0.811111111111111 * (2 * alpha_1 - 0.8) ^ 1
                Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)

                veral = alphaGEM / alpha_gas
                GoTo 99
            End If

        End If


        If Mid$(skb, 1, 3) = "A  " Then

            alpha_gas = 0.52
            alpha_fluess = 0.43


            If pdv <= 0.4 Then
                veral = 1.0
                GoTo 99
            End If
            If pdv > 0.4 And pdv <= 0.85 Then
                alphaGEM = 0.52 - 0.5666666666666674 * (pdv - 0.4) ^ 2
                veral = alphaGEM / alpha_gas
                GoTo 99
            End If
            If pdv > 0.85 Then
                '-----------------------------------------------------
                ' Ermittlung alpha1 strich
                '------------------------------------------------------
                alpha_1 = 0.85
                alpha_1_strich = 0.52 - 0.5666666666666674 * (alpha_1 - 0.4) ^ 2

                '------------------------------------------------------
                ' Ermittlung alpha2 strich
                '-------------------------------------------------------
                alpha_2_strich = -0.5666666666666674 * (2 * alpha_1 - 0.8) ^ 1
                Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)

                veral = alphaGEM / alpha_gas
                GoTo 99
            End If

        End If

        If Mid$(skb, 1, 3) = "B  " Then

            alpha_gas = 0.7
            alpha_fluess = 0.5


            If pdv <= 0.4 Then
                veral = 1.0
                GoTo 99
            End If
            If pdv > 0.4 And pdv <= 0.85 Then
                alphaGEM = 0.7 - 0.7555555555555554 * (pdv - 0.4) ^ 2
                veral = alphaGEM / alpha_gas
                GoTo 99
            End If
            If pdv > 0.85 Then
                '-----------------------------------------------------
                ' Ermittlung alpha1 strich
                '------------------------------------------------------
                alpha_1 = 0.85

                alpha_1_strich = 0.7 - 0.7555555555555554 * (alpha_1 - 0.4) ^ 2

                '------------------------------------------------------
                ' Ermittlung alpha2 strich
                '-------------------------------------------------------
                alpha_2_strich = -0.7555555555555554 * (2 * alpha_1 - 0.8) ^ 1
                Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)


                veral = alphaGEM / alpha_gas
                GoTo 99
            End If

        End If


        If Mid$(skb, 1, 3) = "D  " Then

            alpha_gas = 0.62
            alpha_fluess = 0.36


            If pdv <= 0.4 Then
                veral = 1.0
                GoTo 99
            End If
            If pdv > 0.4 And pdv <= 0.85 Then
                alphaGEM = 0.62 - 0.6666666666666664 * (pdv - 0.4) ^ 2
                veral = alphaGEM / alpha_gas
                GoTo 99
            End If
            If pdv > 0.85 Then
                '-----------------------------------------------------
                ' Ermittlung alpha1 strich
                '------------------------------------------------------
                alpha_1 = 0.85
                alpha_1_strich = 0.62 - 0.6666666666666664 * (alpha_1 - 0.4) ^ 2


                '------------------------------------------------------
                ' Ermittlung alpha2 strich
                '-------------------------------------------------------
                alpha_2_strich = -0.6666666666666664 * (2 * alpha_1 - 0.8) ^ 1
                Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)

                veral = alphaGEM / alpha_gas
                GoTo 99
            End If

        End If

        If Mid$(skb, 1, 3) = "AIV" Or Mid$(skb, 1, 3) = "C  " Or Mid$(skb, 1, 3) = "E  " Or Mid$(skb, 1, 3) = "F  " Or
                Mid$(skb, 1, 3) = "G  " Or Mid$(skb, 1, 3) = "H  " Or Mid$(skb, 1, 3) = "J  " Or Mid$(skb, 1, 3) = "K  " Or Mid$(skb, 1, 3) = "L  " Then


            alpha_gas = 0.82
            alpha_fluess = 0.55


            If pdv <= 0.4 Then
                veral = 1.0
                GoTo 99
            End If
            If pdv > 0.4 And pdv <= 0.85 Then
                alphaGEM = 0.82 - 0.8888888888888888 * (pdv - 0.4) ^ 2
                veral = alphaGEM / alpha_gas
                GoTo 99
            End If
            If pdv > 0.85 Then
                '-----------------------------------------------------
                ' Ermittlung alpha1 strich
                '------------------------------------------------------
                alpha_1 = 0.85
                alpha_1_strich = 0.82 - 0.8888888888888888 * (alpha_1 - 0.4) ^ 2

                '------------------------------------------------------
                ' Ermittlung alpha2 strich
                '-------------------------------------------------------
                alpha_2_strich = -0.8888888888888888 * (2 * alpha_1 - 0.8) ^ 1
                Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)

                veral = alphaGEM / alpha_gas
                GoTo 99
            End If

        End If


        If Mid$(skb, 1, 3) = "M  " Or Mid$(skb, 1, 3) = "N  " Or Mid$(skb, 1, 3) = "P  " Then

            alpha_gas = 0.82
            alpha_fluess = 0.55


            If pdv <= 0.3 Then
                veral = 1.0
                GoTo 99
            End If
            If pdv > 0.3 And pdv <= 0.85 Then
                alphaGEM = 0.82 - 0.8125000000000001 * (pdv - 0.3) ^ 2
                veral = alphaGEM / alpha_gas
                GoTo 99
            End If
            If pdv > 0.85 Then
                '-----------------------------------------------------
                ' Ermittlung alpha1 strich
                '------------------------------------------------------
                alpha_1 = 0.85
                alpha_1_strich = 0.82 - 0.8125000000000001 * (alpha_1 - 0.3) ^ 2

                '------------------------------------------------------
                ' Ermittlung alpha2 strich
                '-------------------------------------------------------
                alpha_2_strich = -0.8125000000000001 * (2 * alpha_1 - 0.6) ^ 1
                Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)

                veral = alphaGEM / alpha_gas
                GoTo 99
            End If

        End If


        If Mid$(skb, 1, 3) = "Q  " Or Mid$(skb, 1, 3) = "R  " Then

            alpha_gas = 0.77
            alpha_fluess = 0.55


            If pdv <= 0.4 Then
                veral = 1.0
                GoTo 99
            End If
            If pdv > 0.4 And pdv <= 0.85 Then
                alphaGEM = 0.77 - 0.9444444444444445 * (pdv - 0.4) ^ 2
                veral = alphaGEM / alpha_gas
                GoTo 99
            End If
            If pdv > 0.85 Then
                '-----------------------------------------------------
                ' Ermittlung alpha1 strich
                '------------------------------------------------------
                alpha_1 = 0.85
                alpha_1_strich = 0.77 - 0.9444444444444445 * (alpha_1 - 0.4) ^ 2
                '------------------------------------------------------
                ' Ermittlung alpha2 strich
                '-------------------------------------------------------
                alpha_2_strich = -0.9444444444444445 * (2 * alpha_1 - 0.8) ^ 1
                Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)

                veral = alphaGEM / alpha_gas
                GoTo 99
            End If

        End If


        If Mid$(skb, 1, 3) = "S  " Or Mid$(skb, 1, 3) = "T  " Or Mid$(skb, 1, 3) = "U  " Or
                        Mid$(skb, 1, 3) = "V  " Or Mid$(skb, 1, 3) = "W  " Then


            alpha_gas = 0.74
            alpha_fluess = 0.5


            If pdv <= 0.5 Then
                veral = 1.0
                GoTo 99
            End If
            If pdv > 0.5 And pdv <= 0.85 Then
                alphaGEM = 0.74 - 1.3749999999999991 * (pdv - 0.5) ^ 2
                veral = alphaGEM / alpha_gas
                GoTo 99
            End If
            If pdv > 0.85 Then
                '-----------------------------------------------------
                ' Ermittlung alpha1 strich
                '------------------------------------------------------
                alpha_1 = 0.85
                alpha_1_strich = 0.74 - 1.3749999999999991 * (alpha_1 - 0.5) ^ 2

                '------------------------------------------------------
                ' Ermittlung alpha2 strich
                '-------------------------------------------------------
                alpha_2_strich = -1.3749999999999991 * (2 * alpha_1 - 1) ^ 1
                Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)

                veral = alphaGEM / alpha_gas
                GoTo 99
            End If

        End If


        If Mid$(skb, 1, 3) = "X  " Or Mid$(skb, 1, 3) = "Y  " Or Mid$(skb, 1, 3) = "Z  " Then

            alpha_gas = 0.7
            alpha_fluess = 0.45


            If pdv <= 0.5 Then
                veral = 1.0
                GoTo 99
            End If
            If pdv > 0.5 And pdv <= 0.85 Then
                alphaGEM = 0.7 - 1.299999999999999 * (pdv - 0.5) ^ 2
                veral = alphaGEM / alpha_gas
                GoTo 99
            End If
            If pdv > 0.85 Then
                '-----------------------------------------------------
                ' Ermittlung alpha1 strich
                '------------------------------------------------------
                alpha_1 = 0.85

                alpha_1_strich = 0.7 - 1.299999999999999 * (alpha_1 - 0.5) ^ 2

                '------------------------------------------------------
                ' Ermittlung alpha2 strich
                '-------------------------------------------------------
                alpha_2_strich = -1.299999999999999 * (2 * alpha_1 - 1) ^ 1
                Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)

                veral = alphaGEM / alpha_gas
                GoTo 99
            End If

        End If


        If Mid$(skb, 1, 4) = "EA  " Then

            alpha_gas = 0.44
            alpha_fluess = 0.365


            If pdv <= 0.4 Then
                veral = 1.0
                GoTo 99
            End If
            If pdv > 0.4 And pdv <= 0.85 Then
                alphaGEM = 0.44 - 0.4777777777777778 * (pdv - 0.4) ^ 2
                veral = alphaGEM / alpha_gas
                GoTo 99
            End If
            If pdv > 0.85 Then
                '-----------------------------------------------------
                ' Ermittlung alpha1 strich
                '------------------------------------------------------
                alpha_1 = 0.85

                alpha_1_strich = 0.44 - 0.4777777777777778 * (alpha_1 - 0.4) ^ 2

                '------------------------------------------------------
                ' Ermittlung alpha2 strich
                '-------------------------------------------------------
                alpha_2_strich = -0.4777777777777778 * (2 * alpha_1 - 0.8) ^ 1
                Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)

                veral = alphaGEM / alpha_gas
                GoTo 99
            End If

        End If

        If Mid$(skb, 1, 4) = "FA  " Then

            alpha_gas = 0.68
            alpha_fluess = 0.496


            If pdv <= 0.4 Then
                veral = 1.0
                GoTo 99
            End If
            If pdv > 0.4 And pdv <= 0.85 Then
                alphaGEM = 0.68 - 0.6333333333333342 * (pdv - 0.4) ^ 2
                veral = alphaGEM / alpha_gas
                GoTo 99
            End If
            If pdv > 0.85 Then
                '-----------------------------------------------------
                ' Ermittlung alpha1 strich
                '------------------------------------------------------
                alpha_1 = 0.85

                alpha_1_strich = 0.68 - 0.6333333333333342 * (alpha_1 - 0.4) ^ 2

                '------------------------------------------------------
                ' Ermittlung alpha2 strich
                '-------------------------------------------------------
                alpha_2_strich = -0.6333333333333342 * (2 * alpha_1 - 0.8) ^ 1
                Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)

                veral = alphaGEM / alpha_gas
                GoTo 99
            End If

        End If

        If Mid$(skb, 1, 4) = "GA  " Then

            alpha_gas = 0.61
            alpha_fluess = 0.355


            If pdv <= 0.4 Then
                veral = 1.0
                GoTo 99
            End If
            If pdv > 0.4 And pdv <= 0.85 Then
                alphaGEM = 0.61 - 0.6666666666666664 * (pdv - 0.4) ^ 2
                veral = alphaGEM / alpha_gas
                GoTo 99
            End If
            If pdv > 0.85 Then
                '-----------------------------------------------------
                ' Ermittlung alpha1 strich
                '------------------------------------------------------
                alpha_1 = 0.85
                alpha_1_strich = 0.61 - 0.6666666666666664 * (alpha_1 - 0.4) ^ 2
                '------------------------------------------------------
                ' Ermittlung alpha2 strich
                '-------------------------------------------------------
                alpha_2_strich = -0.6666666666666664 * (2 * alpha_1 - 0.8) ^ 1
                Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)

                veral = alphaGEM / alpha_gas
                GoTo 99
            End If

        End If

        If Mid$(skb, 1, 4) = "EAIV" Or Mid$(skb, 1, 4) = "HA  " Or
            Mid$(skb, 1, 4) = "JA  " Or Mid$(skb, 1, 4) = "KA  " Or Mid$(skb, 1, 4) = "NA  " Then

            alpha_gas = 0.82
            alpha_fluess = 0.55


            If pdv <= 0.4 Then
                veral = 1.0
                GoTo 99
            End If
            If pdv > 0.4 And pdv <= 0.85 Then
                alphaGEM = 0.82 - 0.8888888888888888 * (pdv - 0.4) ^ 2
                veral = alphaGEM / alpha_gas
                GoTo 99
            End If

            If pdv > 0.85 Then
                '-----------------------------------------------------
                ' Ermittlung alpha1 strich
                '------------------------------------------------------
                alpha_1 = 0.85

                alpha_1_strich = 0.82 - 0.8888888888888888 * (alpha_1 - 0.4) ^ 2

                '------------------------------------------------------
                ' Ermittlung alpha2 strich
                '-------------------------------------------------------
                alpha_2_strich = -0.8888888888888888 * (2 * alpha_1 - 0.8) ^ 1
                Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)

                veral = alphaGEM / alpha_gas
                GoTo 99
            End If
        End If

        If Mid$(skb, 1, 4) = "QA  " Then

            alpha_gas = 0.82
            alpha_fluess = 0.55


            If pdv <= 0.3 Then
                veral = 1.0
                GoTo 99
            End If
            If pdv > 0.3 And pdv <= 0.85 Then
                alphaGEM = 0.82 - 0.8125000000000001 * (pdv - 0.3) ^ 2
                veral = alphaGEM / alpha_gas
                GoTo 99
            End If
            If pdv > 0.85 Then
                '-----------------------------------------------------
                ' Ermittlung alpha1 strich
                '------------------------------------------------------
                alpha_1 = 0.85

                alpha_1_strich = 0.82 - 0.8125000000000001 * (alpha_1 - 0.3) ^ 2

                '------------------------------------------------------
                ' Ermittlung alpha2 strich
                '-------------------------------------------------------
                alpha_2_strich = -0.8125000000000001 * (2 * alpha_1 - 0.6) ^ 1
                Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)

                veral = alphaGEM / alpha_gas
                GoTo 99
            End If

        End If

        If Mid$(skb, 1, 4) = "LA  " Then

            alpha_gas = 0.8
            alpha_fluess = 0.55


            If pdv <= 0.4 Then
                veral = 1.0
                GoTo 99
            End If
            If pdv > 0.4 And pdv <= 0.85 Then
                alphaGEM = 0.8 - 0.8888888888888902 * (pdv - 0.4) ^ 2
                veral = alphaGEM / alpha_gas
                GoTo 99
            End If
            If pdv > 0.85 Then
                '-----------------------------------------------------
                ' Ermittlung alpha1 strich
                '------------------------------------------------------
                alpha_1 = 0.85

                alpha_1_strich = 0.8 - 0.8888888888888902 * (alpha_1 - 0.4) ^ 2

                '------------------------------------------------------
                ' Ermittlung alpha2 strich
                '-------------------------------------------------------
                alpha_2_strich = -0.8888888888888902 * (2 * alpha_1 - 0.8) ^ 1
                Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)


                veral = alphaGEM / alpha_gas
                GoTo 99
            End If
        End If

        If Mid$(skb, 1, 4) = "MA  " Then

            alpha_gas = 0.76
            alpha_fluess = 0.504


            If pdv <= 0.4 Then
                veral = 1.0
                GoTo 99
            End If
            If pdv > 0.4 And pdv <= 0.85 Then
                alphaGEM = 0.76 - 0.8333333333333333 * (pdv - 0.4) ^ 2
                veral = alphaGEM / alpha_gas
                GoTo 99
            End If
            If pdv > 0.85 Then
                '-----------------------------------------------------
                ' Ermittlung alpha1 strich
                '------------------------------------------------------
                alpha_1 = 0.85

                alpha_1_strich = 0.76 - 0.8333333333333333 * (alpha_1 - 0.4) ^ 2
                '------------------------------------------------------
                ' Ermittlung alpha2 strich
                '-------------------------------------------------------
                alpha_2_strich = -0.8333333333333333 * (2 * alpha_1 - 0.8) ^ 1
                Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)


                veral = alphaGEM / alpha_gas
                GoTo 99
            End If
        End If

        If Mid$(skb, 1, 4) = "TA  " Then

            alpha_gas = 0.74
            alpha_fluess = 0.5


            If pdv <= 0.5 Then
                veral = 1.0
                GoTo 99
            End If
            If pdv > 0.5 And pdv <= 0.85 Then
                alphaGEM = 0.74 - 1.3749999999999991 * (pdv - 0.5) ^ 2
                veral = alphaGEM / alpha_gas
                GoTo 99
            End If

            If pdv > 0.85 Then
                '-----------------------------------------------------
                ' Ermittlung alpha1 strich
                '------------------------------------------------------
                alpha_1 = 0.85
                alpha_1_strich = 0.74 - 1.3749999999999991 * (alpha_1 - 0.5) ^ 2


                '------------------------------------------------------
                ' Ermittlung alpha2 strich
                '-------------------------------------------------------
                alpha_2_strich = -1.3749999999999991 * (2 * alpha_1 - 1) ^ 1
                Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)


                veral = alphaGEM / alpha_gas
                GoTo 99
            End If
        End If

        If Mid$(skb, 1, 4) = "RA  " Then

            alpha_gas = 0.73
            alpha_fluess = 0.498


            If pdv <= 0.4 Then
                veral = 1.0
                GoTo 99
            End If
            If pdv > 0.4 And pdv <= 0.85 Then
                alphaGEM = 0.73 - 0.8888888888888888 * (pdv - 0.4) ^ 2
                veral = alphaGEM / alpha_gas
                GoTo 99
            End If

            If pdv > 0.85 Then
                '-----------------------------------------------------
                ' Ermittlung alpha1 strich
                '------------------------------------------------------
                alpha_1 = 0.85

                alpha_1_strich = 0.73 - 0.8888888888888888 * (alpha_1 - 0.4) ^ 2
                '------------------------------------------------------
                ' Ermittlung alpha2 strich
                '------------------------------------------------------
                alpha_2_strich = -0.8888888888888888 * (2 * alpha_1 - 0.8) ^ 1
                Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)


                veral = alphaGEM / alpha_gas
                GoTo 99
            End If
        End If

        If Mid$(skb, 1, 4) = "PA  " Then

            alpha_gas = 0.73
            alpha_fluess = 0.481

            If pdv <= 0.3 Then
                veral = 1.0
            ElseIf pdv > 0.3 And pdv <= 0.85 Then
                alphaGEM = 0.73 - 0.71875 * (pdv - 0.3) ^ 2
                veral = alphaGEM / alpha_gas
            ElseIf pdv > 0.85 Then
                '-----------------------------------------------------
                ' Ermittlung alpha1 strich
                '------------------------------------------------------
                alpha_1 = 0.85

                alpha_1_strich = 0.73 - 0.71875 * (alpha_1 - 0.3) ^ 2

                '------------------------------------------------------
                ' Ermittlung alpha2 strich
                '-------------------------------------------------------
                alpha_2_strich = -0.71875 * (2 * alpha_1 - 0.6) ^ 1
                Call BERECHNE(TW, pdv, alpha_1, alpha_1_strich, alpha_2_strich, alpha_fluess, alphaGEM)


                veral = alphaGEM / alpha_gas

            Else
            End If
        End If

99:
        Call UTILITYDebugAusgabe(TW, "veral          [-      ]  : " & UTILITYMyFormat(veral, 20) & " |Alphawert-Abfall", 4, 4, 0)

        Utility_ErrPos = "99:A_VERAL"
    End Sub

#End Region

End Module
