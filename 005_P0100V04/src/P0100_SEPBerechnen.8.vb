' Converts between the lift ratio hd0 and the coefficient alphaw for the aggregat codes G and F,
' and checks the selected accessories against the flange choices. SEP_HUB computes either
' direction depending on funktion and returns the result through its ByRef arguments.
' SEPAusschlussKontrolle1 reads the eight accessory numbers and both flanges from the shared bau
' record. It then scans the shared sep_sonderheit table for a flagged accessory that is selected,
' and reports a hit through erg.
Imports System.Math
Imports P0100V04.P0100_GlobVar
Imports System.Windows.Forms

Partial Module P0100_SEPBerechnen
    ''' <summary>
    ''' Funktion 1 maps hd0 to alphaw and funktion 2 inverts the same curve. Both hd0 and alphaw are
    ''' clamped in place, so the caller also sees the corrected input. The curve is linear up to hd0
    ''' = Kon_B and a downward parabola (Kon_C &lt; 0) beyond it.
    ''' </summary>
    Private Sub SEP_HUB(ByVal TW As System.Diagnostics.TextWriterTraceListener, ByRef aggregat As String, _
                        ByRef funktion As Integer, _
                        ByRef hd0 As Single, ByRef alphaw As Single, _
                        ByRef hub As Single, ByRef d0ist As Single)

        Utility.Utility_ErrPos = "01:SHUB"
        Dim Kon_A, Kon_B, Kon_C, Kon_D, Kon_E As Single
        Dim delta, p, q, Param_D, Param_B, Param_E As Single

        ' Kon_A to Kon_E define the two curve pieces and Param_E caps alphaw. Any other aggregat
        ' leaves them all zero.
        If aggregat = "G" Then ' Konstanten für Gleichungen Grossventil kl1
            Kon_A = 3.133
            Kon_B = 0.2144
            Kon_C = -13.8
            Kon_D = 8.92
            Kon_E = -0.607
            Param_E = 0.827 'UNGENAU
        ElseIf aggregat = "F" Then 'Festodrossel
            Kon_A = 2.1641
            Kon_B = 0.217
            Kon_C = -10.0
            Kon_D = 6.5
            Kon_E = -0.47
            Param_E = 0.576 'UNGENAU
        End If

        If funktion = 1 Then 'aus d0 --> alpha
            If hd0 < 0 Then hd0 = 0 'nur zur Sicherheit
            If hd0 > (hub / d0ist) Then hd0 = hub / d0ist 'hd0 / hd0max

            ' Example for G: hd0 = 0.1 gives 3.133 * 0.1 = 0.3133, and hd0 = 0.3 gives -13.8*0.09
            ' + 8.92*0.3 - 0.607 = 0.827, exactly the cap. At hd0 = Kon_B both pieces give about
            ' 0.671, so the joint has almost no step.
            If hd0 <= Kon_B Then 'wenn kleiner als B dann geradengleichung
                alphaw = Kon_A * hd0
            Else 'sonst quadratische gleichung
                alphaw = Kon_C * hd0 ^ 2 + Kon_D * hd0 + Kon_E
            End If

            If alphaw < 0 Then alphaw = 0
            If alphaw > Param_E Then alphaw = Param_E
        ElseIf funktion = 2 Then 'Alpha --> d0
            ' ----- Alpha --> d0
            If alphaw < 0 Then alphaw = 0
            If alphaw > Param_E Then alphaw = Param_E

            ' Param_B is the alphaw the linear piece reaches at hd0 = Kon_B (0.6717 for G), so it
            ' separates the two inverse branches.
            Param_B = Kon_A * Kon_B ' Kon_A x Kon_B = Parameter B 

            If alphaw <= Param_B Then
                hd0 = alphaw / Kon_A
            Else  '=A*X^2+B*X+C   
                ' Dividing C*h^2 + D*h + E = alphaw by C gives h^2 + p*h + q = 0, with p in
                ' Param_D and q in Param_E, which is reused after serving as the cap. The minus
                ' root is the smaller solution, on the rising side of the parabola. For G with
                ' alphaw 0.7: p = -0.6464, q = 0.0947, h = 0.3232 - 0.0987 = 0.2245. The earlier
                ' cap keeps alphaw below the vertex values 0.834 (G) and 0.586 (F), so the square
                ' root argument stays non-negative.
                Param_D = Kon_D / Kon_C
                Param_E = Kon_E / Kon_C - (alphaw / Kon_C)
                hd0 = (-Param_D / 2) - (Sqrt((Param_D / 2) ^ 2 - Param_E))
            End If

            If hd0 < 0 Then hd0 = 0 'nur zur Sicherheit
            If hd0 > (hub / d0ist) Then hd0 = hub / d0ist 'hd0 / hd0max
        End If 'Ende Alpha --> d0

    End Sub

    '------------------------------------------
    Public Sub SEPAusschlussKontrolle(ByVal was As String, ByVal RTB As System.Windows.Forms.RichTextBox, _
                                ByVal CO As System.Windows.Forms.ListBox, _
                                ByVal CO1 As System.Windows.Forms.ListBox)
        'primitive Ausschluss in RTB fehlende Kombi
        Dim Key, Zubehoer As String
        Dim i, p As Integer : Key = "" : Zubehoer = ""

        ' Utility_ErrPos is advanced before each stage as a position marker.
        Utility.Utility_ErrPos = "01:SEPAusschlussKontrolle"
        Utility.Utility_ErrPos = "02:SEPAusschlussKontrolle"
        If was = "EFLANSCH" Then ' Eflansch 
            'aus Eflansch folgt Auswahl der Zubehöre
        End If
        Utility.Utility_ErrPos = "03:SEPAusschlussKontrolle"
        If was = "ZUBEHOER" Then ' Zubehör 
            ' Each item is made the selection in turn to read its text, so the list ends on the
            ' last item and any selection handlers run once per item. An error on one item is
            ' swallowed and the loop goes on.
            For i = 0 To CO.Items.Count - 1
                Try
                    p = 0
                    CO.SelectedIndex = i
                    Key = CO.SelectedItem.ToString
                    Zubehoer = Mid(Key, 1, 5)

                Catch ex As Exception

                End Try
            Next

            'Primitive Ausschluss Zubehör
        End If
    End Sub
    ''' <summary>
    ''' Erg becomes TRUE when a record flagged for the given flange is among the selected
    ''' accessories, and FALSE otherwise. For any other value of was, erg keeps its incoming value.
    ''' </summary>
    Public Sub SEPAusschlussKontrolle1(ByVal was As String, ByVal SWert As String, ByRef erg As String)
        Dim z As Integer, Key, Zubehoer As String
        Dim E1, E2, E3, E4, E5, E6 As String
        Dim E7, E8, E9, E10, Suchstring As String
        Dim Err, ErrS, Flanschdefinition As String
        Dim x, i, j, Ergebnis, Zahl, Kombi As Integer
        Dim Zubehörstring As String : Zubehörstring = ""
        Dim KZB As String = ""

        Dim SEBAusschliesse, ERGSEBAusschliesse, Display As String
        Dim flange_e, flange_a As String
        Dim a As Integer, P0005_Key As String
        Dim PosErg As Integer, Lang As Integer, PosExist As Integer
        Dim Zahl1, Zahl2, Zahl3, Zahl4, Zahl5, Zahl6, Zahl21 As Integer
        Dim _Zubehörstring As String
        Utility.Utility_ErrPos = "01:SAusschlussKontrolle1"
        was = UCase(was)
        flange_e = Trim(bau.EndAus_FlangeE)
        flange_a = Trim(bau.EndAus_FlangeA)

        E1 = Trim(bau.EndAus_ZubehoerNummer1)
        E2 = Trim(bau.EndAus_ZubehoerNummer2)
        E3 = Trim(bau.EndAus_ZubehoerNummer3)
        E4 = Trim(bau.EndAus_ZubehoerNummer4)
        E5 = Trim(bau.EndAus_ZubehoerNummer5)
        E6 = Trim(bau.EndAus_ZubehoerNummer6)
        E7 = Trim(bau.EndAus_ZubehoerNummer7)
        E8 = Trim(bau.EndAus_ZubehoerNummer8)

        ' InStr searches this space-joined string, so a code also matches when it is contained in
        ' a longer selected number.
        Zubehörstring = E1 & " " & E2 & " " & E3 & " " & E4 & " " & E5 & " " & E6 & " " & E7 & " " & E8
        ' These are 1-based column positions in each sep_sonderheit record. Mid returns an empty
        ' string past the end, so shorter records never qualify.
        Zahl1 = 82
        Zahl2 = 83
        Zahl3 = 84
        Zahl4 = 85
        Zahl5 = 86
        Zahl6 = 87
        '==============================Eflansch
        If was = "EFLANSCH" Then ' Eflansch 
            Suchstring = ""
            erg = "FALSE"
            If flange_e <> "" Then
                ' A flange of "0" ends the check with erg already FALSE and no message.
                If flange_e = "0" Then Exit Sub
                ' A record qualifies when column 82 holds J and column 86 holds *. The first
                ' qualifying record whose five-character code is selected wins, because Suchstring
                ' is cleared for every miss and Exit For stops at the hit.
                For x = 0 To UBound(sep_sonderheit)
                    Suchstring = ""
                    If Mid(sep_sonderheit(x), Zahl1, 1) = "J" Then
                        If Mid(sep_sonderheit(x), Zahl5, 1) = "*" Then
                            KZB = Trim(Mid(sep_sonderheit(x), 1, 5))
                            If InStr(Zubehörstring, KZB) > 0 Then Suchstring = KZB : Exit For
                        End If
                    End If
                Next x
                If Suchstring <> "" Then '
                    _Zubehörstring = ""
                    ' Looks up the first record with that code to show its first 80 characters
                    ' instead of the bare code. If none is found, the code itself is shown.
                    For x = 0 To UBound(sep_sonderheit)
                        If Trim(Mid(sep_sonderheit(x), 1, 5)) = Suchstring Then
                            _Zubehörstring = Trim(Mid(sep_sonderheit(x), 1, 80))
                            Exit For
                        End If
                    Next
                    If _Zubehörstring <> "" Then Suchstring = _Zubehörstring
                    erg = "TRUE"
                    Utility.Utility_Titel = Utility.UDIALOG(0, 0) 'MsgBox-Titel
                    ' The message shows the MDIALOG text, the record text and SWert on separate
                    ' lines.
                    Utility.Utility_Meldung = MDIALOG(9, 30) & Utility.Utility_NL & Suchstring & Utility.Utility_NL & SWert
                    Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, vbCritical, _
                                    Utility.Utility_Titel)
                End If
            End If
        End If

        '===========================Aflansch
        If was = "AFLANSCH" Then ' Aflansch 
            Suchstring = ""
            erg = "FALSE"
            If flange_a <> "" Then
                ' Same search as for the inlet flange, but using column 87. A flange of "0" is not
                ' skipped, and no message box is shown.
                For x = 0 To UBound(sep_sonderheit)
                    Suchstring = ""
                    If Mid(sep_sonderheit(x), Zahl1, 1) = "J" Then
                        If Mid(sep_sonderheit(x), Zahl6, 1) = "*" Then
                            KZB = Trim(Mid(sep_sonderheit(x), 1, 5))
                            If InStr(Zubehörstring, KZB) > 0 Then Suchstring = KZB : Exit For
                        End If
                    End If
                Next x
                If Suchstring <> "" Then '
                    _Zubehörstring = ""
                    For x = 0 To UBound(sep_sonderheit)
                        If Trim(Mid(sep_sonderheit(x), 1, 5)) = Suchstring Then
                            _Zubehörstring = Trim(Mid(sep_sonderheit(x), 1, 80))
                            Exit For
                        End If
                    Next
                    If _Zubehörstring <> "" Then Suchstring = _Zubehörstring
                    erg = "TRUE"
                End If
            End If
        End If

    End Sub
End Module
