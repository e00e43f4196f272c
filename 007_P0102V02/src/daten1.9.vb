' Validates the form's inputs and runs the design calculation for the two valve series, writing
' progress and results into the rich text boxes RTB1 and RTB3. Berechnen drives the whole run: it
' checks the inputs, runs BerechGlobal or BerechGlobal1 once for each selected series in each
' selected design mode, runs EndAuswertung and the test-pressure calculation, and copies result
' strings into bau. The KON_ helpers read weld-end geometry and medium data from the shared bau
' record, convert them with UnitUmrechnen, and return the values and an error code through ByRef
' parameters. Every routine updates the shared Utility_ErrPos marker, which appears in error
' titles, and writes trace lines to the listener that Berechnen opens and closes.
Partial Public Class daten1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Converts the outlet-side (R) weld-end outer diameter, inner diameter and wall thickness. The
    ''' values are worked out only when bau.form2_ianschlussR(0) is -1, which is VB True; otherwise
    ''' all three outputs keep 3.0E+33. fehler returns 0 on success, 1 when fewer than two of the
    ''' three values are entered, and 2 when Logik_da_di_se rejects the combination.
    ''' </summary>
    Private Sub KON_Schweissende_Austritt(ByVal TW As System.Diagnostics.TextWriterTraceListener, _
        ByRef fehler As Integer, _
        ByRef daussenR As Single, _
        ByRef dinnenR As Single, _
        ByRef wandstR As Single)

        Dim wo As Integer
        Dim anzahl As Integer

        ' Any runtime error jumps to Fehler, which shows the message and then uses Resume Next, so
        ' the sub carries on with the statement after the one that failed.
        On Error GoTo Fehler

        Utility_ErrPos = "01:KON_Schweissende_Austritt"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)

        ' The code treats 3.0E+33 as "no value". The outputs start at that marker so that a caller
        ' can tell no weld-end data was produced when the connection flag is not set.
        fehler = 0
        daussenR = 3.0E+33
        dinnenR = 3.0E+33
        wandstR = 3.0E+33

        If bau.form2_ianschlussR(0) = -1 Then
            anzahl = 0
            ' Counts how many of the three dimensions were entered. For example, outer diameter
            ' 100 and wall 5 with the inner diameter unset gives anzahl = 2, which passes; only
            ' the outer diameter gives 1, which fails with fehler = 1.
            If bau.form2_AAussenD <> 3.0E+33F Then anzahl = anzahl + 1
            If bau.form2_AInnenD <> 3.0E+33F Then anzahl = anzahl + 1
            If bau.form2_AWandst <> 3.0E+33F Then anzahl = anzahl + 1

            If anzahl < 2 Then
                ' Switches to tab 1 first when another tab is showing, so that the Text1_5 input
                ' can actually take the focus before the message appears.
                If TabControl1.SelectedIndex = 1 Then
                    Text1_5.Focus()
                Else
                    TabControl1.SelectedIndex = 1
                    Text1_5.Focus()
                End If
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = MDIALOG(2, 58)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                fehler = 1
                Exit Sub
            End If

            ' Logik_da_di_se is called with the side letter "R" and sets wo to a nonzero value
            ' when the entered dimensions are rejected; that case returns fehler = 2.
            Call Logik_da_di_se("R", wo)
            If wo <> 0 Then
                If TabControl1.SelectedIndex = 1 Then
                    Text1_5.Focus()
                Else
                    TabControl1.SelectedIndex = 1
                    Text1_5.Focus()
                End If
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = MDIALOG(2, 59)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                fehler = 2
                Exit Sub
            End If

            ' Runs only after both checks have passed, just before the bau fields are read for
            ' conversion.
            Call Auslesen("LOGIK_DA_DI_SE")

            ' A dimension that is still unset here gives 0 rather than the 3.0E+33 marker, so
            ' callers can tell a missing dimension from a missing connection.
            If bau.form2_AAussenD = 3.0E+33F Then
                daussenR = 0.0
            Else
                Dim Dummy1 As Integer
                Dim Dummy2 As Single
                Dim Dummy As Integer
                ' Copies the stored unit code and value into locals of the parameter types before
                ' calling UnitUmrechnen. The result lands in daussenR, and the returned status is
                ' not checked.
                Dummy1 = bau.form2_uAAussenD
                Dummy2 = bau.form2_AAussenD
                Dummy = UnitUmrechnen(Dummy2, 3, 3, Dummy1, daussenR)
            End If

            If bau.form2_AInnenD = 3.0E+33F Then
                dinnenR = 0.0
            Else
                Dim Dummy1 As Integer
                Dim Dummy2 As Single
                Dim Dummy As Integer
                Dummy1 = bau.form2_uAInnenD
                Dummy2 = bau.form2_AInnenD
                Dummy = UnitUmrechnen(Dummy2, 3, 3, Dummy1, dinnenR)
            End If

            If bau.form2_AWandst = 3.0E+33F Then
                wandstR = 0.0
            Else
                Dim Dummy1 As Integer
                Dim Dummy2 As Single
                Dim Dummy As Integer
                Dummy1 = bau.form2_uAWandst
                Dummy2 = bau.form2_AWandst
                Dummy = UnitUmrechnen(Dummy2, 3, 3, Dummy1, wandstR)
            End If

        End If

        ' The "99:" marker traces normal completion, matching the "01:" entry marker.
        Utility_ErrPos = "99:KON_Schweissende_Austritt"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)

        On Error GoTo 0
        Exit Sub

