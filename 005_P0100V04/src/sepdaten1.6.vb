' Runs the two-stage relief-valve sizing calculation for this form and writes its results into the
' shared GlobalBufferV4.bau record. It also fills the material-code labels and text boxes from the
' material list box. SEP_Berechnen2 calls P0100_SEPBerechnen.SEPBerechnen twice with the same
' prepared input values. The first call (was = 3) yields the mass flow that is converted and
' stored as the normalized nameplate value. The second call (was = 2) yields the full result set,
' which is copied field by field into the buffer. The two list-box handlers read a two-character
' material code from the list entry and look up six sep_wcode columns for it.
Imports System.Math
Imports System.IO
Imports ADLabelEx


Partial Public Class sepdaten1
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

#End Region


    ''' <summary>
    ''' Runs the calculation, publishes the results and switches ToolBarButton3/4 on or off. A trace
    ''' file is opened for the run and deleted again unless Utility.Utility_DebugLog is non-zero.
    ''' The two SEPBerechnen calls must stay in this order: the first pass's doub_massenstrom is
    ''' consumed before the second pass is handed the same variable.
    ''' </summary>
    Private Sub SEP_Berechnen2()
        Dim SaveCursor As Cursor
        Dim que_icl_e As String = ""
        Dim que_icl_a As String = ""
        ' doub_wert01..doub_wert42 are prepared by AlleWerteAufbereiten, and the same variables
        ' are passed unchanged to both SEPBerechnen calls. Slots 37 and 38 are zeroed before each
        ' call.
        Dim doub_wert01, doub_wert02, doub_wert03 As Single
        Dim peigen_status As Integer
        Dim doub_wert04, doub_wert05, doub_wert06, doub_wert07, doub_wert08, doub_wert09, doub_wert10,
            doub_wert11, doub_wert12, doub_wert13, doub_wert14, doub_wert15, doub_wert16, doub_wert17,
            doub_wert18, doub_wert19, doub_wert20, doub_wert21, doub_wert22, doub_wert23, doub_wert24,
            doub_wert25, doub_wert26, doub_wert27, doub_wert28, doub_wert29, doub_wert30, doub_wert31,
            doub_wert32, doub_wert33, doub_wert34, doub_wert35, doub_wert36, doub_wert37, doub_wert38 As Single
        Dim iResult, was, ip1, ip2 As Integer
        Dim doub_re_dummy As Single
        Dim i_dummy As Integer
        ' Result slots for the second call only; the first call passes MDEF in their positions, so
        ' these are meaningful only after the second call.
        Dim doub_vorh_querschnitt, doub_erf_querschnitt, doub_drohr_eintritt, doub_drohr_austritt,
            doub_dn_eintritt_z, doub_dn_austritt_z, doub_rest1, doub_rest2,
            doub_baumass_a, doub_baumass_as, doub_baumass_b, doub_baumass_bs, doub_baumass_h1, doub_masse_kg,
            doub_massenstrom, doub_volumenstrom, doub_alphawert,
            doub_wirkl_massenstrom, doub_wirkl_volumenstrom, doub_wirkl_alphawert,
            doub_ueberdruck_eintritt, doub_max_zeta_eintritt, doub_max_le_de_eintritt, doub_max_le_eintritt,
            doub_ueberdruck_austritt, doub_reaktionsk_eintritt, doub_reaktionsk_austritt,
            doub_lwaa, doub_lpaa, doub_lwi,
            doub_lwi500, doub_lwi1000, doub_lwi2000, doub_lwi4000, doub_lwi8000,
            doub_lwa500, doub_lwa1000, doub_lwa2000, doub_lwa4000, doub_lwa8000,
            doub_lwaa500, doub_lwaa1000, doub_lwaa2000, doub_lwaa4000, doub_lwaa8000,
            doub_lp30, doub_lp1, doub_pwl, doub_pslr, doub_druckverl_b, doub_druckverl_p,
            doub_teintritt_sattdampf, doub_zeta_eintritt, doub_zeta_austritt, doub_ta, doub_formel,
            doub_pa_berechnet, doub_te_berechnet, doub_pamax_b_20,
            doub_wert39, doub_wert40, doub_wert41, doub_wert42,
            doub_f01, doub_f02, doub_f03, doub_f04, doub_f05, doub_f06, doub_f07, doub_f08, doub_f09, doub_f10,
            doub_f11, doub_f12, doub_f13, doub_f14, doub_f15, doub_f16, doub_f17, doub_f18, doub_f19, doub_f20 As Single
        Dim str_f650_bereich As String = ""
        Dim str_f650_formel89 As String = ""
        ' Flow areas in square inches; one is logged as taken from the chosen valve's data, and
        ' both are copied to form9_vorh_querschnitt_a0*_zoll.
        Dim doub_a0api_zoll, doub_a0ist_zoll As Single
        ' Set by the second call; a value of 1 is logged as the iteration having stopped because
        ' the area comparison matched.
        Dim iFlaechenvergleich As Integer = 0
        ' Utility_ErrPos is overwritten with a stage tag before each block, so after a failure it
        ' holds the last stage entered, from 00 up to 99 in the Finally part.
        Utility.Utility_ErrPos = "00:SEP_Berechnen2"
        Dim doub_lp30At, doub_lp1At As Single
        ' Stays Nothing if the trace file cannot be created; the Finally block's cleanup is
        ' wrapped in its own Try for that reason.
        Dim debugListener As TextWriterTraceListener = Nothing
        Dim debugDatei As String = ""
        Dim fehler As Exception

        Try
            ' File.CreateText creates the trace file or overwrites an existing one. Any failure
            ' here is swallowed, so the calculation still runs without a log file.
            debugDatei = Global_SEP_Berechnen2
            debugListener = New TextWriterTraceListener(File.CreateText(debugDatei))
            Debug.Listeners.Add(debugListener)
        Catch fehler
        End Try

        Try
        Utility.Utility_ErrPos = "01:SEP_Berechnen2"
        ' The current cursor is saved so it can be restored after the Finally block, once the work
        ' is done.
        SaveCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Utility.Utility_ErrPos = "02:SEP_Berechnen2"
        ' The first argument tags the caller. The 42 value variables that follow are the inputs
        ' both SEPBerechnen calls receive.
        Module1.AlleWerteAufbereiten("SEP_Berechnen2", doub_wert01, doub_wert02, doub_wert03, doub_wert04, doub_wert05,
            doub_wert06, doub_wert07, doub_wert08, doub_wert09, doub_wert10, doub_wert11, doub_wert12, doub_wert13,
            doub_wert14, doub_wert15, doub_wert16, doub_wert17, doub_wert18, doub_wert19, doub_wert20, doub_wert21,
            doub_wert22, doub_wert23, doub_wert24, doub_wert25, doub_wert26, doub_wert27, doub_wert28, doub_wert29,
            doub_wert30, doub_wert31, doub_wert32, doub_wert33, doub_wert34, doub_wert35, doub_wert36, doub_wert37,
            doub_wert38, doub_wert39, doub_wert40, doub_wert41, doub_wert42)

        Utility.Utility_ErrPos = "03:SEP_Berechnen2"
        ' Results are marked as not OK, with both buttons disabled (CBool(0) = False), before
        ' anything is computed. A pass that returns 1 or stops early therefore leaves them
        ' disabled.
        GlobalBufferV4.bau.form1_iEndauslegung_OK = 0
        ToolBarButton3.Enabled = CBool(GlobalBufferV4.bau.form1_iEndauslegung_OK)
        ToolBarButton4.Enabled = CBool(GlobalBufferV4.bau.form1_iEndauslegung_OK)

        ' First pass settings: was = 3 selects the mode the trace text calls the return of qmrech
        ' and qvrech. The ip and wert37/38 slots start at zero.
        was = 3
        ip1 = 0
        ip2 = 0
        doub_wert37 = 0
        doub_wert38 = 0
        doub_re_dummy = 0

        Utility.UTILITYDebugAusgabe(debugListener, "*****************************************", 0, 0, 0)
        Utility.UTILITYDebugAusgabe(debugListener, "Form24.SEP_Berechnen2", 0, 0, 0)
        Utility.UTILITYDebugAusgabe(debugListener, "Normbedingungen fuer Typenschild bestimmen", 0, 0, 0)
        Utility.UTILITYDebugAusgabe(debugListener, "was = 3 = Rueckgabe von qmrech und qvrech", 0, 0, 0)
        Utility.UTILITYDebugAusgabe(debugListener, "*****************************************", 0, 0, 0)

        Utility.Utility_ErrPos = "04:SEP_Berechnen2"
        ' First pass. Only the leading inputs and the outputs up to doub_volumenstrom are real
        ' variables; every later output position gets MDEF, or "" and 0 for the string and integer
        ' slots. Only peigen_status, the two inch areas, doub_massenstrom and doub_volumenstrom
        ' are taken from this call.
        iResult = P0100_SEPBerechnen.SEPBerechnen(debugListener, SEP_Info, was, ip1,
            GlobalBufferV4.bau.form2_ZetaAktiviert, GlobalBufferV4.bau.form2_SchallAktiviert,
            GlobalBufferV4.bau.form2_schallnorm, GlobalBufferV4.bau.form2_schallnorm1,
            GlobalBufferV4.bau.form2_schallnorm2, GlobalBufferV4.bau.form2_schallnorm3,
            GlobalBufferV4.bau.form1_iSortiment, GlobalBufferV4.bau.form2_iregelwerk, GlobalBufferV4.bau.form2_imedium,
            ip2, doub_wert37, doub_wert38, doub_re_dummy, GlobalBufferV4.bau.form2_u_visco,
            doub_wert39, doub_wert40, doub_wert41, doub_wert42,
            doub_wert01, doub_wert02, doub_wert03, doub_wert04, doub_wert05, doub_wert06, doub_wert07, doub_wert08,
            doub_wert09, doub_wert10, doub_wert11, doub_wert12, doub_wert13, doub_wert14, doub_wert15, doub_wert16,
            doub_wert17, doub_wert18, doub_wert19, doub_wert20, doub_wert21, doub_wert22, doub_wert23, doub_wert24,
            doub_wert25, doub_wert26, doub_wert27, doub_wert28, doub_wert29, doub_wert30, doub_wert31, doub_wert32,
            doub_wert33, doub_wert34, doub_wert35, doub_wert36,
            GlobalBufferV4.bau.form28_bmethode, GlobalBufferV4.bau.form28_bmethodewas, GlobalBufferV4.bau.form1_VentilMenge,
            GlobalBufferV4.bau.form1_VentilHaube, GlobalBufferV4.bau.form1_VentilDS, GlobalBufferV4.bau.form1_VentilDSa,
            GlobalBufferV4.bau.form1_VentilSKB, GlobalBufferV4.bau.form1_Ventiliwahl, GlobalBufferV4.bau.form1_Ventilifeld,
            i_dummy, peigen_status, doub_a0api_zoll, doub_a0ist_zoll, doub_massenstrom, doub_volumenstrom,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF,
            "", "", 0, MDEF, MDEF, MDEF)

        ' A return value of 1 skips the normalization, the second pass and all buffer updates. The
        ' buttons then stay disabled from the reset above.
        If iResult = 1 Then
        Else
            Utility.Utility_ErrPos = "05:SEP_Berechnen2"
            ' Media 2 and 3 are the only ones whose first-pass mass flow is logged and turned into
            ' a normalized nameplate value; for other media form9_rechn_massenstrom_norm is left
            ' as it was.
            If GlobalBufferV4.bau.form2_imedium = 2 Or GlobalBufferV4.bau.form2_imedium = 3 Then
                Utility.UTILITYDebugAusgabe(debugListener, "~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~", 0, 0, 0)
                Utility.UTILITYDebugAusgabe(debugListener, "Typenschild Angaben auf dem Ausdruck     ", 0, 0, 0)
                ' CStr(3.0F) renders as "3", so the line ends with "=3" as the overpressure
                ' percentage label.
                Utility.UTILITYDebugAusgabe(debugListener, "qmrech                       [kg/h   ] : " & Utility.UTILITYMyFormat(doub_massenstrom, 20) & " |mit overpressure in % =" & CStr(3.0F), 1, 1, 0)
            End If

            ' The conversion works through shared Einheiten fields. Group, source unit, target
            ' unit and value are set first, and UnitUmrechnen then leaves the converted value in
            ' UNITErgebnis. Here unit 1 is converted to unit 4 within group 7, and the return code
            ' goes to UNITRcode without being checked.
            If GlobalBufferV4.bau.form2_imedium = 2 Then
                Einheiten.UNITGruppe = 7
                Einheiten.UNITEinheit = 1
                Einheiten.UNITEinheitNeu = 4
                Einheiten.UNITWert = doub_massenstrom
                Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
                GlobalBufferV4.bau.form9_rechn_massenstrom_norm = Einheiten.UNITErgebnis
            End If

            ' The same conversion as for medium 2. Both branches write the same field, so at most
            ' one of them applies per run.
            If GlobalBufferV4.bau.form2_imedium = 3 Then
                Einheiten.UNITGruppe = 7
                Einheiten.UNITEinheit = 1
                Einheiten.UNITEinheitNeu = 4
                Einheiten.UNITWert = doub_massenstrom
                Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
                GlobalBufferV4.bau.form9_rechn_massenstrom_norm = Einheiten.UNITErgebnis
            End If

            If GlobalBufferV4.bau.form2_imedium = 2 Or GlobalBufferV4.bau.form2_imedium = 3 Then
                ' Einheiten.UNITText is padded with seven spaces and cut to seven characters, so
                ' the unit label always fills a 7-character column in the trace.
                Utility.UTILITYDebugAusgabe(debugListener, "form9_rechn_massenstrom_norm [" & Mid(Einheiten.UNITText & Space(7), 1, 7) & "] : " & Utility.UTILITYMyFormat(Einheiten.UNITErgebnis, 20) & " |mit overpressure in % =" & CStr(3.0F), 1, 1, 0)
                Utility.UTILITYDebugAusgabe(debugListener, "~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~", 0, 0, 0)
            End If

            ' These slots are reset for the second pass so it does not start from anything the
            ' first pass left in them. was = 2 is traced as the normal final design.
            was = 2
            ip1 = 0
            ip2 = 0
            doub_wert37 = 0
            doub_wert38 = 0
            doub_re_dummy = 0

            Utility.UTILITYDebugAusgabe(debugListener, "******************************", 0, 0, 0)
            Utility.UTILITYDebugAusgabe(debugListener, "Form24.SEP_Berechnen2", 0, 0, 0)
            Utility.UTILITYDebugAusgabe(debugListener, "was = 2 = Normale Endauslegung", 0, 0, 0)
            Utility.UTILITYDebugAusgabe(debugListener, "******************************", 0, 0, 0)

            Utility.Utility_ErrPos = "06:SEP_Berechnen2"
            ' Second pass, with every output position bound to a local. The final argument passes
            ' form1_Ventild0ist straight from the buffer. Its results are copied to
            ' GlobalBufferV4.bau below whatever iResult returns; only the button state depends on
            ' it.
            iResult = P0100_SEPBerechnen.SEPBerechnen(debugListener, SEP_Info, was, ip1,
                GlobalBufferV4.bau.form2_ZetaAktiviert, GlobalBufferV4.bau.form2_SchallAktiviert,
                GlobalBufferV4.bau.form2_schallnorm, GlobalBufferV4.bau.form2_schallnorm1,
                GlobalBufferV4.bau.form2_schallnorm2, GlobalBufferV4.bau.form2_schallnorm3,
                GlobalBufferV4.bau.form1_iSortiment, GlobalBufferV4.bau.form2_iregelwerk, GlobalBufferV4.bau.form2_imedium,
                ip2, doub_wert37, doub_wert38, doub_re_dummy, GlobalBufferV4.bau.form2_u_visco,
                doub_wert39, doub_wert40, doub_wert41, doub_wert42,
                doub_wert01, doub_wert02, doub_wert03, doub_wert04, doub_wert05, doub_wert06, doub_wert07, doub_wert08,
                doub_wert09, doub_wert10, doub_wert11, doub_wert12, doub_wert13, doub_wert14, doub_wert15, doub_wert16,
                doub_wert17, doub_wert18, doub_wert19, doub_wert20, doub_wert21, doub_wert22, doub_wert23, doub_wert24,
                doub_wert25, doub_wert26, doub_wert27, doub_wert28, doub_wert29, doub_wert30, doub_wert31, doub_wert32,
                doub_wert33, doub_wert34, doub_wert35, doub_wert36,
                GlobalBufferV4.bau.form28_bmethode, GlobalBufferV4.bau.form28_bmethodewas, GlobalBufferV4.bau.form1_VentilMenge,
                GlobalBufferV4.bau.form1_VentilHaube, GlobalBufferV4.bau.form1_VentilDS, GlobalBufferV4.bau.form1_VentilDSa,
                GlobalBufferV4.bau.form1_VentilSKB, GlobalBufferV4.bau.form1_Ventiliwahl, GlobalBufferV4.bau.form1_Ventilifeld,
                i_dummy, peigen_status, doub_a0api_zoll, doub_a0ist_zoll, doub_massenstrom, doub_volumenstrom,
                doub_vorh_querschnitt, doub_erf_querschnitt, doub_drohr_eintritt, doub_drohr_austritt,
                doub_dn_eintritt_z, doub_dn_austritt_z, doub_rest1, doub_rest2,
                doub_baumass_a, doub_baumass_as, doub_baumass_b, doub_baumass_bs, doub_baumass_h1, doub_masse_kg,
                doub_alphawert, doub_wirkl_massenstrom, doub_wirkl_volumenstrom, doub_wirkl_alphawert,
                doub_ueberdruck_eintritt, doub_max_zeta_eintritt, doub_max_le_de_eintritt, doub_max_le_eintritt,
                doub_ueberdruck_austritt, doub_reaktionsk_eintritt, doub_reaktionsk_austritt,
                doub_lwaa, doub_lpaa, doub_lwi,
                doub_lwi500, doub_lwi1000, doub_lwi2000, doub_lwi4000, doub_lwi8000,
                doub_lwa500, doub_lwa1000, doub_lwa2000, doub_lwa4000, doub_lwa8000,
                doub_lwaa500, doub_lwaa1000, doub_lwaa2000, doub_lwaa4000, doub_lwaa8000,
                doub_lp30, doub_lp1, doub_pwl, doub_pslr, doub_druckverl_b, doub_druckverl_p,
                doub_teintritt_sattdampf, doub_zeta_eintritt, doub_zeta_austritt, doub_ta, doub_formel,
                doub_pa_berechnet, doub_te_berechnet, doub_pamax_b_20,
                doub_f01, doub_f02, doub_f03, doub_f04, doub_f05, doub_f06, doub_f07, doub_f08, doub_f09, doub_f10,
                doub_f11, doub_f12, doub_f13, doub_f14, doub_f15, doub_f16, doub_f17, doub_f18, doub_f19, doub_f20,
                str_f650_bereich, str_f650_formel89, iFlaechenvergleich, doub_lp30At, doub_lp1At,
                GlobalBufferV4.bau.form1_Ventild0ist)

            Utility.Utility_ErrPos = "07:SEP_Berechnen2"
            ' Field-by-field publication of the second-pass results. Later forms and printouts
            ' read the form9_*, EndAus_* and Geometrie_* fields, not these locals.
            GlobalBufferV4.bau.form9_VentilDurchFlaechenvergleich = iFlaechenvergleich
            GlobalBufferV4.bau.form9_vorh_querschnitt_a0api_zoll = doub_a0api_zoll
            GlobalBufferV4.bau.form9_vorh_querschnitt_a0ist_zoll = doub_a0ist_zoll
            GlobalBufferV4.bau.form9_peigengegendruck_status = peigen_status
            GlobalBufferV4.bau.form9_vorh_querschnitt = doub_vorh_querschnitt
            GlobalBufferV4.bau.form9_erf_querschnitt = doub_erf_querschnitt
            GlobalBufferV4.bau.form9_rechn_massenstrom = doub_massenstrom
            GlobalBufferV4.bau.form9_rechn_volumenstrom = doub_volumenstrom
            GlobalBufferV4.bau.form9_rechn_alphawert = doub_alphawert
            GlobalBufferV4.bau.form9_wirkl_massenstrom = doub_wirkl_massenstrom
            GlobalBufferV4.bau.form9_wirkl_volumenstrom = doub_wirkl_volumenstrom
            GlobalBufferV4.bau.form9_wirkl_alphawert = doub_wirkl_alphawert
            GlobalBufferV4.bau.form9_ueberdruck_eintritt = doub_ueberdruck_eintritt
            GlobalBufferV4.bau.form9_max_zeta_eintritt = doub_max_zeta_eintritt
            GlobalBufferV4.bau.form9_max_le_de_eintritt = doub_max_le_de_eintritt
            GlobalBufferV4.bau.form9_max_le_eintritt = doub_max_le_eintritt
            GlobalBufferV4.bau.form9_drohr_eintritt = doub_drohr_eintritt
            GlobalBufferV4.bau.form9_drohr_austritt = doub_drohr_austritt
            GlobalBufferV4.bau.form9_ueberdruck_austritt = doub_ueberdruck_austritt
            GlobalBufferV4.bau.form9_pamax_b_20 = doub_pamax_b_20
            GlobalBufferV4.bau.form9_reaktionsk_eintritt = doub_reaktionsk_eintritt
            GlobalBufferV4.bau.form9_reaktionsk_austritt = doub_reaktionsk_austritt
            GlobalBufferV4.bau.form9_lwaa = doub_lwaa
            GlobalBufferV4.bau.form9_lpaa = doub_lpaa
            GlobalBufferV4.bau.form9_lwi = doub_lwi
            GlobalBufferV4.bau.form9_lwi500 = doub_lwi500
            GlobalBufferV4.bau.form9_lwi1000 = doub_lwi1000
            GlobalBufferV4.bau.form9_lwi2000 = doub_lwi2000
            GlobalBufferV4.bau.form9_lwi4000 = doub_lwi4000
            GlobalBufferV4.bau.form9_lwi8000 = doub_lwi8000
            GlobalBufferV4.bau.form9_lwa500 = doub_lwa500
            GlobalBufferV4.bau.form9_lwa1000 = doub_lwa1000
            GlobalBufferV4.bau.form9_lwa2000 = doub_lwa2000
            GlobalBufferV4.bau.form9_lwa4000 = doub_lwa4000
            GlobalBufferV4.bau.form9_lwa8000 = doub_lwa8000
            GlobalBufferV4.bau.form9_lwaa500 = doub_lwaa500
            GlobalBufferV4.bau.form9_lwaa1000 = doub_lwaa1000
            GlobalBufferV4.bau.form9_lwaa2000 = doub_lwaa2000
            GlobalBufferV4.bau.form9_lwaa4000 = doub_lwaa4000
            GlobalBufferV4.bau.form9_lwaa8000 = doub_lwaa8000
            GlobalBufferV4.bau.form9_lp30 = doub_lp30
            GlobalBufferV4.bau.form9_lp1 = doub_lp1
            GlobalBufferV4.bau.form9_lp30At = doub_lp30At
            GlobalBufferV4.bau.form9_lp1At = doub_lp1At
            GlobalBufferV4.bau.form9_pwl = doub_pwl
            GlobalBufferV4.bau.form9_pslr = doub_pslr
            GlobalBufferV4.bau.form9_druckverl_eintritt_b = doub_druckverl_b
            GlobalBufferV4.bau.form9_druckverl_eintritt_p = doub_druckverl_p
            GlobalBufferV4.bau.form9_teintritt_sattdampf = doub_teintritt_sattdampf
            GlobalBufferV4.bau.form9_zeta_eintritt = doub_zeta_eintritt
            GlobalBufferV4.bau.form9_zeta_austritt = doub_zeta_austritt
            GlobalBufferV4.bau.form9_ta = doub_ta
            GlobalBufferV4.bau.form9_formel = doub_formel
            GlobalBufferV4.bau.EndAus_pa_berechnet = doub_pa_berechnet
            GlobalBufferV4.bau.EndAus_te_berechnet = doub_te_berechnet
            GlobalBufferV4.bau.form9_f01 = doub_f01
            GlobalBufferV4.bau.form9_f02 = doub_f02
            GlobalBufferV4.bau.form9_f03 = doub_f03
            GlobalBufferV4.bau.form9_f04 = doub_f04
            GlobalBufferV4.bau.form9_f05 = doub_f05
            GlobalBufferV4.bau.form9_f06 = doub_f06
            GlobalBufferV4.bau.form9_f07 = doub_f07
            GlobalBufferV4.bau.form9_f08 = doub_f08
            GlobalBufferV4.bau.form9_f09 = doub_f09
            GlobalBufferV4.bau.form9_f10 = doub_f10
            GlobalBufferV4.bau.form9_f11 = doub_f11
            GlobalBufferV4.bau.form9_f12 = doub_f12
            GlobalBufferV4.bau.form9_f13 = doub_f13
            GlobalBufferV4.bau.form9_f14 = doub_f14
            GlobalBufferV4.bau.form9_f15 = doub_f15
            GlobalBufferV4.bau.form9_f16 = doub_f16
            GlobalBufferV4.bau.form9_f17 = doub_f17
            GlobalBufferV4.bau.form9_f18 = doub_f18
            GlobalBufferV4.bau.form9_f19 = doub_f19
            GlobalBufferV4.bau.form9_f20 = doub_f20
            GlobalBufferV4.bau.form9_f650_bereich = str_f650_bereich
            GlobalBufferV4.bau.form9_f650_formel89 = str_f650_formel89
            ' The pipe diameters are stored twice: here under the Geometrie_*_m names and above as
            ' form9_drohr_eintritt/austritt.
            GlobalBufferV4.bau.Geometrie_dn_eintritt_m = doub_drohr_eintritt
            GlobalBufferV4.bau.Geometrie_dn_austritt_m = doub_drohr_austritt
            ' que_icl_e and que_icl_a are initialized before the call and passed to neither
            ' SEPBerechnen call, so these two fields get Val of that initial string.
            GlobalBufferV4.bau.Geometrie_iclass_e = CSng(Val(que_icl_e))
            GlobalBufferV4.bau.Geometrie_iclass_a = CSng(Val(que_icl_a))
            GlobalBufferV4.bau.Geometrie_baumass_a_m = doub_baumass_a
            GlobalBufferV4.bau.Geometrie_baumass_as_m = doub_baumass_as
            GlobalBufferV4.bau.Geometrie_baumass_b_m = doub_baumass_b
            GlobalBufferV4.bau.Geometrie_baumass_bs_m = doub_baumass_bs
            GlobalBufferV4.bau.Geometrie_baumass_h1_m = doub_baumass_h1
            GlobalBufferV4.bau.Geometrie_masse_kg = doub_masse_kg
            ' CStr formats using the current culture, so the decimal separator stored in these
            ' string fields follows the machine's regional settings.
            GlobalBufferV4.bau.Geometrie_dn_eintritt_z = CStr(doub_dn_eintritt_z)
            GlobalBufferV4.bau.Geometrie_dn_austritt_z = CStr(doub_dn_austritt_z)

            ' Trace summary of the chosen valve. This block is written after the buffer update, so
            ' it shows the published values.
            Utility.UTILITYDebugAusgabe(debugListener, " ", 0, 0, -1)
            Utility.UTILITYDebugAusgabe(debugListener, "##################################", 0, 0, -1)
            Utility.UTILITYDebugAusgabe(debugListener, "## Ergebnisse gewaehltes Ventil ##", 0, 0, -1)
            Utility.UTILITYDebugAusgabe(debugListener, "##################################", 0, 0, -1)
            Utility.UTILITYDebugAusgabe(debugListener, "a0ist_zoll   [inch2    ] : " & Utility.UTILITYMyFormat(GlobalBufferV4.bau.form9_vorh_querschnitt_a0ist_zoll, 20) & " |Aus Datenbestand des gewaehlten Ventils", 0, 0, 0)
            ' The areas are held in square metres and multiplied by 1,000,000 for the mm² column;
            ' for example 0.000314 m² is logged as 314 mm².
            Utility.UTILITYDebugAusgabe(debugListener, "a0           [mm2      ] : " & Utility.UTILITYMyFormat(GlobalBufferV4.bau.form9_vorh_querschnitt * 1000000.0F, 20) & " |Vorhandener Querschnitt", 0, 0, 0)
            Utility.UTILITYDebugAusgabe(debugListener, "a0_erf       [mm2      ] : " & Utility.UTILITYMyFormat(GlobalBufferV4.bau.form9_erf_querschnitt * 1000000.0F, 20) & " |Erforderlicher Qerschnitt", 0, 0, 0)
            If iFlaechenvergleich = 1 Then Utility.UTILITYDebugAusgabe(debugListener, "INFO : Iteration in A_QM wurde verlassen da der Flaechenvergleich (a0 = a0_erf) OK ist.", 0, 0, -1)
            Utility.UTILITYDebugAusgabe(debugListener, "##################################", 0, 0, -1)

            ' This tests the second call's result. A return of 1 only repaints the form, and the
            ' buttons stay disabled from the initial reset.
            If iResult = 1 Then
                Me.Refresh()
            Else
                Utility.Utility_ErrPos = "08:SEP_Berechnen2"
                ' A value of -1 converts to True under CBool, enabling both buttons. It also marks
                ' the final design as OK in the shared buffer.
                GlobalBufferV4.bau.form1_iEndauslegung_OK = -1
                ToolBarButton3.Enabled = CBool(GlobalBufferV4.bau.form1_iEndauslegung_OK)
                ToolBarButton4.Enabled = CBool(GlobalBufferV4.bau.form1_iEndauslegung_OK)
            End If
        End If

        Finally
        ' The Finally part runs on both normal completion and exceptions, so the trace listener is
        ' always detached from Debug.Listeners.
        Utility.Utility_ErrPos = "99:SEP_Berechnen2"
        Try
            ' Flush, Remove and Close are attempted in one Try. When the listener is Nothing, the
            ' first call throws and the rest are skipped silently.
            debugListener.Flush()
            Debug.Listeners.Remove(debugListener)
            debugListener.Close()
        Catch ex As Exception
        End Try
        End Try

        ' The trace file is kept only when Utility_DebugLog is non-zero. Otherwise it is deleted
        ' after the listener has been closed, which releases the file handle.
        If Utility.Utility_DebugLog = 0 Then
            If Utility.UTILITYFindeDatei(debugDatei, "") Then
                Kill(debugDatei)
            End If
        End If

        ' The cursor is restored last, after the trace file has been dealt with.
        System.Windows.Forms.Cursor.Current = SaveCursor
    End Sub

