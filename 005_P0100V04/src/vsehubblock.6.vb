' VSE_Berechnen3 works out the Hubblockierung through three calls to
' P0100_VSEBerechnen.VSEBerechnen. The first call, with index 4, gives the blocked lift in mm. The
' second, with index 5, turns that lift into the nameplate mass and volume flows. The third, again
' with index 4 but with every output slot bound, gives the final design values. Between the calls
' the flows are converted to a norm unit chosen by form2_imedium, and afterwards the results are
' copied into the shared bau record before VSE_Zubehoer150 runs and RTB1 is rebuilt. Each step is
' traced to a log file, which is deleted at the end unless Utility_DebugLog is non-zero.
Partial Public Class vsehubblock
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing: every input comes from the bau record,
    ''' GlobalBufferV4.bau and the globals, and every result goes back into bau, the labels and
    ''' RTB1. If any VSEBerechnen call returns 1, control jumps to weiter2, so form1_iHubblock_OK
    ''' stays 0 and the remaining fields are not written. If the first call has already run, though,
    ''' form27_HubblockInMM holds its result.
    ''' </summary>
    Private Sub VSE_Berechnen3()
        '//////////////////////////////////////////////////////////////////
        ' Zweck : Mengen\Hubblockierung
        '//////////////////////////////////////////////////////////////////

        Dim i_as_single As Single
        ' These Singles from i to jw are filled by AlleWerteAufbereiten. They are then passed
        ' unchanged, in the same order, to all three VSEBerechnen calls, so the order of the
        ' arguments in every call must match the order used here.
        Dim l_as_single As Single
        Dim m_as_single As Single
        Dim o_as_single As Single
        Dim p_as_single As Single
        Dim s_as_single As Single
        Dim t_as_single As Single
        Dim v_as_single As Single
        Dim w_as_single As Single
        Dim x_as_single As Single
        Dim y_as_single As Single
        Dim z_as_single As Single
        Dim as_as_single As Single
        Dim by_as_single As Single
        Dim cc_as_single As Single
        Dim cp_as_single As Single
        Dim cv_as_single As Single
        Dim df_as_single As Single
        Dim dn_as_single As Single
        Dim do_as_single As Single
        Dim ds_as_single As Single
        Dim dt_as_single As Single
        Dim dv_as_single As Single
        Dim fa_as_single As Single
        Dim fe_as_single As Single
        Dim gm_as_single As Single
        Dim gn_as_single As Single
        Dim go_as_single As Single
        Dim gp_as_single As Single
        Dim gq_as_single As Single
        Dim gr_as_single As Single
        Dim gs_as_single As Single
        Dim gt_as_single As Single
        Dim gu_as_single As Single
        Dim gv_as_single As Single
        Dim gw_as_single As Single
        Dim gx_as_single As Single
        Dim gy_as_single As Single
        Dim jt_as_single As Single
        Dim ju_as_single As Single
        Dim jv_as_single As Single
        Dim jw_as_single As Single

        ' VSEBerechnen sets devision and error_as_Int32. devision is stored as
        ' form27_peigengegendruck_status. When error_as_Int32 is greater than 0, the flow message
        ' in block 08 and the red error lines in RTB1 are produced.
        Dim devision As Int32
        Dim error_as_Int32 As Int32

        ' These hubblock Singles receive the outputs of the third call only. Each one is copied to
        ' a single bau field in the parameter-saving block, so adding an output means adding it
        ' here, in the argument list and in that block.
        Dim hubblock1_as_single As Single
        Dim hubblock8_as_single As Single
        Dim hubblock9_as_single As Single
        Dim hubblock13_as_single As Single
        Dim hubblock14_as_single As Single
        Dim hubblock16_as_single As Single
        Dim hubblock17_as_single As Single
        Dim hubblock23_as_single As Single
        Dim hubblock24_as_single As Single
        Dim hubblock25_as_single As Single

        Dim hubblock30_as_single As Single
        Dim hubblock31_as_single As Single
        Dim hubblock32_as_single As Single
        Dim hubblock33_as_single As Single
        Dim hubblock34_as_single As Single
        Dim hubblock35_as_single As Single
        Dim hubblock36_as_single As Single
        Dim hubblock37_as_single As Single
        Dim hubblock38_as_single As Single
        Dim hubblock39_as_single As Single
        Dim hubblock40_as_single As Single
        Dim hubblock41_as_single As Single
        Dim hubblock42_as_single As Single
        Dim hubblock43_as_single As Single
        Dim hubblock44_as_single As Single
        Dim hubblock45_as_single As Single
        Dim hubblock46_as_single As Single
        Dim hubblock47_as_single As Single
        Dim hubblock48_as_single As Single
        Dim hubblock49_as_single As Single
        Dim hubblock50_as_single As Single
        Dim hubblock51_as_single As Single
        Dim hubblock52_as_single As Single
        Dim hubblock53_as_single As Single
        Dim hubblock54_as_single As Single
        Dim hubblock55_as_single As Single
        Dim hubblock56_as_single As Single
        Dim hubblock57_as_single As Single
        Dim hubblock58_as_single As Single
        Dim hubblock59_as_single As Single
        Dim hubblock60_as_single As Single
        Dim hubblock61_as_single As Single
        Dim hubblock62_as_single As Single
        Dim hubblock63_as_single As Single
        Dim hubblock64_as_single As Single
        Dim hubblock65_as_single As Single
        Dim hubblock66_as_single As Single
        Dim hubblock67_as_single As Single
        Dim hubblock68_as_single As Single
        Dim hubblock69_as_single As Single
        Dim hubblock70_as_single As Single
        Dim hubblock71_as_single As Single
        Dim hubblock72_as_single As Single
        Dim hubblock73_as_single As Single
        Dim hubblock90_as_single As Single
        Dim hubblock91_as_single As Single
        Dim hubblock74_as_single As Single
        Dim hubblock75_as_single As Single
        Dim hubblock76_as_single As Single
        Dim hubblock77_as_single As Single
        Dim hubblock78_as_single As Single
        Dim hubblock79_as_single As Single
        Dim hubblock80_as_single As Single
        Dim hubblock81_as_single As Single
        Dim hubblock82_as_single As Single
        Dim hubblock83_as_single As Single
        Dim hubblock84_as_single As Single
        Dim hubblock85_as_single As Single
        Dim hubblock86_as_single As Single
        Dim hubblock87_as_single As Single
        Dim hubblock88_as_single As Single

        Dim hubblock101_as_single As Single
        Dim hubblock102_as_single As Single
        Dim hubblock103_as_single As Single
        Dim hubblock104_as_single As Single
        Dim hubblock105_as_single As Single
        Dim hubblock106_as_single As Single
        Dim hubblock107_as_single As Single
        Dim hubblock108_as_single As Single
        Dim hubblock109_as_single As Single
        Dim hubblock110_as_single As Single
        Dim hubblock111_as_single As Single
        Dim hubblock112_as_single As Single
        Dim hubblock113_as_single As Single
        Dim hubblock114_as_single As Single
        Dim hubblock117_as_single As Single
        Dim hubblock118_as_single As Single
        Dim hubblock119_as_single As Single
        Dim hubblock150_as_single As Single
        Dim hubblock151_as_single As Single

        ' The cursor is saved here and put back after the log file has been handled, so the wait
        ' cursor set in stage 01 lasts for the whole calculation.
        Dim defaultcursor As Cursor
        ' s is reused as the text buffer for every RTB1 line. us holds the flow message template
        ' picked in block 08; it is used only later, when the red error lines are written.
        Dim s As String = ""
        Dim us As String = ""
        Dim VSEBerechnen As Int32
        Dim index As Int32
        Dim gr As Int32
        ' Set to -1 before each call and passed to VSEBerechnen in the same slot every time. Its
        ' value is never read again in this method.
        Dim hubblockwasall_as_Int32 As Int32

        ' These string and Int32 outputs are bound only in the third call. The first two calls
        ' fill the same positions with the literals "" and 0.
        Dim hubblock89_as_string As String = ""
        Dim hubblock120_as_string As String = ""
        Dim hubblock121_as_string As String = ""
        Dim hubblock122_as_int32 As Int32 = 0

        ' Every stage writes a new Utility_ErrPos tag before it starts, so the tag always names
        ' the last stage that was entered.
        Utility_ErrPos = "00:VSE_Berechnen3"

        '' Logfile oeffnen
        Dim log As System.Diagnostics.TextWriterTraceListener = Nothing
        ' logf keeps the file path so the file can be deleted after the listener is closed, even
        ' though log itself may never have been created.
        Dim logf As String = ""

        Try
            logf = Global_VSE_Berechnen3
            ' If the file cannot be created, the empty Catch leaves log as Nothing. The
            ' calculation still runs, and UTILITYDebugAusgabe receives Nothing as its log.
            log = New TextWriterTraceListener(System.IO.File.CreateText(logf))
            System.Diagnostics.Debug.Listeners.Add(log)
        Catch ex As Exception
        End Try

        ' This Try has no Catch. Its Finally only flushes and detaches the listener, so an
        ' exception from the calculation still reaches the caller once the listener has been
        ' handled.
        Try
        '////////////////////////////////////////////////// 
        ' // Alle Eingabewerte aufbereiten (Umrechnung)     
        Utility_ErrPos = "01:VSE_Berechnen3"
        ' Cursor zum Sanduhr machen 
        defaultcursor = Cursor.Current
        ' Cursor.Current only changes the cursor. The UI thread is blocked until the three
        ' calculation passes finish.
        Cursor.Current = Cursors.WaitCursor

        RTB1.Clear()
        ' RTB1 is made writable because every result line is added through SelectedText. It is set
        ' back to read-only at weiter2.
        RTB1.ReadOnly = False

        ' Both labels are reset to this fixed text before any calculation, so a run that stops
        ' early never shows the flows from an earlier run.
        LabelQM.Text = "3E33"
        LabelQV.Text = "3E33"


        ' Cleared first and set to -1 only after all three passes and the parameter save have
        ' finished, so the value 0 means the last run stopped early or was skipped.
        bau.form1_iHubblock_OK = 0

        ' When the feature is switched off, the whole calculation and the RTB1 output are skipped.
        ' RTB1 stays cleared, and only the read-only reset and the log cleanup run.
        If bau.form2_HubblockAktiviert = 0 Then
            GoTo weiter2
        End If

        '/////////////////////////////////////////////////
        '  Auslegingsrechnung aufrufen
        '
        Utility_ErrPos = "02:VSE_Berechnen3"

        ' The routine is called with its own name as the first argument. The 42 Singles it leaves
        ' behind are the shared inputs for all three passes, so it must run before the first
        ' VSEBerechnen call.
        Call AlleWerteAufbereiten("VSE_Berechnen3", _
                i_as_single, _
                l_as_single, _
                m_as_single, _
                o_as_single, _
                p_as_single, _
                s_as_single, _
                t_as_single, _
                v_as_single, _
                w_as_single, _
                x_as_single, _
                y_as_single, _
                z_as_single, _
                as_as_single, _
                by_as_single, _
                cc_as_single, _
                cp_as_single, _
                cv_as_single, _
                df_as_single, _
                dn_as_single, _
                do_as_single, _
                ds_as_single, _
                dt_as_single, _
                dv_as_single, _
                fa_as_single, _
                fe_as_single, _
                gm_as_single, _
                gn_as_single, _
                go_as_single, _
                gp_as_single, _
                gq_as_single, _
                gr_as_single, _
                gs_as_single, _
                gt_as_single, _
                gu_as_single, _
                gv_as_single, _
                gw_as_single, _
                gx_as_single, _
                gy_as_single, _
                jt_as_single, _
                ju_as_single, _
                jv_as_single, _
                jw_as_single)

        '///////////////////////////////////////////////////////////////////////////
        '   Hubblockierung in mm ermitteln 
        '
        index = 4
        ' gr and hubblockwasall_as_Int32 are reset before each of the three passes, even though no
        ' later line in this method reads gr.
        gr = 0
        hubblock1_as_single = 0
        hubblockwasall_as_Int32 = -1

        ' The five header lines only mark this pass in the log file. They have no effect on the
        ' calculation.
        Call UTILITYDebugAusgabe(log, "*****************************************", 0, 0, 0)
        Call UTILITYDebugAusgabe(log, "Form23.VSE_Berechnen3", 0, 0, 0)
        Call UTILITYDebugAusgabe(log, "Normbedingungen fuer Typenschild bestimmen", 0, 0, 0)
        Call UTILITYDebugAusgabe(log, "was = 4 = hubblockierung in mm ermitteln  ", 0, 0, 0)
        Call UTILITYDebugAusgabe(log, "*****************************************", 0, 0, 0)

        Utility_ErrPos = "03:VSE_Berechnen3"

        ' First pass (index 4). hubblock1 goes in as 0 and is read back afterwards as the lift in
        ' mm. The trailing MDEF and "" arguments fill output positions that this pass does not
        ' read.
        VSEBerechnen = P0100_VSEBerechnen.VSEBerechnen(log, VSE_Info, _
                   index, _
                   gr, bau.form2_ZetaAktiviert, bau.form2_SchallAktiviert, _
                   bau.form2_schallnorm, bau.form2_schallnorm1, bau.form2_schallnorm2, bau.form2_schallnorm3, _
                   bau.form1_iSortiment, bau.form2_iregelwerk, bau.form2_imedium, hubblockwasall_as_Int32, _
                   gx_as_single, gy_as_single, _
                   hubblock1_as_single, _
                   bau.form2_u_visco, jt_as_single, ju_as_single, jv_as_single, jw_as_single, _
                   i_as_single, l_as_single, m_as_single, o_as_single, p_as_single, s_as_single, t_as_single, v_as_single, w_as_single, _
                   x_as_single, y_as_single, z_as_single, as_as_single, by_as_single, cc_as_single, cp_as_single, _
                   cv_as_single, df_as_single, dn_as_single, do_as_single, ds_as_single, dt_as_single, dv_as_single, _
                   fa_as_single, fe_as_single, gm_as_single, gn_as_single, go_as_single, gp_as_single, gq_as_single, _
                   gr_as_single, gs_as_single, gt_as_single, gu_as_single, gv_as_single, gw_as_single, _
                   bau.form28_bmethode, bau.form28_bmethodewas, _
                   bau.form1_VentilMenge, bau.form1_VentilHaube, bau.form1_VentilDS, bau.form1_VentilSKB, _
                   bau.form1_Ventiliwahl, bau.form1_Ventilifeld, _
                   error_as_Int32, _
                   devision, _
                   hubblock16_as_single, _
                   hubblock17_as_single, _
                   MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                   MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                   MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                   MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                   MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                   MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                   MDEF, MDEF, _
                   "", _
                   MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                   MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                   "", _
                   "", _
                   0, _
                   MDEF, _
                   MDEF)

        ' A return value of 1 ends the run. Any other value lets the calculation go on, and a
        ' problem is then shown only through error_as_Int32.
        If VSEBerechnen = 1 Then
            GoTo weiter2
        End If

        '///////////////////////////////////////////////////////////////////////////
        '   Hubblockierung in mm ermitteln 
        '
        Utility_ErrPos = "04:VSE_Berechnen3"

        ' The first-pass lift is stored in bau before the second pass. The second pass then gets
        ' its input from this field, and the field is overwritten again by the third pass's lift
        ' when the parameters are saved.
        bau.form27_HubblockInMM = hubblock1_as_single

        index = 5
        gr = 0
        ' The value is reloaded from bau rather than kept in the local variable, so the second
        ' pass reads exactly the value that was just stored.
        hubblock1_as_single = bau.form27_HubblockInMM
        hubblockwasall_as_Int32 = -1


        Call UTILITYDebugAusgabe(log, "**********************************************************************", 0, 0, 0)
        Call UTILITYDebugAusgabe(log, "Form23.VSE_Berechnen3", 0, 0, 0)
        Call UTILITYDebugAusgabe(log, "Normbedingungen fuer Typenschild bestimmen", 0, 0, 0)
        Call UTILITYDebugAusgabe(log, "was = 5 = hubblockierung Typenschild , Rueckgabe von qmrech und qvrech", 0, 0, 0)
        Call UTILITYDebugAusgabe(log, "**********************************************************************", 0, 0, 0)

        Utility_ErrPos = "05:VSE_Berechnen3"

        ' The second pass takes the lift from the first pass and binds hubblock30 and hubblock31.
        ' The log calls these qmrech and qvrech, the computed mass and volume flows. All other
        ' output positions still get MDEF or "".
        VSEBerechnen = P0100_VSEBerechnen.VSEBerechnen(log, VSE_Info, _
                  index, _
                  gr, bau.form2_ZetaAktiviert, bau.form2_SchallAktiviert, _
                  bau.form2_schallnorm, bau.form2_schallnorm1, bau.form2_schallnorm2, bau.form2_schallnorm3, _
                  bau.form1_iSortiment, bau.form2_iregelwerk, bau.form2_imedium, hubblockwasall_as_Int32, _
                  gx_as_single, gy_as_single, _
                  hubblock1_as_single, _
                  bau.form2_u_visco, jt_as_single, ju_as_single, jv_as_single, jw_as_single, _
                  i_as_single, l_as_single, m_as_single, o_as_single, p_as_single, s_as_single, t_as_single, v_as_single, w_as_single, _
                  x_as_single, y_as_single, z_as_single, as_as_single, by_as_single, cc_as_single, cp_as_single, _
                  cv_as_single, df_as_single, dn_as_single, do_as_single, ds_as_single, dt_as_single, dv_as_single, _
                  fa_as_single, fe_as_single, gm_as_single, gn_as_single, go_as_single, gp_as_single, gq_as_single, _
                  gr_as_single, gs_as_single, gt_as_single, gu_as_single, gv_as_single, gw_as_single, _
                  bau.form28_bmethode, bau.form28_bmethodewas, _
                  bau.form1_VentilMenge, bau.form1_VentilHaube, bau.form1_VentilDS, bau.form1_VentilSKB, _
                  bau.form1_Ventiliwahl, bau.form1_Ventilifeld, _
                  error_as_Int32, _
                  devision, _
                  hubblock16_as_single, _
                  hubblock17_as_single, _
                  hubblock30_as_single, _
                  hubblock31_as_single, _
                  MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                  MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                  MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                  MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                  MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                  MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                  "", _
                  MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                  MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                  "", _
                  "", _
                  0, _
                  MDEF, _
                  MDEF)

        ' This is the second exit point. At this stage form27_HubblockInMM already holds the
        ' first-pass lift, while every other form27 result is unchanged.
        If VSEBerechnen = 1 Then
            GoTo weiter2
        End If


        '/////////////////////////////////////////////////
        '  Massen bzw. Volumenstrom umrechnen Norm Bedingungen

        Utility_ErrPos = "06:VSE_Berechnen3"
        '
        hubblock23_as_single = 28.96
        ' These two values are passed only to UnitUmrechnen1 in the medium 1 branch below. They
        ' fill the same positions that block 08 later fills from form2_molmasse and
        ' form2_bez_rho_gas.
        hubblock25_as_single = 3.0E+33

        ' The medium decides the conversion: medium 1 converts mass flow with UnitUmrechnen1 and
        ' the gas values, medium 2 or 3 converts mass flow with plain UnitUmrechnen, and media 4
        ' to 6 convert volume flow. Any other medium value updates neither norm field, which then
        ' keeps its earlier content.
        If GlobalBufferV4.bau.form2_imedium = 1 Then
            UNITGruppe = 16 'kg/h
            UNITEinheit = 1
            UNITEinheitNeu = 13 'SCFM 1atu, 0 Grad Celsius
            UNITWert = hubblock30_as_single
            ' hubblock24 is never assigned before this call, so its Single default of 0 is passed.
            ' as_as_single and by_as_single come from AlleWerteAufbereiten.
            UNITRcode = UnitUmrechnen1("Form23.06:VSE_Berechnen3", UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis, _
                            hubblock23_as_single, hubblock24_as_single, _
                             hubblock25_as_single, as_as_single, by_as_single)
            ' In this branch only, an MDEF result is turned into 0 before it is formatted, so the
            ' norm mass flow is never stored as the MDEF marker here.
            If UNITErgebnis = MDEF Then
                UNITErgebnis = 0
            End If
            '
            'neu 28.08.2012
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, _
                                       Utility_sdecimal, UNITra, 0)
            ' The raw result is replaced by the formatted value UnitAufbereiten returns in UNITra,
            ' using Utility_sdecimal. The stored norm mass flow therefore carries the same
            ' rounding as displayed text.
            UNITErgebnis = UNITra
            '
            bau.form27_rechn_massenstrom_norm = UNITErgebnis
            '
            Call UTILITYDebugAusgabe(log, "Normbedingungen fuer Typenschild", 0, 0, 0)
            Call UTILITYDebugAusgabe(log, "Rechn. Massenstrom  (qmrech) [kg/h]  " & hubblock30_as_single, 0, 0, 0)
            Call UTILITYDebugAusgabe(log, "Rechn. Massenstrom  (Norm)   [SCFM]  " & bau.form27_rechn_massenstrom_norm, 0, 0, 0)
            Call UTILITYDebugAusgabe(log, " ", 0, 0, 0)
        ElseIf GlobalBufferV4.bau.form2_imedium = 2 Then
            ' Unlike the medium 1 branch, the result is stored without an MDEF check and without
            ' UnitAufbereiten formatting.
            UNITGruppe = 7 'kg/h
            UNITEinheit = 1
            UNITEinheitNeu = 4 'lbs/h
            UNITWert = hubblock30_as_single
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            bau.form27_rechn_massenstrom_norm = UNITErgebnis
            Call UTILITYDebugAusgabe(log, "Normbedingungen fuer Typenschild", 0, 0, 0)
            Call UTILITYDebugAusgabe(log, "Rechn. Massenstrom  (qmrech) kg/h  " & hubblock30_as_single, 0, 0, 0)
            Call UTILITYDebugAusgabe(log, "Rechn. Massenstrom  (Norm)   lbs/h " & bau.form27_rechn_massenstrom_norm, 0, 0, 0)
            Call UTILITYDebugAusgabe(log, " ", 0, 0, 0)
        ElseIf GlobalBufferV4.bau.form2_imedium = 3 Then
            ' This branch is identical to the medium 2 branch: same group, source unit and target
            ' unit, taken from the same hubblock30 input.
            UNITGruppe = 7 'kg/h
            UNITEinheit = 1
            UNITEinheitNeu = 4 'lbs/h
            UNITWert = hubblock30_as_single
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            bau.form27_rechn_massenstrom_norm = UNITErgebnis
            Call UTILITYDebugAusgabe(log, "Normbedingungen fuer Typenschild", 0, 0, 0)
            Call UTILITYDebugAusgabe(log, "Rechn. Massenstrom  (qmrech) kg/h  " & hubblock30_as_single, 0, 0, 0)
            Call UTILITYDebugAusgabe(log, "Rechn. Massenstrom  (Norm)   lbs/h " & bau.form27_rechn_massenstrom_norm, 0, 0, 0)
            Call UTILITYDebugAusgabe(log, " ", 0, 0, 0)
        ElseIf GlobalBufferV4.bau.form2_imedium = 4 Or GlobalBufferV4.bau.form2_imedium = 5 Or _
            GlobalBufferV4.bau.form2_imedium = 6 Then
            ' For these media the source is hubblock31, the computed volume flow, and the result
            ' goes to form27_rechn_volumenstrom_norm. The mass norm field is left unchanged.
            UNITGruppe = 8 ' m3/h
            UNITEinheit = 1
            UNITEinheitNeu = 8 'US G/min, 60 Grad Fahrenheit
            UNITWert = hubblock31_as_single
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            bau.form27_rechn_volumenstrom_norm = UNITErgebnis
            Call UTILITYDebugAusgabe(log, "Normbedingungen fuer Typenschild", 0, 0, 0)
            Call UTILITYDebugAusgabe(log, "Rechn. Volumenstrom  (qvrech) m3/h     " & hubblock31_as_single, 0, 0, 0)
            Call UTILITYDebugAusgabe(log, "Rechn. Volumenstrom  (Norm)   US G/min " & bau.form27_rechn_volumenstrom_norm, 0, 0, 0)
            Call UTILITYDebugAusgabe(log, " ", 0, 0, 0)
        End If

        '

        '//////////////////////////////////////////////////////////////////////////////////
        ' // Hubblockierung 
        'Massen bzw. Volumenstrom umrechnen
        ' Druck \ Mengen bzw. Hubblockierung berechnen
        index = 4
        gr = 0
        ' hubblock1 is reset to 0, as in the first pass, rather than passed the stored lift. The
        ' third pass works the lift out again, and that result becomes the final
        ' form27_HubblockInMM.
        hubblock1_as_single = 0
        hubblockwasall_as_Int32 = -1

        Call UTILITYDebugAusgabe(log, "*************************************", 0, 0, 0)
        Call UTILITYDebugAusgabe(log, "Form23.VSE_Berechnen3", 0, 0, 0)
        Call UTILITYDebugAusgabe(log, "was = 4 = Hubblockierung Endauslegung", 0, 0, 0)
        Call UTILITYDebugAusgabe(log, "*************************************", 0, 0, 0)

        Utility_ErrPos = "07:VSE_Berechnen3"

        ' The third pass reads its settings from GlobalBufferV4.bau, while the first two use the
        ' unqualified bau. It binds every output slot, and the parameter-saving block copies each
        ' one into bau.
        VSEBerechnen = P0100_VSEBerechnen.VSEBerechnen(log, VSE_Info, _
                    index, _
                    gr, GlobalBufferV4.bau.form2_ZetaAktiviert, GlobalBufferV4.bau.form2_SchallAktiviert, _
                    GlobalBufferV4.bau.form2_schallnorm, GlobalBufferV4.bau.form2_schallnorm1, GlobalBufferV4.bau.form2_schallnorm2, GlobalBufferV4.bau.form2_schallnorm3, _
                    GlobalBufferV4.bau.form1_iSortiment, GlobalBufferV4.bau.form2_iregelwerk, GlobalBufferV4.bau.form2_imedium, hubblockwasall_as_Int32, _
                    gx_as_single, gy_as_single, _
                    hubblock1_as_single, _
                    GlobalBufferV4.bau.form2_u_visco, jt_as_single, ju_as_single, jv_as_single, jw_as_single, _
                    i_as_single, l_as_single, m_as_single, o_as_single, p_as_single, s_as_single, t_as_single, v_as_single, w_as_single, _
                    x_as_single, y_as_single, z_as_single, as_as_single, by_as_single, cc_as_single, cp_as_single, _
                    cv_as_single, df_as_single, dn_as_single, do_as_single, ds_as_single, dt_as_single, dv_as_single, _
                    fa_as_single, fe_as_single, gm_as_single, gn_as_single, go_as_single, gp_as_single, gq_as_single, _
                    gr_as_single, gs_as_single, gt_as_single, gu_as_single, gv_as_single, gw_as_single, _
                    GlobalBufferV4.bau.form28_bmethode, GlobalBufferV4.bau.form28_bmethodewas, _
                    GlobalBufferV4.bau.form1_VentilMenge, GlobalBufferV4.bau.form1_VentilHaube, GlobalBufferV4.bau.form1_VentilDS, GlobalBufferV4.bau.form1_VentilSKB, _
                    GlobalBufferV4.bau.form1_Ventiliwahl, GlobalBufferV4.bau.form1_Ventilifeld, _
                    error_as_Int32, _
                    devision, _
                    hubblock16_as_single, _
                    hubblock17_as_single, _
                    hubblock30_as_single, _
                    hubblock31_as_single, _
                    hubblock8_as_single, _
                    hubblock9_as_single, _
                    hubblock13_as_single, _
                    hubblock14_as_single, _
                    hubblock32_as_single, _
                    hubblock33_as_single, _
                    hubblock34_as_single, _
                    hubblock35_as_single, _
                    hubblock36_as_single, _
                    hubblock37_as_single, _
                    hubblock38_as_single, _
                    hubblock39_as_single, _
                    hubblock40_as_single, _
                    hubblock41_as_single, _
                    hubblock42_as_single, _
                    hubblock43_as_single, _
                    hubblock44_as_single, _
                    hubblock45_as_single, _
                    hubblock46_as_single, _
                    hubblock47_as_single, _
                    hubblock48_as_single, _
                    hubblock49_as_single, _
                    hubblock50_as_single, _
                    hubblock51_as_single, _
                    hubblock52_as_single, _
                    hubblock53_as_single, _
                    hubblock54_as_single, _
                    hubblock55_as_single, _
                    hubblock56_as_single, _
                    hubblock57_as_single, _
                    hubblock58_as_single, _
                    hubblock59_as_single, _
                    hubblock60_as_single, _
                    hubblock61_as_single, _
                    hubblock62_as_single, _
                    hubblock63_as_single, _
                    hubblock64_as_single, _
                    hubblock65_as_single, _
                    hubblock66_as_single, _
                    hubblock67_as_single, _
                    hubblock68_as_single, _
                    hubblock69_as_single, _
                    hubblock70_as_single, _
                    hubblock71_as_single, _
                    hubblock72_as_single, _
                    hubblock73_as_single, _
                    hubblock90_as_single, _
                    hubblock91_as_single, _
                    hubblock74_as_single, _
                    hubblock75_as_single, _
                    hubblock76_as_single, _
                    hubblock77_as_single, _
                    hubblock78_as_single, _
                    hubblock79_as_single, _
                    hubblock80_as_single, _
                    hubblock81_as_single, _
                    hubblock82_as_single, _
                    hubblock83_as_single, _
                    hubblock84_as_single, _
                    hubblock85_as_single, _
                    hubblock89_as_string, _
                    hubblock86_as_single, _
                    hubblock87_as_single, _
                    hubblock88_as_single, _
                    hubblock101_as_single, _
                    hubblock102_as_single, _
                    hubblock103_as_single, _
                    hubblock104_as_single, _
                    hubblock105_as_single, _
                    hubblock106_as_single, _
                    hubblock107_as_single, _
                    hubblock108_as_single, _
                    hubblock109_as_single, _
                    hubblock110_as_single, _
                    hubblock111_as_single, _
                    hubblock112_as_single, _
                    hubblock113_as_single, _
                    hubblock114_as_single, _
                    hubblock117_as_single, _
                    hubblock118_as_single, _
                    hubblock119_as_single, _
                    hubblock120_as_string, _
                    hubblock121_as_string, _
                    hubblock122_as_int32, _
                    hubblock150_as_single, _
                    hubblock151_as_single)

        ' This is the last exit point. Reaching the next block means all three passes returned
        ' something other than 1.
        If VSEBerechnen = 1 Then
            GoTo weiter2
        End If

        '***********************************************************************
        ' // Fehler in Bezug auf Medien
        '       
        Utility_ErrPos = "08:VSE_Berechnen3"
        ' A positive error code leads to a message built from the flow in the user's display unit.
        ' Air (medium 1) is converted with the molar mass, molar norm volume and gas density from
        ' form2.
        If error_as_Int32 > 0 Then
            hubblock23_as_single = GlobalBufferV4.bau.form2_molmasse
            hubblock24_as_single = GlobalBufferV4.bau.form2_MolaresNormvolumen
            hubblock25_as_single = GlobalBufferV4.bau.form2_bez_rho_gas
            ' form27_m_oder_v picks the message: 1 uses mass flow and dialog text 27/24, 2 uses
            ' volume flow and dialog text 27/25. With any other value, us stays "" and UNITra1 and
            ' UNITText1 are not updated here.
            If GlobalBufferV4.bau.form27_m_oder_v = 1 Then
                If GlobalBufferV4.bau.form2_imedium = 1 Then
                    UNITGruppe = 16
                Else
                    UNITGruppe = 7
                End If
                UNITEinheit = 1
                UNITEinheitNeu = GlobalBufferV4.bau.form2_u_massenstrom
                UNITWert = hubblock30_as_single
                ' If the third pass left hubblock30 as MDEF, the value and unit text are blanked,
                ' so the message shows an empty placeholder and no number is formed from the
                ' marker.
                If UNITWert <> MDEF Then
                    If GlobalBufferV4.bau.form2_imedium = 1 Then ' Luft
                        UNITRcode = UnitUmrechnen1("Form23.08:VSE_Berechnen3", UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis, _
                                                    hubblock23_as_single, hubblock24_as_single, _
                                                    hubblock25_as_single, as_as_single, by_as_single)
                    Else
                        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                    End If
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, _
                                           Utility_sdecimal, UNITra1, 0)
                    Call UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText1, "")
                Else
                    UNITra1 = ""
                    UNITText1 = ""
                End If
                ' Only the template is picked here. Its "#" is replaced with the value and unit
                ' further down, and only when form2_HubblockAktiviert is -1.
                us = MDIALOG(27, 24)
            End If
            If GlobalBufferV4.bau.form27_m_oder_v = 2 Then
                UNITGruppe = 8
                UNITEinheit = 1
                UNITEinheitNeu = GlobalBufferV4.bau.form2_u_volumenstrom 'norm
                UNITWert = hubblock31_as_single
                ' This is the same MDEF guard as for mass flow. Volume flow always uses group 8
                ' and the user's form2_u_volumenstrom unit, whatever the medium.
                If UNITWert <> MDEF Then
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, _
                                           Utility_sdecimal, UNITra1, 0)
                    Call UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText1, "")
                Else
                    UNITra1 = ""
                    UNITText1 = ""
                End If
                us = MDIALOG(27, 25)
            End If
        End If

        '/////////////////////////////////////////////////////
        ' // Parameter speichern
        Utility_ErrPos = "09:VSE_Berechnen3"
        ' Eingaben speichern
        '
        bau.form27_vorh_querschnitt_a0api_zoll = hubblock16_as_single
        bau.form27_vorh_querschnitt_a0ist_zoll = hubblock17_as_single
        ' devision, an Int32 status set by VSEBerechnen, is stored as
        ' form27_peigengegendruck_status.
        bau.form27_peigengegendruck_status = devision
        bau.form27_vorh_querschnitt = hubblock8_as_single
        bau.form27_erf_querschnitt = hubblock9_as_single
        bau.form27_rechn_massenstrom = hubblock30_as_single
        bau.form27_rechn_volumenstrom = hubblock31_as_single
        bau.form27_rechn_alphawert = hubblock32_as_single
        bau.form27_wirkl_massenstrom = hubblock33_as_single
        bau.form27_wirkl_volumenstrom = hubblock34_as_single
        bau.form27_wirkl_alphawert = hubblock35_as_single
        bau.form27_ueberdruck_eintritt = hubblock36_as_single
        bau.form27_max_zeta_eintritt = hubblock37_as_single
        bau.form27_max_le_de_eintritt = hubblock38_as_single
        bau.form27_max_le_eintritt = hubblock39_as_single
        bau.form27_drohr_eintritt = hubblock13_as_single
        bau.form27_drohr_austritt = hubblock14_as_single
        bau.form27_ueberdruck_austritt = hubblock40_as_single
        bau.form27_reaktionsk_eintritt = hubblock41_as_single
        bau.form27_reaktionsk_austritt = hubblock42_as_single
        bau.form27_lwaa = hubblock43_as_single
        bau.form27_lpaa = hubblock44_as_single
        bau.form27_lwi = hubblock45_as_single
        bau.form27_lwi500 = hubblock46_as_single
        bau.form27_lwi1000 = hubblock47_as_single
        bau.form27_lwi2000 = hubblock48_as_single
        bau.form27_lwi4000 = hubblock49_as_single
        bau.form27_lwi8000 = hubblock50_as_single
        bau.form27_lwa500 = hubblock51_as_single
        bau.form27_lwa1000 = hubblock52_as_single
        bau.form27_lwa2000 = hubblock53_as_single
        bau.form27_lwa4000 = hubblock54_as_single
        bau.form27_lwa8000 = hubblock55_as_single
        bau.form27_lwaa500 = hubblock56_as_single
        bau.form27_lwaa1000 = hubblock57_as_single
        bau.form27_lwaa2000 = hubblock58_as_single
        bau.form27_lwaa4000 = hubblock59_as_single
        bau.form27_lwaa8000 = hubblock60_as_single
        bau.form27_lp30 = hubblock61_as_single
        bau.form27_lp1 = hubblock62_as_single
        ' hubblock150 and hubblock151 come last in the argument list but are stored alongside lp30
        ' and lp1.
        bau.form27_lp30At = hubblock150_as_single
        bau.form27_lp1At = hubblock151_as_single

        bau.form27_pwl = hubblock63_as_single
        bau.form27_pslr = hubblock64_as_single
        '
        bau.form27_druckverl_eintritt_b = hubblock65_as_single
        bau.form27_druckverl_eintritt_p = hubblock66_as_single
        bau.form27_teintritt_sattdampf = hubblock67_as_single
        bau.form27_zeta_eintritt = hubblock68_as_single
        bau.form27_zeta_austritt = hubblock69_as_single

        ' The line after form27_formel overwrites form27_HubblockInMM with the third-pass lift,
        ' replacing the first-pass value saved before the second pass.
        bau.form27_ta = hubblock70_as_single
        bau.form27_formel = hubblock71_as_single
        '
        bau.form27_HubblockInMM = hubblock1_as_single
        '
        bau.form27_f01 = hubblock86_as_single
        bau.form27_f02 = hubblock87_as_single
        bau.form27_f03 = hubblock88_as_single
        bau.form27_f04 = hubblock101_as_single
        bau.form27_f05 = hubblock102_as_single
        bau.form27_f06 = hubblock103_as_single
        bau.form27_f07 = hubblock104_as_single
        bau.form27_f08 = hubblock105_as_single
        bau.form27_f09 = hubblock106_as_single
        bau.form27_f10 = hubblock107_as_single
        bau.form27_f11 = hubblock108_as_single
        bau.form27_f12 = hubblock109_as_single
        bau.form27_f13 = hubblock110_as_single
        bau.form27_f14 = hubblock111_as_single
        bau.form27_f15 = hubblock112_as_single
        bau.form27_f16 = hubblock113_as_single
        bau.form27_f17 = hubblock114_as_single
        bau.form27_f18 = hubblock117_as_single
        bau.form27_f19 = hubblock118_as_single
        bau.form27_f20 = hubblock119_as_single

        ' These two strings are the only string outputs stored in form27. An empty result is
        ' stored as it is.
        bau.form27_f650_bereich = hubblock120_as_string
        '
        bau.form27_f650_formel89 = hubblock121_as_string


        ' The inlet and outlet values hubblock13 and hubblock14 are written twice, to
        ' form27_drohr_eintritt/austritt above and to these Geometrie fields.
        bau.Geometrie_dn_eintritt_m = hubblock13_as_single 'neu 1.som 2011
        bau.Geometrie_dn_austritt_m = hubblock14_as_single 'neu 1.som 2011
        bau.Geometrie_v_masse_kg = hubblock74_as_single
        bau.Geometrie_v_H = hubblock75_as_single
        bau.Geometrie_v_kh = hubblock76_as_single
        bau.Geometrie_v_x = hubblock77_as_single
        bau.Geometrie_v_PN = hubblock78_as_single
        bau.Geometrie_v_0 = hubblock79_as_single
        bau.Geometrie_v_1 = hubblock80_as_single
        bau.Geometrie_v_2 = hubblock81_as_single
        bau.Geometrie_v_3 = hubblock82_as_single
        bau.Geometrie_v_4 = hubblock83_as_single
        bau.Geometrie_v_5 = hubblock84_as_single
        bau.Geometrie_v_6 = hubblock85_as_single

        ' The Geometrie_v_bild string output is stored as it is, with no check for an empty value.
        bau.Geometrie_v_bild = hubblock89_as_string

        ' This line is reached only when all three passes returned something other than 1 and
        ' every output has been saved, so -1 marks a complete set of results in bau.
        bau.form1_iHubblock_OK = -1

        ' This runs after bau holds the new results and before RTB1 is filled, so it sees the
        ' final lift and flows. It runs even when form2_HubblockAktiviert is neither 0 nor -1.
        Call VSE_Zubehoer150()

        ' Only -1 produces the text. The guard near the top skips just 0, so any other value runs
        ' the full calculation but leaves RTB1 empty.
        If bau.form2_HubblockAktiviert = -1 Then

            '//////////////////////////////////////////////////////////////////
            s = bau.form1_VentilMenge & " " & MDIALOG(27, 13) & " " & bau.form1_VentilBezEndauslegung
            '
            RTB1.SelectionColor = Color.Black
            RTB1.SelectionFont = New Font("Arial", 10)
            ' Each line is added by setting SelectionColor and SelectionFont first and then
            ' SelectedText. Assigning SelectedText inserts at the caret with those settings, so
            ' this order must stay the same.
            RTB1.SelectedText = s & vbCr & vbCr
            '//////////////////////////////////////////////////////////////////
            '  MinHubblock
            s = MDIALOG(27, 22)
            ' The minimum, maximum and set lift are all formatted with the same UnitAufbereiten
            ' group and unit arguments, so the three numbers appear in the same unit and with
            ' Utility_sdecimal decimals. Each one replaces the "#" in its dialog text.
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Min, _
                                           Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, s)

            ' The icon bitmap is inserted first, so it appears just before the line that follows
            ' on the same row.
            Call UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = Color.Black
            RTB1.SelectionFont = New Font("Courier New", 8)
            RTB1.SelectedText = s & vbCr

            '//////////////////////////////////////////////////////////////////
            '  Max Max
            s = MDIALOG(27, 23)
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Max, _
                                           Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, s)

            Call UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = Color.Black
            RTB1.SelectionFont = New Font("Courier New", 8)
            RTB1.SelectedText = s & vbCr & vbCr

            ''//////////////////////////////////////////////////////////////////
            '  Hubblockierung muss vergroessert werden
            s = MDIALOG(27, 20)
            ' This line reports the final lift stored from the third pass, marked with the OK
            ' icon, and uses a larger font than the minimum and maximum lines.
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM, _
                                           Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, s)
            '
            Call UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "OK.BMP")
            RTB1.SelectionColor = Color.Black
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = s & vbCr


            '//////////////////////////////////////////////////////////////////
            '//////////////////////////////////////////////////////////////////
            '  Flansch tauschen  
            If bau.form27_Hubblock30ProzentinMM <> MDEF Then
                ' The 30 percent check applies only when a threshold is set, meaning it is not
                ' MDEF. Example: a set lift of 4.0 mm against a threshold of 6.0 mm triggers the
                ' warning, while a threshold of 3.0 mm does not. This method reads
                ' HubblockInMM_Min, _Max and 30ProzentinMM from bau but never sets them.
                If bau.form27_HubblockInMM < bau.form27_Hubblock30ProzentinMM Then
                    Call UTILITYDebugAusgabe(log, "/////////////////////////////////////////////", 0, 0, 0)
                    Call UTILITYDebugAusgabe(log, "Siehe AD 2000-Merkblatt A 2 , Ausg.07.2012 , Seite 12  Pos 10.3", 0, 0, 0)
                    Call UTILITYDebugAusgabe(log, "Hubblockierung sollte nach Regelwerk nicht kleiner als 30% der maximal einstellbaren Hubblockierung sein", 0, 0, 0)
                    ' UTILITYMyFormat pads each number to width 20 so the log lines, which end in
                    ' " |", form a table.
                    Call UTILITYDebugAusgabe(log, "Min. einstellbare Hubblockkierung            [mm       ] : " & _
                           UTILITYMyFormat(bau.form27_HubblockInMM_Min, 20) & " |", 0, 0, 0)
                    Call UTILITYDebugAusgabe(log, "Max. einstellbare Hubblockierung (Ventilhub) [mm       ] : " & _
                           UTILITYMyFormat(bau.form27_HubblockInMM_Max, 20) & " |", 0, 0, 0)
                    Call UTILITYDebugAusgabe(log, "Eingestellte Hubblockkierung                 [mm       ] : " & _
                           UTILITYMyFormat(bau.form27_HubblockInMM, 20) & " |", 0, 0, 0)
                    Call UTILITYDebugAusgabe(log, "30% der maximal einstellbaren Hubblockierung [mm       ] : " & _
                           UTILITYMyFormat(bau.form27_Hubblock30ProzentinMM, 20) & " |", 0, 0, 0)
                    Call UTILITYDebugAusgabe(log, "/////////////////////////////////////////////", 0, 0, 0)
                    '
                    s = MDIALOG(27, 30)
                    ' The LEER icon is used instead of INFO or OK, and the text is blue, which
                    ' sets these two advice lines apart from the result lines above.
                    Call UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                    RTB1.SelectionColor = Color.Blue
                    RTB1.SelectionFont = New Font("Arial", 8)
                    RTB1.SelectedText = s & vbCr
                    s = MDIALOG(27, 31)
                    UNITRcode = UnitAufbereiten(21, 2, bau.form27_Hubblock30ProzentinMM, _
                                                   Utility_sdecimal, UNITra, 0)
                    UTILITYStringReplace("#", UNITra, s)
                    Call UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                    RTB1.SelectionColor = Color.Blue
                    RTB1.SelectionFont = New Font("Arial", 8)
                    RTB1.SelectedText = s & vbCr


                    '
                    Call UTILITYUnicode_AufString(bau.form1_Bemerkung8_Unicode, bau.form1_Bemerkung8)
                    ' form1_Bemerkung8 is first refreshed from its Unicode form. The message box
                    ' appears only if the result is not blank after Trim. Its answer goes to
                    ' Utility_Antwort, and the text is never changed.
                    s = bau.form1_Bemerkung8
                    If Trim(s) <> "" Then
                        Utility_Titel = UDIALOG(0, 1) 'Programmbedienung
                        Utility_Meldung = MDIALOG(27, 29)
                        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
                    End If
                End If
            End If

            '////////////////////////////////////////////////////////////////////////////////
            ' // Druck \ Mengen bzw. Hubblockierung berechnen
            ' Massen bzw. Volumenstrom umrechnen 
            If error_as_Int32 > 0 Then
                ' The red header and the us template are written only when error_as_Int32 is
                ' positive. If form27_m_oder_v was neither 1 nor 2, us is "" and the second line
                ' is empty.
                s = MDIALOG(27, 26)
                Call UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                RTB1.SelectionColor = Color.Red
                RTB1.SelectionFont = New Font("Arial", 8)
                RTB1.SelectedText = s & vbCr
                s = us
                ' The "#" placeholder is replaced with the value and the unit text joined by a
                ' space. For example, "1234.5" and "kg/h" give "1234.5 kg/h". When the flow was
                ' MDEF, both parts are empty and only the space remains.
                Call UTILITYStringReplace("#", UNITra1 & " " & UNITText1, s)
                Call UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Arial", 8)
                RTB1.SelectedText = s & vbCr
            End If
        End If
weiter2:
        ' Every normal path ends here, including the early jumps, so RTB1 becomes read-only again.
        ' An exception thrown inside the Try skips this label.
        RTB1.ReadOnly = True
        '
        '//////////////////////////////////////////////////////////////////
        ' End of VSE_Berechnen3

        Finally
        ' Utility_ErrPos is set to 99 on every exit from the Try, including after an exception, so
        ' the last value no longer names the stage that failed.
        Utility_ErrPos = "99:VSE_Berechnen3"
        ' Log schliessen
        Try
            ' The Catch also swallows any exception raised when log is Nothing. After Remove, the
            ' Debug output from other code no longer reaches this file.
            log.Flush()
            System.Diagnostics.Debug.Listeners.Remove(log)
            log.Close()
        Catch ex As Exception
            'nothing
        End Try
        End Try
        ' The file is deleted only after Close has released it. Because this step sits outside the
        ' Finally, it and the cursor restore below run only when the Try ends without an
        ' exception.
        If Utility_DebugLog = 0 Then
            If UTILITYFindeDatei(logf, "") Then
                Kill(logf)
            End If
        End If

        'Cursor zum Pfeil machen 
        Cursor.Current = defaultcursor
    End Sub
End Class
