Imports System.Drawing.Drawing2D
Imports System.Drawing.Image
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Drawing.Printing

Partial Public Class sdaten7
    Inherits System.Windows.Forms.Form

    '******************************************************************************
    Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean
        '******************************************************************************

        Dim w As String = ""

        ' i does several jobs in turn. It is the 1-based array counter in the reset and fill
        ' loops, and it holds the Optimal value of element 1 while a list is being marked. It is
        ' also the 0-based row counter in the focus loops and in the chosen-valve search. i1 is
        ' only the row counter of the marking loops, so i can keep the Optimal value while i1
        ' walks the rows.
        Dim i, i1 As Integer
        ' iRCODE is overwritten once per series and decides between listing the rows and writing
        ' the failure or skip message. It holds the calculator's return after a full run, 0 or 99
        ' on the reuse path, and 1 when the assortment skips the series. No value carries over
        ' from one series block to the next.
        Dim iRCODE As Integer
        ' x, y and z go to each of the four calculator calls. Each series block first sets them
        ' back to 1, 0 and 0, so no calculator sees what an earlier one may have left in them.
        Dim x, y, z As Integer
        ' dSDH and dSDL also appear in the AlleWerteAufbereiten argument list. Every series block
        ' still sets them, and dZLim, to 0 right before its calculator call, so each calculator
        ' starts with 0 in all three.
        Dim dSDH, dSDL, dZLim As Single
        ' Used only on the reuse path, where each holds the Optimal of element 1 of one bonnet
        ' list. SM fills the first two, SAPI and SDIN the first three, and VSE all five, in the
        ' order of their lists.
        Dim iOptimum1, iOptimum2, iOptimum3, iOptimum4, iOptimum5 As Integer

        ' sWert1 receives both text outputs of the AuswertenMarker calls, and in the marking and
        ' search loops it takes the text of the hidden column 2. The marker outputs are never read
        ' before that later assignment overwrites them.
        Dim sWert1 As String = ""
        ' sWert2 carries the Stueck value of the current entry as text. Val reads it back for the
        ' scaling and colour tests, and it becomes the text of column 1 of the row.
        Dim sWert2 As String = ""
        ' While rows are built, sWert3 holds the 1-based array index as text for column 2. In the
        ' marking and search loops it holds the integer parsed back from that column, and it is
        ' then used directly as an array index and as the search key.
        Dim sWert3 As String = ""
        ' sWert4 is the formatted flow text with the fixed suffix " kg/h" appended, shown in
        ' column 3 of each row.
        Dim sWert4 As String = ""
        ' sWert5 is the formatted utilisation text with the fixed suffix " %" appended, shown in
        ' column 4 of each row.
        Dim sWert5 As String = ""
        ' sWert6 takes the column 1 text of an optimum row, which is the Stueck value written
        ' there, before it is converted into the matching iIndex…VENTIL count.
        Dim sWert6 As String = ""
        ' sHaube is the bonnet code passed to AuswertenSAPI, AuswertenSDIN, AuswertenVSE or
        ' AuswertenSM once the previously chosen valve is found. It is a letter for SAPI, SDIN and
        ' SM and a digit for VSE.
        Dim sHaube As String = ""

        ' dieListview points at the list that is being filled, marked or searched, so each bonnet
        ' block can use the same statements. After the fill blocks it is reassigned by the
        ' tab-selection blocks and again by the chosen-valve search.
        Dim dieListview As ListView = Nothing
        ' dieListview_Haube is the list that receives Select() at the very end. It stays Nothing
        ' when no optimum was recorded and no chosen-valve search took place.
        Dim dieListview_Haube As ListView = Nothing
        Dim dieListview_alt As ListView = Nothing

        ' go serves three roles in turn. First it gates SAPI, SDIN and VSE by assortment (-1 run,
        ' 0 skip). Next it is the stop flag of the marker passes near the end. Last it is the
        ' bonnet tab index inside the chosen-valve search. iAktivierbar is recomputed for every
        ' entry, and iMarker comes from the AuswertenMarker calls.
        Dim iAktiviert, iAktivierbar, iMarker, go As Integer
        ' Despite their names these are locals, set to -1 on every call. Only the skip branches of
        ' SAPI, SDIN and VSE set them to 0. Global_zuBerechnenSM is never set to 0 here, so this
        ' method never removes the SM tab.
        Dim Global_zuBerechnenS, Global_zuBerechnenSD, Global_zuBerechnenSM, Global_zuBerechnenVSE As Integer

        ' The WKT and PKT values appear in the AlleWerteAufbereiten call and in the same positions
        ' in each calculator call. No other statement in this method reads or writes them.
        Dim dDNLv1WKT, dDNLv3WKT, dDNLv2WKT, dSDHv1WKT, dSDHv3WKT, dSDHv2WKT, dSDLv7WKT, dZlimWKT As Single
        Dim dDNLv1PKT, dDNLv3PKT, dDNLv2PKT, dSDHv1PKT, dSDHv3PKT, dSDHv2PKT, dSDLv7PKT, dZlimPKT As Single
        ' The rDifferenz values take the same path as the WKT and PKT values: AlleWerteAufbereiten
        ' first, then the same slots in all four calculator calls, and nowhere else in this
        ' method.
        Dim rDifferenz1, rDifferenz2, rDifferenz2_PKT, rDifferenz3, rDifferenz4, rDifferenz5, rDifferenz6, rDifferenz7 As Single
        Dim rDifferenz8, rDifferenz9, rDifferenz10, rDifferenz11, rDifferenz26, rDifferenz27, rDifferenz28, rDifferenz29 As Single
        Dim rDifferenz17, rDifferenz18, rDifferenz19, rDifferenz20 As Single

        ' Despite the SDIN in their names, all six rWertSDIN values go to every calculator, not
        ' only to SDBerechnen. Cv6 and Cv7 sit at the end of each call, while M, A, iTemp and
        ' Druck also appear in the AlleWerteAufbereiten call.
        Dim rWertSDIN_Cv6 As Single
        Dim rWertSDIN_Cv7 As Single
        Dim rWertSDIN_M As Single
        Dim rWertSDIN_A As Single
        Dim rWertSDIN_iTemp As Single
        Dim rWertSDIN_Druck As Single
        ' iDruckchef and iControl appear only in the four calculator calls; this method does not
        ' read them itself.
        Dim iDruckchef As Integer
        Dim iControl As Integer
        ' iGefunden stays 0 until a row of the previously chosen valve is found. Only a find sets
        ' it to -1, and only that suppresses the not-found note.
        Dim iGefunden As Integer

        ' iIndexSM, iIndexSAPI, iIndexSD and iIndexVSE are set to -1 at the start of their series
        ' blocks. Each then takes the position of the first bonnet list whose optimum row was
        ' found and marked, and its VENTIL counterpart takes that row's piece count. Both feed the
        ' tab selection and the marker passes at the end.
        Dim iIndexSM, iIndexSAPI, iIndexSD, iIndexVSE As Integer
        Dim iIndexSMVENTIL, iIndexSAPIVENTIL, iIndexSDVENTIL, iIndexVSEVENTIL As Integer
        ' Each holds the Passt marker of the entry behind the recorded optimum. The marker passes
        ' compare it with the fixed strings "FFF" and "FTF", and an empty value matches neither.
        Dim sPassmarkerOptimumSM As String = ""
        Dim sPassmarkerOptimumSAPI As String = ""
        Dim sPassmarkerOptimumSD As String = ""
        Dim sPassmarkerOptimumVSE As String = ""

        ' bTest is set to True once and never changed, so the function returns True whenever it
        ' reaches its end.
        Dim bTest As Boolean

        '-----------------------------------------------------------------------------

        Utility.Utility_ErrPos = "00:FormMitWertenBelegen"

        ' One listener variable serves all four series. Each full-run block creates it with a
        ' fresh file, registers it with Debug and passes it to its calculator. The block after the
        ' call then unregisters and closes it.
        Dim tw As TextWriterTraceListener = Nothing
        ' Receives the trace file path of the current series from its Global_…_AlleBerechnen
        ' value. The same paths are deleted again at the end when Utility_DebugLog is 0.
        Dim sDateiname As String = ""
        ' sALT holds, one after another, each log path that the cleanup at the end checks and
        ' deletes.
        Dim sALT As String = ""

        '-----------------------------------------------------------------------------

        Utility.Utility_ErrPos = "01:FormMitWertenBelegen"

        ' Set on every call; this method does not read the value anywhere.
        AnzahlZuBerechneneSerien = 4
        ' A series whose flag is set to 0 below loses its tab at the end; -1 keeps the tab.
        Global_zuBerechnenSM = -1
        Global_zuBerechnenSD = -1
        Global_zuBerechnenS = -1
        Global_zuBerechnenVSE = -1

        bTest = True

        '-----------------------------------------------------------------------------

        woher = Trim(woher.ToUpper())


        ' Messages are appended through SelectedText at the caret, so the order of the blocks
        ' below is the order of lines in the box. The box stays writable until all messages are in
        ' and is set read-only again at the end.
        RTB1.Clear()
        RTB1.ReadOnly = False

        ' The flags in GlobalBufferV4 use -1 for yes and 0 for no, the numeric values of True and
        ' False in VB.
        If GlobalBufferV4.bau.form2_ZetaAktiviert = -1 Then
            ' Every message line in the box is built the same way. A bitmap is inserted at the
            ' caret, colour and font are set for the selection, and then the text is added with
            ' ChrW(13) to end the line. Setting SelectionColor and SelectionFont before
            ' SelectedText makes them apply to the inserted text.
            Utility.UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = Color.Blue
            RTB1.SelectionFont = New Font("Arial", 8)
            RTB1.SelectedText = MDIALOG(8, 49) & ChrW(13)
            ' Refresh repaints the box at once, so the line shows before the following calculator
            ' calls keep the UI thread busy. Every message block below ends the same way.
            RTB1.Refresh()
        End If

        '-----------------------------------------------------------------------------

        Utility.Utility_ErrPos = "02:FormMitWertenBelegen"

        ' Prepares the values that are then passed, in the same order, to all four series
        ' calculators.
        AlleWerteAufbereiten("FormMitWertenBelegen", dDNLv1WKT, dDNLv3WKT, dDNLv2WKT, dSDHv1WKT, dSDHv3WKT, dSDHv2WKT, dSDLv7WKT, dZlimWKT, dDNLv1PKT, dDNLv3PKT, dDNLv2PKT, dSDHv1PKT, dSDHv3PKT, dSDHv2PKT, dSDLv7PKT, dZlimPKT, rDifferenz1, rDifferenz2, rDifferenz2_PKT, rDifferenz3, rDifferenz4, rDifferenz5, rDifferenz6, rDifferenz7, rDifferenz8, rDifferenz9, rDifferenz10, rDifferenz11, rDifferenz26, rDifferenz27, rDifferenz28, rDifferenz29, rDifferenz17, rDifferenz18, rDifferenz19, rDifferenz20, dSDH, dSDL, rWertSDIN_M, rWertSDIN_A, rWertSDIN_iTemp, rWertSDIN_Druck)

        ' Global_NeuRechnen = 0 means a full recalculation: every result array is reset here and
        ' each series calculator runs below. Any other value reuses the arrays from the last run,
        ' so they are left untouched on that path. Element 0 of each array is never read or reset
        ' in this method.
        If Global_NeuRechnen = 0 Then
            ' One loop resets both SM arrays and is bounded by UBound(VP_SM_C). The SAPI loop is
            ' bounded by the O array and the VSE loop by VP_VSE_0. The other arrays of each series
            ' must therefore be at least that long, or the reset raises an index error.
            For i = 1 To UBound(VP_SM_C)
                VP_SM_C(i).Initialize()
                VP_SM_B(i).Initialize()
            Next i
            For i = 1 To UBound(VP_SAPI_O)
                VP_SAPI_O(i).Initialize()
                VP_SAPI_C(i).Initialize()
                VP_SAPI_B(i).Initialize()
            Next i
            For i = 1 To UBound(VP_SDIN_O)
                VP_SDIN_O(i).Initialize()
                VP_SDIN_C(i).Initialize()
                VP_SDIN_B(i).Initialize()
            Next i
            For i = 1 To UBound(VP_VSE_0)
                VP_VSE_0(i).Initialize()
                VP_VSE_1(i).Initialize()
                VP_VSE_2(i).Initialize()
                VP_VSE_4(i).Initialize()
                VP_VSE_5(i).Initialize()
            Next i
        End If

        ' With a chosen valve, all four marker filters are switched on. The chosen entry is then
        ' listed whatever its marker, and the search at the end can find it. Rows hidden by a
        ' filter could not be found there.
        If GlobalBufferV4.bau.form1_iVentilGewaehlt_OK = -1 Then
            ' Nothing later in this method unchecks these boxes, so the filters stay fully on for
            ' any later call as well.
            CB1.Checked = True
            CB2.Checked = True
            CB3.Checked = True
            CB4.Checked = True
        End If

        '-----------------------------------------------------------------------------

        Utility.Utility_ErrPos = "03:FormMitWertenBelegen"

        ' AusgabeInfo is called with "1" before each series' calculation part and with "2" before
        ' its listing part. SM, SAPI, SDIN and VSE all follow this pattern.
        AusgabeInfo("SM", "1")

        ' Set back to -1 on every call, so an optimum from an earlier call cannot steer the tab
        ' choice of this one.
        iIndexSM = -1
        iIndexSMVENTIL = -1
        sPassmarkerOptimumSM = ""

        ' The lists are cleared on every call, including the reuse path, so rows are always
        ' rebuilt from the arrays with the current checkbox states.
        LV_SM_C.Items.Clear()
        LV_SM_B.Items.Clear()

        ' Column 0 holds the label. Columns 2 and 6 are hidden by width 0 but still carry the
        ' array index and ZusatzDaten. Column 2 is read back for marking the optimum and for
        ' finding the chosen valve.
        LV_SM_C.Columns.Item(0).Width = 250
        LV_SM_B.Columns.Item(0).Width = 250

        LV_SM_C.Columns.Item(2).Width = 0
        LV_SM_B.Columns.Item(2).Width = 0

        LV_SM_C.Columns.Item(6).Width = 0
        LV_SM_B.Columns.Item(6).Width = 0

        ' x, y, z and the three limits are reset before every series. Each calculator then starts
        ' from the same values, whatever an earlier call left in them.
        x = 1
        y = 0
        z = 0
        dSDH = 0
        dSDL = 0
        dZLim = 0.0
        Utility.Utility_ErrPos = "04:FormMitWertenBelegen"

        ' SM has no assortment gate. A non-zero SM result therefore takes the iAktiviert = -1
        ' branch below, which shows the red line.
        iAktiviert = -1

        '---------------------------------------------------------------------------
        '
        '#####################################################################
        'SM-C
        '#####################################################################

        If Global_NeuRechnen = 0 Then
            ' The trace file is optional: if it cannot be created, the calculation still runs.
            ' While tw is registered, Debug output goes to the same file that the calculator
            ' receives as tw.
            Try
                ' Each series has its own trace path: Global_SM_AlleBerechnen here, and Global_S_,
                ' Global_SD_ and Global_VSE_AlleBerechnen in the other blocks.
                sDateiname = Global_SM_AlleBerechnen
                ' File.CreateText creates the file or overwrites an existing one, so each full run
                ' replaces the previous trace. If it throws, the assignment to tw does not happen.
                tw = New TextWriterTraceListener(File.CreateText(sDateiname))
                Debug.Listeners.Add(tw)
            Catch ex As Exception
            End Try
            ' Only a return of 0 leads to the listing of VP_SM_C and VP_SM_B below. Any other code
            ' goes to the message branch.
            iRCODE = P0100_SMBerechnen.SMBerechnen(tw, SM_info, x, y, GlobalBufferV4.bau.form2_ZetaAktiviert, GlobalBufferV4.bau.form2_SchallAktiviert, _
                                          GlobalBufferV4.bau.form2_schallnorm, GlobalBufferV4.bau.form2_schallnorm1, GlobalBufferV4.bau.form2_schallnorm2, GlobalBufferV4.bau.form2_schallnorm3, _
                                          GlobalBufferV4.bau.form1_iSortiment, GlobalBufferV4.bau.form2_iregelwerk, _
                                          GlobalBufferV4.bau.form2_imedium, z, dSDH, dSDL, dZLim, GlobalBufferV4.bau.form2_u_visco, _
                                          rWertSDIN_M, rWertSDIN_A, _
                                          rWertSDIN_iTemp, rWertSDIN_Druck, _
                                          dDNLv1WKT, dDNLv3WKT, dDNLv2WKT, dSDHv1WKT, dSDHv3WKT, dSDHv2WKT, dSDLv7WKT, dZlimWKT, _
                                          dDNLv1PKT, dDNLv3PKT, dDNLv2PKT, dSDHv1PKT, dSDHv3PKT, dSDHv2PKT, dSDLv7PKT, dZlimPKT, _
                                          rDifferenz1, rDifferenz2, rDifferenz2_PKT, rDifferenz3, rDifferenz4, rDifferenz5, rDifferenz6, _
                                          rDifferenz7, rDifferenz8, rDifferenz9, rDifferenz10, rDifferenz11, rDifferenz26, rDifferenz27, _
                                          rDifferenz28, rDifferenz29, rDifferenz17, rDifferenz18, rDifferenz19, rDifferenz20, _
                                          GlobalBufferV4.bau.form28_bmethode, GlobalBufferV4.bau.form28_bmethodewas, GlobalBufferV4.bau.form1_VentilMenge, GlobalBufferV4.bau.form1_VentilHaube, GlobalBufferV4.bau.form1_VentilDS, GlobalBufferV4.bau.form1_VentilSKB, GlobalBufferV4.bau.form1_Ventiliwahl, GlobalBufferV4.bau.form1_Ventilifeld, _
                                          iDruckchef, iControl, rWertSDIN_Cv6, rWertSDIN_Cv7)

            ' The listener is removed and closed after each calculator, so the next series starts
            ' with its own file. Errors here are ignored, including the case where tw was never
            ' created.
            Try
                tw.Flush()
                Debug.Listeners.Remove(tw)
                tw.Close()
            Catch ex As Exception
            End Try
            '---------------------------------------------------------------------------
        Else
            ' Reuse path. The series counts as failed (99) only when neither list has an optimum
            ' above 0. Even then, CB3 or CB4 lets the stored rows be listed. The checkbox states
            ' at call time decide this, so changing them and calling again re-filters the stored
            ' results without recalculating.
            iRCODE = 0
            ' On this path the arrays were neither reset nor recalculated, so these are the
            ' Optimal values that the last full run left on element 1.
            iOptimum1 = VP_SM_C(1).Optimal
            iOptimum2 = VP_SM_B(1).Optimal
            ' Worked case: C Optimal 4 and B Optimal 0 give iRCODE 0, and both lists are rebuilt.
            ' C 0 and B -1, with CB3 and CB4 unchecked, give 99 and the red NO line. Checking CB4
            ' turns that back into 0, and the rows that pass the filters are listed, with no
            ' optimum marked because neither Optimal is above 0.
            If iOptimum1 <= 0 And iOptimum2 <= 0 Then
                iRCODE = 99
                ' Only CB3 and CB4 can bring a 99 back to 0; CB1 and CB2 have no say in this
                ' decision.
                If CB3.Checked Then iRCODE = 0
                If CB4.Checked Then iRCODE = 0
            End If

        End If

        '-----------------------------------------------------------------------------

        Utility.Utility_ErrPos = "05:FormMitWertenBelegen"

        If iRCODE = 0 Then

            AusgabeInfo("SM", "2")
            ' With the C list assigned to dieListview, the fill, format and marking statements
            ' below read the same as in the B block, apart from the array name.
            dieListview = LV_SM_C

            ' BeginUpdate holds off repainting while rows are added, and the matching EndUpdate
            ' follows the loop. Every list filled in this method uses the same pairing.
            dieListview.BeginUpdate()
            ' Walks the array from 1 to its upper bound, so element 0 is never listed.
            For i = 1 To UBound(VP_SM_C)

                ' SM rows also need VentilMoeglich. Entries with a blank VentilBez never produce a
                ' row, in SM or in any other series.
                If VP_SM_C(i).VentilMoeglich Then
                    ' A blank name drops the entry before any marker or formatting work. Such an
                    ' entry leaves no hidden row that the marking or the search at the end could
                    ' match.
                    If Trim(VP_SM_C(i).VentilBez) <> "" Then

                        ' The series-specific marker routine turns the Passt text into iMarker,
                        ' the value 0 to 3 that picks the checkbox filter and the row image. A
                        ' marker outside 0 to 3 matches none of the four tests, so iAktivierbar
                        ' stays 0 and the entry is never listed.
                        AuswertenMarkerSM(VP_SM_C(i).passt, "FormMitWertenBelegen", iMarker, sWert1, sWert1)

                        Utility.Utility_ErrPos = "06:FormMitWertenBelegen"
                        ' Set back to 0 for every entry, so a row only appears when its own marker
                        ' passes one of the four checkbox tests.
                        iAktivierbar = 0
                        ' The marker-to-checkbox mapping is not in numeric order. Marker 1 needs
                        ' CB1, marker 3 needs CB2, marker 2 needs CB3 and marker 0 needs CB4.
                        ' Hidden rows are still formatted below; only the row itself is skipped.
                        If iMarker = 1 And CB1.Checked = True Then iAktivierbar = -1
                        If iMarker = 3 And CB2.Checked = True Then iAktivierbar = -1
                        If iMarker = 2 And CB3.Checked = True Then iAktivierbar = -1
                        If iMarker = 0 And CB4.Checked = True Then iAktivierbar = -1


                        '---------------------------------------------------------------------
                        w = VP_SM_C(i).VentilBez
                        ' Only SM labels carry the inlet and outlet sizes. SAPI and VSE show
                        ' VentilBez alone, and SDIN adds the pressure rating.
                        w = w & " - " & VP_SM_C(i).dn_e_zoll
                        w = w & " - " & VP_SM_C(i).dn_a_zoll

                        ' The count goes as text into column 1 unchanged. The marking loop later
                        ' reads it back from there with CType to get the piece count of the
                        ' optimum.
                        sWert2 = VP_SM_C(i).Stueck
                        ' The loop index becomes the text of hidden column 2. With i = 7 the
                        ' column holds "7", which the marking and search loops parse back to 7 to
                        ' reach VP_SM_C(7).
                        sWert3 = i

                        '---------------------------------------------------------------------

                        UNITGruppe = 7
                        UNITEinheitNeu = 1
                        UNITEinheit = 3
                        UNITWert = VP_SM_C(i).qmrech

                        ' Flow is shown for the whole set of valves. With Stueck 3 and a per-valve
                        ' qmrech of 1200, 3600 is passed to the conversion and displayed. Val
                        ' returns 0 for an empty or non-numeric count, so such entries, and counts
                        ' of 0 or 1, are shown unscaled.
                        If Val(sWert2) > 1 Then
                            UNITWert = UNITWert * Val(sWert2)
                        End If

                        ' Flow is formatted in three steps. UnitUmrechnen fills UNITErgebnis from
                        ' UNITWert, UnitAufbereiten turns UNITErgebnis into the text UNITra, and
                        ' UTILITYFixWert(8, 2, ...) is then applied to UNITra. The codes written
                        ' to UNITRcode are not read afterwards.
                        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                        UTILITYFixWert(8, 2, UNITra, "")
                        sWert4 = UNITra & " kg/h"

                        'Anlagenauslastung

                        UNITGruppe = 21
                        ' The utilisation value skips UnitUmrechnen and goes straight into
                        ' UnitAufbereiten with group 21 and unit 2. UNITEinheit is not part of
                        ' that call, so the 3 set for flow does not affect it.
                        UNITEinheitNeu = 2
                        UNITWert = VP_SM_C(i).qmanutz
                        ' Utilisation is scaled the other way and divided by the count. A qmanutz
                        ' of 150 with Stueck 3 is shown as 50 %. The > 1 test also keeps a count
                        ' of 0 away from the division.
                        If Val(sWert2) > 1 Then
                            UNITWert = UNITWert / Val(sWert2)
                        End If

                        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                        UTILITYFixWert(8, 2, UNITra, "")
                        sWert5 = UNITra & " %"

                        If iAktivierbar = -1 Then

                            ' iMarker doubles as the image index of the row. The image list of
                            ' every result list view must therefore keep its pictures in marker
                            ' order, 0 to 3.
                            Dim lvi As New ListViewItem(w, iMarker)
                            ' Main rows get a Cornsilk background with black text. The count cell
                            ' colour below then stands out for entries that need more than one
                            ' valve.
                            lvi.BackColor = Color.Cornsilk
                            lvi.ForeColor = Color.Black
                            ' Needed for the per-subitem colours and fonts below. With the default
                            ' of True, every subitem would take the row style.
                            lvi.UseItemStyleForSubItems = False

                            ' A yellow count cell flags entries that need more than one valve.
                            ' Those are the same entries whose flow and utilisation were scaled
                            ' above.
                            If Val(sWert2) > 1 Then
                                ' Each subitem gets its own Font instance. Data cells use Courier
                                ' New, and only the optimum column uses Arial in dark green.
                                lvi.SubItems.Add(sWert2, Color.Black, Color.Yellow, New Font("Courier New", 8.25!))
                            Else
                                ' A count of 0 or 1, or text that Val reads as 0, gets a white
                                ' count cell like the other data cells.
                                lvi.SubItems.Add(sWert2, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            End If

                            ' The subitem order defines the column indices read later: 1 is the
                            ' count, 2 the array index, 3 the flow, 4 the utilisation, 5 the
                            ' optimum text and 6 ZusatzDaten. Column 5 starts as a blank and gets
                            ' text only on the optimum row.
                            lvi.SubItems.Add(sWert3, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(sWert4, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(sWert5, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(" ", Color.DarkGreen, Color.White, New Font("Arial", 8.25!))
                            ' ZusatzDaten is called again for each displayed row with the series
                            ' key "SM", and its result goes into the hidden column 6.
                            lvi.SubItems.Add(ZusatzDaten("SM"), Color.Black, Color.White, New Font("Courier New", 8.25!))

                            ' AddRange with a one-element array adds just this row at the end, so
                            ' displayed rows keep the array order even where filtered entries
                            ' leave gaps.
                            dieListview.Items.AddRange(New ListViewItem() {lvi})

                        End If

                    End If

                End If

            Next i
            ' Closes the BeginUpdate above, so the list is repainted once with all its rows.
            dieListview.EndUpdate()

            'dann das Optimum markieren

            If dieListview.Items.Count >= 1 Then
                ' The optimum is stored once, on element 1, as an array index for the whole list.
                ' A value of 0 or less marks nothing. If the optimum row was filtered out by the
                ' checkboxes, no row matches, so nothing is marked and nothing is recorded for the
                ' tab preselection.
                i = VP_SM_C(1).Optimal

                If i > 0 Then

                    ' Walks the displayed rows, not the array, because only a displayed row can
                    ' carry the optimum text and the selection.
                    For i1 = 0 To dieListview.Items.Count - 1
                        ' Column 2 is hidden by width 0 but holds the 1-based array index i,
                        ' written as sWert3 when the row was added. It is the only link from a row
                        ' back to VP_SM_C. Rows dropped by the checkboxes leave gaps, so the row
                        ' position does not match the array index.
                        sWert1 = dieListview.Items.Item(i1).SubItems(2).Text
                        ' Turns the hidden column text back into a number before comparing. This
                        ' throws if the text is not an integer. Rows added above always store i
                        ' there, and the list was cleared first, so only such rows are present.
                        sWert3 = CType(sWert1, Integer)

                        ' sWert3 is text here, so CDbl turns it into a number for the comparison
                        ' with the Integer i. Example: with Optimal 7 and hidden column "7", the
                        ' row matches even if it is the third row on screen.
                        If CDbl(sWert3) = i Then

                            ' Column 5 was set to a single blank on every row. Only the optimum
                            ' row gets the MDIALOG(8, 12) text, in the dark green Arial style
                            ' given when that subitem was added.
                            dieListview.Items.Item(i1).SubItems(5).Text = MDIALOG(8, 12)
                            ' The Selected flag set here is what the focus loops near the end look
                            ' for. Only the optimum row is selected, because of the Exit For.
                            dieListview.Items.Item(i1).Selected = True

                            ' iIndexSM keeps the bonnet tab of the first list with a marked
                            ' optimum. C (0) is examined before B (1), so a C optimum wins. The
                            ' piece count from column 1 and the Passt marker of that entry feed
                            ' the tab preselection at the end.
                            If iIndexSM = -1 Then
                                iIndexSM = 0
                                sWert6 = dieListview.Items.Item(i1).SubItems(1).Text
                                ' Column 1 holds the Stueck text written when the row was added.
                                ' CType needs it to be integer text here, while the earlier Val
                                ' tests accepted any text.
                                iIndexSMVENTIL = CType(sWert6, Integer)
                                ' The text index in sWert3 is converted to an integer implicitly
                                ' to pick the array entry whose marker is kept for the marker
                                ' passes.
                                sPassmarkerOptimumSM = VP_SM_C(sWert3).passt
                            End If
                            ' Each array index occurs at most once in a list, because each loop
                            ' pass adds at most one row, so stopping at the first match loses
                            ' nothing.
                            Exit For
                        End If

                    Next
                End If

            End If


            '---------------------------------------------------------------------------
            'SM-B
            '#####################################################################

            dieListview = LV_SM_B

            ' Same rules as the C list. Because it runs second, a B optimum is recorded in
            ' iIndexSM only when C recorded none.
            dieListview.BeginUpdate()
            ' Bounded by the B array's own upper bound, while the reset loop at the top used the C
            ' bound for both SM arrays.
            For i = 1 To UBound(VP_SM_B)

                If VP_SM_B(i).VentilMoeglich Then
                    If Trim(VP_SM_B(i).VentilBez) <> "" Then

                        ' Marker, filter, label and formatting rules for B are the same as for the
                        ' C list above. Only the array read and the list written differ.
                        AuswertenMarkerSM(VP_SM_B(i).passt, "FormMitWertenBelegen", iMarker, sWert1, sWert1)

                        Utility.Utility_ErrPos = "07:FormMitWertenBelegen"

                        iAktivierbar = 0
                        If iMarker = 1 And CB1.Checked = True Then iAktivierbar = -1
                        If iMarker = 3 And CB2.Checked = True Then iAktivierbar = -1
                        If iMarker = 2 And CB3.Checked = True Then iAktivierbar = -1
                        If iMarker = 0 And CB4.Checked = True Then iAktivierbar = -1

                        w = VP_SM_B(i).VentilBez
                        w = w & " - " & VP_SM_B(i).dn_e_zoll
                        w = w & " - " & VP_SM_B(i).dn_a_zoll

                        sWert2 = VP_SM_B(i).Stueck
                        sWert3 = i

                        UNITGruppe = 7
                        UNITEinheitNeu = 1
                        UNITEinheit = 3
                        UNITWert = VP_SM_B(i).qmrech

                        If Val(sWert2) > 1 Then
                            UNITWert = UNITWert * Val(sWert2)
                        End If


                        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                        UTILITYFixWert(8, 2, UNITra, "")
                        sWert4 = UNITra & " kg/h"

                        'Anlagenauslastung
                        UNITGruppe = 21
                        UNITEinheitNeu = 2
                        UNITWert = VP_SM_B(i).qmanutz

                        If Val(sWert2) > 1 Then
                            UNITWert = UNITWert / Val(sWert2)
                        End If


                        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                        UTILITYFixWert(8, 2, UNITra, "")
                        sWert5 = UNITra & " %"

                        If iAktivierbar = -1 Then

                            Dim lvi As New ListViewItem(w, iMarker)
                            lvi.BackColor = Color.Cornsilk
                            lvi.ForeColor = Color.Black
                            lvi.UseItemStyleForSubItems = False

                            If Val(sWert2) > 1 Then
                                lvi.SubItems.Add(sWert2, Color.Black, Color.Yellow, New Font("Courier New", 8.25!))
                            Else
                                lvi.SubItems.Add(sWert2, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            End If
                            lvi.SubItems.Add(sWert3, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(sWert4, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(sWert5, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(" ", Color.DarkGreen, Color.White, New Font("Arial", 8.25!))
                            lvi.SubItems.Add(ZusatzDaten("SM"), Color.Black, Color.White, New Font("Courier New", 8.25!))

                            dieListview.Items.AddRange(New ListViewItem() {lvi})

                        End If

                    End If


                End If

            Next i
            dieListview.EndUpdate()

            'dann das Optimum markieren
            If dieListview.Items.Count >= 1 Then
                ' B has its own Optimal on element 1, independent of C. Both lists can end up with
                ' a marked and selected row, but only the first one found sets iIndexSM.
                i = VP_SM_B(1).Optimal
                If i > 0 Then


                    ' The row search looks only at the B list; a match in C does not stop it.
                    For i1 = 0 To dieListview.Items.Count - 1
                        sWert1 = dieListview.Items.Item(i1).SubItems(2).Text
                        sWert3 = CType(sWert1, Integer)

                        If CDbl(sWert3) = i Then

                            dieListview.Items.Item(i1).SubItems(5).Text = MDIALOG(8, 12)
                            ' Selection is per list, so selecting a row here leaves the selected C
                            ' row as it is.
                            dieListview.Items.Item(i1).Selected = True

                            ' Index 1 selects the second SM bonnet tab in the tab block and in the
                            ' chosen-valve lookup.
                            If iIndexSM = -1 Then
                                iIndexSM = 1
                                sWert6 = dieListview.Items.Item(i1).SubItems(1).Text
                                iIndexSMVENTIL = CType(sWert6, Integer)
                                sPassmarkerOptimumSM = VP_SM_B(sWert3).passt
                            End If
                            Exit For
                        End If

                    Next
                End If

            End If

            ' One message per list whose Optimal is exactly 0; negative values add nothing. Text
            ' 53 is the prefix of every SM message. The second part is 55 for C and 56 for B, the
            ' same numbers the C and B lines of SAPI and SDIN use.
            If VP_SM_C(1).Optimal = 0 Then
                Utility.UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Arial", 8)
                ' Example: C Optimal 0 and B Optimal 5 add one info line, built from text 53 and
                ' text 55. B adds no line because its optimum exists.
                RTB1.SelectedText = MDIALOG(8, 53) & MDIALOG(8, 55) & ChrW(13)
                RTB1.Refresh()
            End If

            If VP_SM_B(1).Optimal = 0 Then
                Utility.UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Arial", 8)
                RTB1.SelectedText = MDIALOG(8, 53) & MDIALOG(8, 56) & ChrW(13)
                RTB1.Refresh()
            End If

        Else
            ' Reached for any non-zero calculator return and for the reuse result 99. iAktiviert =
            ' 0 would give the info line with text 58, and -1 gives the red NO line with text 59.
            If iAktiviert = 0 Then
                Utility.UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Arial", 8)
                RTB1.SelectedText = MDIALOG(8, 53) & MDIALOG(8, 58) & ChrW(13)
                RTB1.Refresh()
            End If
            If iAktiviert = -1 Then
                Utility.UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "NO.BMP")
                RTB1.SelectionColor = Color.Red
                RTB1.SelectionFont = New Font("Arial", 8)
                RTB1.SelectedText = MDIALOG(8, 53) & MDIALOG(8, 59) & ChrW(13)
                RTB1.Refresh()
            End If

        End If


        '-----------------------------------------------------------------------------
        '-----------------------------------------------------------------------------
        Utility.Utility_ErrPos = "08:FormMitWertenBelegen"

        ' The SAPI block repeats the SM sequence with three bonnet lists, O, C and B. It adds an
        ' assortment gate and drops the VentilMoeglich check.
        AusgabeInfo("SAPI", "1")

        ' Set back per call, like the SM values. The same reset opens the SDIN and VSE blocks, so
        ' each series starts its tab-choice data empty.
        iIndexSAPI = -1
        iIndexSAPIVENTIL = -1
        sPassmarkerOptimumSAPI = ""

        ' All three lists are cleared before the gate, so a skipped series leaves them empty
        ' instead of showing the results of an earlier call.
        LV_SAPI_O.Items.Clear()
        LV_SAPI_C.Items.Clear()
        LV_SAPI_B.Items.Clear()

        LV_SAPI_O.Columns.Item(0).Width = 250
        LV_SAPI_C.Columns.Item(0).Width = 250
        LV_SAPI_B.Columns.Item(0).Width = 250

        ' As for SM, column 2 carries the array index and column 6 the ZusatzDaten text, and width
        ' 0 hides both.
        LV_SAPI_O.Columns.Item(2).Width = 0
        LV_SAPI_C.Columns.Item(2).Width = 0
        LV_SAPI_B.Columns.Item(2).Width = 0

        LV_SAPI_O.Columns.Item(6).Width = 0
        LV_SAPI_C.Columns.Item(6).Width = 0
        LV_SAPI_B.Columns.Item(6).Width = 0


        ' The same reset of x, y, z and the three limits as before SM, so SBerechnen starts from
        ' the same inputs.
        x = 1
        y = 0
        z = 0
        dSDH = 0
        dSDL = 0
        dZLim = 0.0
        Utility.Utility_ErrPos = "09:FormMitWertenBelegen"

        ' SAPI is skipped entirely for assortments 5, 6, 9 and 12. It then runs no calculation and
        ' gets iRCODE 1 for the info message, and Global_zuBerechnenS = 0 removes the SAPI tab at
        ' the end.
        go = -1
        ' These are separate If statements, not ElseIf, and they only ever set 0, so their order
        ' does not matter. An assortment that is not listed keeps go = -1, and SAPI runs.
        If GlobalBufferV4.bau.form1_iSortiment = 5 Then go = 0
        If GlobalBufferV4.bau.form1_iSortiment = 6 Then go = 0
        If GlobalBufferV4.bau.form1_iSortiment = 9 Then go = 0
        If GlobalBufferV4.bau.form1_iSortiment = 12 Then go = 0

        '-----------------------------------------------------------------------------

        If go = 0 Then

            ' iAktiviert = 0 routes the later message branch to the neutral info line instead of
            ' the red one.
            iRCODE = 1
            iAktiviert = 0
            Global_zuBerechnenS = 0

        Else
            ' -1 means the series runs. Any later non-zero iRCODE therefore gives the red NO line
            ' rather than the info line.
            iAktiviert = -1

            '---------------------------------------------------------------------------
            'S
            '#####################################################################

            If Global_NeuRechnen = 0 Then
                Try
                    sDateiname = Global_S_AlleBerechnen
                    tw = New TextWriterTraceListener(File.CreateText(sDateiname))
                    Debug.Listeners.Add(tw)
                Catch ex As Exception
                End Try

                ' SAPI uses SBerechnen with S_info as its info array; every other argument is the
                ' same as in the SM call.
                iRCODE = P0100_SBerechnung.SBerechnen(tw, S_info, x, y, GlobalBufferV4.bau.form2_ZetaAktiviert, GlobalBufferV4.bau.form2_SchallAktiviert, _
                                             GlobalBufferV4.bau.form2_schallnorm, GlobalBufferV4.bau.form2_schallnorm1, GlobalBufferV4.bau.form2_schallnorm2, GlobalBufferV4.bau.form2_schallnorm3, _
                                             GlobalBufferV4.bau.form1_iSortiment, GlobalBufferV4.bau.form2_iregelwerk, _
                                             GlobalBufferV4.bau.form2_imedium, z, dSDH, dSDL, dZLim, GlobalBufferV4.bau.form2_u_visco, _
                                             rWertSDIN_M, rWertSDIN_A, _
                                             rWertSDIN_iTemp, rWertSDIN_Druck, _
                                             dDNLv1WKT, dDNLv3WKT, dDNLv2WKT, dSDHv1WKT, dSDHv3WKT, dSDHv2WKT, dSDLv7WKT, dZlimWKT, _
                                             dDNLv1PKT, dDNLv3PKT, dDNLv2PKT, dSDHv1PKT, dSDHv3PKT, dSDHv2PKT, dSDLv7PKT, dZlimPKT, _
                                             rDifferenz1, rDifferenz2, rDifferenz2_PKT, rDifferenz3, rDifferenz4, rDifferenz5, rDifferenz6, _
                                             rDifferenz7, rDifferenz8, rDifferenz9, rDifferenz10, rDifferenz11, rDifferenz26, rDifferenz27, _
                                             rDifferenz28, rDifferenz29, rDifferenz17, rDifferenz18, rDifferenz19, rDifferenz20, _
                                             GlobalBufferV4.bau.form28_bmethode, GlobalBufferV4.bau.form28_bmethodewas, GlobalBufferV4.bau.form1_VentilMenge, GlobalBufferV4.bau.form1_VentilHaube, GlobalBufferV4.bau.form1_VentilDS, GlobalBufferV4.bau.form1_VentilSKB, GlobalBufferV4.bau.form1_Ventiliwahl, GlobalBufferV4.bau.form1_Ventilifeld, _
                                             iDruckchef, iControl, rWertSDIN_Cv6, rWertSDIN_Cv7)

                ' Flushed, unregistered and closed as for SM, so the SDIN run that follows opens a
                ' new file of its own.
                Try
                    tw.Flush()
                    Debug.Listeners.Remove(tw)
                    tw.Close()
                Catch ex As Exception
                End Try

            Else
                ' Reuse path for SAPI, with the same rule across the O, C and B lists.
                iRCODE = 0
                iOptimum1 = VP_SAPI_O(1).Optimal
                iOptimum2 = VP_SAPI_C(1).Optimal
                iOptimum3 = VP_SAPI_B(1).Optimal
                ' Example: O Optimal 0, C -1 and B 4 leave iRCODE at 0 because B has an optimum.
                ' All three at 0 or below give 99, unless CB3 or CB4 is checked.
                If iOptimum1 <= 0 And iOptimum2 <= 0 And iOptimum3 <= 0 Then
                    iRCODE = 99
                    If CB3.Checked Then iRCODE = 0
                    If CB4.Checked Then iRCODE = 0
                End If
            End If
        End If

        '-----------------------------------------------------------------------------

        Utility.Utility_ErrPos = "10:FormMitWertenBelegen"

        ' The listing part runs only for iRCODE 0. A skip (1), a calculator failure or a reuse 99
        ' goes to the message branch instead.
        If iRCODE = 0 Then

            AusgabeInfo("SAPI", "2")

            '---------------------------------------------------------------------
            'SAPI


            '********************************************************************
            ' SAPI-O
            '********************************************************************

            If Trim(VP_SAPI_O(1).Passt) <> "NO" Then

                ' Reached only when element 1 of the O array is not rated "NO". Otherwise the O
                ' tab page is removed below, and LV_SAPI_O stays empty, so it can never supply the
                ' optimum.
                dieListview = LV_SAPI_O

                dieListview.BeginUpdate()
                ' Walks the whole O array, including entries after a blank name; a blank VentilBez
                ' skips only that one entry.
                For i = 1 To UBound(VP_SAPI_O)

                    ' Unlike SM, SAPI rows are not filtered by VentilMoeglich; a non-blank
                    ' VentilBez is enough.
                    If Trim(VP_SAPI_O(i).VentilBez) <> "" Then


                        ' AuswertenMarkerSAPI reads the Passt field of the SAPI entry. The
                        ' resulting iMarker is then used exactly as in SM, for the filter and as
                        ' the row image.
                        AuswertenMarkerSAPI(VP_SAPI_O(i).Passt, "FormMitWertenBelegen", iMarker, sWert1, sWert1)

                        Utility.Utility_ErrPos = "11:FormMitWertenBelegen"

                        iAktivierbar = 0
                        If iMarker = 1 And CB1.Checked = True Then iAktivierbar = -1
                        If iMarker = 3 And CB2.Checked = True Then iAktivierbar = -1
                        If iMarker = 2 And CB3.Checked = True Then iAktivierbar = -1
                        If iMarker = 0 And CB4.Checked = True Then iAktivierbar = -1

                        ' SAPI rows show only the valve name, with no sizes and no pressure
                        ' rating.
                        w = VP_SAPI_O(i).VentilBez
                        sWert2 = VP_SAPI_O(i).Stueck
                        sWert3 = i

                        UNITGruppe = 7
                        UNITEinheitNeu = 1
                        UNITEinheit = 3
                        UNITWert = VP_SAPI_O(i).qmrech

                        ' Flow and utilisation are scaled by the count exactly as in the SM lists.
                        If Val(sWert2) > 1 Then
                            UNITWert = UNITWert * Val(sWert2)
                        End If

                        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                        UTILITYFixWert(8, 2, UNITra, "")
                        sWert4 = UNITra & " kg/h"

                        'Anlagenauslastung

                        UNITGruppe = 21
                        UNITEinheitNeu = 2
                        UNITWert = VP_SAPI_O(i).qmanutz
                        If Val(sWert2) > 1 Then
                            UNITWert = UNITWert / Val(sWert2)
                        End If


                        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                        UTILITYFixWert(8, 2, UNITra, "")
                        sWert5 = UNITra & " %"

                        If iAktivierbar = -1 Then

                            Dim lvi As New ListViewItem(w, iMarker)
                            lvi.BackColor = Color.Cornsilk
                            lvi.ForeColor = Color.Black
                            lvi.UseItemStyleForSubItems = False

                            If Val(sWert2) > 1 Then
                                lvi.SubItems.Add(sWert2, Color.Black, Color.Yellow, New Font("Courier New", 8.25!))
                            Else
                                lvi.SubItems.Add(sWert2, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            End If
                            lvi.SubItems.Add(sWert3, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(sWert4, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(sWert5, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(" ", Color.DarkGreen, Color.White, New Font("Arial", 8.25!))
                            ' Column 6 gets the ZusatzDaten text for the key "SAPI"; its width of
                            ' 0 keeps it hidden.
                            lvi.SubItems.Add(ZusatzDaten("SAPI"), Color.Black, Color.White, New Font("Courier New", 8.25!))

                            dieListview.Items.AddRange(New ListViewItem() {lvi})

                        End If


                    End If

                Next i
                dieListview.EndUpdate()

                'dann das Optimum markieren

                If dieListview.Items.Count >= 1 Then
                    ' Only the O array's own element 1 decides which O row is the optimum; C and B
                    ' have their own values.
                    i = VP_SAPI_O(1).Optimal

                    If i > 0 Then

                        ' The marking scans the displayed O rows for the hidden index equal to
                        ' Optimal, exactly as for SM.
                        For i1 = 0 To dieListview.Items.Count - 1
                            sWert1 = dieListview.Items.Item(i1).SubItems(2).Text
                            sWert3 = CType(sWert1, Integer)

                            If CDbl(sWert3) = i Then

                                dieListview.Items.Item(i1).SubItems(5).Text = MDIALOG(8, 12)
                                dieListview.Items.Item(i1).Selected = True

                                If iIndexSAPI = -1 Then
                                    ' O is examined first, then C, then B. The SAPI bonnet index
                                    ' therefore prefers 0, then 1, then 2, and the tab block maps
                                    ' these to tab pages 1 to 3.
                                    iIndexSAPI = 0
                                    sWert6 = dieListview.Items.Item(i1).SubItems(1).Text
                                    iIndexSAPIVENTIL = CType(sWert6, Integer)
                                    sPassmarkerOptimumSAPI = VP_SAPI_O(sWert3).Passt
                                End If
                                Exit For
                            End If

                        Next
                    End If

                End If

            Else

                '************************************************************
                ' Wenn "O" mit NO bewertetist, macht diese Anfrage keinen Sinn, 
                ' dann Tabseite aus der Auswahl nehmen
                '************************************************************
                TCSAPI.TabPages.Remove(SAPI_HAUBE_TP1)
                ' Unter Mono bleibt die nun gewählte Seite nach dem Entfernen verborgen (wie SEP_TP, sdaten7.4).
                TCSAPI.SelectedTab.Show()

            End If

            '********************************************************************
            ' SAPI-C
            '********************************************************************

            dieListview = LV_SAPI_C
            ' The C and B lists have no "NO" check, and their tabs are never removed here. They
            ' are filled after every successful SAPI run.
            dieListview.BeginUpdate()
            ' Unlike the O list, the C loop runs whether or not O was rated "NO".
            For i = 1 To UBound(VP_SAPI_C)

                If Trim(VP_SAPI_C(i).VentilBez) <> "" Then


                    AuswertenMarkerSAPI(VP_SAPI_C(i).Passt, "FormMitWertenBelegen", iMarker, sWert1, sWert1)

                    Utility.Utility_ErrPos = "12:FormMitWertenBelegen"

                    iAktivierbar = 0
                    If iMarker = 1 And CB1.Checked = True Then iAktivierbar = -1
                    If iMarker = 3 And CB2.Checked = True Then iAktivierbar = -1
                    If iMarker = 2 And CB3.Checked = True Then iAktivierbar = -1
                    If iMarker = 0 And CB4.Checked = True Then iAktivierbar = -1

                    w = VP_SAPI_C(i).VentilBez


                    sWert2 = VP_SAPI_C(i).Stueck
                    sWert3 = i

                    UNITGruppe = 7
                    UNITEinheitNeu = 1
                    UNITEinheit = 3
                    UNITWert = VP_SAPI_C(i).qmrech

                    If Val(sWert2) > 1 Then
                        UNITWert = UNITWert * Val(sWert2)
                    End If


                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                    UTILITYFixWert(8, 2, UNITra, "")
                    sWert4 = UNITra & " kg/h"

                    'Anlagenauslastung

                    UNITGruppe = 21
                    UNITEinheitNeu = 2
                    UNITWert = VP_SAPI_C(i).qmanutz
                    If Val(sWert2) > 1 Then
                        UNITWert = UNITWert / Val(sWert2)
                    End If


                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                    UTILITYFixWert(8, 2, UNITra, "")
                    sWert5 = UNITra & " %"

                    If iAktivierbar = -1 Then

                        Dim lvi As New ListViewItem(w, iMarker)
                        lvi.BackColor = Color.Cornsilk
                        lvi.ForeColor = Color.Black
                        lvi.UseItemStyleForSubItems = False

                        If Val(sWert2) > 1 Then
                            lvi.SubItems.Add(sWert2, Color.Black, Color.Yellow, New Font("Courier New", 8.25!))
                        Else
                            lvi.SubItems.Add(sWert2, Color.Black, Color.White, New Font("Courier New", 8.25!))
                        End If
                        lvi.SubItems.Add(sWert3, Color.Black, Color.White, New Font("Courier New", 8.25!))
                        lvi.SubItems.Add(sWert4, Color.Black, Color.White, New Font("Courier New", 8.25!))
                        lvi.SubItems.Add(sWert5, Color.Black, Color.White, New Font("Courier New", 8.25!))
                        lvi.SubItems.Add(" ", Color.DarkGreen, Color.White, New Font("Arial", 8.25!))
                        lvi.SubItems.Add(ZusatzDaten("SAPI"), Color.Black, Color.White, New Font("Courier New", 8.25!))

                        dieListview.Items.AddRange(New ListViewItem() {lvi})

                    End If

                End If

            Next i
            dieListview.EndUpdate()
            'dann das Optimum markieren

            If dieListview.Items.Count >= 1 Then
                ' C is marked after O, so iIndexSAPI becomes 1 only when O marked no row.
                i = VP_SAPI_C(1).Optimal
                If i > 0 Then


                    For i1 = 0 To dieListview.Items.Count - 1
                        sWert1 = dieListview.Items.Item(i1).SubItems(2).Text
                        sWert3 = CType(sWert1, Integer)

                        If CDbl(sWert3) = i Then

                            dieListview.Items.Item(i1).SubItems(5).Text = MDIALOG(8, 12)
                            dieListview.Items.Item(i1).Selected = True

                            If iIndexSAPI = -1 Then
                                iIndexSAPI = 1
                                sWert6 = dieListview.Items.Item(i1).SubItems(1).Text
                                iIndexSAPIVENTIL = CType(sWert6, Integer)
                                sPassmarkerOptimumSAPI = VP_SAPI_C(sWert3).Passt
                            End If

                            Exit For
                        End If

                    Next
                End If
            End If


            '********************************************************************
            ' SAPI-B
            '********************************************************************

            dieListview = LV_SAPI_B
            dieListview.BeginUpdate()
            For i = 1 To UBound(VP_SAPI_B)

                If Trim(VP_SAPI_B(i).VentilBez) <> "" Then


                    AuswertenMarkerSAPI(VP_SAPI_B(i).Passt, "FormMitWertenBelegen", iMarker, sWert1, sWert1)

                    Utility.Utility_ErrPos = "13:FormMitWertenBelegen"

                    iAktivierbar = 0
                    If iMarker = 1 And CB1.Checked = True Then iAktivierbar = -1
                    If iMarker = 3 And CB2.Checked = True Then iAktivierbar = -1
                    If iMarker = 2 And CB3.Checked = True Then iAktivierbar = -1
                    If iMarker = 0 And CB4.Checked = True Then iAktivierbar = -1

                    w = VP_SAPI_B(i).VentilBez
                    sWert2 = VP_SAPI_B(i).Stueck
                    sWert3 = i

                    UNITGruppe = 7
                    UNITEinheitNeu = 1
                    UNITEinheit = 3
                    UNITWert = VP_SAPI_B(i).qmrech

                    If Val(sWert2) > 1 Then
                        UNITWert = UNITWert * Val(sWert2)
                    End If


                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                    UTILITYFixWert(8, 2, UNITra, "")
                    sWert4 = UNITra & " kg/h"

                    'Anlagenauslastung

                    UNITGruppe = 21
                    UNITEinheitNeu = 2
                    UNITWert = VP_SAPI_B(i).qmanutz
                    If Val(sWert2) > 1 Then
                        UNITWert = UNITWert / Val(sWert2)
                    End If


                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                    UTILITYFixWert(8, 2, UNITra, "")
                    sWert5 = UNITra & " %"

                    If iAktivierbar = -1 Then

                        Dim lvi As New ListViewItem(w, iMarker)
                        lvi.BackColor = Color.Cornsilk
                        lvi.ForeColor = Color.Black
                        lvi.UseItemStyleForSubItems = False

                        If Val(sWert2) > 1 Then
                            lvi.SubItems.Add(sWert2, Color.Black, Color.Yellow, New Font("Courier New", 8.25!))
                        Else
                            lvi.SubItems.Add(sWert2, Color.Black, Color.White, New Font("Courier New", 8.25!))
                        End If
                        lvi.SubItems.Add(sWert3, Color.Black, Color.White, New Font("Courier New", 8.25!))
                        lvi.SubItems.Add(sWert4, Color.Black, Color.White, New Font("Courier New", 8.25!))
                        lvi.SubItems.Add(sWert5, Color.Black, Color.White, New Font("Courier New", 8.25!))
                        lvi.SubItems.Add(" ", Color.DarkGreen, Color.White, New Font("Arial", 8.25!))
                        lvi.SubItems.Add(ZusatzDaten("SAPI"), Color.Black, Color.White, New Font("Courier New", 8.25!))

                        dieListview.Items.AddRange(New ListViewItem() {lvi})

                    End If

                End If

            Next i
            dieListview.EndUpdate()
            'dann das Optimum markieren

            If dieListview.Items.Count >= 1 Then
                ' B is last in the order, so it sets iIndexSAPI to 2 only when neither O nor C
                ' marked a row.
                i = VP_SAPI_B(1).Optimal
                If i > 0 Then


                    For i1 = 0 To dieListview.Items.Count - 1
                        sWert1 = dieListview.Items.Item(i1).SubItems(2).Text
                        sWert3 = CType(sWert1, Integer)

                        If CDbl(sWert3) = i Then

                            dieListview.Items.Item(i1).SubItems(5).Text = MDIALOG(8, 12)
                            dieListview.Items.Item(i1).Selected = True

                            If iIndexSAPI = -1 Then
                                iIndexSAPI = 2
                                sWert6 = dieListview.Items.Item(i1).SubItems(1).Text
                                iIndexSAPIVENTIL = CType(sWert6, Integer)
                                sPassmarkerOptimumSAPI = VP_SAPI_B(sWert3).Passt
                            End If

                            Exit For
                        End If

                    Next
                End If

            End If
            '*****************************************************************************************


            If VP_SAPI_O(1).Optimal = 0 Then
                ' SAPI messages use prefix 50. Texts 54, 55 and 56 follow the O, C, B order of the
                ' lists.
                Utility.UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Arial", 8)
                RTB1.SelectedText = MDIALOG(8, 50) & MDIALOG(8, 54) & ChrW(13)
                RTB1.Refresh()
            End If

            ' The three tests are independent, so up to three info lines can appear. The O test
            ' also runs when O was rated "NO" and its list was left empty.
            If VP_SAPI_C(1).Optimal = 0 Then
                Utility.UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Arial", 8)
                RTB1.SelectedText = MDIALOG(8, 50) & MDIALOG(8, 55) & ChrW(13)
                RTB1.Refresh()

            End If

            If VP_SAPI_B(1).Optimal = 0 Then
                Utility.UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Arial", 8)
                RTB1.SelectedText = MDIALOG(8, 50) & MDIALOG(8, 56) & ChrW(13)
                RTB1.Refresh()

            End If

        Else
            ' Same split as for SM. A skipped assortment gives the info line, and a calculator
            ' failure or the reuse result 99 gives the red line.
            If iAktiviert = 0 Then
                Utility.UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Arial", 8)
                RTB1.SelectedText = MDIALOG(8, 50) & MDIALOG(8, 58) & ChrW(13)
                RTB1.Refresh()
            End If
            If iAktiviert = -1 Then
                Utility.UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "NO.BMP")
                RTB1.SelectionColor = Color.Red
                RTB1.SelectionFont = New Font("Arial", 8)
                RTB1.SelectedText = MDIALOG(8, 50) & MDIALOG(8, 59) & ChrW(13)
                RTB1.Refresh()
            End If

        End If

        '----------------------------------------------------------------------------
        '-----------------------------------------------------------------------------
        '-----------------------------------------------------------------------------

        Utility.Utility_ErrPos = "14:FormMitWertenBelegen"

        ' SDIN follows the SAPI pattern with three lists. It adds the Ausfuehrung filter and a
        ' pressure rating in each label.
        AusgabeInfo("SDIN", "1")

        iIndexSD = -1
        iIndexSDVENTIL = -1
        sPassmarkerOptimumSD = ""

        LV_SDIN_O.Items.Clear()
        LV_SDIN_C.Items.Clear()
        LV_SDIN_B.Items.Clear()

        LV_SDIN_O.Columns.Item(0).Width = 250
        LV_SDIN_C.Columns.Item(0).Width = 250
        LV_SDIN_B.Columns.Item(0).Width = 250

        LV_SDIN_O.Columns.Item(2).Width = 0
        LV_SDIN_C.Columns.Item(2).Width = 0
        LV_SDIN_B.Columns.Item(2).Width = 0

        LV_SDIN_O.Columns.Item(6).Width = 0
        LV_SDIN_C.Columns.Item(6).Width = 0
        LV_SDIN_B.Columns.Item(6).Width = 0

        x = 1
        y = 0
        z = 0
        dSDH = 0
        dSDL = 0
        dZLim = 0.0
        Utility.Utility_ErrPos = "15:FormMitWertenBelegen"

        ' SDIN is skipped for assortments 1, 2, 6, 10, 11 and 12.
        go = -1
        If GlobalBufferV4.bau.form1_iSortiment = 1 Then go = 0
        If GlobalBufferV4.bau.form1_iSortiment = 2 Then go = 0
        If GlobalBufferV4.bau.form1_iSortiment = 6 Then go = 0
        If GlobalBufferV4.bau.form1_iSortiment = 10 Then go = 0
        If GlobalBufferV4.bau.form1_iSortiment = 11 Then go = 0
        If GlobalBufferV4.bau.form1_iSortiment = 12 Then go = 0

        ' These two lines re-enable SDIN for assortments 1 and 2 when iregelwerk is 3. They must
        ' stay after the skip lines, or the skip would win.
        If GlobalBufferV4.bau.form1_iSortiment = 1 And GlobalBufferV4.bau.form2_iregelwerk = 3 Then go = -1
        ' Worked case: assortment 2 with iregelwerk 3. The skip line above sets go = 0, this line
        ' sets it back to -1, and SDIN is calculated. With any other iregelwerk the series stays
        ' skipped, and its tab is removed at the end.
        If GlobalBufferV4.bau.form1_iSortiment = 2 And GlobalBufferV4.bau.form2_iregelwerk = 3 Then go = -1

        '-----------------------------------------------------------------------------
        '---------------------------------------------------------------------------
        If go = 0 Then

            ' As for SAPI, iRCODE 1 with iAktiviert = 0 marks the skip, and the tab is removed at
            ' the end.
            iRCODE = 1
            iAktiviert = 0
            Global_zuBerechnenSD = 0

        Else

            iAktiviert = -1
            '#####################################################################
            'SDIN
            '#####################################################################

            If Global_NeuRechnen = 0 Then
                Try
                    sDateiname = Global_SD_AlleBerechnen
                    tw = New TextWriterTraceListener(File.CreateText(sDateiname))
                    Debug.Listeners.Add(tw)
                Catch ex As Exception
                End Try

                ' SDIN alone receives the current error position in SD_info(1). A header and that
                ' position are written to the SDIN debug writer before the calculation starts.
                SD_info(1) = Utility_ErrPos
                ' These two writes go to Utility_myWriter_SDIN, a writer separate from the tw
                ' listener passed to the calculator.
                UTILITYDebugAusgabe(Utility_myWriter_SDIN, "FORM2=ALLE VENTILE BERECHNEN", 0, 0, 0)
                UTILITYDebugAusgabe(Utility_myWriter_SDIN, SD_info(1), 1, 1, 0)
                ' SDBerechnen gets SD_info, whose element 1 now holds the error position stored
                ' just above.
                iRCODE = P0100_SDBerechnen.SDBerechnen(tw, SD_info, x, y, GlobalBufferV4.bau.form2_ZetaAktiviert, GlobalBufferV4.bau.form2_SchallAktiviert, _
                                                GlobalBufferV4.bau.form2_schallnorm, GlobalBufferV4.bau.form2_schallnorm1, GlobalBufferV4.bau.form2_schallnorm2, GlobalBufferV4.bau.form2_schallnorm3, _
                                                GlobalBufferV4.bau.form1_iSortiment, GlobalBufferV4.bau.form2_iregelwerk, _
                                                GlobalBufferV4.bau.form2_imedium, z, dSDH, dSDL, dZLim, GlobalBufferV4.bau.form2_u_visco, _
                                                rWertSDIN_M, rWertSDIN_A, _
                                                rWertSDIN_iTemp, rWertSDIN_Druck, _
                                                dDNLv1WKT, dDNLv3WKT, dDNLv2WKT, dSDHv1WKT, dSDHv3WKT, dSDHv2WKT, dSDLv7WKT, dZlimWKT, _
                                                dDNLv1PKT, dDNLv3PKT, dDNLv2PKT, dSDHv1PKT, dSDHv3PKT, dSDHv2PKT, dSDLv7PKT, dZlimPKT, _
                                                rDifferenz1, rDifferenz2, rDifferenz2_PKT, rDifferenz3, rDifferenz4, rDifferenz5, rDifferenz6, _
                                                rDifferenz7, rDifferenz8, rDifferenz9, rDifferenz10, rDifferenz11, rDifferenz26, rDifferenz27, _
                                                rDifferenz28, rDifferenz29, rDifferenz17, rDifferenz18, rDifferenz19, rDifferenz20, _
                                                GlobalBufferV4.bau.form28_bmethode, GlobalBufferV4.bau.form28_bmethodewas, GlobalBufferV4.bau.form1_VentilMenge, GlobalBufferV4.bau.form1_VentilHaube, GlobalBufferV4.bau.form1_VentilDS, GlobalBufferV4.bau.form1_VentilSKB, GlobalBufferV4.bau.form1_Ventiliwahl, GlobalBufferV4.bau.form1_Ventilifeld, _
                                                iDruckchef, iControl, rWertSDIN_Cv6, rWertSDIN_Cv7)

                Try
                    tw.Flush()
                    Debug.Listeners.Remove(tw)
                    tw.Close()
                Catch ex As Exception
                End Try

            Else
                ' Reuse path for SDIN: an optimum above 0 in any of the three lists is enough to
                ' list them.
                iRCODE = 0
                iOptimum1 = VP_SDIN_O(1).Optimal
                iOptimum2 = VP_SDIN_C(1).Optimal
                iOptimum3 = VP_SDIN_B(1).Optimal
                ' The same test as for SAPI: at least one of O, C and B with an Optimal above 0
                ' keeps iRCODE at 0.
                If iOptimum1 <= 0 And iOptimum2 <= 0 And iOptimum3 <= 0 Then
                    iRCODE = 99
                    If CB3.Checked = True Then iRCODE = 0
                    If CB4.Checked = True Then iRCODE = 0
                End If
            End If
        End If

        '-----------------------------------------------------------------------------
        Utility.Utility_ErrPos = "16:FormMitWertenBelegen"
        ' The SDIN listing part, entered for iRCODE 0 only; any other code goes to the message
        ' branch further down.
        If iRCODE = 0 Then

            AusgabeInfo("SDIN", "2")

            '********************************************************************
            ' SDIN-O
            '********************************************************************

            If Trim(VP_SDIN_O(1).Passt) <> "NO" Then

                ' The O rows follow the SM and SAPI rules, plus the Ausfuehrung filter and the
                ' rating in the label.
                dieListview = LV_SDIN_O

                dieListview.BeginUpdate()
                ' Like SAPI, no VentilMoeglich check is made here; only a blank name drops an
                ' entry before the marker is read.
                For i = 1 To UBound(VP_SDIN_O)

                    If Trim(VP_SDIN_O(i).VentilBez) <> "" Then


                        AuswertenMarkerSDIN(VP_SDIN_O(i).Passt, "FormMitWertenBelegen", iMarker, sWert1, sWert1)

                        Utility.Utility_ErrPos = "17:FormMitWertenBelegen"

                        iAktivierbar = 0
                        If iMarker = 1 And CB1.Checked = True Then iAktivierbar = -1
                        If iMarker = 3 And CB2.Checked = True Then iAktivierbar = -1
                        If iMarker = 2 And CB3.Checked = True Then iAktivierbar = -1
                        If iMarker = 0 And CB4.Checked = True Then iAktivierbar = -1

                        '----------------------------------------------------------------------------------
                        w = VP_SDIN_O(i).Ausfuehrung
                        ' Ausfuehrung filter. The O list drops the codes SCH, SBH, SCT and SBT,
                        ' which the C and B lists keep. This has to run while w still holds
                        ' Ausfuehrung, before w is overwritten with the label.
                        If w = "SCH" Then iAktivierbar = 0
                        If w = "SBH" Then iAktivierbar = 0
                        If w = "SCT" Then iAktivierbar = 0
                        If w = "SBT" Then iAktivierbar = 0

                        ' iAnsi = -1 labels the rating as Cl, otherwise as PN. A pn_a of 999 is
                        ' displayed as XXX in either form.
                        If iAnsi = -1 Then

                            ' Example: pn_a 40 gives "<VentilBez> (Cl 40)". CType turns the rating
                            ' into text first, so the label always ends in the number in brackets.
                            w = VP_SDIN_O(i).VentilBez & " (Cl " & CType(VP_SDIN_O(i).pn_a, String) & ")"
                            ' Only the exact text "(Cl 999)" is replaced. A rating of 9990 gives
                            ' "(Cl 9990)", which does not contain that text, so it stays as it is.
                            UTILITYStringReplace("(Cl 999)", "(Cl XXX)", w)
                        Else
                            ' The same label with the PN prefix whenever iAnsi is not -1. iAnsi is
                            ' read here but not set anywhere in this method.
                            w = VP_SDIN_O(i).VentilBez & " (PN " & CType(VP_SDIN_O(i).pn_a, String) & ")"
                            UTILITYStringReplace("(PN 999)", "(PN XXX)", w)
                        End If

                        sWert2 = VP_SDIN_O(i).Stueck
                        sWert3 = i

                        UNITGruppe = 7
                        UNITEinheitNeu = 1
                        UNITEinheit = 3
                        ' Flow and utilisation are scaled by the count exactly as in the SM lists.
                        UNITWert = VP_SDIN_O(i).qmrech

                        If Val(sWert2) > 1 Then
                            UNITWert = UNITWert * Val(sWert2)
                        End If

                        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                        UTILITYFixWert(8, 2, UNITra, "")
                        sWert4 = UNITra & " kg/h"

                        'Anlagenauslastung

                        UNITGruppe = 21
                        UNITEinheitNeu = 2
                        UNITWert = VP_SDIN_O(i).qmanutz
                        If Val(sWert2) > 1 Then
                            UNITWert = UNITWert / Val(sWert2)
                        End If


                        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                        UTILITYFixWert(8, 2, UNITra, "")
                        sWert5 = UNITra & " %"

                        If iAktivierbar = -1 Then

                            ' The row text w already holds the label with its rating, because it
                            ' was built after the Ausfuehrung filter.
                            Dim lvi As New ListViewItem(w, iMarker)
                            lvi.BackColor = Color.Cornsilk
                            lvi.ForeColor = Color.Black
                            lvi.UseItemStyleForSubItems = False

                            If Val(sWert2) > 1 Then
                                lvi.SubItems.Add(sWert2, Color.Black, Color.Yellow, New Font("Courier New", 8.25!))
                            Else
                                lvi.SubItems.Add(sWert2, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            End If

                            lvi.SubItems.Add(sWert3, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(sWert4, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(sWert5, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(" ", Color.DarkGreen, Color.White, New Font("Arial", 8.25!))
                            lvi.SubItems.Add(ZusatzDaten("SDIN"), Color.Black, Color.White, New Font("Courier New", 8.25!))

                            dieListview.Items.AddRange(New ListViewItem() {lvi})

                            If iAnsi = -1 Then
                                dieListview_alt = LV_SAPI_O

                                Dim lvialt As New ListViewItem(w, iMarker)
                                lvialt.BackColor = Color.LemonChiffon
                                lvialt.ForeColor = Color.Black
                                lvialt.UseItemStyleForSubItems = False

                                If Val(sWert2) > 1 Then
                                    lvialt.SubItems.Add(sWert2, Color.Black, Color.Yellow, New Font("Courier New", 8.25!))
                                Else
                                    lvialt.SubItems.Add(sWert2, Color.Black, Color.White, New Font("Courier New", 8.25!))
                                End If
                                lvialt.SubItems.Add(sWert3, Color.Black, Color.White, New Font("Courier New", 8.25!))
                                lvialt.SubItems.Add(sWert4, Color.Black, Color.White, New Font("Courier New", 8.25!))
                                lvialt.SubItems.Add(sWert5, Color.Black, Color.White, New Font("Courier New", 8.25!))
                                lvialt.SubItems.Add(" ", Color.DarkGreen, Color.White, New Font("Arial", 8.25!))
                                lvialt.SubItems.Add(ZusatzDaten("SDIN"), Color.Black, Color.White, New Font("Courier New", 8.25!))

                            End If
                        End If

                    End If

                Next i
                dieListview.EndUpdate()

                'dann das Optimum markieren

                If dieListview.Items.Count >= 1 Then
                    i = VP_SDIN_O(1).Optimal

                    If i > 0 Then

                        For i1 = 0 To dieListview.Items.Count - 1
                            sWert1 = dieListview.Items.Item(i1).SubItems(2).Text
                            sWert3 = CType(sWert1, Integer)

                            If CDbl(sWert3) = i Then

                                dieListview.Items.Item(i1).SubItems(5).Text = MDIALOG(8, 12)
                                dieListview.Items.Item(i1).Selected = True

                                If iIndexSD = -1 Then
                                    ' Same first-found rule as SAPI: O gives 0, C gives 1, B gives
                                    ' 2.
                                    iIndexSD = 0
                                    sWert6 = dieListview.Items.Item(i1).SubItems(1).Text
                                    iIndexSDVENTIL = CType(sWert6, Integer)
                                    sPassmarkerOptimumSD = VP_SDIN_O(sWert3).Passt
                                End If

                                Exit For
                            End If

                        Next
                    End If

                End If

            Else

                '************************************************************
                ' Wenn "O" mit NO bewertetist, macht diese Anfrage keinen Sinn, 
                ' dann Tabseite aus der Auswahl nehmen
                '************************************************************
                TCSDIN.TabPages.Remove(SDIN_HAUBE_TP1)
                ' As in the SAPI case, the page that the control selects after the removal is
                ' shown explicitly.
                TCSDIN.SelectedTab.Show()

            End If

            '********************************************************************
            ' SDIN-C
            '********************************************************************

            dieListview = LV_SDIN_C

            ' Like SAPI, the SDIN C and B lists are always filled after a successful run and have
            ' no "NO" test.
            dieListview.BeginUpdate()
            ' Filled whatever the O rating was. Only the Ausfuehrung codes dropped by this list
            ' differ from the O loop.
            For i = 1 To UBound(VP_SDIN_C)

                If Trim(VP_SDIN_C(i).VentilBez) <> "" Then
                    AuswertenMarkerSDIN(VP_SDIN_C(i).Passt, "FormMitWertenBelegen", iMarker, sWert1, sWert1)
                    Utility.Utility_ErrPos = "18:FormMitWertenBelegen"

                    iAktivierbar = 0
                    If iMarker = 1 And CB1.Checked = True Then iAktivierbar = -1
                    If iMarker = 3 And CB2.Checked = True Then iAktivierbar = -1
                    If iMarker = 2 And CB3.Checked = True Then iAktivierbar = -1
                    If iMarker = 0 And CB4.Checked = True Then iAktivierbar = -1

                    '----------------------------------------------------------------------------------
                    w = VP_SDIN_C(i).Ausfuehrung
                    ' The C list drops SOH, SBH, SOT and SBT, so it keeps the C codes and any
                    ' codes outside these groups.
                    If w = "SOH" Then iAktivierbar = 0
                    If w = "SBH" Then iAktivierbar = 0
                    If w = "SOT" Then iAktivierbar = 0
                    If w = "SBT" Then iAktivierbar = 0

                    ' After the filter, w is replaced by the label, so the Ausfuehrung code itself
                    ' never reaches the list.
                    If iAnsi = -1 Then
                        w = VP_SDIN_C(i).VentilBez & " (Cl " & CType(VP_SDIN_C(i).pn_a, String) & ")"
                        UTILITYStringReplace("(Cl 999)", "(Cl XXX)", w)
                    Else
                        w = VP_SDIN_C(i).VentilBez & " (PN " & CType(VP_SDIN_C(i).pn_a, String) & ")"
                        UTILITYStringReplace("(PN 999)", "(PN XXX)", w)
                    End If


                    sWert2 = VP_SDIN_C(i).Stueck
                    sWert3 = i

                    UNITGruppe = 7
                    UNITEinheitNeu = 1
                    UNITEinheit = 3
                    UNITWert = VP_SDIN_C(i).qmrech

                    If Val(sWert2) > 1 Then
                        UNITWert = UNITWert * Val(sWert2)
                    End If
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                    UTILITYFixWert(8, 2, UNITra, "")
                    sWert4 = UNITra & " kg/h"

                    'Anlagenauslastung

                    UNITGruppe = 21
                    UNITEinheitNeu = 2
                    UNITWert = VP_SDIN_C(i).qmanutz

                    If Val(sWert2) > 1 Then
                        UNITWert = UNITWert / Val(sWert2)
                    End If

                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                    UTILITYFixWert(8, 2, UNITra, "")
                    sWert5 = UNITra & " %"

                    If iAktivierbar = -1 Then

                        Dim lvi As New ListViewItem(w, iMarker)
                        lvi.BackColor = Color.Cornsilk
                        lvi.ForeColor = Color.Black
                        lvi.UseItemStyleForSubItems = False

                        If Val(sWert2) > 1 Then
                            lvi.SubItems.Add(sWert2, Color.Black, Color.Yellow, New Font("Courier New", 8.25!))
                        Else
                            lvi.SubItems.Add(sWert2, Color.Black, Color.White, New Font("Courier New", 8.25!))
                        End If

                        lvi.SubItems.Add(sWert3, Color.Black, Color.White, New Font("Courier New", 8.25!))
                        lvi.SubItems.Add(sWert4, Color.Black, Color.White, New Font("Courier New", 8.25!))
                        lvi.SubItems.Add(sWert5, Color.Black, Color.White, New Font("Courier New", 8.25!))
                        lvi.SubItems.Add(" ", Color.DarkGreen, Color.White, New Font("Arial", 8.25!))
                        lvi.SubItems.Add(ZusatzDaten("SDIN"), Color.Black, Color.White, New Font("Courier New", 8.25!))

                        dieListview.Items.AddRange(New ListViewItem() {lvi})

                        If iAnsi = -1 Then
                            dieListview_alt = LV_SAPI_C

                            Dim lvialt As New ListViewItem(w, iMarker)
                            lvialt.BackColor = Color.LemonChiffon
                            lvialt.ForeColor = Color.Black
                            lvialt.UseItemStyleForSubItems = False

                            If Val(sWert2) > 1 Then
                                lvialt.SubItems.Add(sWert2, Color.Black, Color.Yellow, New Font("Courier New", 8.25!))
                            Else
                                lvialt.SubItems.Add(sWert2, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            End If
                            lvialt.SubItems.Add(sWert3, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvialt.SubItems.Add(sWert4, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvialt.SubItems.Add(sWert5, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvialt.SubItems.Add(" ", Color.DarkGreen, Color.White, New Font("Arial", 8.25!))
                            lvialt.SubItems.Add(ZusatzDaten("SDIN"), Color.Black, Color.White, New Font("Courier New", 8.25!))

                        End If
                    End If

                End If

            Next i
            dieListview.EndUpdate()
            'dann das Optimum markieren

            If dieListview.Items.Count >= 1 Then
                i = VP_SDIN_C(1).Optimal
                If i > 0 Then


                    For i1 = 0 To dieListview.Items.Count - 1
                        sWert1 = dieListview.Items.Item(i1).SubItems(2).Text
                        sWert3 = CType(sWert1, Integer)

                        If CDbl(sWert3) = i Then

                            dieListview.Items.Item(i1).SubItems(5).Text = MDIALOG(8, 12)
                            dieListview.Items.Item(i1).Selected = True

                            If iIndexSD = -1 Then
                                iIndexSD = 1
                                sWert6 = dieListview.Items.Item(i1).SubItems(1).Text
                                iIndexSDVENTIL = CType(sWert6, Integer)
                                sPassmarkerOptimumSD = VP_SDIN_C(sWert3).Passt
                            End If

                            Exit For
                        End If

                    Next
                End If

            End If

            '********************************************************************
            ' SDIN-B
            '********************************************************************

            dieListview = LV_SDIN_B
            dieListview.BeginUpdate()
            ' The B loop completes the split of the six S-codes among the three SDIN lists.
            For i = 1 To UBound(VP_SDIN_B)

                If Trim(VP_SDIN_B(i).VentilBez) <> "" Then


                    AuswertenMarkerSDIN(VP_SDIN_B(i).Passt, "FormMitWertenBelegen", iMarker, sWert1, sWert1)

                    Utility.Utility_ErrPos = "19:FormMitWertenBelegen"

                    iAktivierbar = 0
                    If iMarker = 1 And CB1.Checked = True Then iAktivierbar = -1
                    If iMarker = 3 And CB2.Checked = True Then iAktivierbar = -1
                    If iMarker = 2 And CB3.Checked = True Then iAktivierbar = -1
                    If iMarker = 0 And CB4.Checked = True Then iAktivierbar = -1

                    '----------------------------------------------------------------------------------
                    w = VP_SDIN_B(i).Ausfuehrung
                    ' The B list drops SOH, SCH, SOT and SCT, the codes that the O and C lists
                    ' keep.
                    If w = "SOH" Then iAktivierbar = 0
                    If w = "SCH" Then iAktivierbar = 0
                    If w = "SOT" Then iAktivierbar = 0
                    If w = "SCT" Then iAktivierbar = 0


                    ' Together the three filters put each of the six codes in one list only: SOH
                    ' and SOT only in O, SCH and SCT only in C, and SBH and SBT only in B. Any
                    ' other code is kept in every list whose array contains it.
                    If iAnsi = -1 Then
                        w = VP_SDIN_B(i).VentilBez & " (Cl " & CType(VP_SDIN_B(i).pn_a, String) & ")"
                        UTILITYStringReplace("(Cl 999)", "(Cl XXX)", w)
                    Else
                        w = VP_SDIN_B(i).VentilBez & " (PN " & CType(VP_SDIN_B(i).pn_a, String) & ")"
                        UTILITYStringReplace("(PN 999)", "(PN XXX)", w)
                    End If

                    sWert2 = VP_SDIN_B(i).Stueck
                    sWert3 = i

                    UNITGruppe = 7
                    UNITEinheitNeu = 1
                    UNITEinheit = 3
                    UNITWert = VP_SDIN_B(i).qmrech

                    If Val(sWert2) > 1 Then
                        UNITWert = UNITWert * Val(sWert2)
                    End If

                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                    UTILITYFixWert(8, 2, UNITra, "")
                    sWert4 = UNITra & " kg/h"

                    'Anlagenauslastung

                    UNITGruppe = 21
                    UNITEinheitNeu = 2
                    UNITWert = VP_SDIN_B(i).qmanutz

                    If Val(sWert2) > 1 Then
                        UNITWert = UNITWert / Val(sWert2)
                    End If


                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                    UTILITYFixWert(8, 2, UNITra, "")
                    sWert5 = UNITra & " %"

                    If iAktivierbar = -1 Then

                        Dim lvi As New ListViewItem(w, iMarker)
                        lvi.BackColor = Color.Cornsilk
                        lvi.ForeColor = Color.Black
                        lvi.UseItemStyleForSubItems = False

                        If Val(sWert2) > 1 Then
                            lvi.SubItems.Add(sWert2, Color.Black, Color.Yellow, New Font("Courier New", 8.25!))
                        Else
                            lvi.SubItems.Add(sWert2, Color.Black, Color.White, New Font("Courier New", 8.25!))
                        End If
                        lvi.SubItems.Add(sWert3, Color.Black, Color.White, New Font("Courier New", 8.25!))
                        lvi.SubItems.Add(sWert4, Color.Black, Color.White, New Font("Courier New", 8.25!))
                        lvi.SubItems.Add(sWert5, Color.Black, Color.White, New Font("Courier New", 8.25!))
                        lvi.SubItems.Add(" ", Color.DarkGreen, Color.White, New Font("Arial", 8.25!))
                        lvi.SubItems.Add(ZusatzDaten("SDIN"), Color.Black, Color.White, New Font("Courier New", 8.25!))

                        dieListview.Items.AddRange(New ListViewItem() {lvi})

                        If iAnsi = -1 Then
                            dieListview_alt = LV_SAPI_B

                            Dim lvialt As New ListViewItem(w, iMarker)
                            lvialt.BackColor = Color.LemonChiffon
                            lvialt.ForeColor = Color.Black
                            lvialt.UseItemStyleForSubItems = False

                            If Val(sWert2) > 1 Then
                                lvialt.SubItems.Add(sWert2, Color.Black, Color.Yellow, New Font("Courier New", 8.25!))
                            Else
                                lvialt.SubItems.Add(sWert2, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            End If
                            lvialt.SubItems.Add(sWert3, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvialt.SubItems.Add(sWert4, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvialt.SubItems.Add(sWert5, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvialt.SubItems.Add(" ", Color.DarkGreen, Color.White, New Font("Arial", 8.25!))
                            lvialt.SubItems.Add(ZusatzDaten("SDIN"), Color.Black, Color.White, New Font("Courier New", 8.25!))

                        End If

                    End If

                End If

            Next i
            dieListview.EndUpdate()
            'dann das Optimum markieren

            If dieListview.Items.Count >= 1 Then
                i = VP_SDIN_B(1).Optimal
                If i > 0 Then


                    For i1 = 0 To dieListview.Items.Count - 1
                        sWert1 = dieListview.Items.Item(i1).SubItems(2).Text
                        sWert3 = CType(sWert1, Integer)

                        If CDbl(sWert3) = i Then

                            dieListview.Items.Item(i1).SubItems(5).Text = MDIALOG(8, 12)
                            dieListview.Items.Item(i1).Selected = True

                            If iIndexSD = -1 Then
                                iIndexSD = 2
                                sWert6 = dieListview.Items.Item(i1).SubItems(1).Text
                                iIndexSDVENTIL = CType(sWert6, Integer)
                                sPassmarkerOptimumSD = VP_SDIN_B(sWert3).Passt
                            End If

                            Exit For
                        End If

                    Next
                End If

            End If


            ' SDIN messages use prefix 51, with 54, 55 and 56 for O, C and B as in SAPI.
            If VP_SDIN_O(1).Optimal = 0 Then
                Utility.UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Arial", 8)
                RTB1.SelectedText = MDIALOG(8, 51) & MDIALOG(8, 54) & ChrW(13)
                RTB1.Refresh()

            End If

            If VP_SDIN_C(1).Optimal = 0 Then
                Utility.UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Arial", 8)
                RTB1.SelectedText = MDIALOG(8, 51) & MDIALOG(8, 55) & ChrW(13)
                RTB1.Refresh()

            End If

            If VP_SDIN_B(1).Optimal = 0 Then
                Utility.UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Arial", 8)
                RTB1.SelectedText = MDIALOG(8, 51) & MDIALOG(8, 56) & ChrW(13)
                RTB1.Refresh()

            End If

        Else
            ' SDIN separates the codes. 1 with iAktiviert = 0 is the assortment skip and gives the
            ' info line. 1 from the calculator gives the red line. 99 always gives the red line.
            ' Any other non-zero code adds no message.
            If iRCODE = 1 Then
                If iAktiviert = 0 Then
                    Utility.UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                    RTB1.SelectionColor = Color.Black
                    RTB1.SelectionFont = New Font("Arial", 8)
                    RTB1.SelectedText = MDIALOG(8, 51) & MDIALOG(8, 58) & ChrW(13)
                    RTB1.Refresh()
                End If
                If iAktiviert = -1 Then
                    Utility.UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "NO.BMP")
                    RTB1.SelectionColor = Color.Red
                    RTB1.SelectionFont = New Font("Arial", 8)
                    RTB1.SelectedText = MDIALOG(8, 51) & MDIALOG(8, 59) & ChrW(13)
                    RTB1.Refresh()
                End If
            End If
            If iRCODE = 99 Then
                Utility.UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "NO.BMP")
                RTB1.SelectionColor = Color.Red
                RTB1.SelectionFont = New Font("Arial", 8)
                RTB1.SelectedText = MDIALOG(8, 51) & MDIALOG(8, 59) & ChrW(13)
                RTB1.Refresh()
            End If

        End If

        '----------------------------------------------------------------------------
        '----------------------------------------------------------------------------
        '-----------------------------------------------------------------------------

        Utility.Utility_ErrPos = "20:FormMitWertenBelegen"

        ' VSE has five bonnet lists, 0, 1, 2, 4 and 5. Each has its own "NO" test and tab page,
        ' and none has a rating or an Ausfuehrung filter.
        AusgabeInfo("VSE", "1")

        iIndexVSE = -1
        iIndexVSEVENTIL = -1
        sPassmarkerOptimumVSE = ""

        LV_VSE_0.Items.Clear()
        LV_VSE_1.Items.Clear()
        LV_VSE_2.Items.Clear()
        LV_VSE_4.Items.Clear()
        LV_VSE_5.Items.Clear()

        LV_VSE_0.Columns.Item(0).Width = 250
        LV_VSE_1.Columns.Item(0).Width = 250
        LV_VSE_2.Columns.Item(0).Width = 250
        LV_VSE_4.Columns.Item(0).Width = 250
        LV_VSE_5.Columns.Item(0).Width = 250


        ' As in the other series, columns 2 and 6 of all five lists are hidden by width 0 but
        ' still carry the array index and the ZusatzDaten text.
        LV_VSE_0.Columns.Item(2).Width = 0
        LV_VSE_1.Columns.Item(2).Width = 0
        LV_VSE_2.Columns.Item(2).Width = 0
        LV_VSE_4.Columns.Item(2).Width = 0
        LV_VSE_5.Columns.Item(2).Width = 0


        LV_VSE_0.Columns.Item(6).Width = 0
        LV_VSE_1.Columns.Item(6).Width = 0
        LV_VSE_2.Columns.Item(6).Width = 0
        LV_VSE_4.Columns.Item(6).Width = 0
        LV_VSE_5.Columns.Item(6).Width = 0


        x = 1
        y = 0
        z = 0
        dSDH = 0
        dSDL = 0
        dZLim = 0.0

        Utility.Utility_ErrPos = "21:FormMitWertenBelegen"

        ' VSE is skipped for assortments 1 to 4, 6 to 8 and 10 to 14. It runs only for 5, 9 and
        ' values outside these.
        go = -1
        ' Worked cases across the gates: assortment 5 skips SAPI but runs SDIN and VSE, and 9 does
        ' the same. 6 and 12 skip SAPI, SDIN and VSE, leaving only SM. 1 runs SAPI, skips VSE, and
        ' skips SDIN unless iregelwerk is 3.
        If GlobalBufferV4.bau.form1_iSortiment = 1 Then go = 0
        If GlobalBufferV4.bau.form1_iSortiment = 2 Then go = 0
        If GlobalBufferV4.bau.form1_iSortiment = 3 Then go = 0
        If GlobalBufferV4.bau.form1_iSortiment = 4 Then go = 0
        If GlobalBufferV4.bau.form1_iSortiment = 6 Then go = 0
        If GlobalBufferV4.bau.form1_iSortiment = 7 Then go = 0
        If GlobalBufferV4.bau.form1_iSortiment = 8 Then go = 0
        If GlobalBufferV4.bau.form1_iSortiment = 10 Then go = 0
        If GlobalBufferV4.bau.form1_iSortiment = 11 Then go = 0
        If GlobalBufferV4.bau.form1_iSortiment = 12 Then go = 0
        If GlobalBufferV4.bau.form1_iSortiment = 13 Then go = 0
        If GlobalBufferV4.bau.form1_iSortiment = 14 Then go = 0


        '-----------------------------------------------------------------------------


        '---------------------------------------------------------------------------
        If go = 0 Then

            ' The skipped VSE series is marked the same way, and Global_zuBerechnenVSE = 0 removes
            ' its tab at the end.
            iRCODE = 1
            iAktiviert = 0
            Global_zuBerechnenVSE = 0

        Else

            iAktiviert = -1
            '#####################################################################
            'VSE
            '#####################################################################

            If Global_NeuRechnen = 0 Then
                Try
                    sDateiname = Global_VSE_AlleBerechnen
                    tw = New TextWriterTraceListener(File.CreateText(sDateiname))
                    Debug.Listeners.Add(tw)
                Catch ex As Exception
                End Try

                ' VSEBerechnen takes VSE_info and otherwise the same argument list as the other
                ' three calculators.
                iRCODE = P0100_VSEBerechnen.VSEBerechnen(tw, VSE_info, x, y, GlobalBufferV4.bau.form2_ZetaAktiviert, GlobalBufferV4.bau.form2_SchallAktiviert, _
                                               GlobalBufferV4.bau.form2_schallnorm, GlobalBufferV4.bau.form2_schallnorm1, GlobalBufferV4.bau.form2_schallnorm2, GlobalBufferV4.bau.form2_schallnorm3, _
                                               GlobalBufferV4.bau.form1_iSortiment, GlobalBufferV4.bau.form2_iregelwerk, _
                                               GlobalBufferV4.bau.form2_imedium, z, dSDH, dSDL, dZLim, GlobalBufferV4.bau.form2_u_visco, _
                                               rWertSDIN_M, rWertSDIN_A, _
                                               rWertSDIN_iTemp, rWertSDIN_Druck, _
                                               dDNLv1WKT, dDNLv3WKT, dDNLv2WKT, dSDHv1WKT, dSDHv3WKT, dSDHv2WKT, dSDLv7WKT, dZlimWKT, _
                                               dDNLv1PKT, dDNLv3PKT, dDNLv2PKT, dSDHv1PKT, dSDHv3PKT, dSDHv2PKT, dSDLv7PKT, dZlimPKT, _
                                               rDifferenz1, rDifferenz2, rDifferenz2_PKT, rDifferenz3, rDifferenz4, rDifferenz5, rDifferenz6, _
                                               rDifferenz7, rDifferenz8, rDifferenz9, rDifferenz10, rDifferenz11, rDifferenz26, rDifferenz27, _
                                               rDifferenz28, rDifferenz29, rDifferenz17, rDifferenz18, rDifferenz19, rDifferenz20, _
                                               GlobalBufferV4.bau.form28_bmethode, GlobalBufferV4.bau.form28_bmethodewas, GlobalBufferV4.bau.form1_VentilMenge, GlobalBufferV4.bau.form1_VentilHaube, GlobalBufferV4.bau.form1_VentilDS, GlobalBufferV4.bau.form1_VentilSKB, GlobalBufferV4.bau.form1_Ventiliwahl, GlobalBufferV4.bau.form1_Ventilifeld, _
                                               iDruckchef, iControl, rWertSDIN_Cv6, rWertSDIN_Cv7)

                Try
                    tw.Flush()
                    Debug.Listeners.Remove(tw)
                    tw.Close()
                Catch ex As Exception
                End Try

            Else
                ' Starts from success; only the five-list test below can turn it into 99.
                iRCODE = 0
                iOptimum1 = VP_VSE_0(1).Optimal
                iOptimum2 = VP_VSE_1(1).Optimal
                iOptimum3 = VP_VSE_2(1).Optimal
                iOptimum4 = VP_VSE_4(1).Optimal
                iOptimum5 = VP_VSE_5(1).Optimal
                ' VSE fails on reuse only when none of its five lists has an optimum above 0,
                ' again unless CB3 or CB4 is checked.
                If iOptimum1 <= 0 And iOptimum2 <= 0 And iOptimum3 <= 0 And _
                    iOptimum4 <= 0 And iOptimum5 <= 0 Then
                    iRCODE = 99
                    If CB3.Checked = True Then iRCODE = 0
                    If CB4.Checked = True Then iRCODE = 0
                End If
            End If
        End If

        '-----------------------------------------------------------------------------

        Utility.Utility_ErrPos = "22:FormMitWertenBelegen"

        '---------------------------------------------------------------------

        If iRCODE = 0 Then

            AusgabeInfo("VSE", "2")

            '********************************************************************
            ' VSE-0
            '********************************************************************

            If Trim(VP_VSE_0(1).Passt) <> "NO" Then

                ' The VSE lists carry no pressure rating and no Ausfuehrung filter. Each of the
                ' five lists has its own "NO" test on element 1 and its own tab page.
                dieListview = LV_VSE_0

                dieListview.BeginUpdate()
                ' As in SAPI and SDIN, only a blank VentilBez drops an entry here.
                For i = 1 To UBound(VP_VSE_0)

                    If Trim(VP_VSE_0(i).VentilBez) <> "" Then

                        ' AuswertenMarkerVSE gives the marker for the VSE entry. Filtering and the
                        ' row image then follow the shared rules.
                        AuswertenMarkerVSE(VP_VSE_0(i).Passt, "FormMitWertenBelegen", iMarker, sWert1, sWert1)

                        Utility.Utility_ErrPos = "23:FormMitWertenBelegen"
                        iAktivierbar = 0

                        If iMarker = 1 And CB1.Checked = True Then iAktivierbar = -1
                        If iMarker = 3 And CB2.Checked = True Then iAktivierbar = -1
                        If iMarker = 2 And CB3.Checked = True Then iAktivierbar = -1
                        If iMarker = 0 And CB4.Checked = True Then iAktivierbar = -1

                        w = VP_VSE_0(i).VentilBez
                        sWert2 = VP_VSE_0(i).Stueck
                        sWert3 = i

                        UNITGruppe = 7
                        UNITEinheitNeu = 1
                        UNITEinheit = 3
                        UNITWert = VP_VSE_0(i).qmrech

                        If Val(sWert2) > 1 Then
                            UNITWert = UNITWert * Val(sWert2)
                        End If
                        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                        UTILITYFixWert(8, 2, UNITra, "")
                        sWert4 = UNITra & " kg/h"

                        'Anlagenauslastung

                        UNITGruppe = 21
                        UNITEinheitNeu = 2
                        UNITWert = VP_VSE_0(i).qmanutz
                        If Val(sWert2) > 1 Then
                            UNITWert = UNITWert / Val(sWert2)
                        End If
                        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                        UTILITYFixWert(8, 2, UNITra, "")
                        sWert5 = UNITra & " %"

                        If iAktivierbar = -1 Then

                            Dim lvi As New ListViewItem(w, iMarker)
                            lvi.BackColor = Color.Cornsilk
                            lvi.ForeColor = Color.Black
                            lvi.UseItemStyleForSubItems = False

                            If Val(sWert2) > 1 Then
                                lvi.SubItems.Add(sWert2, Color.Black, Color.Yellow, New Font("Courier New", 8.25!))
                            Else
                                lvi.SubItems.Add(sWert2, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            End If
                            lvi.SubItems.Add(sWert3, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(sWert4, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(sWert5, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(" ", Color.DarkGreen, Color.White, New Font("Arial", 8.25!))
                            lvi.SubItems.Add(ZusatzDaten("VSE"), Color.Black, Color.White, New Font("Courier New", 8.25!))

                            dieListview.Items.AddRange(New ListViewItem() {lvi})

                        End If

                    End If

                Next i
                dieListview.EndUpdate()

                'dann das Optimum markieren

                If dieListview.Items.Count >= 1 Then
                    i = VP_VSE_0(1).Optimal

                    If i > 0 Then

                        ' Marking for list 0 works like the others; the hidden column 2 links each
                        ' row back to its VP_VSE_0 entry.
                        For i1 = 0 To dieListview.Items.Count - 1
                            sWert1 = dieListview.Items.Item(i1).SubItems(2).Text
                            sWert3 = CType(sWert1, Integer)

                            If CDbl(sWert3) = i Then

                                dieListview.Items.Item(i1).SubItems(5).Text = MDIALOG(8, 12)
                                dieListview.Items.Item(i1).Selected = True

                                If iIndexVSE - 1 <> 0 Then
                                    iIndexVSE = 0
                                    sWert6 = dieListview.Items.Item(i1).SubItems(1).Text
                                    iIndexVSEVENTIL = CType(sWert6, Integer)
                                    sPassmarkerOptimumVSE = VP_VSE_0(sWert3).Passt
                                End If

                                Exit For
                            End If

                        Next
                    End If

                End If

            Else

                '************************************************************
                ' Wenn "O" mit NO bewertetist, macht diese Anfrage keinen Sinn, 
                ' dann Tabseite aus der Auswahl nehmen
                '************************************************************
                TCVSE.TabPages.Remove(VSE_HAUBE_TP1)
                ' The ?. operator skips Show when SelectedTab is Nothing, which is the case once
                ' the control has no pages left.
                TCVSE.SelectedTab?.Show()

            End If

            '----------------------------------------------------------------------------------
            '----------------------------------------------------------------------------------

            If Trim(VP_VSE_1(1).Passt) <> "NO" Then

                dieListview = LV_VSE_1

                dieListview.BeginUpdate()
                ' The list 1 loop runs however list 0 was rated; each VSE list depends only on its
                ' own element 1.
                For i = 1 To UBound(VP_VSE_1)

                    If Trim(VP_VSE_1(i).VentilBez) <> "" Then

                        AuswertenMarkerVSE(VP_VSE_1(i).Passt, "FormMitWertenBelegen", iMarker, sWert1, sWert1)


                        Utility.Utility_ErrPos = "24:FormMitWertenBelegen"
                        iAktivierbar = 0
                        If iMarker = 1 And CB1.Checked = True Then iAktivierbar = -1
                        If iMarker = 3 And CB2.Checked = True Then iAktivierbar = -1
                        If iMarker = 2 And CB3.Checked = True Then iAktivierbar = -1
                        If iMarker = 0 And CB4.Checked = True Then iAktivierbar = -1

                        w = VP_VSE_1(i).VentilBez
                        sWert2 = VP_VSE_1(i).Stueck
                        sWert3 = i

                        UNITGruppe = 7
                        UNITEinheitNeu = 1
                        UNITEinheit = 3
                        UNITWert = VP_VSE_1(i).qmrech

                        If Val(sWert2) > 1 Then
                            UNITWert = UNITWert * Val(sWert2)
                        End If

                        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                        UTILITYFixWert(8, 2, UNITra, "")
                        sWert4 = UNITra & " kg/h"

                        'Anlagenauslastung

                        UNITGruppe = 21
                        UNITEinheitNeu = 2
                        UNITWert = VP_VSE_1(i).qmanutz
                        If Val(sWert2) > 1 Then
                            UNITWert = UNITWert / Val(sWert2)
                        End If

                        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                        UTILITYFixWert(8, 2, UNITra, "")
                        sWert5 = UNITra & " %"

                        If iAktivierbar = -1 Then

                            Dim lvi As New ListViewItem(w, iMarker)
                            lvi.BackColor = Color.Cornsilk
                            lvi.ForeColor = Color.Black
                            lvi.UseItemStyleForSubItems = False

                            If Val(sWert2) > 1 Then
                                lvi.SubItems.Add(sWert2, Color.Black, Color.Yellow, New Font("Courier New", 8.25!))
                            Else
                                lvi.SubItems.Add(sWert2, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            End If
                            lvi.SubItems.Add(sWert3, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(sWert4, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(sWert5, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(" ", Color.DarkGreen, Color.White, New Font("Arial", 8.25!))
                            lvi.SubItems.Add(ZusatzDaten("VSE"), Color.Black, Color.White, New Font("Courier New", 8.25!))

                            dieListview.Items.AddRange(New ListViewItem() {lvi})

                        End If

                    End If

                Next i
                dieListview.EndUpdate()
                'dann das Optimum markieren

                If dieListview.Items.Count >= 1 Then
                    ' Only list 1's own Optimal on element 1 is used. A marked row here sets
                    ' iIndexVSE to 1 only if no earlier list recorded an optimum.
                    i = VP_VSE_1(1).Optimal

                    If i > 0 Then


                        For i1 = 0 To dieListview.Items.Count - 1
                            sWert1 = dieListview.Items.Item(i1).SubItems(2).Text
                            sWert3 = CType(sWert1, Integer)

                            If CDbl(sWert3) = i Then

                                dieListview.Items.Item(i1).SubItems(5).Text = MDIALOG(8, 12)
                                dieListview.Items.Item(i1).Selected = True


                                If iIndexVSE = -1 Then
                                    iIndexVSE = 1
                                    sWert6 = dieListview.Items.Item(i1).SubItems(1).Text
                                    iIndexVSEVENTIL = CType(sWert6, Integer)
                                    sPassmarkerOptimumVSE = VP_VSE_1(sWert3).Passt
                                End If

                                Exit For
                            End If

                        Next
                    End If

                End If

            Else

                '************************************************************
                ' Wenn "O" mit NO bewertetist, macht diese Anfrage keinen Sinn, 
                ' dann Tabseite aus der Auswahl nehmen
                '************************************************************
                TCVSE.TabPages.Remove(VSE_HAUBE_TP2)
                TCVSE.SelectedTab?.Show()

            End If

            '----------------------------------------------------------------------------------
            '----------------------------------------------------------------------------------

            If Trim(VP_VSE_2(1).Passt) <> "NO" Then

                dieListview = LV_VSE_2

                dieListview.BeginUpdate()
                ' List 2 is filled the same way and belongs to the third VSE tab page.
                For i = 1 To UBound(VP_VSE_2)

                    If Trim(VP_VSE_2(i).VentilBez) <> "" Then
                        AuswertenMarkerVSE(VP_VSE_2(i).Passt, "FormMitWertenBelegen", iMarker, sWert1, sWert1)

                        Utility.Utility_ErrPos = "25:FormMitWertenBelegen"

                        iAktivierbar = 0
                        If iMarker = 1 And CB1.Checked = True Then iAktivierbar = -1
                        If iMarker = 3 And CB2.Checked = True Then iAktivierbar = -1
                        If iMarker = 2 And CB3.Checked = True Then iAktivierbar = -1
                        If iMarker = 0 And CB4.Checked = True Then iAktivierbar = -1

                        w = VP_VSE_2(i).VentilBez
                        sWert2 = VP_VSE_2(i).Stueck
                        sWert3 = i

                        UNITGruppe = 7
                        UNITEinheitNeu = 1
                        UNITEinheit = 3
                        UNITWert = VP_VSE_2(i).qmrech

                        If Val(sWert2) > 1 Then
                            UNITWert = UNITWert * Val(sWert2)
                        End If


                        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                        UTILITYFixWert(8, 2, UNITra, "")
                        sWert4 = UNITra & " kg/h"

                        'Anlagenauslastung
                        UNITGruppe = 21
                        UNITEinheitNeu = 2
                        UNITWert = VP_VSE_2(i).qmanutz
                        If Val(sWert2) > 1 Then
                            UNITWert = UNITWert / Val(sWert2)
                        End If


                        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                        UTILITYFixWert(8, 2, UNITra, "")
                        sWert5 = UNITra & " %"

                        If iAktivierbar = -1 Then

                            Dim lvi As New ListViewItem(w, iMarker)
                            lvi.BackColor = Color.Cornsilk
                            lvi.ForeColor = Color.Black
                            lvi.UseItemStyleForSubItems = False

                            If Val(sWert2) > 1 Then
                                lvi.SubItems.Add(sWert2, Color.Black, Color.Yellow, New Font("Courier New", 8.25!))
                            Else
                                lvi.SubItems.Add(sWert2, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            End If
                            lvi.SubItems.Add(sWert3, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(sWert4, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(sWert5, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(" ", Color.DarkGreen, Color.White, New Font("Arial", 8.25!))
                            lvi.SubItems.Add(ZusatzDaten("VSE"), Color.Black, Color.White, New Font("Courier New", 8.25!))

                            dieListview.Items.AddRange(New ListViewItem() {lvi})

                        End If


                    End If

                Next i
                dieListview.EndUpdate()
                'dann das Optimum markieren

                If dieListview.Items.Count >= 1 Then
                    i = VP_VSE_2(1).Optimal

                    If i > 0 Then

                        For i1 = 0 To dieListview.Items.Count - 1
                            sWert1 = dieListview.Items.Item(i1).SubItems(2).Text
                            sWert3 = CType(sWert1, Integer)

                            If CDbl(sWert3) = i Then

                                dieListview.Items.Item(i1).SubItems(5).Text = MDIALOG(8, 12)
                                dieListview.Items.Item(i1).Selected = True


                                If iIndexVSE = -1 Then
                                    iIndexVSE = 2
                                    sWert6 = dieListview.Items.Item(i1).SubItems(1).Text
                                    iIndexVSEVENTIL = CType(sWert6, Integer)
                                    sPassmarkerOptimumVSE = VP_VSE_2(sWert3).Passt
                                End If

                                Exit For
                            End If

                            '-----------------------------------------------------------------------------
                        Next
                    End If

                End If

            Else

                '************************************************************
                ' Wenn "O" mit NO bewertetist, macht diese Anfrage keinen Sinn, 
                ' dann Tabseite aus der Auswahl nehmen
                '************************************************************
                TCVSE.TabPages.Remove(VSE_HAUBE_TP3)
                TCVSE.SelectedTab?.Show()

            End If

            '----------------------------------------------------------------------------------
            '----------------------------------------------------------------------------------

            If Trim(VP_VSE_4(1).Passt) <> "NO" Then

                dieListview = LV_VSE_4

                dieListview.BeginUpdate()
                ' List 4 is filled like the others, but it sits on the fourth tab page and carries
                ' bonnet index 3.
                For i = 1 To UBound(VP_VSE_4)

                    If Trim(VP_VSE_4(i).VentilBez) <> "" Then
                        AuswertenMarkerVSE(VP_VSE_4(i).Passt, "FormMitWertenBelegen", iMarker, sWert1, sWert1)


                        Utility.Utility_ErrPos = "26:FormMitWertenBelegen"

                        iAktivierbar = 0
                        If iMarker = 1 And CB1.Checked = True Then iAktivierbar = -1
                        If iMarker = 3 And CB2.Checked = True Then iAktivierbar = -1
                        If iMarker = 2 And CB3.Checked = True Then iAktivierbar = -1
                        If iMarker = 0 And CB4.Checked = True Then iAktivierbar = -1

                        w = VP_VSE_4(i).VentilBez
                        sWert2 = VP_VSE_4(i).Stueck
                        sWert3 = i

                        UNITGruppe = 7
                        UNITEinheitNeu = 1
                        UNITEinheit = 3
                        UNITWert = VP_VSE_4(i).qmrech

                        If Val(sWert2) > 1 Then
                            UNITWert = UNITWert * Val(sWert2)
                        End If

                        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                        UTILITYFixWert(8, 2, UNITra, "")
                        sWert4 = UNITra & " kg/h"

                        'Anlagenauslastung
                        UNITGruppe = 21
                        UNITEinheitNeu = 2
                        UNITWert = VP_VSE_4(i).qmanutz
                        If Val(sWert2) > 1 Then
                            UNITWert = UNITWert / Val(sWert2)
                        End If

                        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                        UTILITYFixWert(8, 2, UNITra, "")
                        sWert5 = UNITra & " %"

                        If iAktivierbar = -1 Then

                            Dim lvi As New ListViewItem(w, iMarker)
                            lvi.BackColor = Color.Cornsilk
                            lvi.ForeColor = Color.Black
                            lvi.UseItemStyleForSubItems = False

                            If Val(sWert2) > 1 Then
                                lvi.SubItems.Add(sWert2, Color.Black, Color.Yellow, New Font("Courier New", 8.25!))
                            Else
                                lvi.SubItems.Add(sWert2, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            End If
                            lvi.SubItems.Add(sWert3, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(sWert4, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(sWert5, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(" ", Color.DarkGreen, Color.White, New Font("Arial", 8.25!))
                            lvi.SubItems.Add(ZusatzDaten("VSE"), Color.Black, Color.White, New Font("Courier New", 8.25!))

                            dieListview.Items.AddRange(New ListViewItem() {lvi})

                        End If

                    End If

                Next i
                dieListview.EndUpdate()
                'dann das Optimum markieren

                If dieListview.Items.Count >= 1 Then
                    i = VP_VSE_4(1).Optimal

                    If i > 0 Then


                        For i1 = 0 To dieListview.Items.Count - 1
                            sWert1 = dieListview.Items.Item(i1).SubItems(2).Text
                            sWert3 = CType(sWert1, Integer)

                            If CDbl(sWert3) = i Then

                                dieListview.Items.Item(i1).SubItems(5).Text = MDIALOG(8, 12)
                                dieListview.Items.Item(i1).Selected = True

                                If iIndexVSE = -1 Then
                                    ' There is no list 3. List 4 maps to bonnet index 3 and the
                                    ' fourth tab, and list 5 maps to index 4 and the fifth tab.
                                    ' The chosen-valve lookup uses the same mapping for bonnet
                                    ' values "4" and "5".
                                    iIndexVSE = 3
                                    sWert6 = dieListview.Items.Item(i1).SubItems(1).Text
                                    iIndexVSEVENTIL = CType(sWert6, Integer)
                                    sPassmarkerOptimumVSE = VP_VSE_4(sWert3).Passt
                                End If
                                Exit For
                            End If

                            '-----------------------------------------------------------------------------
                        Next
                    End If

                End If

            Else

                '************************************************************
                ' Wenn "O" mit NO bewertetist, macht diese Anfrage keinen Sinn, 
                ' dann Tabseite aus der Auswahl nehmen
                '************************************************************
                TCVSE.TabPages.Remove(VSE_HAUBE_TP4)
                TCVSE.SelectedTab?.Show()

            End If

            '-----------------------------------------------------------------------------

            If Trim(VP_VSE_5(1).Passt) <> "NO" Then

                dieListview = LV_VSE_5

                dieListview.BeginUpdate()
                ' List 5 is the last VSE list and the last one that can set iIndexVSE.
                For i = 1 To UBound(VP_VSE_5)

                    If Trim(VP_VSE_5(i).VentilBez) <> "" Then

                        AuswertenMarkerVSE(VP_VSE_5(i).Passt, "FormMitWertenBelegen", iMarker, sWert1, sWert1)

                        Utility.Utility_ErrPos = "27:FormMitWertenBelegen"
                        iAktivierbar = 0
                        If iMarker = 1 And CB1.Checked = True Then iAktivierbar = -1
                        If iMarker = 3 And CB2.Checked = True Then iAktivierbar = -1
                        If iMarker = 2 And CB3.Checked = True Then iAktivierbar = -1
                        If iMarker = 0 And CB4.Checked = True Then iAktivierbar = -1


                        w = VP_VSE_5(i).VentilBez

                        sWert2 = VP_VSE_5(i).Stueck
                        sWert3 = i

                        UNITGruppe = 7
                        UNITEinheitNeu = 1
                        UNITEinheit = 3
                        UNITWert = VP_VSE_5(i).qmrech

                        If Val(sWert2) > 1 Then
                            UNITWert = UNITWert * Val(sWert2)
                        End If

                        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                        UTILITYFixWert(8, 2, UNITra, "")
                        sWert4 = UNITra & " kg/h"

                        'Anlagenauslastung
                        UNITGruppe = 21
                        UNITEinheitNeu = 2
                        UNITWert = VP_VSE_5(i).qmanutz
                        If Val(sWert2) > 1 Then
                            UNITWert = UNITWert / Val(sWert2)
                        End If

                        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                        UTILITYFixWert(8, 2, UNITra, "")
                        sWert5 = UNITra & " %"

                        If iAktivierbar = -1 Then

                            Dim lvi As New ListViewItem(w, iMarker)
                            lvi.BackColor = Color.Cornsilk
                            lvi.ForeColor = Color.Black
                            lvi.UseItemStyleForSubItems = False

                            If Val(sWert2) > 1 Then
                                lvi.SubItems.Add(sWert2, Color.Black, Color.Yellow, New Font("Courier New", 8.25!))
                            Else
                                lvi.SubItems.Add(sWert2, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            End If
                            lvi.SubItems.Add(sWert3, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(sWert4, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(sWert5, Color.Black, Color.White, New Font("Courier New", 8.25!))
                            lvi.SubItems.Add(" ", Color.DarkGreen, Color.White, New Font("Arial", 8.25!))
                            lvi.SubItems.Add(ZusatzDaten("VSE"), Color.Black, Color.White, New Font("Courier New", 8.25!))

                            dieListview.Items.AddRange(New ListViewItem() {lvi})

                        End If

                    End If

                Next i
                dieListview.EndUpdate()
                'dann das Optimum markieren
                If dieListview.Items.Count >= 1 Then
                    i = VP_VSE_5(1).Optimal
                    If i > 0 Then


                        For i1 = 0 To dieListview.Items.Count - 1
                            sWert1 = dieListview.Items.Item(i1).SubItems(2).Text
                            sWert3 = CType(sWert1, Integer)

                            If CDbl(sWert3) = i Then

                                dieListview.Items.Item(i1).SubItems(5).Text = MDIALOG(8, 12)
                                dieListview.Items.Item(i1).Selected = True

                                If iIndexVSE = -1 Then
                                    iIndexVSE = 4
                                    sWert6 = dieListview.Items.Item(i1).SubItems(1).Text
                                    iIndexVSEVENTIL = CType(sWert6, Integer)
                                    sPassmarkerOptimumVSE = VP_VSE_5(sWert3).Passt
                                End If

                                Exit For
                            End If

                            '-----------------------------------------------------------------------------
                        Next
                    End If

                End If

            Else

                '************************************************************
                ' Wenn "O" mit NO bewertetist, macht diese Anfrage keinen Sinn, 
                ' dann Tabseite aus der Auswahl nehmen
                '************************************************************
                TCVSE.TabPages.Remove(VSE_HAUBE_TP5)
                TCVSE.SelectedTab?.Show()

            End If

            '**************************************************************************************************************

            '**************************************************************************************************************
            '**************************************************************************************************************

            If VP_VSE_0(1).Optimal = 0 Then
                ' VSE messages use prefix 52. Texts 161 to 165 follow the lists 0, 1, 2, 4 and 5.
                Utility.UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Arial", 8)
                RTB1.SelectedText = MDIALOG(8, 52) & MDIALOG(8, 161) & ChrW(13)
                RTB1.Refresh()
            End If

            ' Example: lists 0 and 4 with Optimal 0 and the other three with an optimum add two
            ' lines, built from 52 with 161 and 52 with 164.
            If VP_VSE_1(1).Optimal = 0 Then
                Utility.UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Arial", 8)
                RTB1.SelectedText = MDIALOG(8, 52) & MDIALOG(8, 162) & ChrW(13)
                RTB1.Refresh()
            End If

            If VP_VSE_2(1).Optimal = 0 Then
                Utility.UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Arial", 8)
                RTB1.SelectedText = MDIALOG(8, 52) & MDIALOG(8, 163) & ChrW(13)
                RTB1.Refresh()
            End If

            If VP_VSE_4(1).Optimal = 0 Then
                Utility.UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Arial", 8)
                RTB1.SelectedText = MDIALOG(8, 52) & MDIALOG(8, 164) & ChrW(13)
                RTB1.Refresh()
            End If

            If VP_VSE_5(1).Optimal = 0 Then
                Utility.UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Arial", 8)
                RTB1.SelectedText = MDIALOG(8, 52) & MDIALOG(8, 165) & ChrW(13)
                RTB1.Refresh()
            End If


        Else
            ' Same return-code split as for SDIN, with the VSE prefix.
            If iRCODE = 1 Then
                If iAktiviert = 0 Then
                    Utility.UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                    RTB1.SelectionColor = Color.Black
                    RTB1.SelectionFont = New Font("Arial", 8)
                    RTB1.SelectedText = MDIALOG(8, 52) & MDIALOG(8, 58) & ChrW(13)
                    RTB1.Refresh()
                End If
                If iAktiviert = -1 Then
                    Utility.UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "NO.BMP")
                    RTB1.SelectionColor = Color.Red
                    RTB1.SelectionFont = New Font("Arial", 8)
                    RTB1.SelectedText = MDIALOG(8, 52) & MDIALOG(8, 59) & ChrW(13)
                    RTB1.Refresh()
                End If
            End If
            If iRCODE = 99 Then
                Utility.UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "NO.BMP")
                RTB1.SelectionColor = Color.Red
                RTB1.SelectionFont = New Font("Arial", 8)
                RTB1.SelectedText = MDIALOG(8, 52) & MDIALOG(8, 59) & ChrW(13)
                RTB1.Refresh()
            End If

        End If
        '********************************************************************************************************
        Utility.Utility_ErrPos = "28:FormMitWertenBelegen"

        ' Appended after all series messages, in larger red text, when no valve was confirmed on
        ' the first form.
        If GlobalBufferV4.bau.form1_iVentilGewaehlt_OK = 0 Then

            ' The empty line separates this note from the series messages above. Colour and font
            ' 12 are then set for the note itself.
            RTB1.SelectedText = ChrW(13)
            RTB1.SelectionColor = Color.Red
            RTB1.SelectionFont = New Font("Arial", 12)
            RTB1.SelectedText = MDIALOG(8, 40) & ChrW(13)

        End If

        '********************************************************************************************************

        If iIndexSAPI <> -1 Then
            ' Each of the four blocks below switches TabControl1 to its series when that series
            ' recorded an optimum. They run in the order SAPI, VSE, SDIN, SM, so a later block
            ' overrides an earlier one. If SAPI and SM both have an optimum, SM is left selected.
            ' The marker passes and the previously chosen valve further down can override this
            ' choice again.
            TabControl1.SelectedTab = SAPI_TP
            If iIndexSAPI = 0 Then TCSAPI.SelectedTab = SAPI_HAUBE_TP2
            If iIndexSAPI = 0 Then
                dieListview = LV_SAPI_O
                TCSAPI.SelectedTab = SAPI_HAUBE_TP1
            End If
            If iIndexSAPI = 1 Then
                dieListview = LV_SAPI_C
                TCSAPI.SelectedTab = SAPI_HAUBE_TP2
            End If
            If iIndexSAPI = 2 Then
                dieListview = LV_SAPI_B
                TCSAPI.SelectedTab = SAPI_HAUBE_TP3
            End If
            ' dieListview_Haube remembers the list that gets keyboard focus at the very end. Each
            ' later block replaces it.
            dieListview_Haube = dieListview
            ' The optimum row was already selected when it was marked. This loop only gives it
            ' focus as well, and stops at the first selected row.
            For i = 0 To dieListview.Items.Count - 1
                If dieListview.Items(i).Selected = True Then
                    dieListview.Items(i).Selected = True
                    dieListview.Items(i).Focused = True
                    Exit For
                End If
            Next
        End If

        ' Runs after the SAPI block, so a VSE optimum takes over TabControl1 and dieListview_Haube
        ' from SAPI.
        If iIndexVSE <> -1 Then
            TabControl1.SelectedTab = VSE_TP
            If iIndexVSE = 0 Then TCVSE.SelectedTab = VSE_HAUBE_TP2
            If iIndexVSE = 0 Then
                dieListview = LV_VSE_0
                TCVSE.SelectedTab = VSE_HAUBE_TP1
            End If
            If iIndexVSE = 1 Then
                dieListview = LV_VSE_1
                TCVSE.SelectedTab = VSE_HAUBE_TP2
            End If
            If iIndexVSE = 2 Then
                dieListview = LV_VSE_2
                TCVSE.SelectedTab = VSE_HAUBE_TP3
            End If
            If iIndexVSE = 3 Then
                dieListview = LV_VSE_4
                TCVSE.SelectedTab = VSE_HAUBE_TP4
            End If
            If iIndexVSE = 4 Then
                dieListview = LV_VSE_5
                TCVSE.SelectedTab = VSE_HAUBE_TP5
            End If
            dieListview_Haube = dieListview
            For i = 0 To dieListview.Items.Count - 1
                If dieListview.Items(i).Selected = True Then
                    dieListview.Items(i).Selected = True
                    dieListview.Items(i).Focused = True
                    Exit For
                End If
            Next
        End If

        ' Runs after VSE, so an SDIN optimum wins over SAPI and VSE for the main tab and for the
        ' list that gets focus.
        If iIndexSD <> -1 Then

            ' Index 0 is O on tab page 1, 1 is C on page 2, and 2 is B on page 3.
            TabControl1.SelectedTab = SDIN_TP
            If iIndexSD = 0 Then TCSDIN.SelectedTab = SDIN_HAUBE_TP2
            If iIndexSD = 0 Then
                dieListview = LV_SDIN_O
                TCSDIN.SelectedTab = SDIN_HAUBE_TP1
            End If
            If iIndexSD = 1 Then
                dieListview = LV_SDIN_C
                TCSDIN.SelectedTab = SDIN_HAUBE_TP2
            End If
            If iIndexSD = 2 Then
                dieListview = LV_SDIN_B
                TCSDIN.SelectedTab = SDIN_HAUBE_TP3
            End If
            dieListview_Haube = dieListview
            For i = 0 To dieListview.Items.Count - 1
                If dieListview.Items(i).Selected = True Then
                    dieListview.Items(i).Selected = True
                    dieListview.Items(i).Focused = True
                    Exit For
                End If
            Next
        End If

        ' Runs last of the four, so an SM optimum always decides the tab and the focus list of
        ' this part.
        If iIndexSM <> -1 Then

            ' SM has only two bonnet lists: C on tab page 1 and B on page 2.
            TabControl1.SelectedTab = SM_TP
            If iIndexSM = 0 Then TCSM.SelectedTab = SM_HAUBE_TP2
            If iIndexSM = 0 Then
                dieListview = LV_SM_C
                TCSM.SelectedTab = SM_HAUBE_TP1
            End If
            If iIndexSM = 1 Then
                dieListview = LV_SM_B
                TCSM.SelectedTab = SM_HAUBE_TP2
            End If
            dieListview_Haube = dieListview
            For i = 0 To dieListview.Items.Count - 1
                If dieListview.Items(i).Selected = True Then
                    dieListview.Items(i).Selected = True
                    dieListview.Items(i).Focused = True
                    Exit For
                End If
            Next
        End If

        '-----------------------------------------------------------------------------
        go = 0
        ' Second pass over the recorded optima. Each iIndex…VENTIL holds the piece count read from
        ' column 1 of the optimum row, so a value of 1 means that optimum needs a single valve.
        ' The first series, in the order SAPI, SDIN, VSE, SM, whose optimum has marker "FFF" and a
        ' count of 1 gets the tab. go = -1 then stops every later check, including the "FTF" pass.
        ' This order differs from the block order above, so it decides whenever it matches.
        If go = 0 Then
            ' Worked case: SAPI optimum with marker "FTF" and count 1, and SM optimum "FFF" with
            ' count 1. This pass passes over SAPI, finds nothing for SDIN and VSE, and selects the
            ' SM tab. The FTF pass then does not run, so SAPI is not chosen.
            If iIndexSAPI <> -1 Then
                If sPassmarkerOptimumSAPI = "FFF" Then
                    ' A count of 1 is required. An optimum that needs two or more valves never
                    ' qualifies, even with marker "FFF".
                    If iIndexSAPIVENTIL = 1 Then
                        go = -1
                        TabControl1.SelectedTab = SAPI_TP
                    End If
                End If
            End If
        End If
        If go = 0 Then
            If iIndexSD <> -1 Then
                If sPassmarkerOptimumSD = "FFF" Then
                    If iIndexSDVENTIL = 1 Then
                        go = -1
                        TabControl1.SelectedTab = SDIN_TP
                    End If
                End If
            End If
        End If
        ' VSE is checked third in the marker passes, although its tab block ran second above.
        If go = 0 Then
            If iIndexVSE <> -1 Then
                If sPassmarkerOptimumVSE = "FFF" Then
                    If iIndexVSEVENTIL = 1 Then
                        go = -1
                        TabControl1.SelectedTab = VSE_TP
                    End If
                End If
            End If
        End If
        ' SM is checked last here, so it wins only when SAPI, SDIN and VSE did not qualify.
        If go = 0 Then
            If iIndexSM <> -1 Then
                If sPassmarkerOptimumSM = "FFF" Then
                    If iIndexSMVENTIL = 1 Then
                        go = -1
                        TabControl1.SelectedTab = SM_TP
                    End If
                End If
            End If
        End If
        '-----------------------------------------------------------------------------
        If go = 0 Then
            ' Reached only when no series qualified with "FFF". The same order and the same
            ' single-valve rule apply to marker "FTF". If neither pass matches, the tab chosen by
            ' the blocks above stays selected.
            If iIndexSAPI <> -1 Then
                ' Worked case: SAPI "FTF" with count 1 and SDIN "FTF" with count 1, and no "FFF"
                ' anywhere. SAPI is checked first and gets the tab.
                If sPassmarkerOptimumSAPI = "FTF" Then
                    If iIndexSAPIVENTIL = 1 Then
                        go = -1
                        TabControl1.SelectedTab = SAPI_TP
                    End If
                End If
            End If
        End If
        If go = 0 Then
            If iIndexSD <> -1 Then
                If sPassmarkerOptimumSD = "FTF" Then
                    If iIndexSDVENTIL = 1 Then
                        go = -1
                        TabControl1.SelectedTab = SDIN_TP
                    End If
                End If
            End If
        End If
        If go = 0 Then
            If iIndexVSE <> -1 Then
                If sPassmarkerOptimumVSE = "FTF" Then
                    If iIndexVSEVENTIL = 1 Then
                        go = -1
                        TabControl1.SelectedTab = VSE_TP
                    End If

                End If
            End If
        End If
        If go = 0 Then
            If iIndexSM <> -1 Then
                If sPassmarkerOptimumSM = "FTF" Then
                    If iIndexSMVENTIL = 1 Then
                        go = -1
                        TabControl1.SelectedTab = SM_TP
                    End If
                End If
            End If
        End If


        '-----------------------------------------------------------------------------

        If GlobalBufferV4.bau.form1_iVentilGewaehlt_OK = -1 Then
            ' With a previously chosen valve, this part overrides every tab choice made above.
            ' From here on go is reused as the bonnet tab index of the chosen valve, not as the
            ' stop flag of the marker passes.
            iGefunden = 0
            ' SAPI and SDIN bonnets are the letters O, C and B. VSE uses the digits 0, 1, 2, 4 and
            ' 5, and SM only C and B. The letter or digit picks the list, the tab page and the
            ' sHaube passed to the evaluation.
            If GlobalBufferV4.bau.form1_VentilSerieIntern = "SAPI" Then
                ' The series tab is selected before the search, so it stays selected even when no
                ' row matches.
                TabControl1.SelectedTab = SAPI_TP
                ' form1_VentilHaube has to be O, C or B here. The letter decides the list, the
                ' sHaube value and the tab index together.
                If GlobalBufferV4.bau.form1_VentilHaube = "O" Then
                    dieListview = LV_SAPI_O
                    sHaube = "O"
                    go = 0
                End If
                If GlobalBufferV4.bau.form1_VentilHaube = "C" Then
                    dieListview = LV_SAPI_C
                    sHaube = "C"
                    go = 1
                End If
                If GlobalBufferV4.bau.form1_VentilHaube = "B" Then
                    dieListview = LV_SAPI_B
                    sHaube = "B"
                    go = 2
                End If
                ' Set before searching, so the chosen list receives focus at the end even when the
                ' row is not found.
                dieListview_Haube = dieListview
                ' Any exception in the search ends it with iGefunden still 0, so the not-found
                ' message below appears instead of an error.
                Try
                    ' Searches the displayed rows only. With all filters switched on near the top,
                    ' a SAPI row is missing only if its entry has a blank name or a marker outside
                    ' 0 to 3.
                    For i = 0 To dieListview.Items.Count - 1

                        sWert1 = dieListview.Items.Item(i).SubItems(2).Text
                        sWert3 = CType(sWert1, Integer)

                        ' Rows are matched by the hidden array index, not by position.
                        ' form1_VentilPos must therefore be an array index of the same series and
                        ' bonnet list.
                        If sWert3 = GlobalBufferV4.bau.form1_VentilPos Then
                            ' A successful find adds an empty line and then text 46 in dark green
                            ' Arial 8.
                            RTB1.SelectedText = ChrW(13)
                            RTB1.SelectionColor = Color.DarkGreen
                            RTB1.SelectionFont = New Font("Arial", 8)
                            RTB1.SelectedText = MDIALOG(8, 46) & ChrW(13)
                            ' go, set with the bonnet letter above, picks the matching bonnet
                            ' page: 0 the first, 1 the second and 2 the third.
                            If go = 0 Then TCSAPI.SelectedTab = SAPI_HAUBE_TP1
                            If go = 1 Then TCSAPI.SelectedTab = SAPI_HAUBE_TP2
                            If go = 2 Then TCSAPI.SelectedTab = SAPI_HAUBE_TP3
                            ' Scrolling to the last row first makes the following EnsureVisible(i)
                            ' scroll upward. This places the chosen row near the top of the view
                            ' rather than at the bottom edge.
                            dieListview.EnsureVisible(dieListview.Items.Count - 1)
                            dieListview.Items.Item(i).Selected = True
                            dieListview.Items.Item(i).Focused = True
                            dieListview.EnsureVisible(i)

                            'Wert auswerten
                            AuswertenSAPI(sHaube, sWert3)
                            ' Setting iGefunden suppresses the not-found message. The series
                            ' checks are not exclusive, but only one internal series name can
                            ' match.
                            iGefunden = -1
                            Exit For
                        End If
                    Next i
                Catch ex As Exception
                End Try
            End If

            ' Same lookup as for SAPI, on the SDIN lists and tab pages.
            If GlobalBufferV4.bau.form1_VentilSerieIntern = "SDIN" Then
                TabControl1.SelectedTab = SDIN_TP

                If GlobalBufferV4.bau.form1_VentilHaube = "O" Then
                    dieListview = LV_SDIN_O
                    sHaube = "O"
                    go = 0
                End If
                If GlobalBufferV4.bau.form1_VentilHaube = "C" Then
                    dieListview = LV_SDIN_C
                    sHaube = "C"
                    go = 1
                End If
                If GlobalBufferV4.bau.form1_VentilHaube = "B" Then
                    dieListview = LV_SDIN_B
                    sHaube = "B"
                    go = 2
                End If
                dieListview_Haube = dieListview
                Try
                    ' For SDIN, the Ausfuehrung filters also hide rows. An entry whose code is
                    ' excluded from the chosen list cannot be found there, even with all
                    ' checkboxes on.
                    For i = 0 To dieListview.Items.Count - 1

                        sWert1 = dieListview.Items.Item(i).SubItems(2).Text
                        sWert3 = CType(sWert1, Integer)

                        If sWert3 = GlobalBufferV4.bau.form1_VentilPos Then
                            RTB1.SelectedText = ChrW(13)
                            RTB1.SelectionColor = Color.DarkGreen
                            RTB1.SelectionFont = New Font("Arial", 8)
                            RTB1.SelectedText = MDIALOG(8, 46) & ChrW(13)
                            ' The SDIN bonnet pages follow the same order as SAPI: O first, C
                            ' second, B third.
                            If go = 0 Then TCSDIN.SelectedTab = SDIN_HAUBE_TP1
                            If go = 1 Then TCSDIN.SelectedTab = SDIN_HAUBE_TP2
                            If go = 2 Then TCSDIN.SelectedTab = SDIN_HAUBE_TP3
                            dieListview.EnsureVisible(dieListview.Items.Count - 1)
                            dieListview.Items.Item(i).Selected = True
                            dieListview.Items.Item(i).Focused = True
                            dieListview.EnsureVisible(i)

                            'Wert auswerten
                            AuswertenSDIN(sHaube, sWert3)
                            iGefunden = -1
                            Exit For
                        End If
                    Next i
                Catch ex As Exception
                End Try

            End If
            ' VSE bonnets are digits. "0" to "5" without "3" select the five lists and tab pages 1
            ' to 5.
            If GlobalBufferV4.bau.form1_VentilSerieIntern = "VSE" Then
                TabControl1.SelectedTab = VSE_TP
                If GlobalBufferV4.bau.form1_VentilHaube = "0" Then
                    dieListview = LV_VSE_0
                    sHaube = "0"
                    go = 0
                End If
                If GlobalBufferV4.bau.form1_VentilHaube = "1" Then
                    dieListview = LV_VSE_1
                    sHaube = "1"
                    go = 1
                End If
                If GlobalBufferV4.bau.form1_VentilHaube = "2" Then
                    dieListview = LV_VSE_2
                    sHaube = "2"
                    go = 2
                End If
                ' The digits map to tab positions, not to themselves: "4" gives go = 3 and the
                ' fourth page, and "5" gives go = 4 and the fifth.
                If GlobalBufferV4.bau.form1_VentilHaube = "4" Then
                    dieListview = LV_VSE_4
                    sHaube = "4"
                    go = 3
                End If
                If GlobalBufferV4.bau.form1_VentilHaube = "5" Then
                    dieListview = LV_VSE_5
                    sHaube = "5"
                    go = 4
                End If
                dieListview_Haube = dieListview

                Try
                    For i = 0 To dieListview.Items.Count - 1

                        sWert1 = dieListview.Items.Item(i).SubItems(2).Text
                        sWert3 = CType(sWert1, Integer)

                        If sWert3 = GlobalBufferV4.bau.form1_VentilPos Then
                            RTB1.SelectedText = ChrW(13)
                            RTB1.SelectionColor = Color.DarkGreen
                            RTB1.SelectionFont = New Font("Arial", 8)
                            RTB1.SelectedText = MDIALOG(8, 46) & ChrW(13)
                            If go = 0 Then TCVSE.SelectedTab = VSE_HAUBE_TP1
                            If go = 1 Then TCVSE.SelectedTab = VSE_HAUBE_TP2
                            If go = 2 Then TCVSE.SelectedTab = VSE_HAUBE_TP3
                            If go = 3 Then TCVSE.SelectedTab = VSE_HAUBE_TP4
                            If go = 4 Then TCVSE.SelectedTab = VSE_HAUBE_TP5
                            dieListview.EnsureVisible(dieListview.Items.Count - 1)
                            dieListview.Items.Item(i).Selected = True
                            dieListview.Items.Item(i).Focused = True
                            dieListview.EnsureVisible(i)

                            'Wert auswerten
                            AuswertenVSE(sHaube, sWert3)
                            iGefunden = -1
                            Exit For
                        End If
                    Next i
                Catch ex As Exception
                End Try
            End If
            ' Matches any internal series name beginning with SM, not only "SM" itself.
            If Mid(GlobalBufferV4.bau.form1_VentilSerieIntern, 1, 2) = "SM" Then
                ' SM rows also need VentilMoeglich, so an SM entry without it has no row and
                ' cannot be found here.
                TabControl1.SelectedTab = SM_TP

                ' Only C and B are recognised for SM; C maps to the first bonnet page and B to the
                ' second.
                If GlobalBufferV4.bau.form1_VentilHaube = "C" Then
                    dieListview = LV_SM_C
                    sHaube = "C"
                    go = 0
                End If
                If GlobalBufferV4.bau.form1_VentilHaube = "B" Then
                    dieListview = LV_SM_B
                    sHaube = "B"
                    go = 1
                End If
                dieListview_Haube = dieListview

                Try
                    For i = 0 To dieListview.Items.Count - 1

                        sWert1 = dieListview.Items.Item(i).SubItems(2).Text
                        sWert3 = CType(sWert1, Integer)

                        If sWert3 = GlobalBufferV4.bau.form1_VentilPos Then
                            RTB1.SelectedText = ChrW(13)
                            RTB1.SelectionColor = Color.DarkGreen
                            RTB1.SelectionFont = New Font("Arial", 8)
                            RTB1.SelectedText = MDIALOG(8, 46) & ChrW(13)
                            If go = 0 Then TCSM.SelectedTab = SM_HAUBE_TP1
                            If go = 1 Then TCSM.SelectedTab = SM_HAUBE_TP2
                            dieListview.EnsureVisible(dieListview.Items.Count - 1)
                            dieListview.Items.Item(i).Selected = True
                            dieListview.Items.Item(i).Focused = True
                            dieListview.EnsureVisible(i)

                            'Wert auswerten
                            AuswertenSM(sHaube, sWert3)
                            iGefunden = -1
                            Exit For
                        End If
                    Next i
                Catch ex As Exception
                End Try
            End If
            ' The chosen valve was not found in its expected list. A note and the label text of
            ' the chosen valve are appended instead.
            If iGefunden = 0 Then

                ' The not-found note is text 26 in blue Arial 10, followed on its own line by the
                ' label text in black Arial 12.
                RTB1.SelectedText = ChrW(13)
                RTB1.SelectionColor = Color.Blue
                RTB1.SelectionFont = New Font("Arial", 10)
                RTB1.SelectedText = MDIALOG(8, 26) & ChrW(13)
                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Arial", 12)
                ' LabelVentilBez belongs to this form, and its current text is written into the
                ' box as it stands.
                RTB1.SelectedText = LabelVentilBez.Text & ChrW(13)

            End If
        End If

        ' Skipped series lose their tab only here, after every tab selection above.
        If Global_zuBerechnenSM = 0 Then TabControl1.TabPages.Remove(SM_TP)
        ' Worked case: assortment 6 sets the SAPI, SDIN and VSE flags to 0, so those three tabs
        ' are removed and only SM stays. Nothing in this method adds a removed tab back on a later
        ' call.
        If Global_zuBerechnenSD = 0 Then TabControl1.TabPages.Remove(SDIN_TP)
        If Global_zuBerechnenS = 0 Then TabControl1.TabPages.Remove(SAPI_TP)
        If Global_zuBerechnenVSE = 0 Then TabControl1.TabPages.Remove(VSE_TP)

        ' From here on, calls reuse the result arrays and skip the calculators. A new full
        ' calculation needs Global_NeuRechnen = 0 again before the call.
        Global_NeuRechnen = -1

        '-----------------------------------------------------------------------------

        RTB1.ReadOnly = True
        ' The caret sits after the last appended text, so this scrolls the message box to its end.
        RTB1.ScrollToCaret()

        Try
            ' dieListview_Haube is still Nothing when no optimum was marked and no chosen valve
            ' was searched. The empty Catch covers that case.
            dieListview_Haube.Select()

        Catch
        End Try

        ' With debug logging off, the calculator log files of every series are deleted after
        ' display. This includes SEP and cross-section files that this method does not write
        ' itself. Each file is checked first because Kill raises an error when no file matches.
        If Utility_DebugLog = 0 Then
            ' The VSE set covers the trace written above and four further logs of the same series.
            sALT = Global_VSE_AlleBerechnen
            If UTILITYFindeDatei(sALT, "") = True Then
                Kill(sALT)
            End If
            sALT = Global_VSE_Berechnen2
            If UTILITYFindeDatei(sALT, "") = True Then
                Kill(sALT)
            End If
            sALT = Global_VSE_Berechnen3
            If UTILITYFindeDatei(sALT, "") = True Then
                Kill(sALT)
            End If
            sALT = Global_VSE_Berechnen3QausHub
            If UTILITYFindeDatei(sALT, "") = True Then
                Kill(sALT)
            End If
            sALT = Global_VSE_Berechnen3MinMaxHub
            If UTILITYFindeDatei(sALT, "") = True Then
                Kill(sALT)
            End If
            '------------------------------------------------------------------------------
            sALT = Global_SM_AlleBerechnen
            ' The same five log kinds are deleted for SM.
            If UTILITYFindeDatei(sALT, "") = True Then
                Kill(sALT)
            End If
            sALT = Global_SM_Berechnen2
            If UTILITYFindeDatei(sALT, "") = True Then
                Kill(sALT)
            End If
            sALT = Global_SM_Berechnen3
            If UTILITYFindeDatei(sALT, "") = True Then
                Kill(sALT)
            End If
            sALT = Global_SM_Berechnen3QausHub
            If UTILITYFindeDatei(sALT, "") = True Then
                Kill(sALT)
            End If
            sALT = Global_SM_Berechnen3MinMaxHub
            If UTILITYFindeDatei(sALT, "") = True Then
                Kill(sALT)
            End If
            '------------------------------------------------------------------------------

            sALT = Global_SD_AlleBerechnen
            ' The same five log kinds are deleted for SDIN.
            If UTILITYFindeDatei(sALT, "") = True Then
                Kill(sALT)
            End If
            sALT = Global_SD_Berechnen2
            If UTILITYFindeDatei(sALT, "") = True Then
                Kill(sALT)
            End If
            sALT = Global_SD_Berechnen3
            If UTILITYFindeDatei(sALT, "") = True Then
                Kill(sALT)
            End If
            sALT = Global_SD_Berechnen3QausHub
            If UTILITYFindeDatei(sALT, "") = True Then
                Kill(sALT)
            End If
            sALT = Global_SD_Berechnen3MinMaxHub
            If UTILITYFindeDatei(sALT, "") = True Then
                Kill(sALT)
            End If
            '------------------------------------------------------------------------------
            sALT = Global_S_AlleBerechnen
            ' The same five log kinds are deleted for the S series used by SAPI.
            If UTILITYFindeDatei(sALT, "") = True Then
                Kill(sALT)
            End If
            sALT = Global_S_Berechnen2
            If UTILITYFindeDatei(sALT, "") = True Then
                Kill(sALT)
            End If
            sALT = Global_S_Berechnen3
            If UTILITYFindeDatei(sALT, "") = True Then
                Kill(sALT)
            End If
            sALT = Global_S_Berechnen3QausHub
            If UTILITYFindeDatei(sALT, "") = True Then
                Kill(sALT)
            End If
            sALT = Global_S_Berechnen3MinMaxHub
            If UTILITYFindeDatei(sALT, "") = True Then
                Kill(sALT)
            End If
            '------------------------------------------------------------------------------

            sALT = Global_SEP_AlleBerechnen
            ' SEP logs are deleted as well, although no SEP calculation runs in this method.
            If UTILITYFindeDatei(sALT, "") = True Then
                Kill(sALT)
            End If
            sALT = Global_SEP_Berechnen2
            If UTILITYFindeDatei(sALT, "") = True Then
                Kill(sALT)
            End If
            sALT = Global_SEP_Berechnen3
            If UTILITYFindeDatei(sALT, "") = True Then
                Kill(sALT)
            End If
            sALT = Global_SEP_Berechnen3QausHub
            If UTILITYFindeDatei(sALT, "") = True Then
                Kill(sALT)
            End If
            sALT = Global_SEP_Berechnen3MinMaxHub
            If UTILITYFindeDatei(sALT, "") = True Then
                Kill(sALT)
            End If
            '-----------------------------------------------------------------------------
            sALT = Global_QuerschnittBerechnen
            ' The cross-section log is the last file in the cleanup.
            If UTILITYFindeDatei(sALT, "") = True Then
                Kill(sALT)
            End If
        End If
        '-----------------------------------------------------------------------------

        Utility.Utility_ErrPos = "99:FormMitWertenBelegen"

        '-----------------------------------------------------------------------------

        Return bTest

    End Function

End Class
