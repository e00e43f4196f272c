' Clears earlier results whenever a selection on the form changes, switches the result text box
' between its normal and an enlarged layout, and builds candidate part lists for the inlet and
' outlet connections. Anschlussarten reads one side's connection type from the bau flag arrays and
' the matching list box. It scans the VDATEN records and fills TempEintritt (side L) or
' TempAustritt (side R) with entries tagged by record index. KonAnschluss relies on both lists
' being filled: it keeps the inlet entries whose leading text also appears among the outlet
' entries and copies them to Temperg_0. Every handler but the resize button returns early while
' NichtAusfuehren is True, and all except that button set Utility_ErrPos so error messages name
' the current step.
Imports DatenLibrary.GlobalBufferV2
Imports CapitalsClass.Utility

Partial Public Class daten1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves all these list boxes. The sender's name, upper-cased, tells which control
    ''' fired and is passed to ErgebnisClear, so results built from the old selection are discarded.
    ''' </summary>
    Private Sub LB1_0_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LB1_0.SelectedIndexChanged, LB1_1.SelectedIndexChanged, LB1_2.SelectedIndexChanged, LB3_0.SelectedIndexChanged, LB3_1.SelectedIndexChanged, LB6_1.SelectedIndexChanged, LB6_0.SelectedIndexChanged, LB5_1.SelectedIndexChanged, LB5_0.SelectedIndexChanged, LB4_1.SelectedIndexChanged, LB4_0.SelectedIndexChanged, LB3_3.SelectedIndexChanged, LB3_2.SelectedIndexChanged, LB5_3.SelectedIndexChanged, LB5_2.SelectedIndexChanged, LB4_3.SelectedIndexChanged, LB4_2.SelectedIndexChanged, LB6_3.SelectedIndexChanged, LB6_2.SelectedIndexChanged, LB2_1.SelectedIndexChanged, LB2_0.SelectedIndexChanged
        Dim _name As String
        Utility_ErrPos = "01:LB1_0.SelectedIndexChanged"
        ' While NichtAusfuehren is True the handler does nothing, so controls changed during that
        ' time leave results untouched.
        If (NichtAusfuehren = True) Then Exit Sub
        _name = sender.name
        _name = _name.ToUpper
        If _name = "LB1_0" Then
            If RB1_0.Checked = True Then
                ' Takes the first character after the first "~", trimmed and upper-cased, so
                ' "Type~N" gives "N". If the text has no "~", IndexOf returns -1 and the first
                ' character is read instead.
                Dim h As String = LB1_0.SelectedItem.ToString
                Dim m As Integer = h.IndexOf("~")
                h = UCase(Trim(h.Substring(m + 1, 1)))
                ' An "N" marker unchecks and locks CB1_0. Any other character only re-enables it
                ' and keeps its checked state.
                If h = "N" Then
                    CB1_0.Checked = False
                    CB1_0.Enabled = False
                Else
                    CB1_0.Enabled = True
                End If
            End If
        End If
        ' Runs for every sender. If CB1_0 was checked above, unchecking it also raises
        ' CB1_0_CheckedChanged, which clears results on its own.
        ErgebnisClear(_name, "")
    End Sub