Fehler:
        ' The shared error handler puts the last Utility_ErrPos in the title, so the message shows
        ' which step of the sub failed.
        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
        Utility_Meldung = UDIALOG(0, 9) & Utility_NL
        Utility_Meldung = Utility_Meldung & Err.ToString
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Resume Next

    End Sub

    ''' <summary>
    ''' Mirror of KON_Schweissende_Austritt for the inlet side (L). It uses
    ''' bau.form2_ianschlussL(0), the form2_E* fields, the side letter "L" and the Text1_2 input,
    ''' with the same fehler codes 0, 1 and 2.
    ''' </summary>
    Private Sub KON_Schweissende_Eintritt(ByVal TW As System.Diagnostics.TextWriterTraceListener, _
        ByRef fehler As Integer, _
        ByRef daussenL As Single, _
        ByRef dinnenL As Single, _
        ByRef wandstL As Single)

        Dim wo As Integer
        Dim anzahl As Integer

        On Error GoTo Fehler

        Utility_ErrPos = "01:KON_Schweissende_Eintritt"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)

        fehler = 0
        ' Same as on the outlet side: the three outputs stay at 3.0E+33 unless the inlet weld-end
        ' flag is set.
        daussenL = 3.0E+33
        dinnenL = 3.0E+33
        wandstL = 3.0E+33

        If bau.form2_ianschlussL(0) = -1 Then
            anzahl = 0
            ' At least two of the three inlet dimensions must be entered. One entered value or
            ' none gives fehler = 1.
            If bau.form2_EAussenD <> 3.0E+33F Then anzahl = anzahl + 1
            If bau.form2_EInnenD <> 3.0E+33F Then anzahl = anzahl + 1
            If bau.form2_EWandst <> 3.0E+33F Then anzahl = anzahl + 1

            If anzahl < 2 Then
                If TabControl1.SelectedIndex = 1 Then
                    Text1_2.Focus()
                Else
                    TabControl1.SelectedIndex = 1
                    Text1_2.Focus()
                End If
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = MDIALOG(2, 58)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                fehler = 1
                Exit Sub
            End If

            ' The inlet side is checked with "L". A nonzero wo returns fehler = 2 and moves the
            ' focus to Text1_2.
            Call Logik_da_di_se("L", wo)
            If wo <> 0 Then
                If TabControl1.SelectedIndex = 1 Then
                    Text1_2.Focus()
                Else
                    TabControl1.SelectedIndex = 1
                    Text1_2.Focus()
                End If
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = MDIALOG(2, 59)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                fehler = 2
                Exit Sub
            End If

            Call Auslesen("LOGIK_DA_DI_SE")

            ' Each entered inlet value is converted from its stored unit code; a field that is
            ' still unset becomes 0.
            If bau.form2_EAussenD = 3.0E+33F Then
                daussenL = 0.0
            Else
                Dim Dummy1 As Integer
                Dim Dummy2 As Single
                Dim Dummy As Integer
                Dummy1 = bau.form2_uEAussenD
                Dummy2 = bau.form2_EAussenD
                Dummy = UnitUmrechnen(Dummy2, 3, 3, Dummy1, daussenL)
            End If

            If bau.form2_EInnenD = 3.0E+33F Then
                dinnenL = 0.0
            Else
                Dim Dummy1 As Integer
                Dim Dummy2 As Single
                Dim Dummy As Integer
                Dummy1 = bau.form2_uEInnenD
                Dummy2 = bau.form2_EInnenD
                Dummy = UnitUmrechnen(Dummy2, 3, 3, Dummy1, dinnenL)
            End If

            If bau.form2_EWandst = 3.0E+33F Then
                wandstL = 0.0
            Else
                Dim Dummy1 As Integer
                Dim Dummy2 As Single
                Dim Dummy As Integer
                Dummy1 = bau.form2_uEWandst
                Dummy2 = bau.form2_EWandst
                Dummy = UnitUmrechnen(Dummy2, 3, 3, Dummy1, wandstL)
            End If

        End If

        Utility_ErrPos = "99:KON_Schweissende_Eintritt"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)

        On Error GoTo 0
        Exit Sub

Fehler:
        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
        Utility_Meldung = UDIALOG(0, 9) & Utility_NL
        Utility_Meldung = Utility_Meldung & Err.ToString
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Resume Next

    End Sub

    ''' <summary>
    ''' Converts the medium density and the mass flow from their stored units into rho and
    ''' massenstrom. Each one stays at 3.0E+33 when its form field is unset. fehler is never
    ''' assigned here, so it keeps whatever value the caller passed in.
    ''' </summary>
    Private Sub KON_Mediendaten(ByVal TW As System.Diagnostics.TextWriterTraceListener, _
        ByRef fehler As Integer, _
        ByRef rho As Single, _
        ByRef massenstrom As Single)

        Dim a As Single

        On Error GoTo Fehler

        Utility_ErrPos = "01:KON_Mediendaten"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)

        rho = 3.0E+33
        ' r1 to r4 hold the arguments for UnitUmrechnen and are reassigned for the mass-flow
        ' conversion below. Only the stored value and unit code come from bau.
        Dim r1 As Single = bau.form2_Dichte
        Dim r2 As Integer = 14
        Dim r3 As Integer = bau.form2_uDichte
        Dim r4 As Integer = 1
        Dim dummy As Integer
        If r1 <> 3.0E+33F Then
            ' The converted value arrives in the scratch variable a and is then copied to rho. The
            ' status that UnitUmrechnen returns is ignored.
            dummy = UnitUmrechnen(r1, r4, r2, r3, a)
            rho = a
        End If

        massenstrom = 3.0E+33
        ' Reuses r1 to r4 and a for the mass flow, so this block must set all four again before
        ' its call.
        r1 = bau.form2_Massenstrom
        r2 = 7
        r3 = bau.form2_uMassenstrom
        r4 = 1
        If r1 <> 3.0E+33F Then
            dummy = UnitUmrechnen(r1, r4, r2, r3, a)
            massenstrom = a
        End If

        Utility_ErrPos = "99:KON_Mediendaten"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)

        On Error GoTo 0
        Exit Sub

