' Computes gas discharge coefficients from an inlet pressure pe, an outlet pressure pa and an
' isentropic exponent, taking a critical or subcritical branch from the pressure ratio pa/pe.
' A_FAK is the public entry: it picks result sets by the leading characters of the rule-set name,
' writes each intermediate value to the trace listener, and hands all results back through ByRef
' parameters. Polynom and BERECHNE are private helpers: one evaluates a coefficient array as a
' polynomial or its first derivative, and the other evaluates a quadratic fitted to a point, a
' slope and an end value. A_FAK calls neither of them. Each routine writes an entry and an exit
' marker to the shared Utility.Utility_ErrPos.
Option Strict Off
Option Explicit On

Imports System.Math

Partial Module BerechnenAllgemein

    ''' <summary>
    ''' Evaluates sum c(i)*x^i over every element of c, or the first derivative of that sum when
    ''' ableit is 1. c must hold at least one element for ableit 0 and at least two for ableit 1,
    ''' because c(0) or c(1) is read before the loop runs.
    ''' </summary>
    Private Function Polynom(ByVal x As Single, ByVal c() As Single, Optional ByVal ableit As Single = 0) As Single
        Dim y As Single
        Dim i As Integer, ableiti As Single
        ' The marker stays "01:..." if anything between here and the exit assignment throws, so it
        ' shows which routine was last entered.
        Utility.Utility_ErrPos = "01:Polynom"
        ableiti = ableit
        ' ableit is a Single and is compared exactly, so a value such as 0.5 matches neither
        ' branch.
        If ableiti = 0 Then
            y = c(0)
            ' Example: c = {1, 2, 3}, x = 2 gives 1 + 2*2 + 3*4 = 17.
            For i = 1 To UBound(c)
                y = y + c(i) * x ^ i
            Next
        ElseIf ableiti = 1 Then
            y = c(1)
            ' The derivative starts at c(1) because the constant term drops out. For c = {1, 2, 3}
            ' and x = 2 this gives 2 + 3*2*2 = 14.
            For i = 2 To UBound(c)
                y = y + c(i) * i * x ^ (i - 1)
            Next
        Else
        End If
        Polynom = y
        Utility.Utility_ErrPos = "99:Polynom"
    End Function

    ''' <summary>
    ''' Returns through alpha the value at dv of a quadratic a*dv^2 + b*dv + c. The fit passes
    ''' through (x1, y1), has slope ys1 at x1 and, where possible, has the value alphafluess at dv =
    ''' 1. TW is not read.
    ''' </summary>
    Private Sub BERECHNE(ByVal TW As System.Diagnostics.TextWriterTraceListener, ByVal dv As Single, ByVal x1 As Single, ByVal y1 As Single, ByVal ys1 As Single, ByVal alphafluess As Single, ByRef alpha As Single)
        Dim a As Single, b As Single, c As Single, duz As Single
        Utility.Utility_ErrPos = "01:BERECHNE"
        ' Substituting b and c from the next two lines into a*x1^2 + b*x1 + c = y1 leaves this
        ' equation. The denominator equals -(x1 - 1)^2, so x1 = 1 divides by zero, and in Single
        ' arithmetic that yields Infinity or NaN rather than an exception.
        a = (y1 - ys1 * (x1 - 1) - alphafluess) / (-x1 ^ 2 - 1 + 2 * x1)
        b = ys1 - a * 2 * x1
        c = alphafluess - a - b
        ' duz is the slope 2a + b of the first fit at dv = 1. A positive slope there means the
        ' curve is still rising at dv = 1, and that case takes the second fit.
        duz = a * 2 * 1 + b
        If duz <= 0 Then
            alpha = a * dv ^ 2 + b * dv + c
        Else
            ' The second fit has slope b*(1 - dv), which is zero at dv = 1 and equals ys1 at x1. c
            ' then puts the curve through (x1, y1), and the alphafluess condition is dropped.
            ' Example: x1 = 0.5, y1 = 0.9, ys1 = 0.2, alphafluess = 1 gives a = 0 and duz = 0.2,
            ' so this branch yields b = 0.4, a = -0.2, c = 0.75 and a value of 0.95 at dv = 1.
            b = ys1 / (1 - x1)
            a = -b / 2
            c = y1 - a * x1 ^ 2 - b * x1
            alpha = a * dv ^ 2 + b * dv + c
        End If
        Utility.Utility_ErrPos = "99:BERECHNE"
    End Sub

    ''' <summary>
    ''' Computes the coefficient c plus the subcritical factors f2 and kbc for names starting "ASME
    ''' I", "API 520" or "ASME VIII", and c_EN and kb_EN for names starting "EN 4126". It always
    ''' computes c_bs and kb_bs. Outputs of a block whose prefix does not match keep the values the
    ''' caller passed in.
    ''' </summary>
    Public Sub A_FAK(ByVal TW As System.Diagnostics.TextWriterTraceListener, ByVal regelwerk As String, ByVal pe As Single, ByVal pa As Single, ByVal isex As Single, ByRef c As Single, ByRef f2 As Single, ByRef kbc As Single, ByRef c_bs As Single, ByRef kb_bs As Single, ByRef c_EN As Single, ByRef kb_EN As Single)
        Dim dv As Single, isex1 As Single
        Utility.Utility_ErrPos = "01:A_FAK"
        ' An exponent of exactly 1 would make isex1 - 1 zero in every exponent below, so it is
        ' nudged to 1.001. That gives a critical ratio (2/2.001)^1001 of about 0.606.
        If isex = 1 Then isex1 = 1.001
        If Not isex = 1 Then isex1 = isex
        Utility.UTILITYDebugAusgabe(TW, "Subroutine A_FAK : " & regelwerk, 3, 3, 0)
        Utility.UTILITYDebugAusgabe(TW, "isex1          [-      ]  : " & Utility.UTILITYMyFormat(isex1, 20) & " |", 4, 4, 0)
        Utility.UTILITYDebugAusgabe(TW, "pa             [bar abs]  : " & Utility.UTILITYMyFormat(pa, 20) & " |" & DruckInfoText_PA, 4, 4, 0)
        Utility.UTILITYDebugAusgabe(TW, "pe             [bar abs]  : " & Utility.UTILITYMyFormat(pe, 20) & " |" & DruckInfoText_PE, 4, 4, 0)
        ' Only the leading characters are compared, so any suffix after the prefix, such as a
        ' section name, still matches.
        If Mid(regelwerk, 1, 6) = "ASME I" Then
            'Kritische Stroemung tritt auf wenn dv <= ( 2 / (isex + 1)) ^ (isex / (isex - 1))
            'Unterkritische Stroemung tritt auf wenn dv > ( 2 / (isex + 1)) ^ (isex / (isex - 1))
            'Ebenfalls dv <= ( 2 / (isex + 1)) ^ (isex / (isex - 1)) = 1  falls isex = 1 ist
            dv = pa / pe
            ' Example: isex1 = 1.4 gives (2/2.4)^6 ≈ 0.335, sqrt(1.4*0.335) ≈ 0.685 and c ≈ 356.
            c = 520 * Sqrt(isex1 * (2 / (isex1 + 1)) ^ ((isex1 + 1) / (isex1 - 1)))
            ' A ratio of 1 or more means the outlet pressure is not below the inlet. kbc is then
            ' set to the small nonzero value 0.01 instead of being evaluated. pe = 0 with pa > 0
            ' gives an infinite dv, which also lands here.
            If dv >= 1 Then
                f2 = 1
                kbc = 1.0E-02
            ElseIf dv > (2 / (isex1 + 1)) ^ (isex1 / (isex1 - 1)) Then
                ' Between the critical ratio (about 0.528 for isex1 = 1.4) and 1 the flow is
                ' subcritical. Example: dv = 0.8 and isex1 = 1.4 give 0.8^1.4286 ≈ 0.727, 1 -
                ' 0.8^0.2857 ≈ 0.0618 and f2 ≈ sqrt(3.5*0.727*0.0618/0.2) ≈ 0.886.
                f2 = Sqrt(isex1 / (isex1 - 1) * dv ^ (2 / isex1) * (1 - dv ^ ((isex1 - 1) / isex1)) / (1 - dv))
                ' Continuing the example: kbc = 735*0.886*sqrt(0.2)/356 ≈ 0.82. At or below the
                ' critical ratio the else branch fixes both factors at 1.
                kbc = 735 * f2 * Sqrt(1 - dv) / c '(Gl. 3.5)
            Else
                f2 = 1
                kbc = 1
            End If
            Utility.UTILITYDebugAusgabe(TW, "'-----------------------------------------------------------------------", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-- faktor c", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-- Figure 32 Seite 44 , API Recommended Practice 520 Seventh Edition January 2000", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-- Figure 32 Seite 58 , API Standard 520             Eighth Edition December 2008", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'--", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-- faktor f2", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-- Formel auf Seite 45     , API Recommended Practice 520 Seventh Edition January 2000", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-- Formel 18 auf Seiter 61 , API Standard 520             Eighth Edition December 2008", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'--", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-- faktor kbc", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-- Aehnlichkeit mit Formel (3.5) auf Seite 45 , API Recommended Practice 520 Seventh Edition January 2000", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-- Aehnlichkeit mit Formel (12) auf Seite 61  , API Standard 520             Eighth Edition December 2008", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-- Korrekturfaktor fuer unterkritische Stroemung (siehe auch Plannungshandbuch Abschnitt 2.2.3 Diagramm 2)", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-----------------------------------------------------------------------", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "dv             [-      ]  : " & Utility.UTILITYMyFormat(dv, 20) & " |dv = pa / pe", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "c              [-      ]  : " & Utility.UTILITYMyFormat(c, 20) & " |(C=Funktion des Isentropenexponent)", 4, 4, 0)
            ' The same three conditions are tested again only to pick the formula label written
            ' next to f2 and kbc, so the two chains must be changed together.
            If dv >= 1 Then
                Utility.UTILITYDebugAusgabe(TW, "f2             [-      ]  : " & Utility.UTILITYMyFormat(f2, 20) & " |F2 = 1 (F2=coefficent of subcritical flow)", 4, 4, 0)
                Utility.UTILITYDebugAusgabe(TW, "kbc            [-      ]  : " & Utility.UTILITYMyFormat(kbc, 20) & " |Kbc = 0.01 (Kbc=Korrekturfaktor fuer unterkritische Stroemung)", 4, 4, 0)
            ElseIf dv > (2 / (isex1 + 1)) ^ (isex1 / (isex1 - 1)) Then
                Utility.UTILITYDebugAusgabe(TW, "f2             [-      ]  : " & Utility.UTILITYMyFormat(f2, 20) & " |F2 = ...Formel... (F2=coefficent of subcritical flow)", 4, 4, 0)
                Utility.UTILITYDebugAusgabe(TW, "kbc            [-      ]  : " & Utility.UTILITYMyFormat(kbc, 20) & " |Kbc = ...Formel... (Kbc=Korrekturfaktor fuer unterkritische Stroemung)", 4, 4, 0)
            Else
                Utility.UTILITYDebugAusgabe(TW, "f2             [-      ]  : " & Utility.UTILITYMyFormat(f2, 20) & " |F2 = 1 (F2=coefficent of subcritical flow)", 4, 4, 0)
                Utility.UTILITYDebugAusgabe(TW, "kbc            [-      ]  : " & Utility.UTILITYMyFormat(kbc, 20) & " |Kbc = 1 (Kbc=Korrekturfaktor fuer unterkritische Stroemung)", 4, 4, 0)
            End If
        End If
        If Mid(regelwerk, 1, 7) = "API 520" Or Mid(regelwerk, 1, 9) = "ASME VIII" Then
            'Kritische Stroemung tritt auf wenn dv <= ( 2 / (isex + 1)) ^ (isex / (isex - 1))
            'Unterkritische Stroemung tritt auf wenn dv > ( 2 / (isex + 1)) ^ (isex / (isex - 1))
            'Ebenfalls dv <= ( 2 / (isex + 1)) ^ (isex / (isex - 1)) = 1  falls isex = 1 ist
            dv = pa / pe
            c = 520 * Sqrt(isex1 * (2 / (isex1 + 1)) ^ ((isex1 + 1) / (isex1 - 1)))
            If dv >= 1 Then
                f2 = 1
                kbc = 1.0E-02
            ElseIf dv > (2 / (isex1 + 1)) ^ (isex1 / (isex1 - 1)) Then
                f2 = Sqrt(isex1 / (isex1 - 1) * dv ^ (2 / isex1) * (1 - dv ^ ((isex1 - 1) / isex1)) / (1 - dv))
                kbc = 735 * f2 * Sqrt(1 - dv) / c '(Gl. 3.5)
            Else
                f2 = 1
                kbc = 1
            End If
            Utility.UTILITYDebugAusgabe(TW, "'-----------------------------------------------------------------------", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-- faktor c", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-- Figure 32 Seite 44 , API Recommended Practice 520 Seventh Edition January 2000", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-- Figure 32 Seite 58 , API Standard 520             Eighth Edition December 2008", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'--", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-- faktor f2", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-- Formel auf Seite 45     , API Recommended Practice 520 Seventh Edition January 2000", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-- Formel 18 auf Seiter 61 , API Standard 520             Eighth Edition December 2008", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'--", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-- faktor kbc", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-- Aehnlichkeit mit Formel (3.5) auf Seite 45 , API Recommended Practice 520 Seventh Edition January 2000", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-- Aehnlichkeit mit Formel (12) auf Seite 61  , API Standard 520             Eighth Edition December 2008", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-- Korrekturfaktor fuer unterkritische Stroemung (siehe auch Plannungshandbuch Abschnitt 2.2.3 Diagramm 2)", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-----------------------------------------------------------------------", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "dv             [-      ]  : " & Utility.UTILITYMyFormat(dv, 20) & " |dv = pa / pe", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "c              [-      ]  : " & Utility.UTILITYMyFormat(c, 20) & " |(C=Funktion des Isentropenexponent)", 4, 4, 0)
            If dv >= 1 Then
                Utility.UTILITYDebugAusgabe(TW, "f2             [-      ]  : " & Utility.UTILITYMyFormat(f2, 20) & " |F2 = 1 (F2=coefficent of subcritical flow)", 4, 4, 0)
                Utility.UTILITYDebugAusgabe(TW, "kbc            [-      ]  : " & Utility.UTILITYMyFormat(kbc, 20) & " |Kbc = 0.01 (Kbc=Korrekturfaktor fuer unterkritische Stroemung)", 4, 4, 0)
            ElseIf dv > (2 / (isex1 + 1)) ^ (isex1 / (isex1 - 1)) Then
                Utility.UTILITYDebugAusgabe(TW, "f2             [-      ]  : " & Utility.UTILITYMyFormat(f2, 20) & " |F2 = ...Formel... (F2=coefficent of subcritical flow)", 4, 4, 0)
                Utility.UTILITYDebugAusgabe(TW, "kbc            [-      ]  : " & Utility.UTILITYMyFormat(kbc, 20) & " |Kbc = ...Formel... (Kbc=Korrekturfaktor fuer unterkritische Stroemung)", 4, 4, 0)
            Else
                Utility.UTILITYDebugAusgabe(TW, "f2             [-      ]  : " & Utility.UTILITYMyFormat(f2, 20) & " |F2 = 1 (F2=coefficent of subcritical flow)", 4, 4, 0)
                Utility.UTILITYDebugAusgabe(TW, "kbc            [-      ]  : " & Utility.UTILITYMyFormat(kbc, 20) & " |Kbc = 1 (Kbc=Korrekturfaktor fuer unterkritische Stroemung)", 4, 4, 0)
            End If

        End If
        If Mid(regelwerk, 1, 7) = "EN 4126" Then
            'Kritische Stroemung tritt auf wenn dv <= ( 2 / (isex + 1)) ^ (isex / (isex - 1))
            'Unterkritische Stroemung tritt auf wenn dv > ( 2 / (isex + 1)) ^ (isex / (isex - 1))
            'Ebenfalls dv <= ( 2 / (isex + 1)) ^ (isex / (isex - 1)) = 1  falls isex = 1 ist
            dv = pa / pe
            ' The same flow function as c, scaled by 3.948 instead of 520. For isex1 = 1.4 this
            ' gives about 2.70.
            c_EN = 3.948 * Sqrt(isex1 * (2 / (isex1 + 1)) ^ ((isex1 + 1) / (isex1 - 1)))
            If dv >= 1 Then
                kb_EN = 1.0E-02
            ElseIf dv > (2 / (isex1 + 1)) ^ (isex1 / (isex1 - 1)) Then
                ' kb_EN is the square root of the subcritical mass-flow term 2k/(k-1)*(dv^(2/k) -
                ' dv^((k+1)/k)) divided by the critical-flow term.
                kb_EN = Sqrt(2 * isex1 / (isex1 - 1) * (dv ^ (2 / isex1) - dv ^ ((isex1 + 1) / isex1)) / (isex1 * (2 / (isex1 + 1)) ^ ((isex + 1) / (isex1 - 1))))
            Else
                kb_EN = 1
            End If
            Utility.UTILITYDebugAusgabe(TW, "'-----------------------------------------------------------------------", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-- faktor c", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-- Abschnitt 8.3.1 und 8.3.2 , DIN EN ISO 4126-1 Mai 2004", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'--", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-- faktor kb", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-- Abschnitt 8 kritische stroemung , DIN EN ISO 4126-1 Mai 2004", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-- Abschnitt 8 unterkritische stroemung , DIN EN ISO 4126-1 Mai 2004", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-- Abschnitt 8.4 unterkritische stroemung , DIN EN ISO 4126-1 Mai 2004", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "'-----------------------------------------------------------------------", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "dv             [-      ]  : " & Utility.UTILITYMyFormat(dv, 20) & " |dv = pa / pe", 4, 4, 0)
            ' Only the trace text depends on this test. Unlike the value tests, it files dv >= 1
            ' under the subcritical label.
            If dv <= (2 / (isex1 + 1)) ^ (isex1 / (isex1 - 1)) Then
                Utility.UTILITYDebugAusgabe(TW, "Kritische Stroemung: Kritische Stroemung tritt auf wenn dv <= (2 / (isex1 + 1)) ^ (isex1 / (isex1 - 1))", 4, 4, 0)
            ElseIf dv > (2 / (isex1 + 1)) ^ (isex1 / (isex1 - 1)) Then
                Utility.UTILITYDebugAusgabe(TW, "Unterkritische Stroemung: Unterkritische Stroemung tritt auf wenn dv > (2 / (isex1 + 1)) ^ (isex1 / (isex1 - 1))", 4, 4, 0)
            End If
            Utility.UTILITYDebugAusgabe(TW, "c_EN           [-      ]  : " & Utility.UTILITYMyFormat(c_EN, 20) & " |(C=Funktion des Isentropenexponent)", 4, 4, 0)
            If dv >= 1 Then
                Utility.UTILITYDebugAusgabe(TW, "kb_EN          [-      ]  : " & Utility.UTILITYMyFormat(kb_EN, 20) & " |kb_EN = 0.01 (Kb=Korrekturfaktor fuer unterkritische Stroemung)", 4, 4, 0)
            ElseIf dv > (2 / (isex1 + 1)) ^ (isex1 / (isex1 - 1)) Then
                Utility.UTILITYDebugAusgabe(TW, "kb_EN          [-      ]  : " & Utility.UTILITYMyFormat(kb_EN, 20) & " |kb_EN = ...Formel... (Kb=Korrekturfaktor fuer unterkritische Stroemung)", 4, 4, 0)
            Else
                Utility.UTILITYDebugAusgabe(TW, "kb_EN          [-      ]  : " & Utility.UTILITYMyFormat(kb_EN, 20) & " |kb_EN = 1", 4, 4, 0)
            End If
        End If
        'kritische Stroemung tritt auf wenn pa / pe < ( 2 / (isex + 1)) ^ (isex / (isex - 1))
        'unterkritische Stroemung tritt auf wenn pa / pe >= ( 2 / (isex + 1)) ^ (isex / (isex - 1))
        c_bs = 3.948 * Sqrt(isex1 * (2 / (isex1 + 1)) ^ ((isex1 + 1) / (isex1 - 1)))
        dv = pa / pe
        If dv >= 1 Then
            kb_bs = 1.0E-02
        ElseIf dv > (2 / (isex1 + 1)) ^ (isex1 / (isex1 - 1)) Then
            kb_bs = Sqrt(2 * isex1 / (isex1 - 1) * (dv ^ (2 / isex1) - dv ^ ((isex1 + 1) / isex1)) / (isex1 * (2 / (isex1 + 1)) ^ ((isex + 1) / (isex1 - 1))))
        Else
            kb_bs = 1
        End If
        ' The exit marker is written only when the routine reaches its end without throwing.
        Utility.Utility_ErrPos = "99:A_FAK"
    End Sub

End Module
