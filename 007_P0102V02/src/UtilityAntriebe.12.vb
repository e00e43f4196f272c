' Looks up material strength data for a drive, checks a round rod against buckling, and picks a
' plain handwheel or a handwheel with gearbox whose torques cover the required spindle torques.
' WerkstoffDaten resolves a material number, finds its name in a fixed-column index file and lets
' WaprUtility fill the shared GlobalBufferV2.bau.wstnr1_* fields, from which it returns the values
' named Rp2AT1 and EmoAT1, the same names Knickung takes as inputs. Knickung is pure arithmetic
' with trace output and reports the admissible compressive force through its ByRef argument.
' AuswahlHandrad walks a gearbox data file through the GetriebeSempell readers and stops at the
' first acceptable combination. Each stage writes Utility.Utility_ErrPos so error dialogs can show
' the stage in their title.
Imports System.IO
Partial Module UtilityAntriebe
    ''' <summary>
    ''' Returns 0 on success and a stage code otherwise: 1 index file not found, 2 index read
    ''' failed, 3 no name for the material number, 4 WAPRWDaten reported a known code, 5 an
    ''' exception during the data fill. Each failure shows a critical MsgBox before returning, and
    ''' Rp2AT1 and EmoAT1 are only written once WAPRWDaten has returned a code without a message, so
    ''' callers must check the result before using them.
    ''' </summary>
    Private Function WerkstoffDaten(ByVal Woher As String, ByVal Was As String,
                            ByVal WSTNRS As String, ByVal TA As Single,
                            ByRef Rp2AT1 As Single, ByRef EmoAT1 As Single) As Integer
        Dim RemResult, WAPRRC, WDIN, W1GRUPPE1 As Integer
        Dim W1name, W1WSTNR1, W1KURZBEZ1,
            W1WKNZ1, W1WSTNRS, W1DINKB, W1WTEXT As String
        Dim W1rm20 As Single
        Dim Ret As String
        Dim linie As String

        Utility.Utility_ErrPos = "00:WerkstoffDaten"
        ' Both are normalised to trimmed upper case before being passed on, so callers may pass
        ' mixed case.
        Woher = UCase(Trim(Woher))
        Was = UCase(Trim(Was))

        Utility.Utility_ErrPos = "01:WerkstoffDaten"
        ' RemResult stays 0 unless a stage fails. W1WSTNR1 and the other values handed to
        ' AntriebWerkstoffdaten are what the index scan and WAPRWDaten use afterwards, so that
        ' call has to come first.
        RemResult = 0
        ' neu ab version 2.1.09 25.02.2016
        Call UtilityWerkstoffeIntern.AntriebWerkstoffdaten(Woher, Was, WSTNRS, W1WSTNR1, W1GRUPPE1, W1rm20, WDIN, W1WKNZ1, W1WTEXT)

        Utility.Utility_ErrPos = "02:WerkstoffDaten"
        ' The index file must exist before it is opened; a missing file yields result 1 and the
        ' dialog appends the file path to the text.
        If Utility.UTILITYFindeDatei(Utility.Utility_WerkIDX, "") = False Then
            RemResult = 1
            Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
            Utility.Utility_Meldung = Utility.UDIALOG(0, 51) & Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung & Utility.Utility_WerkIDX
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
            Return RemResult
        End If

        Try

            Utility.Utility_ErrPos = "03:WerkstoffDaten"
            W1name = ""
            ' The index is decoded with the Windows-1252 code page; W1name starts empty so that a
            ' file without a matching line leads to result 3 below.
            Dim WDFile As New StreamReader(Utility.Utility_WerkIDX, System.Text.Encoding.GetEncoding(1252))
            linie = WDFile.ReadLine

            While linie IsNot Nothing
                linie = RTrim(linie)
                ' Fixed-column layout: the key occupies columns 1 to 40 and the name starts at
                ' column 182; Mid returns an empty string when the line is shorter than that, so
                ' such a line contributes no name.
                W1KURZBEZ1 = Mid(linie, 1, 40)
                W1DINKB = Trim(Mid(linie, 182))
                ' The first match wins; later lines with the same key are never read.
                If Trim(W1KURZBEZ1) = Trim(W1WSTNR1) Then
                    W1name = Trim(W1DINKB)
                    Exit While
                End If
                linie = WDFile.ReadLine
            End While

            WDFile.Close()

        Catch ex As Exception
            ' Any read error ends the method with result 2, the full exception text being the
            ' message.
            RemResult = 2
            Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
            Utility.Utility_Meldung = ex.ToString()
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
            Return RemResult
        End Try

        Utility.Utility_ErrPos = "04:WerkstoffDaten"
        ' Reached with an empty name when no line matched or the matching line had nothing from
        ' column 182 on; result 3.
        If Trim(W1name) = "" Then
            RemResult = 3
            Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
            Utility.Utility_Meldung = Utility.WDIALOG(0, 19)
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
            Return RemResult
        End If

        Try

            Utility.Utility_ErrPos = "05:WerkstoffDaten"
            ' Material number and identifier are padded with spaces and cut to exactly 40
            ' characters, e.g. a 6-character number gets 34 trailing spaces and a longer one than
            ' 40 is truncated. The GlobalBufferV2.bau.wstnr1_* fields are handed over for the
            ' material values, two of which are read back below.
            WAPRRC = WaprUtility.WAPRWDaten(W1WTEXT, 0, Mid(W1WSTNR1 & Space(40), 1, 40), W1name, Mid(W1WKNZ1 & Space(40), 1, 40), WDIN, TA, W1rm20, W1GRUPPE1,
                                    GlobalBufferV2.bau.wstnr1_zmat, GlobalBufferV2.bau.wstnr1_zmpt, GlobalBufferV2.bau.wstnr1_zmpt20, GlobalBufferV2.bau.wstnr1_dinkb, GlobalBufferV2.bau.wstnr1_wqull, GlobalBufferV2.bau.wstnr1_asmev, GlobalBufferV2.bau.wstnr1_weart, GlobalBufferV2.bau.wstnr1_awdrp, GlobalBufferV2.bau.wstnr1_awdrm,
                                    GlobalBufferV2.bau.wstnr1_rp2at, GlobalBufferV2.bau.wstnr1_rp2rt, GlobalBufferV2.bau.wstnr1_rp1at, GlobalBufferV2.bau.wstnr1_rp1rt, GlobalBufferV2.bau.wstnr1_rmat, GlobalBufferV2.bau.wstnr1_rmrt, GlobalBufferV2.bau.wstnr1_rpzt, GlobalBufferV2.bau.wstnr1_rpeht, GlobalBufferV2.bau.wstnr1_rmzt, GlobalBufferV2.bau.wstnr1_rmeht, GlobalBufferV2.bau.wstnr1_rmzht,
                                    GlobalBufferV2.bau.wstnr1_sp2at, GlobalBufferV2.bau.wstnr1_sp2rt, GlobalBufferV2.bau.wstnr1_sp1at, GlobalBufferV2.bau.wstnr1_sp1rt, GlobalBufferV2.bau.wstnr1_smat, GlobalBufferV2.bau.wstnr1_smrt, GlobalBufferV2.bau.wstnr1_spzt, GlobalBufferV2.bau.wstnr1_speht, GlobalBufferV2.bau.wstnr1_smzt, GlobalBufferV2.bau.wstnr1_smeht, GlobalBufferV2.bau.wstnr1_smzht,
                                    GlobalBufferV2.bau.wstnr1_sp2pt, GlobalBufferV2.bau.wstnr1_sp1pt,
                                    GlobalBufferV2.bau.wstnr1_emoat, GlobalBufferV2.bau.wstnr1_emort,
                                    GlobalBufferV2.bau.wstnr1_waedd, GlobalBufferV2.bau.wstnr1_waedm, GlobalBufferV2.bau.wstnr1_waelf, GlobalBufferV2.bau.wstnr1_temlf)

            Utility.Utility_ErrPos = "06:WerkstoffDaten"
            Ret = ""
            ' Return codes 1 to 5 each map to a dialog text, 1 and 5 sharing the same one; any
            ' other code, including 0, leaves Ret empty and counts as success.
            If WAPRRC = 1 Then Ret = Utility.WDIALOG(0, 13)
            If WAPRRC = 2 Then Ret = Utility.WDIALOG(0, 17)
            If WAPRRC = 3 Then Ret = Utility.SDIALOG(0, 23)
            If WAPRRC = 4 Then Ret = Utility.WDIALOG(0, 19)
            If WAPRRC = 5 Then Ret = Utility.WDIALOG(0, 13)
            If Ret <> "" Then
                RemResult = 4
                Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
                Utility.Utility_Meldung = Ret
                Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
                Return RemResult
            End If

            ' Only these two values go back to the caller; the other material values stay in the
            ' shared buffer.
            Rp2AT1 = GlobalBufferV2.bau.wstnr1_rp2at
            EmoAT1 = GlobalBufferV2.bau.wstnr1_emoat

        Catch ex As Exception

            ' Result 5; the exception text is appended to whatever Utility_Meldung already holds,
            ' so a message from an earlier call may precede it.
            RemResult = 5
            Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
            Utility.Utility_Meldung = Utility.Utility_Meldung & ex.ToString()
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)

        End Try

        ' Falls through with 0 on success and with 5 after a caught exception.
        Return RemResult

    End Function

    ''' <summary>
    ''' Computes the admissible axial compressive force Fdzul for a round section of outer diameter
    ''' da and inner diameter di with length l0, returning it through Fdzul; the function value
    ''' itself is always 0. Was = "LKO" only changes the trace labels, the arithmetic is identical
    ''' for both cases, so the caller decides which material values to pass.
    ''' </summary>
    Private Function Knickung(ByVal TW As System.Diagnostics.TextWriterTraceListener, ByVal Woher As String, ByVal AntriebsTyp As String, ByVal Was As String, ByVal da As Single, ByVal di As Single, ByVal l0 As Single, ByVal EF As Single, ByVal Rp2AT1 As Single, ByVal EmoAT1 As Single,
                                  ByRef Fdzul As Single) As Object

        Dim A, THM, THH, lK, Lambda, Lambda0, Faktor, Spdmax, serf, Spdzul As Single
        Dim Spdmax20, serf20, Spdzul20, SpdmaxLambda0, serfLambda0, SpdzulLambda0 As Single
        Dim sDimension As String

        Utility.Utility_ErrPos = "01:Knickung"
        Woher = UCase(Trim(Woher))
        AntriebsTyp = UCase(Trim(AntriebsTyp))
        Was = UCase(Trim(Was))

        Knickung = 0

        ' Euler case EF 1 to 4 sets the buckling length factor 2.0, 1.0, 0.7 or 0.5; any other
        ' value leaves 0, which makes lK and Lambda 0 and so lands in the no-buckling branch.
        Faktor = 0
        If EF = 1 Then Faktor = 2.0
        If EF = 2 Then Faktor = 1.0
        If EF = 3 Then Faktor = 0.7
        If EF = 4 Then Faktor = 0.5

        ' sDimension is only set for an empty type or "P"; other types log an empty description.
        If AntriebsTyp = "" Then sDimension = "da = Kerndurchmesser dk"
        If AntriebsTyp = "P" Then sDimension = "da =  Packungsdurchmesser Innen dPi"

        ' Trace output goes to TW through UTILITYDebugAusgabe and does not influence the result.
        Utility.UTILITYDebugAusgabe(TW, "////////////////////////////////////////", 2, 2, 0)
        Utility.UTILITYDebugAusgabe(TW, "// Subroutine Knickung                //", 2, 2, 0)
        Utility.UTILITYDebugAusgabe(TW, "////////////////////////////////////////", 2, 2, 0)

        Utility.UTILITYDebugAusgabe(TW, "Woher                                : " & Woher, 2, 2, 0)
        If Was = "LKO" Then '50% Werkstoffwert
            Utility.UTILITYDebugAusgabe(TW, "Was                                  : " & Was & " (Berechne Knickung OBEN)", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "da        (Uebergabe)    [mm        ]:" & Utility.UTILITYMyFormat(da, 20) & " |" & sDimension, 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "di        (Uebergabe)    [mm        ]:" & Utility.UTILITYMyFormat(di, 20) & " |di = 0 , wird immer als 0 (Null) uebergeben", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "l0        (Uebergabe)    [mm        ]:" & Utility.UTILITYMyFormat(l0, 20) & " |l0 = Knicklaenge oben lko", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "Eulerfall (Uebergabe)    [          ]:" & Utility.UTILITYMyFormat(EF, 20) & " |", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "    Faktor               [          ]:" & Utility.UTILITYMyFormat(Faktor, 20) & " |Faktor ergibt sich aus dem Eulerfall", 2, 2, 0)

            Utility.UTILITYDebugAusgabe(TW, "Rp2AT1    (Uebergabe)    [MPa       ]:" & Utility.UTILITYMyFormat(Rp2AT1, 20) & " |50% Werkstoffwert", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "EmoAT1    (Uebergabe)    [MPa       ]:" & Utility.UTILITYMyFormat(EmoAT1, 20) & " |50% Werkstoffwert", 2, 2, 0)
        Else ' UNTEN
            Utility.UTILITYDebugAusgabe(TW, "Was                                  : " & Was & " (Berechne Knickung UNTEN)", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "da        (Uebergabe)    [mm        ]:" & Utility.UTILITYMyFormat(da, 20) & " |da = Packungsdurchmesser Innen dPi", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "di        (Uebergabe)    [mm        ]:" & Utility.UTILITYMyFormat(di, 20) & " |di = 0 , wird immer als 0 (Null) uebergeben", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "l0        (Uebergabe)    [mm        ]:" & Utility.UTILITYMyFormat(l0, 20) & " |l0 = Knicklaenge unten lku", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "Eulerfall (Uebergabe)    [          ]:" & Utility.UTILITYMyFormat(EF, 20) & " |", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "    Faktor               [          ]:" & Utility.UTILITYMyFormat(Faktor, 20) & " |Faktor ergibt sich aus dem Eulerfall", 2, 2, 0)

            Utility.UTILITYDebugAusgabe(TW, "Rp2AT1    (Uebergabe)    [MPa       ]:" & Utility.UTILITYMyFormat(Rp2AT1, 20) & " |100% Werkstoffwert", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "EmoAT1    (Uebergabe)    [MPa       ]:" & Utility.UTILITYMyFormat(EmoAT1, 20) & " |100% Werkstoffwert", 2, 2, 0)
        End If

        Utility.Utility_ErrPos = "02:Knickung"

        ' A is the annulus area, THM the second moment of area and THH the radius of gyration
        ' sqrt(THM / A), which for a solid bar is da / 4. Example: da = 20, di = 0 gives A ≈
        ' 314.16, THM ≈ 7853.98 and THH = 5. If da equals di, A is 0, THH and Lambda become NaN,
        ' no branch below matches and Fdzul keeps the value it came in with.
        A = CSng(Math.PI) / 4 * (da ^ 2 - di ^ 2)
        THM = CSng(Math.PI) / 64 * (da ^ 4 - di ^ 4)
        THH = Math.Sqrt(THM / A)
        ' Slenderness Lambda = lK / THH; with l0 = 500 and EF = 2 the example gives lK = 500 and
        ' Lambda = 100.
        lK = l0 * Faktor
        Lambda = lK / THH
        ' Lambda0 is the slenderness at which the Euler stress equals 0.9 * Rp2AT1; the factor
        ' 1000 brings EmoAT1 onto the scale of Rp2AT1. With Rp2AT1 = 200 and EmoAT1 = 200 it is pi
        ' * sqrt(200000 / 180) ≈ 104.72.
        Lambda0 = CSng(Math.PI) * Math.Sqrt((EmoAT1 * 1000) / (0.9 * Rp2AT1))

        Utility.UTILITYDebugAusgabe(TW, "A                        [mm2       ]:" & Utility.UTILITYMyFormat(A, 20) & " |A = PI / 4 * (da ^ 2 - di ^ 2)", 2, 2, 0)
        Utility.UTILITYDebugAusgabe(TW, "THM                      [          ]:" & Utility.UTILITYMyFormat(THM, 20) & " |THM = PI / 64 * (da ^ 4 - di ^ 4)", 2, 2, 0)
        Utility.UTILITYDebugAusgabe(TW, "THH                      [          ]:" & Utility.UTILITYMyFormat(THH, 20) & " |THH = Math.Sqrt(THM / A)", 2, 2, 0)
        Utility.UTILITYDebugAusgabe(TW, "lK                       [mm        ]:" & Utility.UTILITYMyFormat(lK, 20) & " |lK = l0 * Faktor", 2, 2, 0)
        Utility.UTILITYDebugAusgabe(TW, "Lambda                   [          ]:" & Utility.UTILITYMyFormat(Lambda, 20) & " |Lambda = lK / THH", 2, 2, 0)
        Utility.UTILITYDebugAusgabe(TW, "Lambda0                  [          ]:" & Utility.UTILITYMyFormat(Lambda0, 20) & " |Lambda0 = PI * Math.Sqrt((EmoAT1 * 1000) / (0.9 * Rp2AT1))", 2, 2, 0)

        Utility.Utility_ErrPos = "03:Knickung"

        ' Up to Lambda 20 no buckling is assumed: the allowed stress is Rp2AT1 with safety factor
        ' 1.5.
        If Lambda <= 20 Then
            Spdmax = Rp2AT1
            serf = 1.5
            Spdzul = Spdmax / serf
            Fdzul = Spdzul * A

            Utility.UTILITYDebugAusgabe(TW, "Spdmax                   [          ]:" & Utility.UTILITYMyFormat(Spdmax, 20) & " |Spdmax = Rp2AT1", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "serf                     [          ]:" & Utility.UTILITYMyFormat(serf, 20) & " |", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "Spdzul                   [          ]:" & Utility.UTILITYMyFormat(Spdzul, 20) & " |Spdzul = Spdmax / serf", 2, 2, 0)
        ElseIf Lambda > 20 And Lambda < Lambda0 Then
            Spdmax20 = Rp2AT1
            serf20 = 1.5
            Spdzul20 = Spdmax20 / serf20
            SpdmaxLambda0 = (CSng(Math.PI) ^ 2 * (EmoAT1 * 1000)) / (Lambda0 ^ 2)
            serfLambda0 = 3.0
            SpdzulLambda0 = SpdmaxLambda0 / serfLambda0
            Spdzul = Spdzul20 + ((SpdzulLambda0 - Spdzul20) / (Lambda0 - 20) * (Lambda - 20))
            Fdzul = Spdzul * A

            Utility.UTILITYDebugAusgabe(TW, "Spdmax20                 [          ]:" & Utility.UTILITYMyFormat(Spdmax20, 20) & " |Spdmax20 = Rp2AT1", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "serf20                   [          ]:" & Utility.UTILITYMyFormat(serf20, 20) & " |", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "Spdzul20                 [          ]:" & Utility.UTILITYMyFormat(Spdzul20, 20) & " |Spdzul20 = Spdmax20 / serf20", 2, 2, 0)

            Utility.UTILITYDebugAusgabe(TW, "SpdmaxLambda0            [          ]:" & Utility.UTILITYMyFormat(SpdmaxLambda0, 20) & " |SpdmaxLambda0 = PI ^ 2 * (EmoAT1 * 1000) / Lambda0 ^ 2", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "serfLambda0              [          ]:" & Utility.UTILITYMyFormat(serfLambda0, 20) & " |", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "SpdzulLambda0            [          ]:" & Utility.UTILITYMyFormat(SpdzulLambda0, 20) & " |SpdzulLambda0 = SpdmaxLambda0 / serfLambda0", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "Spdzul                   [          ]:" & Utility.UTILITYMyFormat(Spdzul, 20) & " |Spdzul = Spdzul20 + (SpdzulLambda0 - Spdzul20) / (Lambda0 - 20) * (Lambda - 20)", 2, 2, 0)
        ElseIf Lambda >= Lambda0 Then
            Spdmax = (CSng(Math.PI) ^ 2 * (EmoAT1 * 1000)) / (Lambda ^ 2)
            serf = 3.0
            Spdzul = Spdmax / serf
            Fdzul = Spdzul * A

            Utility.UTILITYDebugAusgabe(TW, "Spdmax                   [          ]:" & Utility.UTILITYMyFormat(Spdmax, 20) & " |Spdmax = PI ^ 2 * (EmoAT1 * 1000) / Lambda ^ 2", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "serf                     [          ]:" & Utility.UTILITYMyFormat(serf, 20) & " |", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "Spdzul                   [          ]:" & Utility.UTILITYMyFormat(Spdzul, 20) & " |Spdzul = Spdmax / serf", 2, 2, 0)
        End If

        ' Only the label of the logged result differs between the upper and lower case.
        If Was = "LKO" Then
            Utility.UTILITYDebugAusgabe(TW, "Fdzul50    (Ergebnis)    [N         ]:" & Utility.UTILITYMyFormat(Fdzul, 20) & " |Fdzul50 = Spdzul * A", 2, 2, 0)
        Else
            Utility.UTILITYDebugAusgabe(TW, "Fdzul100   (Ergebnis)    [N         ]:" & Utility.UTILITYMyFormat(Fdzul, 20) & " |Fdzul100 = Spdzul * A", 2, 2, 0)
        End If

        Utility.UTILITYDebugAusgabe(TW, "////////////////////////////////////////", 2, 2, 0)
    End Function

    ''' <summary>
    ''' Chooses a handwheel drive and reports it through the ByRef outputs; the function value is
    ''' always 0. A plain handwheel of diameter AHandrad is tried first, then gearbox records from
    ''' GDADatei, the first fitting combination ending the search. If nothing fits, AntriebVorhanden
    ''' and GetriebeVorhanden stay as the caller passed them.
    ''' </summary>
    Private Function AuswahlHandrad(ByVal Woher As String, ByVal Was As String, ByVal GDADatei As String,
                                    ByVal AntriebOpt1ItemIndex As Integer, ByVal FHmax As Single,
                                    ByVal GetriebeItemIndex As Integer, ByVal GetriebeOpt1ItemIndex As Integer, ByVal AnschlussformText As String, ByVal MomentToleranz As Single, ByVal AHandrad As Single,
                                    ByVal AnschlussArmatur() As String, ByVal dDurch As Single,
                                    ByVal MSerfSpindel As Single, ByVal MSerfSpindelHub As Single, ByVal MSerfSpindelSitz As Single,
                                    ByVal MOerfSpindel As Single, ByVal MOerfSpindelHub As Single, ByVal MOerfSpindelSitz As Single,
                                    ByRef DMeldung() As String, ByRef EMeldung() As String, ByRef MeldungNummer() As Integer,
                                    ByRef AntriebVorhanden As Integer, ByRef GetriebeVorhanden As Integer, ByRef dHandrad As Single,
                                    ByRef FHzul As Single, ByRef FHvorh As Single, ByRef GetriebeTyp As String, ByRef Uebersetzung As Single,
                                    ByRef AnschlussArmatur1 As String, ByRef AnschlussAntrieb1 As String,
                                    ByRef AntriebIndex As Integer, ByRef GetriebeIndex As Integer) As Object

        Dim ERROR_Text As String
        Dim GDAFile As Integer
        Dim FHalsDummy, FHalsHandrad, FHalsVierkantantrieb, UebersetzungTYP As Single
        Dim GetriebeKennwert, dHandradGetriebe, UebersetzungAufKegelradpaarMulti As Single
        Dim GetriebeartenWerte(2), GetriebeartenText(5) As String
        Dim UebersetzungWerte(5) As Single
        Dim i, j, k As Integer
        Dim M1vorh, M2vorh, M1zul, M2zul, dKA2min As Single

        Utility.Utility_ErrPos = "01:AuswahlHandrad"
        Woher = UCase(Trim(Woher))
        Was = UCase(Trim(Was))

        AuswahlHandrad = 0

        ' M1zul takes the larger of the two ...Hub values and M2zul the larger of the two ...Sitz
        ' values; dKA2min, the larger of the two spindle values, is the threshold a gearbox's
        ' FHalsVierkantantrieb must exceed.
        M1zul = System.Math.Max(MSerfSpindelHub, MOerfSpindelHub)
        M2zul = System.Math.Max(MSerfSpindelSitz, MOerfSpindelSitz)
        dKA2min = System.Math.Max(MOerfSpindel, MSerfSpindel)

        Utility.Utility_ErrPos = "02:AuswahlHandrad"
        ' The plain handwheel is only tried when no gearbox is chosen or the gearbox option is 0.
        ' HandradKraft yields M1vorh, M2vorh and FHalsHandrad for the wheel; both torques must
        ' reach MomentToleranz times the required ones.
        If (GetriebeItemIndex = 0) Or (GetriebeItemIndex > 0 And GetriebeOpt1ItemIndex = 0) Then
            Call HandradKraft(Woher, Was, AntriebOpt1ItemIndex, FHmax, AHandrad, FHalsDummy, FHalsHandrad, M1vorh, M2vorh)
            If (M1vorh >= (MomentToleranz * M1zul)) And (M2vorh >= (MomentToleranz * M2zul)) Then
                dHandrad = AHandrad
                FHzul = FHalsHandrad
                ' FHvorh scales the force by the ratio of required to available seat torque and is
                ' capped at FHzul, since with MomentToleranz below 1 the ratio can exceed 1.
                ' Example: M2zul = 100, M2vorh = 95, FHalsHandrad = 400 gives 421, cut to 400;
                ' M2vorh = 200 gives 200.
                FHvorh = M2zul / M2vorh * FHalsHandrad
                If FHvorh > FHzul Then FHvorh = FHzul
                ' A fitting plain handwheel skips the gearbox search and leaves both connection
                ' outputs empty.
                AnschlussArmatur1 = ""
                AnschlussAntrieb1 = ""
                AntriebVorhanden = 1
                GoTo EndOfProc
            End If
        End If

        Utility.Utility_ErrPos = "03:AuswahlHandrad"
        If GetriebeItemIndex > 0 Then
            GetriebeIndex = 0
            ' The loop passes this same handle to the reader on every pass and ends only when the
            ' reader returns "ERROR" or "EOF" or a record fits.
            GDAFile = FreeFile()
            FileOpen(GDAFile, GDADatei, OpenMode.Input, OpenAccess.Read, OpenShare.Shared, -1)
            Do
                ' GetriebeItemIndex 1 and 2 select the GetriebeSempellST and GetriebeSempellKG
                ' readers; any other value leaves the search without a result.
                If (GetriebeItemIndex = 1) Then
                    Call GetriebeSempellST(Woher, Was, ERROR_Text, GDAFile, GetriebeTyp, UebersetzungTYP, GetriebeKennwert, FHalsVierkantantrieb, dHandradGetriebe, GetriebeartenWerte, GetriebeartenText, UebersetzungWerte, UebersetzungAufKegelradpaarMulti, GetriebeIndex)
                    Utility.Utility_ErrPos = "04:AuswahlHandrad"
                ElseIf GetriebeItemIndex = 2 Then
                    Call GetriebeSempellKG(Woher, Was, ERROR_Text, GDAFile, GetriebeTyp, UebersetzungTYP, GetriebeKennwert, FHalsVierkantantrieb, dHandradGetriebe, GetriebeartenWerte, GetriebeartenText, UebersetzungWerte, UebersetzungAufKegelradpaarMulti, GetriebeIndex)
                    Utility.Utility_ErrPos = "05:AuswahlHandrad"
                Else
                    GoTo EndOfProc
                End If
                Utility.Utility_ErrPos = "06:AuswahlHandrad"
                ' Only a record read with "READOK" is checked. Its FHalsVierkantantrieb must
                ' exceed dKA2min, and the handwheel torques for the gearbox wheel diameter,
                ' multiplied by UebersetzungTYP and UebersetzungAufKegelradpaarMulti, must
                ' strictly exceed MomentToleranz times M1zul and M2zul, unlike the plain-wheel
                ' test, which accepts equality.
                If ERROR_Text = "READOK" Then
                    If FHalsVierkantantrieb > dKA2min Then
                        Call HandradKraft(Woher, Was, AntriebOpt1ItemIndex, FHmax, dHandradGetriebe, FHalsDummy, FHalsHandrad, M1vorh, M2vorh)
                        Uebersetzung = UebersetzungTYP
                        If (M1vorh * Uebersetzung * UebersetzungAufKegelradpaarMulti) > (MomentToleranz * M1zul) And (M2vorh * Uebersetzung * UebersetzungAufKegelradpaarMulti) > (MomentToleranz * M2zul) Then
                            ' Gearbox entries k and armature connections j are paired: their first
                            ' 6 characters must agree, character 15 of the connection must equal
                            ' the first character of AnschlussformText, and UebersetzungWerte(k),
                            ' indexed in step with GetriebeartenText, must be at least dDurch.
                            For k = LBound(GetriebeartenText) To UBound(GetriebeartenText)
                                For j = LBound(AnschlussArmatur) To UBound(AnschlussArmatur)
                                    Dim sA1, sA2, sA3, sA4, sA5 As String
                                    sA1 = Mid(GetriebeartenText(k), 1, 6)
                                    sA2 = Mid(AnschlussArmatur(j), 1, 6)
                                    sA3 = Mid(AnschlussArmatur(j), 15, 1)
                                    sA4 = Mid(AnschlussformText, 1, 1)
                                    sA5 = Mid(AnschlussArmatur(j), 14, 2)
                                    If (sA1 = sA2) And (sA3 = sA4) Then
                                        If UebersetzungWerte(k) >= dDurch Then
                                            ' When characters 14 and 15 of the connection are both
                                            ' non-blank, they are handed to UTILITYStringReplace
                                            ' with the ".." pattern and GetriebeTyp.
                                            If Len(Trim(sA5)) = 2 Then
                                                If (GetriebeItemIndex = 1) Or (GetriebeItemIndex = 2) Then
                                                    Dim sA6 As String = Mid(AnschlussArmatur(j), 14, 2)
                                                    Utility.UTILITYStringReplace("..", sA6, GetriebeTyp)
                                                End If
                                            End If
                                            dHandrad = dHandradGetriebe
                                            FHzul = FHalsHandrad
                                            ' Same force scaling and cap as for the plain wheel,
                                            ' but the available seat torque includes both gear
                                            ' factors.
                                            FHvorh = M2zul / (M2vorh * Uebersetzung * UebersetzungAufKegelradpaarMulti) * FHalsHandrad
                                            If FHvorh > FHzul Then FHvorh = FHzul
                                            AnschlussArmatur1 = AnschlussArmatur(j)
                                            ' The chosen connection and the message arrays go to
                                            ' KontrolleAnschlussArmatur before the match is
                                            ' reported.
                                            Call KontrolleAnschlussArmatur(Woher, Was, AnschlussArmatur1, DMeldung, EMeldung, MeldungNummer)
                                            AntriebVorhanden = 1
                                            GetriebeVorhanden = 1
                                            ' The first matching pair ends both For loops and the
                                            ' Do loop.
                                            GoTo Continueloop20
                                        End If
                                    End If
                                Next
                            Next
                        End If
                    End If
                End If
                ' Any other reader result, or a "READOK" record that does not fit, makes the loop
                ' call the reader again.
                If ERROR_Text = "ERROR" Then GoTo Continueloop20
                If ERROR_Text = "EOF" Then GoTo Continueloop20
            Loop
        End If
        Utility.Utility_ErrPos = "98:AuswahlHandrad"

' Continueloop20 and EndOfProc lead to the same cleanup, so leaving the loop and the early exits
' end the same way.
Continueloop20:

EndOfProc:
        Utility.Utility_ErrPos = "99:AuswahlHandrad"
        ' Errors from FileClose are discarded, so reaching this point without the gearbox file
        ' having been opened, as on the plain-wheel path, does not stop the method.
        Try
            FileClose(GDAFile)
        Catch ex As Exception
        End Try

    End Function

End Module