#Region "ErgebnisSub"
    Private Sub LB7_1_SelectedIndexChanged1(sender As Object, e As EventArgs) Handles LB7_1.SelectedIndexChanged
        Dim _name As String
        Utility_ErrPos = "01:LB7_1_CheckedChanged"
        If (NichtAusfuehren = True) Then Exit Sub
        _name = sender.name
        _name = _name.ToUpper
        ' DefaultVmax runs before the results are cleared, on every selection change of LB7_1.
        DefaultVmax()
        ErgebnisClear(_name, "")
    End Sub


    Private Sub LB8_1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LB8_1.SelectedIndexChanged
        Dim _name As String
        Utility_ErrPos = "01:LB8_1_CheckedChanged"
        If (NichtAusfuehren = True) Then Exit Sub
        _name = sender.name
        _name = _name.ToUpper
        ErgebnisClear(_name, "")
    End Sub


    Private Sub CB1_0_CheckedChanged(sender As Object, e As EventArgs) Handles CB1_0.CheckedChanged
        Dim _name As String
        Utility_ErrPos = "01:CB1_0_CheckedChanged"
        If (NichtAusfuehren = True) Then Exit Sub
        _name = sender.name
        _name = _name.ToUpper
        ErgebnisClear(_name, "")
    End Sub

    ''' <summary>
    ''' Switches RTB1 between its saved geometry and an enlarged layout that reaches the top of the
    ''' form and keeps its bottom edge. Top = 0 marks the enlarged state.
    ''' </summary>
    Private Sub ButtonErgGross_Click(sender As Object, e As EventArgs) Handles ButtonErgGross.Click

        ' Static locals keep the saved Top, Left, Width and Height from one click to the next, so
        ' the following click can restore them.
        Static bf As Single
        Static bg As Single
        Static bh As Single
        Static bi As Single

        If bau.TeilBerechnet_0 <> 2 Then
        End If

        ' Redraw is locked while several geometry and visibility changes are made, and released
        ' after both branches, so they show as one update.
        cLockUpdate.LockWindow(Me.Handle, True)
        ' Top = 0 means the box is currently enlarged, so the saved geometry is written back.
        If RTB1.Top = 0 Then
            RTB1.Top = bf
            RTB1.Left = bg
            RTB1.Width = bh
            RTB1.Height = bi

            Try

                ' Restoring hides the four status icons and their labels, and enlarging shows
                ' them. Errors from these controls are swallowed.
                PBErgebnisOK.Visible = False
                PBErgebnisNO.Visible = False
                PBErgebnisINFO.Visible = False
                PBergebnisWARN.Visible = False

                LabelErgebnisOK.Visible = False
                LabelErgebnisNO.Visible = False
                LabelErgebnisINFO.Visible = False
                LabelErgebnisWARN.Visible = False

            Catch ex As Exception

            End Try

        Else
            ' Saves the geometry before enlarging. Height grows by the old Top so the bottom stays
            ' in place: Top 120, Height 200 becomes Top 0, Height 320, with the bottom still at
            ' 320.
            bf = RTB1.Top
            bg = RTB1.Left
            bh = RTB1.Width
            bi = RTB1.Height
            RTB1.Top = 0
            RTB1.Left = bg
            RTB1.Width = bh
            RTB1.Height = bf + bi

            Try

                PBErgebnisOK.Visible = True
                PBErgebnisNO.Visible = True
                PBErgebnisINFO.Visible = True
                PBergebnisWARN.Visible = True

                LabelErgebnisOK.Visible = True
                LabelErgebnisNO.Visible = True
                LabelErgebnisINFO.Visible = True
                LabelErgebnisWARN.Visible = True

            Catch ex As Exception

            End Try
        End If
        cLockUpdate.LockWindow(Me.Handle, False)

    End Sub
#End Region 'GROSS?KLEIN