Fehler:
        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
        Utility_Meldung = UDIALOG(0, 9) & Utility_NL
        Utility_Meldung = Utility_Meldung & Err.ToString
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Resume Next

    End Sub

    ''' <summary>
    ''' Returns True only when every stage finishes without jumping to Ausgang. Success and every
    ''' abort path both pass through Ausgang, which closes the RTB1 report, closes the trace file
    ''' and restores the cursor.
    ''' </summary>
    Public Function Berechnen() As Boolean

        ' Only elements 0 and 1 are used. They hold the VA500 and VA510 selection flags copied
        ' from bau.form23_ventil.
        Dim VALIMDAT(20) As Integer

        Utility_ErrPos = "00:Berechnen"

        Dim fehlerM As Integer, fehlerM1 As Integer, fehlerM_Pfr As Integer
        Dim meldung As String

        Dim kv As String
        Dim kvOB, kvOB1, kvUB, kvUB1 As String
        Dim tsserie As String

        Dim TW As System.Diagnostics.TextWriterTraceListener = Nothing
        Dim DateiNameDE As String = ""

        ' Opens the trace file named in Global_Form2_Berechnen and registers it as a Debug
        ' listener. If this fails, the exception is swallowed and TW stays Nothing for the rest of
        ' the run.
        Try

            DateiNameDE = Global_Form2_Berechnen
            TW = New System.Diagnostics.TextWriterTraceListener(IO.File.CreateText(DateiNameDE))
            System.Diagnostics.Debug.Listeners.Add(TW)

        Catch ex As Exception

        End Try

        UTILITYDebugAusgabe(TW, "############################################", 0, 0, 0)
        UTILITYDebugAusgabe(TW, "## Subroutine FORM2.Berechnen             ##", 0, 0, 0)
        UTILITYDebugAusgabe(TW, "## Start : " & Now & "            ##", 0, 0, 0)
        UTILITYDebugAusgabe(TW, "############################################", 0, 0, 0)

        Utility_ErrPos = "01:Berechnen"
        Quickausdruck_WordPadSeitenraender()

        Utility_ErrPos = "02:Berechnen"
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ErgebnisClear("BERECHNEN", "") '*CLEAR B2

        Utility_ErrPos = "03:Berechnen"
        ' Defaults to False, so any GoTo Ausgang before the success line reports failure.
        Berechnen = False

        fehlerM = 0
        fehlerM1 = 0
        fehlerM_Pfr = 0

        ' Splits the valve designation into tsserie and several kv strings. Only tsserie is used
        ' later, when it is passed to EndAuswertung.
        Call ZerlegenArmatur("NORM", tsserie, kv, kvOB, kvUB, kvOB1, kvUB1)

        LV1.Items.Clear()

        RTB1.ReadOnly = False
        RTB1.Clear()
        RTB3.Clear()

        VALIMDAT(0) = bau.form23_ventil(0)
        VALIMDAT(1) = bau.form23_ventil(1)

        ' RTB1 is hidden while it is being filled and is made visible again at Ausgang.
        RTB1.Visible = False
        RTB1.Height = 400

        zeigerg_tempeintritt.Items.Clear()
        zeigerg_tempaustritt.Items.Clear()
        zeigerg_0.Items.Clear()
        zeigerg_1.Items.Clear()
        zeigerg_2.Items.Clear()
        zeigerg_3.Items.Clear()
        zeigerg_4.Items.Clear()
        zeigerg_5.Items.Clear()
        zeigerg_6.Items.Clear()
        zeigerg_7.Items.Clear()
        zeigerg_8.Items.Clear()
        zeigerg_9.Items.Clear()
        zeigerg_10.Items.Clear()
        zeigerg_11.Items.Clear()
        zeigerg_12.Items.Clear()
        zeigerg_13.Items.Clear()
        zeigerg_14.Items.Clear()
        zeigerg_15.Items.Clear()
        zeigerg_16.Items.Clear()
        zeigerg_17.Items.Clear()
        zeigerg_18.Items.Clear()
        zeigerg_19.Items.Clear()
        zeigerg_20.Items.Clear()
        zeigerg_21.Items.Clear()
        zeigerg_22.Items.Clear()
        zeigerg_23.Items.Clear()
        zeigerg_24.Items.Clear()
        zeigerg_25.Items.Clear()
        zeigerg_26.Items.Clear()
        zeigerg_27.Items.Clear()
        zeigerg_TempergLabel_0.Text = ""
        zeigerg_TempergLabel_1.Text = ""
        zeigerg_TempergLabel_2.Text = ""
        zeigerg_TempergLabel_3.Text = ""
        zeigerg_TempergLabel_4.Text = ""

        '-----------------------------------------------------------------------------------------------------
        '                              B e r e c h n u n g      9 9
        '*************************************************************************
        '-----------------------------------------------------------------------------------------------------

        Utility_ErrPos = "04:Berechnen"
        ' Re-checks the range of each input box in order. The first one that fails aborts the run.
        If NochmalRangeKontrolle(Text1_0) = False Then GoTo Ausgang

        If NochmalRangeKontrolle(Text1_1) = False Then GoTo Ausgang
        If NochmalRangeKontrolle(Text1_2) = False Then GoTo Ausgang
        If NochmalRangeKontrolle(Text1_3) = False Then GoTo Ausgang
        If NochmalRangeKontrolle(Text1_4) = False Then GoTo Ausgang
        If NochmalRangeKontrolle(Text1_5) = False Then GoTo Ausgang
        If NochmalRangeKontrolle(Text1_6) = False Then GoTo Ausgang
        If NochmalRangeKontrolle(Text1_7) = False Then GoTo Ausgang
        If NochmalRangeKontrolle(Text1_8) = False Then GoTo Ausgang
        If NochmalRangeKontrolle(Text1_9) = False Then GoTo Ausgang
        If NochmalRangeKontrolle(Text1_10) = False Then GoTo Ausgang
        If NochmalRangeKontrolle(Text1_11) = False Then GoTo Ausgang

        Utility_ErrPos = "05:Berechnen"
        ' When connection option 2 is selected on the inlet side, a connection text is required. A
        ' blank or whitespace-only text shows a message with armaturenserie and aborts.
        If bau.form2_ianschlussL(2) = -1 Then
            If Trim(bau.form2_anschlusstextL) = "" Then
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = MDIALOG(2, 72) & Utility_NL
                Utility_Meldung = Utility_Meldung & armaturenserie
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                GoTo Ausgang
            End If
        End If

        Utility_ErrPos = "06:Berechnen"
        If bau.form2_ianschlussR(2) = -1 Then
            If Trim(bau.form2_anschlusstextR) = "" Then
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = MDIALOG(2, 72) & Utility_NL
                Utility_Meldung = Utility_Meldung & armaturenserie
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                GoTo Ausgang
            End If
        End If

        Utility_ErrPos = "07:Berechnen"
        ' SelectionColor and SelectionFont are set before SelectedText, so the inserted heading
        ' takes that format. The same pattern is used for every line written to RTB1.
        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Arial", 10, FontStyle.Underline)
        RTB1.SelectedText = MDIALOG(2, 197) & vbCr

        Utility_ErrPos = "08:Berechnen"

        ' Writes one status line per series: OK.BMP with one message when the series is selected,
        ' NO.BMP with another when it is not.
        If VALIMDAT(0) = -1 Then
            Utility_Meldung = "VA500 : " & MDIALOG(2, 126)
            FehlerInfoText(0, "OK.BMP", Utility_Meldung, "", "", 0, "", "")
        Else
            Utility_Meldung = "VA500 : " & MDIALOG(2, 124)
            FehlerInfoText(0, "NO.BMP", Utility_Meldung, "", "", 0, "", "")
        End If

        If VALIMDAT(1) = -1 Then
            Utility_Meldung = "VA510 : " & MDIALOG(2, 126)
            FehlerInfoText(0, "OK.BMP", Utility_Meldung, "", "", 0, "", "")
        Else
            Utility_Meldung = "VA510 : " & MDIALOG(2, 124)
            FehlerInfoText(0, "NO.BMP", Utility_Meldung, "", "", 0, "", "")
        End If

        ' RTB3 gets a copy of RTB1's RTF after each stage, so it always mirrors the report so far.
        RTB3.Rtf = RTB1.Rtf

        Dim vmaxtemp1 As Single

        Utility_ErrPos = "09:Berechnen"
        ' Chooses the maximum velocity by medium: 0 uses the VG values and 1 uses the VF values.
        ' Any other value leaves bau.form2_vmax unchanged. vmaxtemp1 keeps the chosen value for
        ' the restores further down.
        If bau.form2_imedium = 0 Then
            bau.form2_vmax = bau.form23_konmaxVG
        ElseIf bau.form2_imedium = 1 Then
            bau.form2_vmax = bau.form23_konmaxVF
        End If
        vmaxtemp1 = bau.form2_vmax

        Utility_ErrPos = "10:Berechnen"
        ' VmaxVon and VmaxBis follow the same medium rule. The pressure range below is taken as it
        ' is, whatever the medium.
        If bau.form2_imedium = 0 Then
            VmaxVon = bau.form23_vonVG
        ElseIf bau.form2_imedium = 1 Then
            VmaxVon = bau.form23_vonVF
        End If

        If bau.form2_imedium = 0 Then
            VmaxBis = bau.form23_bisVG
        ElseIf bau.form2_imedium = 1 Then
            VmaxBis = bau.form23_bisVF
        End If

        Utility_ErrPos = "11:Berechnen"
        DruckVon = bau.form23_vonDruck

        druckbis = bau.form23_bisDruck


        Utility_ErrPos = "12:Berechnen"
        ' Design mode 0 runs BerechGlobal for each selected series. Mode 1 below runs
        ' BerechGlobal1, and both modes run when both flags are set.
        If bau.form2_iausleg(0) = -1 Then

            ' bau.form2_vmax is reset from vmaxtemp1 before and after each series, so every run
            ' starts from the same value whatever the previous run left in the field.
            bau.form2_vmax = vmaxtemp1

            '#######################
            '# Berech VA500/510(2) #
            '#######################
            If VALIMDAT(0) = -1 Then
                armaturenserie = "VA500"

                RTB1.SelectionFont = New Font("Arial", 10)
                RTB1.SelectedText = vbCr

                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Arial", 10, FontStyle.Underline)
                RTB1.SelectedText = MDIALOG(2, 199) & armaturenserie & vbCr

                UTILITYDebugAusgabe(TW, "=================================", 0, 0, 0)
                UTILITYDebugAusgabe(TW, "== Auslegung fur VA500 beginnt ==", 0, 0, 0)
                UTILITYDebugAusgabe(TW, "== Start : " & Now & " ==", 0, 0, 0)
                UTILITYDebugAusgabe(TW, "=================================", 0, 0, 0)

                ' armaturenserie is set just before the call and tells the run which series is
                ' being designed.
                BerechGlobal(TW, fehlerM1)

                UTILITYDebugAusgabe(TW, "=================================", 0, 0, 0)
                UTILITYDebugAusgabe(TW, "== Auslegung fur VA500 beendet ==", 0, 0, 0)
                UTILITYDebugAusgabe(TW, "== Ende : " & Now & " ==", 0, 0, 0)
                UTILITYDebugAusgabe(TW, "=================================", 0, 0, 0)

                RTB3.Rtf = RTB1.Rtf

                ' Only codes above 1000 abort the whole run. For example, fehlerM1 = 500 carries
                ' on to VA510, while 1001 jumps to Ausgang.
                If fehlerM1 <> 0 Then
                    If fehlerM1 > 1000 Then
                        GoTo Ausgang
                    End If

                End If

            End If


            bau.form2_vmax = vmaxtemp1

            bau.form2_vmax = vmaxtemp1

            If VALIMDAT(1) = -1 Then
                armaturenserie = "VA510"

                RTB1.SelectionFont = New Font("Arial", 10)
                RTB1.SelectedText = vbCr

                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Arial", 10, FontStyle.Underline)
                RTB1.SelectedText = MDIALOG(2, 199) & armaturenserie & vbCr

                UTILITYDebugAusgabe(TW, "=================================", 0, 0, 0)
                UTILITYDebugAusgabe(TW, "== Auslegung fur VA510 beginnt ==", 0, 0, 0)
                UTILITYDebugAusgabe(TW, "== Start : " & Now & " ==", 0, 0, 0)
                UTILITYDebugAusgabe(TW, "=================================", 0, 0, 0)

                BerechGlobal(TW, fehlerM1)

                UTILITYDebugAusgabe(TW, "=================================", 0, 0, 0)
                UTILITYDebugAusgabe(TW, "== Auslegung fur VA510 beendet ==", 0, 0, 0)
                UTILITYDebugAusgabe(TW, "== Ende : " & Now & " ==", 0, 0, 0)
                UTILITYDebugAusgabe(TW, "=================================", 0, 0, 0)

                RTB3.Rtf = RTB1.Rtf

                If fehlerM1 <> 0 Then
                    If fehlerM1 > 1000 Then
                        GoTo Ausgang
                    End If
                End If

            End If


            bau.form2_vmax = vmaxtemp1

            LV1.Items.Clear()

            ' The final evaluation runs after the series loop. On error it clears the results but
            ' passes the RTB1.NOClear option so the report text so far stays visible, then aborts.
            Call EndAuswertung(TW, fehlerM, tsserie)
            If fehlerM <> 0 Then
                ErgebnisClear("BERECHNEN", "EndAuswertung|RTB1.NOClear") '*CLEAR B2 und B3
                Utility_ErrPos = "13:Berechnen"
                GoTo Ausgang
            End If

        End If


        Utility_ErrPos = "14:Berechnen"
        If bau.form2_iausleg(1) = -1 Then

            bau.form2_vmax = vmaxtemp1

            '#######################
            '# Berech VA500/510(1) #
            '#######################
            If VALIMDAT(0) = -1 Then
                armaturenserie = "VA500"

                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Arial", 10, FontStyle.Underline)
                RTB1.SelectedText = MDIALOG(2, 199) & armaturenserie & vbCr

                ' Mode 1 uses its own error variable, fehlerM_Pfr, with the same 1000 threshold.
                ' Unlike the VA510 branch, this VA500 branch writes no blank line before its
                ' heading.
                BerechGlobal1(TW, fehlerM_Pfr)
                RTB3.Rtf = RTB1.Rtf

                If fehlerM_Pfr <> 0 Then
                    If fehlerM_Pfr > 1000 Then
                        GoTo Ausgang
                    End If

                End If

            End If

            bau.form2_vmax = vmaxtemp1

            bau.form2_vmax = vmaxtemp1

            If VALIMDAT(1) = -1 Then
                armaturenserie = "VA510"

                RTB1.SelectionFont = New Font("Arial", 10)
                RTB1.SelectedText = vbCr

                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Arial", 10, FontStyle.Underline)
                RTB1.SelectedText = MDIALOG(2, 199) & armaturenserie & vbCr

                BerechGlobal1(TW, fehlerM_Pfr)
                RTB3.Rtf = RTB1.Rtf

                If fehlerM_Pfr <> 0 Then
                    If fehlerM_Pfr > 1000 Then
                        GoTo Ausgang
                    End If

                End If

            End If

            bau.form2_vmax = vmaxtemp1

            LV1.Items.Clear()

            ' Gets the same evaluation and abort handling as mode 0. When both modes are selected,
            ' EndAuswertung runs twice.
            Call EndAuswertung(TW, fehlerM, tsserie)
            If fehlerM <> 0 Then
                ErgebnisClear("BERECHNEN", "EndAuswertung|RTB1.NOClear") '*CLEAR B2 und B3
                Utility_ErrPos = "15:Berechnen"
                GoTo Ausgang
            End If

        End If

        ' The test-pressure calculation runs only after both design modes have succeeded. Each
        ' selected mode is followed by its own AuswertenErgebnisPruefdruck.
        bau.form2_vmax = vmaxtemp1

        If bau.form2_iausleg(0) = -1 Then
            Call BerechGlobalPruefdruck(TW)
            Call AuswertenErgebnisPruefdruck()
        End If

        If bau.form2_iausleg(1) = -1 Then
            Call BerechGlobalPruefdruck1(TW)
            Call AuswertenErgebnisPruefdruck()
        End If

        ' Reached only when no stage jumped to Ausgang.
        Berechnen = True

        bau.TeilBerechnet_0 = 2

        ' Moves the user to tab 2 only on success.
        TabControl1.SelectedIndex = 2

        ' Copies the ASME pressure-stage and class strings into bau.StringDummy slots 97 to 108.
        ' This happens only on the success path, so an aborted run leaves the earlier contents in
        ' place.
        bau.StringDummy(97) = ASME_Druckstufe_SE_Eintritt
        bau.StringDummy(98) = ASME_Druckstufe_SE_Austritt
        bau.StringDummy(99) = ASMEbertabname
        bau.StringDummy(100) = Aklasse_vorher
        bau.StringDummy(101) = Aklasse_interpoliert
        bau.StringDummy(102) = Aklasse
        bau.StringDummy(103) = Bklasse_vorher
        bau.StringDummy(104) = Bklasse_interpoliert
        bau.StringDummy(105) = Bklasse
        bau.StringDummy(106) = Cklasse_vorher
        bau.StringDummy(107) = Cklasse_interpoliert
        bau.StringDummy(108) = Cklasse

        '-----------------------------------------------------------------------------------------------------
        '                              B e r e c h n u n g      9 9  E N D E
        '*************************************************************************
        '-----------------------------------------------------------------------------------------------------

Ausgang:
        ' The jump target for every abort and the end of the success path. The closing lines are
        ' written to RTB1 in both cases.
        Utility_ErrPos = "99:Berechnen"

        RTB1.SelectionFont = New Font("Arial", 10)
        RTB1.SelectedText = vbCr
        RTB1.SelectionColor = Color.DarkGreen
        RTB1.SelectionFont = New Font("Arial", 16, FontStyle.Underline)
        RTB1.SelectedText = MDIALOG(2, 64) & vbCr
        RTB1.SelectionFont = New Font("Arial", 10)
        RTB1.SelectedText = vbCr
        ' RTB1 is made read-only again only after all text has been inserted, since it was opened
        ' for writing at the start.
        RTB1.ReadOnly = True

        RTB1.Visible = True
        RTB1.Height = 4

        UTILITYDebugAusgabe(TW, " ", 0, 0, 0)
        UTILITYDebugAusgabe(TW, "############################################", 0, 0, 0)
        UTILITYDebugAusgabe(TW, "## Subroutine FORM2.Berechnen             ##", 0, 0, 0)
        UTILITYDebugAusgabe(TW, "## Ende  : " & Now & "            ##", 0, 0, 0)
        UTILITYDebugAusgabe(TW, "############################################", 0, 0, 0)

        ' Flush, Remove and Close are guarded together. If the trace file could not be created, TW
        ' is Nothing, TW.Flush throws, and the catch swallows it.
        Try

            TW.Flush()
            System.Diagnostics.Debug.Listeners.Remove(TW)
            TW.Close()

        Catch ex As Exception

        End Try

        ' Deletes the trace file unless Utility_DebugLog is nonzero. UTILITYFindeDatei is checked
        ' first, so Kill is only called when that check finds the file.
        If (Utility_DebugLog = 0) Then
            If UTILITYFindeDatei(DateiNameDE, "") Then Kill(DateiNameDE)
        End If

        VALIMDAT = Nothing
        ' Restores the default cursor that was replaced by the wait cursor at the start, on both
        ' the success and abort paths.
        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Function

End Class
