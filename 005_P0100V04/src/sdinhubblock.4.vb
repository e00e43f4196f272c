' Takes a lift value from the shared bau state and runs SDBerechnen in mode 6, which by its own
' debug text means lift in and calculated mass and volume flow out. It then shows the flow in the
' user's unit and copies every result into bau's form27 and Geometrie fields, where other code
' reads them. After that it builds a report in RTB1 and, for some rule sets, warns when the lift
' is below 30 percent of the maximum. The form's controls and the bau fields are shared state: bau
' must hold the mode, the activation flag and the unit choices before the call. The report text
' depends on the fields written earlier in the same run.
Imports System.IO

Partial Public Class sdinhubblock
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' woher names the caller and only goes into SD_Info(0), so SDBerechnen can log where the
    ''' request came from. Control either runs straight through or jumps to ENDESUB, so the Finally
    ''' block always restores the cursor and closes the trace listener.
    ''' </summary>
    Private Sub SDIN_Berechnen3QausHub(ByVal woher As String)
        Dim eingabe01 As Single
        Dim eingabe02 As Single
        Dim eingabe03 As Single
        Dim peigengegendruckStatus As Integer
        Dim eingabe04 As Single
        Dim eingabe05 As Single
        Dim eingabe06 As Single
        Dim eingabe07 As Single
        Dim eingabe08 As Single
        Dim eingabe09 As Single
        Dim eingabe10 As Single
        Dim eingabe11 As Single
        Dim eingabe12 As Single
        Dim eingabe13 As Single
        Dim eingabe14 As Single
        Dim eingabe15 As Single
        Dim eingabe16 As Single
        Dim eingabe17 As Single
        Dim eingabe18 As Single
        Dim eingabe19 As Single
        Dim eingabe20 As Single
        Dim eingabe21 As Single
        Dim eingabe22 As Single
        Dim eingabe23 As Single
        Dim eingabe24 As Single
        Dim eingabe25 As Single
        Dim eingabe26 As Single
        Dim eingabe27 As Single
        Dim eingabe28 As Single
        Dim eingabe29 As Single
        Dim eingabe30 As Single
        Dim eingabe31 As Single
        Dim eingabe32 As Single
        Dim eingabe33 As Single
        Dim eingabe34 As Single
        Dim eingabe35 As Single
        Dim eingabe36 As Single
        Dim eingabe37 As Single
        Dim eingabe38 As Single
        Dim ergebnisStatus As Integer
        Dim hubblockWert As Single
        Dim vorhQuerschnitt As Single
        Dim erfQuerschnitt As Single
        Dim dnEintrittM As Single
        Dim dnAustrittM As Single
        Dim dnEintrittZ As Single
        Dim dnAustrittZ As Single
        Dim flanschEintritt As Single
        Dim flanschAustritt As Single
        Dim baumassA As Single
        Dim baumassAs As Single
        Dim baumassB As Single
        Dim baumassC As Single
        Dim baumassS As Single
        Dim masseKg As Single
        Dim rechnMassenstrom As Single
        Dim rechnVolumenstrom As Single
        Dim rechnAlphawert As Single
        Dim wirklMassenstrom As Single
        Dim wirklVolumenstrom As Single
        Dim wirklAlphawert As Single
        Dim ueberdruckEintritt As Single
        Dim maxZetaEintritt As Single
        Dim maxLeDeEintritt As Single
        Dim maxLeEintritt As Single
        Dim ueberdruckAustritt As Single
        Dim reaktionskEintritt As Single
        Dim reaktionskAustritt As Single
        Dim lwaa As Single
        Dim lpaa As Single
        Dim lwi As Single
        Dim lwi500 As Single
        Dim lwi1000 As Single
        Dim lwi2000 As Single
        Dim lwi4000 As Single
        Dim lwi8000 As Single
        Dim lwa500 As Single
        Dim lwa1000 As Single
        Dim lwa2000 As Single
        Dim lwa4000 As Single
        Dim lwa8000 As Single
        Dim lwaa500 As Single
        Dim lwaa1000 As Single
        Dim lwaa2000 As Single
        Dim lwaa4000 As Single
        Dim lwaa8000 As Single
        Dim lp30 As Single
        Dim lp1 As Single
        Dim pwl As Single
        Dim pslr As Single
        Dim druckverlEintrittB As Single
        Dim druckverlEintrittP As Single
        Dim tEintrittSattdampf As Single
        Dim zetaEintritt As Single
        Dim zetaAustritt As Single
        Dim ta As Single
        Dim formel As Single
        Dim reserve1 As Single
        Dim reserve2 As Single
        Dim pamaxB20 As Single
        Dim eingabe39 As Single
        Dim eingabe40 As Single
        Dim eingabe41 As Single
        Dim eingabe42 As Single
        Dim f01 As Single
        Dim f02 As Single
        Dim f03 As Single
        Dim f04 As Single
        Dim f05 As Single
        Dim f06 As Single
        Dim f07 As Single
        Dim f08 As Single
        Dim f09 As Single
        Dim f10 As Single
        Dim f11 As Single
        Dim f12 As Single
        Dim f13 As Single
        Dim f14 As Single
        Dim f15 As Single
        Dim f16 As Single
        Dim f17 As Single
        Dim f18 As Single
        Dim f19 As Single
        Dim f20 As Single
        Dim querschnittA0apiZoll As Single
        Dim querschnittA0istZoll As Single
        Dim lp30At As Single
        Dim lp1At As Single

        Dim cursor1 As Cursor
        Dim bemerkung1 As String = ""
        Dim aDN As String = ""

        Dim Rcode As Integer
        Dim grmassestr As Single
        Dim rechn1 As Single
        Dim rechn2 As Single
        Dim HubblockStr As Single

        Dim f650Bereich As String = ""
        Dim f650Formel89 As String = ""
        Dim f650Status As Integer = 0
        ' Utility_ErrPos is updated at each stage, from 00 to 99, so an error raised in a later
        ' call can be traced to the part of this method that was running.
        Utility.Utility_ErrPos = "00:SDIN_Berechnen3QausHub"
        Dim myWriter As TextWriterTraceListener = Nothing
        Dim debugDatei As String = ""
        ' If the trace file cannot be created, the empty Catch leaves myWriter as Nothing. The
        ' calculation still runs, and later debug calls get Nothing as their writer.
        Try
            debugDatei = Global_SD_Berechnen3QausHub
            myWriter = New TextWriterTraceListener(File.CreateText(debugDatei))
            Debug.Listeners.Add(myWriter)
        Catch eDEBUG As Exception
        End Try

        Utility.Utility_ErrPos = "01:SDIN_Berechnen3QausHub"
        ' The previous cursor is saved here and put back in the Finally block, so the wait cursor
        ' is cleared even when SDBerechnen or a conversion throws.
        cursor1 = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        Try
        ' RTB1 is cleared and unlocked so the report can be written through SelectedText. It is
        ' locked again at ENDESUB.
        RTB1.Clear()
        RTB1.ReadOnly = False

        ' Both labels are reset to the same literal before any calculation. A run that stops early
        ' therefore never leaves a flow from an earlier run on screen.
        LabelQM.Text = "3E33"
        LabelQV.Text = "3E33"

        ' form27_m_oder_v selects the input slot: 1 uses form27_werte1(2) and reports mass flow, 2
        ' uses form27_werte1(3) and reports volume flow. Any other value leaves hubblockWert at 0
        ' and skips both display blocks below.
        If bau.form27_m_oder_v = 1 Then hubblockWert = bau.form27_werte1(2)
        If bau.form27_m_oder_v = 2 Then hubblockWert = bau.form27_werte1(3)

        ' The OK flag is cleared first and set to -1 only after SDBerechnen succeeds and its
        ' results are stored. An early exit therefore always leaves it at 0.
        bau.form1_iHubblock_OK = 0
        ' With the lift restriction switched off (0), no calculation is done. The method only
        ' locks the text box and cleans up.
        If bau.form2_HubblockAktiviert = 0 Then
            GoTo ENDESUB
        End If

        Utility.Utility_ErrPos = "02:SDIN_Berechnen3QausHub"
        ' Fills eingabe01 to eingabe42 with the prepared input values that are passed on to
        ' SDBerechnen below.
        AlleWerteAufbereiten("SDIN_Berechnen3QausHub", eingabe01, eingabe02, eingabe03, eingabe04, eingabe05, eingabe06, eingabe07, eingabe08, eingabe09, eingabe10, eingabe11, eingabe12, eingabe13, eingabe14, eingabe15, eingabe16, eingabe17, eingabe18, eingabe19, eingabe20, eingabe21, eingabe22, eingabe23, eingabe24, eingabe25, eingabe26, eingabe27, eingabe28, eingabe29, eingabe30, eingabe31, eingabe32, eingabe33, eingabe34, eingabe35, eingabe36, eingabe37, eingabe38, eingabe39, eingabe40, eingabe41, eingabe42)

        Dim was As Integer
        Dim was1 As Integer
        Dim HubblockStrInMM As Integer

        ' was = 6 selects the calculation mode, as the debug banner states. HubblockStrInMM = -1
        ' is passed along with the lift value HubblockStr.
        was = 6
        was1 = 0
        HubblockStr = hubblockWert
        HubblockStrInMM = -1

        Utility.UTILITYDebugAusgabe(myWriter, "**********************************************************", 0, 0, 0)
        Utility.UTILITYDebugAusgabe(myWriter, "Form19.SDIN_Berechnen3QausHub", 0, 0, 0)
        Utility.UTILITYDebugAusgabe(myWriter, "was = 6 = eingabe ist hub , rückgabe ist qmrech und qvrech", 0, 0, 0)
        Utility.UTILITYDebugAusgabe(myWriter, "**********************************************************", 0, 0, 0)

        Utility.Utility_ErrPos = "03:SDIN_Berechnen3QausHub"
        ' SD_Info carries the caller's name and the current stage text into SDBerechnen. The same
        ' stage text is also written to the shared SDIN debug writer.
        SD_Info(0) = woher
        SD_Info(1) = Utility.Utility_ErrPos & " | Form19.SDIN_Berechnen3QausHub | was = 6 = eingabe ist hub , rückgabe ist qmrech und qvrech"
        Utility.UTILITYDebugAusgabe(Utility.Utility_myWriter_SDIN, SD_Info(1), 1, 1, 0)
        ' SDBerechnen fills every result variable after the input list: flows, cross sections,
        ' pipe and flange sizes, dimensions, mass, pressures, reaction forces, sound levels, zeta
        ' values and the f01 to f20 and f650 values. HubblockStr is also in the list, and its
        ' value after this call is the one stored as form27_HubblockInMM.
        Rcode = SDBerechnen(myWriter, SD_Info, was, was1, bau.form2_ZetaAktiviert, bau.form2_SchallAktiviert, bau.form2_schallnorm, bau.form2_schallnorm1, bau.form2_schallnorm2, bau.form2_schallnorm3, bau.form1_iSortiment, bau.form2_iregelwerk, bau.form2_imedium,
                            HubblockStrInMM, eingabe37, eingabe38, HubblockStr, bau.form2_u_visco, eingabe39, eingabe40, eingabe41, eingabe42, eingabe01, eingabe02, eingabe03, eingabe04, eingabe05, eingabe06, eingabe07, eingabe08, eingabe09, eingabe10, eingabe11, eingabe12, eingabe13, eingabe14, eingabe15, eingabe16, eingabe17, eingabe18, eingabe19, eingabe20, eingabe21, eingabe22, eingabe23, eingabe24, eingabe25, eingabe26, eingabe27, eingabe28, eingabe29, eingabe30, eingabe31, eingabe32, eingabe33, eingabe34, eingabe35, eingabe36, bau.form28_bmethode, bau.form28_bmethodewas, bau.form1_VentilMenge, bau.form1_VentilHaube, bau.form1_VentilDS, bau.form1_VentilSKB,
                            bau.form1_Ventiliwahl, bau.form1_Ventilifeld, ergebnisStatus, peigengegendruckStatus, querschnittA0apiZoll, querschnittA0istZoll, rechnMassenstrom, rechnVolumenstrom, vorhQuerschnitt, erfQuerschnitt, dnEintrittM, dnAustrittM, dnEintrittZ, dnAustrittZ, flanschEintritt, flanschAustritt, baumassA, baumassAs, baumassB, baumassC, baumassS, masseKg, rechnAlphawert, wirklMassenstrom, wirklVolumenstrom, wirklAlphawert, ueberdruckEintritt, maxZetaEintritt, maxLeDeEintritt, maxLeEintritt, ueberdruckAustritt, reaktionskEintritt, reaktionskAustritt, lwaa, lpaa, lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000, lwa500, lwa1000, lwa2000, lwa4000, lwa8000, lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000,
                            lp30, lp1, pwl, pslr, druckverlEintrittB, druckverlEintrittP, tEintrittSattdampf, zetaEintritt, zetaAustritt, ta, formel, reserve1, reserve2, pamaxB20, f01, f02, f03, f04, f05, f06, f07, f08, f09, f10, f11, f12, f13, f14, f15, f16, f17, f18, f19, f20, f650Bereich, f650Formel89, f650Status, lp30At, lp1At)
        ' A return code of 1 stops processing. None of the results are copied into bau, and the OK
        ' flag stays 0.
        If Rcode = 1 Then GoTo ENDESUB

        Utility.Utility_ErrPos = "04:SDIN_Berechnen3QausHub"
        grmassestr = bau.form2_molmasse
        rechn1 = bau.form2_MolaresNormvolumen
        rechn2 = bau.form2_bez_rho_gas


        ' Mass-flow mode converts rechnMassenstrom from unit 1 into the user's unit
        ' bau.form2_u_massenstrom. Unit group 16 applies when form2_imedium is 1, otherwise group
        ' 7.
        If bau.form27_m_oder_v = 1 Then
            'durchfluss
            'menge in normvolumenstrom pressen!
            If bau.form2_imedium = 1 Then
                UNITGruppe = 16
            Else
                UNITGruppe = 7
            End If
            UNITEinheit = 1
            UNITEinheitNeu = bau.form2_u_massenstrom
            UNITWert = rechnMassenstrom
            ' MDEF marks a missing result. In that case the label and the unit text are left blank
            ' instead of being converted.
            If UNITWert <> MDEF Then
                If bau.form2_imedium = 1 Then
                    ' For medium 1 the conversion also receives the molar mass, the molar standard
                    ' volume, the relative gas density and eingabe13 and eingabe14, because
                    ' conversion in group 16 takes these extra quantities.
                    UNITRcode = UnitUmrechnen1("Form19.04:SDIN_Berechnen3QausHub", UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis, grmassestr, rechn1, rechn2, eingabe13, eingabe14)
                Else
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                End If
                ' UnitAufbereiten formats the converted value with the user's decimal setting into
                ' UNITra1, and UnitBestimmenText supplies the unit name in UNITText1. Both are
                ' used again in the closing report line.
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra1, 0)
                Call UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText1, "")
            Else
                UNITra1 = ""
                UNITText1 = ""
            End If
            ' aDN first holds a dialog text for the chosen mode and is then handed to the flange
            ' routine below.
            aDN = MDIALOG(27, 24)
            LabelQM.Text = UNITra1
            LabelQV.Text = "3E33"
        End If

        Utility.Utility_ErrPos = "05:SDIN_Berechnen3QausHub"
        ' Volume-flow mode does the same in unit group 8 with the user's volume-flow unit. It
        ' always uses plain UnitUmrechnen, whatever the medium.
        If bau.form27_m_oder_v = 2 Then
            UNITGruppe = 8
            UNITEinheit = 1
            UNITEinheitNeu = bau.form2_u_volumenstrom
            UNITWert = rechnVolumenstrom
            If UNITWert <> MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra1, 0)
                Call UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText1, "")
            Else
                UNITra1 = ""
                UNITText1 = ""
            End If
            aDN = MDIALOG(27, 25)
            LabelQV.Text = UNITra1
            LabelQM.Text = "3E33"

        End If

        Utility.Utility_ErrPos = "06:SDIN_Berechnen3QausHub"

        ' Copies every SDBerechnen output into bau's form27 fields, so forms and reports outside
        ' this method can read the latest calculation.
        bau.form27_vorh_querschnitt_a0api_zoll = querschnittA0apiZoll
        bau.form27_vorh_querschnitt_a0ist_zoll = querschnittA0istZoll
        bau.form27_peigengegendruck_status = peigengegendruckStatus
        bau.form27_vorh_querschnitt = vorhQuerschnitt
        bau.form27_erf_querschnitt = erfQuerschnitt
        bau.form27_rechn_massenstrom = rechnMassenstrom
        bau.form27_rechn_volumenstrom = rechnVolumenstrom
        bau.form27_rechn_alphawert = rechnAlphawert
        bau.form27_wirkl_massenstrom = wirklMassenstrom
        bau.form27_wirkl_volumenstrom = wirklVolumenstrom
        bau.form27_wirkl_alphawert = wirklAlphawert
        bau.form27_ueberdruck_eintritt = ueberdruckEintritt
        bau.form27_max_zeta_eintritt = maxZetaEintritt
        bau.form27_max_le_de_eintritt = maxLeDeEintritt
        bau.form27_max_le_eintritt = maxLeEintritt
        bau.form27_drohr_eintritt = dnEintrittM
        bau.form27_drohr_austritt = dnAustrittM
        bau.form27_ueberdruck_austritt = ueberdruckAustritt
        bau.form27_pamax_b_20 = pamaxB20
        bau.form27_reaktionsk_eintritt = reaktionskEintritt
        bau.form27_reaktionsk_austritt = reaktionskAustritt
        bau.form27_lwaa = lwaa
        bau.form27_lpaa = lpaa
        bau.form27_lwi = lwi
        bau.form27_lwi500 = lwi500
        bau.form27_lwi1000 = lwi1000
        bau.form27_lwi2000 = lwi2000
        bau.form27_lwi4000 = lwi4000
        bau.form27_lwi8000 = lwi8000
        bau.form27_lwa500 = lwa500
        bau.form27_lwa1000 = lwa1000
        bau.form27_lwa2000 = lwa2000
        bau.form27_lwa4000 = lwa4000
        bau.form27_lwa8000 = lwa8000
        bau.form27_lwaa500 = lwaa500
        bau.form27_lwaa1000 = lwaa1000
        bau.form27_lwaa2000 = lwaa2000
        bau.form27_lwaa4000 = lwaa4000
        bau.form27_lwaa8000 = lwaa8000
        bau.form27_lp30 = lp30
        bau.form27_lp1 = lp1
        bau.form27_lp30At = lp30At
        bau.form27_lp1At = lp1At
        bau.form27_pwl = pwl
        bau.form27_pslr = pslr
        bau.form27_druckverl_eintritt_b = druckverlEintrittB
        bau.form27_druckverl_eintritt_p = druckverlEintrittP
        bau.form27_teintritt_sattdampf = tEintrittSattdampf
        bau.form27_zeta_eintritt = zetaEintritt
        bau.form27_zeta_austritt = zetaAustritt
        bau.form27_ta = ta
        bau.form27_formel = formel
        bau.form27_HubblockInMM = HubblockStr
        bau.form27_f01 = f01
        bau.form27_f02 = f02
        bau.form27_f03 = f03
        bau.form27_f04 = f04
        bau.form27_f05 = f05
        bau.form27_f06 = f06
        bau.form27_f07 = f07
        bau.form27_f08 = f08
        bau.form27_f09 = f09
        bau.form27_f10 = f10
        bau.form27_f11 = f11
        bau.form27_f12 = f12
        bau.form27_f13 = f13
        bau.form27_f14 = f14
        bau.form27_f15 = f15
        bau.form27_f16 = f16
        bau.form27_f17 = f17
        bau.form27_f18 = f18
        bau.form27_f19 = f19
        bau.form27_f20 = f20
        bau.form27_f650_bereich = f650Bereich
        bau.form27_f650_formel89 = f650Formel89

        'vorher gefundene DN-werte ins Formular holen!
        bau.Geometrie_dn_eintritt_m = dnEintrittM
        ' The DN values found by SDBerechnen are stored as the geometry before the flange rating
        ' is worked out, so the rating can use them.
        bau.Geometrie_dn_austritt_m = dnAustrittM

        'EINTRITTSDRUCK nach CLASS und Flansch PN ermitteln
        If iAnsi = -1 Then
            'class
            Call SDINClassBelegen("SDIN_1", flanschEintritt, flanschAustritt, bemerkung1, aDN)
        Else
            'PN
            Call SDINPNBelegen("SDIN_1", flanschEintritt, flanschAustritt, bemerkung1, aDN)
        End If

        ' The class or PN routine has just written bemerkung1 and aDN. CSng needs numeric text in
        ' both, because a non-numeric string raises an exception that the outer Try passes on to
        ' the caller after its Finally runs.
        bau.Geometrie_iclass_e = CSng(bemerkung1)
        bau.Geometrie_iclass_a = CSng(aDN)

        bau.Geometrie_baumass_a_m = baumassA
        bau.Geometrie_baumass_as_m = baumassAs
        bau.Geometrie_baumass_b_m = baumassB
        bau.Geometrie_baumass_c_m = baumassC
        bau.Geometrie_baumass_s_m = baumassS
        bau.Geometrie_masse_kg = masseKg
        bau.Geometrie_dn_eintritt_z = CStr(dnEintrittZ) ' hier wird die Eintrittsgröße zugewiesen
        bau.Geometrie_dn_austritt_z = CStr(dnAustrittZ) ' hier wird die Austrittsgröße zugewiesen

        ' The flag is set to -1 before SDIN_Zubehoer150 runs, so that routine and the report below
        ' see a successful lift calculation.
        bau.form1_iHubblock_OK = -1
        Call SDIN_Zubehoer150()
        ' Text is only written when the lift restriction is active. The first line names the valve
        ' quantity and the final valve designation.
        If bau.form2_HubblockAktiviert = -1 Then
            'Probeberechnung OK
            bemerkung1 = bau.form1_VentilMenge & " " & MDIALOG(27, 13) & " " & bau.form1_VentilBezEndauslegung
            RTB1.SelectionColor = System.Drawing.Color.Black
            RTB1.SelectionFont = New Drawing.Font("Arial", 10)
            RTB1.SelectedText = bemerkung1 & vbCr & vbCr


            'Für die minimale Hubblockierung:
            bemerkung1 = MDIALOG(27, 22)
            ' Group 21, unit 2 formats the minimum and maximum settable lift. Each formatted value
            ' replaces the "#" placeholder in its dialog text, and an info bitmap is placed in
            ' front of each line.
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Min, Utility_sdecimal, UNITra, 0)
            Call UTILITYStringReplace("#", UNITra, bemerkung1)

            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = System.Drawing.Color.Black
            RTB1.SelectionFont = New Drawing.Font("Courier New", 8)
            RTB1.SelectedText = bemerkung1 & vbCr

            'Für die maximale Hubblockierung:
            bemerkung1 = MDIALOG(27, 23)
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Max, Utility_sdecimal, UNITra, 0)
            Call UTILITYStringReplace("#", UNITra, bemerkung1)

            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = System.Drawing.Color.Black
            RTB1.SelectionFont = New Drawing.Font("Courier New", 8)
            RTB1.SelectedText = bemerkung1 & vbCr & vbCr

            ' Builds the final OK line. The flow text and unit from the display step replace "#"
            ' in aDN, so an empty UNITra1 after an MDEF result leaves only the unit gap.
            bemerkung1 = aDN & " PN/Class"
            Call UTILITYStringReplace("#", UNITra1 & " " & UNITText1, bemerkung1)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "OK.BMP")
            RTB1.SelectionColor = System.Drawing.Color.Black
            RTB1.SelectionFont = New Drawing.Font("Courier New", 10)
            RTB1.SelectedText = bemerkung1 & vbCr & vbCr
        End If

        'Ausgabe einer Warnung, wenn die Ventilhubeinstellung unter 30% der einstellbaren Maximalhubes liegt
        '********************************************************************************************************
        bau.form27_Hubblock30ProzentinMM = MDEF
        ' A 30 percent threshold is set only for rule sets 4, 5 and 7. For example, a maximum lift
        ' of 10 mm gives 10 / 100 * 30 = 3 mm. For any other rule set the threshold stays MDEF and
        ' the warning is skipped.
        If bau.form2_iregelwerk = 4 Or bau.form2_iregelwerk = 5 Or bau.form2_iregelwerk = 7 Then bau.form27_Hubblock30ProzentinMM = bau.form27_HubblockInMM_Max / 100 * 30


        ' The warning is shown only if the restriction is active, a threshold exists and the
        ' stored lift is strictly below it. With the 3 mm threshold, 2.5 mm triggers it and 3 mm
        ' does not.
        If bau.form2_HubblockAktiviert = -1 Then
            If bau.form27_Hubblock30ProzentinMM <> MDEF Then
                ' The debug lines record the min, max, entered and threshold lifts. Two blue
                ' warning lines follow in RTB1, the second with the threshold value filled in for
                ' "#".
                If bau.form27_HubblockInMM < bau.form27_Hubblock30ProzentinMM Then

                    Utility.UTILITYDebugAusgabe(myWriter, "/////////////////////////////////////////////", 0, 0, 0)
                    Utility.UTILITYDebugAusgabe(myWriter, "Siehe AD 2000-Merkblatt A 2 , Ausg.07.2012 , Seite 12  Pos 10.3", 0, 0, 0)
                    Utility.UTILITYDebugAusgabe(myWriter, "Hubblockierung sollte nach Regelwerk nicht kleiner als 30% der maximal einstellbaren Hubblockierung sein", 0, 0, 0)
                    Utility.UTILITYDebugAusgabe(myWriter, "Min. einstellbare Hubblockkierung           [mm       ] : " & UTILITYMyFormat(bau.form27_HubblockInMM_Min, 20) & " |", 0, 0, 0)
                    Utility.UTILITYDebugAusgabe(myWriter, "Max. einstellbare Hubblockierung (Ventilhub)[mm       ] : " & UTILITYMyFormat(bau.form27_HubblockInMM_Max, 20) & " |", 0, 0, 0)
                    Utility.UTILITYDebugAusgabe(myWriter, "Eingegeben Hubblockkierung                  [mm       ] : " & UTILITYMyFormat(bau.form27_HubblockInMM, 20) & " |", 0, 0, 0)
                    Utility.UTILITYDebugAusgabe(myWriter, "30% der maximal einstellbaren Hubblockierung[mm       ] : " & UTILITYMyFormat(bau.form27_Hubblock30ProzentinMM, 20) & " |", 0, 0, 0)
                    Utility.UTILITYDebugAusgabe(myWriter, "/////////////////////////////////////////////", 0, 0, 0)


                    bemerkung1 = MDIALOG(27, 30)
                    UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                    RTB1.SelectionColor = System.Drawing.Color.Blue
                    RTB1.SelectionFont = New Drawing.Font("Arial", 8)
                    RTB1.SelectedText = bemerkung1 & vbCr

                    bemerkung1 = MDIALOG(27, 31)
                    UNITRcode = UnitAufbereiten(21, 2, bau.form27_Hubblock30ProzentinMM, Utility_sdecimal, UNITra, 0)
                    Call UTILITYStringReplace("#", UNITra, bemerkung1)
                    UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                    RTB1.SelectionColor = System.Drawing.Color.Blue
                    RTB1.SelectionFont = New Drawing.Font("Arial", 8)
                    RTB1.SelectedText = bemerkung1 & vbCr

                    'Bemerkung 8
                    UTILITYUnicode_AufString(bau.form1_Bemerkung8_Unicode, bau.form1_Bemerkung8)
                    bemerkung1 = bau.form1_Bemerkung8
                    ' Remark 8 is first rebuilt from its Unicode form. If it holds any non-blank
                    ' text, a message box is also shown, so the user must acknowledge the warning.
                    If Trim(bemerkung1) <> "" Then
                        Utility_Titel = UDIALOG(0, 1)
                        Utility_Meldung = MDIALOG(27, 29)
                        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
                    End If

                End If
            End If
        End If

' Every early exit lands here, inside the Try, so the text box is locked again before the Finally
' block runs.
ENDESUB:

        RTB1.ReadOnly = True

        Finally
        ' The listener is flushed, removed and closed inside its own Try. If the trace file was
        ' never opened, the error from Flush on Nothing is swallowed and cleanup continues.
        Utility.Utility_ErrPos = "99:SDIN_Berechnen3QausHub"
        Try
            myWriter.Flush()
            Debug.Listeners.Remove(myWriter)
            myWriter.Close()
        Catch eDEBUG As Exception
        End Try
        ' When debug logging is off (0), the trace file written during this run is deleted if it
        ' exists, so only logged runs leave a file behind.
        If Utility_DebugLog = 0 Then
            If UTILITYFindeDatei(debugDatei, "") Then
                Kill(debugDatei)
            End If
        End If

        ' Puts back the cursor saved at the start. This runs on success, on an early exit and on
        ' an exception.
        Cursor.Current = cursor1
        End Try
    End Sub

End Class
