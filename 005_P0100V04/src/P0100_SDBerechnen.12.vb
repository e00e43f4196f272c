' Checks whether the flange selected for the current build clashes with any of its eight
' end-fitting accessory numbers, using the fixed-width rows of sdin_sonderheit. The argument was
' picks the E or A flange check. The outcome is returned in erg as the string TRUE or FALSE. Only
' the E flange check also shows the user a message.
Partial Module P0100_SDBerechnen


    Public Sub SDINAusschlussKontrolle1(ByVal was As String, ByVal SWert As String, ByRef erg As String)

        Dim EA As String = ""
        Dim EA1 As String = ""
        Dim EA2 As String = ""
        Dim EA3 As String = ""
        Dim EA4 As String = ""
        Dim EA5 As String = ""
        Dim EA6 As String = ""
        Dim EA7 As String = ""
        Dim EA8 As String = ""
        Dim EF As String = ""
        Dim AF As String = ""

        Dim i, a, z1, x1, z2, cc, cp As Integer
        Dim AKZ As String = ""
        Dim SONTEXT As String = ""
        Dim SDSONTEXT As String = ""

        Utility_ErrPos = "01:SAusschlussKontrolle1"
        ' Upper-casing was makes the mode test case-insensitive; any value other than EFLANSCH or
        ' AFLANSCH leaves erg as the caller passed it.
        was = UCase(was)
        EF = Microsoft.VisualBasic.Trim(bau.EndAus_FlangeE)
        AF = Microsoft.VisualBasic.Trim(bau.EndAus_FlangeA)

        EA1 = Microsoft.VisualBasic.Trim(bau.EndAus_ZubehoerNummer1)
        EA2 = Microsoft.VisualBasic.Trim(bau.EndAus_ZubehoerNummer2)
        EA3 = Microsoft.VisualBasic.Trim(bau.EndAus_ZubehoerNummer3)
        EA4 = Microsoft.VisualBasic.Trim(bau.EndAus_ZubehoerNummer4)
        EA5 = Microsoft.VisualBasic.Trim(bau.EndAus_ZubehoerNummer5)
        EA6 = Microsoft.VisualBasic.Trim(bau.EndAus_ZubehoerNummer6)
        EA7 = Microsoft.VisualBasic.Trim(bau.EndAus_ZubehoerNummer7)
        EA8 = Microsoft.VisualBasic.Trim(bau.EndAus_ZubehoerNummer8)
        ' Joining the eight accessory numbers with spaces lets one InStr call test a code against
        ' all of them; InStr matches substrings, so code 12 is also found inside accessory 123.
        EA = EA1 + " " + EA2 + " " + EA3 + " " + EA4 + " " + EA5 + " " + EA6 + " " + EA7 + " " + EA8
        ' These are 1-based column positions in each sdin_sonderheit row: z1 holds the J flag, and
        ' cc and cp hold the asterisk markers for the E and A flange.
        z1 = 82
        z2 = 83
        x1 = 84
        a = 85
        cc = 86
        cp = 87

        If was = "EFLANSCH" Then
            SONTEXT = ""
            ' erg stays FALSE when EF is empty, when EF is 0, or when no row matches.
            erg = "FALSE"
            If EF <> "" Then
                If EF = "0" Then
                    Exit Sub
                End If
                For i = 0 To UBound(sdin_sonderheit)
                    SONTEXT = ""
                    ' A row counts only if it has J at column 82 and an asterisk in the flange
                    ' column. The first row whose five-character code appears among the
                    ' accessories wins, and the loop stops there.
                    If Mid(sdin_sonderheit(i), z1, 1) = "J" Then
                        If Mid(sdin_sonderheit(i), cc, 1) = "*" Then
                            AKZ = Trim(Mid(sdin_sonderheit(i), 1, 5))
                            If InStr(EA, AKZ) > 0 Then
                                SONTEXT = AKZ
                                Exit For
                            End If
                        End If
                    End If
                Next i
                If SONTEXT <> "" Then
                    SDSONTEXT = ""
                    ' A second pass takes the first row with that code and uses its first 80
                    ' columns as the message text; if no row is found, the bare code is kept.
                    For i = 0 To UBound(sdin_sonderheit)
                        If Trim(Mid(sdin_sonderheit(i), 1, 5)) = SONTEXT Then
                            SDSONTEXT = Trim(Mid(sdin_sonderheit(i), 1, 80))
                            Exit For
                        End If
                    Next i
                    If SDSONTEXT <> "" Then
                        SONTEXT = SDSONTEXT
                    End If
                    erg = "TRUE"
                    ' The title and message come from the UDIALOG and MDIALOG tables, followed by
                    ' the matched text and SWert; the sub exits whatever the user answers.
                    Utility_Titel = UDIALOG(0, 0)
                    Utility_Meldung = MDIALOG(9, 30) + Utility_NL + SONTEXT + Utility_NL + SWert
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                    Exit Sub
                End If
            End If
        End If
        If was = "AFLANSCH" Then
            SONTEXT = ""
            erg = "FALSE"
            If AF <> "" Then
                For i = 0 To UBound(sdin_sonderheit)
                    SONTEXT = ""
                    If Mid(sdin_sonderheit(i), z1, 1) = "J" Then
                        ' This repeats the E flange search using column cp, but it sets erg to
                        ' TRUE without showing any message.
                        If Mid(sdin_sonderheit(i), cp, 1) = "*" Then
                            AKZ = Trim(Mid(sdin_sonderheit(i), 1, 5))
                            If InStr(EA, AKZ) > 0 Then
                                SONTEXT = AKZ
                                Exit For
                            End If
                        End If
                    End If
                Next i
                If SONTEXT <> "" Then
                    SDSONTEXT = ""
                    For i = 0 To UBound(sdin_sonderheit)
                        If Trim(Mid(sdin_sonderheit(i), 1, 5)) = SONTEXT Then
                            SDSONTEXT = Trim(Mid(sdin_sonderheit(i), 1, 80))
                            Exit For
                        End If
                    Next i
                    If SDSONTEXT <> "" Then
                        SONTEXT = SDSONTEXT
                    End If
                    erg = "TRUE"
                Else
                End If
            Else
            End If
        Else
        End If
    End Sub

End Module
