' Holds the calculation and option handling of the sdaten8 form. Berechnen2 reads the inputs
' through AlleWerteAufbereiten and calls P0100_SBerechnung.SBerechnen twice. The first call, in
' mode 3, yields qmrech and qvrech, which are turned into a normalized mass or volume flow that
' depends on form2_imedium. The second call, in mode 2, fills the full result set, which is copied
' into GlobalBufferV4.bau and decides whether toolbar buttons 3 and 4 end up enabled. A trace
' listener is attached for the run and its file is deleted afterwards unless debug logging is on.
' Option Strict Off lets the option handler read eventSender.name late-bound.
Option Strict Off
Option Explicit On

Partial Public Class sdaten8
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Publishes the second pass's results into GlobalBufferV4.bau whatever that pass returns. A
    ''' return of 1 from the first call skips everything after it. A return of 1 from the second
    ''' call leaves both toolbar buttons disabled. Any other pair of return codes enables them.
    ''' </summary>
    Private Sub Berechnen2()
        ' Holds the cursor shown before the wait cursor is set, so the end of the method can put
        ' it back.
        Dim HCursor As System.Windows.Forms.Cursor
        Dim eingabe1 As Single
        Dim eingabe2 As Single
        Dim eingabe3 As Single
        Dim rcodeGegendruck As Integer
        Dim q_k As Single
        Dim c_k As Single
        Dim pb As Single
        Dim pa As Single
        Dim te As Single
        Dim di_te As Single
        Dim m_period As Single
        Dim gibt As Single
        Dim medium_ As Single
        Dim viko_ As Single
        Dim iex As Single
        Dim iexp As Single
        Dim k As Single
        Dim tk As Single
        Dim zeta_k As Single
        Dim ta As Single
        Dim md As Single
        Dim md_comp As Single
        Dim vd As Single
        Dim wdruck As Single
        Dim sschall As Single
        Dim kmod As Single
        Dim kmod_comp As Single
        Dim kv As Single
        Dim xmitte As Single
        Dim delta_p As Single
        Dim delta_p_comp As Single
        Dim delta_pk As Single
        Dim rho_a As Single
        Dim vo_caller As Single
        Dim fpressure As Single
        Dim Fluidie_rho As Single
        Dim Fluidie_vo As Single
        Dim bmethode As Single
        Dim bmethodewas As Single
        ' Return code of each SBerechnen call; it is only ever compared with 1 here.
        Dim Ergebnis As Integer
        ' Selects the SBerechnen mode: 3 for the first pass and 2 for the second, as the trace
        ' banners state.
        Dim was2 As Integer
        Dim bitmap_index As Integer
        Dim rcode As Integer
        Dim ogh As Single
        Dim ventilrcode As Integer
        Dim molmasse As Single
        Dim molnormvolumen As Single
        Dim unitleer As Single
        Dim erg_vorh_querschnitt As Single
        Dim erg_erf_querschnitt As Single
        Dim erg_drohr_eintritt As Single
        Dim erg_drohr_austritt As Single
        Dim erg_iclass_e As Single
        Dim erg_iclass_a As Single
        Dim erg_baumass_a_m As Single
        Dim erg_baumass_b_m As Single
        Dim erg_baumass_c_m As Single
        Dim erg_baumass_s_m As Single
        Dim erg_masse_lbs As Single
        Dim erg_masse_kg As Single
        Dim qmrech As Single
        Dim qvrech As Single
        Dim erg_rechn_alphawert As Single
        Dim erg_wirkl_massenstrom As Single
        Dim erg_wirkl_volumenstrom As Single
        Dim erg_wirkl_alphawert As Single
        Dim erg_ueberdruck_eintritt As Single
        Dim erg_max_zeta_eintritt As Single
        Dim erg_max_le_de_eintritt As Single
        Dim erg_max_le_eintritt As Single
        Dim erg_ueberdruck_austritt As Single
        Dim erg_reaktionsk_eintritt As Single
        Dim erg_reaktionsk_austritt As Single
        Dim erg_lwaa As Single
        Dim erg_lpaa As Single
        Dim erg_lwi As Single
        Dim erg_lwi500 As Single
        Dim erg_lwi1000 As Single
        Dim erg_lwi2000 As Single
        Dim erg_lwi4000 As Single
        Dim erg_lwi8000 As Single
        Dim erg_lwa500 As Single
        Dim erg_lwa1000 As Single
        Dim erg_lwa2000 As Single
        Dim erg_lwa4000 As Single
        Dim erg_lwa8000 As Single
        Dim erg_lwaa500 As Single
        Dim erg_lwaa1000 As Single
        Dim erg_lwaa2000 As Single
        Dim erg_lwaa4000 As Single
        Dim erg_lwaa8000 As Single
        Dim erg_lp30 As Single
        Dim erg_lp1 As Single
        Dim erg_pwl As Single
        Dim erg_pslr As Single
        Dim erg_druckverl_eintritt_b As Single
        Dim erg_druckverl_eintritt_p As Single
        Dim erg_teintritt_sattdampf As Single
        Dim erg_zeta_eintritt As Single
        Dim erg_zeta_austritt As Single
        Dim erg_ta As Single
        Dim erg_formel As Single
        Dim erg_pa_berechnet As Single
        Dim erg_te_berechnet As Single
        Dim erg_pamax_b_20 As Single
        Dim PintMinG As Single
        Dim EndAus_PamaxVorgabeFuerTabelle3 As Single
        Dim Pamaxb20 As Single
        Dim EndAus_TemperaturAusgangVorgabe As Single
        Dim erg_f01 As Single
        Dim erg_f02 As Single
        Dim erg_f03 As Single
        Dim erg_f04 As Single
        Dim erg_f05 As Single
        Dim erg_f06 As Single
        Dim erg_f07 As Single
        Dim erg_f08 As Single
        Dim erg_f09 As Single
        Dim erg_f10 As Single
        Dim erg_f11 As Single
        Dim erg_f12 As Single
        Dim erg_f13 As Single
        Dim erg_f14 As Single
        Dim erg_f15 As Single
        Dim erg_f16 As Single
        Dim erg_f17 As Single
        Dim erg_f18 As Single
        Dim erg_f19 As Single
        Dim erg_f20 As Single
        ' The text results start as "" so they hold a defined value when handed to the second
        ' call.
        Dim erg_f650_bereich As String = ""
        Dim erg_f650_formel89 As String = ""
        Dim erg_dn_eintritt_z As String = ""
        Dim erg_dn_austritt_z As String = ""
        Dim erg_baumass_a_z As String = ""
        Dim erg_baumass_b_z As String = ""
        Dim erg_baumass_c_z As String = ""
        Dim erg_baumass_s_z As String = ""
        Dim a0api_zoll As Single
        Dim a0ist_zoll As Single
        ' Filled by the second call. A value of 1 adds an info line to the trace, and the value is
        ' always copied to form9_VentilDurchFlaechenvergleich.
        Dim ventildurchflaechenvergleich As Integer = 0
        Dim schall_lpa30m_Wert_At As Single
        Dim schall_lpa1m_Wert_At As Single

        ' S_Debug keeps the trace file path after the listener is closed, so the file can be found
        ' again for deletion at the end.
        Dim S_Debug As String
        Dim FDebug_Writer As System.Diagnostics.TextWriterTraceListener

        S_Debug = ""
        ' Each step writes its own "NN:Berechnen2" marker into the shared Utility_ErrPos, so its
        ' last value shows the step reached. 99 marks the cleanup.
        Utility_ErrPos = "00:Berechnen2"

        ' neuen Debug Text öffnen
        Try
            ' File.CreateText creates or overwrites the file named by Global_S_Berechnen2, and the
            ' writer is attached as a Debug listener. If this throws, the empty Catch lets the
            ' calculation go on without a trace file.
            S_Debug = Global_S_Berechnen2
            FDebug_Writer = New System.Diagnostics.TextWriterTraceListener(System.IO.File.CreateText(S_Debug))
            System.Diagnostics.Debug.Listeners.Add(FDebug_Writer)
        Catch ex As Exception

        End Try

        ' The Finally always flushes, detaches and closes the listener. The file deletion and
        ' cursor restore after End Try only run when no exception leaves this block.
        Try
        Utility_ErrPos = "01:Berechnen2"

        '---Cursor-Shape-Änderung merken
        HCursor = System.Windows.Forms.Cursor.Current

        '---Cursor-Shape-Änderung
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' AlleWerteAufbereiten receives every local input variable. Both SBerechnen calls later
        ' take these same variables in the same order.
        Utility_ErrPos = "02:Berechnen2"

        ' Werte aus GlobalBuffer holen und dann in Einheiten umrechnen
        AlleWerteAufbereiten("Berechnen2", eingabe1, eingabe2, eingabe3, q_k, c_k, pb, pa, te, _
                             di_te, m_period, gibt, medium_, viko_, iex, iexp, k, tk, zeta_k, _
                             ta, md, md_comp, vd, wdruck, sschall, kmod, kmod_comp, kv, xmitte, _
                             delta_p, delta_p_comp, delta_pk, rho_a, vo_caller, fpressure, _
                             Fluidie_rho, Fluidie_vo, bmethode, bmethodewas, _
                             PintMinG, EndAus_PamaxVorgabeFuerTabelle3, Pamaxb20, EndAus_TemperaturAusgangVorgabe)

        Utility_ErrPos = "03:Berechnen2"

        ' Before any calculation the final-design flag is cleared and both buttons are disabled
        ' (CBool(0) is False). They only come back on in the Else branch at the end of the second
        ' pass.
        GlobalBufferV4.bau.form1_iEndauslegung_OK = 0
        ToolBarButton3.Enabled = CBool(GlobalBufferV4.bau.form1_iEndauslegung_OK)
        ToolBarButton4.Enabled = CBool(GlobalBufferV4.bau.form1_iEndauslegung_OK)

        ' Control values for the first pass. The same values are set again before the second pass.
        was2 = 3
        bitmap_index = 0
        rcode = 0
        bmethode = 0
        bmethodewas = 0
        ogh = 0

        ' Banner in the trace file that marks the start of the first pass.
        Call UTILITYDebugAusgabe(FDebug_Writer, "*****************************************", 0, 0, 0)
        Call UTILITYDebugAusgabe(FDebug_Writer, "Form12.Berechnen2", 0, 0, 0)
        Call UTILITYDebugAusgabe(FDebug_Writer, "Normbedingungen fuer Typenschild bestimmen", 0, 0, 0)
        Call UTILITYDebugAusgabe(FDebug_Writer, "was = 3 = Rueckgabe von qmrech und qvrech", 0, 0, 0)
        Call UTILITYDebugAusgabe(FDebug_Writer, "*****************************************", 0, 0, 0)

        ' The return value of the next call decides everything that follows. A result of 1 ends
        ' the method with no normalized flow and no second pass. Otherwise the qmrech and qvrech
        ' from this pass feed the unit conversions below.
        Utility_ErrPos = "04:Berechnen2"

        ' This call uses was2 = 3, so it only fills qmrech and qvrech. The MDEF markers and
        ' empty strings sit in the result slots, so anything written there is dropped.
        Ergebnis = P0100_SBerechnung.SBerechnen(FDebug_Writer, S_Info, was2, bitmap_index, GlobalBufferV4.bau.form2_ZetaAktiviert, GlobalBufferV4.bau.form2_SchallAktiviert, GlobalBufferV4.bau.form2_schallnorm, GlobalBufferV4.bau.form2_schallnorm1, GlobalBufferV4.bau.form2_schallnorm2, GlobalBufferV4.bau.form2_schallnorm3, _
                                                GlobalBufferV4.bau.form1_iSortiment, GlobalBufferV4.bau.form2_iregelwerk, GlobalBufferV4.bau.form2_imedium, rcode, bmethode, bmethodewas, _
                                                ogh, GlobalBufferV4.bau.form2_u_visco, PintMinG, EndAus_PamaxVorgabeFuerTabelle3, Pamaxb20, EndAus_TemperaturAusgangVorgabe, _
                                                eingabe1, eingabe2, eingabe3, q_k, c_k, pb, pa, te, _
                                                di_te, m_period, gibt, medium_, viko_, iex, iexp, k, tk, zeta_k, _
                                                ta, md, md_comp, vd, wdruck, sschall, kmod, kmod_comp, kv, xmitte, _
                                                delta_p, delta_p_comp, delta_pk, rho_a, vo_caller, fpressure, _
                                                Fluidie_rho, Fluidie_vo, _
                                                GlobalBufferV4.bau.form28_bmethode, GlobalBufferV4.bau.form28_bmethodewas, GlobalBufferV4.bau.form1_VentilMenge, _
                                                GlobalBufferV4.bau.form1_VentilHaube, GlobalBufferV4.bau.form1_VentilDS, GlobalBufferV4.bau.form1_VentilSKB, GlobalBufferV4.bau.form1_Ventiliwahl, _
                                                GlobalBufferV4.bau.form1_Ventilifeld, ventilrcode, rcodeGegendruck, a0api_zoll, a0ist_zoll, qmrech, qvrech, _
                                                MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                "", "", "", "", "", "", "", "", _
                                                0, MDEF, MDEF)

        ' Any result other than 1 lets the method go on to the conversion and the second pass.
        If Ergebnis <> 1 Then

            Utility_ErrPos = "05:Berechnen2"

            ' The fixed molar mass of 28.96, the MDEF filler in unitleer and the configured molar
            ' norm volume are only passed on in the medium 1 branch, to UnitUmrechnen1.
            molmasse = 28.96F
            unitleer = MDEF
            molnormvolumen = GlobalBufferV4.bau.form2_MolaresNormvolumen

            ' For media 1 to 3 the raw qmrech is logged first. The 10 % overpressure in the text
            ' is a fixed literal and is not computed here.
            If GlobalBufferV4.bau.form2_imedium = 1 Or GlobalBufferV4.bau.form2_imedium = 2 Or GlobalBufferV4.bau.form2_imedium = 3 Then
                Call UTILITYDebugAusgabe(FDebug_Writer, "~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~", 0, 0, 0)
                Call UTILITYDebugAusgabe(FDebug_Writer, "Typenschild Angaben auf dem Ausdruck     ", 0, 0, 0)
                Call UTILITYDebugAusgabe(FDebug_Writer, "qmrech                       [kg/h   ] : " & UTILITYMyFormat(qmrech, 20) & " |mit overpressure in % =" & CStr(10.0F), 1, 1, 0)
            End If

            ' For medium 1, qmrech is converted in unit group 16 from unit 1 to unit 13 by
            ' UnitUmrechnen1, which also gets the molar data, viko_ and iex. An MDEF result
            ' becomes 0. UnitAufbereiten then writes it as text into UNITra using
            ' Utility_sdecimal, and CSng parses that text back into the number that is stored.
            If GlobalBufferV4.bau.form2_imedium = 1 Then
                UNITGruppe = 16
                UNITEinheit = 1
                UNITEinheitNeu = 13
                UNITWert = qmrech
                UNITRcode = UnitUmrechnen1("Form12.05:Berechnen2", UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis, molmasse, molnormvolumen, unitleer, viko_, iex)
                If UNITErgebnis = MDEF Then UNITErgebnis = 0
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                UNITErgebnis = CSng(UNITra)
                GlobalBufferV4.bau.form9_rechn_massenstrom_norm = UNITErgebnis
            ElseIf GlobalBufferV4.bau.form2_imedium = 2 Then
                UNITGruppe = 7
                UNITEinheit = 1
                UNITEinheitNeu = 4
                UNITWert = qmrech
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                GlobalBufferV4.bau.form9_rechn_massenstrom_norm = UNITErgebnis
            ElseIf GlobalBufferV4.bau.form2_imedium = 3 Then
                UNITGruppe = 7
                UNITEinheit = 1
                UNITEinheitNeu = 4
                UNITWert = qmrech
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                GlobalBufferV4.bau.form9_rechn_massenstrom_norm = UNITErgebnis
            ElseIf GlobalBufferV4.bau.form2_imedium = 4 Or GlobalBufferV4.bau.form2_imedium = 5 Or GlobalBufferV4.bau.form2_imedium = 6 Then
                UNITGruppe = 8
                UNITEinheit = 1
                UNITEinheitNeu = 8
                UNITWert = qvrech
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                GlobalBufferV4.bau.form9_rechn_volumenstrom_norm = UNITErgebnis
            End If

            ' Logs the converted value next to UNITText cut or padded to exactly 7 characters. For
            ' example, "kg/h" & Space(7) trimmed by Mid(...,1,7) becomes "kg/h   ".
            If GlobalBufferV4.bau.form2_imedium = 1 Or GlobalBufferV4.bau.form2_imedium = 2 Or GlobalBufferV4.bau.form2_imedium = 3 Then
                Call UTILITYDebugAusgabe(FDebug_Writer, "form9_rechn_massenstrom_norm [" & Mid(UNITText & Space(7), 1, 7) & "] : " & UTILITYMyFormat(UNITErgebnis, 20) & " |mit overpressure in % =" & CStr(10.0F), 1, 1, 0)
                Call UTILITYDebugAusgabe(FDebug_Writer, "~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~", 0, 0, 0)
            End If

            ' Mode 2 with the control values reset to the first pass's starting values. The second
            ' call therefore does not begin from whatever the first call left in them.
            was2 = 2
            bitmap_index = 0
            rcode = 0
            bmethode = 0
            bmethodewas = 0
            ogh = 0

            Call UTILITYDebugAusgabe(FDebug_Writer, "******************************", 0, 0, 0)
            Call UTILITYDebugAusgabe(FDebug_Writer, "Form12.Berechnen2", 0, 0, 0)
            Call UTILITYDebugAusgabe(FDebug_Writer, "was = 2 = Normale Endauslegung", 0, 0, 0)
            Call UTILITYDebugAusgabe(FDebug_Writer, "******************************", 0, 0, 0)

            Utility_ErrPos = "06:Berechnen2"

            ' The input list matches the first call argument for argument. The result slots now
            ' receive the erg_ variables, the eight text fields and the three trailing values.
            ' qmrech and qvrech are passed again.
            Ergebnis = P0100_SBerechnung.SBerechnen(FDebug_Writer, S_Info, was2, bitmap_index, GlobalBufferV4.bau.form2_ZetaAktiviert, GlobalBufferV4.bau.form2_SchallAktiviert, GlobalBufferV4.bau.form2_schallnorm, GlobalBufferV4.bau.form2_schallnorm1, GlobalBufferV4.bau.form2_schallnorm2, GlobalBufferV4.bau.form2_schallnorm3, _
                                                    GlobalBufferV4.bau.form1_iSortiment, GlobalBufferV4.bau.form2_iregelwerk, GlobalBufferV4.bau.form2_imedium, rcode, bmethode, bmethodewas, _
                                                    ogh, GlobalBufferV4.bau.form2_u_visco, PintMinG, EndAus_PamaxVorgabeFuerTabelle3, Pamaxb20, EndAus_TemperaturAusgangVorgabe, _
                                                    eingabe1, eingabe2, eingabe3, q_k, c_k, pb, pa, te, _
                                                    di_te, m_period, gibt, medium_, viko_, iex, iexp, k, tk, zeta_k, _
                                                    ta, md, md_comp, vd, wdruck, sschall, kmod, kmod_comp, kv, xmitte, _
                                                    delta_p, delta_p_comp, delta_pk, rho_a, vo_caller, fpressure, _
                                                    Fluidie_rho, Fluidie_vo, _
                                                    GlobalBufferV4.bau.form28_bmethode, GlobalBufferV4.bau.form28_bmethodewas, GlobalBufferV4.bau.form1_VentilMenge, _
                                                    GlobalBufferV4.bau.form1_VentilHaube, GlobalBufferV4.bau.form1_VentilDS, GlobalBufferV4.bau.form1_VentilSKB, GlobalBufferV4.bau.form1_Ventiliwahl, _
                                                    GlobalBufferV4.bau.form1_Ventilifeld, ventilrcode, rcodeGegendruck, a0api_zoll, a0ist_zoll, qmrech, qvrech, _
                                                    erg_vorh_querschnitt, erg_erf_querschnitt, erg_drohr_eintritt, erg_drohr_austritt, _
                                                    erg_iclass_e, erg_iclass_a, erg_baumass_a_m, erg_baumass_b_m, erg_baumass_c_m, erg_baumass_s_m, _
                                                    erg_masse_lbs, erg_masse_kg, erg_rechn_alphawert, erg_wirkl_massenstrom, erg_wirkl_volumenstrom, _
                                                    erg_wirkl_alphawert, erg_ueberdruck_eintritt, erg_max_zeta_eintritt, erg_max_le_de_eintritt, _
                                                    erg_max_le_eintritt, erg_ueberdruck_austritt, erg_reaktionsk_eintritt, erg_reaktionsk_austritt, _
                                                    erg_lwaa, erg_lpaa, erg_lwi, erg_lwi500, erg_lwi1000, erg_lwi2000, erg_lwi4000, erg_lwi8000, _
                                                    erg_lwa500, erg_lwa1000, erg_lwa2000, erg_lwa4000, erg_lwa8000, _
                                                    erg_lwaa500, erg_lwaa1000, erg_lwaa2000, erg_lwaa4000, erg_lwaa8000, _
                                                    erg_lp30, erg_lp1, erg_pwl, erg_pslr, erg_druckverl_eintritt_b, erg_druckverl_eintritt_p, _
                                                    erg_teintritt_sattdampf, erg_zeta_eintritt, erg_zeta_austritt, erg_ta, erg_formel, _
                                                    erg_pa_berechnet, erg_te_berechnet, erg_pamax_b_20, _
                                                    erg_f01, erg_f02, erg_f03, erg_f04, erg_f05, erg_f06, erg_f07, erg_f08, erg_f09, erg_f10, _
                                                    erg_f11, erg_f12, erg_f13, erg_f14, erg_f15, erg_f16, erg_f17, erg_f18, erg_f19, erg_f20, _
                                                    erg_f650_bereich, erg_f650_formel89, erg_dn_eintritt_z, erg_dn_austritt_z, _
                                                    erg_baumass_a_z, erg_baumass_b_z, erg_baumass_c_z, erg_baumass_s_z, _
                                                    ventildurchflaechenvergleich, schall_lpa30m_Wert_At, schall_lpa1m_Wert_At)

            ' From here on the results are copied even when this second call returned 1; only the
            ' button state below depends on Ergebnis.
            Utility_ErrPos = "07:Berechnen2"

            ' berechnete Druecke und Temperaturen werden in GlobalBuffer nach oben weitergeleitet !!!
            GlobalBufferV4.bau.form9_VentilDurchFlaechenvergleich = ventildurchflaechenvergleich
            ' The raw valve areas and the back-pressure status from rcodeGegendruck are taken from
            ' the second call as they are.
            GlobalBufferV4.bau.form9_vorh_querschnitt_a0api_zoll = a0api_zoll
            GlobalBufferV4.bau.form9_vorh_querschnitt_a0ist_zoll = a0ist_zoll
            GlobalBufferV4.bau.form9_peigengegendruck_status = rcodeGegendruck

            ' Texterfassung
            GlobalBufferV4.bau.form9_vorh_querschnitt = erg_vorh_querschnitt
            ' One-to-one copy into the form9_ fields. The qmrech and qvrech stored here are their
            ' values after the second call, not the normalized values written earlier.
            GlobalBufferV4.bau.form9_erf_querschnitt = erg_erf_querschnitt
            GlobalBufferV4.bau.form9_rechn_massenstrom = qmrech
            GlobalBufferV4.bau.form9_rechn_volumenstrom = qvrech
            GlobalBufferV4.bau.form9_rechn_alphawert = erg_rechn_alphawert
            GlobalBufferV4.bau.form9_wirkl_massenstrom = erg_wirkl_massenstrom
            GlobalBufferV4.bau.form9_wirkl_volumenstrom = erg_wirkl_volumenstrom
            GlobalBufferV4.bau.form9_wirkl_alphawert = erg_wirkl_alphawert
            GlobalBufferV4.bau.form9_ueberdruck_eintritt = erg_ueberdruck_eintritt
            GlobalBufferV4.bau.form9_max_zeta_eintritt = erg_max_zeta_eintritt
            GlobalBufferV4.bau.form9_max_le_de_eintritt = erg_max_le_de_eintritt
            GlobalBufferV4.bau.form9_max_le_eintritt = erg_max_le_eintritt
            GlobalBufferV4.bau.form9_drohr_eintritt = erg_drohr_eintritt
            GlobalBufferV4.bau.form9_drohr_austritt = erg_drohr_austritt
            GlobalBufferV4.bau.form9_ueberdruck_austritt = erg_ueberdruck_austritt
            GlobalBufferV4.bau.form9_pamax_b_20 = erg_pamax_b_20
            GlobalBufferV4.bau.form9_reaktionsk_eintritt = erg_reaktionsk_eintritt
            GlobalBufferV4.bau.form9_reaktionsk_austritt = erg_reaktionsk_austritt
            GlobalBufferV4.bau.form9_lwaa = erg_lwaa
            GlobalBufferV4.bau.form9_lpaa = erg_lpaa
            GlobalBufferV4.bau.form9_lwi = erg_lwi
            GlobalBufferV4.bau.form9_lwi500 = erg_lwi500
            GlobalBufferV4.bau.form9_lwi1000 = erg_lwi1000
            GlobalBufferV4.bau.form9_lwi2000 = erg_lwi2000
            GlobalBufferV4.bau.form9_lwi4000 = erg_lwi4000
            GlobalBufferV4.bau.form9_lwi8000 = erg_lwi8000
            GlobalBufferV4.bau.form9_lwa500 = erg_lwa500
            GlobalBufferV4.bau.form9_lwa1000 = erg_lwa1000
            GlobalBufferV4.bau.form9_lwa2000 = erg_lwa2000
            GlobalBufferV4.bau.form9_lwa4000 = erg_lwa4000
            GlobalBufferV4.bau.form9_lwa8000 = erg_lwa8000
            GlobalBufferV4.bau.form9_lwaa500 = erg_lwaa500
            GlobalBufferV4.bau.form9_lwaa1000 = erg_lwaa1000
            GlobalBufferV4.bau.form9_lwaa2000 = erg_lwaa2000
            GlobalBufferV4.bau.form9_lwaa4000 = erg_lwaa4000
            GlobalBufferV4.bau.form9_lwaa8000 = erg_lwaa8000
            GlobalBufferV4.bau.form9_lp30 = erg_lp30
            GlobalBufferV4.bau.form9_lp1 = erg_lp1
            ' The two sound values with the At suffix come from the last two trailing result slots
            ' of the second call.
            GlobalBufferV4.bau.form9_lp30At = schall_lpa30m_Wert_At
            GlobalBufferV4.bau.form9_lp1At = schall_lpa1m_Wert_At
            GlobalBufferV4.bau.form9_pwl = erg_pwl
            GlobalBufferV4.bau.form9_pslr = erg_pslr
            GlobalBufferV4.bau.form9_druckverl_eintritt_b = erg_druckverl_eintritt_b
            GlobalBufferV4.bau.form9_druckverl_eintritt_p = erg_druckverl_eintritt_p
            GlobalBufferV4.bau.form9_teintritt_sattdampf = erg_teintritt_sattdampf
            GlobalBufferV4.bau.form9_zeta_eintritt = erg_zeta_eintritt
            GlobalBufferV4.bau.form9_zeta_austritt = erg_zeta_austritt
            GlobalBufferV4.bau.form9_ta = erg_ta
            GlobalBufferV4.bau.form9_formel = erg_formel
            ' The computed pressure and temperature go to EndAus_ fields rather than form9_
            ' fields.
            GlobalBufferV4.bau.EndAus_pa_berechnet = erg_pa_berechnet
            GlobalBufferV4.bau.EndAus_te_berechnet = erg_te_berechnet

            ' The twenty f values are copied unchanged, in order.
            GlobalBufferV4.bau.form9_f01 = erg_f01
            GlobalBufferV4.bau.form9_f02 = erg_f02
            GlobalBufferV4.bau.form9_f03 = erg_f03
            GlobalBufferV4.bau.form9_f04 = erg_f04
            GlobalBufferV4.bau.form9_f05 = erg_f05
            GlobalBufferV4.bau.form9_f06 = erg_f06
            GlobalBufferV4.bau.form9_f07 = erg_f07
            GlobalBufferV4.bau.form9_f08 = erg_f08
            GlobalBufferV4.bau.form9_f09 = erg_f09
            GlobalBufferV4.bau.form9_f10 = erg_f10
            GlobalBufferV4.bau.form9_f11 = erg_f11
            GlobalBufferV4.bau.form9_f12 = erg_f12
            GlobalBufferV4.bau.form9_f13 = erg_f13
            GlobalBufferV4.bau.form9_f14 = erg_f14
            GlobalBufferV4.bau.form9_f15 = erg_f15
            GlobalBufferV4.bau.form9_f16 = erg_f16
            GlobalBufferV4.bau.form9_f17 = erg_f17
            GlobalBufferV4.bau.form9_f18 = erg_f18
            GlobalBufferV4.bau.form9_f19 = erg_f19
            GlobalBufferV4.bau.form9_f20 = erg_f20

            GlobalBufferV4.bau.form9_f650_bereich = erg_f650_bereich
            GlobalBufferV4.bau.form9_f650_formel89 = erg_f650_formel89

            ' Texterfassung
            GlobalBufferV4.bau.Geometrie_dn_eintritt_m = erg_drohr_eintritt
            ' The pipe diameters are stored a second time in the Geometrie section, with the same
            ' numbers as form9_drohr_eintritt and form9_drohr_austritt.
            GlobalBufferV4.bau.Geometrie_dn_austritt_m = erg_drohr_austritt
            GlobalBufferV4.bau.Geometrie_iclass_e = erg_iclass_e
            GlobalBufferV4.bau.Geometrie_iclass_a = erg_iclass_a
            GlobalBufferV4.bau.Geometrie_baumass_a_m = erg_baumass_a_m
            ' SBerechnen returns no "as" dimension. Its metric field is set to the MDEF marker,
            ' and its text field to "" further down.
            GlobalBufferV4.bau.Geometrie_baumass_as_m = MDEF
            GlobalBufferV4.bau.Geometrie_baumass_b_m = erg_baumass_b_m
            GlobalBufferV4.bau.Geometrie_baumass_c_m = erg_baumass_c_m
            GlobalBufferV4.bau.Geometrie_baumass_s_m = erg_baumass_s_m
            GlobalBufferV4.bau.Geometrie_masse_lbs = erg_masse_lbs
            GlobalBufferV4.bau.Geometrie_masse_kg = erg_masse_kg

            ' Texterfassung
            GlobalBufferV4.bau.Geometrie_dn_eintritt_z = erg_dn_eintritt_z
            ' Text forms of the nominal sizes and dimensions, taken from the string result slots
            ' of the second call.
            GlobalBufferV4.bau.Geometrie_dn_austritt_z = erg_dn_austritt_z
            GlobalBufferV4.bau.Geometrie_baumass_a_z = erg_baumass_a_z
            GlobalBufferV4.bau.Geometrie_baumass_as_z = ""
            GlobalBufferV4.bau.Geometrie_baumass_b_z = erg_baumass_b_z
            GlobalBufferV4.bau.Geometrie_baumass_c_z = erg_baumass_c_z
            GlobalBufferV4.bau.Geometrie_baumass_s_z = erg_baumass_s_z

            ' Summary block for the chosen valve in the trace file.
            Call UTILITYDebugAusgabe(FDebug_Writer, " ", 0, 0, -1)
            Call UTILITYDebugAusgabe(FDebug_Writer, "##################################", 0, 0, -1)
            Call UTILITYDebugAusgabe(FDebug_Writer, "## Ergebnisse gewaehltes Ventil ##", 0, 0, -1)
            Call UTILITYDebugAusgabe(FDebug_Writer, "##################################", 0, 0, -1)
            Call UTILITYDebugAusgabe(FDebug_Writer, "a0api_zoll   [inch2    ] : " & UTILITYMyFormat(GlobalBufferV4.bau.form9_vorh_querschnitt_a0api_zoll, 20) & " |Aus Datenbestand des gewaehlten Ventils", 0, 0, 0)
            Call UTILITYDebugAusgabe(FDebug_Writer, "a0ist_zoll   [inch2    ] : " & UTILITYMyFormat(GlobalBufferV4.bau.form9_vorh_querschnitt_a0ist_zoll, 20) & " |Aus Datenbestand des gewaehlten Ventils", 0, 0, 0)
            ' The areas are multiplied by 1,000,000 to print mm² from the stored square metres.
            ' For example, 0.0005 m² prints as 500.
            Call UTILITYDebugAusgabe(FDebug_Writer, "a0           [mm2      ] : " & UTILITYMyFormat(GlobalBufferV4.bau.form9_vorh_querschnitt * 1000000.0F, 20) & " |Vorhandener Querschnitt", 0, 0, 0)
            Call UTILITYDebugAusgabe(FDebug_Writer, "a0_erf       [mm2      ] : " & UTILITYMyFormat(GlobalBufferV4.bau.form9_erf_querschnitt * 1000000.0F, 20) & " |Erforderlicher Qerschnitt", 0, 0, 0)

            ' This info line is only written when the area comparison returned exactly 1.
            If ventildurchflaechenvergleich = 1 Then Call UTILITYDebugAusgabe(FDebug_Writer, "INFO : Iteration in A_QM wurde verlassen da der Flaechenvergleich (a0 = a0_erf) OK ist.", 0, 0, -1)
            Call UTILITYDebugAusgabe(FDebug_Writer, "##################################", 0, 0, -1)

            ' A result of 1 here only repaints the form; the flag stays 0 and the buttons stay
            ' disabled, although the results were already copied. Otherwise the flag becomes -1,
            ' and CBool(-1) is True, so both buttons are enabled.
            If Ergebnis = 1 Then
                Me.Refresh()
            Else
                Utility_ErrPos = "08:Berechnen2"

                GlobalBufferV4.bau.form1_iEndauslegung_OK = -1
                ToolBarButton3.Enabled = CBool(GlobalBufferV4.bau.form1_iEndauslegung_OK)
                ToolBarButton4.Enabled = CBool(GlobalBufferV4.bau.form1_iEndauslegung_OK)
            End If
        End If

        Finally
        ' The empty Catch ignores any failure in flush, remove or close, including the case where
        ' no listener was created above.
        Utility_ErrPos = "99:Berechnen2"
        Try
            FDebug_Writer.Flush()
            Diagnostics.Debug.Listeners.Remove(FDebug_Writer)
            FDebug_Writer.Close()
        Catch ex As Exception

        End Try
        End Try

        ' geöffnete Debugdatei wieder löschen
        If Utility_DebugLog = 0 Then
            ' With Utility_DebugLog at 0 the trace file is deleted, so it only survives with debug
            ' logging on. The writer was already closed in the Finally, so the listener no longer
            ' holds the file here.
            If UTILITYFindeDatei(S_Debug, "") = True Then
                Kill(S_Debug)
            End If
        End If

        ' Restores the cursor saved before the wait cursor was set.
        System.Windows.Forms.Cursor.Current = HCursor

    End Sub

    ''' <summary>
    ''' Shared handler for both option buttons. It stores "" or "L" as the chosen ring variant in
    ''' the label and in EndAus_StellringGewaehlt, then clears the results through ErgebnisClear.
    ''' </summary>
    Private Sub option1_0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles option1_1.CheckedChanged, option1_0.CheckedChanged
        Dim kontrollname As String
        Utility_ErrPos = "01:Option1_0.CheckedChanged"
        kontrollname = ""
        ' While NichtAusfuehren is set, events return before the label, the buffer or the results
        ' are touched.
        If NichtAusfuehren Then Exit Sub
        kontrollname = eventSender.name
        kontrollname = kontrollname.ToUpper

        ' The handler reads only the sender's upper-cased name, never its Checked state. An event
        ' from either button, checking or unchecking, applies that button's value, so when both
        ' fire, the one that fires last decides.
        If kontrollname = "OPTION1_0" Then
            'stellring
            LabelStellring.Text = ""
            GlobalBufferV4.bau.EndAus_StellringGewaehlt = ""
        ElseIf kontrollname = "OPTION1_1" Then
            'labyrinth
            LabelStellring.Text = "L"
            GlobalBufferV4.bau.EndAus_StellringGewaehlt = "L"
        End If

        ' Runs on every event that passes the guard and receives the upper-cased sender name.
        Call ErgebnisClear(kontrollname, "")

    End Sub

End Class
