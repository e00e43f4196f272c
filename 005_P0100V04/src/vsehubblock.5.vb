' Works out the minimum and maximum stroke blocking in mm by running
' P0100_VSEBerechnen.VSEBerechnen twice with selector 4, storing each run's fdrr in
' bau.form27_HubblockInMM_Min and then bau.form27_HubblockInMM_Max. Before each run, flow values
' are read from a pair of labels (Label1_6/Label1_12 for the first run, Label1_8/Label1_13 for the
' second) into the shared bau block fields and prepared by AlleWerteAufbereiten. The block fields
' are saved before and restored after each preparation step. If either run returns 1, the method
' skips to Lende and the remaining results keep the 3E+33 marker. A debug trace listener is
' attached for the whole run and removed in Finally, which also restores the mouse cursor.
Imports System.IO
Imports System.Math
Imports System.Type
Imports ADLabelEx

Partial Public Class vsehubblock
    Inherits System.Windows.Forms.Form

    Private Sub VSE_Berechnen3MinMaxHub()

        ' The same locals are filled by AlleWerteAufbereiten and passed in the same order to both
        ' VSEBerechnen calls, so the second run starts from what the second preparation leaves in
        ' them.
        Dim qin, qVin, uein As Single
        Dim wert04, wert05, wert06, wert07, wert08, uein_c As Single
        Dim wert10, wert11, wert12, wert13, wert14, wert15, wert16 As Single
        Dim iSortiment, uaus, iSonderantrieb, iLiefertoleranz As Single
        Dim rho_DichteImMedium As Single
        Dim imedium_hydraulisches_medium As Single
        Dim wert23, wert24, wert25, wert26, wert27, wert28, wert29 As Single
        Dim wert30, wert31, wert32, wert33, wert34, wert35, wert36 As Single
        Dim iAgenda, ikonstante As Single
        Dim BetaInPrecent As Single
        Dim Beta_Actual As Single
        Dim Pe_Auslegung, uh As Single

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Utility.Utility_ErrPos = "00:VSE_Berechnen3MinMaxHub"

        'Typenschild bestimmen ,Ermittlung der Normbedingungen und Hubblockierung
        'Auslegungen Hub ohne Ventil

        ' LOG Start
        Dim cDbgTrc As Diagnostics.TextWriterTraceListener = Nothing
        ' The file name is declared outside the Try so that Finally can still delete the file.
        Dim cDbgTrcDateiname As String = ""
        Try
            cDbgTrcDateiname = [Global].Global_VSE_Berechnen3MinMaxHub

            ' If the file cannot be created, cDbgTrc stays Nothing and the method runs without a
            ' log; the Flush in Finally then throws, and its Catch swallows it.
            cDbgTrc = New Diagnostics.TextWriterTraceListener(IO.File.CreateText(cDbgTrcDateiname))
            Debug.Listeners.Add(cDbgTrc)

        Catch fehlerobj As System.Exception
            Exit Try

        End Try
        ' LOG Ende

        Dim Maus As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
        ' Finally runs on normal exit, on the GoTo Lende jumps and on exceptions, so the listener
        ' is always detached and the cursor restored.
        Try

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        'bis auf weiteres...
        ' Undefinierter Wert = 3E+33
        bau.form27_HubblockInMM_Min = MDEF

        ' All three results are set to the marker first, so a caller sees undefined values for any
        ' result an early exit never reaches.
        bau.form27_HubblockInMM_Max = MDEF
        bau.form27_Hubblock30ProzentinMM = MDEF

        Utility.Utility_ErrPos = "01:VSE_Berechnen3MinMaxHub"

        'qmerf und qverf retten!
        Dim qmerffuerHub As Single = bau.form27_qmerfblock
        ' The block flow values are saved because the following label reads go through these bau
        ' fields.
        Dim qverffuerHub As Single = bau.form27_qverfblock
        'Hauptschritt 1

        WertAuslesen(Label1_6, bau.form27_qmerfblock)
        WertAuslesen(Label1_12, bau.form27_qverfblock)

        ' AlleWerteAufbereiten turns the current inputs into the long list of prepared values that
        ' VSEBerechnen receives.
        Call AlleWerteAufbereiten("VSE_Berechnen3MinMaxHub", qin, qVin, uein, wert04, wert05, wert06, wert07, wert08, uein_c, wert10, wert11, wert12, wert13, wert14, wert15, wert16, iSortiment, uaus, iSonderantrieb, iLiefertoleranz, rho_DichteImMedium, imedium_hydraulisches_medium, wert23, wert24, wert25, wert26, wert27, wert28, wert29, wert30, wert31, wert32, wert33, wert34, wert35, wert36, iAgenda, ikonstante, BetaInPrecent, Beta_Actual, Pe_Auslegung, uh)


        'qmerf und qverf weitergeben
        bau.form27_qmerfblock = qmerffuerHub
        ' Restoring the saved values means anything the label reads placed in the bau fields does
        ' not outlast the preparation step.
        bau.form27_qverfblock = qverffuerHub

        ' Selector 4 is the stroke blocking calculation, as the trace text below states; iselSub
        ' stays 0 for both runs.
        Dim isel As Integer = 4
        Dim iselSub As Integer = 0
        Dim fdrr As Single
        ' fdrr starts at zero, and the run's result in mm is read back from it afterwards.
        fdrr = 0.0
        Dim fventhub_min As Single
        Dim fventhub_max As Single

        Dim i57 As Integer
        Dim i58 As Integer

        ' -1 is the no-error value; it is set again before the second run so both runs start from
        ' the same state.
        Dim iFehler As Integer = -1 'alles OK

        ' These lines are written to the trace file only when the listener could be created.
        UTILITYDebugAusgabe(cDbgTrc, "*********************************************", 0, 0, 0)
        UTILITYDebugAusgabe(cDbgTrc, "Form23.VSE_Berechnen3MinMaxHub", 0, 0, 0)
        UTILITYDebugAusgabe(cDbgTrc, "Normbedingungen fuer Typenschild bestimmen   ", 0, 0, 0)
        UTILITYDebugAusgabe(cDbgTrc, "was = 4 = hubblockierung minimal mm ermitteln", 0, 0, 0)
        UTILITYDebugAusgabe(cDbgTrc, "*********************************************", 0, 0, 0)

        Utility.Utility_ErrPos = "02:VSE_Berechnen3MinMaxHub"

        '*******************************************************************************
        '*******************************************************************************
        'A) Versorgung und Schalld (ASV)

        Dim cErg As Integer = P0100_VSEBerechnen.VSEBerechnen(cDbgTrc, VSE_Info, isel, iselSub, bau.form2_ZetaAktiviert, bau.form2_SchallAktiviert, bau.form2_schallnorm, bau.form2_schallnorm1, bau.form2_schallnorm2, bau.form2_schallnorm3, bau.form1_iSortiment, bau.form2_iregelwerk, bau.form2_imedium, iFehler, iAgenda, ikonstante, fdrr, bau.form2_u_visco, BetaInPrecent, Beta_Actual, Pe_Auslegung, uh,
            qin, qVin, uein, wert04, wert05, wert06, wert07, wert08, uein_c, wert10, wert11, wert12, wert13, wert14, wert15, wert16, iSortiment, uaus, iSonderantrieb, iLiefertoleranz, rho_DichteImMedium, imedium_hydraulisches_medium, wert23, wert24, wert25, wert26, wert27, wert28, wert29, wert30, wert31, wert32, wert33, wert34, wert35, wert36,
            bau.form28_bmethode, bau.form28_bmethodewas, bau.form1_VentilMenge, bau.form1_VentilHaube, bau.form1_VentilDS, bau.form1_VentilSKB, bau.form1_Ventiliwahl, bau.form1_Ventilifeld, i57, i58, fventhub_min, fventhub_max,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            MDEF, MDEF,
            "",
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            "", "", 0, MDEF, MDEF)

        ' On cErg = 1 everything up to Lende is skipped, so the minimum and maximum both stay at
        ' the 3E+33 marker, like the 30 % value.
        If cErg = 1 Then
            ' Leaving here skips the remaining steps, but Finally still cleans up the log and
            ' cursor.
            GoTo Lende
        End If

        Utility.Utility_ErrPos = "03:VSE_Berechnen3MinMaxHub"

        ' The first run's fdrr becomes the minimum stroke blocking.
        bau.form27_HubblockInMM_Min = fdrr 'mm
        Utility.Utility_ErrPos = "04:VSE_Berechnen3MinMaxHub"

        'qmerf und qverf retten
        qmerffuerHub = bau.form27_qmerfblock
        ' The values are saved again because the second run reads different labels into the same
        ' bau fields.
        qverffuerHub = bau.form27_qverfblock
        'Hauptschritt 1

        WertAuslesen(Label1_8, bau.form27_qmerfblock)
        ' Label1_8 and Label1_13 replace Label1_6 and Label1_12; this different input is what
        ' makes the second run give the maximum.
        WertAuslesen(Label1_13, bau.form27_qverfblock)

        Call AlleWerteAufbereiten("VSE_Berechnen3MinMaxHub", qin, qVin, uein, wert04, wert05, wert06, wert07, wert08, uein_c, wert10, wert11, wert12, wert13, wert14, wert15, wert16, iSortiment, uaus, iSonderantrieb, iLiefertoleranz, rho_DichteImMedium, imedium_hydraulisches_medium, wert23, wert24, wert25, wert26, wert27, wert28, wert29, wert30, wert31, wert32, wert33, wert34, wert35, wert36, iAgenda, ikonstante, BetaInPrecent, Beta_Actual, Pe_Auslegung, uh)


        'qmerf und qverf weitergeben
        bau.form27_qmerfblock = qmerffuerHub
        bau.form27_qverfblock = qverffuerHub

        '*******************************************************************************
        '*******************************************************************************
        'b) Versorgung und Schalld (2.vse durchführung für hubblockierung maximal)

        isel = 4
        ' The selector and result variable are set back to their first-run values so the second
        ' call is identical except for the prepared inputs.
        iselSub = 0
        fdrr = 0.0
        ' The error flag is reset, since the first call may have left a different value in it.
        iFehler = -1

        Utility.UTILITYDebugAusgabe(cDbgTrc, "*********************************************", 0, 0, 0)
        Utility.UTILITYDebugAusgabe(cDbgTrc, "Form23.VSE_Berechnen3MinMaxHub", 0, 0, 0)
        Utility.UTILITYDebugAusgabe(cDbgTrc, "Normbedingungen fuer Typenschild bestimmen   ", 0, 0, 0)
        Utility.UTILITYDebugAusgabe(cDbgTrc, "was = 4 = hubblockierung maximal mm ermitteln", 0, 0, 0)
        Utility.UTILITYDebugAusgabe(cDbgTrc, "*********************************************", 0, 0, 0)

        Utility.Utility_ErrPos = "05:VSE_Berechnen3MinMaxHub"

        ' The argument list matches the first call exactly; only the values prepared from the
        ' second label pair differ.
        cErg = P0100_VSEBerechnen.VSEBerechnen(cDbgTrc, VSE_Info, isel, iselSub, bau.form2_ZetaAktiviert, bau.form2_SchallAktiviert, bau.form2_schallnorm, bau.form2_schallnorm1, bau.form2_schallnorm2, bau.form2_schallnorm3, bau.form1_iSortiment, bau.form2_iregelwerk, bau.form2_imedium, iFehler, iAgenda, ikonstante, fdrr, bau.form2_u_visco, BetaInPrecent, Beta_Actual, Pe_Auslegung, uh,
            qin, qVin, uein, wert04, wert05, wert06, wert07, wert08, uein_c, wert10, wert11, wert12, wert13, wert14, wert15, wert16, iSortiment, uaus, iSonderantrieb, iLiefertoleranz, rho_DichteImMedium, imedium_hydraulisches_medium, wert23, wert24, wert25, wert26, wert27, wert28, wert29, wert30, wert31, wert32, wert33, wert34, wert35, wert36,
            bau.form28_bmethode, bau.form28_bmethodewas, bau.form1_VentilMenge, bau.form1_VentilHaube, bau.form1_VentilDS, bau.form1_VentilSKB, bau.form1_Ventiliwahl, bau.form1_Ventilifeld, i57, i58, fventhub_min, fventhub_max,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            MDEF, MDEF,
            "",
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            "", "", 0, MDEF, MDEF)

        ' A result of 1 on the second run leaves the maximum and the 30 % value at the marker,
        ' while the minimum from the first run stays stored.
        If cErg = 1 Then
            GoTo Lende
        End If

        Utility.Utility_ErrPos = "06:VSE_Berechnen3MinMaxHub"

        ' The second run's fdrr becomes the maximum stroke blocking.
        bau.form27_HubblockInMM_Max = fdrr 'mm

        ' für schaltplan holindex, 30 % hubblockierung als default mit übernehmen
        bau.form27_Hubblock30ProzentinMM = MDEF
        ' The 30 % default is only computed for regelwerk 4, 5 or 7; for example, a maximum of
        ' 12.5 mm gives 12.5 / 100 * 30 = 3.75 mm, and any other regelwerk keeps the marker.
        If bau.form2_iregelwerk = 4 Or bau.form2_iregelwerk = 5 Or bau.form2_iregelwerk = 7 Then
            bau.form27_Hubblock30ProzentinMM = (bau.form27_HubblockInMM_Max / 100) * 30
        End If

' Lende lies inside the Try, so both GoTo jumps still pass through Finally.
Lende:

        Utility.Utility_ErrPos = "99:VSE_Berechnen3MinMaxHub"
        Finally

        'LOG Start

        Try
            ' Flushing before removing and closing makes sure buffered trace lines reach the file.
            cDbgTrc.Flush()
            Debug.Listeners.Remove(cDbgTrc)
            cDbgTrc.Close()
        Catch fehlerobj As System.Exception
            Exit Try
        End Try

        'LOG Ende

        If Utility.Utility_DebugLog = 0 Then
            ' With debug logging off, the trace file is deleted after every run, so it only
            ' survives when Utility_DebugLog is not 0.
            If Utility.UTILITYFindeDatei(cDbgTrcDateiname, "") = True Then
                Kill(cDbgTrcDateiname)
            End If
        End If

        ' The cursor saved before the wait cursor was shown is put back, even when a run failed or
        ' an exception occurred.
        System.Windows.Forms.Cursor.Current = Maus
        End Try

    End Sub


End Class