#Region "Secondary Procedures"
    ''' <summary>
    ''' For each TempEintritt entry, compares its first 14 characters with the first 14 characters
    ''' of each TempAustritt entry. The first hit copies the full inlet entry to Temperg_0 and
    ''' reports OK. No hit reports NO.
    ''' </summary>
    Private Sub KonAnschluss(ByVal TW As Diagnostics.TextWriterTraceListener, ByRef fehler As Integer)
        Dim m As Integer
        Dim i As Integer
        Dim lang As Integer
        Dim Eintrag As String
        Dim EW As String
        Dim v As String
        Dim gefunden As Integer

        On Error GoTo ErrorHandler

        Utility_ErrPos = "01:KonAnschluss"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)

        ' fehler is reset here and is not changed anywhere else in this routine.
        fehler = 0

        lang = 14

        ' With an empty TempEintritt the upper bound is -1, the body never runs, and Temperg_0
        ' stays as it was.
        For m = 0 To TempEintritt.Items.Count - 1
            Eintrag = TempEintritt.Items.Item(m).ToString
            EW = Mid(TempEintritt.Items.Item(m).ToString, 1, lang)
            gefunden = 0
            For i = 0 To TempAustritt.Items.Count - 1
                v = Mid(TempAustritt.Items.Item(i).ToString, 1, lang)
                If v = EW Then
                    ' gefunden uses -1/0 in the style of VB True/False. Exit For below means
                    ' duplicate outlet entries still give only one copy.
                    gefunden = -1
                    Temperg_0.Items.Add(Eintrag)
                    FehlerInfoText(1, "OK.BMP", EW, "", "", 0, "", "")
                    Exit For
                End If
            Next i
            If gefunden = 0 Then
                FehlerInfoText(1, "NO.BMP", EW, "", "", 0, "", "")
            End If
        Next m


' Reached by falling through after the loops, to log the end marker.
Weiter:
        Utility_ErrPos = "99:KonAnschluss"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)

ExitFunktion:
        On Error GoTo 0
        Exit Sub
' Shows the error number and text, then Resume Next continues with the statement after the failing
' one, so the remaining entries are still processed.
ErrorHandler:
        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
        Utility_Meldung = UDIALOG(0, 9) & Utility_NL
        Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Resume Next
    End Sub

    ''' <summary>
    ''' was "L" fills TempEintritt and was "R" fills TempAustritt. norm and was are upper-cased
    ''' local copies, so the caller's values are unchanged.
    ''' </summary>
    Private Sub Anschlussarten(ByVal TW As Diagnostics.TextWriterTraceListener, ByRef fehler As Integer, ByVal norm As String, ByVal MC As String, ByVal da As Single, ByVal di As Single, ByVal was As String)
        Dim Anschlussart As String
        Dim Auswahl As String
        Dim i As Integer
        Dim n As Integer
        Dim d1min As Single
        Dim d2max As Single
        Dim d1max As Single
        Dim vBeg As Integer
        Dim vLnge As Integer
        Dim vI As Integer
        Dim vSuchWert As String
        Dim DIN_TypenFlansch As String
        Dim DIN_TypenNennweite As String
        Dim DIN_TypenNormSchweissende As String
        Dim DIN_TypenMuffe As String

        On Error GoTo ErrorHandler

        Utility_ErrPos = "01:Anschlussarten"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)

        fehler = 0
        norm = UCase(norm)
        was = UCase(was)
        ' For the left side the first flag equal to -1 among indexes 0..5 wins. If none is set,
        ' Anschlussart stays Nothing and none of the filters below run.
        If was = "L" Then
            If bau.form2_ianschlussL(0) = -1 Then
                Anschlussart = "SCHWEISSENDE"
            ElseIf bau.form2_ianschlussL(1) = -1 Then
                Anschlussart = "FLANSCH"
                ' DIN reads the _0 list box and ASTM the _1 list box. Each takes the first 30
                ' characters of the selected text (10 for Nennweite). Any other norm leaves the
                ' type string unset.
                If norm = "DIN" Then DIN_TypenFlansch = Mid(LB3_0.SelectedItem.ToString, 1, 30)
                If norm = "ASTM" Then DIN_TypenFlansch = Mid(LB3_1.SelectedItem.ToString, 1, 30)
            ElseIf bau.form2_ianschlussL(2) = -1 Then
                Anschlussart = "NORMSCHWEISSENDE"
                If norm = "DIN" Then DIN_TypenNormSchweissende = Mid(LB4_0.SelectedItem.ToString, 1, 30)
                If norm = "ASTM" Then DIN_TypenNormSchweissende = Mid(LB4_1.SelectedItem.ToString, 1, 30)
            ElseIf bau.form2_ianschlussL(3) = -1 Then
                Anschlussart = "NENNWEITE"
                If norm = "DIN" Then DIN_TypenNennweite = Mid(LB5_0.SelectedItem.ToString, 1, 10)
                If norm = "ASTM" Then DIN_TypenNennweite = Mid(LB5_1.SelectedItem.ToString, 1, 10)
            ElseIf bau.form2_ianschlussL(4) = -1 Then
                Anschlussart = "MUFFE"
                If norm = "DIN" Then DIN_TypenMuffe = Mid(LB6_0.SelectedItem.ToString, 1, 30)
                If norm = "ASTM" Then DIN_TypenMuffe = Mid(LB6_1.SelectedItem.ToString, 1, 30)
            ElseIf bau.form2_ianschlussL(5) = -1 Then
                Anschlussart = "GEWINDE"
            End If
        End If
        If was = "R" Then
            ' And binds tighter than Or, so each test reads (R(6) And L(k)) Or R(k). With flag 6
            ' set, the right side takes the left side's type; otherwise its own flag k decides.
            ' Types are tested in order 0..5, so the lower index wins.
            If bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(0) = -1 Or bau.form2_ianschlussR(0) = -1 Then
                Anschlussart = "SCHWEISSENDE"
            ElseIf bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(1) = -1 Or bau.form2_ianschlussR(1) = -1 Then
                Anschlussart = "FLANSCH"
                ' The left-side list boxes supply the type first. When the right side's own flag
                ' is set, the _2/_3 list boxes override that value.
                If norm = "DIN" Then DIN_TypenFlansch = Mid(LB3_0.SelectedItem.ToString, 1, 30)
                If norm = "ASTM" Then DIN_TypenFlansch = Mid(LB3_1.SelectedItem.ToString, 1, 30)
                If bau.form2_ianschlussR(1) = -1 Then
                    If norm = "DIN" Then DIN_TypenFlansch = Mid(LB3_2.SelectedItem.ToString, 1, 30)
                    If norm = "ASTM" Then DIN_TypenFlansch = Mid(LB3_3.SelectedItem.ToString, 1, 30)
                End If
            ElseIf bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(2) = -1 Or bau.form2_ianschlussR(2) = -1 Then
                Anschlussart = "NORMSCHWEISSENDE"
                If norm = "DIN" Then DIN_TypenNormSchweissende = Mid(LB4_0.SelectedItem.ToString, 1, 30)
                If norm = "ASTM" Then DIN_TypenNormSchweissende = Mid(LB4_1.SelectedItem.ToString, 1, 30)
                If bau.form2_ianschlussR(2) = -1 Then
                    If norm = "DIN" Then DIN_TypenNormSchweissende = Mid(LB4_2.SelectedItem.ToString, 1, 30)
                    If norm = "ASTM" Then DIN_TypenNormSchweissende = Mid(LB4_3.SelectedItem.ToString, 1, 30)
                End If
            ElseIf bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(3) = -1 Or bau.form2_ianschlussR(3) = -1 Then
                Anschlussart = "NENNWEITE"
                If norm = "DIN" Then DIN_TypenNennweite = Mid(LB5_0.SelectedItem.ToString, 1, 10)
                If norm = "ASTM" Then DIN_TypenNennweite = Mid(LB5_1.SelectedItem.ToString, 1, 10)
                If bau.form2_ianschlussR(3) = -1 Then
                    If norm = "DIN" Then DIN_TypenNennweite = Mid(LB5_2.SelectedItem.ToString, 1, 10)
                    If norm = "ASTM" Then DIN_TypenNennweite = Mid(LB5_3.SelectedItem.ToString, 1, 10)
                End If
            ElseIf bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(4) = -1 Or bau.form2_ianschlussR(4) = -1 Then
                Anschlussart = "MUFFE"
                If norm = "DIN" Then DIN_TypenMuffe = Mid(LB6_0.SelectedItem.ToString, 1, 30)
                If norm = "ASTM" Then DIN_TypenMuffe = Mid(LB6_1.SelectedItem.ToString, 1, 30)
                If bau.form2_ianschlussR(4) = -1 Then
                    If norm = "DIN" Then DIN_TypenMuffe = Mid(LB6_2.SelectedItem.ToString, 1, 30)
                    If norm = "ASTM" Then DIN_TypenMuffe = Mid(LB6_3.SelectedItem.ToString, 1, 30)
                End If
            ElseIf bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(5) = -1 Or bau.form2_ianschlussR(5) = -1 Then
                ' Gewinde has no filter block below, so no candidates are added for it.
                Anschlussart = "GEWINDE"
            End If
        End If

        ' Welding ends are matched by dimensions: the 5-character fields at columns 26, 32 and 50,
        ' read with Val, give D1min, D2max and D1max.
        If Anschlussart = "SCHWEISSENDE" Then
            ' VDATENanz is the last index scanned, inclusive. Empty records are skipped.
            For n = 0 To VDATENanz
                If VDATEN(n) <> "" Then
                    d1min = Val(Mid(VDATEN(n), 26, 5))
                    d2max = Val(Mid(VDATEN(n), 32, 5))
                    d1max = Val(Mid(VDATEN(n), 50, 5))
                    ' When D1max reads as 3.0E+33 it is replaced by D1min, so only di equal to
                    ' D1min can pass.
                    If d1max = 3.0E+33F Then
                        d1max = d1min
                    End If
                    ' The display text is the field at ArmaPos (10 characters, trailing spaces
                    ' dropped), "--", 4 characters from column 10, "-", MC and the dimensions in
                    ' mm.
                    Auswahl = RTrim(Mid(VDATEN(n), ArmaPos, 10))
                    Auswahl = Auswahl & "-"
                    Auswahl = Auswahl & "-"
                    Auswahl = Auswahl & Mid(VDATEN(n), 10, 4)
                    Auswahl = Auswahl & "-"
                    Auswahl = Auswahl & MC
                    Auswahl = Auswahl & " (D1min " & Format(d1min, "###0.00") & " mm ;"
                    Auswahl = Auswahl & " D1max " & Format(d1max, "###0.00") & " mm ;"
                    Auswahl = Auswahl & " D2max " & Format(d2max, "###0.00") & " mm)"

                    ' A record is accepted when di lies in [D1min, D1max] and da does not exceed
                    ' D2max. Example: D1min 20, D1max 25, D2max 40 with di 22 and da 38 passes,
                    ' while di 26 fails.
                    If (di >= d1min) And (di <= d1max) And (da <= d2max) Then
                        ' The record index is appended as five digits after " |", so n = 7 gives "
                        ' |00007" and links the entry back to its VDATEN record.
                        If was = "L" Then TempEintritt.Items.Add(Auswahl & " |" & Format(n, "00000"))
                        If was = "R" Then TempAustritt.Items.Add(Auswahl & " |" & Format(n, "00000"))
                        FehlerInfoText(1, "OK.BMP", Auswahl, "", "", 0, "", "")
                    End If
                End If
            Next n
        End If

        ' Flange types are held in up to 20 slots of 30 characters starting at column 104, one
        ' character apart, so the slots start at 104, 135 and so on up to 693.
        If Anschlussart = "FLANSCH" Then
            vBeg = 104
            vLnge = 30
            For n = 0 To VDATENanz
                vI = vBeg
                If VDATEN(n) <> "" Then
                    For i = 1 To 20
                        vSuchWert = Mid(VDATEN(n), vI, vLnge)
                        ' Blank slots are skipped. A filled slot matches only if its full
                        ' 30-character text equals the selected list box prefix, ignoring case, so
                        ' the padding has to agree.
                        If vSuchWert <> Space(vLnge) Then
                            Auswahl = RTrim(Mid(VDATEN(n), ArmaPos, 10))
                            Auswahl = Auswahl & "-"
                            Auswahl = Auswahl & "-"
                            Auswahl = Auswahl & Mid(VDATEN(n), 10, 4)
                            Auswahl = Auswahl & "-"
                            Auswahl = Auswahl & MC
                            Auswahl = Auswahl & " (" & RTrim(vSuchWert) & ")"
                            If UCase(vSuchWert) = UCase(DIN_TypenFlansch) Then '1 Auswahltyp entspricht DIN
                                If was = "L" Then TempEintritt.Items.Add(Auswahl & " |" & Format(n, "00000"))
                                If was = "R" Then TempAustritt.Items.Add(Auswahl & " |" & Format(n, "00000"))
                                FehlerInfoText(1, "OK.BMP", Auswahl, "", "", 0, "", "")
                                ' Stops at the first matching slot, so each record adds at most
                                ' one entry.
                                Exit For
                            End If
                        End If
                        ' The stride is the field width plus one separator character.
                        vI = vI + vLnge + 1
                    Next i
                End If
            Next n
        End If

        ' Nominal sizes are held in 20 slots of 10 characters from column 724 with a stride of 11,
        ' so the last slot starts at 933.
        If Anschlussart = "NENNWEITE" Then
            vBeg = 724
            vLnge = 10
            For n = 0 To VDATENanz
                vI = vBeg
                If VDATEN(n) <> "" Then
                    For i = 1 To 20 '1 bis 20 Typen
                        vSuchWert = Mid(VDATEN(n), vI, vLnge)
                        If vSuchWert <> Space(vLnge) Then
                            Auswahl = RTrim(Mid(VDATEN(n), ArmaPos, 10))
                            Auswahl = Auswahl & "-"
                            Auswahl = Auswahl & "-"
                            Auswahl = Auswahl & Mid(VDATEN(n), 10, 4)
                            Auswahl = Auswahl & "-"
                            Auswahl = Auswahl & MC
                            Auswahl = Auswahl & " (Gewaehlte Nennweite:" & RTrim(vSuchWert) & ")"
                            If UCase(vSuchWert) = UCase(DIN_TypenNennweite) Then '1 Auswahltyp entspricht DIN
                                If was = "L" Then TempEintritt.Items.Add(Auswahl & " |" & Format(n, "00000"))
                                If was = "R" Then TempAustritt.Items.Add(Auswahl & " |" & Format(n, "00000"))
                                FehlerInfoText(1, "OK.BMP", Auswahl, "", "", 0, "", "")
                                Exit For
                            End If
                        End If
                        vI = vI + vLnge + 1
                    Next i
                End If
            Next n
        End If

        ' Standard welding ends are held in 30 slots of 30 characters from column 944, so the last
        ' slot starts at 1843.
        If Anschlussart = "NORMSCHWEISSENDE" Then
            vBeg = 944
            vLnge = 30
            For n = 0 To VDATENanz
                vI = vBeg
                If VDATEN(n) <> "" Then
                    For i = 1 To 30 '1 bis 30 Typen
                        vSuchWert = Mid(VDATEN(n), vI, vLnge)
                        If vSuchWert <> Space(vLnge) Then
                            Auswahl = RTrim(Mid(VDATEN(n), ArmaPos, 10))
                            Auswahl = Auswahl & "-"
                            Auswahl = Auswahl & "-"
                            Auswahl = Auswahl & Mid(VDATEN(n), 10, 4)
                            Auswahl = Auswahl & "-"
                            Auswahl = Auswahl & MC
                            Auswahl = Auswahl & " (Norm Schweissende:" & RTrim(vSuchWert) & ")"
                            If UCase(vSuchWert) = UCase(DIN_TypenNormSchweissende) Then '1 Auswahltyp entspricht DIN
                                If was = "L" Then TempEintritt.Items.Add(Auswahl & " |" & Format(n, "00000"))
                                If was = "R" Then TempAustritt.Items.Add(Auswahl & " |" & Format(n, "00000"))
                                FehlerInfoText(1, "OK.BMP", Auswahl, "", "", 0, "", "")
                                Exit For
                            End If
                        End If
                        vI = vI + vLnge + 1
                    Next i
                End If
            Next n
        End If

        ' Sockets are held in 10 slots of 30 characters from column 1925, so the last slot starts
        ' at 2204.
        If Anschlussart = "MUFFE" Then
            vBeg = 1925
            vLnge = 30
            For n = 0 To VDATENanz
                vI = vBeg
                If VDATEN(n) <> "" Then
                    For i = 1 To 10 '1 bis 10 Typen
                        vSuchWert = Mid(VDATEN(n), vI, vLnge)
                        If vSuchWert <> Space(vLnge) Then
                            Auswahl = RTrim(Mid(VDATEN(n), ArmaPos, 10))
                            Auswahl = Auswahl & "-"
                            Auswahl = Auswahl & "-"
                            Auswahl = Auswahl & Mid(VDATEN(n), 10, 4)
                            Auswahl = Auswahl & "-"
                            Auswahl = Auswahl & MC
                            Auswahl = Auswahl & " (Muffe:" & RTrim(vSuchWert) & ")"
                            If UCase(vSuchWert) = UCase(DIN_TypenMuffe) Then '1 Auswahltyp entspricht DIN
                                If was = "L" Then TempEintritt.Items.Add(Auswahl & " |" & Format(n, "00000"))
                                If was = "R" Then TempAustritt.Items.Add(Auswahl & " |" & Format(n, "00000"))
                                FehlerInfoText(1, "OK.BMP", Auswahl, "", "", 0, "", "")
                                Exit For
                            End If
                        End If
                        vI = vI + vLnge + 1
                    Next i
                End If
            Next n
        End If

' Normal end of the routine, reached after whichever filter block ran, or none.
Weiter:
        Utility_ErrPos = "99:Anschlussarten"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)
        On Error GoTo 0
        Exit Sub

' Same handling as in KonAnschluss: a message, then Resume Next, so a failing record or list box
' read does not stop the scan.
ErrorHandler:
        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
        Utility_Meldung = UDIALOG(0, 9) & Utility_NL
        Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Resume Next


    End Sub
#End Region

End Class