#Region " MaterialCode "
        ''' <summary>
        ''' Shows the six sep_wcode columns for the material code of the selected list entry. It
        ''' then refreshes the valve label and clears the results, because a new material
        ''' invalidates the previous calculation.
        ''' </summary>
        Private Sub List2_0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List2_0.SelectedIndexChanged
            Dim s As String
            Dim c As String
            Utility.Utility_ErrPos = "01:List2_0.SelectedIndexChanged"

            ' When NichtAusfuehren is True the handler returns without touching any label, so
            ' setting the flag lets code change the list without these side effects.
            If (NichtAusfuehren = True) Then
                Exit Sub
            End If

            s = List2_0.SelectedItem.ToString
            ' The code is the first two characters of the entry, trimmed. For example, "07 Steel"
            ' gives "07", and Val("07") = 7 is used as the sep_wcode row.
            c = Trim(Mid(s, 1, 2)) 'Materialcode
            LabelMatCode.Text = c
            LabelMatCodeM.Text = ""


            If (Trim(c) <> "") Then
                ' The six labels map to columns 0 to 5 of the sep_wcode row for the numeric code.
                Label1_0.Text = sep_wcode(Val(c), 0)
                Label1_1.Text = sep_wcode(Val(c), 1)
                Label1_2.Text = sep_wcode(Val(c), 2)
                Label1_3.Text = sep_wcode(Val(c), 3)
                Label1_4.Text = sep_wcode(Val(c), 4)
                Label1_5.Text = sep_wcode(Val(c), 5)
            Else
                Label1_0.Text = ""
                Label1_1.Text = ""
                Label1_2.Text = ""
                Label1_3.Text = ""
                Label1_4.Text = ""
                Label1_5.Text = ""
            End If

            ' Label1_4 (column 4) is blanked for hood types "O" and "C" even when a code was
            ' found. This check has to come after the lookup so it overrides it.
            Label1_4.ForeColor = Color.Blue
            If GlobalBufferV4.bau.form1_VentilHaube = "O" Or GlobalBufferV4.bau.form1_VentilHaube = "C" Then
                Label1_4.Text = ""
            End If

            ' Auslesen runs before LabelInfo2 is set, so the label shows SP_VentilBezEndauslegung
            ' as it stands after that call.
            Auslesen("")
            LabelInfo2.Text = GlobalBufferV4.bau.SP_VentilBezEndauslegung
            ErgebnisClear("", "")
        End Sub

    ''' <summary>
    ''' A right-click copies the clicked entry into the editable Text1_ boxes: the code, its name
    ''' and the six sep_wcode columns. It uses the item under the pointer, which need not be the
    ''' selected item.
    ''' </summary>
    Private Sub List2_0_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles List2_0.MouseUp

          Dim box As ListBox = CType(sender, ListBox)
          Dim pt As Drawing.Point = New Drawing.Point(e.X, e.Y)
          ' IndexFromPoint returns -1 when the click is below the last item or over empty space;
          ' the handler then exits at the check further down.
          Dim index As Integer = box.IndexFromPoint(pt)
          Dim s As String
          Dim s1 As String
          Dim s2 As String
          Dim k As Integer
          Utility.Utility_ErrPos = "01:List2_0.MouseUp"

            If (NichtAusfuehren = True) Then
                Exit Sub
            End If

            If (index = -1) Then Exit Sub

            If (e.Button = MouseButtons.Right) Then
                s = List2_0.Items(index).ToString
                ' Example: "12 Steel | x" gives s1 = "12". s2 starts at character 4 as "Steel |
                ' x", and the cut before the first "|" leaves "Steel". Without a "|", the whole
                ' trimmed remainder is kept.
                s1 = Trim(Mid(s, 1, 2)) 'Materialcode
                s2 = Trim(Mid(s, 4))
                k = InStr(s2, "|")
                If (k > 0) Then s2 = Trim$(Mid(s2, 1, (k - 1)))

                If (Trim(s1) <> "") Then
                    Text1_0.Text = s1
                    Text1_1.Text = s2
                    ' Text1_2 to Text1_7 hold columns 0 to 5 of the sep_wcode row, so Text1_6
                    ' matches Label1_4 in the selection handler.
                    Text1_2.Text = sep_wcode(Val(s1), 0)
                    Text1_3.Text = sep_wcode(Val(s1), 1)
                    Text1_4.Text = sep_wcode(Val(s1), 2)
                    Text1_5.Text = sep_wcode(Val(s1), 3)
                    Text1_6.Text = sep_wcode(Val(s1), 4)
                    Text1_7.Text = sep_wcode(Val(s1), 5)
                Else
                    Text1_0.Text = ""
                    Text1_1.Text = ""
                    Text1_2.Text = ""
                    Text1_3.Text = ""
                    Text1_4.Text = ""
                    Text1_5.Text = ""
                    Text1_6.Text = ""
                    Text1_7.Text = ""
                End If

                ' The same hood-type rule as for Label1_4: column 4 is blanked for "O" and "C"
                ' after it was filled.
                If GlobalBufferV4.bau.form1_VentilHaube = "O" Or GlobalBufferV4.bau.form1_VentilHaube = "C" Then Text1_6.Text = ""

                ' Results are cleared only on a right-click; other mouse buttons leave this
                ' handler without changes.
                ErgebnisClear("", "")
            End If

        End Sub

#End Region

    End Class
