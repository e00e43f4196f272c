Partial Public Class sdaten7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the detail view for one SDIN valve. LVInfo gets one row per input, limit and check.
    ''' The labels in PanelInfo get the valve data, and RTB1 gets a summary with one text block per
    ''' set flag. Haube picks the series array to copy from ("O", "C" or "B", in any case) and pos
    ''' is the index into it. Any other Haube leaves VP_SDIN(1) in its initialized state and skips
    ''' every Haube-specific section.
    ''' </summary>
    Private Sub AuswertenSDIN(ByVal Haube As String, ByVal pos As Integer)

        ' c is declared as Control rather than Label, so the For Each over PanelInfo.Controls
        ' accepts every child. The TypeOf test then picks out the labels, and Text is set through
        ' the Control base type, which every Windows Forms control has.
        Dim c As Control
        ' temp1 is reused many times in the summary part. It holds the valve name for the heading,
        ' then the Haube line, the class or pressure stage text, the size lines, the stellring
        ' text, and finally each warning template before that template goes into RTB1. Its content
        ' is valid only until the next assignment.
        Dim temp1 As String = ""
        ' temp2 is first filled by AuswertenMarkerSDIN with the status text for LabelVentilStatus.
        ' In the summary it is overwritten by the first formatted value of each warning block, so
        ' the status text is gone once the first warning with values has run.
        Dim temp2 As String = ""
        ' temp3 holds the raw sdin_class or sdin_ds entry while the class and pressure stage lines
        ' are cut apart. Later it holds the second formatted value of each warning block, which
        ' goes into the template next to temp2.
        Dim temp3 As String = ""
        Dim temp4 As String = ""
        ' temp5 gets its value only from AuswertenMarkerSDIN and keeps it until the end of the
        ' method. Each warning in the summary appends it to Utility_Lokal_Babsy32TempDir to find
        ' the image placed before its text, so all warnings of one call show the same image.
        Dim temp5 As String = ""
        ' farbe1 is set once, just before the warnings. Every warning block copies it into
        ' SelectionColor after inserting its image.
        Dim farbe1 As Color
        ' The Single locals below are snapshots of VP_SDIN(1), taken once after the record is
        ' copied, so every list row and every warning of this call reads the same numbers. They
        ' are Single despite the _dbl suffix. Several names do not match the field copied into
        ' them, so check the assignment block before reusing one.
        Dim einsatzkriterien_druck_dbl As Single
        Dim einsatzkriterien_druckpberechnen_dbl As Single
        Dim druckbedingungen_peigengegendruck_dbl As Single
        Dim druckbedingungen_egegen_dbl As Single
        Dim einsatzkriterien_drucksprechdruckmin_dbl As Single
        Dim einsatzkriterien_drucksprechdruckmax_dbl As Single
        Dim einsatzkriterien_drucksprechdruckmaxfertigung_dbl As Single
        Dim einsatzkriterien_druckpamax_dbl As Single
        Dim druckbedingungen_egegen_kon_dbl As Single
        Dim druckbedingungen_egegen_var_dbl As Single
        Dim druckbedingungen_v_egegen_kon_prozent_dbl As Single
        Dim druckbedingungen_v_egegen_var_prozent_dbl As Single
        Dim druckbedingungen_v_egegen_kon_max_prozent_dbl As Single
        Dim druckbedingungen_v_egegen_var_max_prozent_dbl As Single
        Dim einsatzkriterien_druckpawirk_dbl As Single
        Dim einsatzkriterien_druckpamax_c_dbl As Single
        Dim einsatzkriterien_druckpamax_b_dbl As Single
        Dim druckbedingungen_v_dv_prozent_dbl As Single
        Dim druckbedingungen_v_dv_max_prozent_dbl As Single
        Dim druckbedingungen_v_p_v_e_prozent_dbl As Single
        Dim einsatzkriterien_ist_temp_min_dbl As Single
        Dim einsatzkriterien_ist_temp_max_dbl As Single
        Dim einsatzkriterien_ist_temp_dbl As Single
        Dim druckbedingungen_p_v_e_dbl As Single
        Dim druckbedingungen_pewirk As Single
        Dim druckbedingungen_pansprechwirk As Single
        ' temp_int is an Integer. The marker call fills it first, and the assignment from
        ' ZetaBekannt then replaces that value. After that, only the tests against 0 and 1 in the
        ' pipe resistance row and in the three Haube sections read it.
        Dim temp_int As Integer
        ' The be1_be_* strings are the cells of one list row: the row text, the formatted value
        ' and the unit, with the unit held twice. Each row refills all four before
        ' AuswertenLVInfoBelegen is called, and that call receives the first three.
        Dim be1_be_e_string As String = ""
        Dim be1_be_u_string As String = ""
        Dim be1_be_po_string As String = ""
        Dim be1_be_o_string As String = ""
        Dim be2_be_e_string As String = ""
        Dim be2_be_u_string As String = ""
        Dim be2_be_po_string As String = ""
        Dim be2_be_o_string As String = ""
        ' ob_suche holds the UBound of the material code array that iAnsi selects. It is set once
        ' for the inlet loop and again for the outlet loop, because the two arrays can differ in
        ' length.
        Dim ob_suche As Integer
        ' i_int is the single index used for every per-code array in both loops. The parallel
        ' arrays (pn or class, temperatures, iKonTemp, info texts, pzul, fehler and the table
        ' designations) must therefore reach at least as far as the last non-blank material code.
        ' Otherwise the loop raises an index error.
        Dim i_int As Integer
        Dim einsatzkriterien_temp_min_dbl As Single
        Dim einsatzkriterien_temp_max_dbl As Single
        Dim einsatzkriterien_druckpemaxduese_dbl As Single
        Dim einsatzkriterien_druckpemaxduese_ta_dbl As Single
        Dim einsatzkriterien_druckpemaxduese_pe_design_dbl As Single
        Dim einsatzkriterien_druckpemaxduese_pa_design_dbl As Single
        Dim Au As Boolean
        Dim temp6, temp7, temp8, temp9 As String
        Dim temp10 As String = ""
        Dim temp11 As String = ""
        ' UseAnsi is assigned for every code in both loops before it is tested. No value carries
        ' over from the previous code, or from the inlet loop into the outlet loop.
        Dim UseAnsi As Boolean
        Dim KonTemp As Boolean

        ' VP_SDIN(1) is the working copy every later row reads. Resetting it first means that an
        ' unknown Haube shows initialized fields instead of the previously selected valve.
        VP_SDIN(1).Initialize()

        ' The With block only shortens the Items call. The label loop inside it addresses
        ' PanelInfo directly and does not depend on LVInfo.
        With LVInfo

            ' Clearing the items first means every call rebuilds the whole list. Each row added
            ' further down is appended after this point, in the order the code runs, so moving a
            ' block moves its rows in the list.
            .Items.Clear()

            ' Only Label controls in PanelInfo are blanked, so text from the previous valve does
            ' not stay visible. Other control types keep their content.
            For Each c In PanelInfo.Controls
                ' TypeOf ... Is also matches classes derived from Label, so such controls in
                ' PanelInfo are blanked too. Only the direct children of PanelInfo are visited, so
                ' labels inside a nested container keep their text.
                If TypeOf c Is Label Then
                    c.Text = ""
                End If
            Next

        End With

        ' The dot-prefixed names below refer to the form's own controls. This With stays open to
        ' the end of the method, so the whole list and the whole summary are built inside it.
        With Me

            ' Upper-casing lets "o", "c" and "b" select the same arrays and sections as the
            ' capitals. Every later Haube test compares with capitals.
            Haube = Haube.ToUpper

            ' The three Haube tests are separate Ifs rather than ElseIf. Haube holds a single
            ' value after ToUpper, so at most one of them assigns VP_SDIN(1) and
            ' LabelVentilOptimal.
            If Haube = "O" Then
                ' The valve is copied from position pos, while the Optimal label always reads
                ' element 1 of the same array, whatever pos is.
                VP_SDIN(1) = VP_SDIN_O(pos)
                ' Because element 1 is read, LabelVentilOptimal shows the same text for every pos
                ' of the O series. With Haube "O" and pos 3, the panel shows record 3 but the
                ' Optimal text of record 1.
                .LabelVentilOptimal.Text = VP_SDIN_O(1).Optimal
            End If

            If Haube = "C" Then
                ' pos must lie within the bounds of VP_SDIN_C. An index outside the array raises
                ' an exception here, after the list and the panel labels were cleared but before
                ' any data of this valve is filled in.
                VP_SDIN(1) = VP_SDIN_C(pos)
                .LabelVentilOptimal.Text = VP_SDIN_C(1).Optimal
            End If

            If Haube = "B" Then
                ' For series B the record likewise comes from pos, while the Optimal text comes
                ' from VP_SDIN_B(1).
                VP_SDIN(1) = VP_SDIN_B(pos)
                .LabelVentilOptimal.Text = VP_SDIN_B(1).Optimal
            End If

            ' This method always leaves the weld-end label empty.
            .LabelVentilSchweissende.Text = ""

            ' temp10 becomes the display form of Ausfuehrung. The three codes ending in H collapse
            ' to "H" and the three ending in T to "T". Any other text is kept, trimmed and
            ' upper-cased.
            temp10 = UCase(Trim(VP_SDIN(1).Ausfuehrung))

            ' The six tests compare the whole trimmed, upper-cased text, so only exact codes are
            ' reduced. "sch" becomes "H", while "SCH1" or "S CH" pass through unchanged and are
            ' shown as they are.
            If temp10 = "SOH" Then temp10 = "H"
            If temp10 = "SCH" Then temp10 = "H"
            If temp10 = "SBH" Then temp10 = "H"
            If temp10 = "SOT" Then temp10 = "T"
            If temp10 = "SCT" Then temp10 = "T"
            If temp10 = "SBT" Then temp10 = "T"

            ' A skb of T1, U, V, W, X, Y or Z is appended to temp10 after a "|". Other skb values
            ' appear only in their own label. Example: Ausfuehrung "sch" with skb "v" gives "H|V".
            temp11 = UCase(Trim(VP_SDIN(1).skb))

            ' The seven skb tests compare the same temp11, so at most one suffix is appended to
            ' temp10.
            If temp11 = "T1" Then temp10 = temp10 + "|" + temp11
            If temp11 = "U" Then temp10 = temp10 + "|" + temp11
            If temp11 = "V" Then temp10 = temp10 + "|" + temp11
            If temp11 = "W" Then temp10 = temp10 + "|" + temp11
            If temp11 = "X" Then temp10 = temp10 + "|" + temp11
            If temp11 = "Y" Then temp10 = temp10 + "|" + temp11
            If temp11 = "Z" Then temp10 = temp10 + "|" + temp11

            ' The internal series label is fixed to "SDIN", since this method reads only the
            ' VP_SDIN arrays.
            .LabelVentilSerieIntern.Text = "SDIN"
            ' The labels from here on receive the record fields as stored. No unit formatting is
            ' applied, unlike the list rows, which pass their numbers through UnitAufbereiten.
            .LabelVentilBez.Text = VP_SDIN(1).VentilBez
            ' dn_e and dn_a are shown in stored form. The same fields are listed in mm in the pipe
            ' resistance block and are used as the size lines of the DIN summary.
            .LabelVentilDNE.Text = VP_SDIN(1).dn_e
            .LabelVentilDNA.Text = VP_SDIN(1).dn_a
            ' The inch sizes go into their own labels here. In the ANSI summary, the leading
            ' number of each one decides which suffix text follows it.
            .LabelVentilDNEzoll.Text = VP_SDIN(1).dn_e_zoll
            .LabelVentilDNAzoll.Text = VP_SDIN(1).dn_a_zoll

            ' Baureihe and DSa are always left empty for this series.
            .LabelVentilBaureihe.Text = ""
            ' ds goes into its label as stored. The DIN summary does not read it and looks up
            ' sdin_ds by pn_e and pn_a instead.
            .LabelVentilDS.Text = VP_SDIN(1).ds
            .LabelVentilDSa.Text = ""
            .LabelVentilSKB.Text = temp11
            ' This label shows the upper-cased Haube parameter, while the summary line further
            ' down reads the Haube field of the record. The two can differ when the caller passes
            ' a Haube that does not match the series the record belongs to.
            .LabelVentilHaube.Text = Haube
            .LabelVentilAusfuehrung.Text = temp10
            ' Integer and other non-string fields are assigned to Text through implicit
            ' conversion, which compiles only with Option Strict Off.
            .LabelVentilPos.Text = pos

            ' pn_e and pn_a are shown as stored. The summary later passes the same fields through
            ' Val to index sdin_class or sdin_ds, so text without a leading number here leads to
            ' index 0 there.
            .LabelVentilClass_E.Text = VP_SDIN(1).pn_e
            .LabelVentilClass_A.Text = VP_SDIN(1).pn_a

            ' stellring is shown as stored here. The summary maps only "*", "R" and a single space
            ' to texts and writes an empty line for any other value.
            .LabelVentilStellring.Text = VP_SDIN(1).stellring
            .LabelVentilSerie.Text = VP_SDIN(1).serie
            .LabelVentilMenge.Text = VP_SDIN(1).Stueck

            ' MatCode and MatcodeEinsetzbar go into the panel as stored. The list below shows the
            ' per-code entries of the pmax arrays instead.
            .LabelVentilMatCode.Text = VP_SDIN(1).MatCode
            .LabelVentilMatcodeEinsetzbar.Text = VP_SDIN(1).MatcodeEinsetzbar

            .LabelVentiliwahl.Text = VP_SDIN(1).iwahl
            .LabelVentilifeld.Text = VP_SDIN(1).ifeld

            .LabelAlpha_fluess_ist.Text = VP_SDIN(1).alpha_fluess_ist
            .LabelAlpha_gas_ist.Text = VP_SDIN(1).alpha_gas_ist

            .LabelSortiment.Text = VP_SDIN(1).iSortiment

            ' regelwerk only fills its label. The choice between the DIN and ANSI field sets in
            ' this method depends on iAnsi, not on this field.
            .LabelRegelwerk.Text = VP_SDIN(1).regelwerk

            ' temp2 receives the status text shown next, and temp5 the image file name placed
            ' before every warning in the summary. temp_int is overwritten further down with
            ' ZetaBekannt, so its value from this call is not read.
            AuswertenMarkerSDIN(VP_SDIN(1).Passt, "AuswertenSDIN", temp_int, temp2, temp5)

            ' The status text from the marker call and the raw Passt value appear side by side.
            .LabelVentilStatus.Text = temp2
            .LabelVentilStatus1.Text = VP_SDIN(1).Passt

            ' Pressures are copied in bara and temperatures in Kelvin (the _grdK fields). Every
            ' list row for te, te_min and te_max subtracts 273.15 before display.
            einsatzkriterien_druck_dbl = VP_SDIN(1).pansprech_BARA
            ' pberechnen is listed only inside the inlet material code blocks, and there only for
            ' codes whose iKonTemp flag is clear, as one input of pe.
            einsatzkriterien_druckpberechnen_dbl = VP_SDIN(1).pberechnen_BARA
            druckbedingungen_peigengegendruck_dbl = VP_SDIN(1).peigengegendruck_BARA
            ' pansprech_min and pansprech_max come from the valve data. They are the limits behind
            ' the F02 and F23 rows, and they also serve as the second value of those two warnings
            ' in the summary.
            einsatzkriterien_drucksprechdruckmin_dbl = VP_SDIN(1).pansprech_min_BARA
            einsatzkriterien_drucksprechdruckmax_dbl = VP_SDIN(1).pansprech_max_BARA
            ' pemax_BARA is listed in the pemax row and is the second value of the F03 warning.
            ' There its converted value decides between the template with placeholders and the one
            ' without.
            einsatzkriterien_drucksprechdruckmaxfertigung_dbl = VP_SDIN(1).pemax_BARA
            ' pamax_BARA is the limit of the 'pawirk > pamax' row in all three Haube sections, and
            ' the second value of the F24, F25 and F26 warnings.
            einsatzkriterien_druckpamax_dbl = VP_SDIN(1).pamax_BARA

            ' pgegen_BARA is used again below to decide whether the computed backpressure block is
            ' shown.
            druckbedingungen_egegen_dbl = VP_SDIN(1).pgegen_BARA
            ' The constant and variable backpressure inputs and their ratio fields feed the two
            ' backpressure blocks of each Haube section. In the summary only the F10, F14 and F15
            ' warnings show these ratios; F06, F07 and F11 write fixed texts.
            druckbedingungen_egegen_kon_dbl = VP_SDIN(1).pgegen_kon_BARA
            druckbedingungen_egegen_var_dbl = VP_SDIN(1).pgegen_var_BARA
            druckbedingungen_v_egegen_kon_prozent_dbl = VP_SDIN(1).v_pgegen_kon_PROZENT
            druckbedingungen_v_egegen_var_prozent_dbl = VP_SDIN(1).v_pgegen_var_PROZENT
            druckbedingungen_v_egegen_kon_max_prozent_dbl = VP_SDIN(1).v_pgegen_kon_max_PROZENT
            druckbedingungen_v_egegen_var_max_prozent_dbl = VP_SDIN(1).v_pgegen_var_max_PROZENT
            ' pawirk appears once or twice in every Haube section. It is the first value of the
            ' F09, F13, F17, F24, F25 and F26 warnings.
            einsatzkriterien_druckpawirk_dbl = VP_SDIN(1).pawirk_BARA
            ' pamax_c is the limit for Haube O and C, and pamax_b the one for Haube B. Both are
            ' listed only when temp10 is empty, but their warnings F09, F13 and F17 are written
            ' whenever the flag is set.
            einsatzkriterien_druckpamax_c_dbl = VP_SDIN(1).pamax_c_BARA
            einsatzkriterien_druckpamax_b_dbl = VP_SDIN(1).pamax_b_BARA
            ' dv and dv_max are stored as ratios. The list rows and the F08, F12 and F16 warnings
            ' multiply both by 100, so 0.3 appears as 30 %.
            druckbedingungen_v_dv_prozent_dbl = VP_SDIN(1).dv_PROZENT
            druckbedingungen_v_dv_max_prozent_dbl = VP_SDIN(1).dv_max_PROZENT
            druckbedingungen_v_p_v_e_prozent_dbl = VP_SDIN(1).pv_e_PROZENT
            ' te_min, te_max and te stay in Kelvin. The list subtracts 273.15 itself, while the
            ' F21, F22, F28 and F29 warnings convert te_min and te_max through UnitUmrechnen from
            ' unit 3 of group 2. Both paths therefore start from the Kelvin value.
            einsatzkriterien_ist_temp_min_dbl = VP_SDIN(1).te_min_grdK
            einsatzkriterien_ist_temp_max_dbl = VP_SDIN(1).te_max_grdK
            einsatzkriterien_ist_temp_dbl = VP_SDIN(1).te_grdK
            ' pv_e is a difference of two absolute pressures and is listed once, in the inlet
            ' pressure loss block. Its percentage counterpart is the value F20 reports on.
            druckbedingungen_p_v_e_dbl = VP_SDIN(1).pv_e_BAR
            ' pewirk and pansprechwirk are Single like the _dbl locals, though named without the
            ' suffix. Both are listed as the operands of pv_e, and pewirk also appears in each
            ' computed backpressure block, where the dv label divides by pewirk - 1.
            druckbedingungen_pewirk = VP_SDIN(1).pewirk
            druckbedingungen_pansprechwirk = VP_SDIN(1).pansprechwirk
            ' temp_int now holds ZetaBekannt. 0 and 1 appear as False and True in the pipe
            ' resistance row, and 1 also opens the computed backpressure block.
            temp_int = VP_SDIN(1).ZetaBekannt
            ' Despite their names, these four locals hold the inlet and outlet design temperatures
            ' in °C and the inlet and outlet design pressures in bara from the DIN fields. The
            ' ANSI block below replaces all four together.
            einsatzkriterien_druckpemaxduese_dbl = VP_SDIN(1).pmax_din_te_design_GrdC
            einsatzkriterien_druckpemaxduese_ta_dbl = VP_SDIN(1).pmax_din_ta_design_GrdC
            einsatzkriterien_druckpemaxduese_pe_design_dbl = VP_SDIN(1).pmax_din_pe_design_bara
            einsatzkriterien_druckpemaxduese_pa_design_dbl = VP_SDIN(1).pmax_din_pa_design_bara

            ' iAnsi picks one of two parallel field sets for the whole method: pmax_din_* with
            ' tables named ..._EN1092, or pmax_ansi_* with tables named ..._B16_5. Every pair of
            ' iAnsi tests must stay in step, or a row would mix values and labels of both sets.
            If iAnsi = True Then
                einsatzkriterien_druckpemaxduese_dbl = VP_SDIN(1).pmax_ansi_te_design_GrdC
                einsatzkriterien_druckpemaxduese_ta_dbl = VP_SDIN(1).pmax_ansi_ta_design_GrdC
                einsatzkriterien_druckpemaxduese_pe_design_dbl = VP_SDIN(1).pmax_ansi_pe_design_bara
                einsatzkriterien_druckpemaxduese_pa_design_dbl = VP_SDIN(1).pmax_ansi_pa_design_bara
            End If

            If iAnsi = False Then
                ' The header names the pressure table picked by iAnsi and is the first row of the
                ' list.
                be1_be_e_string = "SD_PMAX_EN1092 (Ansprech- und Gegendrücke)"
            End If

            If iAnsi = True Then
                be1_be_e_string = "SD_PMAX_B16_5 (Ansprech- und Gegendrücke)"
            End If

            be1_be_u_string = ""
            be1_be_po_string = ""
            be1_be_o_string = ""
            ' The header row has empty value and unit cells and the -1 flag that every non-check
            ' row uses. Every call in this method passes WHITE, Courier New and 8.25, so rows
            ' differ only in their texts, their flag and their foreground colour.
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            ' Example: te_grdK 473.15 is shown as 200 °C. List values all pass through the same
            ' formatting call without unit conversion, and the unit text beside them is a fixed
            ' string.
            UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_ist_temp_dbl - 273.15, Utility_sdecimal, UNITra, 0)
            be1_be_e_string = "   te (Eingabe)"
            be1_be_u_string = UNITra
            be1_be_po_string = "°C"
            be1_be_o_string = "°C"
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            ' The design temperature is formatted before the -MDEF test, so UNITra briefly holds
            ' the formatted marker value. The test must stay after the formatting call, or the
            ' blanking would be overwritten.
            UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druckpemaxduese_dbl, Utility_sdecimal, UNITra, 0)

            ' The value -3.0E+33 marks a design value that was not entered. The row stays in the
            ' list but its value cell is left empty. Every design temperature and design pressure
            ' row repeats this test.
            If einsatzkriterien_druckpemaxduese_dbl = -MDEF Then
                UNITra = ""
            End If

            ' The inlet and outlet design temperatures come from the design fields picked by iAnsi
            ' above.
            be1_be_e_string = "   te_design (Eingabe Eintritt)"
            be1_be_u_string = UNITra
            be1_be_po_string = "°C"
            be1_be_o_string = "°C"
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            ' The outlet design temperature comes from the ta_design field picked by iAnsi and
            ' follows the same order: format first, then blank on -MDEF.
            UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druckpemaxduese_ta_dbl, Utility_sdecimal, UNITra, 0)

            If einsatzkriterien_druckpemaxduese_ta_dbl = -MDEF Then
                UNITra = ""
            End If

            be1_be_e_string = "   te_design (Eingabe Austritt)"
            be1_be_u_string = UNITra
            be1_be_po_string = "°C"
            be1_be_o_string = "°C"
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            ' pansprech is listed in bara exactly as stored. The list never converts to the user's
            ' pressure unit; only the summary warnings do that, through UnitUmrechnen.
            UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druck_dbl, Utility_sdecimal, UNITra, 0)
            be1_be_e_string = "   pansprech (Eingabe)"
            be1_be_u_string = UNITra
            be1_be_po_string = "bara"
            be1_be_o_string = "bara"
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            ' te_min is converted the same way as te. Example: a te_min_grdK of 223.15 is shown as
            ' -50 °C, and a te_max_grdK of 673.15 in the next row as 400 °C.
            UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_ist_temp_min_dbl - 273.15, Utility_sdecimal, UNITra, 0)
            be1_be_e_string = "   te_min (min. Einsatzbereich)"
            be1_be_u_string = UNITra
            be1_be_po_string = "°C"
            be1_be_o_string = "°C"
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_ist_temp_max_dbl - 273.15, Utility_sdecimal, UNITra, 0)
            be1_be_e_string = "   te_max (max. Einsatzbereich)"
            be1_be_u_string = UNITra
            be1_be_po_string = "°C"
            be1_be_o_string = "°C"
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            ' These two limits come from the valve data. The F02 and F23 rows further down compare
            ' pansprech with them.
            UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_drucksprechdruckmin_dbl, Utility_sdecimal, UNITra, 0)
            be1_be_e_string = "   pansprech_min (VentilDatenbank)"
            be1_be_u_string = UNITra
            be1_be_po_string = "bara"
            be1_be_o_string = "bara"
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_drucksprechdruckmax_dbl, Utility_sdecimal, UNITra, 0)
            be1_be_e_string = "   pansprech_max (VentilDatenbank)"
            be1_be_u_string = UNITra
            be1_be_po_string = "bara"
            be1_be_o_string = "bara"
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            ' The pemax label describes the table, material and temperature rule by iAnsi. The
            ' value is pemax_BARA in both cases.
            UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_drucksprechdruckmaxfertigung_dbl, Utility_sdecimal, UNITra, 0)

            ' Only the label depends on iAnsi here. The formatted value in UNITra was produced
            ' before the test and is the same for both standards.
            If iAnsi = False Then
                be1_be_e_string = "   pemax (aus SD_PMAX_EN1092 mit Wstnr=1.7335 und max(te,te_design))"
            End If

            If iAnsi = True Then
                be1_be_e_string = "   pemax (aus SD_PMAX_B16_5 mit TabName=1.9A , Wstnr=F11 oder WC6 und max(te,te_design))"
            End If

            be1_be_u_string = UNITra
            be1_be_po_string = "bara"
            be1_be_o_string = "bara"
            ' The row is added after both iAnsi tests, so it always carries the label chosen above
            ' together with the formatted pemax_BARA.
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            ' Each check row shows True in red with the 0 argument when its flag is set, and False
            ' in black with +1 otherwise. Where the True text differs, it adds which range was
            ' left.
            If VP_SDIN(1).F21 = True Then
                be1_be_e_string = "   te < te_min (min. Einsatzbereich unterschritten)"
                be1_be_u_string = "True"
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
            Else
                be1_be_e_string = "   te < te_min"
                be1_be_u_string = "False"
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
            End If

            If VP_SDIN(1).F22 = True Then
                be1_be_e_string = "   te > te_max (max. Einsatzbereich überschritten)"
                be1_be_u_string = "True"
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
            Else
                be1_be_e_string = "   te > te_max"
                be1_be_u_string = "False"
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
            End If

            ' F28 and F29 compare the inlet and outlet design temperatures with the same te_max
            ' that F22 uses for te.
            If VP_SDIN(1).F28 = True Then
                be1_be_e_string = "   te_design (Eintritt) > te_max (max. Einsatzbereich überschritten)"
                be1_be_u_string = "True"
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
            Else
                be1_be_e_string = "   te_design (Eintritt) > te_max"
                be1_be_u_string = "False"
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
            End If

            If VP_SDIN(1).F29 = True Then
                be1_be_e_string = "   te_design (Austritt) > te_max (max. Einsatzbereich überschritten)"
                be1_be_u_string = "True"
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
            Else
                be1_be_e_string = "   te_design (Austritt) > te_max"
                be1_be_u_string = "False"
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
            End If

            ' F02 and F23 keep the same label text for True and False. Only the value cell, the
            ' flag and the colour differ, unlike F21 and F22 above.
            If VP_SDIN(1).F02 = True Then
                be1_be_e_string = "   pansprech < pansprech_min"
                be1_be_u_string = "True"
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
            Else
                be1_be_e_string = "   pansprech < pansprech_min"
                be1_be_u_string = "False"
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
            End If

            If VP_SDIN(1).F23 = True Then
                be1_be_e_string = "   pansprech > pansprech_max"
                be1_be_u_string = "True"
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
            Else
                be1_be_e_string = "   pansprech > pansprech_max"
                be1_be_u_string = "False"
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
            End If

            ' F03 compares the set pressure with pemax from the table row listed above.
            If VP_SDIN(1).F03 = True Then
                be1_be_e_string = "   pansprech > pemax"
                be1_be_u_string = "True"
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
            Else
                be1_be_e_string = "   pansprech > pemax"
                be1_be_u_string = "False"
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
            End If

            ' pmax_matcode is trimmed before display. The row is added whether or not the code is
            ' empty, so an empty code still gives a row with an empty value cell.
            UNITra = Trim(VP_SDIN(1).pmax_matcode)
            If UNITra = "" Then
                be1_be_e_string = "   mat_code (Temperatur abhängig gewählt)"
                be1_be_u_string = UNITra
                be1_be_po_string = ""
                be1_be_o_string = ""
            Else
                be1_be_e_string = "   mat_code (Temperatur abhängig gewählt)"
                be1_be_u_string = UNITra
                be1_be_po_string = ""
                be1_be_o_string = ""
            End If
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            ' Rows with empty text and -1 act as separators between groups.
            be1_be_e_string = ""
            be1_be_u_string = ""
            be1_be_po_string = ""
            be1_be_o_string = ""
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            ' The pipe resistance section opens with a header whose value cell reports
            ' ZetaBekannt, built from "Bekannt : " and the True or False text appended below.
            be1_be_e_string = "Rohrleitungswiderstände"
            be1_be_u_string = "Bekannt : "

            ' With a ZetaBekannt other than 0 or 1 the row shows only "Bekannt : " with nothing
            ' after it.
            If temp_int = 0 Then be1_be_u_string = be1_be_u_string + "False"
            If temp_int = 1 Then be1_be_u_string = be1_be_u_string + "True"

            be1_be_po_string = ""
            be1_be_o_string = ""
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            ' Nominal size and pipe bore are listed in mm one after the other, so the F04 rule
            ' below can be checked against the two numbers just above it.
            UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).dn_e, Utility_sdecimal, UNITra, 0)
            be1_be_e_string = "   dn_e"
            be1_be_u_string = UNITra
            be1_be_po_string = "mm"
            be1_be_o_string = "mm"
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).drohr_e, Utility_sdecimal, UNITra, 0)
            be1_be_e_string = "   drohr_e"
            be1_be_u_string = UNITra
            be1_be_po_string = "mm"
            be1_be_o_string = "mm"
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            ' The label states the rule behind F04. Example: dn_e 100 mm with drohr_e 85 mm is
            ' below 90 mm and shows True. F05 applies the same rule to the outlet.
            If VP_SDIN(1).F04 = True Then
                be1_be_e_string = "   drohr_e < (0.9 * dn_e)"
                be1_be_u_string = "True"
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
            Else
                be1_be_e_string = "   drohr_e < (0.9 * dn_e)"
                be1_be_u_string = "False"
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
            End If

            be1_be_e_string = ""
            be1_be_u_string = ""
            be1_be_po_string = ""
            be1_be_o_string = ""
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            ' The outlet pair repeats the inlet layout with dn_a, drohr_a and the F05 check, after
            ' a separator that divides the two.
            UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).dn_a, Utility_sdecimal, UNITra, 0)
            be1_be_e_string = "   dn_a"
            be1_be_u_string = UNITra
            be1_be_po_string = "mm"
            be1_be_o_string = "mm"
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).drohr_a, Utility_sdecimal, UNITra, 0)
            be1_be_e_string = "   drohr_a"
            be1_be_u_string = UNITra
            be1_be_po_string = "mm"
            be1_be_o_string = "mm"
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            If VP_SDIN(1).F05 = True Then
                be1_be_e_string = "   drohr_a < (0.9 * dn_a)"
                be1_be_u_string = "True"
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
            Else
                be1_be_e_string = "   drohr_a < (0.9 * dn_a)"
                be1_be_u_string = "False"
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
            End If

            be1_be_e_string = ""
            be1_be_u_string = ""
            be1_be_po_string = ""
            be1_be_o_string = ""
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            ' This block shows how the inlet pressure loss percentage is built from its inputs.
            be1_be_e_string = "Druckverlust am Entritt"
            be1_be_u_string = ""
            be1_be_po_string = ""
            be1_be_o_string = ""
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            ' pansprech is repeated here because it is the basis of the percentage below.
            UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druck_dbl, Utility_sdecimal, UNITra, 0)
            be1_be_e_string = "   pansprech (Eingabe)"
            be1_be_u_string = UNITra
            be1_be_po_string = "bara"
            be1_be_o_string = "bara"
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            ' pansprechwirk and pewirk are listed before pv_e because the pv_e label names them as
            ' its operands. All three values are read from the record, not recomputed here.
            UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_pansprechwirk, Utility_sdecimal, UNITra, 0)
            be1_be_e_string = "   pansprechwirk"
            be1_be_u_string = UNITra
            be1_be_po_string = "bara"
            be1_be_o_string = "bara"
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            ' pewirk is listed here and again in each computed backpressure block, where the dv
            ' label uses it.
            UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_pewirk, Utility_sdecimal, UNITra, 0)
            be1_be_e_string = "   pewirk"
            be1_be_u_string = UNITra
            be1_be_po_string = "bara"
            be1_be_o_string = "bara"
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            ' Example: pansprechwirk 10.5 bara and pewirk 10.2 bara give pv_e 0.3 bar. The result
            ' is a difference, so its unit is bar, not bara.
            UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_p_v_e_dbl, Utility_sdecimal, UNITra, 0)
            be1_be_e_string = "   pv_e = pansprechwirk - pewirk"
            be1_be_u_string = UNITra
            be1_be_po_string = "bar"
            be1_be_o_string = "bar"
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            ' pv_e_PROZENT is shown as stored, while the v_ and dv ratios are multiplied by 100,
            ' so this field already holds a percentage. Example from the label: pv_e 0.3 bar with
            ' pansprech 11 bara gives 0.3 / (11 - 1) * 100 = 3 %.
            UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_v_p_v_e_prozent_dbl, Utility_sdecimal, UNITra, 0)
            ' UNITra1 keeps the formatted limit Global_DruckverlustAmEintritt for the threshold
            ' text of the check rows below. UNITra still holds pv_e_prozent for this row.
            UNITRcode = UnitAufbereiten(21, 2, Global_DruckverlustAmEintritt, Utility_sdecimal, UNITra1, 0)
            be1_be_e_string = "   pv_e_prozent = (pv_e / (pansprech - 1)) * 100"
            be1_be_u_string = UNITra
            be1_be_po_string = "%"
            be1_be_o_string = "%"
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            ' The threshold in both labels comes from UNITra1, so the row shows the configured
            ' limit Global_DruckverlustAmEintritt rather than a fixed number. Only the value cell,
            ' the flag and the colour follow F20.
            If VP_SDIN(1).F20 = True Then
                be1_be_e_string = "   pv_e_prozent >= " + UNITra1 + " %"
                be1_be_u_string = "True"
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
            Else
                be1_be_e_string = "   pv_e_prozent >= " + UNITra1 + " %"
                be1_be_u_string = "False"
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
            End If

            be1_be_e_string = ""
            be1_be_u_string = ""
            be1_be_po_string = ""
            be1_be_o_string = ""
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            ' The three Haube sections share one layout but read different flags. O uses F06, F07,
            ' F08, F09 and F25. C uses F10 to F13 and F24. B uses F14 to F17 and F26. The summary
            ' further down tests every flag regardless of Haube.
            If Haube = "O" Then

                ' Each Haube section opens with a header that names its Haube, so the list states
                ' which flag set the following check rows report.
                be1_be_e_string = "Konstanter Gegendruck zu hoch (Haube O)"
                be1_be_u_string = ""
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' The constant backpressure block lists the input, its ratio to the set pressure
                ' and the allowed ratio.
                UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druck_dbl, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   pansprech (Eingabe)"
                be1_be_u_string = UNITra
                be1_be_po_string = "bara"
                be1_be_o_string = "bara"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' pgegen_kon is listed next to pansprech, so both operands of the ratio below are
                ' visible in bara.
                UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_egegen_kon_dbl, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   pgegen_kon (Eingabe)"
                be1_be_u_string = UNITra
                be1_be_po_string = "bara"
                be1_be_o_string = "bara"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' The v_pgegen values are stored as ratios and multiplied by 100 for the % column.
                ' Example: pgegen_kon 3 bara with pansprech 11 bara gives (3 - 1) / (11 - 1) =
                ' 0.2, shown as 20 %.
                UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_v_egegen_kon_prozent_dbl * 100, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   v_pgegen_kon = (pgegen_kon - 1) / (pansprech - 1)"
                be1_be_u_string = UNITra
                be1_be_po_string = "%"
                be1_be_o_string = "%"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' The maximum is also stored as a ratio and is scaled the same way. Example: 0.25
                ' is shown as 25 %, so a v_pgegen_kon of 20 % stays below it.
                UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_v_egegen_kon_max_prozent_dbl * 100, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   v_pgegen_kon_max"
                be1_be_u_string = UNITra
                be1_be_po_string = "%"
                be1_be_o_string = "%"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' F06 is the constant backpressure check for Haube O. Its summary text is a fixed
                ' template, so the two percentages above appear only in the list.
                If VP_SDIN(1).F06 = True Then
                    be1_be_e_string = "   v_pgegen_kon > v_pgegen_kon_max"
                    be1_be_u_string = "True"
                    be1_be_po_string = ""
                    be1_be_o_string = ""
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
                Else
                    be1_be_e_string = "   v_pgegen_kon > v_pgegen_kon_max"
                    be1_be_u_string = "False"
                    be1_be_po_string = ""
                    be1_be_o_string = ""
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
                End If

                be1_be_e_string = ""
                be1_be_u_string = ""
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' The variable backpressure block uses the same layout, with pgegen_var.
                be1_be_e_string = "Variabler Gegendruck vorhanden (Haube O)"
                be1_be_u_string = ""
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druck_dbl, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   pansprech (Eingabe)"
                be1_be_u_string = UNITra
                be1_be_po_string = "bara"
                be1_be_o_string = "bara"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_egegen_var_dbl, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   pgegen_var (Eingabe)"
                be1_be_u_string = UNITra
                be1_be_po_string = "bara"
                be1_be_o_string = "bara"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' Example: pgegen_var 2 bara with pansprech 11 bara gives (2 - 1) / (11 - 1) =
                ' 0.1, shown as 10 %.
                UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_v_egegen_var_prozent_dbl * 100, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   v_pgegen_var = (pgegen_var - 1) / (pansprech - 1)"
                be1_be_u_string = UNITra
                be1_be_po_string = "%"
                be1_be_o_string = "%"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_v_egegen_var_max_prozent_dbl * 100, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   v_pgegen_var_max"
                be1_be_u_string = UNITra
                be1_be_po_string = "%"
                be1_be_o_string = "%"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' Like F06, F07 adds only a fixed text to the summary, so for Haube O the variable
                ' ratio and its maximum are visible only in these rows.
                If VP_SDIN(1).F07 = True Then
                    be1_be_e_string = "   v_pgegen_var > v_pgegen_var_max"
                    be1_be_u_string = "True"
                    be1_be_po_string = ""
                    be1_be_o_string = ""
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
                Else
                    be1_be_e_string = "   v_pgegen_var > v_pgegen_var_max"
                    be1_be_u_string = "False"
                    be1_be_po_string = ""
                    be1_be_o_string = ""
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
                End If

                be1_be_e_string = ""
                be1_be_u_string = ""
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' The computed backpressure block appears only when pgegen_BARA is above 1 bara or
                ' ZetaBekannt is 1. Otherwise the section goes straight to the pawirk limits.
                If druckbedingungen_egegen_dbl > 1 Or temp_int = 1 Then

                    ' The computed block depends on two inputs. Example: pgegen_BARA 1 with
                    ' ZetaBekannt 0 skips it, while pgegen_BARA 1.5, or ZetaBekannt 1 with any
                    ' pgegen_BARA, shows it. Or evaluates both comparisons, which is harmless
                    ' because neither has a side effect.
                    be1_be_e_string = "Errechneter Gegendruck zu hoch (Haube O)"
                    be1_be_u_string = ""
                    be1_be_po_string = ""
                    be1_be_o_string = ""
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                    ' pawirk is listed here and again in the next block, since both blocks compare
                    ' it with a limit.
                    UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druckpawirk_dbl, Utility_sdecimal, UNITra, 0)
                    be1_be_e_string = "   pawirk (aus A_QM)"
                    be1_be_u_string = UNITra
                    be1_be_po_string = "bara"
                    be1_be_o_string = "bara"
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                    UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_pewirk, Utility_sdecimal, UNITra, 0)
                    be1_be_e_string = "   pewirk"
                    be1_be_u_string = UNITra
                    be1_be_po_string = "bara"
                    be1_be_o_string = "bara"
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                    UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_v_dv_prozent_dbl * 100, Utility_sdecimal, UNITra, 0)
                    ' Example from the label: pawirk 4 bara with pewirk 11 bara gives (4 - 1) /
                    ' (11 - 1) = 0.3, shown as 30 %. The value is read from dv_PROZENT, not
                    ' computed here.
                    be1_be_e_string = "   dv = (pawirk - 1) / (pewirk - 1)"
                    be1_be_u_string = UNITra
                    be1_be_po_string = "%"
                    be1_be_o_string = "%"
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                    ' dv_max is a stored ratio like dv and is scaled the same way, so both values
                    ' beside the F08 row are on one percent scale.
                    UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_v_dv_max_prozent_dbl * 100, Utility_sdecimal, UNITra, 0)
                    be1_be_e_string = "   dv_max"
                    be1_be_u_string = UNITra
                    be1_be_po_string = "%"
                    be1_be_o_string = "%"
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                    ' F08 also has a summary warning that shows both percentages, built from the
                    ' same dv and dv_max fields.
                    If VP_SDIN(1).F08 = True Then
                        be1_be_e_string = "   dv > dv_max"
                        be1_be_u_string = "True"
                        be1_be_po_string = ""
                        be1_be_o_string = ""
                        AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
                    Else
                        be1_be_e_string = "   dv > dv_max"
                        be1_be_u_string = "False"
                        be1_be_po_string = ""
                        be1_be_o_string = ""
                        AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
                    End If

                    ' This separator belongs to the computed block and is added only when that
                    ' block was shown. Otherwise the next header follows directly on the previous
                    ' separator.
                    be1_be_e_string = ""
                    be1_be_u_string = ""
                    be1_be_po_string = ""
                    be1_be_o_string = ""
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                End If

                ' This block is listed for every Haube, whether or not the computed backpressure
                ' block above was shown.
                be1_be_e_string = "Gegendruck zu hoch (Haube O)"
                be1_be_u_string = ""
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' This pawirk row is always added, so pawirk appears twice in the section when the
                ' computed block was shown and once otherwise.
                UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druckpawirk_dbl, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   pawirk (aus A_QM)"
                be1_be_u_string = UNITra
                be1_be_po_string = "bara"
                be1_be_o_string = "bara"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' pamax_c and its check are listed only when temp10 is empty, that is when
                ' Ausfuehrung is blank and skb is none of the appended codes. A blank Ausfuehrung
                ' with skb "W" gives "|W" and hides these rows.
                If temp10 = "" Then
                    ' pamax_c is formatted only inside the test, so UNITra keeps its previous text
                    ' when temp10 is not empty. The pamax formatting call below overwrites it
                    ' before that row is built.
                    UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druckpamax_c_dbl, Utility_sdecimal, UNITra, 0)
                    be1_be_e_string = "   pamax_c"
                    be1_be_u_string = UNITra
                    be1_be_po_string = "bara"
                    be1_be_o_string = "bara"
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)
                End If

                ' The pamax row is listed regardless of temp10. Its label names the table and
                ' material by iAnsi, and its value is pamax_BARA either way.
                UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druckpamax_dbl, Utility_sdecimal, UNITra, 0)

                ' The pamax label names a different material number from the pemax label. Both
                ' rows show values already stored in the record, and the label text has no
                ' influence on them.
                If iAnsi = False Then
                    be1_be_e_string = "   pamax (aus SD_PMAX_EN1092 mit Wstnr=1.7357)"
                End If
                If iAnsi = True Then
                    be1_be_e_string = "   pamax (aus SD_PMAX_B16_5 mit TabName=1.9A , Wstnr=WC6)"
                End If

                be1_be_u_string = UNITra
                be1_be_po_string = "bara"
                be1_be_o_string = "bara"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' For Haube O the pamax_c row is checked with F09, the same limit name that Haube
                ' C checks with F13.
                If temp10 = "" Then
                    ' When temp10 is not empty the F09 row is left out, but the F09 warning in the
                    ' summary is still written whenever the flag is set, since that part does not
                    ' test temp10.
                    If VP_SDIN(1).F09 = True Then
                        be1_be_e_string = "   pawirk > pamax_c"
                        be1_be_u_string = "True"
                        be1_be_po_string = ""
                        be1_be_o_string = ""
                        AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
                    Else
                        be1_be_e_string = "   pawirk > pamax_c"
                        be1_be_u_string = "False"
                        be1_be_po_string = ""
                        be1_be_o_string = ""
                        AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
                    End If
                End If

                ' F25 is listed regardless of temp10. In the summary, its template depends on
                ' whether the converted pamax is above 0.
                If VP_SDIN(1).F25 = True Then
                    be1_be_e_string = "   pawirk > pamax"
                    be1_be_u_string = "True"
                    be1_be_po_string = ""
                    be1_be_o_string = ""
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
                Else
                    be1_be_e_string = "   pawirk > pamax"
                    be1_be_u_string = "False"
                    be1_be_po_string = ""
                    be1_be_o_string = ""
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
                End If

            End If

            ' Haube C mirrors Haube O with the flags F10, F11, F12, F13 and F24 in the same
            ' positions.
            If Haube = "C" Then

                be1_be_e_string = "Konstanter Gegendruck zu hoch (Haube C)"
                be1_be_u_string = ""
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' pansprech is repeated in each backpressure block, so the denominator of the
                ' ratio stands right beside the backpressure input every time.
                UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druck_dbl, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   pansprech (Eingabe)"
                be1_be_u_string = UNITra
                be1_be_po_string = "bara"
                be1_be_o_string = "bara"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_egegen_kon_dbl, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   pgegen_kon (Eingabe)"
                be1_be_u_string = UNITra
                be1_be_po_string = "bara"
                be1_be_o_string = "bara"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' The formula is the same as for Haube O. Example: pgegen_kon 6 bara with
                ' pansprech 11 bara gives (6 - 1) / (11 - 1) = 0.5, shown as 50 %.
                UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_v_egegen_kon_prozent_dbl * 100, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   v_pgegen_kon = (pgegen_kon - 1) / (pansprech - 1)"
                be1_be_u_string = UNITra
                be1_be_po_string = "%"
                be1_be_o_string = "%"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_v_egegen_kon_max_prozent_dbl * 100, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   v_pgegen_kon_max"
                be1_be_u_string = UNITra
                be1_be_po_string = "%"
                be1_be_o_string = "%"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' Unlike F06 for Haube O, the F10 warning in the summary fills both percentages
                ' into its template.
                If VP_SDIN(1).F10 = True Then
                    be1_be_e_string = "   v_pgegen_kon > v_pgegen_kon_max"
                    be1_be_u_string = "True"
                    be1_be_po_string = ""
                    be1_be_o_string = ""
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
                Else
                    be1_be_e_string = "   v_pgegen_kon > v_pgegen_kon_max"
                    be1_be_u_string = "False"
                    be1_be_po_string = ""
                    be1_be_o_string = ""
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
                End If

                be1_be_e_string = ""
                be1_be_u_string = ""
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                be1_be_e_string = "Variabler Gegendruck vorhanden (Haube C)"
                be1_be_u_string = ""
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druck_dbl, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   pansprech (Eingabe)"
                be1_be_u_string = UNITra
                be1_be_po_string = "bara"
                be1_be_o_string = "bara"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_egegen_var_dbl, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   pgegen_var (Eingabe)"
                be1_be_u_string = UNITra
                be1_be_po_string = "bara"
                be1_be_o_string = "bara"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' Example: pgegen_var 3.5 bara with pansprech 11 bara gives (3.5 - 1) / (11 - 1) =
                ' 0.25, shown as 25 %.
                UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_v_egegen_var_prozent_dbl * 100, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   v_pgegen_var = (pgegen_var - 1) / (pansprech - 1)"
                be1_be_u_string = UNITra
                be1_be_po_string = "%"
                be1_be_o_string = "%"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_v_egegen_var_max_prozent_dbl * 100, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   v_pgegen_var_max"
                be1_be_u_string = UNITra
                be1_be_po_string = "%"
                be1_be_o_string = "%"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' Like F07, F11 adds only a fixed text to the summary.
                If VP_SDIN(1).F11 = True Then
                    be1_be_e_string = "   v_pgegen_var > v_pgegen_var_max"
                    be1_be_u_string = "True"
                    be1_be_po_string = ""
                    be1_be_o_string = ""
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
                Else
                    be1_be_e_string = "   v_pgegen_var > v_pgegen_var_max"
                    be1_be_u_string = "False"
                    be1_be_po_string = ""
                    be1_be_o_string = ""
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
                End If

                be1_be_e_string = ""
                be1_be_u_string = ""
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' The same condition as for Haube O decides whether the computed block is listed:
                ' pgegen_BARA above 1 bara, or ZetaBekannt equal to 1.
                If druckbedingungen_egegen_dbl > 1 Or temp_int = 1 Then

                    be1_be_e_string = "Errechneter Gegendruck zu hoch (Haube C)"
                    be1_be_u_string = ""
                    be1_be_po_string = ""
                    be1_be_o_string = ""
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                    ' pawirk is the first operand of the Haube C dv label. It is listed again in
                    ' the next block, against pamax_c and pamax.
                    UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druckpawirk_dbl, Utility_sdecimal, UNITra, 0)
                    be1_be_e_string = "   pawirk (aus A_QM)"
                    be1_be_u_string = UNITra
                    be1_be_po_string = "bara"
                    be1_be_o_string = "bara"
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                    UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_pewirk, Utility_sdecimal, UNITra, 0)
                    be1_be_e_string = "   pewirk"
                    be1_be_u_string = UNITra
                    be1_be_po_string = "bara"
                    be1_be_o_string = "bara"
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                    ' Only Haube C lists pgegen_kon in this block, because its dv formula uses it.
                    UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_egegen_kon_dbl, Utility_sdecimal, UNITra, 0)
                    be1_be_e_string = "   pgegen_kon (Eingabe)"
                    be1_be_u_string = UNITra
                    be1_be_po_string = "bara"
                    be1_be_o_string = "bara"
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                    UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_v_dv_prozent_dbl * 100, Utility_sdecimal, UNITra, 0)
                    ' For Haube C the label subtracts pgegen_kon instead of 1. With pawirk 4,
                    ' pgegen_kon 2 and pewirk 11 bara that is (4 - 2) / (11 - 1) = 0.2, shown as
                    ' 20 %. The value itself is read from dv_PROZENT.
                    be1_be_e_string = "   dv = (pawirk - pgegen_kon) / (pewirk - 1)"
                    be1_be_u_string = UNITra
                    be1_be_po_string = "%"
                    be1_be_o_string = "%"
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                    ' dv_max is scaled by 100 for Haube C, as for Haube O.
                    UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_v_dv_max_prozent_dbl * 100, Utility_sdecimal, UNITra, 0)
                    be1_be_e_string = "   dv_max"
                    be1_be_u_string = UNITra
                    be1_be_po_string = "%"
                    be1_be_o_string = "%"
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                    ' F12 drives this row, and its summary warning formats the same dv and dv_max
                    ' as percentages.
                    If VP_SDIN(1).F12 = True Then
                        be1_be_e_string = "   dv > dv_max"
                        be1_be_u_string = "True"
                        be1_be_po_string = ""
                        be1_be_o_string = ""
                        AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
                    Else
                        be1_be_e_string = "   dv > dv_max"
                        be1_be_u_string = "False"
                        be1_be_po_string = ""
                        be1_be_o_string = ""
                        AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
                    End If

                    be1_be_e_string = ""
                    be1_be_u_string = ""
                    be1_be_po_string = ""
                    be1_be_o_string = ""
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                End If

                be1_be_e_string = "Gegendruck zu hoch (Haube C)"
                be1_be_u_string = ""
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' As for Haube O, this pawirk row is listed whether or not the computed block ran.
                UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druckpawirk_dbl, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   pawirk (aus A_QM)"
                be1_be_u_string = UNITra
                be1_be_po_string = "bara"
                be1_be_o_string = "bara"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' Haube C uses pamax_c like Haube O; only Haube B switches to pamax_b.
                If temp10 = "" Then
                    UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druckpamax_c_dbl, Utility_sdecimal, UNITra, 0)
                    be1_be_e_string = "   pamax_c"
                    be1_be_u_string = UNITra
                    be1_be_po_string = "bara"
                    be1_be_o_string = "bara"
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)
                End If

                ' The pamax row is listed regardless of temp10 for Haube C too, with the label
                ' chosen by iAnsi.
                UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druckpamax_dbl, Utility_sdecimal, UNITra, 0)

                If iAnsi = False Then
                    be1_be_e_string = "   pamax (aus SD_PMAX_EN1092 mit Wstnr=1.7357)"
                End If

                If iAnsi = True Then
                    be1_be_e_string = "   pamax (aus SD_PMAX_B16_5 mit TabName=1.9A , Wstnr=WC6)"
                End If

                be1_be_u_string = UNITra
                be1_be_po_string = "bara"
                be1_be_o_string = "bara"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' The F13 row and the pamax_c row above share the temp10 test, so the limit and
                ' its check are listed or left out together. Haube O and B keep the same pairing.
                If temp10 = "" Then
                    If VP_SDIN(1).F13 = True Then
                        be1_be_e_string = "   pawirk > pamax_c"
                        be1_be_u_string = "True"
                        be1_be_po_string = ""
                        be1_be_o_string = ""
                        AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
                    Else
                        be1_be_e_string = "   pawirk > pamax_c"
                        be1_be_u_string = "False"
                        be1_be_po_string = ""
                        be1_be_o_string = ""
                        ' This passed-check call passes 1 where the other sections write +1; both
                        ' are the same Integer argument.
                        AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 1, "BLACK", "WHITE", "Courier New", 8.25)
                    End If
                End If

                ' F24 is the Haube C counterpart of F25 for Haube O and F26 for Haube B. All three
                ' rows compare pawirk with pamax.
                If VP_SDIN(1).F24 = True Then
                    be1_be_e_string = "   pawirk > pamax"
                    be1_be_u_string = "True"
                    be1_be_po_string = ""
                    be1_be_o_string = ""
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
                Else
                    be1_be_e_string = "   pawirk > pamax"
                    be1_be_u_string = "False"
                    be1_be_po_string = ""
                    be1_be_o_string = ""
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 1, "BLACK", "WHITE", "Courier New", 8.25)
                End If

            End If

            ' Haube B uses F14, F15, F16, F17 and F26, lists pamax_b in place of pamax_c, and its
            ' computed block has no pgegen_kon row.
            If Haube = "B" Then

                be1_be_e_string = "Konstanter Gegendruck zu hoch (Haube B)"
                be1_be_u_string = ""
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' pansprech, pgegen_kon and the two ratios follow in the same order as for Haube O
                ' and C.
                UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druck_dbl, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   pansprech (Eingabe)"
                be1_be_u_string = UNITra
                be1_be_po_string = "bara"
                be1_be_o_string = "bara"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_egegen_kon_dbl, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   pgegen_kon (Eingabe)"
                be1_be_u_string = UNITra
                be1_be_po_string = "bara"
                be1_be_o_string = "bara"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_v_egegen_kon_prozent_dbl * 100, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   v_pgegen_kon = (pgegen_kon - 1) / (pansprech - 1)"
                be1_be_u_string = UNITra
                be1_be_po_string = "%"
                be1_be_o_string = "%"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_v_egegen_kon_max_prozent_dbl * 100, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   v_pgegen_kon_max"
                be1_be_u_string = UNITra
                be1_be_po_string = "%"
                be1_be_o_string = "%"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' Like F10, F14 has a summary warning that repeats both percentages.
                If VP_SDIN(1).F14 = True Then
                    be1_be_e_string = "   v_pgegen_kon > v_pgegen_kon_max"
                    be1_be_u_string = "True"
                    be1_be_po_string = ""
                    be1_be_o_string = ""
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
                Else
                    be1_be_e_string = "   v_pgegen_kon > v_pgegen_kon_max"
                    be1_be_u_string = "False"
                    be1_be_po_string = ""
                    be1_be_o_string = ""
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
                End If

                be1_be_e_string = ""
                be1_be_u_string = ""
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                be1_be_e_string = "Variabler Gegendruck vorhanden (Haube B)"
                be1_be_u_string = ""
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druck_dbl, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   pansprech (Eingabe)"
                be1_be_u_string = UNITra
                be1_be_po_string = "bara"
                be1_be_o_string = "bara"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_egegen_var_dbl, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   pgegen_var (Eingabe)"
                be1_be_u_string = UNITra
                be1_be_po_string = "bara"
                be1_be_o_string = "bara"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_v_egegen_var_prozent_dbl * 100, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   v_pgegen_var = (pgegen_var - 1) / (pansprech - 1)"
                be1_be_u_string = UNITra
                be1_be_po_string = "%"
                be1_be_o_string = "%"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_v_egegen_var_max_prozent_dbl * 100, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   v_pgegen_var_max"
                be1_be_u_string = UNITra
                be1_be_po_string = "%"
                be1_be_o_string = "%"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' F15 is the only variable backpressure flag whose summary warning carries the
                ' ratio values.
                If VP_SDIN(1).F15 = True Then
                    be1_be_e_string = "   v_pgegen_var > v_pgegen_var_max"
                    be1_be_u_string = "True"
                    be1_be_po_string = ""
                    be1_be_o_string = ""
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
                Else
                    be1_be_e_string = "   v_pgegen_var > v_pgegen_var_max"
                    be1_be_u_string = "False"
                    be1_be_po_string = ""
                    be1_be_o_string = ""
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
                End If

                be1_be_e_string = ""
                be1_be_u_string = ""
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' The computed block uses the same condition for Haube B.
                If druckbedingungen_egegen_dbl > 1 Or temp_int = 1 Then

                    be1_be_e_string = "Errechneter Gegendruck zu hoch (Haube B)"
                    be1_be_u_string = ""
                    be1_be_po_string = ""
                    be1_be_o_string = ""
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                    UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druckpawirk_dbl, Utility_sdecimal, UNITra, 0)
                    be1_be_e_string = "   pawirk (aus A_QM)"
                    be1_be_u_string = UNITra
                    be1_be_po_string = "bara"
                    be1_be_o_string = "bara"
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                    UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_pewirk, Utility_sdecimal, UNITra, 0)
                    be1_be_e_string = "   pewirk"
                    be1_be_u_string = UNITra
                    be1_be_po_string = "bara"
                    be1_be_o_string = "bara"
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                    UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_v_dv_prozent_dbl * 100, Utility_sdecimal, UNITra, 0)
                    ' Example: pawirk 3 bara with pewirk 9 bara gives (3 - 1) / (9 - 1) = 0.25,
                    ' shown as 25 %. As elsewhere, the value is read from dv_PROZENT.
                    be1_be_e_string = "   dv = (pawirk - 1) / (pewirk - 1)"
                    be1_be_u_string = UNITra
                    be1_be_po_string = "%"
                    be1_be_o_string = "%"
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                    UNITRcode = UnitAufbereiten(21, 2, druckbedingungen_v_dv_max_prozent_dbl * 100, Utility_sdecimal, UNITra, 0)
                    be1_be_e_string = "   dv_max"
                    be1_be_u_string = UNITra
                    be1_be_po_string = "%"
                    be1_be_o_string = "%"
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                    ' F16 drives this row and the matching summary warning, which shows dv and
                    ' dv_max as percentages.
                    If VP_SDIN(1).F16 = True Then
                        be1_be_e_string = "   dv > dv_max"
                        be1_be_u_string = "True"
                        be1_be_po_string = ""
                        be1_be_o_string = ""
                        AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
                    Else
                        be1_be_e_string = "   dv > dv_max"
                        be1_be_u_string = "False"
                        be1_be_po_string = ""
                        be1_be_o_string = ""
                        AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
                    End If

                    be1_be_e_string = ""
                    be1_be_u_string = ""
                    be1_be_po_string = ""
                    be1_be_o_string = ""
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                End If

                be1_be_e_string = "Gegendruck zu hoch (Haube B)"
                be1_be_u_string = ""
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' As in the other sections, this pawirk row is always listed.
                UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druckpawirk_dbl, Utility_sdecimal, UNITra, 0)
                be1_be_e_string = "   pawirk (aus A_QM)"
                be1_be_u_string = UNITra
                be1_be_po_string = "bara"
                be1_be_o_string = "bara"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' Haube B lists and checks pamax_b in place of pamax_c.
                If temp10 = "" Then
                    ' pamax_b is formatted only when temp10 is empty, which is the same condition
                    ' that lists the F17 row below.
                    UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druckpamax_b_dbl, Utility_sdecimal, UNITra, 0)
                    be1_be_e_string = "   pamax_b"
                    be1_be_u_string = UNITra
                    be1_be_po_string = "bara"
                    be1_be_o_string = "bara"
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)
                End If

                UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druckpamax_dbl, Utility_sdecimal, UNITra, 0)

                If iAnsi = False Then
                    be1_be_e_string = "   pamax (aus SD_PMAX_EN1092 mit Wstnr=1.7357)"
                End If
                If iAnsi = True Then
                    be1_be_e_string = "   pamax (aus SD_PMAX_B16_5 mit TabName=1.9A , Wstnr=WC6)"
                End If

                be1_be_u_string = UNITra
                be1_be_po_string = "bara"
                be1_be_o_string = "bara"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' F17 is checked against pamax_b, and its summary warning also compares pawirk
                ' with pamax_b.
                If temp10 = "" Then
                    If VP_SDIN(1).F17 = True Then
                        be1_be_e_string = "   pawirk > pamax_b"
                        be1_be_u_string = "True"
                        be1_be_po_string = ""
                        be1_be_o_string = ""
                        AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
                    Else
                        be1_be_e_string = "   pawirk > pamax_b"
                        be1_be_u_string = "False"
                        be1_be_po_string = ""
                        be1_be_o_string = ""
                        AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
                    End If
                End If

                ' F26 is the 'pawirk > pamax' check for Haube B and is listed regardless of
                ' temp10.
                If VP_SDIN(1).F26 = True Then
                    be1_be_e_string = "   pawirk > pamax"
                    be1_be_u_string = "True"
                    be1_be_po_string = ""
                    be1_be_o_string = ""
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
                Else
                    be1_be_e_string = "   pawirk > pamax"
                    be1_be_u_string = "False"
                    be1_be_po_string = ""
                    be1_be_o_string = ""
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
                End If

            End If

            ' This separator is added after whichever Haube section ran. When none ran, it follows
            ' the separator after the F20 block, so two blank rows appear in a row.
            be1_be_e_string = ""
            be1_be_u_string = ""
            be1_be_po_string = ""
            be1_be_o_string = ""
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            ' UBound gives the last index, so the loop runs from 0 to the end. The array must be
            ' allocated. An array of length zero gives -1 and lists nothing.
            If iAnsi = False Then
                ' The DIN and ANSI inlet arrays are bounded separately. Because the loop below
                ' starts at index 0 and stops at the first blank code, codes stored from index 1
                ' onward are never reached when index 0 is blank.
                ob_suche = UBound(VP_SDIN(1).pmax_din_matcode_e)
            End If
            If iAnsi = True Then
                ob_suche = UBound(VP_SDIN(1).pmax_ansi_matcode_e)
            End If

            ' The end value ob_suche is evaluated once, when the loop starts. The Exit For below
            ' can end the loop earlier.
            For i_int = 0 To ob_suche

                If iAnsi = False Then
                    ' Trim turns a Nothing entry into an empty string, so an unset element ends
                    ' the loop just like a blank code.
                    be1_be_u_string = VP_SDIN(1).pmax_din_matcode_e(i_int)
                End If
                If iAnsi = True Then
                    be1_be_u_string = VP_SDIN(1).pmax_ansi_matcode_e(i_int)
                End If

                ' The first blank material code ends the list, so codes stored after a blank entry
                ' are never shown. The arrays must be filled from index 0 without gaps.
                If Trim(be1_be_u_string) = "" Then
                    Exit For
                End If

                ' The table header is repeated before every material code, so each code reads as
                ' its own block.
                If iAnsi = False Then
                    be1_be_e_string = "SD_PMAX_AlleMC_EN1092 (Einsetzbare Materialcodes)"
                End If
                If iAnsi = True Then
                    be1_be_e_string = "SD_PMAX_AlleMC_B16_5 (Einsetzbare Materialcodes)"
                End If

                ' be1_be_u_string held the material code only for the blank test. It is cleared so
                ' the header row has no value.
                be1_be_u_string = ""
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' The code is read from the array a second time because be1_be_u_string was
                ' cleared for the header row. For ANSI the row label also shows the B16.5
                ' designation of this code, and for DIN it stays 'matcode'.
                If iAnsi = False Then
                    be1_be_u_string = VP_SDIN(1).pmax_din_matcode_e(i_int)
                    be1_be_e_string = "   matcode"
                End If
                If iAnsi = True Then
                    be1_be_u_string = VP_SDIN(1).pmax_ansi_matcode_e(i_int)
                    be1_be_e_string = "   matcode (" + VP_SDIN(1).pmax_ansi_ASMEB16_5_e(i_int) + ")"
                End If

                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' The inlet subheading lists pn_e for DIN or class_e for ANSI, as stored text
                ' without formatting.
                be1_be_e_string = "   EINTRITT"
                be1_be_u_string = ""
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                If iAnsi = False Then
                    UNITra = VP_SDIN(1).pmax_din_pn_e(i_int)
                    be1_be_e_string = "      pn_e"
                End If
                If iAnsi = True Then
                    UNITra = VP_SDIN(1).pmax_ansi_class_e(i_int)
                    be1_be_e_string = "      class_e"
                End If
                be1_be_u_string = UNITra
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' The label's formula 'te - 273.15' describes the value. The code reads the stored
                ' °C field and does not subtract anything here.
                If iAnsi = False Then
                    UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).pmax_din_temp_e_GrdC, Utility_sdecimal, UNITra, 0)
                End If
                If iAnsi = True Then
                    UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).pmax_ansi_temp_e_GrdC(i_int), Utility_sdecimal, UNITra, 0)
                End If
                ' The DIN temperature is a single field for all codes, while the ANSI temperature
                ' is read per code at index i_int.
                be1_be_e_string = "      temp_e = te - 273.15 (te=Eingabe)"
                be1_be_u_string = UNITra
                be1_be_po_string = "°C"
                be1_be_o_string = "°C"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' The design temperature repeats in every code block, so both inputs of te_c stand
                ' together.
                UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druckpemaxduese_dbl, Utility_sdecimal, UNITra, 0)

                ' The -MDEF test sits inside the loop, so a missing design temperature leaves this
                ' cell empty in every code block.
                If einsatzkriterien_druckpemaxduese_dbl = -MDEF Then
                    UNITra = ""
                End If

                be1_be_e_string = "      te_design (Eingabe)"
                be1_be_u_string = UNITra
                be1_be_po_string = "°C"
                be1_be_o_string = "°C"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' UseAnsi takes the per-code iKonTemp flag here, not iAnsi. When it is set, the
                ' te_c row turns red and the pressure rows for this code are left out. When it is
                ' clear, the te_c row is black and the pe against pzul_e comparison follows.
                If iAnsi = False Then
                    UseAnsi = VP_SDIN(1).pmax_din_iKonTemp_e(i_int)
                    UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).pmax_din_te_GrdC, Utility_sdecimal, UNITra, 0)
                    ' te_c is a single field for both standards, while the info text after the
                    ' bracket and the iKonTemp flag are read per code. Every block therefore shows
                    ' the same te_c with its own note.
                    be1_be_e_string = "      te_c = Max(temp_e, te_design) [" + VP_SDIN(1).pmax_din_sKonTempInfo_e(i_int)
                End If
                If iAnsi = True Then
                    UseAnsi = VP_SDIN(1).pmax_ansi_iKonTemp_e(i_int)
                    UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).pmax_ansi_te_GrdC, Utility_sdecimal, UNITra, 0)
                    be1_be_e_string = "      te_c = Max(temp_e, te_design) [" + VP_SDIN(1).pmax_ansi_sKonTempInfo_e(i_int)
                End If

                be1_be_u_string = UNITra
                be1_be_po_string = "°C"
                be1_be_o_string = "°C"

                ' When UseAnsi is True, the red te_c row is the last content row of this code
                ' block; only the separator follows.
                If UseAnsi = True Then
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
                Else
                    ' UseAnsi is a local Boolean, so reaching this Else means it is False. The
                    ' black te_c row is therefore always added before the pressure rows.
                    If UseAnsi = False Then
                        AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
                    End If

                    ' pberechnen and pe_design are listed only for codes whose iKonTemp flag is
                    ' clear.
                    UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druckpberechnen_dbl, Utility_sdecimal, UNITra, 0)
                    be1_be_e_string = "      pberechnen (Eingabe)"
                    be1_be_u_string = UNITra
                    be1_be_po_string = "bara"
                    be1_be_o_string = "bara"
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                    ' pe_design is blanked on -MDEF like the design temperatures, while pe below
                    ' is shown as read.
                    UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druckpemaxduese_pe_design_dbl, Utility_sdecimal, UNITra, 0)

                    If einsatzkriterien_druckpemaxduese_pe_design_dbl = -MDEF Then
                        UNITra = ""
                    End If

                    be1_be_e_string = "      pe_design (Eingabe)"
                    be1_be_u_string = UNITra
                    be1_be_po_string = "bara"
                    be1_be_o_string = "bara"
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                    ' For DIN, pe is a single field; for ANSI there is one value per code. The
                    ' label is the same in both cases.
                    If iAnsi = False Then
                        UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).pmax_din_pe_bara, Utility_sdecimal, UNITra, 0)
                    End If
                    If iAnsi = True Then
                        UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).pmax_ansi_pe_bara(i_int), Utility_sdecimal, UNITra, 0)
                    End If

                    ' pe is read from the result fields, and the label gives its rule. Example:
                    ' pberechnen 12 bara with pe_design 15 bara gives pe 15 bara.
                    be1_be_e_string = "      pe = Max(pberechnen, pe_design)"
                    be1_be_u_string = UNITra
                    be1_be_po_string = "bara"
                    be1_be_o_string = "bara"
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                    ' For DIN the allowed inlet pressure comes from the pemax_barg array, with the
                    ' EN1092 entry of this code in the label. For ANSI it comes from pzul_e_barg,
                    ' with the B16.5 entry. Both are in barg, unlike the bara rows above.
                    If iAnsi = False Then
                        UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).pmax_din_pemax_barg(i_int), Utility_sdecimal, UNITra, 0)
                        be1_be_e_string = "      pzul_e (" + VP_SDIN(1).pmax_din_EN1092_e(i_int) + ")"
                    End If
                    If iAnsi = True Then
                        UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).pmax_ansi_pzul_e_barg(i_int), Utility_sdecimal, UNITra, 0)
                        be1_be_e_string = "      pzul_e (" + VP_SDIN(1).pmax_ansi_ASMEB16_5_e(i_int) + ")"
                    End If
                    be1_be_u_string = UNITra
                    be1_be_po_string = "barg"
                    be1_be_o_string = "barg"
                    ' Limits from the pressure tables are written in blue, setting them apart from
                    ' inputs in black and failed checks in red.
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLUE", "WHITE", "Courier New", 8.25)

                    ' The error text is shown as stored, with its spaces and case, while the test
                    ' below trims and upper-cases it only for the comparison. Example: ' true ' is
                    ' displayed with its spaces and still adds a red row.
                    If iAnsi = False Then
                        UNITra = VP_SDIN(1).pmax_din_fehler_e(i_int)
                    End If
                    If iAnsi = True Then
                        UNITra = VP_SDIN(1).pmax_ansi_fehler_e(i_int)
                    End If
                    ' pzul_e is in barg while pe is in bara. The + 1 in the label puts the limit
                    ' on the absolute scale. Example: pzul_e 40 barg allows pe up to 41 bara.
                    be1_be_e_string = "      pe > pzul_e + 1"
                    be1_be_u_string = UNITra
                    be1_be_po_string = ""
                    be1_be_o_string = ""

                    ' The error field is text. "true" or "false", in any case and with surrounding
                    ' spaces, adds a red or black row. Any other text, including an empty one,
                    ' adds no check row for this code.
                    If Trim(UCase(be1_be_u_string)) = "TRUE" Then
                        AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
                    End If
                    If Trim(UCase(be1_be_u_string)) = "FALSE" Then
                        AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
                    End If

                End If

                ' Every inlet code block ends with this blank row, also when its pressure rows
                ' were skipped.
                be1_be_e_string = ""
                be1_be_u_string = ""
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            Next i_int

            ' The outlet bound is taken from the outlet matcode array, which may hold a different
            ' number of codes from the inlet one.
            If iAnsi = False Then
                ob_suche = UBound(VP_SDIN(1).pmax_din_matcode_a)
            End If
            If iAnsi = True Then
                ob_suche = UBound(VP_SDIN(1).pmax_ansi_matcode_a)
            End If

            ' The outlet loop mirrors the inlet loop: it stops at the first blank code and repeats
            ' the header for each code.
            For i_int = 0 To ob_suche

                If iAnsi = False Then
                    be1_be_u_string = VP_SDIN(1).pmax_din_matcode_a(i_int)
                End If
                If iAnsi = True Then
                    be1_be_u_string = VP_SDIN(1).pmax_ansi_matcode_a(i_int)
                End If

                ' Exit For leaves only the outlet loop, so the overall verdict rows after it are
                ' still added.
                If Trim(be1_be_u_string) = "" Then
                    Exit For
                End If

                If iAnsi = False Then
                    be1_be_e_string = "SD_PMAX_AlleMC_EN1092 (Einsetzbare Materialcodes)"
                End If
                If iAnsi = True Then
                    be1_be_e_string = "SD_PMAX_AlleMC_B16_5 (Einsetzbare Materialcodes)"
                End If
                be1_be_u_string = ""
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' The DIN branch below assigns the same label again. Only the ANSI branch replaces
                ' it, with a label that names the B16.5 designation.
                be1_be_e_string = "   matcode"

                If iAnsi = False Then
                    be1_be_u_string = VP_SDIN(1).pmax_din_matcode_a(i_int)
                    be1_be_e_string = "   matcode"
                End If
                If iAnsi = True Then
                    be1_be_u_string = VP_SDIN(1).pmax_ansi_matcode_a(i_int)
                    be1_be_e_string = "   matcode (" + VP_SDIN(1).pmax_ansi_ASMEB16_5_a(i_int) + ")"
                End If

                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' The outlet subheading lists pn_a for DIN or class_a for ANSI.
                be1_be_e_string = "   AUSTRITT"
                be1_be_u_string = ""
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                If iAnsi = False Then
                    UNITra = VP_SDIN(1).pmax_din_pn_a(i_int)
                    be1_be_e_string = "      pn_a"
                End If
                If iAnsi = True Then
                    UNITra = VP_SDIN(1).pmax_ansi_class_a(i_int)
                    be1_be_e_string = "      class_a"
                End If
                be1_be_u_string = UNITra
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' As on the inlet side, temp_a is one field for DIN and one value per code for
                ' ANSI.
                If iAnsi = False Then
                    UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).pmax_din_temp_a_GrdC, Utility_sdecimal, UNITra, 0)
                End If
                If iAnsi = True Then
                    UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).pmax_ansi_temp_a_GrdC(i_int), Utility_sdecimal, UNITra, 0)
                End If

                be1_be_e_string = "      temp_a = (Berechnet in A_PA)"
                be1_be_u_string = UNITra
                be1_be_po_string = "°C"
                be1_be_o_string = "°C"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' ta_design is the outlet design temperature picked by iAnsi at the top, blanked
                ' on -MDEF like the inlet one.
                UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druckpemaxduese_ta_dbl, Utility_sdecimal, UNITra, 0)

                If einsatzkriterien_druckpemaxduese_ta_dbl = -MDEF Then
                    UNITra = ""
                End If

                be1_be_e_string = "      ta_design (Eingabe)"
                be1_be_u_string = UNITra
                be1_be_po_string = "°C"
                be1_be_o_string = "°C"
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                ' The outlet iKonTemp flag and its info text are read per code, while ta_c is a
                ' single field for both standards.
                If iAnsi = False Then
                    UseAnsi = VP_SDIN(1).pmax_din_iKonTemp_a(i_int)
                    UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).pmax_din_ta_GrdC, Utility_sdecimal, UNITra, 0)
                    be1_be_e_string = "      ta_c = Max(temp_a, ta_design) [" + VP_SDIN(1).pmax_din_sKonTempInfo_a(i_int)
                End If
                If iAnsi = True Then
                    UseAnsi = VP_SDIN(1).pmax_ansi_iKonTemp_a(i_int)
                    UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).pmax_ansi_ta_GrdC, Utility_sdecimal, UNITra, 0)
                    be1_be_e_string = "      ta_c = Max(temp_a, ta_design) [" + VP_SDIN(1).pmax_ansi_sKonTempInfo_a(i_int)
                End If

                be1_be_u_string = UNITra
                be1_be_po_string = "°C"
                be1_be_o_string = "°C"

                If UseAnsi = True Then
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
                Else
                    If UseAnsi = False Then
                        AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
                    End If

                    ' pawirk is listed twice, first before expansion and then after the
                    ' druckabfall percentage. The formatted percentage goes into UNITra1 for the
                    ' label. Both formatting calls must run before the label is built, so that
                    ' UNITra holds pawirk and UNITra1 the percentage.
                    If iAnsi = False Then
                        ' pawirk before expansion is a single field for both standards, so this
                        ' row is the same in every outlet block.
                        UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).pmax_din_pawirk_vorentspannung_bara, Utility_sdecimal, UNITra, 0)
                    End If
                    If iAnsi = True Then
                        UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).pmax_ansi_pawirk_vorentspannung_bara, Utility_sdecimal, UNITra, 0)
                    End If

                    be1_be_e_string = "      pawirk (ohne Entspannung)"
                    be1_be_u_string = UNITra
                    be1_be_po_string = "bara"
                    be1_be_o_string = "bara"
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                    ' pawirk after expansion and the druckabfall percentage are also single fields
                    ' for both standards, so these two rows repeat unchanged in every outlet
                    ' block.
                    If iAnsi = False Then
                        UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).pmax_din_pawirk_bara, Utility_sdecimal, UNITra, 0)
                    End If
                    If iAnsi = False Then
                        UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).pmax_din_druckabfall_prozent, Utility_sdecimal, UNITra1, 0)
                    End If

                    If iAnsi = True Then
                        UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).pmax_ansi_pawirk_bara, Utility_sdecimal, UNITra, 0)
                    End If
                    If iAnsi = True Then
                        UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).pmax_ansi_druckabfall_prozent, Utility_sdecimal, UNITra1, 0)
                    End If

                    ' Example: if UNITra1 reads '10', the label becomes 'pawirk (mit 10 %
                    ' Entspannung)', and the value cell shows the formatted pawirk from UNITra.
                    be1_be_e_string = "      pawirk (mit " + UNITra1 + " % Entspannung)"
                    be1_be_u_string = UNITra
                    be1_be_po_string = "bara"
                    be1_be_o_string = "bara"
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                    ' pa_design is blanked on -MDEF like every other design value.
                    UNITRcode = UnitAufbereiten(21, 2, einsatzkriterien_druckpemaxduese_pa_design_dbl, Utility_sdecimal, UNITra, 0)

                    If einsatzkriterien_druckpemaxduese_pa_design_dbl = -MDEF Then
                        UNITra = ""
                    End If

                    be1_be_e_string = "      pa_design (Eingabe)"
                    be1_be_u_string = UNITra
                    be1_be_po_string = "bara"
                    be1_be_o_string = "bara"
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                    ' pa is one field for DIN but one value per code for ANSI.
                    If iAnsi = False Then
                        UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).pmax_din_pa_bara, Utility_sdecimal, UNITra, 0)
                    End If
                    If iAnsi = True Then
                        UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).pmax_ansi_pa_bara(i_int), Utility_sdecimal, UNITra, 0)
                    End If

                    ' Example: pawirk 6 bara with pa_design 8 bara gives pa 8 bara.
                    be1_be_e_string = "      pa = Max(pawirk, pa_design)"
                    be1_be_u_string = UNITra
                    be1_be_po_string = "bara"
                    be1_be_o_string = "bara"
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

                    ' For DIN the allowed outlet pressure comes from pamax_barg, with the EN1092
                    ' entry in the label. For ANSI it comes from pzul_a_barg, with the B16.5
                    ' entry. It is in barg and blue, like the inlet limit.
                    If iAnsi = False Then
                        UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).pmax_din_pamax_barg(i_int), Utility_sdecimal, UNITra, 0)
                        be1_be_e_string = "      pzul_a (" + VP_SDIN(1).pmax_din_EN1092_a(i_int) + ")"
                    End If
                    If iAnsi = True Then
                        UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).pmax_ansi_pzul_a_barg(i_int), Utility_sdecimal, UNITra, 0)
                        be1_be_e_string = "      pzul_a (" + VP_SDIN(1).pmax_ansi_ASMEB16_5_a(i_int) + ")"
                    End If
                    be1_be_u_string = UNITra
                    be1_be_po_string = "barg"
                    be1_be_o_string = "barg"
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLUE", "WHITE", "Courier New", 8.25)

                    ' pzul_a is listed once as read from the table and once after the factor.
                    ' Example: 20 barg with factor 0.8 gives 16 barg. For ANSI the label names the
                    ' material the factor comes from.
                    If iAnsi = False Then
                        UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).pmax_din_pamax_faktor_barg(i_int), Utility_sdecimal, UNITra, 0)
                        ' & turns the numeric factor into text. With + and Option Strict Off, VB
                        ' would try to convert the label text to a number instead.
                        be1_be_e_string = "      pzul_a = pzul_a * " & VP_SDIN(1).pmax_din_pamax_faktor(i_int)
                    End If
                    If iAnsi = True Then
                        UNITRcode = UnitAufbereiten(21, 2, VP_SDIN(1).pmax_ansi_pzul_a_faktor_barg(i_int), Utility_sdecimal, UNITra, 0)
                        ' In VB, + binds more tightly than &, so the material text and its
                        ' brackets are joined first and then appended after the factor.
                        be1_be_e_string = "      pzul_a = pzul_a * " & VP_SDIN(1).pmax_ansi_pzul_a_faktor(i_int) & " (aus Werkstoff " + VP_SDIN(1).pmax_ansi_DINWstnr_a(i_int) + ")"
                    End If
                    be1_be_u_string = UNITra
                    be1_be_po_string = "barg"
                    be1_be_o_string = "barg"
                    AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLUE", "WHITE", "Courier New", 8.25)

                    ' The outlet error text follows the same rule as the inlet one: only TRUE or
                    ' FALSE, after trimming and upper-casing, adds a row.
                    If iAnsi = False Then
                        UNITra = VP_SDIN(1).pmax_din_fehler_a(i_int)
                    End If
                    If iAnsi = True Then
                        UNITra = VP_SDIN(1).pmax_ansi_fehler_a(i_int)
                    End If
                    ' Example: a pzul_a of 16 barg after the factor allows pa up to 17 bara.
                    be1_be_e_string = "      pa > pzul_a + 1"
                    be1_be_u_string = UNITra
                    be1_be_po_string = ""
                    be1_be_o_string = ""

                    If Trim(UCase(be1_be_u_string)) = "TRUE" Then
                        AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
                    End If
                    If Trim(UCase(be1_be_u_string)) = "FALSE" Then
                        AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
                    End If

                End If

                ' Each outlet code block also ends with a blank row, whether or not its pressure
                ' rows were listed.
                be1_be_e_string = ""
                be1_be_u_string = ""
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            Next

            ' The table header is repeated once more before the overall verdict for all material
            ' codes.
            If iAnsi = False Then
                ' The header is written even when both loops listed no code, so the verdict rows
                ' always have a heading.
                be1_be_e_string = "SD_PMAX_AlleMC_EN1092 (Einsetzbare Materialcodes)"
            End If
            If iAnsi = True Then
                be1_be_e_string = "SD_PMAX_AlleMC_B16_5 (Einsetzbare Materialcodes)"
            End If

            be1_be_u_string = ""
            be1_be_po_string = ""
            be1_be_o_string = ""
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            ' pmax_din_fehler 0 is shown as True in black and 1 as False in red. Any other value
            ' adds no verdict row.
            If VP_SDIN(1).pmax_din_fehler = 0 Then
                be1_be_e_string = "Ist ein Materialcode einsetzbar"
                be1_be_u_string = "True"
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, +1, "BLACK", "WHITE", "Courier New", 8.25)
            End If

            If VP_SDIN(1).pmax_din_fehler = 1 Then
                be1_be_e_string = "Ist ein Materialcode einsetzbar"
                be1_be_u_string = "False"
                be1_be_po_string = ""
                be1_be_o_string = ""
                AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, 0, "RED", "WHITE", "Courier New", 8.25)
            End If

            ' A final blank row ends the list before the summary text is written.
            be1_be_e_string = ""
            be1_be_u_string = ""
            be1_be_po_string = ""
            be1_be_o_string = ""
            AuswertenLVInfoBelegen(be1_be_e_string, be1_be_u_string, be1_be_po_string, -1, "BLACK", "WHITE", "Courier New", 8.25)

            ' Runs of three and then two spaces in VentilBez are reduced to single spaces for the
            ' heading.
            temp1 = VP_SDIN(1).VentilBez
            ' temp1 is passed to UTILITYStringReplace and read back afterwards for the heading, so
            ' the reduced text must come back through that third argument.
            UTILITYStringReplace("   ", " ", temp1)
            UTILITYStringReplace("  ", " ", temp1)

            ' RTB1 is writable only while the summary is added and is set back to read-only at the
            ' end. Text goes in at the current selection, and the box is not cleared in this
            ' method.
            RTB1.ReadOnly = False
            ' Colour and font set on the empty selection apply to the text inserted next, so both
            ' are set again before every insert.
            RTB1.SelectionColor = Color.Black
            ' The heading is the only text set in Arial 16. Every later insert sets Courier New 10
            ' again.
            RTB1.SelectionFont = New Font("Arial", 16)
            ' Each insert ends with vbCr, so the next text starts on a new line of the
            ' RichTextBox.
            RTB1.SelectedText = temp1 + vbCr

            ' Haube is read from the valve record here, not from the parameter. Only O, C and B
            ' get an added text.
            temp1 = UCase(Trim(VP_SDIN(1).Haube))

            ' The MDIALOG text is appended directly to the letter. Any other Haube value leaves
            ' just the trimmed letter in the line, or nothing when the field is empty.
            If temp1 = "O" Then temp1 = temp1 + MDIALOG(8, 93)
            If temp1 = "C" Then temp1 = temp1 + MDIALOG(8, 94)
            If temp1 = "B" Then temp1 = temp1 + MDIALOG(8, 95)

            RTB1.SelectionFont = New Font("Courier New", 10)
            ' MDIALOG(8, 96) is the lead text of the Haube line, placed before the letter and its
            ' text.
            RTB1.SelectedText = MDIALOG(8, 96) + temp1 + vbCr

            ' iAnsi chooses between two header layouts: a class line with inch sizes, or separate
            ' inlet and outlet pressure stage lines with the nominal sizes.
            If iAnsi = True Then
                ' sdin_class is indexed with Val(pn_e), and Val gives 0 for empty or non-numeric
                ' text. Characters 1 to 4 and 6 to 9 of the entry are joined by MDIALOG(8, 92),
                ' and the fifth character is dropped.
                temp3 = sdin_class(Val(VP_SDIN(1).pn_e))
                ' Mid returns a shorter or empty string when the entry is shorter than the
                ' requested positions, so a short entry gives a truncated line rather than an
                ' error.
                temp1 = Trim(Mid(temp3, 1, 4) + MDIALOG(8, 92) + Mid(temp3, 6, 4))

                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = MDIALOG(8, 97) + temp1 + vbCr

                temp1 = VP_SDIN(1).dn_e_zoll
                ' Val reads the leading number of dn_e_zoll. Sizes up to 24 get one suffix text
                ' and larger sizes another. Empty or non-numeric sizes give 0 and take the first
                ' branch.
                If Val(temp1) <= 24 Then
                    ' The size text is the stored dn_e_zoll, a space and the suffix. Example:
                    ' dn_e_zoll '30' gives Val 30, which is above 24, so MDIALOG(8, 104) is used.
                    temp1 = VP_SDIN(1).dn_e_zoll + " " + MDIALOG(8, 41)
                    RTB1.SelectionFont = New Font("Courier New", 10)
                    RTB1.SelectedText = MDIALOG(8, 98) + temp1 + vbCr
                Else
                    temp1 = VP_SDIN(1).dn_e_zoll + " " + MDIALOG(8, 104)
                    RTB1.SelectionFont = New Font("Courier New", 10)
                    RTB1.SelectedText = MDIALOG(8, 98) + temp1 + vbCr
                End If

                temp1 = VP_SDIN(1).dn_a_zoll
                ' The outlet size applies the same threshold of 24, with its own suffixes
                ' MDIALOG(8, 42) and MDIALOG(8, 105) and the lead text MDIALOG(8, 99).
                If Val(temp1) <= 24 Then
                    temp1 = VP_SDIN(1).dn_a_zoll + " " + MDIALOG(8, 42)
                    RTB1.SelectionFont = New Font("Courier New", 10)
                    RTB1.SelectedText = MDIALOG(8, 99) + temp1 + vbCr
                Else
                    temp1 = VP_SDIN(1).dn_a_zoll + " " + MDIALOG(8, 105)
                    RTB1.SelectionFont = New Font("Courier New", 10)
                    RTB1.SelectedText = MDIALOG(8, 99) + temp1 + vbCr
                End If
            Else
                ' In the DIN path, characters 1 to 3 and 5 to 7 of the sdin_ds entry are kept and
                ' the fourth is dropped. Unlike the ANSI path, the result is not trimmed.
                temp3 = sdin_ds(Val(VP_SDIN(1).pn_e))
                ' Val picks the index from pn_e. Example: pn_e '16' reads sdin_ds(16), and an
                ' empty pn_e reads sdin_ds(0).
                temp1 = Mid(temp3, 1, 3) + MDIALOG(8, 91) + Mid(temp3, 5, 3)
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = MDIALOG(8, 100) + temp1 + vbCr

                ' The DIN path shows dn_e, not the inch size, after the same lead text MDIALOG(8,
                ' 98) that the ANSI path uses.
                temp1 = VP_SDIN(1).dn_e

                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = MDIALOG(8, 98) + temp1 + vbCr

                ' The outlet pressure stage is looked up separately from pn_a. The ANSI path has
                ' no outlet class line.
                temp3 = sdin_ds(Val(VP_SDIN(1).pn_a))
                temp1 = Mid(temp3, 1, 3) + MDIALOG(8, 91) + Mid(temp3, 5, 3)
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = MDIALOG(8, 101) + temp1 + vbCr

                temp1 = VP_SDIN(1).dn_a
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = MDIALOG(8, 99) + temp1 + vbCr
            End If

            ' The stellring codes "*", "R" and a single space each select their own text.
            temp1 = ""
            ' The tests compare the untrimmed stellring, so ' ' matches only a single space. Any
            ' other value leaves temp1 empty, and the line below is still inserted, as an empty
            ' line.
            If VP_SDIN(1).stellring = "*" Then temp1 = MDIALOG(8, 43)
            If VP_SDIN(1).stellring = "R" Then temp1 = MDIALOG(8, 44)
            If VP_SDIN(1).stellring = " " Then temp1 = MDIALOG(8, 45)

            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = temp1 + vbCr
            ' The second vbCr leaves a blank line between the header block and the first warning.
            RTB1.SelectedText = vbCr

            ' Every warning text in the summary uses this one colour.
            farbe1 = Color.Black

            ' Warnings are written in this fixed order, not by flag number: F01 to F20, then F21,
            ' F22, F28, F29, then F23 to F27. Each block starts with the image named by temp5 from
            ' the local temp directory.
            If VP_SDIN(1).F01 = True Then

                ' F01 adds a fixed text without values.
                temp1 = BDIALOG(100)

                ' F01 is one of four flags, with F18, F19 and F27, that have no row in the list
                ' and appear only as summary texts. The image goes in first, and SelectionColor
                ' and SelectionFont are then set for the text that follows it.
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr

            End If

            If VP_SDIN(1).F02 = True Then

                ' UNITGruppe, UNITEinheit, UNITEinheitNeu, UNITWert and UNITErgebnis are shared
                ' fields outside this method, so every warning sets them again before converting.
                ' Both values are converted from unit 2 to unit 1 of group 1.
                UNITGruppe = 1
                UNITEinheitNeu = 1
                UNITEinheit = 2

                UNITWert = einsatzkriterien_druck_dbl

                ' UnitUmrechnen fills UNITErgebnis from UNITWert, and UnitAufbereiten then formats
                ' that result into UNITra. The second call must follow the first, or the previous
                ' UNITErgebnis would be formatted.
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                ' UNITText is fetched once and reused for the second value. This holds only while
                ' group and target unit stay the same between the two conversions.
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
                temp2 = UNITra + " " + UNITText

                UNITWert = einsatzkriterien_drucksprechdruckmin_dbl

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                temp3 = UNITra + " " + UNITText

                temp1 = BDIALOG(101)

                ' The template marks the first value with "#" and the second with "~".
                UTILITYStringReplace("#", temp2, temp1)
                UTILITYStringReplace("~", temp3, temp1)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr

            End If

            ' F03 converts pansprech and pemax the same way as F02, from unit 2 to unit 1 of group
            ' 1.
            If VP_SDIN(1).F03 = True Then

                UNITGruppe = 1
                UNITEinheitNeu = 1
                UNITEinheit = 2

                UNITWert = einsatzkriterien_druck_dbl

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
                temp2 = UNITra + " " + UNITText

                UNITWert = einsatzkriterien_drucksprechdruckmaxfertigung_dbl

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                temp3 = UNITra + " " + UNITText

                ' UNITErgebnis now holds the converted pemax, because it was the last conversion.
                ' When it is 0 or below, the template without value placeholders is used instead.
                If UNITErgebnis > 0 Then

                    temp1 = BDIALOG(124)

                    UTILITYStringReplace("#", temp2, temp1)
                    UTILITYStringReplace("~", temp3, temp1)

                Else
                    temp1 = BDIALOG(125)
                End If

                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr

            End If

            ' F04 to F07 and F11 add fixed texts without values.
            If VP_SDIN(1).F04 = True Then
                temp1 = BDIALOG(106)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr
            End If

            If VP_SDIN(1).F05 = True Then
                temp1 = BDIALOG(107)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr
            End If

            If VP_SDIN(1).F06 = True Then
                temp1 = BDIALOG(108)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr
            End If

            If VP_SDIN(1).F07 = True Then
                temp1 = BDIALOG(111)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr
            End If

            ' F08 formats with group 21 and unit 2, the pair every list row uses, so the
            ' percentages in the summary match the list. UNITEinheit is not set because no
            ' conversion runs here.
            If VP_SDIN(1).F08 = True Then

                UNITGruppe = 21
                UNITEinheitNeu = 2

                ' Percentage warnings format the stored ratio times 100 without unit conversion
                ' and append " %".
                UNITWert = druckbedingungen_v_dv_prozent_dbl * 100

                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                temp2 = UNITra + " %"

                UNITWert = druckbedingungen_v_dv_max_prozent_dbl * 100

                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                temp3 = UNITra + " %"

                temp1 = BDIALOG(114)

                UTILITYStringReplace("#", temp2, temp1)
                UTILITYStringReplace("~", temp3, temp1)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr

            End If

            ' F09 converts pawirk and pamax_c from unit 2 to unit 1 of group 1, like the other
            ' pressure warnings, and the unit text fetched once labels both values.
            If VP_SDIN(1).F09 = True Then

                UNITGruppe = 1
                UNITEinheitNeu = 1
                UNITEinheit = 2

                UNITWert = einsatzkriterien_druckpawirk_dbl

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
                temp2 = UNITra + " " + UNITText

                UNITWert = einsatzkriterien_druckpamax_c_dbl

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                temp3 = UNITra + " " + UNITText

                ' The sign test reads UNITErgebnis from the pamax_c conversion, the last one run,
                ' so a pamax_c that converts to 0 or below selects BDIALOG(131) without values.
                If UNITErgebnis > 0 Then

                    temp1 = BDIALOG(130)

                    UTILITYStringReplace("#", temp2, temp1)
                    UTILITYStringReplace("~", temp3, temp1)

                Else
                    temp1 = BDIALOG(131)
                End If

                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr

            End If

            ' F10 is the constant backpressure warning for Haube C. Both stored ratios are scaled
            ' to percent before formatting.
            If VP_SDIN(1).F10 = True Then

                UNITGruppe = 21
                UNITEinheitNeu = 2

                UNITWert = druckbedingungen_v_egegen_kon_prozent_dbl * 100

                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                temp2 = UNITra + " %"

                UNITWert = druckbedingungen_v_egegen_kon_max_prozent_dbl * 100

                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                temp3 = UNITra + " %"

                temp1 = BDIALOG(109)

                UTILITYStringReplace("#", temp2, temp1)
                UTILITYStringReplace("~", temp3, temp1)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr

            End If

            If VP_SDIN(1).F11 = True Then
                temp1 = BDIALOG(112)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr
            End If

            ' F12 and F16 repeat the F08 percentage block with their own templates.
            If VP_SDIN(1).F12 = True Then

                UNITGruppe = 21
                UNITEinheitNeu = 2

                UNITWert = druckbedingungen_v_dv_prozent_dbl * 100

                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                temp2 = UNITra + " %"

                UNITWert = druckbedingungen_v_dv_max_prozent_dbl * 100

                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                temp3 = UNITra + " %"

                temp1 = BDIALOG(115)

                UTILITYStringReplace("#", temp2, temp1)
                UTILITYStringReplace("~", temp3, temp1)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr

            End If

            ' F13 repeats the F09 logic for Haube C with its own templates.
            If VP_SDIN(1).F13 = True Then

                UNITGruppe = 1
                UNITEinheitNeu = 1
                UNITEinheit = 2

                UNITWert = einsatzkriterien_druckpawirk_dbl

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
                temp2 = UNITra + " " + UNITText

                UNITWert = einsatzkriterien_druckpamax_c_dbl

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                temp3 = UNITra + " " + UNITText

                If UNITErgebnis > 0 Then

                    temp1 = BDIALOG(126)

                    UTILITYStringReplace("#", temp2, temp1)
                    UTILITYStringReplace("~", temp3, temp1)

                Else
                    temp1 = BDIALOG(127)
                End If

                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr

            End If

            ' F14 repeats the F10 block for Haube B.
            If VP_SDIN(1).F14 = True Then

                UNITGruppe = 21
                UNITEinheitNeu = 2

                UNITWert = druckbedingungen_v_egegen_kon_prozent_dbl * 100

                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                temp2 = UNITra + " %"

                UNITWert = druckbedingungen_v_egegen_kon_max_prozent_dbl * 100

                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                temp3 = UNITra + " %"

                temp1 = BDIALOG(110)

                UTILITYStringReplace("#", temp2, temp1)
                UTILITYStringReplace("~", temp3, temp1)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr

            End If

            ' F15 sets the variable backpressure ratio against its maximum, both shown as
            ' percentages.
            If VP_SDIN(1).F15 = True Then

                UNITGruppe = 21
                UNITEinheitNeu = 2

                UNITWert = druckbedingungen_v_egegen_var_prozent_dbl * 100

                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                temp2 = UNITra + " %"

                UNITWert = druckbedingungen_v_egegen_var_max_prozent_dbl * 100

                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                temp3 = UNITra + " %"

                temp1 = BDIALOG(113)

                UTILITYStringReplace("#", temp2, temp1)
                UTILITYStringReplace("~", temp3, temp1)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr

            End If

            ' F16 is the dv warning for Haube B, built from the same fields as F08 and F12, with
            ' template BDIALOG(116).
            If VP_SDIN(1).F16 = True Then

                UNITGruppe = 21
                UNITEinheitNeu = 2

                UNITWert = druckbedingungen_v_dv_prozent_dbl * 100

                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                temp2 = UNITra + " %"

                UNITWert = druckbedingungen_v_dv_max_prozent_dbl * 100

                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                temp3 = UNITra + " %"

                temp1 = BDIALOG(116)

                UTILITYStringReplace("#", temp2, temp1)
                UTILITYStringReplace("~", temp3, temp1)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr

            End If

            ' F17 follows the same pattern for Haube B against pamax_b.
            If VP_SDIN(1).F17 = True Then

                UNITGruppe = 1
                UNITEinheitNeu = 1
                UNITEinheit = 2

                UNITWert = einsatzkriterien_druckpawirk_dbl

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
                temp2 = UNITra + " " + UNITText

                UNITWert = einsatzkriterien_druckpamax_b_dbl

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                temp3 = UNITra + " " + UNITText

                If UNITErgebnis > 0 Then

                    temp1 = BDIALOG(128)

                    UTILITYStringReplace("#", temp2, temp1)
                    UTILITYStringReplace("~", temp3, temp1)

                Else
                    temp1 = BDIALOG(129)
                End If

                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr

            End If

            ' F18, F19 and F27 add fixed texts without values.
            If VP_SDIN(1).F18 = True Then
                temp1 = BDIALOG(99)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr
            End If

            If VP_SDIN(1).F19 = True Then
                temp1 = BDIALOG(98)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr
            End If

            ' F20 formats the limit Global_DruckverlustAmEintritt directly, as the list row did
            ' through UNITra1, so the same threshold appears in both places.
            If VP_SDIN(1).F20 = True Then

                UNITGruppe = 21
                UNITEinheitNeu = 2

                ' The value is not multiplied by 100 because pv_e_PROZENT is already a percentage.
                UNITWert = druckbedingungen_v_p_v_e_prozent_dbl

                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                temp2 = UNITra + " %"
                ' The limit is formatted into UNITra only after temp2 was built, so reusing UNITra
                ' does not disturb the first value.
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, Global_DruckverlustAmEintritt, Utility_sdecimal, UNITra, 0)
                temp3 = UNITra + " %"

                temp1 = BDIALOG(97)

                UTILITYStringReplace("#", temp2, temp1)
                UTILITYStringReplace("~", temp3, temp1)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr

            End If

            ' F21 converts te_min from unit 3 to unit 1 of group 2 and fetches the unit text for
            ' unit 1, which then labels both values.
            If VP_SDIN(1).F21 = True Then

                UNITGruppe = 2
                UNITEinheitNeu = 1
                UNITEinheit = 3

                ' te_min is passed in Kelvin straight from the record, unlike the list rows, which
                ' subtract 273.15 themselves.
                UNITWert = einsatzkriterien_ist_temp_min_dbl

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
                temp2 = UNITra + " " + UNITText

                UNITGruppe = 2
                UNITEinheitNeu = 1
                ' The second value is the entered temperature in the unit it was typed in
                ' (form2_u_temp). It is converted to the same target unit so that UNITText fits
                ' both values.
                UNITEinheit = bau.form2_u_temp
                UNITWert = bau.form2_temp

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)

                ' A converted result of exactly 3.0E+33 is replaced by 0 before formatting, so
                ' that number never appears in the text.
                If UNITErgebnis = MDEF Then
                    UNITErgebnis = 0
                End If

                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                temp3 = UNITra + " " + UNITText

                temp1 = BDIALOG(121)

                ' Here "#" takes the entered temperature and "~" the limit, the reverse of the
                ' pressure warnings, where "#" takes the actual value.
                UTILITYStringReplace("#", temp3, temp1)
                UTILITYStringReplace("~", temp2, temp1)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr

            End If

            ' F22 repeats F21 with te_max as the limit and BDIALOG(122) as the template.
            If VP_SDIN(1).F22 = True Then

                UNITGruppe = 2
                UNITEinheitNeu = 1
                UNITEinheit = 3

                UNITWert = einsatzkriterien_ist_temp_max_dbl

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
                temp2 = UNITra + " " + UNITText

                ' UNITGruppe and UNITEinheitNeu are set again to the values they already hold, so
                ' this second half still converts correctly if the first half is changed.
                UNITGruppe = 2
                UNITEinheitNeu = 1
                UNITEinheit = bau.form2_u_temp
                UNITWert = bau.form2_temp

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)

                If UNITErgebnis = MDEF Then
                    UNITErgebnis = 0
                End If

                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                temp3 = UNITra + " " + UNITText

                temp1 = BDIALOG(122)

                UTILITYStringReplace("#", temp3, temp1)
                UTILITYStringReplace("~", temp2, temp1)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr

            End If

            ' F28 reuses te_max as its limit, like F22, but takes the entered inlet design
            ' temperature as the other value.
            If VP_SDIN(1).F28 = True Then

                UNITGruppe = 2
                UNITEinheitNeu = 1
                UNITEinheit = 3

                UNITWert = einsatzkriterien_ist_temp_max_dbl

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
                temp2 = UNITra + " " + UNITText

                UNITGruppe = 2
                UNITEinheitNeu = 1
                ' F28 uses the entered inlet design temperature ATempEintritt, and F29 the outlet
                ' one. Both are set against te_max.
                UNITEinheit = bau.form2_u_ATempEintritt
                UNITWert = bau.form2_ATempEintritt

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)

                If UNITErgebnis = MDEF Then
                    UNITErgebnis = 0
                End If

                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                temp3 = UNITra + " " + UNITText

                temp1 = BDIALOG(138)

                UTILITYStringReplace("#", temp3, temp1)
                UTILITYStringReplace("~", temp2, temp1)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr

            End If

            ' F29 is the outlet counterpart of F28. It reads ATempAustritt and uses BDIALOG(139).
            If VP_SDIN(1).F29 = True Then

                UNITGruppe = 2
                UNITEinheitNeu = 1
                UNITEinheit = 3

                UNITWert = einsatzkriterien_ist_temp_max_dbl

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
                temp2 = UNITra + " " + UNITText

                UNITGruppe = 2
                UNITEinheitNeu = 1
                UNITEinheit = bau.form2_u_ATempAustritt
                UNITWert = bau.form2_ATempAustritt

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)

                If UNITErgebnis = MDEF Then
                    UNITErgebnis = 0
                End If

                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                temp3 = UNITra + " " + UNITText

                temp1 = BDIALOG(139)

                UTILITYStringReplace("#", temp3, temp1)
                UTILITYStringReplace("~", temp2, temp1)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr

            End If

            ' Unlike the pawirk warnings, F23 has no sign test and always uses the template with
            ' both values.
            If VP_SDIN(1).F23 = True Then

                UNITGruppe = 1
                UNITEinheitNeu = 1
                UNITEinheit = 2

                UNITWert = einsatzkriterien_druck_dbl

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
                temp2 = UNITra + " " + UNITText

                ' pansprech_max is converted with the same unit settings as pansprech, so the
                ' UNITText fetched for the first value also fits this one.
                UNITWert = einsatzkriterien_drucksprechdruckmax_dbl

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                temp3 = UNITra + " " + UNITText

                temp1 = BDIALOG(123)

                UTILITYStringReplace("#", temp2, temp1)
                UTILITYStringReplace("~", temp3, temp1)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr

            End If

            ' F24, F25 and F26 all set pawirk against pamax. Only their template numbers differ,
            ' one pair per Haube.
            If VP_SDIN(1).F24 = True Then

                UNITGruppe = 1
                UNITEinheitNeu = 1
                UNITEinheit = 2

                ' As in F25 and F26, the first value of F24 is pawirk, converted from unit 2 to
                ' unit 1 of group 1.
                UNITWert = einsatzkriterien_druckpawirk_dbl

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
                temp2 = UNITra + " " + UNITText

                UNITWert = einsatzkriterien_druckpamax_dbl

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                temp3 = UNITra + " " + UNITText

                ' The same rule as for pemax applies: a converted pamax of 0 or below selects the
                ' template without placeholders.
                If UNITErgebnis > 0 Then

                    temp1 = BDIALOG(132)

                    UTILITYStringReplace("#", temp2, temp1)
                    UTILITYStringReplace("~", temp3, temp1)

                Else
                    temp1 = BDIALOG(133)
                End If

                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr

            End If

            ' F25 is the Haube O variant of the pamax warning, with templates 134 and 135.
            If VP_SDIN(1).F25 = True Then

                UNITGruppe = 1
                UNITEinheitNeu = 1
                UNITEinheit = 2

                UNITWert = einsatzkriterien_druckpawirk_dbl

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
                temp2 = UNITra + " " + UNITText

                UNITWert = einsatzkriterien_druckpamax_dbl

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                temp3 = UNITra + " " + UNITText

                If UNITErgebnis > 0 Then

                    temp1 = BDIALOG(134)

                    UTILITYStringReplace("#", temp2, temp1)
                    UTILITYStringReplace("~", temp3, temp1)

                Else
                    temp1 = BDIALOG(135)
                End If

                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr

            End If

            ' F26 is the Haube B variant, with templates 136 and 137.
            If VP_SDIN(1).F26 = True Then

                UNITGruppe = 1
                UNITEinheitNeu = 1
                UNITEinheit = 2

                UNITWert = einsatzkriterien_druckpawirk_dbl

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
                temp2 = UNITra + " " + UNITText

                UNITWert = einsatzkriterien_druckpamax_dbl

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                temp3 = UNITra + " " + UNITText

                If UNITErgebnis > 0 Then

                    temp1 = BDIALOG(136)

                    UTILITYStringReplace("#", temp2, temp1)
                    UTILITYStringReplace("~", temp3, temp1)

                Else
                    temp1 = BDIALOG(137)
                End If

                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr

            End If

            ' F27 is written last, after F23 to F26, and is the fourth flag that appears only in
            ' the summary.
            If VP_SDIN(1).F27 = True Then
                temp1 = BDIALOG(96)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + temp5)
                RTB1.SelectionColor = farbe1
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = temp1 + vbCr
            End If

            ' Restores read-only after the last warning, so user input cannot change the summary.
            RTB1.ReadOnly = True

        End With

    End Sub

End Class
