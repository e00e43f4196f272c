Module P0100_SBerechnung

#Region "S_HUB"
    '-----------------------------------------------------------------------------------------------
    '   Subroutine:   S_HUB
    '
    '   Aufgabe:      Berechnet den Wirkungsgrad des Drehzahlstellers bei Handbedienung umgekehrt
    '                 zur Berechnung des Drehzahlstellers bei SD_ALPHSHAFT (Reglerwirkungsgrad)
    '
    '       IN:       aggregat          [-      ]  : {"G","F"}, Lochplatte oder Fadenwehr
    '                 funktion          [-      ]  : {1,2}, 1: Funktion alphaw Berechnen
    '                                 :            : {1,2}, 2: Funktion hd0 Berechnen
    '                 hub               [mm     ]  : Hub
    '                 d0ist             [mm     ]  : d0ist
    '
    '       OUT:      hd0               [-      ]  : Relative Drehzahlstellervorschubverstellung
    '                 alphaw            [-      ]  : Momentenverhältnisse des Rohres
    '
    '       CHG:      ---
    '
    '   Subroutinen:  ---
    '   Functions:    ---
    '-----------------------------------------------------------------------------------------------
    Private Sub S_HUB(ByVal TW As TextWriterTraceListener,
                       ByVal aggregat As String,
                       ByVal funktion As Integer,
                       ByRef hd0 As Single,
                       ByRef alphaw As Single,
                       ByRef hub As Single,
                       ByRef d0ist As Single)

        '^S_HUB Initialisierung
        Dim alpha1 As Single       'S_HUB Variable
        Dim alpha2 As Single       'S_HUB Variable
        Dim beta2 As Single        'S_HUB Variable
        Dim gamma2 As Single       'S_HUB Variable
        Dim hd0grenze As Single    'S_HUB Variable
        Dim alphawmax As Single    'S_HUB Variable
        Dim alphawgrenze As Single 'S_HUB Variable
        Dim x1 As Single           'S_HUB Variable p-q-Formel
        Dim x2 As Single           'S_HUB Variable p-q-Formel
        Dim gping As Integer       'S_HUB Variable korrektur der berechnung bei unterschiedlichem Arbeitspunkt

        Utility.Utility_ErrPos = "01:S_HUB"        '13.06.12

        '27.02.14 Bei abweichung von alphagas 0,89 von wird sich auf alpha = 0,8 referenziert
        gping = 0
        ' Rounding to two digits lets a value like 0.7800001 still select the 78 % table. Any
        ' other value keeps gping = 0 and the default table.
        If Math.Round(Global_alpha_gas_ist, 2) = 0.78 Then gping = 1
        If Math.Round(Global_alpha_gas_ist, 2) = 0.8 Then gping = 2

        '^S_HUB Bei Handbetrieb Faktoren entsprechend Lochplatte oder Fadenwehr auswählen
        If aggregat = "G" Then 'Lochplatte
            alpha1 = 3.133 'S_HUB Lochplatte
            hd0grenze = 0.2144 'S_HUB Lochplatte
            alpha2 = -13.8 'S_HUB Lochplatte
            beta2 = 8.92 'S_HUB Lochplatte
            gamma2 = -0.607 'S_HUB Lochplatte
            alphawmax = 0.83 'S_HUB Lochplatte

            ' gping only changes the perforated-plate factors. Thread-weir factors never depend on
            ' it.
            If gping = 1 Then   '27.02.14 Bei abweichung von alphagas 0,89 von wird sich auf alpha = 0,8 referenziert
                alpha1 = 3.133 ' 80% Lochplatte
                hd0grenze = 0.12 ' 80% Lochplatte
                alpha2 = -4.935185 ' 78% Lochplatte
                beta2 = 4.3174443 ' 78% Lochplatte
                gamma2 = -0.07106666 ' 78% Lochplatte
                alphawmax = 0.78 ' 78% Lochplatte
            End If

            If gping = 2 Then  '27.02.14 Bei abweichung von alphagas 0,89 von wird sich auf alpha = 0,8 referenziert
                alpha1 = 3.133 ' 80% Lochplatte
                hd0grenze = 0.12 ' 80% Lochplatte
                alpha2 = -4.3179 ' 80% Lochplatte
                beta2 = 4.169296 ' 80% Lochplatte
                gamma2 = -0.0621778 ' 80% Lochplatte
                alphawmax = 0.8 ' 80% Lochplatte
            End If

        ElseIf aggregat = "F" Then    'Fadenwehr
            alpha1 = 2.1641           'S_HUB Fadenwehr
            hd0grenze = 0.217         'S_HUB Fadenwehr
            alpha2 = -10.0            'S_HUB Fadenwehr
            beta2 = 6.5               'S_HUB Fadenwehr
            gamma2 = -0.47            'S_HUB Fadenwehr
            alphawmax = 0.58          'S_HUB Fadenwehr
        End If

        '^S_HUB aufruf der Funktion Momentenverhältnisse berechnen
        If funktion = 1 Then ' funktion  alphaw berechnen
            ' hd0 is ByRef, so the clamped value goes back to the caller as well.
            If hd0 < 0.0 Then
                hd0 = 0.0
            End If

            If hd0 > 0.3 Then 'VdTÜV 966 Seite 4. Begrenzung
                hd0 = 0.3
            End If

            ' Up to hd0grenze the curve is linear, above it quadratic. Example with default plate
            ' factors: hd0 = 0.1 gives 0.3133, and hd0 = 0.25 gives -0.8625 + 2.23 - 0.607 =
            ' 0.7605.
            If hd0 <= hd0grenze Then ' VdTÜV 966 Seite 4
                alphaw = alpha1 * hd0
            Else
                alphaw = alpha2 * Math.Pow(hd0, 2.0) + beta2 * hd0 + gamma2   ' VdTÜV 966 Seite 4
            End If
            If alphaw < 0.0 Then
                alphaw = 0.0
            End If
            ' Clamping comes after the curve, so a quadratic value above the table maximum is cut
            ' to alphawmax.
            If alphaw > alphawmax Then  'VdTÜV 966 Seite 4. Extrapolationsbegrenzung
                alphaw = alphawmax  'VdTÜV 966 Seite 4
            End If

        ElseIf funktion = 2 Then ' funktion hd0 berechnen
            ' alphaw is ByRef and is clamped in place before inversion, so the caller sees the
            ' limited value.
            If alphaw < 0.0 Then
                alphaw = 0.0
            End If

            If alphaw > alphawmax Then 'VdTÜV 966 Seite 4. Extrapolationsbegrenzung
                alphaw = alphawmax 'VdTÜV 966 Seite 4
            End If

            ' This is the torque ratio where the linear and quadratic parts meet, so alphaw is
            ' split here the same way hd0 is split at hd0grenze. Example: 3.133 * 0.2144 ≈ 0.672
            ' for the default perforated plate.
            alphawgrenze = alpha1 * hd0grenze

            If alphaw <= alphawgrenze Then
                hd0 = alphaw / alpha1
            Else
                x1 = beta2 / alpha2
                x2 = gamma2 / alpha2 - alphaw / alpha2

                ' The quadratic is divided by alpha2 to get hd0² + x1·hd0 + x2 = 0, and the minus
                ' root is taken. With the default perforated-plate factors, x1 = 8.92 / -13.8 ≈
                ' -0.646, so the vertex lies at hd0 ≈ 0.323. The minus root lies left of it, on
                ' the rising branch that funktion 1 uses.
                hd0 = -x1 / 2.0 - Math.Sqrt(Math.Pow(x1 / 2.0, 2.0) - x2)

            End If
            If hd0 < 0.0 Then
                hd0 = 0.0
            End If

            'begrenzen bei maximalen Hub '27.04.13 hd0 nicht über Hub/D0ist (Handwert) hinaus stellen
            If hd0 > hub / d0ist Then
                hd0 = hub / d0ist
            End If

        End If

        ' A funktion value other than 1 or 2 leaves hd0 and alphaw unchanged and writes no trace.
        If funktion = 1 Then
            UTILITYDebugAusgabe(TW, "Subroutine S_HUB", 1, 1, 0)
            UTILITYDebugAusgabe(TW, "aggregat         [-      ]  : " & UTILITYMyFormat(aggregat, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "funktion         [-      ]  : " & UTILITYMyFormat(funktion, 20) & " |" & "alphaw Berechnen", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "Hub              [mm     ]  : " & UTILITYMyFormat(hub, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "d0ist            [mm     ]  : " & UTILITYMyFormat(d0ist, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "a1               [-      ]  : " & UTILITYMyFormat(alpha1, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "a2               [-      ]  : " & UTILITYMyFormat(alpha2, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "b2               [-      ]  : " & UTILITYMyFormat(beta2, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "c2               [-      ]  : " & UTILITYMyFormat(gamma2, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "hd0grenze        [-      ]  : " & UTILITYMyFormat(hd0grenze, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "alphawmax        [-      ]  : " & UTILITYMyFormat(alphawmax, 20) & " |" & "VdTUeV 966 Seite 4", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "Ergebnis", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "alphaw       [-      ]  : " & UTILITYMyFormat(alphaw, 20) & " |", 3, 3, 0)
        End If
        If funktion = 2 Then
            UTILITYDebugAusgabe(TW, "Subroutine S_HUB", 1, 1, 0)
            UTILITYDebugAusgabe(TW, "aggregat         [-      ]  : " & UTILITYMyFormat(aggregat, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "funktion         [-      ]  : " & UTILITYMyFormat(funktion, 20) & " |" & "hd0 Berechnen", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "Hub              [mm     ]  : " & UTILITYMyFormat(hub, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "d0ist            [mm     ]  : " & UTILITYMyFormat(d0ist, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "a1               [-      ]  : " & UTILITYMyFormat(alpha1, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "a2               [-      ]  : " & UTILITYMyFormat(alpha2, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "b2               [-      ]  : " & UTILITYMyFormat(beta2, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "c2               [-      ]  : " & UTILITYMyFormat(gamma2, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "hd0grenze        [-      ]  : " & UTILITYMyFormat(hd0grenze, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "alphawmax        [-      ]  : " & UTILITYMyFormat(alphawmax, 20) & " |" & "VdTUeV 966 Seite 4", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "alphawgrenze     [-      ]  : " & UTILITYMyFormat(alphawgrenze, 20) & " |", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "Ergebnis", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "hd0          [-      ]  : " & UTILITYMyFormat(hd0, 20) & " |", 3, 3, 0)
        End If
    End Sub
#End Region

End Module
