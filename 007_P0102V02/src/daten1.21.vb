' Post-processes the per-row result lists of the daten1 form. ZetaA derives two figures per row
' from Temperg_10, Temperg_8 and Temperg_17 and refills Temperg_5 and Temperg_6 with them,
' index-aligned to the source rows. The two Geschwindigkeiten routines rewrite velocity rows of
' Temperg_1, Temperg_2 or Temperg_3 in place, appending the ja or nein marker against
' bau.form2_vmax and the velocity as a percentage of it. All three loop over the first erganzahl
' items, so every list they read must hold at least that many entries. Each routine updates
' Utility_ErrPos step markers so that its error handler can name the failing step before resuming
' with the next statement.
Imports DatenLibrary
Partial Public Class daten1
    Inherits System.Windows.Forms.Form

    Private Sub ZetaA(ByVal TW As TextWriterTraceListener, ByRef fehler As Int32, ByVal norm As String)
        Dim i As Int32
        Dim rhzoll, hzoll, deltaptr, zetab, ccrit, cmittel As Single
        On Error GoTo fehler
        Utility_ErrPos = "01:ZetaA" : UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)
        fehler = 0
        ' Both output lists are cleared first and then get exactly one entry per row, so index i
        ' in Temperg_5 and Temperg_6 matches row i of the inputs.
        Temperg_5.Items.Clear()
        Temperg_6.Items.Clear()
        For i = 0 To erganzahl - 1
            Utility_ErrPos = "02:ZetaA"
            If norm = "DIN" Then rhzoll = CDbl(Temperg_10.Items(i).ToString)
            ' For ASTM the listed fractions are mapped to millimetres at 25.4 per inch (3/8 gives
            ' 9.525); any other text must parse as a number and is multiplied by 25.4.
            If norm = "ASTM" Then
                If Trim(Temperg_10.Items(i).ToString) = "3/8" Then
                    rhzoll = 9.525
                ElseIf Trim(Temperg_10.Items(i).ToString) = "1/2" Then
                    rhzoll = 12.7
                ElseIf Trim(Temperg_10.Items(i).ToString) = "3/4" Then
                    rhzoll = 19.05
                ElseIf Trim(Temperg_10.Items(i).ToString) = "1¼" Then
                    rhzoll = 31.75
                ElseIf Trim(Temperg_10.Items(i).ToString) = "1½" Then
                    rhzoll = 38.1
                ElseIf Trim(Temperg_10.Items(i).ToString) = "2½" Then
                    rhzoll = 63.5
                Else
                    rhzoll = CDbl(Temperg_10.Items(i).ToString) * 25.4
                End If
            End If
            Utility_ErrPos = "03:ZetaA"
            hzoll = CDbl(Temperg_8.Items(i).ToString)
            Utility_ErrPos = "04:ZetaA"
            zetab = CDbl(Temperg_17.Items(i).ToString)
            ' Rows whose Temperg_17 value equals 3.0E+33 skip the formula and receive the fixed
            ' text "3E+00     " in both lists.
            If zetab <> 3.0E+33F Then
                Utility_ErrPos = "05:ZetaA"
                ' Example: zetab 2 with rhzoll equal to hzoll gives deltaptr 2 × 1^4 = 2.
                deltaptr = zetab * ((rhzoll / hzoll) ^ 4)
                Utility_ErrPos = "06:ZetaA"
                Temperg_5.Items.Add(Format(deltaptr, "#####0.000"))
                Utility_ErrPos = "07:ZetaA"
                ' Only ccrit sees the value divided by 10; deltaptr above used the unscaled one.
                ' Continuing with rhzoll 12.7: 1.27, ccrit = 4 × 1.6129 / √2 ≈ 4.562, cmittel ≈
                ' 4.562 / 0.86 ≈ 5.305.
                rhzoll = rhzoll / 10
                ccrit = (4 * rhzoll ^ 2) / Math.Sqrt(deltaptr)
                cmittel = ccrit / 0.86
                Utility_ErrPos = "08:ZetaA"
                Temperg_6.Items.Add(Format(cmittel, "#####0.000"))
            Else
                Utility_ErrPos = "09:ZetaA"
                deltaptr = 3.0E+33F
                cmittel = 3.0E+33F
                Temperg_5.Items.Add("3E+00     ")
                Temperg_6.Items.Add("3E+00     ")
            End If
        Next i
        Utility_ErrPos = "99:ZetaA" : UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)
        On Error GoTo 0
        Exit Sub
