Imports System.Diagnostics

Partial Module BerechnenAllgemein

    '----------------------------------------------------------------------------------------------
    ' A_X_EN4126_DATEN: Dampfbeiwert x (= ks) für a0erf = x * qm[kg/h] / (alpha * pe[bar abs]).
    ' X_EN4126_Feld_Part1: Sattdampf, je Zeile "Druck bar abs | Sattdampftemperatur °C | x |".
    ' X_EN4126_Feld_Part2_3_4_5: überhitzter Dampf, Zeile 0 = Temperaturen °C, dann je Zeile
    ' "Druck bar abs | x bei Temperatur 1 | ... |"; leer = unterhalb der Sattdampftemperatur.
    ' Lesen wie A_KSH_DATEN: Zeilen mit ";" am Anfang werden übergangen.
    ' BEISPIELDATEN: wenige Stützstellen, kein Tabellenwerk.
    '----------------------------------------------------------------------------------------------
    Sub A_X_EN4126_DATEN()

        Utility_ErrPos = "01:A_X_EN4126_DATEN"

        Dim i As Integer
        For i = 0 To UBound(X_EN4126_Feld_Part1)
            X_EN4126_Feld_Part1(i) = ""
            X_EN4126_Feld_Part2_3_4_5(i) = ""
        Next i

        X_EN4126_Feld_Part1(0) = ";  p bar abs | ts °C  | x Sattdampf |"
        X_EN4126_Feld_Part1(1) = "      2.00   | 120.2  |   1.839    |"
        X_EN4126_Feld_Part1(2) = "     10.00   | 179.9  |   1.926    |"
        X_EN4126_Feld_Part1(3) = "     50.00   | 263.9  |   1.940    |"
        X_EN4126_Feld_Part1(4) = "    100.00   | 311.0  |   1.855    |"

        X_EN4126_Feld_Part2_3_4_5(0) = " T °C       |  200  |  300  |  400  |  500  |"
        X_EN4126_Feld_Part2_3_4_5(1) = "      2.00  | 1.935 | 2.136 | 2.317 | 2.485 |"
        X_EN4126_Feld_Part2_3_4_5(2) = "     10.00  |       | 2.114 | 2.305 | 2.477 |"
        X_EN4126_Feld_Part2_3_4_5(3) = "     50.00  |       | 1.982 | 2.238 | 2.438 |"
        X_EN4126_Feld_Part2_3_4_5(4) = "    100.00  |       |       | 2.139 | 2.384 |"

        Utility_ErrPos = "99:A_X_EN4126_DATEN"
    End Sub

    '----------------------------------------------------------------------------------------------
    ' A_X_EN4126: x (ks) aus den Tabellen von A_X_EN4126_DATEN, linear über pe und te
    ' interpoliert. medium_art 3 = überhitzter Dampf (Part2_3_4_5), sonst Sattdampf (Part1).
    ' Ausserhalb der Tabelle: fehler = 3011 wie A_KSH, ks = 3.0E+33.
    '----------------------------------------------------------------------------------------------
    Public Sub A_X_EN4126(ByVal TW As TextWriterTraceListener, ByVal medium_art As Integer, ByVal pe As Single, ByVal te As Single,
                          ByRef ks As Single, ByRef fehler As Integer)

        Utility_ErrPos = "01:A_X_EN4126"
        fehler = 0
        ks = MDEF

        Dim xsatt As Single = A_X_TabelleLesen(X_EN4126_Feld_Part1, pe, 2)
        If xsatt = MDEF Then fehler = 3011 : GoTo Ende
        ks = xsatt

        If medium_art = 3 Then
            Dim temp() As String = Split(X_EN4126_Feld_Part2_3_4_5(0), "|")
            Dim tc As Single = te - 273.15
            Dim j As Integer
            ' Von der Sattdampftemperatur aus linear zur nächsten belegten Spalte.
            Dim x0 As Single = xsatt
            Dim t0 As Single = A_X_TabelleLesen(X_EN4126_Feld_Part1, pe, 1)
            If tc <= t0 Then GoTo Ende
            For j = 1 To UBound(temp) - 1
                Dim xj As Single = A_X_TabelleLesen(X_EN4126_Feld_Part2_3_4_5, pe, j)
                If xj <> MDEF Then
                    Dim tj As Single = Val(temp(j))
                    If tc <= tj Then
                        ks = x0 + (xj - x0) * (tc - t0) / (tj - t0)
                        GoTo Ende
                    End If
                    x0 = xj : t0 = tj
                End If
            Next j
            ks = MDEF
            fehler = 3011
        End If

