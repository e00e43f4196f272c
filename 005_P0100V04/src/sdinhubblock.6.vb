' Runs the Hubblockierung sizing when it is switched on and writes the results into
' GlobalBufferV4.bau and a rich-text report in RTB1. SDIN_Berechnen3 prepares the shared inputs
' once with AlleWerteAufbereiten. It then calls SDBerechnen three times in a fixed order: a lift
' pass, a nameplate pass fed with that lift, and a full final pass whose outputs are copied into
' the form27 and Geometrie fields. Only after these copies does it mark the lift as calculated,
' build the accessory list and print the lift limits with any regulation hint. A per-call trace
' file is opened at the start and is closed, and possibly deleted, in the Finally block.
Partial Public Class sdinhubblock
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The woher tag is only stored in SD_Info(0) for the SDBerechnen calls; all results go to
    ''' globals, RTB1 and the trace file. When form2_HubblockAktiviert is 0, it only clears and
    ''' relocks RTB1. A return code of 1 from any SDBerechnen pass jumps to verlassefehler, which
    ''' leaves form1_iHubblock_OK at 0 and skips every global write that follows that pass.
    ''' </summary>
    Private Sub SDIN_Berechnen3(ByVal woher As String)
        ''Nur fuer Berechnung bei Eingabe Hubblockierung Istwert

        Dim rueckg As Integer
        Dim i_was As Integer
        Dim i_spalte As Integer
        ' Set to -1 before each pass and not read again in this method.
        Dim i_hubblock_mm_status As Integer
        ' Carries the lift between passes: it comes out of pass one, goes into pass two through
        ' form27_HubblockInMM, and comes out of pass three.
        Dim r_hubblock_mm As Single
        ' Gas normalization data that only UnitUmrechnen1 receives, in the medium-1 branches.
        Dim m_rechn_molmasse_norm As Single
        Dim m_rechn_molvol_norm As Single
        Dim m_rechn_bez_rho_gas_norm As Single
        Dim myCursor As Cursor

        ' Filled only by the final SDBerechnen pass and copied one to one into form27_f01 to
        ' form27_f20.
        Dim f01, f02, f03, f04, f05, f06, f07, f08, f09, f10, f11, f12, f13, f14, f15, f16, f17, f18, f19, f20 As Single

        ' These go into every SDBerechnen call by position. After the final pass, m91 gates the
        ' normalized-flow output, and m102, mw1 and mw2 are stored in form27.
        Dim m98 As Single
        Dim m99 As Single
        Dim m101 As Single
        Dim m102 As Integer
        Dim m103 As Single
        Dim m104 As Single
        Dim mw1 As Single
        Dim mw2 As Single

        ' These start at 0 and are handed to AlleWerteAufbereiten. This method then passes them
        ' unchanged into all three SDBerechnen passes, so each pass sees the same prepared inputs.
        Dim m1 As Single = 0           '' fuer SDBERECHNEN
        Dim m2 As Single = 0
        Dim m3 As Single = 0
        Dim m4 As Single = 0
        Dim m5 As Single = 0
        Dim m6 As Single = 0
        Dim m7 As Single = 0
        Dim m8 As Single = 0
        Dim m9 As Single = 0
        Dim m10 As Single = 0
        Dim m11 As Single = 0
        Dim m12 As Single = 0
        Dim m13 As Single = 0
        Dim m14 As Single = 0
        Dim m15 As Single = 0
        Dim m16 As Single = 0
        Dim m17 As Single = 0
        Dim m19 As Single = 0
        Dim m20 As Single = 0
        Dim m21 As Single = 0
        Dim m22 As Single = 0
        Dim m23 As Single = 0
        Dim m24 As Single = 0
        Dim m25 As Single = 0
        Dim m26 As Single = 0
        Dim m27 As Single = 0
        Dim m28 As Single = 0
        Dim m29 As Single = 0
        Dim m30 As Single = 0
        Dim m31 As Single = 0
        Dim m32 As Single = 0
        Dim m37 As Single = 0
        Dim m38 As Single = 0
        Dim m41 As Single = 0
        Dim m42 As Single = 0
        Dim m45 As Single = 0
        Dim m46 As Single = 0
        Dim m91 As Integer = 0

        '' Ergebnisse der Endauslegung
        Dim r_rechn_massenstrom, r_rechn_volumenstrom, r_vorh_querschnitt, r_erf_querschnitt As Single
        Dim r_drohr_eintritt, r_drohr_austritt, r_dn_eintritt_z, r_dn_austritt_z, r_druckstufe_e, r_druckstufe_a As Single
        Dim r_baumass_a_m, r_baumass_as_m, r_baumass_b_m, r_baumass_c_m, r_baumass_s_m, r_masse_kg As Single
        Dim r_rechn_alphawert, r_wirkl_massenstrom, r_wirkl_volumenstrom, r_wirkl_alphawert As Single
        Dim r_ueberdruck_eintritt, r_max_zeta_eintritt, r_max_le_de_eintritt, r_max_le_eintritt, r_ueberdruck_austritt As Single
        Dim r_reaktionsk_eintritt, r_reaktionsk_austritt, r_lwaa, r_lpaa, r_lwi As Single
        Dim r_lwi500, r_lwi1000, r_lwi2000, r_lwi4000, r_lwi8000 As Single
        Dim r_lwa500, r_lwa1000, r_lwa2000, r_lwa4000, r_lwa8000 As Single
        Dim r_lwaa500, r_lwaa1000, r_lwaa2000, r_lwaa4000, r_lwaa8000 As Single
        Dim r_lp30, r_lp1, r_pwl, r_pslr, r_druckverl_eintritt_b, r_druckverl_eintritt_p As Single
        Dim r_teintritt_sattdampf, r_zeta_eintritt, r_zeta_austritt, r_ta, r_formel As Single
        Dim r_reserve1, r_reserve2, r_reserve3 As Single
        Dim r_lp30At, r_lp1At As Single

        ' zdrucken holds the dialog template for the normalized flow line. It is chosen after the
        ' final pass and printed near the end only when m91 > 0.
        Dim zeile As String = ""
        Dim zdrucken As String = ""
        ' These receive the pressure-rating text from SDINClassBelegen or SDINPNBelegen, which is
        ' later turned into Geometrie_iclass_e and Geometrie_iclass_a by CSng.
        Dim r_dummy1 As String = ""
        Dim r_dummy2 As String = ""
        ' These come back from the final pass and are stored as form27_f650_bereich and
        ' form27_f650_formel89.
        Dim dim1 As String = ""
        Dim dim2 As String = ""
        Dim i_frei As Integer = 0

        ' Utility_ErrPos moves along as a step marker, from 00 to 09 and then 99 in Finally, so a
        ' failure can be placed within this method.
        Utility.Utility_ErrPos = "00:SDIN_Berechnen3"

        ' Stays Nothing if the trace file can't be created; the Try inside Finally absorbs the
        ' resulting failure on Flush.
        Dim myWriter As TextWriterTraceListener = Nothing
        Dim myDatei As String = ""

        ' Every call writes to the same path from Global_SD_Berechnen3, and File.CreateText
        ' overwrites an existing file there. While the listener is in Debug.Listeners, any Debug
        ' output in the process also lands in this file. Errors are swallowed, so the calculation
        ' still runs without a trace.
        Try
            myDatei = Global_SD_Berechnen3
            myWriter = New TextWriterTraceListener(System.IO.File.CreateText(myDatei))
            System.Diagnostics.Debug.Listeners.Add(myWriter)
        Catch ex As Exception
        End Try

        Utility.Utility_ErrPos = "01:SDIN_Berechnen3"

        ' Saved so the Finally block can restore the cursor whatever path leaves the Try.
        myCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        ' There is no Catch, so an exception in the body skips verlassefehler and RTB1 stays
        ' writable. Finally still closes the trace and restores the cursor before the exception
        ' reaches the caller.
        Try
        Me.RTB1.Clear()

        ' The report is built through SelectedText, which needs a writable box; it is locked again
        ' at verlassefehler.
        Me.RTB1.ReadOnly = False

        ' Both labels get the same fixed text before any pass, and nothing later in this method
        ' changes them.
        Me.LabelQM.Text = "3E33"
        Me.LabelQV.Text = "3E33"

        ' Reset first, so a disabled lift, a failed pass or an exception leaves the flag at 0; it
        ' is set to -1 only after all final values are stored.
        GlobalBufferV4.bau.form1_iHubblock_OK = 0

        ' Any nonzero value runs the calculation, but the report further down is written only when
        ' the value is -1.
        If GlobalBufferV4.bau.form2_HubblockAktiviert = 0 Then
            '' keine Hubblockierung
        Else
            Utility.Utility_ErrPos = "02:SDIN_Berechnen3"

            ' Must run before the first SDBerechnen call, because all three passes read the locals
            ' it is given.
            AlleWerteAufbereiten("SDIN_Berechnen3", m98, m99, m101, m1, m2, m3, m4, m5, m6, m7, m8, m9, m10, m11, m12, m13, m14, m15, m16, m17, m19, m20, m21, m22, m23, m24, m25, m26, m27, m28, m29, m30, m31, m32, m37, m38, m104, m103, m41, m42, m45, m46)

            i_was = 4                      '' Hubblockierung in mm ermitteln
            i_spalte = 0
            r_hubblock_mm = 0.0
            i_hubblock_mm_status = -1                       ''Hubblockierung kann früher gebraucht werden , als berechnet

            UTILITYDebugAusgabe(myWriter, "*****************************************", 0, 0, 0)
            UTILITYDebugAusgabe(myWriter, "Form19.SDIN_Berechnen3", 0, 0, 0)
            UTILITYDebugAusgabe(myWriter, "Normbedingungen fuer Typenschild bestimmen", 0, 0, 0)
            UTILITYDebugAusgabe(myWriter, "was = " & i_was & " = " & "hubblockierung in mm ermitteln  ", 0, 0, 0)
            UTILITYDebugAusgabe(myWriter, "*****************************************", 0, 0, 0)

            Utility.Utility_ErrPos = "03:SDIN_Berechnen3"

            ' All three passes share SD_Info. Element 0 keeps the caller's tag, and only element 1
            ' is rewritten for each pass.
            SD_Info(0) = woher
            SD_Info(1) = Utility_ErrPos & " | Form19.SDIN_Berechnen3 | Normbedingungen fuer Typenschild bestimmen | was = " & i_was & " = hubblockierung in mm ermitteln"

            ' The same text goes to the shared SDIN log writer as well as to the per-call trace.
            UTILITYDebugAusgabe(Utility.Utility_myWriter_SDIN, SD_Info(1), 1, 1, 0)

            ' The first pass (i_was = 4) is run only for the lift in r_hubblock_mm. Every
            ' result slot gets MDEF because no sizing results are wanted from
            ' it.
            rueckg = SDBerechnen(myWriter, SD_Info, i_was, i_spalte, GlobalBufferV4.bau.form2_ZetaAktiviert, GlobalBufferV4.bau.form2_SchallAktiviert, GlobalBufferV4.bau.form2_schallnorm, _
                                 GlobalBufferV4.bau.form2_schallnorm1, GlobalBufferV4.bau.form2_schallnorm2, GlobalBufferV4.bau.form2_schallnorm3, GlobalBufferV4.bau.form1_iSortiment, _
                                 GlobalBufferV4.bau.form2_iregelwerk, GlobalBufferV4.bau.form2_imedium, i_hubblock_mm_status, m104, m103, r_hubblock_mm, GlobalBufferV4.bau.form2_u_visco, m41, m42, m45, m46, _
                                 m98, m99, m101, m1, m2, m3, m4, m5, m6, m7, m8, m9, m10, m11, m12, m13, m14, m15, m16, m17, _
                                 m19, m20, m21, m22, m23, m24, m25, m26, m27, m28, m29, m30, m31, m32, m37, m38, GlobalBufferV4.bau.form28_bmethode, _
                                 GlobalBufferV4.bau.form28_bmethodewas, GlobalBufferV4.bau.form1_VentilMenge, GlobalBufferV4.bau.form1_VentilHaube, GlobalBufferV4.bau.form1_VentilDS, GlobalBufferV4.bau.form1_VentilSKB, _
                                 GlobalBufferV4.bau.form1_Ventiliwahl, GlobalBufferV4.bau.form1_Ventilifeld, m91, m102, mw1, mw2, _
                                 MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                 MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                 MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                 MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                 MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                 MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                 MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                 MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                 "", "", 0, MDEF, MDEF)

            ' GoTo jumps to verlassefehler inside the same Try, so the Finally block still runs.
            If (rueckg = 1) Then GoTo verlassefehler

            Utility.Utility_ErrPos = "04:SDIN_Berechnen3"

            ' The lift from pass one is parked in the global before the next pass.
            GlobalBufferV4.bau.form27_HubblockInMM = r_hubblock_mm                                    '' Normbedingungen für Typenschild  ( i_was = 4 )

            i_was = 5
            i_spalte = 0
            ' Read back from the global, so pass two starts from the lift that pass one produced
            ' rather than from 0.
            r_hubblock_mm = GlobalBufferV4.bau.form27_HubblockInMM
            i_hubblock_mm_status = -1                       ''Hubblockierung kann früher gebraucht werden , als berechnet

            UTILITYDebugAusgabe(myWriter, "**********************************************************************", 0, 0, 0)
            UTILITYDebugAusgabe(myWriter, "Form19.SDIN_Berechnen3", 0, 0, 0)
            UTILITYDebugAusgabe(myWriter, "Normbedingungen fuer Typenschild bestimmen", 0, 0, 0)
            UTILITYDebugAusgabe(myWriter, "was = " & i_was & " = " & "hubblockierung Typenschild , Rueckgabe von qmrech und qvrech", 0, 0, 0)
            UTILITYDebugAusgabe(myWriter, "**********************************************************************", 0, 0, 0)

            Utility.Utility_ErrPos = "05:SDIN_Berechnen3"
            SD_Info(1) = Utility.Utility_ErrPos & " | Form19.SDIN_Berechnen3 | Normbedingungen fuer Typenschild bestimmen | was = " & i_was & " = " & "hubblockierung Typenschild , Rueckgabe von qmrech und qvrech"

            UTILITYDebugAusgabe(Utility.Utility_myWriter_SDIN, SD_Info(1), 1, 1, 0)

            ' Pass two (i_was = 5) receives the lift and returns only r_rechn_massenstrom and
            ' r_rechn_volumenstrom. Those locals take the two slots after mw2, and every later
            ' sizing slot gets MDEF.
            rueckg = SDBerechnen(myWriter, SD_Info, i_was, i_spalte, GlobalBufferV4.bau.form2_ZetaAktiviert, GlobalBufferV4.bau.form2_SchallAktiviert, GlobalBufferV4.bau.form2_schallnorm, _
                                 GlobalBufferV4.bau.form2_schallnorm1, GlobalBufferV4.bau.form2_schallnorm2, GlobalBufferV4.bau.form2_schallnorm3, GlobalBufferV4.bau.form1_iSortiment, _
                                 GlobalBufferV4.bau.form2_iregelwerk, GlobalBufferV4.bau.form2_imedium, i_hubblock_mm_status, m104, m103, r_hubblock_mm, GlobalBufferV4.bau.form2_u_visco, m41, m42, m45, m46, _
                                 m98, m99, m101, m1, m2, m3, m4, m5, m6, m7, m8, m9, m10, m11, m12, m13, m14, m15, m16, m17, _
                                 m19, m20, m21, m22, m23, m24, m25, m26, m27, m28, m29, m30, m31, m32, m37, m38, GlobalBufferV4.bau.form28_bmethode, _
                                 GlobalBufferV4.bau.form28_bmethodewas, GlobalBufferV4.bau.form1_VentilMenge, GlobalBufferV4.bau.form1_VentilHaube, GlobalBufferV4.bau.form1_VentilDS, GlobalBufferV4.bau.form1_VentilSKB, _
                                 GlobalBufferV4.bau.form1_Ventiliwahl, GlobalBufferV4.bau.form1_Ventilifeld, m91, m102, mw1, mw2, _
                                 r_rechn_massenstrom, r_rechn_volumenstrom, _
                                 MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                 MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                 MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                 MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                 MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                 MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                 MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                 MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                 "", "", 0, MDEF, MDEF)

            If (rueckg = 1) Then GoTo verlassefehler

            '' ************************************************************************************************************
            '' Normbedingungen fuer Typenschild bestimmen , Geschlossenes System m_rechn_massenstrom_norm
            '' bzw. Offenes System m_rechn_norm_volumenstrom bestimmen
            ''___________________________________________________________

            Utility.Utility_ErrPos = "06:SDIN_Berechnen3"

            ' Fallback molar mass used only by the gas conversion just below; the output block
            ' after the final pass replaces it with form2_molmasse.
            m_rechn_molmasse_norm = 28.96
            m_rechn_bez_rho_gas_norm = MDEF            '' nicht unbedingt notwendig

            ' The medium code picks the nameplate quantity. Code 1 converts mass flow with gas
            ' data, codes 2 and 3 convert mass flow, and codes 4 to 6 convert volume flow. Any
            ' other code writes neither norm field, so that field keeps its earlier value.
            If GlobalBufferV4.bau.form2_imedium = 1 Then
                UNITGruppe = 16
                UNITEinheit = 1
                UNITEinheitNeu = 13
                UNITWert = r_rechn_massenstrom
                ' Gas conversion from unit 1 to 13 in group 16, using the molar data together with
                ' m10 and m11.
                UNITRcode = UnitUmrechnen1(("Form19.06:SDIN_Berechnen3"), UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis, m_rechn_molmasse_norm, m_rechn_molvol_norm, m_rechn_bez_rho_gas_norm, m10, m11)
                ' An MDEF result is stored as 0 instead of being passed on as the marker.
                If UNITErgebnis = MDEF Then
                    UNITErgebnis = 0
                End If
                ' The value goes through UnitAufbereiten's text form and back through CSng. The
                ' stored norm mass flow is therefore the number that text yields, not the raw
                ' conversion.
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                UNITErgebnis = CSng(UNITra)
                GlobalBufferV4.bau.form27_rechn_massenstrom_norm = UNITErgebnis
            ElseIf GlobalBufferV4.bau.form2_imedium = 2 Then
                UNITGruppe = 7
                UNITEinheit = 1
                UNITEinheitNeu = 4
                UNITWert = r_rechn_massenstrom
                ' Group 7, unit 1 to 4. Unlike the gas branch, the result is stored without an
                ' MDEF check or the text round trip.
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)             ''immer in kg
                GlobalBufferV4.bau.form27_rechn_massenstrom_norm = UNITErgebnis
            ElseIf GlobalBufferV4.bau.form2_imedium = 3 Then
                UNITGruppe = 7
                UNITEinheit = 1
                UNITEinheitNeu = 4
                UNITWert = r_rechn_massenstrom
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)             ''immer in kg
                GlobalBufferV4.bau.form27_rechn_massenstrom_norm = UNITErgebnis
            ElseIf GlobalBufferV4.bau.form2_imedium = 4 Or GlobalBufferV4.bau.form2_imedium = 5 Or GlobalBufferV4.bau.form2_imedium = 6 Then
                UNITGruppe = 8
                UNITEinheit = 1
                UNITEinheitNeu = 8
                UNITWert = r_rechn_volumenstrom
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)             ''immer in qm/h
                GlobalBufferV4.bau.form27_rechn_volumenstrom_norm = UNITErgebnis
            End If

            ''___________________________________________________________
            '' Normbedingungen für Typenschild bestimmt

            i_was = 4                      '' Alle Endauslegungswerte
            i_spalte = 0
            ' Reset to 0, so pass three computes its own lift. form27_HubblockInMM is later
            ' overwritten with this value rather than the pass-one value.
            r_hubblock_mm = 0.0
            i_hubblock_mm_status = -1                       ''Hubblockierung kann früher gebraucht werden , als berechnet

            UTILITYDebugAusgabe(myWriter, "*************************************", 0, 0, 0)
            UTILITYDebugAusgabe(myWriter, "Form19.SDIN_Berechnen3", 0, 0, 0)
            UTILITYDebugAusgabe(myWriter, "was = " & i_was & " = Hubblockierung Endauslegung", 0, 0, 0)
            UTILITYDebugAusgabe(myWriter, "*************************************", 0, 0, 0)

            Utility.Utility_ErrPos = "07:SDIN_Berechnen3"

            SD_Info(1) = Utility.Utility_ErrPos & " | Form19.SDIN_Berechnen3 | was = " & i_was & " = Hubblockierung Endauslegung"

            UTILITYDebugAusgabe(Utility.Utility_myWriter_SDIN, SD_Info(1), 1, 1, 0)

            ' Pass three returns every output positionally. Its tail of dim1, dim2, i_frei,
            ' r_lp30At and r_lp1At replaces the "", "", 0, MDEF, MDEF used in the earlier passes.
            rueckg = SDBerechnen(myWriter, SD_Info, i_was, i_spalte, GlobalBufferV4.bau.form2_ZetaAktiviert, GlobalBufferV4.bau.form2_SchallAktiviert, GlobalBufferV4.bau.form2_schallnorm, _
                                 GlobalBufferV4.bau.form2_schallnorm1, GlobalBufferV4.bau.form2_schallnorm2, GlobalBufferV4.bau.form2_schallnorm3, GlobalBufferV4.bau.form1_iSortiment, _
                                 GlobalBufferV4.bau.form2_iregelwerk, GlobalBufferV4.bau.form2_imedium, i_hubblock_mm_status, m104, m103, r_hubblock_mm, GlobalBufferV4.bau.form2_u_visco, m41, m42, m45, m46, _
                                 m98, m99, m101, m1, m2, m3, m4, m5, m6, m7, m8, m9, m10, m11, m12, m13, m14, m15, m16, m17, _
                                 m19, m20, m21, m22, m23, m24, m25, m26, m27, m28, m29, m30, m31, m32, m37, m38, GlobalBufferV4.bau.form28_bmethode, _
                                 GlobalBufferV4.bau.form28_bmethodewas, GlobalBufferV4.bau.form1_VentilMenge, GlobalBufferV4.bau.form1_VentilHaube, GlobalBufferV4.bau.form1_VentilDS, GlobalBufferV4.bau.form1_VentilSKB, _
                                 GlobalBufferV4.bau.form1_Ventiliwahl, GlobalBufferV4.bau.form1_Ventilifeld, m91, m102, mw1, mw2, _
                                 r_rechn_massenstrom, r_rechn_volumenstrom, r_vorh_querschnitt, r_erf_querschnitt, r_drohr_eintritt, r_drohr_austritt, _
                                 r_dn_eintritt_z, r_dn_austritt_z, r_druckstufe_e, r_druckstufe_a, r_baumass_a_m, r_baumass_as_m, r_baumass_b_m, r_baumass_c_m, r_baumass_s_m, r_masse_kg, _
                                 r_rechn_alphawert, r_wirkl_massenstrom, r_wirkl_volumenstrom, r_wirkl_alphawert, r_ueberdruck_eintritt, r_max_zeta_eintritt, r_max_le_de_eintritt, r_max_le_eintritt, _
                                 r_ueberdruck_austritt, r_reaktionsk_eintritt, r_reaktionsk_austritt, r_lwaa, r_lpaa, r_lwi, r_lwi500, r_lwi1000, r_lwi2000, r_lwi4000, r_lwi8000, _
                                 r_lwa500, r_lwa1000, r_lwa2000, r_lwa4000, r_lwa8000, r_lwaa500, r_lwaa1000, r_lwaa2000, r_lwaa4000, r_lwaa8000, _
                                 r_lp30, r_lp1, r_pwl, r_pslr, r_druckverl_eintritt_b, r_druckverl_eintritt_p, r_teintritt_sattdampf, r_zeta_eintritt, r_zeta_austritt, r_ta, r_formel, _
                                 r_reserve1, r_reserve2, r_reserve3, _
                                 f01, f02, f03, f04, f05, f06, f07, f08, f09, f10, f11, f12, f13, f14, f15, f16, f17, f18, f19, f20, _
                                 dim1, dim2, i_frei, r_lp30At, r_lp1At)

            If (rueckg = 1) Then GoTo verlassefehler

            Utility.Utility_ErrPos = "08:SDIN_Berechnen3"

            ' The normalized flow is prepared only when the final pass left m91 above 0; otherwise
            ' zdrucken stays empty and nothing is printed for it.
            If m91 > 0 Then
                m_rechn_molmasse_norm = GlobalBufferV4.bau.form2_molmasse                                     '' muss nach Berechnung von SDBERECHNEN gemacht werden, d.h. da wo die Normbedingungen ausgerechnet werden
                m_rechn_molvol_norm = GlobalBufferV4.bau.form2_MolaresNormvolumen
                m_rechn_bez_rho_gas_norm = GlobalBufferV4.bau.form2_bez_rho_gas

                ''Ausgabe Massenstrom
                If GlobalBufferV4.bau.form27_m_oder_v = 1 Then
                    '' den normierten Massenstrom ausgeben
                    If GlobalBufferV4.bau.form2_imedium = 1 Then                                      '' feste Masseneinheit in kg/h  fuer Gas
                        ' Gas uses group 16 so that UnitUmrechnen1 can apply the molar data; other
                        ' media use plain mass group 7.
                        UNITGruppe = 16
                    Else
                        UNITGruppe = 7
                    End If
                    UNITEinheit = 1             ''ist immer Vorgabe Einheit
                    ' The source is always unit 1; the target is the user's chosen mass unit.
                    UNITEinheitNeu = GlobalBufferV4.bau.form2_u_massenstrom
                    UNITWert = r_rechn_massenstrom
                    ' An MDEF value blanks both the value text and the unit text instead of
                    ' converting the marker.
                    If UNITWert <> MDEF Then
                        If GlobalBufferV4.bau.form2_imedium = 1 Then            '' Eingabe von Medium 1=GAS
                            UNITRcode = UnitUmrechnen1(("Form19.08:SDIN_Berechnen3"), UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis, m_rechn_molmasse_norm, m_rechn_molvol_norm, m_rechn_bez_rho_gas_norm, m10, m11)
                        Else
                            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                        End If
                        ' UNITra1 and UNITText1 are set here and fill the "#" in zdrucken in the
                        ' m91 block at the end of the report.
                        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra1, 0)
                        UnitBestimmenText(Utility.Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText1, "")  ''liefert je nach Utility_Sprache den Text zurück
                    Else
                        UNITra1 = ""
                        UNITText1 = ""
                    End If
                    ' The template is picked even when the value is MDEF, so the printed line
                    ' still appears with blank value and unit text.
                    zdrucken = MDIALOG(27, 24)              '' Massenstrom
                End If

                ''Ausgabe Volumenstrom
                If GlobalBufferV4.bau.form27_m_oder_v = 2 Then
                    '' den normierten Volumenstrom ausgeben
                    '' Summen-Einheit bestimmen Gruppe 8 , Einheit 1 , z.B. m3/h
                    UNITGruppe = 8
                    UNITEinheit = 1             ''ist immer Vorgabe Einheit
                    UNITEinheitNeu = GlobalBufferV4.bau.form2_u_volumenstrom
                    UNITWert = r_rechn_volumenstrom
                    If UNITWert <> MDEF Then
                        ' Volume flow needs no gas data, so only UnitUmrechnen is used here.
                        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra1, 0)
                        UnitBestimmenText(Utility.Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText1, "")  ''liefert je nach Utility_Sprache den Text zurück
                    Else
                        UNITra1 = ""
                        UNITText1 = ""
                    End If
                    zdrucken = MDIALOG(27, 25)              '' Volumenstrom
                End If
            End If

            Utility.Utility_ErrPos = "09:SDIN_Berechnen3"

            ' From here on, the final-pass results are copied into GlobalBufferV4.bau.
            ' SDIN_Zubehoer150 and the report below run after this copy, so its place before them
            ' must be kept.
            GlobalBufferV4.bau.form27_vorh_querschnitt_a0api_zoll = mw1
            GlobalBufferV4.bau.form27_vorh_querschnitt_a0ist_zoll = mw2

            GlobalBufferV4.bau.form27_peigengegendruck_status = m102
            GlobalBufferV4.bau.form27_vorh_querschnitt = r_vorh_querschnitt
            GlobalBufferV4.bau.form27_erf_querschnitt = r_erf_querschnitt
            GlobalBufferV4.bau.form27_rechn_massenstrom = r_rechn_massenstrom
            GlobalBufferV4.bau.form27_rechn_volumenstrom = r_rechn_volumenstrom
            GlobalBufferV4.bau.form27_rechn_alphawert = r_rechn_alphawert
            GlobalBufferV4.bau.form27_wirkl_massenstrom = r_wirkl_massenstrom
            GlobalBufferV4.bau.form27_wirkl_volumenstrom = r_wirkl_volumenstrom
            GlobalBufferV4.bau.form27_wirkl_alphawert = r_wirkl_alphawert
            GlobalBufferV4.bau.form27_ueberdruck_eintritt = r_ueberdruck_eintritt
            GlobalBufferV4.bau.form27_max_zeta_eintritt = r_max_zeta_eintritt
            GlobalBufferV4.bau.form27_max_le_de_eintritt = r_max_le_de_eintritt
            GlobalBufferV4.bau.form27_max_le_eintritt = r_max_le_eintritt
            GlobalBufferV4.bau.form27_drohr_eintritt = r_drohr_eintritt
            GlobalBufferV4.bau.form27_drohr_austritt = r_drohr_austritt
            GlobalBufferV4.bau.form27_ueberdruck_austritt = r_ueberdruck_austritt
            ' The value for form27_pamax_b_20 comes back in the r_reserve3 slot.
            GlobalBufferV4.bau.form27_pamax_b_20 = r_reserve3
            GlobalBufferV4.bau.form27_reaktionsk_eintritt = r_reaktionsk_eintritt
            GlobalBufferV4.bau.form27_reaktionsk_austritt = r_reaktionsk_austritt
            GlobalBufferV4.bau.form27_lwaa = r_lwaa
            GlobalBufferV4.bau.form27_lpaa = r_lpaa
            GlobalBufferV4.bau.form27_lwi = r_lwi
            GlobalBufferV4.bau.form27_lwi500 = r_lwi500
            GlobalBufferV4.bau.form27_lwi1000 = r_lwi1000
            GlobalBufferV4.bau.form27_lwi2000 = r_lwi2000
            GlobalBufferV4.bau.form27_lwi4000 = r_lwi4000
            GlobalBufferV4.bau.form27_lwi8000 = r_lwi8000
            GlobalBufferV4.bau.form27_lwa500 = r_lwa500
            GlobalBufferV4.bau.form27_lwa1000 = r_lwa1000
            GlobalBufferV4.bau.form27_lwa2000 = r_lwa2000
            GlobalBufferV4.bau.form27_lwa4000 = r_lwa4000
            GlobalBufferV4.bau.form27_lwa8000 = r_lwa8000
            GlobalBufferV4.bau.form27_lwaa500 = r_lwaa500
            GlobalBufferV4.bau.form27_lwaa1000 = r_lwaa1000
            GlobalBufferV4.bau.form27_lwaa2000 = r_lwaa2000
            GlobalBufferV4.bau.form27_lwaa4000 = r_lwaa4000
            GlobalBufferV4.bau.form27_lwaa8000 = r_lwaa8000
            GlobalBufferV4.bau.form27_lp30 = r_lp30
            GlobalBufferV4.bau.form27_lp1 = r_lp1
            GlobalBufferV4.bau.form27_lp30At = r_lp30At
            GlobalBufferV4.bau.form27_lp1At = r_lp1At
            GlobalBufferV4.bau.form27_pwl = r_pwl
            GlobalBufferV4.bau.form27_pslr = r_pslr
            GlobalBufferV4.bau.form27_druckverl_eintritt_b = r_druckverl_eintritt_b
            GlobalBufferV4.bau.form27_druckverl_eintritt_p = r_druckverl_eintritt_p
            GlobalBufferV4.bau.form27_teintritt_sattdampf = r_teintritt_sattdampf
            GlobalBufferV4.bau.form27_zeta_eintritt = r_zeta_eintritt
            GlobalBufferV4.bau.form27_zeta_austritt = r_zeta_austritt
            GlobalBufferV4.bau.form27_ta = r_ta
            GlobalBufferV4.bau.form27_formel = r_formel
            ' Overwrites the pass-one lift with the pass-three lift, which the report prints as
            ' the set value.
            GlobalBufferV4.bau.form27_HubblockInMM = r_hubblock_mm

            GlobalBufferV4.bau.form27_f01 = f01
            GlobalBufferV4.bau.form27_f02 = f02
            GlobalBufferV4.bau.form27_f03 = f03
            GlobalBufferV4.bau.form27_f04 = f04
            GlobalBufferV4.bau.form27_f05 = f05
            GlobalBufferV4.bau.form27_f06 = f06
            GlobalBufferV4.bau.form27_f07 = f07
            GlobalBufferV4.bau.form27_f08 = f08
            GlobalBufferV4.bau.form27_f09 = f09
            GlobalBufferV4.bau.form27_f10 = f10
            GlobalBufferV4.bau.form27_f11 = f11
            GlobalBufferV4.bau.form27_f12 = f12
            GlobalBufferV4.bau.form27_f13 = f13
            GlobalBufferV4.bau.form27_f14 = f14
            GlobalBufferV4.bau.form27_f15 = f15
            GlobalBufferV4.bau.form27_f16 = f16
            GlobalBufferV4.bau.form27_f17 = f17
            GlobalBufferV4.bau.form27_f18 = f18
            GlobalBufferV4.bau.form27_f19 = f19
            GlobalBufferV4.bau.form27_f20 = f20

            GlobalBufferV4.bau.form27_f650_bereich = dim1
            GlobalBufferV4.bau.form27_f650_formel89 = dim2
            ' The _m fields take the pipe diameters r_drohr_*, while the _z fields below get
            ' r_dn_*_z converted to text.
            GlobalBufferV4.bau.Geometrie_dn_eintritt_m = r_drohr_eintritt
            GlobalBufferV4.bau.Geometrie_dn_austritt_m = r_drohr_austritt

            ' iAnsi = -1 selects class ratings and anything else selects PN ratings. Both helpers
            ' fill r_dummy1 and r_dummy2 from the two pressure-stage values.
            If iAnsi = -1 Then
                SDINClassBelegen("SDIN_1", r_druckstufe_e, r_druckstufe_a, r_dummy1, r_dummy2)
            Else
                SDINPNBelegen("SDIN_1", r_druckstufe_e, r_druckstufe_a, r_dummy1, r_dummy2)                             '' Druckstufe
            End If

            ' CSng needs numeric text here. A non-numeric string raises an exception, which skips
            ' the rest of the body and goes through Finally.
            GlobalBufferV4.bau.Geometrie_iclass_e = CSng(r_dummy1)
            GlobalBufferV4.bau.Geometrie_iclass_a = CSng(r_dummy2)

            GlobalBufferV4.bau.Geometrie_baumass_a_m = r_baumass_a_m
            GlobalBufferV4.bau.Geometrie_baumass_as_m = r_baumass_as_m
            GlobalBufferV4.bau.Geometrie_baumass_b_m = r_baumass_b_m
            GlobalBufferV4.bau.Geometrie_baumass_c_m = r_baumass_c_m
            GlobalBufferV4.bau.Geometrie_baumass_s_m = r_baumass_s_m
            GlobalBufferV4.bau.Geometrie_masse_kg = r_masse_kg
            GlobalBufferV4.bau.Geometrie_dn_eintritt_z = CStr(r_dn_eintritt_z)
            GlobalBufferV4.bau.Geometrie_dn_austritt_z = CStr(r_dn_austritt_z)

            '' Hauptberechnung durchgeführt
            GlobalBufferV4.bau.form1_iHubblock_OK = -1                                      '' Hubblockierung berechnet

            '' jetzt werden erst die Sonderzubehörliste ermittelt
            SDIN_Zubehoer150()

            '' Ausgaben der Endauslegungswerte und Hubblockierung min, Hubblockierung max, Hubblockierung eingestellt
            If GlobalBufferV4.bau.form2_HubblockAktiviert = -1 Then

                ''# Unbedingt erste Zeile
                zeile = CStr(GlobalBufferV4.bau.form1_VentilMenge) & " " & MDIALOG(27, 13) & " " & GlobalBufferV4.bau.form1_VentilBezEndauslegung

                ''#Farbe bestimmen
                RTB1.SelectionColor = Color.Black
                ' First report line: quantity, dialog text and final designation in Arial 10. The
                ' color and font set just before SelectedText apply to the inserted text.
                RTB1.SelectionFont = New Font("Arial", 10, FontStyle.Regular)

                ' The two carriage returns leave an empty line before the lift limits.
                RTB1.SelectedText = zeile & vbCr & vbCr

                zeile = MDIALOG(27, 22)

                ' Group 21, unit 2 formats the lift in mm with Utility_sdecimal, and the result
                ' replaces "#" in the dialog template. For example, a minimum of 2.5 puts "2.5"
                ' where the "#" stood.
                UNITRcode = UnitAufbereiten(21, 2, GlobalBufferV4.bau.form27_HubblockInMM_Min, Utility.Utility_sdecimal, Einheiten.UNITra, 0)      '' für Ausgabe lokaleEinheit
                UTILITYStringReplace("#", Einheiten.UNITra, zeile)

                ' The icon is inserted first, so each line reads as icon then text.
                UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir & "INFO.BMP")

                ''# Farbe bestimmen
                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Courier New", 8, FontStyle.Regular)

                RTB1.SelectedText = zeile & vbCr

                zeile = MDIALOG(27, 23)

                ' The maximum lift is formatted the same way.
                UNITRcode = UnitAufbereiten(21, 2, GlobalBufferV4.bau.form27_HubblockInMM_Max, Utility.Utility_sdecimal, Einheiten.UNITra, 0)      '' für Ausgabe lokaleEinheit
                UTILITYStringReplace("#", Einheiten.UNITra, zeile)

                UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir & "INFO.BMP")

                ''# Farbe bestimmen
                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Courier New", 8, FontStyle.Regular)

                ' The extra carriage return separates the limits from the set value.
                RTB1.SelectedText = zeile & vbCr & vbCr

                zeile = MDIALOG(27, 20)

                ' The set value is form27_HubblockInMM, which at this point holds the pass-three
                ' lift.
                UNITRcode = UnitAufbereiten(21, 2, GlobalBufferV4.bau.form27_HubblockInMM, Utility.Utility_sdecimal, Einheiten.UNITra, 0)      '' für Ausgabe lokaleEinheit
                UTILITYStringReplace("#", Einheiten.UNITra, zeile)

                ' OK.BMP marks the set value, while INFO.BMP marks the two limits above.
                UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir & "OK.BMP")

                ''# Farbe bestimmen
                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Courier New", 10, FontStyle.Regular)

                RTB1.SelectedText = zeile & vbCr

                '' Begutachtung der Hublock in mm:
                '' Hubblock mm eingestellt sollte nach Regelwerk nicht kleiner als 30% des max. einstellbaren Hubblock mm sein , dann Hinweis
                If GlobalBufferV4.bau.form27_Hubblock30ProzentinMM = MDEF Then
                    ''  Nichts machen
                Else
                    ' The comparison is strict. With a threshold of 3.0 mm, a set lift of 2.5 mm
                    ' gives the hint, while exactly 3.0 mm does not.
                    If (GlobalBufferV4.bau.form27_HubblockInMM < GlobalBufferV4.bau.form27_Hubblock30ProzentinMM) Then

                        ' The trace gets all four lift values side by side next to the hint.
                        UTILITYDebugAusgabe(myWriter, "/////////////////////////////////////////////", 0, 0, 0)
                        UTILITYDebugAusgabe(myWriter, "Siehe AD 2000-Merkblatt A 2 , Ausg.07.2012 , Seite 12  Pos 10.3", 0, 0, 0)
                        UTILITYDebugAusgabe(myWriter, "Hubblockierung sollte nach Regelwerk nicht kleiner als 30% der maximal einstellbaren Hubblockierung sein", 0, 0, 0)
                        UTILITYDebugAusgabe(myWriter, "Min. einstellbare Hubblockkierung           [mm       ] : " & UTILITYMyFormat(GlobalBufferV4.bau.form27_HubblockInMM_Min, 20) & " |", 0, 0, 0)
                        UTILITYDebugAusgabe(myWriter, "Max. einstellbare Hubblockierung (Ventilhub)[mm       ] : " & UTILITYMyFormat(GlobalBufferV4.bau.form27_HubblockInMM_Max, 20) & " |", 0, 0, 0)
                        UTILITYDebugAusgabe(myWriter, "Eingestellte Hubblockkierung                [mm       ] : " & UTILITYMyFormat(GlobalBufferV4.bau.form27_HubblockInMM, 20) & " |", 0, 0, 0)
                        UTILITYDebugAusgabe(myWriter, "30% der maximal einstellbaren Hubblockierung[mm       ] : " & UTILITYMyFormat(GlobalBufferV4.bau.form27_Hubblock30ProzentinMM, 20) & " |", 0, 0, 0)
                        UTILITYDebugAusgabe(myWriter, "/////////////////////////////////////////////", 0, 0, 0)

                        zeile = MDIALOG(27, 30)
                        ' Hint lines take LEER.BMP in the icon position.
                        UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir & "LEER.BMP")

                        ''#Farbe bestimmen
                        RTB1.SelectionColor = Color.Blue
                        ' Both hint lines are written in blue Arial 8.
                        RTB1.SelectionFont = New Font("Arial", 8, FontStyle.Regular)

                        RTB1.SelectedText = zeile & vbCr

                        zeile = MDIALOG(27, 31)

                        ' The threshold itself fills the "#" in the second hint line.
                        UNITRcode = UnitAufbereiten(21, 2, GlobalBufferV4.bau.form27_Hubblock30ProzentinMM, Utility.Utility_sdecimal, Einheiten.UNITra, 0)      '' für Ausgabe lokaleEinheit
                        UTILITYStringReplace("#", Einheiten.UNITra, zeile)

                        UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir & "LEER.BMP")

                        ''# Farbe bestimmen
                        RTB1.SelectionColor = Color.Blue
                        RTB1.SelectionFont = New Font("Arial", 8, FontStyle.Regular)

                        RTB1.SelectedText = zeile & vbCr

                        ' Bemerkung8 is rebuilt from its Unicode field before the blank check.
                        UTILITYUnicode_AufString(GlobalBufferV4.bau.form1_Bemerkung8_Unicode, GlobalBufferV4.bau.form1_Bemerkung8)
                        zeile = GlobalBufferV4.bau.form1_Bemerkung8
                        ' The message box appears only when Bemerkung8 holds non-blank text, and
                        ' at most once per call.
                        If Trim(zeile) <> "" Then

                            Utility_Titel = UDIALOG(0, 1)                                        '' Titel nur Information
                            Utility_Meldung = MDIALOG(27, 29)
                            ' MsgBox is modal, so the rest of the report is written only after the
                            ' user closes it.
                            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)

                        End If

                    End If

                End If

                ' This uses the same m91 condition that chose zdrucken above, so the template and
                ' UNITra1 were set in this call.
                If m91 > 0 Then

                    zeile = MDIALOG(27, 26)
                    UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir & "LEER.BMP")

                    ' A red heading line is followed by the flow line in black.
                    RTB1.SelectionColor = Color.Red
                    RTB1.SelectionFont = New Font("Arial", 8, FontStyle.Regular)

                    RTB1.SelectedText = zeile & vbCr

                    zeile = zdrucken
                    ' The replacement is the value and the unit text joined by a space, taken from
                    ' the m_oder_v branch.
                    UTILITYStringReplace("#", UNITra1 & " " & UNITText1, zeile)

                    UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir & "LEER.BMP")

                    ''# Farbe bestimmen
                    RTB1.SelectionColor = Color.Black
                    RTB1.SelectionFont = New Font("Arial", 8, FontStyle.Regular)

                    RTB1.SelectedText = zeile & vbCr

                End If

            End If

        End If

verlassefehler:
        ' Reached both after a normal run and after a failed pass, so the report is read-only
        ' either way.
        RTB1.ReadOnly = True

        Finally
        ' Finally runs on success, after the GoTo and on exceptions.
        Utility.Utility_ErrPos = "99:SDIN_Berechnen3"

        Try
            ' Flush comes before Remove and Close so the buffered trace reaches the file. If
            ' myWriter is Nothing, the resulting exception is swallowed here.
            myWriter.Flush()                                                       '' muss sein
            System.Diagnostics.Debug.Listeners.Remove(myWriter)
            myWriter.Close()
        Catch ex1 As Exception
        End Try

        ' With debug logging off, the trace file is deleted once it is closed, so it survives only
        ' when logging is on.
        If (Utility.Utility_DebugLog = 0) Then
            ''löschen der Debugdatei
            If UTILITYFindeDatei(myDatei, "") Then Kill(myDatei)
        End If

        ' Restores the cursor that was saved before the Try.
        Cursor.Current = myCursor
        End Try
    End Sub

End Class
