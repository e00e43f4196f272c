' Computes dimensionless correction factors for relief-valve sizing: a viscosity factor for
' liquids, back-pressure factors for bellows valves (one for liquids, one for gases and vapours),
' and the Napier-equation factor, which depends on the rule set named in regelwerk. Each routine
' takes its inputs by value and writes one factor through a ByRef argument. It then logs the
' inputs, intermediate values and chosen branch to the TextWriterTraceListener through
' UTILITYDebugAusgabe; A_KN skips this log when regelwerk matches none of its prefixes. Every
' routine first sets the shared global Utility_ErrPos to its own entry marker. The routines do not
' call one another and need no particular calling order.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Partial Module BerechnenAllgemein

    ' *** Meldung für DruckInfoText_PE ***


    Public Sub A_KV(ByVal TW As TextWriterTraceListener, ByVal qm As Single, ByVal rho_fluess As Single, ByVal g_fluess As Single, ByVal visko As Single, ByVal a0_zoll As Single, ByRef Kv As Single) ' V3.4.0 20.03.08
        ' Unterprogramm A_KV
        ' Berechnung von Viskositaets-Korrekturfaktor KV (alte Version ohne verschiedene Verfahren)
        ' Übergabeparameter
        ' Rückgabeparameter Kv
        ' Lokale Parameter
        ' Debugdatei
        Utility_ErrPos = "01:A_KV"
        ' r is assigned only in the viscous branch, so the trace tests visko again before printing
        ' it. Kv is the reciprocal of 0.9935 + 2.878/√r + 342.75/r^1.5, so it falls toward 0 as r
        ' shrinks; with qm = 0, r is 0, the sum becomes infinite in Double arithmetic and Kv comes
        ' out 0.
        Dim qv, r As Single

        ' Pruefen ob Viskositaet=0
        If visko = 0 Then
            ' --------------------------------------------------------------------------
            Kv = 1
            ' --------------------------------------------------------------------------
        Else
            ' --------------------------------------------------------------------------
            ' Qv-Volumenstrom [m3/h]
            qv = qm / (0.003785F * rho_fluess / 60)

            ' Reynoldzahl
            r = qv * (2800 * g_fluess) / (visko * System.Math.Sqrt(a0_zoll))

            ' Viskositaets-Korrekturfaktor
            Kv = (0.9935 + 2.878 / System.Math.Pow(r, 0.5) + 342.75 / System.Math.Pow(r, 1.5)) ^ -1

            ' Pruefung ob Kv=1
            If r > 10000 Then
                ' Above a Reynolds number of 10000 the correlation is replaced by 1. Example: at r
                ' = 10000 the sum is 0.9935 + 2.878/100 + 342.75/1000000 ≈ 1.0226, so Kv ≈ 0.978
                ' just below the cut-off and jumps to 1 above it.
                Kv = 1
            End If
        End If

        ' Debugausgabe
        ' -------------------------------------------------------------------------------------------------------------------------------------
        Call UTILITYDebugAusgabe(TW, "Subroutine A_KV", 3, 3, 0)
        ' The trace repeats the branch tests of the calculation, so each logged line matches the
        ' path actually taken.
        If visko = 0 Then
            Call UTILITYDebugAusgabe(TW, "kv              [-        ] : " & UTILITYMyFormat(Kv, 20) & " |If visko = 0 Then Kv = 1 (Kv=Viskositaets-Korrekturfaktor)", 4, 4, 0)
        Else
            Call UTILITYDebugAusgabe(TW, "R               [-        ] : " & UTILITYMyFormat(r, 20) & " |(R=Reynoldzahl)", 4, 4, 0)
            Call UTILITYDebugAusgabe(TW, "Kv              [-        ] : " & UTILITYMyFormat(Kv, 20) & " |(Kv=Viskositaets-Korrekturfaktor)", 4, 4, 0)
            If r > 10000 Then
                Call UTILITYDebugAusgabe(TW, "Kv              [-        ] : " & UTILITYMyFormat(Kv, 20) & " |If r > 10000 Then Kv = 1 (Kv=Viskositaets-Korrekturfaktor)", 4, 4, 0)
            End If
            ' -------------------------------------------------------------------------------------------------------------------------------------
        End If
        ' Marks completion in the shared position marker; it is reached only if nothing above
        ' threw.
        Utility_ErrPos = "99:A_KV"
    End Sub
    ''' <summary>
    ''' Returns in kw the liquid back-pressure factor. It differs from 1 only when ihaubetyp is 3
    ''' and db is at least 10 %, and then follows a line that drops by 0.01 per percentage point,
    ''' clamped to the range 0 to 1.
    ''' </summary>
    Public Sub A_KW(ByVal TW As TextWriterTraceListener, ByVal ihaubetyp As Single, ByVal pansprech As Single, ByVal pa As Single, ByRef kw As Single)
        ' API RP520 Seite 69 und 70

        ' Unterprogramm A_KW
        ' Berechnung von Korrekturfaktor Kw fuer Gegendruck bei Fluessigkeiten (nur fuer Ventile mit Faltenbalg)
        ' Uebergabeparameter
        ' Rückgabeparameter
        ' Lokale Parameter
        ' Debugdatei
        Utility_ErrPos = "01:A_KW"
        ' db is the back pressure as a percentage of the set pressure, with 1 subtracted from each
        ' absolute value; pansprech equal to 1 makes the divisor zero. Example: pa = 3, pansprech
        ' = 11 gives db = 2 / 10 * 100 = 20.
        Dim db As Single

        ' db ueberschiessender Druck in % des Ansprechdrucks (Formel 25)
        db = ((pa - 1) / (pansprech - 1)) * 100

        ' Or evaluates both sides. The correction applies only to ihaubetyp 3, which the trace
        ' labels as bellows, and only from 10 % upward.
        If ihaubetyp <> 3 Or db < 10 Then
            ' --------------------------------------------------------------------------
            kw = 1
            ' --------------------------------------------------------------------------
        Else
            ' Continuing the example, db = 20 gives kw = (117.5 - 20) / 100 = 0.975.
            kw = (117.5 - db) / 100

            ' Between 10 % and 17.5 % the line gives values above 1 (db = 12 gives 1.055), so the
            ' factor is capped at 1.
            If kw > 1 Then
                kw = 1
            End If

            ' Above 117.5 % the line turns negative, so the factor is floored at 0.
            If kw < 0 Then
                kw = 0
            End If
        End If

        ' Debugausgabe
        ' -------------------------------------------------------------------------------------------------------------------------------------
        Call UTILITYDebugAusgabe(TW, "Subroutine A_KW", 3, 3, 0)
        ' The three type tests only choose the label text; any other ihaubetyp value prints no
        ' type line.
        If ihaubetyp = 1 Then
            Call UTILITYDebugAusgabe(TW, "ihaubentyp                : " & UTILITYMyFormat(ihaubetyp, 20) & " |1=offene haube", 4, 4, 0)
        End If
        If ihaubetyp = 2 Then
            Call UTILITYDebugAusgabe(TW, "ihaubentyp                : " & UTILITYMyFormat(ihaubetyp, 20) & " |2=geschlossene haube", 4, 4, 0)
        End If
        If ihaubetyp = 3 Then
            Call UTILITYDebugAusgabe(TW, "ihaubentyp                : " & UTILITYMyFormat(ihaubetyp, 20) & " |3=faltenbalg", 4, 4, 0)
        End If
        Call UTILITYDebugAusgabe(TW, "pa              [bar abs] : " & UTILITYMyFormat(pa, 20) & " |", 4, 4, 0)
        Call UTILITYDebugAusgabe(TW, "pansprech       [bar abs] : " & UTILITYMyFormat(pansprech, 20) & " |", 4, 4, 0)
        Call UTILITYDebugAusgabe(TW, "dv              [%      ] : " & UTILITYMyFormat(db, 20) & " |dv = (pa - 1) / (pansprech - 1) * 100", 4, 4, 0)
        If ihaubetyp <> 3 Or db < 10 Then
            Call UTILITYDebugAusgabe(TW, "kw              [-      ] : " & UTILITYMyFormat(kw, 20) & " |If ihaubetyp <> 3 Or dv < 10 Then kw = 1 (Kw=Korrekturfaktor für Gegendruck bei Fluessigkeiten (nur fuer Ventile mit Faltenbalg))", 4, 4, 0)
        Else
            Call UTILITYDebugAusgabe(TW, "kw              [-      ] : " & UTILITYMyFormat(kw, 20) & " |", 4, 4, 0)

            If kw > 1 Then
                Call UTILITYDebugAusgabe(TW, "kw              [-      ] : " & UTILITYMyFormat(kw, 20) & " |If kw > 1 Then kw = 1 (Kw=Korrekturfaktor für Gegendruck bei Fluessigkeiten (nur fuer Ventile mit Faltenbalg))", 4, 4, 0)
            End If

            If kw < 0 Then
                Call UTILITYDebugAusgabe(TW, "kw              [-      ] : " & UTILITYMyFormat(kw, 20) & " |If kw < 0 Then kw = 0 (Kw=Korrekturfaktor für Gegendruck bei Fluessigkeiten (nur fuer Ventile mit Faltenbalg))", 4, 4, 0)
            End If
            ' -------------------------------------------------------------------------------------------------------------------------------------
            Utility_ErrPos = "99:A_KW"
        End If
    End Sub
    ''' <summary>
    ''' Leaves kn at 1 unless regelwerk starts with "ASME I", "API 520" or "ASME VIII" and pe
    ''' converted to psi lies above 1500 and at most 3200.
    ''' </summary>
    Public Sub A_KN(ByVal TW As TextWriterTraceListener, ByVal pe As Single, ByRef kn As Single, ByVal regelwerk As String)

        ' V2.11.2 04.01.10 sk_psi nicht unterschreiten fuer Faktor kn nach ASME VIII Fig. UG-131-(1)
        ' V2.11.7 01.11.13

        ' Unterprogramm A_KN
        ' Berechnung von Korrekturfaktor Kn fuer die 'Napier'-Gleichung (nur fuer Wasserdampf notwendig)
        ' Übergabeparameter
        ' Rückgabeparameter
        ' Lokale Parameter
        ' Debugdatei
        Utility_ErrPos = "01:A_KN"
        Dim pe_psi As Single

        ' Default for every rule set and pressure range not handled below, including pressures
        ' above 3200 psi.
        kn = 1

        ' Mid compares only the first six characters, so any name beginning "ASME I" takes this
        ' branch; "ASME VIII" does not, because its sixth character is V.
        If Mid(regelwerk, 1, 6) = "ASME I" Then
            ' pe is in bar abs according to the trace; multiplying by 14.504 gives psi abs.
            pe_psi = pe * 14.504F

            If pe_psi <= 1500 Then
                ' --------------------------------------------------------------------------
                kn = 1
                ' --------------------------------------------------------------------------
            End If

            ' Example: pe = 150 bar gives pe_psi ≈ 2175.6 and kn = (414.67 - 1000) / (498.65 -
            ' 1061) ≈ 1.041. At exactly 1500 psi the formula would give about 0.996, so kn steps
            ' slightly at the lower bound.
            If pe_psi > 1500 And pe_psi <= 3200 Then
                ' --------------------------------------------------------------------------
                kn = ((0.1906 * pe_psi - 1000) / (0.2292 * pe_psi - 1061))
                ' --------------------------------------------------------------------------
            End If

            ' Debugausgabe V2.10.10.1
            ' -------------------------------------------------------------------------------------------------------------------------------------
            Call UTILITYDebugAusgabe(TW, "Subroutine A_KN : " & regelwerk, 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "'-----------------------------------------------------------------------", 4, 4, 0)
            Call UTILITYDebugAusgabe(TW, "'-- Seite 51 Faktor KN                  , API Recommended Practice 520 Seventh Edition January 2000", 4, 4, 0)
            Call UTILITYDebugAusgabe(TW, "'-- Seite 68 Faktor KN Formel (23)+(24) , API Standard 520             Eighth Edition December 2008", 4, 4, 0)
            Call UTILITYDebugAusgabe(TW, "'-- Siehe Planungshandbuch KN Korrekturfaktor fuer die 'Napier'-Gleichung 11", 4, 4, 0)
            Call UTILITYDebugAusgabe(TW, "'-- Siehe Planungshandbuch Seite 19 2.3 Wasserdampf", 4, 4, 0)
            Call UTILITYDebugAusgabe(TW, "'-----------------------------------------------------------------------", 4, 4, 0)
            Call UTILITYDebugAusgabe(TW, "pe             [bar abs]  : " & UTILITYMyFormat(pe, 20) & " |" & DruckInfoText_PE, 4, 4, 0)
            Call UTILITYDebugAusgabe(TW, "pe_psi         [psi abs]  : " & UTILITYMyFormat(pe * 14.504F, 20) & " |", 4, 4, 0)
            If pe_psi <= 1500 Then
                Call UTILITYDebugAusgabe(TW, "KN             [-      ]  : " & UTILITYMyFormat(kn, 20) & " |If pe_psi <= 1500 Then kn = 1 (KN=Korrekturfaktor für die 'Napier'-Gleichung)", 4, 4, 0)
            End If
            If pe_psi > 1500 And pe_psi <= 3200 Then
                Call UTILITYDebugAusgabe(TW, "KN             [-      ]  : " & UTILITYMyFormat(kn, 20) & " |If pe_psi > 1500 And pe_psi <= 3200 Then kn = ...Formel...(KN=Korrekturfaktor für die 'Napier'-Gleichung)", 4, 4, 0)
            End If
            ' -------------------------------------------------------------------------------------------------------------------------------------
        End If

        If Mid(regelwerk, 1, 7) = "API 520" Or Mid(regelwerk, 1, 9) = "ASME VIII" Then
            ' ASME VIII identisch zu API 520 mit Ausnahme Frage 200 psi sk_psi begrenzen an unterster Grenze
            pe_psi = pe * 14.504F

            If pe_psi <= 1500 Then
                ' --------------------------------------------------------------------------
                kn = 1
                ' --------------------------------------------------------------------------
            End If

            If pe_psi > 1500 And pe_psi <= 3200 Then
                ' --------------------------------------------------------------------------
                kn = ((0.1906 * pe_psi - 1000) / (0.2292 * pe_psi - 1061))
                ' --------------------------------------------------------------------------
            End If

            ' Debugausgabe V2.10.10.1
            ' -------------------------------------------------------------------------------------------------------------------------------------
            Call UTILITYDebugAusgabe(TW, "Subroutine A_KN : " & regelwerk, 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "'-----------------------------------------------------------------------", 4, 4, 0)
            Call UTILITYDebugAusgabe(TW, "'-- Seite 51 Faktor KN                  , API Recommended Practice 520 Seventh Edition January 2000", 4, 4, 0)
            Call UTILITYDebugAusgabe(TW, "'-- Seite 68 Faktor KN Formel (23)+(24) , API Standard 520             Eighth Edition December 2008", 4, 4, 0)
            Call UTILITYDebugAusgabe(TW, "'-- Siehe Planungshandbuch KN Korrekturfaktor fuer die 'Napier'-Gleichung 11", 4, 4, 0)
            Call UTILITYDebugAusgabe(TW, "'-- Siehe Planungshandbuch Seite 19 2.3 Wasserdampf", 4, 4, 0)
            Call UTILITYDebugAusgabe(TW, "'-----------------------------------------------------------------------", 4, 4, 0)
            Call UTILITYDebugAusgabe(TW, "pe             [bar abs]  : " & UTILITYMyFormat(pe, 20) & " |" & DruckInfoText_PE, 4, 4, 0)
            Call UTILITYDebugAusgabe(TW, "pe_psi         [psi abs]  : " & UTILITYMyFormat(pe * 14.504F, 20) & " |", 4, 4, 0)
            If pe_psi <= 1500 Then
                Call UTILITYDebugAusgabe(TW, "KN             [-      ]  : " & UTILITYMyFormat(kn, 20) & " |If pe_psi <= 1500 Then kn = 1 (KN=Korrekturfaktor für die 'Napier'-Gleichung)", 4, 4, 0)
            End If
            If pe_psi > 1500 Then
                Call UTILITYDebugAusgabe(TW, "KN             [-      ]  : " & UTILITYMyFormat(kn, 20) & " |If pe_psi > 1500  And pe_psi <= 3200 Then kn = ...Formel...(KN=Korrekturfaktor für die 'Napier'-Gleichung)", 4, 4, 0)
            End If
            ' -------------------------------------------------------------------------------------------------------------------------------------
        End If
        Utility_ErrPos = "99:A_KN"
    End Sub
    ''' <summary>
    ''' Returns in kb the gas and vapour back-pressure factor. It is 1 unless iventiltyp is 3 and db
    ''' is at least 35 %; otherwise it comes from two quadratics in db, chosen or interpolated by
    ''' set pressure in psig and capped at 1.
    ''' </summary>
    Public Sub A_KB(ByVal TW As TextWriterTraceListener, ByVal regelwerk As String, ByVal iventiltyp As Single, ByVal pansprech As Single, ByVal pa As Single, ByRef kb As Single)
        ' API RP520 Seite 67 und 68
        ' S.53-57 Formel 23f

        ' Unterprogramm A_KB
        ' Berechnung von Korrekturfaktor Kb fuer Gegendruck bei Gasen und Daempfen (nur fuer Ventile mit Faltenbalg)
        ' Uebergabeparameter
        ' Rückgabeparameter
        ' Lokale Parameter
        ' Debugdatei
        Utility_ErrPos = "01:A_KB"
        ' db is the same percentage as in A_KW. p_psig equals (pansprech - 1) * 14.504, so
        ' pansprech = 1 gives 0 psig.
        Dim db, p_psig, kb_25, kb_100 As Single

        ' db ueberschiessender Druck in % des Ansprechdrucks (Formel 25)
        db = ((pa - 1) / (pansprech - 1)) * 100

        ' Ansprechdruck in [psig]
        p_psig = (pansprech * 14.504F) - 14.504F

        ' Both curves are evaluated on every call, even when kb ends up 1, so the trace can always
        ' print them. Example: db = 50 gives kb_25 ≈ 0.8950 + 0.4235 - 0.3788 = 0.9397 and kb_100
        ' ≈ 0.9563 + 0.2952 - 0.2857 = 0.9658.
        kb_25 = 0.895 + (0.00846969 * db) - (0.000151515 * db ^ 2)
        kb_100 = 0.956309 + (0.00590479 * db) - (0.000114286 * db ^ 2)

        ' API RP520 S. 54
        If iventiltyp <> 3 Or db < 35 Then
            ' --------------------------------------------------------------------------
            kb = 1
            ' --------------------------------------------------------------------------
        Else
            ' Below 25 psig the 25 psig curve is used unchanged, and at or above 100 psig the 100
            ' psig curve. In between, kb moves linearly with p_psig; p_psig = 62.5 is halfway, so
            ' with db = 50 kb ≈ (0.9397 + 0.9658) / 2 ≈ 0.9528.
            If p_psig < 25 Then
                ' --------------------------------------------------------------------------
                kb = kb_25
                ' --------------------------------------------------------------------------
            ElseIf p_psig < 100 Then
                ' --------------------------------------------------------------------------
                kb = ((kb_100 - kb_25) / (100 - 25)) * (p_psig - 25) + kb_25
                ' --------------------------------------------------------------------------
            ElseIf p_psig >= 100 Then
                ' --------------------------------------------------------------------------
                kb = kb_100
                ' --------------------------------------------------------------------------
            End If

            ' Only an upper cap is applied; values below 1 from the curves are kept as they are.
            If kb > 1 Then
                kb = 1
            End If


        End If

        ' Debugausgabe
        ' -------------------------------------------------------------------------------------------------------------------------------------
        Call UTILITYDebugAusgabe(TW, "Subroutine A_KB : " & regelwerk, 3, 3, 0)
        ' As in A_KW, these tests only choose the label text; other iventiltyp values print no
        ' type line.
        If iventiltyp = 1 Then
            Call UTILITYDebugAusgabe(TW, "iventiltyp                : " & UTILITYMyFormat(iventiltyp, 20) & " |1=offene haube", 4, 4, 0)
        End If
        If iventiltyp = 2 Then
            Call UTILITYDebugAusgabe(TW, "iventiltyp                : " & UTILITYMyFormat(iventiltyp, 20) & " |2=geschlossene haube", 4, 4, 0)
        End If
        If iventiltyp = 3 Then
            Call UTILITYDebugAusgabe(TW, "iventiltyp                : " & UTILITYMyFormat(iventiltyp, 20) & " |3=faltenbalg", 4, 4, 0)
        End If
        Call UTILITYDebugAusgabe(TW, "pa             [bar abs]  : " & UTILITYMyFormat(pa, 20) & " |", 4, 4, 0)
        Call UTILITYDebugAusgabe(TW, "pansprech      [bar abs]  : " & UTILITYMyFormat(pansprech, 20) & " |", 4, 4, 0)
        Call UTILITYDebugAusgabe(TW, "dv             [%      ]  : " & UTILITYMyFormat(db, 20) & " |dv = (pa - 1) / (p - 1) * 100", 4, 4, 0)
        Call UTILITYDebugAusgabe(TW, "pansprech_psig [psig   ]  : " & UTILITYMyFormat(p_psig, 20) & " |", 4, 4, 0)
        Call UTILITYDebugAusgabe(TW, "kb_25          [-      ]  : " & UTILITYMyFormat(kb_25, 20) & " |", 4, 4, 0)
        Call UTILITYDebugAusgabe(TW, "kb_100         [-      ]  : " & UTILITYMyFormat(kb_100, 20) & " |", 4, 4, 0)
        If iventiltyp <> 3 Or db < 35 Then
            Call UTILITYDebugAusgabe(TW, "kb             [-      ]  : " & UTILITYMyFormat(kb, 20) & " |If ihaubetyp <> 3 Or dv < 35 Then kb = 1 (Kb=Korrekturfaktor fuer Gegendruck bei Gasen und Daempfen (nur fuer Ventile mit Faltenbalg))", 4, 4, 0)
        Else
            ' These trace branches mirror the pressure selection above, so the logged reason
            ' matches the value actually used.
            If p_psig < 25 Then
                Call UTILITYDebugAusgabe(TW, "kb             [-      ]  : " & UTILITYMyFormat(kb, 20) & " |If pansprech_psig < 25 Then kb = kb_25 (Kb=Korrekturfaktor fuer Gegendruck bei Gasen und Daempfen (nur fuer Ventile mit Faltenbalg))", 4, 4, 0)
            ElseIf p_psig < 100 Then
                Call UTILITYDebugAusgabe(TW, "kb             [-      ]  : " & UTILITYMyFormat(kb, 20) & " |If pansprech_psig < 100 Then kb = ...Formel... (Kb=Korrekturfaktor fuer Gegendruck bei Gasen und Daempfen (nur fuer Ventile mit Faltenbalg))", 4, 4, 0)
            ElseIf p_psig >= 100 Then
                Call UTILITYDebugAusgabe(TW, "kb             [-      ]  : " & UTILITYMyFormat(kb, 20) & " |If pansprech_psig >= 100 Then kb = kb_100 (Kb=Korrekturfaktor fuer Gegendruck bei Gasen und Daempfen (nur fuer Ventile mit Faltenbalg))", 4, 4, 0)
            End If
            If kb > 1 Then
                Call UTILITYDebugAusgabe(TW, "kb             [-      ]  : " & UTILITYMyFormat(kb, 20) & " |If kb > 1 Then kb = 1 (Kb=Korrekturfaktor fuer Gegendruck bei Gasen und Daempfen (nur fuer Ventile mit Faltenbalg))", 4, 4, 0)
            End If
            ' -------------------------------------------------------------------------------------------------------------------------------------
            Utility_ErrPos = "99:A_KB"
        End If
    End Sub

End Module