Ende:
        UTILITYDebugAusgabe(TW, "Subroutine A_X_EN4126", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "pe             [bar abs]  : " & UTILITYMyFormat(pe, 20) & " |", 4, 4, 0)
        UTILITYDebugAusgabe(TW, "te             [GrdK   ]  : " & UTILITYMyFormat(te, 20) & " |", 4, 4, 0)
        UTILITYDebugAusgabe(TW, "ks             [-      ]  : " & UTILITYMyFormat(ks, 20) & " |fehler " & fehler, 4, 4, 0)
        Utility_ErrPos = "99:A_X_EN4126"
    End Sub

    '----------------------------------------------------------------------------------------------
    ' A_X: Dampfbeiwert x nach AD A2 / TRD 421. Bei kritischer Strömung der Tabellenwert von
    ' A_X_EN4126; liegt pa/pe über dem kritischen Druckverhältnis (Exponent isex), wird x mit
    ' psi_max / psi(pa/pe) vergrössert.
    '----------------------------------------------------------------------------------------------
    Public Sub A_X(ByVal TW As TextWriterTraceListener, ByVal pe As Single, ByVal pa As Single, ByRef x_ad As Single,
                   ByVal medium_art As Single, ByVal te As Single, ByVal isex As Single, ByRef fehler As Integer)

        Utility_ErrPos = "01:A_X"
        A_X_EN4126(TW, CInt(medium_art), pe, te, x_ad, fehler)
        If fehler > 0 Or isex <= 1 Or pe <= 0 Then Exit Sub

        Dim k As Double = isex
        Dim rkrit As Double = (2 / (k + 1)) ^ (k / (k - 1))
        Dim r As Double = pa / pe
        If r > rkrit And r < 1 Then
            Dim psimax As Double = Math.Sqrt(k / (k - 1) * (rkrit ^ (2 / k) - rkrit ^ ((k + 1) / k)))
            Dim psi As Double = Math.Sqrt(k / (k - 1) * (r ^ (2 / k) - r ^ ((k + 1) / k)))
            x_ad = x_ad * psimax / psi
        End If
        UTILITYDebugAusgabe(TW, "x (AD A2)      [-      ]  : " & UTILITYMyFormat(x_ad, 20) & " |pa/pe " & UTILITYMyFormat(r, 20), 4, 4, 0)
        Utility_ErrPos = "99:A_X"
    End Sub

    ' Wert der Spalte spalte (1 = erste Wertspalte) bei Druck pe, linear zwischen den Zeilen; 3.0E+33
    ' wenn pe ausserhalb liegt oder eine der beiden Zeilen dort leer ist.
    Private Function A_X_TabelleLesen(ByVal feld() As String, ByVal pe As Single, ByVal spalte As Integer) As Single
        Dim i As Integer
        Dim p0 As Single = MDEF
        Dim x0 As String = ""
        For i = 0 To UBound(feld)
            If Trim(feld(i)) <> "" And Mid(Trim(feld(i)), 1, 1) <> ";" And InStr(feld(i), "°") = 0 Then
                Dim teile() As String = Split(feld(i), "|")
                Dim p As Single = Val(teile(0))
                Dim x As String = Trim(teile(spalte))
                If pe = p And x <> "" Then Return Val(x)
                If pe < p Then
                    If p0 = MDEF Or x0 = "" Or x = "" Then Return MDEF
                    Return Val(x0) + (Val(x) - Val(x0)) * (pe - p0) / (p - p0)
                End If
                p0 = p : x0 = x
            End If
        Next i
        Return MDEF
    End Function

End Module
