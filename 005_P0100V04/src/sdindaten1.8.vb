' Runs the valve calculation for this form in two passes and publishes the results into the shared
' GlobalBufferV4.bau record, where other forms and the report read them. SDIN_Berechnen2 first
' prepares the input values. It then calls SDBerechnen with was = 3 to get the calculated mass and
' volume flows and converts them to a unit that depends on the medium. Unless that first call
' returns 1, it calls SDBerechnen again with was = 2 for the full final sizing and copies every
' output into form9_, EndAus_ and Geometrie_ fields. A per-run debug file is attached as a trace
' listener for the run, then detached, and deleted when Utility_DebugLog is 0. The option1_0
' handler records the Stellring choice as "R" or empty and clears earlier results through
' ErgebnisClear.
Imports System.IO

Partial Public Class sdindaten1
    Inherits System.Windows.Forms.Form

#Region "SDIN_Berechnen2"

    '#########################################################
    ' Form13 Typenschild Rechenwerte
    ' Normale Endauslegung / Schallberechnung
    '
    ' Iteration A-Querschnitt
    '
    Private Sub SDIN_Berechnen2()
        '
        Dim mycursor As Windows.Forms.Cursor

        ' TSR and TSA receive the inlet and outlet rating text from SDINPNBelegen or
        ' SDINClassBelegen, and CSng later turns them into numbers, so they must end up holding
        ' numeric text.
        Dim TSR As String = ""
        Dim TSA As String = ""

        '----------------------------------------------------------------------------------------------
        ' Rechendurchlauf 1
        ' Normbedingungen fuer Typenschild bestimmen
        '----------------------------------------------------------------------------------------------
        '------------------------
        ' Alle Werte konvertieren
        '------------------------
        Dim r_druckgas1 As Single
        Dim r_vakuumgas1 As Single
        Dim r_temperatur1 As Single
        Dim r_sievakuum1 As Single
        Dim r_druckfluessig1 As Single
        Dim r_druckgas2 As Single
        Dim r_vakuumgas2 As Single
        Dim r_temperatur2 As Single
        Dim r_sievakuum2 As Single
        Dim r_druckfluessig2 As Single
        Dim r_viskos1 As Single
        Dim r_viskos2 As Single
        Dim r_dichte1 As Single
        Dim r_dichte2 As Single
        Dim r_mmolar1 As Single
        Dim r_mmolar2 As Single
        Dim r_cpcv As Single
        Dim r_cpcv1 As Single
        Dim r_cpcv2 As Single
        Dim r_zaehler As Single
        Dim r_nenner As Single
        Dim r_cpluftv1 As Single
        Dim r_cpgasv1 As Single
        Dim r_cpgasa1 As Single
        Dim r_cpluftv2 As Single
        Dim r_cpgasv2 As Single
        Dim r_cpgasa2 As Single
        Dim r_z1v As Single
        Dim r_z2 As Single
        Dim r_pkritv As Single
        Dim r_tkritv As Single
        Dim r_v_eintritt As Single
        Dim r_v_austritt As Single
        Dim r_pkrita As Single
        Dim r_tkrita As Single
        Dim r_tsiedea As Single
        Dim r_ventilhub As Single
        '
        Dim Reynoldszahl1 As Single
        Dim xi1 As Single
        Dim Reynoldszahl2 As Single
        Dim xi2 As Single
        '
        Dim rc As Integer
        Dim was As Integer
        Dim druckenY As Integer   '0=Aufruf ohne Report, 1=Aufruf am Report
        Dim iprofil As Integer    '0=A-Profil 1=B-Profil
        Dim DichteLiquid1 As Single
        Dim DichteLiquid2 As Single
        '
        Dim iStatus As Integer
        Dim iGegendruckStatus As Integer
        Dim a0api_zoll As Single
        Dim a0ist_zoll As Single
        Dim qmrech As Single
        Dim qvrech As Single
        '
        Dim r_mluft As Single
        Dim r_molnormvol As Single
        Dim r_nichts As Single
        '
        ' Ergebnisse der Endauslegung
        Dim r_vorh_querschnitt As Single
        Dim r_erf_querschnitt As Single
        Dim r_droheintritt As Single
        Dim r_drohaustritt As Single
        Dim r_dn_eintritt_z As Single
        Dim r_dn_austritt_z As Single
        Dim r_pn_eintritt As Single
        Dim r_pn_austritt As Single
        Dim r_baumass_a As Single
        Dim r_baumass_as As Single
        Dim r_baumass_b As Single
        Dim r_baumass_c As Single
        Dim r_baumass_s As Single
        Dim r_masse As Single
        Dim r_rechn_alphawert As Single
        Dim r_wirkl_massenstrom As Single
        Dim r_wirkl_volumenstrom As Single
        Dim r_wirkl_alphawert As Single
        Dim r_ueberdruck_eintritt As Single
        Dim r_max_zeta_eintritt As Single
        Dim r_max_le_de_eintritt As Single
        Dim r_max_le_eintritt As Single
        Dim r_ueberdruck_austritt As Single
        Dim r_reaktionsk_eintritt As Single
        Dim r_reaktionsk_austritt As Single
        Dim r_lwaa As Single
        Dim r_lpaa As Single
        Dim r_lwi As Single
        Dim r_lwi500 As Single
        Dim r_lwi1000 As Single
        Dim r_lwi2000 As Single
        Dim r_lwi4000 As Single
        Dim r_lwi8000 As Single
        Dim r_lwa500 As Single
        Dim r_lwa1000 As Single
        Dim r_lwa2000 As Single
        Dim r_lwa4000 As Single
        Dim r_lwa8000 As Single
        Dim r_lwaa500 As Single
        Dim r_lwaa1000 As Single
        Dim r_lwaa2000 As Single
        Dim r_lwaa4000 As Single
        Dim r_lwaa8000 As Single
        Dim r_lp30 As Single
        Dim r_lp1 As Single
        Dim r_pwl As Single
        Dim r_pslr As Single
        Dim r_druckverl_eintritt_b As Single
        Dim r_druckverl_eintritt_p As Single
        Dim r_teintritt_sattdampf As Single
        Dim r_zeta_eintritt As Single
        Dim r_zeta_austritt As Single
        Dim r_ta As Single
        Dim r_formel As Single
        Dim r_pa_berechnet As Single
        Dim r_te_berechnet As Single
        Dim r_pamax_b_20 As Single
        Dim r_f01 As Single
        Dim r_f02 As Single
        Dim r_f03 As Single
        Dim r_f04 As Single
        Dim r_f05 As Single
        Dim r_f06 As Single
        Dim r_f07 As Single
        Dim r_f08 As Single
        Dim r_f09 As Single
        Dim r_f10 As Single
        Dim r_f11 As Single
        Dim r_f12 As Single
        Dim r_f13 As Single
        Dim r_f14 As Single
        Dim r_f15 As Single
        Dim r_f16 As Single
        Dim r_f17 As Single
        Dim r_f18 As Single
        Dim r_f19 As Single
        Dim r_f20 As Single
        Dim s_f650_bereich As String = ""
        Dim s_f650_formel89 As String = ""
        Dim a0api_dummy As Single
        Dim a0ist_dummy As Single

        '
        Dim iVerlassen As Integer  ' =0 keiner der Schleifen wurde verlassen  =1 Schleife wurde verlassen
        ' iVerlassen is passed only to the second SDBerechnen pass, since the first pass gets a
        ' literal 0 in that position. Its value after that pass goes to
        ' form9_VentilDurchFlaechenvergleich and decides whether the INFO line is written.
        iVerlassen = 0
        '
        '----------------
        ' Debug Modus
        '----------------
        Utility_ErrPos = "00:SDIN_Berechnen2"
        ' r_lp30At and r_lp1At appear only in the last two arguments of the second pass; the first
        ' pass passes MDEF there. They are stored as form9_lp30At and form9_lp1At.
        Dim r_lp30At As Single
        Dim r_lp1At As Single
        Dim myWriter2 As TextWriterTraceListener = Nothing
        ' Writer in Datei anlegen fuer Debug Ausgaben
        Dim myfilename As String = ""
        ' The debug file is optional. If Global_SD_Berechnen2 cannot be created, the exception is
        ' swallowed, myWriter2 stays Nothing, and the calculation still runs.
        Try
            ' Anlegen der debug Datei
            myfilename = Global_SD_Berechnen2
            ' File.CreateText overwrites an existing file of that name, so each run starts a fresh
            ' log. Adding the listener to Debug.Listeners also routes all Debug output written
            ' during the run into this file.
            myWriter2 = New TextWriterTraceListener(System.IO.File.CreateText(myfilename))
            ' Nachher dann schreiben zusaetzlich auch in die Datei
            Debug.Listeners.Add(myWriter2)
        Catch ex As Exception

        End Try
        '
        Try
        ' Utility_ErrPos is set to a numbered tag before each stage, so after a failure it shows
        ' the last stage reached; the Finally block ends with tag 99.
        Utility_ErrPos = "01:SDIN_Berechnen2"

        ' The current cursor is saved here and restored in Finally, so the wait cursor goes away
        ' on normal exit, on the early exit after the first pass, and on exceptions.
        mycursor = Windows.Forms.Cursor.Current
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        '
        Utility_ErrPos = "02:SDIN_Berechnen2"
        ' The converted input locals are passed under the caller name "SDIN_Berechnen2". The same
        ' locals then go, in the same order, to both SDBerechnen passes, so all three argument
        ' lists must stay aligned if a value is added.
        Call AlleWerteAufbereiten("SDIN_Berechnen2",
         r_druckgas1, r_vakuumgas1, r_temperatur1, r_sievakuum1, r_druckfluessig1,
         r_druckgas2, r_vakuumgas2, r_temperatur2, r_sievakuum2, r_druckfluessig2,
         r_viskos1, r_viskos2, r_dichte1, r_dichte2, r_mmolar1, r_mmolar2, r_cpcv, r_cpcv1, r_cpcv2,
         r_zaehler, r_nenner, r_cpluftv1, r_cpgasv1, r_cpgasa1, r_cpluftv2, r_cpgasv2, r_cpgasa2,
         r_z1v, r_z2, r_pkritv, r_tkritv, r_v_eintritt, r_v_austritt, r_pkrita, r_tkrita, r_tsiedea,
         DichteLiquid1, DichteLiquid2,
         Reynoldszahl1, xi1, Reynoldszahl2, xi2)
        '
        Utility_ErrPos = "03:SDIN_Berechnen2"
        ' The final-sizing flag is cleared before any calculation, which disables toolbar buttons
        ' 3 and 4 while results may be out of date. Their Enabled state is always taken from
        ' whether the flag is non-zero.
        GlobalBufferV4.bau.form1_iEndauslegung_OK = 0
        ToolBarButton3.Enabled = (GlobalBufferV4.bau.form1_iEndauslegung_OK <> 0)
        ToolBarButton4.Enabled = (GlobalBufferV4.bau.form1_iEndauslegung_OK <> 0)
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        was = 3
        ' was selects what SDBerechnen computes: 3 here returns the calculated flows qmrech and
        ' qvrech, and 2 in the second pass does the full final sizing. druckenY = 0 and iprofil =
        ' 0 follow the meanings given at their declarations.
        druckenY = 0
        iprofil = 0
        ' These zeroes overwrite whatever DichteLiquid1 and DichteLiquid2 held after
        ' AlleWerteAufbereiten, so SDBerechnen starts with zero liquid densities. r_ventilhub is
        ' zeroed the same way.
        DichteLiquid1 = 0     ' Vorbelegung Dichte vor der Pumpe
        DichteLiquid2 = 0     ' Optional zwischen P0100 und P0200
        r_ventilhub = 0
        UTILITYDebugAusgabe(myWriter2, "*****************************************", 0, 0, 0)
        UTILITYDebugAusgabe(myWriter2, "Form13.SDIN_Berechnen2", 0, 0, 0)
        UTILITYDebugAusgabe(myWriter2, "Normbedingungen fuer Typenschild bestimmen", 0, 0, 0)
        UTILITYDebugAusgabe(myWriter2, "was = 3 = Rueckgabe von qmrech und qvrech", 0, 0, 0)
        UTILITYDebugAusgabe(myWriter2, "*****************************************", 0, 0, 0)
        Utility_ErrPos = "04:SDIN_Berechnen2"
        ' SD_Info(1) carries the stage tag and a description into SDBerechnen and is echoed to the
        ' shared Utility_myWriter_SDIN log.
        SD_Info(1) = Utility_ErrPos & " | Form13.SDIN_Berechnen2 |Normbedingungen fuer Typenschild bestimmen | was = 3 = Rueckgabe von qmrech und qvrech"
        UTILITYDebugAusgabe(Utility_myWriter_SDIN, SD_Info(1), 1, 1, 0)
        ' First pass: every result slot gets MDEF, and the trailing string, flag and level
        ' arguments are literals. The only values read after this call are qmrech and qvrech,
        ' which feed the conversion below and are passed on to the second pass.
        rc = SDBerechnen(myWriter2, SD_Info, was, druckenY,
         GlobalBufferV4.bau.form2_ZetaAktiviert,
         GlobalBufferV4.bau.form2_SchallAktiviert,
         GlobalBufferV4.bau.form2_schallnorm,
         GlobalBufferV4.bau.form2_schallnorm1,
         GlobalBufferV4.bau.form2_schallnorm2,
         GlobalBufferV4.bau.form2_schallnorm3,
         GlobalBufferV4.bau.form1_iSortiment,
         GlobalBufferV4.bau.form2_iregelwerk,
         GlobalBufferV4.bau.form2_imedium, iprofil, DichteLiquid1, DichteLiquid2, r_ventilhub, GlobalBufferV4.bau.form2_u_visco,
         Reynoldszahl1, xi1, Reynoldszahl2, xi2,
         r_druckgas1, r_vakuumgas1, r_temperatur1, r_sievakuum1, r_druckfluessig1,
         r_druckgas2, r_vakuumgas2, r_temperatur2, r_sievakuum2, r_druckfluessig2,
         r_viskos1, r_viskos2, r_dichte1, r_dichte2, r_mmolar1, r_mmolar2, r_cpcv, r_cpcv1, r_cpcv2,
         r_zaehler, r_nenner, r_cpluftv1, r_cpgasv1, r_cpgasa1, r_cpluftv2, r_cpgasv2, r_cpgasa2,
         r_z1v, r_z2, r_pkritv, r_tkritv, r_v_eintritt, r_v_austritt, r_pkrita, r_tkrita, r_tsiedea,
         GlobalBufferV4.bau.form28_bmethode, GlobalBufferV4.bau.form28_bmethodewas,
         GlobalBufferV4.bau.form1_VentilMenge, GlobalBufferV4.bau.form1_VentilHaube, GlobalBufferV4.bau.form1_VentilDS, GlobalBufferV4.bau.form1_VentilSKB,
         GlobalBufferV4.bau.form1_Ventiliwahl, GlobalBufferV4.bau.form1_Ventilifeld,
         iStatus, iGegendruckStatus, a0api_zoll, a0ist_zoll, qmrech, qvrech,
         MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
         MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
         MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
         MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
         MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
         MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
         MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
         MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
         "", "", 0, MDEF, MDEF)
        '
        If rc = 1 Then
        Else
            ' Reached only when the first pass does not return 1. A return of 1 skips the whole
            ' second pass, leaving every form9_ and Geometrie_ field as it was; the flag cleared
            ' above stays 0.
            Utility_ErrPos = "05:SDIN_Berechnen2"
            ' r_mluft is fixed and r_nichts is MDEF. Together with the molar standard volume and
            ' both densities, they are used only by UnitUmrechnen1 in the medium 1 branch.
            r_mluft = 28.96F
            r_nichts = MDEF
            r_molnormvol = GlobalBufferV4.bau.form2_MolaresNormvolumen
            ' The mass flow is logged only for media 1 to 3. The 10 printed as overpressure is a
            ' literal in the text and is not read from any setting.
            If GlobalBufferV4.bau.form2_imedium = 1 Or GlobalBufferV4.bau.form2_imedium = 2 Or GlobalBufferV4.bau.form2_imedium = 3 Then
                UTILITYDebugAusgabe(myWriter2, "~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~", 0, 0, 0)
                UTILITYDebugAusgabe(myWriter2, "Typenschild Angaben auf dem Ausdruck     ", 0, 0, 0)
                UTILITYDebugAusgabe(myWriter2, "qmrech                       [kg/h   ] : " & UTILITYMyFormat(qmrech, 20) & " |mit overpressure in % =" & CStr(10.0F), 1, 1, 0)
            End If
            ' Each branch converts from unit 1 of a unit group into another unit of the same
            ' group. Media 1 to 3 convert qmrech into form9_rechn_massenstrom_norm; media 4 to 6
            ' convert qvrech into form9_rechn_volumenstrom_norm. For any other medium, neither
            ' field nor UNITText is changed here.
            If GlobalBufferV4.bau.form2_imedium = 1 Then
                UNITGruppe = 16
                UNITEinheit = 1
                UNITEinheitNeu = 13
                UNITWert = qmrech
                ' Unlike the UnitUmrechnen calls below, UnitUmrechnen1 also receives a caller tag
                ' and the values r_mluft, r_molnormvol, r_nichts, r_dichte1 and r_dichte2.
                UNITRcode = UnitUmrechnen1("Form13.05:SDIN_Berechnen2", UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis, r_mluft, r_molnormvol, r_nichts, r_dichte1, r_dichte2)
                ' An MDEF result is replaced by 0, so neither the formatting step nor the stored
                ' norm value for medium 1 carries MDEF.
                If UNITErgebnis = MDEF Then UNITErgebnis = 0
                ' UnitAufbereiten formats the result with Utility_sdecimal into the text UNITra,
                ' and CSng reads that text back. The stored medium 1 value is therefore the
                ' formatted number, while media 2 to 6 store the raw conversion result.
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                UNITErgebnis = CSng(UNITra)
                UNITText = "SCFM"
                GlobalBufferV4.bau.form9_rechn_massenstrom_norm = UNITErgebnis
            ElseIf GlobalBufferV4.bau.form2_imedium = 2 Then
                ' Media 2 and 3 run the same conversion and both label the result lbs/h.
                UNITGruppe = 7
                UNITEinheit = 1
                UNITEinheitNeu = 4
                UNITWert = qmrech
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITText = "lbs/h"
                GlobalBufferV4.bau.form9_rechn_massenstrom_norm = UNITErgebnis
            ElseIf GlobalBufferV4.bau.form2_imedium = 3 Then
                UNITGruppe = 7
                UNITEinheit = 1
                UNITEinheitNeu = 4
                UNITWert = qmrech
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITText = "lbs/h"
                GlobalBufferV4.bau.form9_rechn_massenstrom_norm = UNITErgebnis
            ElseIf GlobalBufferV4.bau.form2_imedium = 4 Or GlobalBufferV4.bau.form2_imedium = 5 Or GlobalBufferV4.bau.form2_imedium = 6 Then
                ' Media 4 to 6 convert the volume flow qvrech instead of the mass flow and label
                ' it US G/min; no debug line is written for them.
                UNITGruppe = 8
                UNITEinheit = 1
                UNITEinheitNeu = 8
                UNITWert = qvrech
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITText = "US G/min"
                GlobalBufferV4.bau.form9_rechn_volumenstrom_norm = UNITErgebnis
            End If
            ' The unit label is padded or cut to 7 characters by Mid(UNITText & Space(7), 1, 7),
            ' so "SCFM" prints as "SCFM" followed by three spaces. For medium 1 the value printed
            ' is the one read back after formatting.
            If GlobalBufferV4.bau.form2_imedium = 1 Or GlobalBufferV4.bau.form2_imedium = 2 Or GlobalBufferV4.bau.form2_imedium = 3 Then
                UTILITYDebugAusgabe(myWriter2, "form9_rechn_massenstrom_norm [" & Mid(UNITText & Space(7), 1, 7) & "] : " & UTILITYMyFormat(UNITErgebnis, 20) & " |mit overpressure in % =" & CStr(10.0F), 1, 1, 0)
                UTILITYDebugAusgabe(myWriter2, "~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~", 0, 0, 0)
            End If
            '
            '----------------------------------------------------------------------------------------------
            ' Rechendurchlauf 2
            ' Normale Endauslegung
            '----------------------------------------------------------------------------------------------
            was = 2
            ' Second pass: the same control inputs are reset as before the first pass, so both
            ' passes start from identical druckenY, iprofil, liquid density and r_ventilhub
            ' values.
            druckenY = 0
            iprofil = 0
            DichteLiquid1 = 0
            DichteLiquid2 = 0
            r_ventilhub = 0
            UTILITYDebugAusgabe(myWriter2, "******************************", 0, 0, 0)
            UTILITYDebugAusgabe(myWriter2, "Form13.SDIN_Berechnen2", 0, 0, 0)
            UTILITYDebugAusgabe(myWriter2, "was = 2 = Normale Endauslegung", 0, 0, 0)
            UTILITYDebugAusgabe(myWriter2, "******************************", 0, 0, 0)
            Utility_ErrPos = "06:SDIN_Berechnen2"
            ' The same SD_Info slot is overwritten with the stage 06 tag, so the shared log shows
            ' which pass is running.
            SD_Info(1) = Utility_ErrPos & " | Form13.SDIN_Berechnen2 | was = 2 = Normale Endauslegung"
            UTILITYDebugAusgabe(Utility_myWriter_SDIN, SD_Info(1), 1, 1, 0)
            ' qmrech and qvrech from the first pass are passed in again, and every result slot is
            ' now a local that is copied into GlobalBufferV4.bau below. Arguments are matched by
            ' position, so this order must follow SDBerechnen's parameter list exactly.
            rc = SDBerechnen(myWriter2, SD_Info, was, druckenY,
             GlobalBufferV4.bau.form2_ZetaAktiviert,
             GlobalBufferV4.bau.form2_SchallAktiviert,
             GlobalBufferV4.bau.form2_schallnorm,
             GlobalBufferV4.bau.form2_schallnorm1,
             GlobalBufferV4.bau.form2_schallnorm2,
             GlobalBufferV4.bau.form2_schallnorm3,
             GlobalBufferV4.bau.form1_iSortiment,
             GlobalBufferV4.bau.form2_iregelwerk,
             GlobalBufferV4.bau.form2_imedium, iprofil, DichteLiquid1, DichteLiquid2, r_ventilhub, GlobalBufferV4.bau.form2_u_visco,
             Reynoldszahl1, xi1, Reynoldszahl2, xi2,
             r_druckgas1, r_vakuumgas1, r_temperatur1, r_sievakuum1, r_druckfluessig1,
             r_druckgas2, r_vakuumgas2, r_temperatur2, r_sievakuum2, r_druckfluessig2,
             r_viskos1, r_viskos2, r_dichte1, r_dichte2, r_mmolar1, r_mmolar2, r_cpcv, r_cpcv1, r_cpcv2,
             r_zaehler, r_nenner, r_cpluftv1, r_cpgasv1, r_cpgasa1, r_cpluftv2, r_cpgasv2, r_cpgasa2,
             r_z1v, r_z2, r_pkritv, r_tkritv, r_v_eintritt, r_v_austritt, r_pkrita, r_tkrita, r_tsiedea,
             GlobalBufferV4.bau.form28_bmethode, GlobalBufferV4.bau.form28_bmethodewas,
             GlobalBufferV4.bau.form1_VentilMenge, GlobalBufferV4.bau.form1_VentilHaube, GlobalBufferV4.bau.form1_VentilDS, GlobalBufferV4.bau.form1_VentilSKB,
             GlobalBufferV4.bau.form1_Ventiliwahl, GlobalBufferV4.bau.form1_Ventilifeld,
             iStatus, iGegendruckStatus, a0api_zoll, a0ist_zoll, qmrech, qvrech,
             r_vorh_querschnitt, r_erf_querschnitt, r_droheintritt, r_drohaustritt, r_dn_eintritt_z, r_dn_austritt_z,
             r_pn_eintritt, r_pn_austritt, r_baumass_a, r_baumass_as, r_baumass_b, r_baumass_c, r_baumass_s, r_masse,
             r_rechn_alphawert, r_wirkl_massenstrom, r_wirkl_volumenstrom, r_wirkl_alphawert,
             r_ueberdruck_eintritt, r_max_zeta_eintritt, r_max_le_de_eintritt, r_max_le_eintritt, r_ueberdruck_austritt,
             r_reaktionsk_eintritt, r_reaktionsk_austritt,
             r_lwaa, r_lpaa, r_lwi, r_lwi500, r_lwi1000, r_lwi2000, r_lwi4000, r_lwi8000,
             r_lwa500, r_lwa1000, r_lwa2000, r_lwa4000, r_lwa8000,
             r_lwaa500, r_lwaa1000, r_lwaa2000, r_lwaa4000, r_lwaa8000,
             r_lp30, r_lp1, r_pwl, r_pslr, r_druckverl_eintritt_b, r_druckverl_eintritt_p, r_teintritt_sattdampf,
             r_zeta_eintritt, r_zeta_austritt, r_ta, r_formel, r_pa_berechnet, r_te_berechnet, r_pamax_b_20,
             r_f01, r_f02, r_f03, r_f04, r_f05, r_f06, r_f07, r_f08, r_f09, r_f10,
             r_f11, r_f12, r_f13, r_f14, r_f15, r_f16, r_f17, r_f18, r_f19, r_f20,
             s_f650_bereich, s_f650_formel89, iVerlassen, r_lp30At, r_lp1At)
            '
            Utility_ErrPos = "07:SDIN_Berechnen2"

            ' Dieses eine Ergebnis geht mit in den report
            GlobalBufferV4.bau.form9_VentilDurchFlaechenvergleich = iVerlassen

            ' The copy below runs whatever rc the second pass returned. rc decides only afterwards
            ' between refreshing the form and setting the failure flag.
            GlobalBufferV4.bau.form9_vorh_querschnitt_a0api_zoll = a0api_zoll
            GlobalBufferV4.bau.form9_vorh_querschnitt_a0ist_zoll = a0ist_zoll
            '
            GlobalBufferV4.bau.form9_peigengegendruck_status = iGegendruckStatus
            GlobalBufferV4.bau.form9_vorh_querschnitt = r_vorh_querschnitt
            GlobalBufferV4.bau.form9_erf_querschnitt = r_erf_querschnitt
            ' The stored flows are the qmrech and qvrech values present after the second pass, in
            ' their calculation units. They sit next to the converted norm values stored after the
            ' first pass.
            GlobalBufferV4.bau.form9_rechn_massenstrom = qmrech
            GlobalBufferV4.bau.form9_rechn_volumenstrom = qvrech
            GlobalBufferV4.bau.form9_rechn_alphawert = r_rechn_alphawert
            '
            GlobalBufferV4.bau.form9_wirkl_massenstrom = r_wirkl_massenstrom
            GlobalBufferV4.bau.form9_wirkl_volumenstrom = r_wirkl_volumenstrom
            GlobalBufferV4.bau.form9_wirkl_alphawert = r_wirkl_alphawert
            '
            GlobalBufferV4.bau.form9_ueberdruck_eintritt = r_ueberdruck_eintritt
            GlobalBufferV4.bau.form9_max_zeta_eintritt = r_max_zeta_eintritt
            GlobalBufferV4.bau.form9_max_le_de_eintritt = r_max_le_de_eintritt
            GlobalBufferV4.bau.form9_max_le_eintritt = r_max_le_eintritt
            GlobalBufferV4.bau.form9_drohr_eintritt = r_droheintritt
            GlobalBufferV4.bau.form9_drohr_austritt = r_drohaustritt
            GlobalBufferV4.bau.form9_ueberdruck_austritt = r_ueberdruck_austritt
            GlobalBufferV4.bau.form9_pamax_b_20 = r_pamax_b_20
            GlobalBufferV4.bau.form9_reaktionsk_eintritt = r_reaktionsk_eintritt
            GlobalBufferV4.bau.form9_reaktionsk_austritt = r_reaktionsk_austritt
            GlobalBufferV4.bau.form9_lwaa = r_lwaa
            GlobalBufferV4.bau.form9_lpaa = r_lpaa
            GlobalBufferV4.bau.form9_lwi = r_lwi
            GlobalBufferV4.bau.form9_lwi500 = r_lwi500
            GlobalBufferV4.bau.form9_lwi1000 = r_lwi1000
            GlobalBufferV4.bau.form9_lwi2000 = r_lwi2000
            GlobalBufferV4.bau.form9_lwi4000 = r_lwi4000
            GlobalBufferV4.bau.form9_lwi8000 = r_lwi8000
            GlobalBufferV4.bau.form9_lwa500 = r_lwa500
            GlobalBufferV4.bau.form9_lwa1000 = r_lwa1000
            GlobalBufferV4.bau.form9_lwa2000 = r_lwa2000
            GlobalBufferV4.bau.form9_lwa4000 = r_lwa4000
            GlobalBufferV4.bau.form9_lwa8000 = r_lwa8000
            GlobalBufferV4.bau.form9_lwaa500 = r_lwaa500
            GlobalBufferV4.bau.form9_lwaa1000 = r_lwaa1000
            GlobalBufferV4.bau.form9_lwaa2000 = r_lwaa2000
            GlobalBufferV4.bau.form9_lwaa4000 = r_lwaa4000
            GlobalBufferV4.bau.form9_lwaa8000 = r_lwaa8000
            GlobalBufferV4.bau.form9_lp30 = r_lp30
            GlobalBufferV4.bau.form9_lp1 = r_lp1
            GlobalBufferV4.bau.form9_lp30At = r_lp30At
            GlobalBufferV4.bau.form9_lp1At = r_lp1At
            GlobalBufferV4.bau.form9_pwl = r_pwl
            GlobalBufferV4.bau.form9_pslr = r_pslr
            GlobalBufferV4.bau.form9_druckverl_eintritt_b = r_druckverl_eintritt_b
            GlobalBufferV4.bau.form9_druckverl_eintritt_p = r_druckverl_eintritt_p
            GlobalBufferV4.bau.form9_teintritt_sattdampf = r_teintritt_sattdampf
            GlobalBufferV4.bau.form9_zeta_eintritt = r_zeta_eintritt
            GlobalBufferV4.bau.form9_zeta_austritt = r_zeta_austritt
            '
            GlobalBufferV4.bau.form9_ta = r_ta
            GlobalBufferV4.bau.form9_formel = r_formel
            ' These two results go to EndAus_ fields, not form9_ fields like their neighbours.
            GlobalBufferV4.bau.EndAus_pa_berechnet = r_pa_berechnet
            GlobalBufferV4.bau.EndAus_te_berechnet = r_te_berechnet

            ' r_f01 to r_f20 are copied one-to-one into form9_f01 to form9_f20.
            GlobalBufferV4.bau.form9_f01 = r_f01
            GlobalBufferV4.bau.form9_f02 = r_f02
            GlobalBufferV4.bau.form9_f03 = r_f03
            GlobalBufferV4.bau.form9_f04 = r_f04
            GlobalBufferV4.bau.form9_f05 = r_f05
            GlobalBufferV4.bau.form9_f06 = r_f06
            GlobalBufferV4.bau.form9_f07 = r_f07
            GlobalBufferV4.bau.form9_f08 = r_f08
            GlobalBufferV4.bau.form9_f09 = r_f09
            GlobalBufferV4.bau.form9_f10 = r_f10
            GlobalBufferV4.bau.form9_f11 = r_f11
            GlobalBufferV4.bau.form9_f12 = r_f12
            GlobalBufferV4.bau.form9_f13 = r_f13
            GlobalBufferV4.bau.form9_f14 = r_f14
            GlobalBufferV4.bau.form9_f15 = r_f15
            GlobalBufferV4.bau.form9_f16 = r_f16
            GlobalBufferV4.bau.form9_f17 = r_f17
            GlobalBufferV4.bau.form9_f18 = r_f18
            GlobalBufferV4.bau.form9_f19 = r_f19
            GlobalBufferV4.bau.form9_f20 = r_f20
            '
            GlobalBufferV4.bau.form9_f650_bereich = s_f650_bereich
            GlobalBufferV4.bau.form9_f650_formel89 = s_f650_formel89
            '
            GlobalBufferV4.bau.Geometrie_dn_eintritt_m = r_droheintritt
            GlobalBufferV4.bau.Geometrie_dn_austritt_m = r_drohaustritt
            ' iAnsi selects how the r_pn values become rating text: 0 uses SDINPNBelegen, -1 uses
            ' SDINClassBelegen. The "SDIN_1" argument is passed the same way to both.
            If iAnsi = 0 Then Call SDINPNBelegen("SDIN_1", r_pn_eintritt, r_pn_austritt, TSR, TSA)
            If iAnsi = -1 Then Call SDINClassBelegen("SDIN_1", r_pn_eintritt, r_pn_austritt, TSR, TSA)
            ' CSng parses the text left in TSR and TSA, so the stored Geometrie_iclass values
            ' depend on the routine chosen by iAnsi above.
            GlobalBufferV4.bau.Geometrie_iclass_e = CSng(TSR)
            GlobalBufferV4.bau.Geometrie_iclass_a = CSng(TSA)
            '
            GlobalBufferV4.bau.Geometrie_baumass_a_m = r_baumass_a
            GlobalBufferV4.bau.Geometrie_baumass_as_m = r_baumass_as
            GlobalBufferV4.bau.Geometrie_baumass_b_m = r_baumass_b
            GlobalBufferV4.bau.Geometrie_baumass_c_m = r_baumass_c
            GlobalBufferV4.bau.Geometrie_baumass_s_m = r_baumass_s
            GlobalBufferV4.bau.Geometrie_masse_kg = r_masse
            '
            GlobalBufferV4.bau.Geometrie_dn_eintritt_z = CStr(r_dn_eintritt_z)
            GlobalBufferV4.bau.Geometrie_dn_austritt_z = CStr(r_dn_austritt_z)
            '
            UTILITYDebugAusgabe(myWriter2, " ", 0, 0, -1)
            UTILITYDebugAusgabe(myWriter2, "##################################", 0, 0, -1)
            UTILITYDebugAusgabe(myWriter2, "## Ergebnisse gewaehltes Ventil ##", 0, 0, -1)
            UTILITYDebugAusgabe(myWriter2, "##################################", 0, 0, -1)
            UTILITYDebugAusgabe(myWriter2, "a0api_zoll   [inch2    ] : " & UTILITYMyFormat(GlobalBufferV4.bau.form9_vorh_querschnitt_a0api_zoll, 20) & " |" & "Aus Datenbestand des gewaehlten Ventils", 0, 0, 0)
            UTILITYDebugAusgabe(myWriter2, "a0ist_zoll   [inch2    ] : " & UTILITYMyFormat(GlobalBufferV4.bau.form9_vorh_querschnitt_a0ist_zoll, 20) & " |" & "Aus Datenbestand des gewaehlten Ventils", 0, 0, 0)
            ' The areas are stored in square metres and logged in mm² by multiplying by 1,000,000;
            ' for example, 0.000491 is printed as 491.
            UTILITYDebugAusgabe(myWriter2, "a0           [mm2      ] : " & UTILITYMyFormat(GlobalBufferV4.bau.form9_vorh_querschnitt * 1000000.0F, 20) & " |" & "Vorhandener Querschnitt", 0, 0, 0)
            UTILITYDebugAusgabe(myWriter2, "a0_erf       [mm2      ] : " & UTILITYMyFormat(GlobalBufferV4.bau.form9_erf_querschnitt * 1000000.0F, 20) & " |" & "Erforderlicher Qerschnitt", 0, 0, 0)
            If iVerlassen = 1 Then UTILITYDebugAusgabe(myWriter2, "INFO : Iteration in A_QM wurde verlassen da der Flaechenvergleich (a0 = a0_erf) OK ist.", 0, 0, -1)
            UTILITYDebugAusgabe(myWriter2, "##################################", 0, 0, -1)
            ' A second-pass rc of 1 refreshes the form. Any other value sets
            ' form1_iEndauslegung_OK to -1 and recomputes the two toolbar buttons from it.
            If (rc = 1) Then
                Me.Refresh()
            Else
                ' Nicht weitermachen
                Utility_ErrPos = "08:SDIN_Berechnen2"
                GlobalBufferV4.bau.form1_iEndauslegung_OK = -1
                ToolBarButton3.Enabled = (GlobalBufferV4.bau.form1_iEndauslegung_OK <> 0)
                ToolBarButton4.Enabled = (GlobalBufferV4.bau.form1_iEndauslegung_OK <> 0)

            End If
        End If
        '
        '---------------------------------------------------------------------------------------------------
        ' Writer wieder schliessen
        '
        Finally
        ' Finally runs after success, after a first-pass return of 1 and after exceptions, so
        ' listener removal, log deletion and cursor restore happen on every path.
        Utility_ErrPos = "99:SDIN_Berechnen2"
        '
        Try
            ' Nach der Berechnung nicht weiter zusaetzliche Informationen in die log-Datei
            ' Writer wieder schliessen
            myWriter2.Flush()
            ' The listener is flushed, removed from Debug.Listeners and closed before the file may
            ' be deleted below, which releases the file handle first. When myWriter2 is Nothing,
            ' Flush throws and the empty Catch skips all three steps.
            Debug.Listeners.Remove(myWriter2)
            myWriter2.Close()
        Catch ex As Exception
        End Try
        ' File loeschen wenn Debuglog=0 ist
        If Utility_DebugLog = 0 Then
            ' With Utility_DebugLog = 0 the log file is deleted after every run, so it survives
            ' only when debug logging is on. UTILITYFindeDatei guards Kill, which raises an error
            ' for a missing file.
            If (UTILITYFindeDatei(myfilename, "") = True) Then
                Kill(myfilename)
            End If
        End If
        '
        Windows.Forms.Cursor.Current = mycursor
        End Try
    End Sub

    ''' <summary>
    ''' Handles CheckedChanged for both option1_0 and option1_1, so it runs for the button that
    ''' becomes unchecked as well as for the one that becomes checked. The outcome depends only on
    ''' which control raised the event, not on its Checked value.
    ''' </summary>
    Private Sub option1_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles option1_0.CheckedChanged, option1_1.CheckedChanged
        Dim was As String

        Utility_ErrPos = "01:Option1_0.SelectedIndexChanged"
        ' While NichtAusfuehren is True, the handler leaves LabelStellring,
        ' EndAus_StellringGewaehlt and the results unchanged.
        If NichtAusfuehren = True Then Exit Sub
        ' The name is read late-bound from the Object sender and upper-cased, so the comparison
        ' below does not depend on how the control name is cased.
        was = sender.name
        was = was.ToUpper
        If was = "OPTION1_0" Then
            LabelStellring.Text = "R"
            GlobalBufferV4.bau.EndAus_StellringGewaehlt = "R"
        ElseIf was = "OPTION1_1" Then
            LabelStellring.Text = ""
            GlobalBufferV4.bau.EndAus_StellringGewaehlt = ""
        End If
        ' ErgebnisClear receives the upper-cased sender name on every event that passes the
        ' NichtAusfuehren check, so switching the Stellring option always discards earlier
        ' results.
        Call ErgebnisClear(was, "")

    End Sub
#End Region

End Class