' Reports the last Utility_ErrPos marker and the error text, then Resume Next continues after the
' failing statement, so one row can be left without output and shift later indices.
fehler:
        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
        Utility_Meldung = UDIALOG(0, 9) & Utility_NL & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Resume Next
    End Sub

    Private Sub GeschwindigkeitenVSMark(ByVal TW As TextWriterTraceListener, ByRef fehler As Int32, ByVal rho As Single, ByVal massenstrom As Single)
        Dim i As Int32
        Dim imedium As String
        Dim v, VmaxKapa, rhoh, mpunkth, Vmax As Single
        On Error GoTo fehler
        Utility_ErrPos = "01:VSMark" : UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)
        fehler = 0
        ' Any other form2_imedium value leaves imedium unset, no branch in the loop matches, and
        ' the rows stay unchanged.
        If bau.form2_imedium = 0 Then imedium = "GAS"
        If bau.form2_imedium = 1 Then imedium = "FLÜSSIGKEIT"
        ' Vmax and VmaxKapa both take bau.form2_vmax, so the gas and liquid branches compute
        ' identical results; rhoh and mpunkth serve only for the early exit.
        rhoh = rho : mpunkth = massenstrom : Vmax = bau.form2_vmax : VmaxKapa = bau.form2_vmax
        If rhoh = 3.0E+33F Or mpunkth = 3.0E+33F Then Exit Sub
        For i = 0 To erganzahl - 1
            ' The velocity is read from the first 10 characters of the row text, which must parse
            ' as a number.
            v = CDbl(Mid(Temperg_1.Items(i).ToString, 1, 10))
            If imedium = "GAS" Then
                ' Padding with 10 spaces lets Mid(zz, 1, 10) always return 10 characters, even for
                ' short rows, so the appended columns start at a fixed position. Example: v 12 and
                ' Vmax 20 give bild "60.00" and nein, since 12 ≤ 20.
                Dim bild As String = Format((v * 100) / Vmax, "##0.00") : Dim zz As String = Temperg_1.Items(i).ToString & Space(10)
                If v <= Vmax Then zz = Mid(zz, 1, 10) & "|" & nein & "|" Else zz = Mid(zz, 1, 10) & "|" & ja & "|"
                ' The row is rebuilt as the 10-character velocity, the marker between bars, and
                ' bild after passing through UTILITYFestFormat with "I06.00".
                UTILITYFestFormat("I06.00", bild) : Temperg_1.Items(i) = zz & bild & "|"
            ElseIf imedium = "FLÜSSIGKEIT" Then
                Dim bild As String = Format((v * 100) / VmaxKapa, "##0.00") : Dim zz As String = Temperg_1.Items(i).ToString & Space(10)
                If v <= VmaxKapa Then zz = Mid(zz, 1, 10) & "|" & nein & "|" Else zz = Mid(zz, 1, 10) & "|" & ja & "|"
                UTILITYFestFormat("I06.00", bild) : Temperg_1.Items(i) = zz & bild & "|"
            End If
        Next i
        Utility_ErrPos = "99:VSMark" : UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)
        On Error GoTo 0
        Exit Sub
