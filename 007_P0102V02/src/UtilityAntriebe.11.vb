' Computes spindle thread data and stem packing friction for actuator calculations, writing every
' input, intermediate value and result as a formula-annotated line to the trace listener.
' GewindeDaten parses a thread designation into nominal diameter, lead and profile. From these it
' derives flank and core diameters, cross-section areas and section moduli, friction angles and
' four lever values for two friction coefficients; the pneumatic type skips the thread parsing and
' uses only dPi. BerechneFST derives a packing friction force from pressure, packing ring
' dimensions, packing material code and mounting code. Both routines overwrite the shared
' Utility_ErrPos at fixed stages and neither calls the other.
Partial Module UtilityAntriebe

    ''' <summary>
    ''' All results leave through the ByRef parameters; Woher, Was, AntriebsTyp and Gewinde are
    ''' ByVal, so the upper-casing below changes only local copies and never the caller's strings.
    ''' </summary>
    Private Sub GewindeDaten(ByVal TW As TextWriterTraceListener, _
                             ByVal Woher As String, ByVal Was As String, _
                             ByVal AntriebsTyp As String, ByVal Gewinde As String, _
                             ByVal dPi As Single, ByVal mygerf As Single, ByVal mygmin As Single, _
                             ByRef Steigung As Single, ByRef dN As Single, _
                             ByRef AN As Single, ByRef WN As Single, _
                             ByRef dK As Single, ByRef AK As Single, ByRef WK As Single, _
                             ByRef HGKerf As Single, ByRef HIKerf As Single, _
                             ByRef HGKmin As Single, ByRef HIKmin As Single)

        ' Marks the current stage in the shared Utility_ErrPos; each later stage overwrites it, so
        ' it only ever holds the last stage reached.
        Utility_ErrPos = "00:GewindeDaten"

        ' Trimming and upper-casing make "p" or " P " select the pneumatic branch just like "P".
        Woher = UCase(Trim(Woher))
        Was = UCase(Trim(Was))
        AntriebsTyp = UCase(Trim(AntriebsTyp))

        ' In VB.NET both a and e are Integer here, and all five numeric names on the next line are
        ' Single; a and e are the 1-based start and end positions passed to Mid.
        Dim a, e As Integer
        Dim dF, AlphaStart, RhoSerf, RhoSmin, Profil As Single
        ' Text0 to Text5 hold the formula text printed beside each value in the log; any not
        ' assigned stay Nothing and print as empty.
        Dim Text0, Text1, Text2, Text3, Text4, Text5 As String

        'Atn sind die Arkustangens in [Bogenmass] nicht in Grad!

        'MUSSHardRaus PNEUMATIK  =  PNEUMATIK  =  PNEUMATIK  =  PNEUMATIK  =  PNEUMATIK  =  PNEUMATIK  =  PNEUMATIK  =  beginn
        If AntriebsTyp = "P" Then
            ' With no thread, both area pairs use the solid circle of dPi, so AK equals AN and WK
            ' equals WN; for dPi = 20 this gives AK = 400 * PI / 4 ≈ 314.16 mm2 and WK = 8000 * PI
            ' / 16 ≈ 1570.8 mm3.
            AK = (dPi ^ 2) * PI / 4 : WK = (dPi ^ 3) * PI / 16
            AN = (dPi ^ 2) * PI / 4 : WN = (dPi ^ 3) * PI / 16

            ' The angle locals and all four lever outputs are zeroed; Steigung, dN and dK are not
            ' assigned in this branch, so they keep whatever the caller passed in.
            AlphaStart = 0 : RhoSerf = 0 : RhoSmin = 0 : HGKerf = 0 : HIKerf = 0 : HGKmin = 0 : HIKmin = 0
            ' The trace block for the pneumatic case is written before the early Exit Sub, because
            ' the common trace block further down is never reached on this path.
            UTILITYDebugAusgabe(TW, "////////////////////////////////////////", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "// Subroutine GewindeDaten            //", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "////////////////////////////////////////", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "Woher                                : " & Woher, 2, 2, 0)
            UTILITYDebugAusgabe(TW, "Was                                  : " & Was, 2, 2, 0)
            UTILITYDebugAusgabe(TW, "AntriebsTyp                          : " & "Pneumatik", 2, 2, 0)

            'MUSSHardRaus Variablen = Variablen = Variablen = Variablen = Variablen = Variablen = Variablen = Variablen = Variablen = beginn
            UTILITYDebugAusgabe(TW, "dPi                      [mm        ]:" & UTILITYMyFormat(dPi, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "mygerf                   [          ]:" & UTILITYMyFormat(mygerf, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "mygmin                   [          ]:" & UTILITYMyFormat(mygmin, 20) & " |", 2, 2, 0)
            'MUSSHardRaus Variablen = Variablen = Variablen = Variablen = Variablen = Variablen = Variablen = Variablen = Variablen = ende

            'MUSSHardRaus Info = Info = Info = Info = Info = Info = Info = Info = Info = Info = Info = Info = Info = Info = Info = Info = Info = Info = beginn
            UTILITYDebugAusgabe(TW, "##################################################################################", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "## Info", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "## Als AntriebsTyp wurde Pneumatik gewaehlt.", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "## Da die Pneumatik kein Gewinde hat gibt es auch den Durchmesser dF und dK nicht.", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "## Als Nenndurchmesser wird dPi (Packungsdurchmesser innen) uebergeben.", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "## Dadurch werden nur die Flaechen und die Widerstaende berechnet.", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "##################################################################################", 2, 2, 0)
            'MUSSHardRaus Info = Info = Info = Info = Info = Info = Info = Info = Info = Info = Info = Info = Info = Info = Info = Info = Info = Info = ende

            'MUSSHardRaus Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = beginn
            UTILITYDebugAusgabe(TW, "dN                       [          ]:" & UTILITYMyFormat(dN, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "Steigung                 [          ]:" & UTILITYMyFormat(Steigung, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "Profil                   [          ]:" & UTILITYMyFormat(Profil, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "dF                       [          ]:" & UTILITYMyFormat(dF, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "dK                       [          ]:" & UTILITYMyFormat(dK, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "Alpha                    [          ]:" & UTILITYMyFormat(AlphaStart, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "RhoSerf                  [          ]:" & UTILITYMyFormat(RhoSerf, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "RhoSmin                  [          ]:" & UTILITYMyFormat(RhoSmin, 20) & " |", 2, 2, 0)

            UTILITYDebugAusgabe(TW, "HGKerf     (Ergebnis)    [mm        ]:" & UTILITYMyFormat(HGKerf, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "HIKerf     (Ergebnis)    [grd       ]:" & UTILITYMyFormat(HIKerf, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "HGKmin     (Ergebnis)    [mm        ]:" & UTILITYMyFormat(HGKmin, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "HIKmin     (Ergebnis)    [grd       ]:" & UTILITYMyFormat(HIKmin, 20) & " |", 2, 2, 0)

            UTILITYDebugAusgabe(TW, "AK         (Ergebnis)    [mm2       ]:" & UTILITYMyFormat(AK, 20) & " |" & "AK = dPi ^ 2 * PI / 4", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "WK         (Ergebnis)    [mm3       ]:" & UTILITYMyFormat(WK, 20) & " |" & "WK = dPi ^ 3 * PI / 16", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "AN         (Ergebnis)    [mm2       ]:" & UTILITYMyFormat(AN, 20) & " |" & "AN = dPi ^ 2 * PI / 4", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "WN         (Ergebnis)    [mm3       ]:" & UTILITYMyFormat(WN, 20) & " |" & "WN = dPi ^ 3 * PI / 16", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "////////////////////////////////////////", 2, 2, 0)
            'MUSSHardRaus Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = ende

            Exit Sub
        End If
        'MUSSHardRaus PNEUMATIK  =  PNEUMATIK  =  PNEUMATIK  =  PNEUMATIK  =  PNEUMATIK  =  PNEUMATIK  =  PNEUMATIK  =  PNEUMATIK  =  ende

        Utility_ErrPos = "01:GewindeDaten"
        ' Upper-casing lets InStr find "X" and "P" even when the caller wrote them in lower case.
        Gewinde = UCase(Gewinde)

        ' Designations starting with "TR" are read as "TR<dN>X<lead>" with an optional
        ' "P<profile>" suffix; anything else falls through to the inch branch.
        If Mid(Gewinde, 1, 2) = "TR" Then

            'Nenndurchmesser auslesen
            a = 3
            ' The nominal diameter is the text between position 3 and the character before "X":
            ' for "TR40X7" InStr returns 5, e = 4 and Mid(Gewinde, 3, 2) = "40". Without an "X", e
            ' becomes -1, Mid gets a negative length and raises an ArgumentException.
            e = InStr(Gewinde, "X") - 1
            ' Val reads leading digits only and returns 0 for text that does not start with a
            ' number.
            dN = Val(Mid(Gewinde, a, (e - a + 1)))


            ' Without a "P" the thread is single-start and the profile equals the lead: "TR40X7"
            ' gives Steigung = Profil = 7.
            If InStr(Gewinde, "P") = 0 Then

                'Steigung auslesen
                a = InStr(Gewinde, "X") + 1
                e = Len(Gewinde)
                Steigung = Val(Mid(Gewinde, a, (e - a + 1)))
                Profil = Steigung


            Else

                'Steigung auslesen
                a = InStr(Gewinde, "X") + 1
                ' With a "P" the lead lies between "X" and "P" and the profile after "P":
                ' "TR40X14P7" has X at 5 and P at 8, so Steigung = Val("14") = 14 and Profil =
                ' Val("7") = 7. The "TR" prefix contains no "P", so the first "P" found is the
                ' separator.
                e = InStr(Gewinde, "P") - 1
                Steigung = Val(Mid(Gewinde, a, (e - a + 1)))

                'Profil auslesen
                a = InStr(Gewinde, "P") + 1
                e = Len(Gewinde)
                Profil = Val(Mid(Gewinde, a, (e - a + 1)))


            End If

            'Flanken Durchmesser aus Nenndurchmesser und Profil berechnen
            dF = dN - Profil / 2
            ' For dN = 40 and Profil = 7 the flank diameter is 40 - 3.5 = 36.5.
            Text0 = "dF = dN - Profil / 2"

            ' The core diameter allowance depends on the profile range: Profil 7 falls into 6 to
            ' 12 and gives dK = 40 - 7 - 1 = 32. A profile outside all three ranges, such as 1,
            ' 5.5, 13 or 48, assigns nothing, so dK keeps the caller's value and Text1 stays
            ' empty.
            If Profil >= 2 And Profil <= 5 Then
                'Kerndurchmesser aus Nenndurchmesser und Profil berechnen
                dK = dN - Profil - 0.5
                Text1 = "dK = dN - Profil - 0.5"
            End If

            If Profil >= 6 And Profil <= 12 Then
                'Kerndurchmesser aus Nenndurchmesser und Profil berechnen
                dK = dN - Profil - 1.0
                Text1 = "dK = dN - Profil - 1.0"
            End If

            If Profil >= 14 And Profil <= 44 Then
                'Kerndurchmesser aus Nenndurchmesser und Profil berechnen
                dK = dN - Profil - 2.0
                Text1 = "dK = dN - Profil - 2.0"
            End If

            'Flächen AK und AN berechnen
            AK = (dK ^ 2) * PI / 4 : WK = (dK ^ 3) * PI / 16
            AN = (dPi ^ 2) * PI / 4 : WN = (dPi ^ 3) * PI / 16

            'Gleitreibwinkel berechnen
            AlphaStart = Math.Atan(Steigung / (dF * PI))
            ' Dividing the friction coefficient by cos 15° accounts for the 30° flank angle of a
            ' trapezoidal thread; mygerf = 0.1 gives Atan(0.1035) ≈ 0.1031 rad. The Double results
            ' are narrowed to Single on assignment.
            RhoSerf = Math.Atan(mygerf / Math.Cos(15 * PI / 180))
            RhoSmin = Math.Atan(mygmin / Math.Cos(15 * PI / 180))

            'Verstellkraefte berechnung
            HGKerf = dF / 2 * Math.Tan(AlphaStart + RhoSerf)
            HIKerf = dF / 2 * Math.Tan(AlphaStart - RhoSerf)
            HGKmin = dF / 2 * Math.Tan(AlphaStart + RhoSmin)
            HIKmin = dF / 2 * Math.Tan(AlphaStart - RhoSmin)

            Text2 = "AK = dK ^ 2 * PI / 4"
            Text3 = "WK = dK ^ 3 * PI / 16"
            Text4 = "AN = dPi ^ 2 * PI / 4"
            Text5 = "WN = dPi ^ 3 * PI / 16"

        Else

            'Nenndurchmesser auslesen
            a = 1
            e = InStr(Gewinde, "X") - 1
            ' The part before "X" is matched only against these exact strings, each mapped to
            ' inches times 25.4; "11/8" gives 28.575 = 1.125 * 25.4, so it stands for 1 1/8 inch.
            ' Any other text leaves dN at the caller's value.
            If Mid(Gewinde, a, (e - a + 1)) = "3/4" Then dN = 19.05
            If Mid(Gewinde, a, (e - a + 1)) = "1" Then dN = 25.4
            If Mid(Gewinde, a, (e - a + 1)) = "11/8" Then dN = 28.575
            If Mid(Gewinde, a, (e - a + 1)) = "11/4" Then dN = 31.75
            If Mid(Gewinde, a, (e - a + 1)) = "13/8" Then dN = 34.925
            If Mid(Gewinde, a, (e - a + 1)) = "15/8" Then dN = 41.275
            If Mid(Gewinde, a, (e - a + 1)) = "13/4" Then dN = 44.45
            If Mid(Gewinde, a, (e - a + 1)) = "2" Then dN = 50.8
            If Mid(Gewinde, a, (e - a + 1)) = "23/8" Then dN = 60.325
            If Mid(Gewinde, a, (e - a + 1)) = "23/4" Then dN = 69.85
            If Mid(Gewinde, a, (e - a + 1)) = "3" Then dN = 76.2
            If Mid(Gewinde, a, (e - a + 1)) = "31/4" Then dN = 82.55

            'Steigung (Profil) auslesen
            a = InStr(Gewinde, "X") + 1
            e = Len(Gewinde)
            ' The number after "X" is treated as threads per inch and turned into a lead in mm:
            ' "2X4" gives dN = 50.8 and Steigung = 25.4 / 4 = 6.35. A count of 0 or non-numeric
            ' text makes Val return 0, and the floating-point division yields Infinity without
            ' raising an exception.
            Steigung = 25.4 / Val(Mid(Gewinde, a, (e - a + 1)))
            Profil = Steigung

            'Flanken Durchmesser aus Nenndurchmesser und Profil berechnen
            dF = dN - Profil / 2
            Text0 = "dF = dN - Profil / 2"

            'Kerndurchmesser aus Nenndurchmesser und Profil berechnen
            dK = dN - Profil - 0.75 * (0.03 * Math.Sqrt(Profil / 25.4) + 0.006 * Math.Sqrt(dN / 25.4))
            Text1 = "dK = dN - Profil - (0.5 * 1.5 * (0.03 * Math.Sqrt(Profil / 25.4) + 0.006 * Math.Sqrt(dN / 25.4)))"

            'Flächen AK und AN berechnen
            AK = (dK ^ 2) * PI / 4 : WK = (dK ^ 3) * PI / 16
            AN = (dPi ^ 2) * PI / 4 : WN = (dPi ^ 3) * PI / 16

            'Gleitreibwinkel berechnen
            AlphaStart = Math.Atan(Steigung / (dF * PI))
            RhoSerf = Math.Atan(mygerf / Math.Cos(15 * PI / 180))
            RhoSmin = Math.Atan(mygmin / Math.Cos(15 * PI / 180))

            'Verstellkraefte berechnung
            HGKerf = dF / 2 * Math.Tan(AlphaStart + RhoSerf)
            HIKerf = dF / 2 * Math.Tan(AlphaStart - RhoSerf)

            HGKmin = dF / 2 * Math.Tan(AlphaStart + RhoSmin)
            HIKmin = dF / 2 * Math.Tan(AlphaStart - RhoSmin)

            Text2 = "AK = dK ^ 2 * PI / 4"
            Text3 = "WK = dK ^ 3 * PI / 16"
            Text4 = "AN = dPi ^ 2 * PI / 4"
            Text5 = "WN = dPi ^ 3 * PI / 16"

        End If


        'MUSSHardRaus AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK beginn
        UTILITYDebugAusgabe(TW, "////////////////////////////////////////", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "// Subroutine GewindeDaten            //", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "////////////////////////////////////////", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "Woher                                : " & Woher, 2, 2, 0)
        UTILITYDebugAusgabe(TW, "Was                                  : " & Was, 2, 2, 0)
        UTILITYDebugAusgabe(TW, "Gewinde                              : " & Gewinde, 2, 2, 0)

        'MUSSHardRaus Variablen = Variablen = Variablen = Variablen = Variablen = Variablen = Variablen = Variablen = Variablen = beginn
        'MUSSHardRaus Uebergabe = Uebergabe = Uebergabe = Uebergabe = Uebergabe = Uebergabe = Uebergabe = Uebergabe = Uebergabe = beginn
        UTILITYDebugAusgabe(TW, "dPi                      [mm        ]:" & UTILITYMyFormat(dPi, 20) & " |", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "mygerf                   [          ]:" & UTILITYMyFormat(mygerf, 20) & " |", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "mygmin                   [          ]:" & UTILITYMyFormat(mygmin, 20) & " |", 2, 2, 0)
        'MUSSHardRaus Uebergabe = Uebergabe = Uebergabe = Uebergabe = Uebergabe = Uebergabe = Uebergabe = Uebergabe = Uebergabe = ende
        'MUSSHardRaus Variablen = Variablen = Variablen = Variablen = Variablen = Variablen = Variablen = Variablen = Variablen = ende

        'MUSSHardRaus Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = beginn
        UTILITYDebugAusgabe(TW, "dN                       [          ]:" & UTILITYMyFormat(dN, 20) & " |", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "Steigung                 [          ]:" & UTILITYMyFormat(Steigung, 20) & " |", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "Profil                   [          ]:" & UTILITYMyFormat(Profil, 20) & " |", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "dF                       [          ]:" & UTILITYMyFormat(dF, 20) & " |" & Text0, 2, 2, 0)
        UTILITYDebugAusgabe(TW, "dK                       [          ]:" & UTILITYMyFormat(dK, 20) & " |" & Text1, 2, 2, 0)
        UTILITYDebugAusgabe(TW, "Alpha                    [          ]:" & UTILITYMyFormat(AlphaStart, 20) & " |" & "Alpha = Math.Atan(Steigung / (dF * PI))", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "RhoSerf                  [          ]:" & UTILITYMyFormat(RhoSerf, 20) & " |" & "RhoSerf = Math.Atan(mygerf / Math.Cos(15 * PI / 180))", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "RhoSmin                  [          ]:" & UTILITYMyFormat(RhoSmin, 20) & " |" & "RhoSmin = Math.Atan(mygmin / Math.Cos(15 * PI / 180))", 2, 2, 0)

        UTILITYDebugAusgabe(TW, "HGKerf     (Ergebnis)    [mm        ]:" & UTILITYMyFormat(HGKerf, 20) & " |" & "HGKerf = dF / 2 * Math.Tan(Alpha + RhoSerf)", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "HIKerf     (Ergebnis)    [grd       ]:" & UTILITYMyFormat(HIKerf, 20) & " |" & "HIKerf = dF / 2 * Math.Tan(Alpha - RhoSerf)", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "HGKmin     (Ergebnis)    [mm        ]:" & UTILITYMyFormat(HGKmin, 20) & " |" & "HGKmin = dF / 2 * Math.Tan(Alpha + RhoSmin)", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "HIKmin     (Ergebnis)    [grd       ]:" & UTILITYMyFormat(HIKmin, 20) & " |" & "HIKmin = dF / 2 * Math.Tan(Alpha - RhoSmin)", 2, 2, 0)

        UTILITYDebugAusgabe(TW, "AK         (Ergebnis)    [mm2       ]:" & UTILITYMyFormat(AK, 20) & " |" & Text2, 2, 2, 0)
        UTILITYDebugAusgabe(TW, "WK         (Ergebnis)    [mm3       ]:" & UTILITYMyFormat(WK, 20) & " |" & Text3, 2, 2, 0)
        UTILITYDebugAusgabe(TW, "AN         (Ergebnis)    [mm2       ]:" & UTILITYMyFormat(AN, 20) & " |" & Text4, 2, 2, 0)
        UTILITYDebugAusgabe(TW, "WN         (Ergebnis)    [mm3       ]:" & UTILITYMyFormat(WN, 20) & " |" & Text5, 2, 2, 0)
        UTILITYDebugAusgabe(TW, "////////////////////////////////////////", 2, 2, 0)
        'MUSSHardRaus Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = ende
        'MUSSHardRaus AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK  ende

    End Sub

    ''' <summary>
    ''' Returns the packing friction force FST in N. Only mounting codes 1 and 2 and material codes
    ''' 1 and 2 set AlphaA and myk; any other code leaves them 0.
    ''' </summary>
    Private Function BerechneFST(ByVal TW As TextWriterTraceListener, _
                                 ByVal Woher As String, ByVal VentilTyp As Integer, ByVal Was As String, _
                                 ByVal pA As Single, ByVal dPi As Single, ByVal dPa As Single, ByVal lP As Single, _
                                 ByVal iPackungsWerkstoff As Integer, ByVal iVerpacken As Integer) As Single

        Utility_ErrPos = "00:BerechneFST"

        'Berechnungsgrundlage nach Bundy

        Woher = UCase(Trim(Woher))
        Was = UCase(Trim(Was))

        Dim FST, perf, FB, myk, AlphaA As Single
        Dim Text1, Text2 As String

        'Einbauart auswerten
        If iVerpacken = 1 Then AlphaA = 1.4    'Montage=Momentabhaengig
        ' With AlphaA = 0, perf is still computed using the factor 0.5, but FST is multiplied by 0
        ' and returns 0.
        If iVerpacken = 2 Then AlphaA = 1.0    'Montage=Wegabhaengig

        'Packungswerkstoff auswerten
        If iPackungsWerkstoff = 1 Then myk = 0.1  'Packungswerkstoff=Grafit
        ' With myk = 0 the exponent is 0, Exp gives 1 and FST becomes 0.
        If iPackungsWerkstoff = 2 Then myk = 0.05 'Packungswerkstoff=PTFE

        Utility_ErrPos = "01:BerechneFST"
        ' perf starts at 0 so that a pA matching none of the tests, which can only be NaN, yields
        ' FB = FST = 0 rather than an old value.
        perf = 0
        ' The three tests run in order and the last true one wins, so pA = 400 first sets the 30
        ' value and then the 35 value. With AlphaA = 1.4 the divisor is 1.2, giving perf ≈ 18.33
        ' for pA = 50, 27.5 for pA = 200 and ≈ 32.08 for pA = 400.
        If pA <= 100 Then perf = 1.1 * 20 / ((1 + AlphaA) / 2) : Text1 = "If pA <= 100 Then perf = 1.1 * 20 / ((1 + AlphaA) / 2)"
        If pA > 100 Then perf = 1.1 * 30 / ((1 + AlphaA) / 2) : Text1 = "If pA > 100 Then perf = 1.1 * 30 / ((1 + AlphaA) / 2)"
        If pA > 350 Then perf = 1.1 * 35 / ((1 + AlphaA) / 2) : Text1 = "If pA > 350 Then perf = 1.1 * 35 / ((1 + AlphaA) / 2)"

        ' FB is the packing ring area times perf; for dPa = 40 and dPi = 20 the area is 1200 * PI
        ' / 4 ≈ 942.48 mm2, so perf 27.5 gives FB ≈ 25918 N.
        FB = ((dPa ^ 2) - (dPi ^ 2)) * PI / 4 * perf
        ' The exponential factor grows with material friction and packing length relative to the
        ' ring width. With myk 0.1, lP 30 and width 20 the exponent is -0.6, so the factor is 1 -
        ' 0.5488 = 0.4512 and FST ≈ 12959 * 0.4512 * 1.4 ≈ 8186 N. With dPa equal to dPi, FB is 0,
        ' so FST is 0.
        FST = FB / 2 * (1 - Math.Exp(-(4 * myk * lP / (dPa - dPi)))) * AlphaA
        Text2 = "FST = FB / 2 * (1 - Math.Exp(-4 * myk * lP / (dPa - dPi))) * AlphaA"

        'MUSSHardRaus AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK beginn
        UTILITYDebugAusgabe(TW, "////////////////////////////////////////", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "// Subroutine BerechneFST             //", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "////////////////////////////////////////", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "Woher                                : " & Woher, 2, 2, 0)
        UTILITYDebugAusgabe(TW, "Was                                  : " & Was, 2, 2, 0)

        'MUSSHardRaus Uebergabe = Uebergabe = Uebergabe = Uebergabe = Uebergabe = Uebergabe = Uebergabe = Uebergabe = Uebergabe = beginn
        UTILITYDebugAusgabe(TW, "pA        (Uebergabe)    [barg      ]:" & UTILITYMyFormat(pA, 20) & " |", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "dPi       (Uebergabe)    [mm        ]:" & UTILITYMyFormat(dPi, 20) & " |", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "dPa       (Uebergabe)    [mm        ]:" & UTILITYMyFormat(dPa, 20) & " |", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "lP        (Uebergabe)    [mm        ]:" & UTILITYMyFormat(lP, 20) & " |", 2, 2, 0)
        ' AlphaA and myk are logged only for codes 1 and 2, so an unknown code leaves no line for
        ' its value in the trace.
        If iVerpacken = 1 Then UTILITYDebugAusgabe(TW, "AlphaA                   [          ]:" & UTILITYMyFormat(AlphaA, 20) & " |" & "Montage=Momentabhaengig", 2, 2, 0)
        If iVerpacken = 2 Then UTILITYDebugAusgabe(TW, "AlphaA                   [          ]:" & UTILITYMyFormat(AlphaA, 20) & " |" & "Montage=Wegabhaengig", 2, 2, 0)
        If iPackungsWerkstoff = 1 Then UTILITYDebugAusgabe(TW, "myk                      [          ]:" & UTILITYMyFormat(myk, 20) & " |" & "Reibwert Packungswerkstoff=Grafit", 2, 2, 0)
        If iPackungsWerkstoff = 2 Then UTILITYDebugAusgabe(TW, "myk                      [          ]:" & UTILITYMyFormat(myk, 20) & " |" & "Reibwert Packungswerkstoff=PTFE", 2, 2, 0)
        'MUSSHardRaus Uebergabe = Uebergabe = Uebergabe = Uebergabe = Uebergabe = Uebergabe = Uebergabe = Uebergabe = Uebergabe = ende

        'MUSSHardRaus Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = beginn
        UTILITYDebugAusgabe(TW, "perf                     [          ]:" & UTILITYMyFormat(perf, 20) & " |" & Text1, 2, 2, 0)
        UTILITYDebugAusgabe(TW, "FB                       [N         ]:" & UTILITYMyFormat(FB, 20) & " |" & "FB = (dPa ^ 2 - dPi ^ 2) * PI / 4 * perf", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "FST        (Ergebnis)    [N         ]:" & UTILITYMyFormat(FST, 20) & " |" & Text2, 2, 2, 0)
        UTILITYDebugAusgabe(TW, "////////////////////////////////////////", 2, 2, 0)
        'MUSSHardRaus Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = Ergebnis = ende
        'MUSSHardRaus AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK AUSDRUCK ende

        Return FST

    End Function

End Module
