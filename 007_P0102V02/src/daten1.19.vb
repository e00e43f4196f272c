' Works out a whole-number d3 dimension for the left or right connection of a part, and reads
' flange sizes out of stored connection texts. VA500_VA510_d3 picks one character of ADS by side,
' then either subtracts an allowance from di or looks up a fixed value. The branch depends on norm
' ("DIN" or "ASTM"), that character and a size string. It then rounds d3 by a rule chosen from the
' governing size. TYPAUFBEREITEN_FLANSCH takes three-character size fragments from the left and
' right connection texts held in the shared GlobalBufferV2.bau. Both methods write "01:" and "99:"
' markers to Utility.Utility_ErrPos on entry and exit, so after a failure the marker still shows
' the entry value.
Partial Public Class daten1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' d3 is ByRef and is only assigned when a branch matches, so for any unmatched norm, letter or
	''' size the caller's value comes back unchanged.
	''' </summary>
	Private Sub VA500_VA510_d3(ByVal was As String, ByVal norm As String, ByVal ADS As String, ByVal dn As String, ByVal ds As String, ByVal DNflansch As String, ByVal DNmuffe As String, ByVal di As Single, ByVal da As Single, ByRef d3 As Single)
		Utility.Utility_ErrPos = "01:VA500_VA510_d3"
		Dim iAnschluss As Integer
		Dim dDa, dDi As Single
        ' was is compared case-insensitively; it must be L or R, because otherwise iAnschluss
        ' stays 0 and Mid rejects a start position of 0.
        If UCase(was) = "L" Then iAnschluss = 1
        If UCase(was) = "R" Then iAnschluss = 2
        ' dn2 holds the size string that decides the final rounding; it stays Nothing when no
        ' connection letter matches, and then neither rounding block runs.
        Dim dn2 As String
        'Einschweißflansch
        If norm = "DIN" Then
            If Mid(ADS, iAnschluss, 1) = "S" Then
                dn2 = Trim(dn)
                'DN10
                If Trim(dn) = "10" Then
                    dDa = da
                    dDi = di
                    ' For DN10 a di from 6 up to 8.5 maps to 5 or 6 regardless of da, while a di
                    ' below 6 leaves d3 untouched.
                    If dDi >= 6 And dDi < 7 Then d3 = 5
                    If dDi >= 7 And dDi < 8 Then d3 = 5
                    If dDi >= 8 And dDi < 8.5 Then d3 = 6
                    ' Example: di 10 with da 16 gives 10 - 2.5 = 7.5, which the DIN rounding below
                    ' floors to 7; with da 20 the allowance is 3, giving 7.
                    If dDi >= 8.5 Then
                        If dDa <= 16.99 Then
                            d3 = dDi - 2.5
                            If d3 > 8 Then d3 = 8
                        Else
                            d3 = dDi - 3
                            If d3 > 8 Then d3 = 8
                        End If
                    End If
                    'DN15
                ElseIf Trim(dn) = "15" Then
                    dDa = da
                    dDi = di
                    ' DN15 has a single allowance: di 16 gives 11.5, floored later to 11, and di
                    ' 20 gives 15.5, which is capped to 13.
                    d3 = dDi - 4.5
                    If d3 > 13 Then d3 = 13
                    'DN25
                ElseIf Trim(dn) = "25" Then
                    dDa = da
                    dDi = di
                    ' The da bands are tested with separate Ifs but do not overlap, so exactly one
                    ' allowance applies; a da of 43.995 falls between 43.99 and 48.99 and takes
                    ' the 7.5 allowance.
                    If dDa <= 43.99 Then
                        d3 = dDi - 6
                        If d3 > 20 Then d3 = 20
                    End If
                    If dDa > 43.99 And dDa <= 48.99 Then
                        d3 = dDi - 7.5
                        If d3 > 20 Then d3 = 20
                    End If
                    If dDa > 48.99 Then
                        d3 = dDi - 8.5
                        If d3 > 20 Then d3 = 20
                    End If
                    'DN40
                ElseIf Trim(dn) = "40" Then
                    dDa = da
                    dDi = di
                    ' Six da bands raise the allowance from 8 to 13 as da grows; for example da 60
                    ' and di 50 give 50 - 9 = 41, capped to 40.
                    If dDa <= 54.99 Then
                        d3 = dDi - 8
                        If d3 > 40 Then d3 = 40
                    End If
                    If dDa > 54.99 And dDa <= 60.99 Then
                        d3 = dDi - 9
                        If d3 > 40 Then d3 = 40
                    End If
                    If dDa > 60.99 And dDa <= 72.99 Then
                        d3 = dDi - 10
                        If d3 > 40 Then d3 = 40
                    End If
                    If dDa > 72.99 And dDa <= 74.99 Then
                        d3 = dDi - 11
                        If d3 > 40 Then d3 = 40
                    End If
                    If dDa > 74.99 And dDa <= 82.99 Then
                        d3 = dDi - 12
                        If d3 > 40 Then d3 = 40
                    End If
                    If dDa > 82.99 Then
                        d3 = dDi - 13
                        If d3 > 40 Then d3 = 40
                    End If
                    'DN50
                ElseIf Trim(dn) = "50" Then
                    dDa = da
                    dDi = di
                    ' DN50 uses the same bands, allowances and cap as DN40.
                    If dDa <= 54.99 Then
                        d3 = dDi - 8
                        If d3 > 40 Then d3 = 40
                    End If
                    If dDa > 54.99 And dDa <= 60.99 Then
                        d3 = dDi - 9
                        If d3 > 40 Then d3 = 40
                    End If
                    If dDa > 60.99 And dDa <= 72.99 Then
                        d3 = dDi - 10
                        If d3 > 40 Then d3 = 40
                    End If
                    If dDa > 72.99 And dDa <= 74.99 Then
                        d3 = dDi - 11
                        If d3 > 40 Then d3 = 40
                    End If
                    If dDa > 74.99 And dDa <= 82.99 Then
                        d3 = dDi - 12
                        If d3 > 40 Then d3 = 40
                    End If
                    If dDa > 82.99 Then
                        d3 = dDi - 13
                        If d3 > 40 Then d3 = 40
                    End If
                End If
            End If
            'Einschraubteil
            If Mid(ADS, iAnschluss, 1) = "U" Then
                dn2 = Trim(dn)
                If Trim(dn) = "10" Then
                    d3 = 8
                ElseIf Trim(dn) = "15" Then
                    d3 = 13
                ElseIf Trim(dn) = "25" Then
                    d3 = 20
                ElseIf Trim(dn) = "40" Then
                    d3 = 32
                ElseIf Trim(dn) = "50" Then
                    d3 = 40
                End If
            End If
            'Anschraubflansch
            If Mid(ADS, iAnschluss, 1) = "F" Then
                dn2 = Trim(dn)
                If Trim(dn) = "10" Then
                    d3 = 8
                ElseIf Trim(dn) = "15" Then
                    d3 = 12
                ElseIf Trim(dn) = "25" Then
                    d3 = 20
                ElseIf Trim(dn) = "40" Then
                    d3 = 32
                ElseIf Trim(dn) = "50" Then
                    d3 = 40
                End If
            End If
            'Überwurfmuffe Gegenmantel
            If Mid(ADS, iAnschluss, 1) = "M" Then
                ' Here the governing size comes from DNmuffe, so muffe sizes "20" and "32" match
                ' neither rounding block below; their table values are already whole.
                dn2 = Trim(DNmuffe)
                If Trim(DNmuffe) = "10" Then
                    d3 = 10
                End If
                If Trim(DNmuffe) = "15" Then
                    d3 = 13
                End If
                If Trim(DNmuffe) = "20" Then
                    d3 = 20
                End If
                If Trim(DNmuffe) = "25" Then
                    d3 = 20
                End If
                If Trim(DNmuffe) = "32" Then
                    d3 = 32
                End If
                If Trim(DNmuffe) = "40" Then
                    d3 = 40
                End If
                If Trim(DNmuffe) = "50" Then
                    d3 = 40
                End If
            End If
            'darf nur ganzahlige d3 enthalten nochmals prüfen
            If dn2 = "10" Or dn2 = "15" Then
                Dim vkomma As Single
                Dim vkomma2 As Single
                vkomma = Int(d3)
                vkomma2 = d3 - vkomma
                d3 = vkomma
            End If
            ' Larger DIN sizes are floored and then brought down to an even number: 19.5 gives Int
            ' 19, Int(19 / 2) = 9, and d3 = 18.
            If dn2 = "25" Or dn2 = "40" Or dn2 = "50" Then
                Dim vkomma, vkomma2, vkomma3 As Single
                vkomma = Int(d3)
                vkomma2 = d3 - vkomma
                vkomma3 = Int(vkomma / 2)
                d3 = vkomma3 * 2
            End If
        End If
        'Hastelloy,.....
        If norm = "ASTM" Then
            'Einschweißflansch
            If Mid(ADS, iAnschluss, 1) = "W" Then
                dn2 = Trim(dn)
                dDi = di
                ' Example: di 10.5 gives 8.5, which the ASTM rounding below raises to 9. The cap
                ' of 13 is checked even when di is below 6, where it acts on the caller's incoming
                ' d3.
                If Trim(dn) = "1/2" Then
                    If dDi >= 6 And dDi <= 7 Then d3 = 6
                    If dDi > 7 Then d3 = dDi - 2
                    If d3 > 13 Then d3 = 13
                End If
                If Trim(dn) = "1" Then
                    d3 = dDi - 4
                    If d3 > 20 Then d3 = 20
                End If
                ' Example: di 52.5 gives 46.5, which is capped to 40.
                If Trim(dn) = "2" Then
                    d3 = dDi - 6
                    If d3 > 40 Then d3 = 40
                End If
            End If
            'Einschraubteil
            If Mid(ADS, iAnschluss, 1) = "U" Then
                dn2 = Trim(dn)
                If Trim(dn) = "1/2" Then
                    d3 = 13
                ElseIf Trim(dn) = "1" Then
                    d3 = 20
                ElseIf Trim(dn) = "2" Then
                    d3 = 40
                End If
            End If
            'Anschraubflansch
            If Mid(ADS, iAnschluss, 1) = "A" Then
                dn2 = Trim(DNflansch)
                If Trim(DNflansch) = "1/2" Then
                    If Trim(ds) = "300" Then
                        d3 = 12
                    ElseIf Trim(ds) = "400" Then
                        d3 = 12
                    ElseIf Trim(ds) = "600" Then
                        d3 = 12
                    ElseIf Trim(ds) = "900" Then
                        d3 = 9
                    ElseIf Trim(ds) = "1500" Then
                        d3 = 9
                    ElseIf Trim(ds) = "2500" Then
                        d3 = 5
                    End If
                ElseIf Trim(DNflansch) = "3/4" Then
                    If Trim(ds) = "300" Then
                        d3 = 18
                    ElseIf Trim(ds) = "400" Then
                        d3 = 18
                    ElseIf Trim(ds) = "600" Then
                        d3 = 18
                    ElseIf Trim(ds) = "900" Then
                        d3 = 12
                    ElseIf Trim(ds) = "1500" Then
                        d3 = 12
                    ElseIf Trim(ds) = "2500" Then
                        d3 = 9
                    End If
                ElseIf Trim(DNflansch) = "1" Then
                    If Trim(ds) = "300" Then
                        d3 = 3.0E+33F
                    ElseIf Trim(ds) = "400" Then
                        d3 = 18
                    ElseIf Trim(ds) = "600" Then
                        d3 = 18
                    ElseIf Trim(ds) = "900" Then
                        d3 = 18
                    ElseIf Trim(ds) = "1500" Then
                        d3 = 18
                    ElseIf Trim(ds) = "2500" Then
                        d3 = 12
                    End If
                ElseIf Trim(DNflansch) = "1¼" Then
                    If Trim(ds) = "300" Then
                        d3 = 32
                    ElseIf Trim(ds) = "400" Then
                        d3 = 28
                    ElseIf Trim(ds) = "600" Then
                        d3 = 28
                    ElseIf Trim(ds) = "900" Then
                        d3 = 20
                    ElseIf Trim(ds) = "1500" Then
                        d3 = 20
                    ElseIf Trim(ds) = "2500" Then
                        d3 = 18
                    End If
                ElseIf Trim(DNflansch) = "1½" Then
                    If Trim(ds) = "300" Then
                        d3 = 36
                    ElseIf Trim(ds) = "400" Then
                        d3 = 32
                    ElseIf Trim(ds) = "600" Then
                        d3 = 32
                    ElseIf Trim(ds) = "900" Then
                        d3 = 28
                    ElseIf Trim(ds) = "1500" Then
                        d3 = 28
                    ElseIf Trim(ds) = "2500" Then
                        d3 = 20
                    End If
                ElseIf Trim(DNflansch) = "2" Then
                    If Trim(ds) = "300" Then
                        d3 = 3.0E+33F
                    ElseIf Trim(ds) = "400" Then
                        d3 = 3.0E+33F
                    ElseIf Trim(ds) = "600" Then
                        d3 = 3.0E+33F
                    ElseIf Trim(ds) = "900" Then
                        d3 = 36
                    ElseIf Trim(ds) = "1500" Then
                        d3 = 36
                    ElseIf Trim(ds) = "2500" Then
                        d3 = 32
                    End If
                ElseIf Trim(DNflansch) = "2½" Then
                    If Trim(ds) = "300" Then
                        d3 = 3.0E+33F
                    ElseIf Trim(ds) = "400" Then
                        d3 = 3.0E+33F
                    ElseIf Trim(ds) = "600" Then
                        d3 = 3.0E+33F
                    ElseIf Trim(ds) = "900" Then
                        d3 = 40
                    ElseIf Trim(ds) = "1500" Then
                        d3 = 40
                    ElseIf Trim(ds) = "2500" Then
                        d3 = 36
                    End If
                ElseIf Trim(DNflansch) = "3" Then
                    If Trim(ds) = "300" Then
                        d3 = 3.0E+33F
                    ElseIf Trim(ds) = "400" Then
                        d3 = 3.0E+33F
                    ElseIf Trim(ds) = "600" Then
                        d3 = 3.0E+33F
                    ElseIf Trim(ds) = "900" Then
                        d3 = 3.0E+33F
                    ElseIf Trim(ds) = "1500" Then
                        d3 = 3.0E+33F
                    ElseIf Trim(ds) = "2500" Then
                        d3 = 40
                    End If
                End If
            End If
            'Überwurfmuffe Gegenmantel
            If Mid(ADS, iAnschluss, 1) = "M" Then
                ' The union-nut case looks d3 up from DNmuffe; "3/8" only appears here and in the
                ' ceiling rounding set below.
                dn2 = Trim(DNmuffe)
                If Trim(DNmuffe) = "3/8" Then
                    d3 = 10
                End If
                If Trim(DNmuffe) = "1/2" Then
                    d3 = 13
                End If
                If Trim(DNmuffe) = "3/4" Then
                    d3 = 20
                End If
                If Trim(DNmuffe) = "1" Then
                    d3 = 20
                End If
                If Trim(DNmuffe) = "1¼" Then
                    d3 = 32
                End If
                If Trim(DNmuffe) = "1½" Then
                    d3 = 40
                End If
                If Trim(DNmuffe) = "2" Then
                    d3 = 40
                End If
            End If
            'darf nur ganzahlige d3 enthalten nochmals prüfen
            If dn2 = "3/8" Or dn2 = "1/2" Or dn2 = "3/4" Then
                Dim vkomma As Single
                Dim vkomma2 As Single
                vkomma = Int(d3)
                vkomma2 = d3 - vkomma
                If vkomma2 > 0 Then
                    d3 = vkomma + 1
                Else
                    d3 = vkomma
                End If
            End If
            ' Larger ASTM sizes are rounded up and then raised to an even number: 17.5 gives 18,
            ' which stays, while 18.5 gives 19 and then 20.
            If dn2 = "1" Or dn2 = "1¼" Or dn2 = "1½" Or dn2 = "2" Or dn2 = "2½" Or dn2 = "3" Then
                Dim vkomma, vkomma2, vkomma3 As Single
                vkomma = Int(d3)
                vkomma2 = d3 - vkomma
                If vkomma2 > 0 Then
                    d3 = vkomma + 1
                Else
                    d3 = vkomma
                End If
                vkomma3 = Int(d3 / 2)
                vkomma2 = d3 - (2 * vkomma3)
                If vkomma2 <> 0 Then d3 = d3 + 1
            End If
        End If
        ' The exit marker is reached only when nothing threw; otherwise "01:VA500_VA510_d3"
        ' remains in Utility_ErrPos.
        Utility.Utility_ErrPos = "99:VA500_VA510_d3"
	End Sub
	''' <summary>
	''' Fills DNflanschL and DNflanschR from the left and right connection texts, using ADS
	''' characters 1 and 2 to decide whether each side is a flange under the given norm.
	''' </summary>
	Private Sub TYPAUFBEREITEN_FLANSCH(ByVal norm As String, ByVal ADS As String, ByRef DNflanschL As String, ByRef DNflanschR As String)
		' Any runtime error here moves on to the next statement, so a failed step leaves the
		' output at whatever it last held, which after the reset is an empty string.
		On Error Resume Next
		Utility.Utility_ErrPos = "01:TYPAUFBEREITEN_FLANSCH"
        Dim i As Integer
        ' Both outputs are cleared first, so a side whose ADS letter or norm does not match
        ' returns "" rather than the caller's old text.
        DNflanschL = ""
        DNflanschR = ""
        If norm = "DIN" Then
            If Mid(ADS, 1, 1) = "F" Then
                'DIN;DN
                'nach DN suchen
                If Mid(GlobalBufferV2.bau.form2_anschlusstextL, 1, Len("EN")) = "EN" Then
                    ' If "DN" is absent InStr gives 0, so i becomes 2 and the three characters
                    ' from position 2 are taken instead.
                    i = InStr(GlobalBufferV2.bau.form2_anschlusstextL, "DN")
                    i = i + Len("DN")
                    ' Example: "EN 1092-1 DN25 PN16" yields "25 ", so the three characters can
                    ' include a trailing blank or a following character.
                    DNflanschL = Mid(GlobalBufferV2.bau.form2_anschlusstextL, i, 3)
                Else
                    ' Non-EN DIN texts hold the size in characters 3 to 5.
                    DNflanschL = Mid(GlobalBufferV2.bau.form2_anschlusstextL, 3, 3)
                End If
            End If
        ElseIf norm = "ASTM" Then
            If Mid(ADS, 1, 1) = "A" Then
                ' ASTM flange texts hold the size in characters 4 to 6; the letter checked is "A",
                ' not "F".
                DNflanschL = Mid(GlobalBufferV2.bau.form2_anschlusstextL, 4, 3)
            End If

        End If
        If norm = "DIN" Then
            ' The right side repeats the left-side logic, using ADS character 2 and
            ' form2_anschlusstextR.
            If Mid(ADS, 2, 1) = "F" Then
                'DIN;DN
                'nach DN suchen
                If Mid(GlobalBufferV2.bau.form2_anschlusstextR, 1, Len("EN")) = "EN" Then
                    i = InStr(GlobalBufferV2.bau.form2_anschlusstextR, "DN")
                    i = i + Len("DN")
                    DNflanschR = Mid(GlobalBufferV2.bau.form2_anschlusstextR, i, 3)
                Else
                    DNflanschR = Mid(GlobalBufferV2.bau.form2_anschlusstextR, 3, 3)
                End If
            End If
        ElseIf norm = "ASTM" Then
            If Mid(ADS, 2, 1) = "A" Then
                DNflanschR = Mid(GlobalBufferV2.bau.form2_anschlusstextR, 4, 3)
            End If
        End If
ende:
        Utility.Utility_ErrPos = "99:TYPAUFBEREITEN_FLANSCH"
    End Sub
End Class