fehler:
        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
        Utility_Meldung = UDIALOG(0, 9) & Utility_NL & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Resume Next
    End Sub

    Private Sub GeschwindigkeitenVAMark(ByVal TW As TextWriterTraceListener, ByRef fehler As Int32, ByVal was As String, ByVal rho As Single, ByVal massenstrom As Single)
        Dim i As Int32
        Dim imedium As String
        Dim va, VmaxKapa, rhoh, mpunkth, Vmax As Single
        On Error GoTo fehler
        Utility_ErrPos = "01:VAMark" : UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)
        fehler = 0
        If bau.form2_imedium = 0 Then imedium = "GAS"
        If bau.form2_imedium = 1 Then imedium = "FLÜSSIGKEIT"
        rhoh = rho : mpunkth = massenstrom : Vmax = bau.form2_vmax : VmaxKapa = bau.form2_vmax
        ' As in GeschwindigkeitenVSMark, a density or mass flow equal to 3.0E+33 leaves every row
        ' unmarked.
        If rhoh = 3.0E+33F Or mpunkth = 3.0E+33F Then Exit Sub
        For i = 0 To erganzahl - 1
            ' was selects the list: "L" reads and rewrites Temperg_2, "R" Temperg_3.
            If was = "L" Then va = CDbl(Mid(Temperg_2.Items(i).ToString, 1, 10))
            If was = "R" Then va = CDbl(Mid(Temperg_3.Items(i).ToString, 1, 10))
            If imedium = "GAS" Then
                ' Rows whose velocity equals 3.0E+33 are not compared against Vmax; they get a
                ' percentage of 0 and always the nein marker.
                If va <> 3.0E+33F Then
                    Dim bild As String = Format((va * 100) / Vmax, "##0.00") : Dim zz As String
                    If was = "L" Then zz = Temperg_2.Items(i) & Space(10)
                    If was = "R" Then zz = Temperg_3.Items(i) & Space(10)
                    If va <= Vmax Then zz = Mid(zz, 1, 10) & "|" & nein & "|" Else zz = Mid(zz, 1, 10) & "|" & ja & "|"
                    UTILITYFestFormat("I06.00", bild)
                    If was = "L" Then Temperg_2.Items(i) = zz & bild & "|"
                    If was = "R" Then Temperg_3.Items(i) = zz & bild & "|"
                Else
                    Dim bild As String = Format(0, "##0.00") : Dim zz As String
                    If was = "L" Then zz = Temperg_2.Items(i) & Space(10)
                    If was = "R" Then zz = Temperg_3.Items(i) & Space(10)
                    zz = Mid(zz, 1, 10) & "|" & nein & "|"
                    UTILITYFestFormat("I06.00", bild)
                    If was = "L" Then Temperg_2.Items(i) = zz & bild & "|"
                    If was = "R" Then Temperg_3.Items(i) = zz & bild & "|"
                End If
            ElseIf imedium = "FLÜSSIGKEIT" Then
                ' Same layout as the gas branch, measured against VmaxKapa, which holds the same
                ' value as Vmax.
                If va <> 3.0E+33F Then
                    Dim bild As String = Format((va * 100) / VmaxKapa, "##0.00") : Dim zz As String
                    If was = "L" Then zz = Temperg_2.Items(i) & Space(10)
                    If was = "R" Then zz = Temperg_3.Items(i) & Space(10)
                    If va <= VmaxKapa Then zz = Mid(zz, 1, 10) & "|" & nein & "|" Else zz = Mid(zz, 1, 10) & "|" & ja & "|"
                    UTILITYFestFormat("I06.00", bild)
                    If was = "L" Then Temperg_2.Items(i) = zz & bild & "|"
                    If was = "R" Then Temperg_3.Items(i) = zz & bild & "|"
                Else
                    Dim bild As String = Format(0, "##0.00") : Dim zz As String
                    If was = "L" Then zz = Temperg_2.Items(i) & Space(10)
                    If was = "R" Then zz = Temperg_3.Items(i) & Space(10)
                    zz = Mid(zz, 1, 10) & "|" & nein & "|"
                    UTILITYFestFormat("I06.00", bild)
                    If was = "L" Then Temperg_2.Items(i) = zz & bild & "|"
                    If was = "R" Then Temperg_3.Items(i) = zz & bild & "|"
                End If
            End If
        Next i
        Utility_ErrPos = "99:VAMark" : UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)
        On Error GoTo 0
        Exit Sub
fehler:
        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
        Utility_Meldung = UDIALOG(0, 9) & Utility_NL & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Resume Next
    End Sub
End Class
