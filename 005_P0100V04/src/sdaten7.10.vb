Partial Public Class sdaten7
    Inherits System.Windows.Forms.Form

    '###############################################################################################################################################################
    '################################################# Auswertung des SAPI_Ventils #################################################################################
    '###############################################################################################################################################################
    Private Sub AuswertenSAPI(Haube As String, pos As Integer)

        ' C walks PanelInfo.Controls as the general Control type, so the loop can reset Text on
        ' whatever passes the Label test below; other controls on the panel are left as they are.
        Dim C As Control
        ' textRtb1 and Bild start empty and are handed to AuswertenMarkerSAPI. After that call,
        ' textRtb1 is read for the status label and Bild is used as the file name of each image
        ' that the warning blocks further down put into RTB1.
        Dim textRtb1 As String = ""
        ' text2plus and text3plus carry the formatted actual value and the formatted limit that
        ' replace "#" and "~" in a warning text. Each block that uses them sets both before
        ' replacing, so no value from an earlier block reaches a later text.
        Dim text2plus As String = ""
        Dim text3plus As String = ""
        Dim Bild As String = ""

        ' Text1, Text2 and Text3 are the three columns of one info-list row: label, value and
        ' unit. Every row sets all three before AuswertenLVInfoBelegen is called, so no row can
        ' inherit text from the row before it.
        Dim Text1 As String
        Dim Text2 As String
        Dim Text3 As String
        Dim iOptimal As Integer
        ' i indexes the pmax_ansi arrays in the material code loop near the end. Those arrays are
        ' read from index 0, while the VP_SAPI records are read from slot 1.
        Dim i As Integer

        ' If Haube is not O, C or B after upper-casing, no copy below replaces this entry, so the
        ' whole evaluation runs on the freshly initialized record.
        VP_SAPI(1).Initialize()

        'Listview löschen
        LVInfo.Items.Clear()

        'Alle Labels der Panels leeren
        For Each C In PanelInfo.Controls
            ' Controls is not recursive, so only labels placed directly on PanelInfo are cleared;
            ' labels inside nested containers keep their old text.
            If TypeOf C Is Label Then
                ' Only the text is reset here. The header assignments below fill most of these
                ' labels again, and labels with no value in this record are set to empty
                ' explicitly.
                C.Text = ""
            End If
        Next C

        '-----------------------------------------------
        '----- Felder in VP_SAPI übertragen
        '-----------------------------------------------

        'Für jede Haube die richtigen Parameter rauschreiben
        Haube = Haube.ToUpper()
        ' Haube was upper-cased just above, so "o", "c" and "b" select the same tables as their
        ' capitals.
        If Haube = "O" Then
            ' The entry at pos is the evaluated valve, while the Optimal label always reads entry
            ' 1 of the same table.
            VP_SAPI(1) = VP_SAPI_O(pos)
            LabelVentilOptimal.Text = VP_SAPI_O(1).Optimal
        End If
        If Haube = "C" Then
            ' For hood C the record at pos of VP_SAPI_C becomes the working entry VP_SAPI(1),
            ' which every later row and warning reads. Apart from the Optimal label on the next
            ' line, nothing below reads VP_SAPI_C again.
            VP_SAPI(1) = VP_SAPI_C(pos)
            LabelVentilOptimal.Text = VP_SAPI_C(1).Optimal
        End If
        If Haube = "B" Then
            ' The three hood tests are separate Ifs on one upper-cased letter, so at most one of
            ' them matches. For hood B the record comes from VP_SAPI_B.
            VP_SAPI(1) = VP_SAPI_B(pos)
            LabelVentilOptimal.Text = VP_SAPI_B(1).Optimal
        End If

        '-----------------------------------------------
        '----- Für die Kopfdaten 
        '-----------------------------------------------

        'Für die Kopfdaten
        LabelVentilSchweissende.Text = ""
        ' The series label is fixed to SAPI here, while the record's own serie field goes to
        ' LabelVentilSerie a few lines down, so the two labels can show different text.
        LabelVentilSerieIntern.Text = "SAPI"
        LabelVentilBez.Text = VP_SAPI(1).VentilBez
        ' The inch fields of the record go into the DNE and DNA labels, and the separate zoll
        ' labels are blanked. The millimetre values dn_e and dn_a appear only in the info list.
        LabelVentilDNE.Text = VP_SAPI(1).dn_e_zoll
        LabelVentilDNA.Text = VP_SAPI(1).dn_a_zoll
        LabelVentilDNEzoll.Text = ""
        LabelVentilDNAzoll.Text = ""
        ' Labels with no counterpart in this record are blanked explicitly. The panel loop above
        ' only clears labels sitting directly on PanelInfo, so a previous valve's text could
        ' otherwise stay in them.
        LabelVentilBaureihe.Text = ""
        LabelVentilDS.Text = VP_SAPI(1).ds
        LabelVentilDSa.Text = ""
        LabelVentilSKB.Text = VP_SAPI(1).skb
        ' The hood label shows the upper-cased argument, not the record's Haube field; the RTB1
        ' text further down reads that field instead.
        LabelVentilHaube.Text = Haube
        LabelVentilAusfuehrung.Text = ""
        ' pos is an Integer, and several record fields shown here are numeric. Assigning them to
        ' Text relies on implicit conversion, which compiles only while Option Strict is off for
        ' this file.
        LabelVentilPos.Text = pos
        LabelVentilClass_E.Text = VP_SAPI(1).class_e
        LabelVentilClass_A.Text = VP_SAPI(1).class_a
        LabelVentilStellring.Text = VP_SAPI(1).stellring
        LabelVentilSerie.Text = VP_SAPI(1).serie
        ' Stueck is shown as the quantity. Like the other header values, it is written as stored,
        ' without going through UnitAufbereiten.
        LabelVentilMenge.Text = VP_SAPI(1).Stueck

        ' MatCode and MatcodeEinsetzbar are copied as stored. The list of usable codes with their
        ' ratings is built per code in the pmax_ansi loop further down.
        LabelVentilMatCode.Text = VP_SAPI(1).MatCode
        LabelVentilMatcodeEinsetzbar.Text = VP_SAPI(1).MatcodeEinsetzbar
        ' iwahl and ifeld are only shown here. Nothing else in this method reads them.
        LabelVentiliwahl.Text = VP_SAPI(1).iwahl
        LabelVentilifeld.Text = VP_SAPI(1).ifeld
        ' The two alpha values are displayed without UnitAufbereiten, so their digits and decimal
        ' separator follow the default conversion to text under the current culture.
        LabelAlpha_fluess_ist.Text = VP_SAPI(1).alpha_fluess_ist
        LabelAlpha_gas_ist.Text = VP_SAPI(1).alpha_gas_ist

        ' iSortiment and regelwerk are copied to their labels as stored, with no formatting or
        ' test.
        LabelSortiment.Text = VP_SAPI(1).iSortiment
        LabelRegelwerk.Text = VP_SAPI(1).regelwerk

        'Status des Ventils auswerten
        AuswertenMarkerSAPI(VP_SAPI(1).Passt, "AuswertenSAPI", iOptimal, textRtb1, Bild)
        ' textRtb1 only carries the status text here and is reused as scratch for the RTB1 text
        ' later.
        LabelVentilStatus.Text = textRtb1
        ' LabelVentilStatus1 shows the raw Passt value next to the status text from
        ' AuswertenMarkerSAPI, so the value behind a status can be read directly.
        LabelVentilStatus1.Text = VP_SAPI(1).Passt


        '-------------------------------------
        '--------- Gegendruck 
        '-------------------------------------

        Dim pansprech_BARA As Single = VP_SAPI(1).pansprech_BARA
        ' The record values are copied into locals once, so the list rows and the warning texts
        ' below all read the same snapshot of VP_SAPI(1).
        Dim pberechnen_BARA As Single = VP_SAPI(1).pberechnen_BARA                'Nur zur Anzeige
        Dim peigengegendruck_BARA As Single = VP_SAPI(1).peigengegendruck_BARA
        Dim pansprech_min_BARA As Single = VP_SAPI(1).pansprech_min_BARA
        Dim pemax_BARA As Single = VP_SAPI(1).pemax_BARA
        Dim pgegen_BARA As Single = VP_SAPI(1).pgegen_BARA
        Dim pgegen_kon_BARA As Single = VP_SAPI(1).pgegen_kon_BARA
        Dim pgegen_var_BARA As Single = VP_SAPI(1).pgegen_var_BARA
        ' Despite the PROZENT suffix, the v_ and dv_ values are fractions. Every place that shows
        ' them multiplies by 100, in the info list as well as in the warning texts.
        Dim v_pgegen_kon_PROZENT As Single = VP_SAPI(1).v_pgegen_kon_PROZENT
        Dim v_pgegen_var_PROZENT As Single = VP_SAPI(1).v_pgegen_var_PROZENT
        Dim v_pgegen_kon_max_PROZENT As Single = VP_SAPI(1).v_pgegen_kon_max_PROZENT
        Dim v_pgegen_var_max_PROZENT As Single = VP_SAPI(1).v_pgegen_var_max_PROZENT
        Dim pawirk_BARA As Single = VP_SAPI(1).pawirk_BARA
        Dim pamax_c_BARA As Single = VP_SAPI(1).pamax_c_BARA
        Dim pamax_b_BARA As Single = VP_SAPI(1).pamax_b_BARA

        Dim dv_PROZENT As Single = VP_SAPI(1).dv_PROZENT
        Dim dv_max_PROZENT As Single = VP_SAPI(1).dv_max_PROZENT

        ' te_grdc is filled from te_grdK, and the te row subtracts 273.15 before formatting. A
        ' stored 573.15 is therefore shown as 300 °C.
        Dim te_grdc As Single = VP_SAPI(1).te_grdK
        ' The four design values may hold the -MDEF marker, and each design row below turns that
        ' into an empty field. The per-code temperatures and pressures come from the record's
        ' arrays instead.
        Dim PmaxAnsiTeDesignGrdC As Single = VP_SAPI(1).pmax_ansi_te_design_GrdC
        Dim PmaxAnsiTaDesignGrdC As Single = VP_SAPI(1).pmax_ansi_ta_design_GrdC
        Dim PmaxAnsiPeDesignBara As Single = VP_SAPI(1).pmax_ansi_pe_design_bara
        Dim PmaxAnsiPaDesignBara As Single = VP_SAPI(1).pmax_ansi_pa_design_bara

        ' pv_e_BAR and pv_e_prozent feed the inlet pressure drop section. Of the two, only
        ' pv_e_prozent reaches the F20 warning text in RTB1.
        Dim pv_e_prozent As Single = VP_SAPI(1).pv_e_PROZENT
        Dim pv_e_BAR As Single = VP_SAPI(1).pv_e_BAR
        Dim pewirk As Single = VP_SAPI(1).pewirk
        Dim pansprechwirk As Single = VP_SAPI(1).pansprechwirk

        ' Zetabekannt is read as an Integer flag. It selects the text in the pipe resistance
        ' heading and, together with pgegen_BARA, decides whether the calculated back pressure
        ' block is listed for each hood.
        Dim Zetabekannt As Integer = VP_SAPI(1).ZetaBekannt


        'Info ergänzen
        Text1 = "S_PMAX , API 526 (Ansprech- und Gegendrücke)"
        ' A heading row has empty value and unit columns, and -1 with black on white keeps it
        ' plain.
        Text2 = ""
        Text3 = ""
        ' The fourth argument follows one pattern throughout: 0 goes with red rows for a check
        ' that is True, 1 with black rows for a check that is False, and -1 with plain heading and
        ' value rows.
        AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        'INPUT

        UNITRcode = UnitAufbereiten(21, 2, te_grdc - 273.15, Utility_sdecimal, UNITra, 0)
        ' Each value row formats its number into UNITra first and then copies UNITra into Text2,
        ' so the format call has to stay ahead of the Text2 assignment.
        Text1 = "   te (Eingabe)"
        Text2 = UNITra
        Text3 = "°C"
        AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        UNITRcode = UnitAufbereiten(21, 2, pansprech_BARA, Utility_sdecimal, UNITra, 0)
        ' pansprech is listed from the snapshot taken above. The same value comes back at the head
        ' of later sections so that each section reads on its own.
        Text1 = "   pansprech (Eingabe)"
        Text2 = UNITra
        Text3 = "bara"
        AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        UNITRcode = UnitAufbereiten(21, 2, pansprech_min_BARA, Utility_sdecimal, UNITra, 0)
        ' pansprech_min is the lower bound named in the F02 row below. For example, pansprech 4
        ' bara with pansprech_min 5 bara should come with F02 set.
        Text1 = "   pansprech_min"
        Text2 = UNITra
        Text3 = "bara"
        AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        UNITRcode = UnitAufbereiten(21, 2, pemax_BARA, Utility_sdecimal, UNITra, 0)
        ' pemax is the upper bound named in the F03 row. For example, pansprech 12 bara with pemax
        ' 10 bara should come with F03 set.
        Text1 = "   pemax"
        Text2 = UNITra
        Text3 = "bara"
        AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        ' F02 to F20 are computed elsewhere; this method only shows them, so the condition text in
        ' each row must be kept in step with that computation by hand.
        If VP_SAPI(1).F02 = True Then
            Text1 = "   pansprech < pansprech_min"
            Text2 = "True"
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, 0, "RED", "WHITE", "Courier New", 8.25F)
        Else
            ' Both branches write the same label text, and only value, flag and colour differ. A
            ' change to a check's label therefore has to be made in both branches, here and in
            ' every check below.
            Text1 = "   pansprech < pansprech_min"
            Text2 = "False"
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, 1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If

        If VP_SAPI(1).F03 = True Then
            Text1 = "   pansprech > pemax"
            Text2 = "True"
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, 0, "RED", "WHITE", "Courier New", 8.25F)
        Else
            Text1 = "   pansprech > pemax"
            Text2 = "False"
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, 1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If

        'Parameter
        UNITra = Trim(VP_SAPI(1).pmax_matcode)
        ' A blank material code marks the row red; the text shown is then empty.
        If UNITra = "" Then
            Text1 = "   mat_code (Temperatur abhängig gewählt)"
            ' UNITra is reused here to hold the trimmed material code as plain text, not a
            ' formatted number. The next format call overwrites it.
            Text2 = UNITra
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, 0, "RED", "WHITE", "Courier New", 8.25F)
        Else
            Text1 = "   mat_code (Temperatur abhängig gewählt)"
            Text2 = UNITra
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, 1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If


        ' An all-empty plain row acts as a spacer between sections of the list.
        Text1 = ""
        Text2 = ""
        Text3 = ""
        AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        Text1 = "Rohrleitungswiderstände"
        ' Text2 is built in two steps: the fixed prefix here, then the True or False text appended
        ' by the two tests below.
        Text2 = "Bekannt : "
        ' A Zetabekannt value other than 0 or 1 leaves the row as "Bekannt : " with nothing after
        ' it.
        If Zetabekannt = 0 Then
            Text2 &= "False"
        End If
        If Zetabekannt = 1 Then
            Text2 &= "True"
        End If
        Text3 = ""
        AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        UNITRcode = UnitAufbereiten(21, 2, VP_SAPI(1).dn_e, Utility_sdecimal, UNITra, 0)
        ' dn_e and drohr_e are shown in mm from the record's own fields, not from the inch fields
        ' used in the header labels.
        Text1 = "   dn_e"
        Text2 = UNITra
        Text3 = "mm"
        AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        UNITRcode = UnitAufbereiten(21, 2, VP_SAPI(1).drohr_e, Utility_sdecimal, UNITra, 0)
        Text1 = "   drohr_e"
        Text2 = UNITra
        Text3 = "mm"
        AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        If VP_SAPI(1).F04 = True Then
            ' The label states the rule; e.g. dn_e 100 mm with drohr_e 85 mm lies below 90 mm and
            ' should come with F04 set.
            Text1 = "   drohr_e < (0.9 * dn_e)"
            Text2 = "True"
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, 0, "RED", "WHITE", "Courier New", 8.25F)
        Else
            Text1 = "   drohr_e < (0.9 * dn_e)"
            Text2 = "False"
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, 1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If

        Text1 = ""
        Text2 = ""
        Text3 = ""
        AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        UNITRcode = UnitAufbereiten(21, 2, VP_SAPI(1).dn_a, Utility_sdecimal, UNITra, 0)
        ' The outlet rows mirror the inlet rows: nominal width, pipe diameter, then the F05
        ' result.
        Text1 = "   dn_a"
        Text2 = UNITra
        Text3 = "mm"
        AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        UNITRcode = UnitAufbereiten(21, 2, VP_SAPI(1).drohr_a, Utility_sdecimal, UNITra, 0)
        Text1 = "   drohr_a"
        Text2 = UNITra
        Text3 = "mm"
        AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        If VP_SAPI(1).F05 = True Then
            ' As on the inlet side, dn_a 150 mm with drohr_a 130 mm lies below 135 mm and should
            ' come with F05 set.
            Text1 = "   drohr_a < (0.9 * dn_a)"
            Text2 = "True"
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, 0, "RED", "WHITE", "Courier New", 8.25F)
        Else
            Text1 = "   drohr_a < (0.9 * dn_a)"
            Text2 = "False"
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, 1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If

        Text1 = ""
        Text2 = ""
        Text3 = ""
        AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        ' This section runs from pansprech through pansprechwirk and pewirk to the pressure drop
        ' and its F20 result.
        Text1 = "Druckverlust am Entritt"
        Text2 = ""
        Text3 = ""
        AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        UNITRcode = UnitAufbereiten(21, 2, pansprech_BARA, Utility_sdecimal, UNITra, 0)
        Text1 = "   pansprech (Eingabe)"
        Text2 = UNITra
        Text3 = "bara"
        AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        UNITRcode = UnitAufbereiten(21, 2, pansprechwirk, Utility_sdecimal, UNITra, 0)
        ' pansprechwirk and pewirk are the two pressures whose difference the record holds as
        ' pv_e_BAR. This method only shows them and does not subtract them itself.
        Text1 = "   pansprechwirk"
        Text2 = UNITra
        Text3 = "bara"
        AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        UNITRcode = UnitAufbereiten(21, 2, pewirk, Utility_sdecimal, UNITra, 0)
        Text1 = "   pewirk"
        Text2 = UNITra
        Text3 = "bara"
        AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        UNITRcode = UnitAufbereiten(21, 2, pv_e_BAR, Utility_sdecimal, UNITra, 0)
        ' pansprechwirk and pewirk are in bara, so their difference is a plain bar value without
        ' the a suffix.
        Text1 = "   pv_e = pansprechwirk - pewirk"
        Text2 = UNITra
        Text3 = "bar"
        AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        ' pv_e_prozent is already a percentage and is shown without the factor 100 used for the v_
        ' and dv values; e.g. pv_e 0.3 bar at pansprech 11 bara gives 0.3 / 10 * 100 = 3.00 %.
        UNITRcode = UnitAufbereiten(21, 2, pv_e_prozent, Utility_sdecimal, UNITra, 0)
        ' UNITra1 holds the configured limit only for the text of the F20 row below; UNITra still
        ' holds pv_e_prozent for this row.
        UNITRcode = UnitAufbereiten(21, 2, Global_DruckverlustAmEintritt, Utility_sdecimal, UNITra1, 0)
        Text1 = "   pv_e_prozent = (pv_e / (pansprech - 1)) * 100"
        Text2 = UNITra
        Text3 = "%"
        AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        If VP_SAPI(1).F20 = True Then
            ' The limit in this label is the same global value that the F20 warning text in RTB1
            ' uses, so list and warning name the same limit.
            Text1 = "   pv_e_prozent >= " & UNITra1 & " %"
            Text2 = "True"
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, 0, "RED", "WHITE", "Courier New", 8.25F)
        Else
            Text1 = "   pv_e_prozent >= " & UNITra1 & " %"
            Text2 = "False"
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, 1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If

        Text1 = ""
        Text2 = ""
        Text3 = ""
        AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)


        'Haube absichern
        If Haube = "O" Then
            'Haube O

            Text1 = "Konstanter Gegendruck zu hoch (Haube O)"
            ' Each hood block lists its sections in the same order: constant back pressure,
            ' variable back pressure, calculated back pressure (only under the condition further
            ' down) and the outlet pressure limit.
            Text2 = ""
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            ' pansprech is repeated in each hood section because the ratios listed below are taken
            ' against it.
            UNITRcode = UnitAufbereiten(21, 2, pansprech_BARA, Utility_sdecimal, UNITra, 0)
            Text1 = "   pansprech (Eingabe)"
            Text2 = UNITra
            Text3 = "bara"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            UNITRcode = UnitAufbereiten(21, 2, pgegen_kon_BARA, Utility_sdecimal, UNITra, 0)
            Text1 = "   pgegen_kon (Eingabe)"
            Text2 = UNITra
            Text3 = "bara"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            ' The stored value is a fraction and is multiplied by 100 for display; e.g. pgegen_kon
            ' 2 bara and pansprech 11 bara give 1 / 10 = 0.1, shown as 10.00 %.
            UNITRcode = UnitAufbereiten(21, 2, v_pgegen_kon_PROZENT * 100, Utility_sdecimal, UNITra, 0)
            ' The formula in the label is text only; the value comes precomputed from VP_SAPI(1).
            Text1 = "   v_pgegen_kon = (pgegen_kon - 1) / (pansprech - 1)"
            Text2 = UNITra
            Text3 = "%"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            ' The maximum is stored as a fraction too and shown times 100, so both percentages
            ' above the F06 row are on the same scale.
            UNITRcode = UnitAufbereiten(21, 2, v_pgegen_kon_max_PROZENT * 100, Utility_sdecimal, UNITra, 0)
            Text1 = "   v_pgegen_kon_max"
            Text2 = UNITra
            Text3 = "%"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            ' Each hood uses its own flag numbers for the same kind of check: F06 to F09 for O,
            ' F10 to F13 for C, F14 to F17 for B.
            If VP_SAPI(1).F06 = True Then
                Text1 = "   v_pgegen_kon > v_pgegen_kon_max"
                Text2 = "True"
                Text3 = ""
                AuswertenLVInfoBelegen(Text1, Text2, Text3, 0, "RED", "WHITE", "Courier New", 8.25F)
            Else
                Text1 = "   v_pgegen_kon > v_pgegen_kon_max"
                Text2 = "False"
                Text3 = ""
                AuswertenLVInfoBelegen(Text1, Text2, Text3, 1, "BLACK", "WHITE", "Courier New", 8.25F)
            End If

            Text1 = ""
            Text2 = ""
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            ' The variable back pressure section follows the same pattern as the constant one:
            ' pansprech, the input pressure, the ratio, its maximum, then the flag.
            Text1 = "Variabler Gegendruck vorhanden (Haube O)"
            Text2 = ""
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            UNITRcode = UnitAufbereiten(21, 2, pansprech_BARA, Utility_sdecimal, UNITra, 0)
            Text1 = "   pansprech (Eingabe)"
            Text2 = UNITra
            Text3 = "bara"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            UNITRcode = UnitAufbereiten(21, 2, pgegen_var_BARA, Utility_sdecimal, UNITra, 0)
            Text1 = "   pgegen_var (Eingabe)"
            Text2 = UNITra
            Text3 = "bara"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            ' Example: pgegen_var 3.5 bara at pansprech 11 bara gives 2.5 / 10 = 0.25 as stored,
            ' shown here as 25 %.
            UNITRcode = UnitAufbereiten(21, 2, v_pgegen_var_PROZENT * 100, Utility_sdecimal, UNITra, 0)
            Text1 = "   v_pgegen_var = (pgegen_var - 1) / (pansprech - 1)"
            Text2 = UNITra
            Text3 = "%"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            UNITRcode = UnitAufbereiten(21, 2, v_pgegen_var_max_PROZENT * 100, Utility_sdecimal, UNITra, 0)
            Text1 = "   v_pgegen_var_max"
            Text2 = UNITra
            Text3 = "%"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            If VP_SAPI(1).F07 = True Then
                ' The row only reports F07 as stored. The comparison in the label is not evaluated
                ' in this method, so the two percentages above and this flag are shown side by
                ' side without being checked against each other.
                Text1 = "   v_pgegen_var > v_pgegen_var_max"
                Text2 = "True"
                Text3 = ""
                AuswertenLVInfoBelegen(Text1, Text2, Text3, 0, "RED", "WHITE", "Courier New", 8.25F)
            Else
                Text1 = "   v_pgegen_var > v_pgegen_var_max"
                Text2 = "False"
                Text3 = ""
                AuswertenLVInfoBelegen(Text1, Text2, Text3, 1, "BLACK", "WHITE", "Courier New", 8.25F)
            End If

            Text1 = ""
            Text2 = ""
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            ' This block, including the F08 row, is listed only when pgegen_BARA is above 1 or the
            ' pipe resistances are known; the F08 warning text in RTB1 depends on the flag alone.
            If pgegen_BARA > 1 Or Zetabekannt = 1 Then

                Text1 = "Errechneter Gegendruck zu hoch (Haube O)"
                Text2 = ""
                Text3 = ""
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                ' pawirk and pewirk are the bases of dv in the label two rows down: pawirk in the
                ' numerator, pewirk in the denominator.
                UNITRcode = UnitAufbereiten(21, 2, pawirk_BARA, Utility_sdecimal, UNITra, 0)
                Text1 = "   pawirk"
                Text2 = UNITra
                Text3 = "bara"
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                UNITRcode = UnitAufbereiten(21, 2, pewirk, Utility_sdecimal, UNITra, 0)
                Text1 = "   pewirk"
                Text2 = UNITra
                Text3 = "bara"
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                UNITRcode = UnitAufbereiten(21, 2, dv_PROZENT * 100, Utility_sdecimal, UNITra, 0)
                ' Following the label's formula, pawirk 2 bara and pewirk 11 bara give 1 / 10 =
                ' 0.1. That is stored as 0.1 and shown as 10 %.
                Text1 = "   dv = (pawirk - 1) / (pewirk - 1)"
                Text2 = UNITra
                Text3 = "%"
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                UNITRcode = UnitAufbereiten(21, 2, dv_max_PROZENT * 100, Utility_sdecimal, UNITra, 0)
                Text1 = "   dv_max"
                Text2 = UNITra
                Text3 = "%"
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                If VP_SAPI(1).F08 = True Then
                    Text1 = "   dv > dv_max"
                    Text2 = "True"
                    Text3 = ""
                    AuswertenLVInfoBelegen(Text1, Text2, Text3, 0, "RED", "WHITE", "Courier New", 8.25F)
                Else
                    Text1 = "   dv > dv_max"
                    Text2 = "False"
                    Text3 = ""
                    AuswertenLVInfoBelegen(Text1, Text2, Text3, 1, "BLACK", "WHITE", "Courier New", 8.25F)
                End If

                Text1 = ""
                Text2 = ""
                Text3 = ""
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            End If

            ' The outlet limit section comes next whether or not the calculated back pressure
            ' block above was listed.
            Text1 = "Gegendruck zu hoch (Haube O)"
            Text2 = ""
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            UNITRcode = UnitAufbereiten(21, 2, pawirk_BARA, Utility_sdecimal, UNITra, 0)
            Text1 = "   pawirk"
            Text2 = UNITra
            Text3 = "bara"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            ' Hood O compares pawirk against pamax_c in its F09 row, the same limit hood C uses
            ' with F13. Only hood B lists pamax_b.
            UNITRcode = UnitAufbereiten(21, 2, pamax_c_BARA, Utility_sdecimal, UNITra, 0)
            Text1 = "   pamax_c"
            Text2 = UNITra
            Text3 = "bara"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            ' For example, pawirk 6 bara with pamax_c 5 bara should come with F09 set.
            If VP_SAPI(1).F09 = True Then
                Text1 = "   pawirk > pamax_c"
                Text2 = "True"
                Text3 = ""
                AuswertenLVInfoBelegen(Text1, Text2, Text3, 0, "RED", "WHITE", "Courier New", 8.25F)
            Else
                Text1 = "   pawirk > pamax_c"
                Text2 = "False"
                Text3 = ""
                AuswertenLVInfoBelegen(Text1, Text2, Text3, 1, "BLACK", "WHITE", "Courier New", 8.25F)
            End If

        End If

        'Haube absichern
        If Haube = "C" Then
            'Haube C
            Text1 = "Konstanter Gegendruck zu hoch (Haube C)"
            ' Hood C repeats the O layout with its own flags F10 to F13. Its list differs from O
            ' only inside the calculated back pressure block.
            Text2 = ""
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            UNITRcode = UnitAufbereiten(21, 2, pansprech_BARA, Utility_sdecimal, UNITra, 0)
            Text1 = "   pansprech (Eingabe)"
            Text2 = UNITra
            Text3 = "bara"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            UNITRcode = UnitAufbereiten(21, 2, pgegen_kon_BARA, Utility_sdecimal, UNITra, 0)
            Text1 = "   pgegen_kon (Eingabe)"
            Text2 = UNITra
            Text3 = "bara"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            UNITRcode = UnitAufbereiten(21, 2, v_pgegen_kon_PROZENT * 100, Utility_sdecimal, UNITra, 0)
            Text1 = "   v_pgegen_kon = (pgegen_kon - 1) / (pansprech - 1)"
            Text2 = UNITra
            Text3 = "%"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            UNITRcode = UnitAufbereiten(21, 2, v_pgegen_kon_max_PROZENT * 100, Utility_sdecimal, UNITra, 0)
            Text1 = "   v_pgegen_kon_max"
            Text2 = UNITra
            Text3 = "%"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            ' F10 plays for hood C the part that F06 plays for hood O.
            If VP_SAPI(1).F10 = True Then
                Text1 = "   v_pgegen_kon > v_pgegen_kon_max"
                Text2 = "True"
                Text3 = ""
                AuswertenLVInfoBelegen(Text1, Text2, Text3, 0, "RED", "WHITE", "Courier New", 8.25F)
            Else
                Text1 = "   v_pgegen_kon > v_pgegen_kon_max"
                Text2 = "False"
                Text3 = ""
                AuswertenLVInfoBelegen(Text1, Text2, Text3, 1, "BLACK", "WHITE", "Courier New", 8.25F)
            End If

            Text1 = ""
            Text2 = ""
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            Text1 = "Variabler Gegendruck vorhanden (Haube C)"
            Text2 = ""
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            UNITRcode = UnitAufbereiten(21, 2, pansprech_BARA, Utility_sdecimal, UNITra, 0)
            Text1 = "   pansprech (Eingabe)"
            Text2 = UNITra
            Text3 = "bara"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            UNITRcode = UnitAufbereiten(21, 2, pgegen_var_BARA, Utility_sdecimal, UNITra, 0)
            Text1 = "   pgegen_var (Eingabe)"
            Text2 = UNITra
            Text3 = "bara"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            UNITRcode = UnitAufbereiten(21, 2, v_pgegen_var_PROZENT * 100, Utility_sdecimal, UNITra, 0)
            Text1 = "   v_pgegen_var = (pgegen_var - 1) / (pansprech - 1)"
            Text2 = UNITra
            Text3 = "%"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            UNITRcode = UnitAufbereiten(21, 2, v_pgegen_var_max_PROZENT * 100, Utility_sdecimal, UNITra, 0)
            Text1 = "   v_pgegen_var_max"
            Text2 = UNITra
            Text3 = "%"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            If VP_SAPI(1).F11 = True Then
                Text1 = "   v_pgegen_var > v_pgegen_var_max"
                Text2 = "True"
                Text3 = ""
                AuswertenLVInfoBelegen(Text1, Text2, Text3, 0, "RED", "WHITE", "Courier New", 8.25F)
            Else
                Text1 = "   v_pgegen_var > v_pgegen_var_max"
                Text2 = "False"
                Text3 = ""
                AuswertenLVInfoBelegen(Text1, Text2, Text3, 1, "BLACK", "WHITE", "Courier New", 8.25F)
            End If

            Text1 = ""
            Text2 = ""
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            ' The condition is the same as for hood O: with pgegen_BARA at 1 bara or below and
            ' Zetabekannt not 1, this block and its F12 row are left out.
            If pgegen_BARA > 1 Or Zetabekannt = 1 Then

                Text1 = "Errechneter Gegendruck zu hoch (Haube C)"
                Text2 = ""
                Text3 = ""
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                UNITRcode = UnitAufbereiten(21, 2, pawirk_BARA, Utility_sdecimal, UNITra, 0)
                Text1 = "   pawirk"
                Text2 = UNITra
                Text3 = "bara"
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                UNITRcode = UnitAufbereiten(21, 2, pewirk, Utility_sdecimal, UNITra, 0)
                Text1 = "   pewirk"
                Text2 = UNITra
                Text3 = "bara"
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                ' Only hood C lists pgegen_kon inside this block, because its dv label uses
                ' pgegen_kon in place of 1.
                UNITRcode = UnitAufbereiten(21, 2, pgegen_kon_BARA, Utility_sdecimal, UNITra, 0)
                Text1 = "   pgegen_kon (Eingabe)"
                Text2 = UNITra
                Text3 = "bara"
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                UNITRcode = UnitAufbereiten(21, 2, dv_PROZENT * 100, Utility_sdecimal, UNITra, 0)
                ' For hood C the label subtracts pgegen_kon instead of 1, unlike the same rows for
                ' hoods O and B.
                Text1 = "   dv = (pawirk - pgegen_kon) / (pewirk - 1)"
                ' For the C label, pawirk 4 bara, pgegen_kon 2 bara and pewirk 11 bara give 2 / 10
                ' = 0.2, shown as 20 %.
                Text2 = UNITra
                Text3 = "%"
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                UNITRcode = UnitAufbereiten(21, 2, dv_max_PROZENT * 100, Utility_sdecimal, UNITra, 0)
                Text1 = "   dv_max"
                Text2 = UNITra
                Text3 = "%"
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                If VP_SAPI(1).F12 = True Then
                    Text1 = "   dv > dv_max"
                    Text2 = "True"
                    Text3 = ""
                    AuswertenLVInfoBelegen(Text1, Text2, Text3, 0, "RED", "WHITE", "Courier New", 8.25F)
                Else
                    Text1 = "   dv > dv_max"
                    Text2 = "False"
                    Text3 = ""
                    AuswertenLVInfoBelegen(Text1, Text2, Text3, 1, "BLACK", "WHITE", "Courier New", 8.25F)
                End If

                Text1 = ""
                Text2 = ""
                Text3 = ""
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)
            End If

            Text1 = "Gegendruck zu hoch (Haube C)"
            Text2 = ""
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            UNITRcode = UnitAufbereiten(21, 2, pawirk_BARA, Utility_sdecimal, UNITra, 0)
            Text1 = "   pawirk"
            Text2 = UNITra
            Text3 = "bara"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            ' Hood C's outlet limit is pamax_c, and the row below reports it through F13.
            UNITRcode = UnitAufbereiten(21, 2, pamax_c_BARA, Utility_sdecimal, UNITra, 0)
            Text1 = "   pamax_c"
            Text2 = UNITra
            Text3 = "bara"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            If VP_SAPI(1).F13 = True Then
                Text1 = "   pawirk > pamax_c"
                Text2 = "True"
                Text3 = ""
                AuswertenLVInfoBelegen(Text1, Text2, Text3, 0, "RED", "WHITE", "Courier New", 8.25F)
            Else
                Text1 = "   pawirk > pamax_c"
                Text2 = "False"
                Text3 = ""
                AuswertenLVInfoBelegen(Text1, Text2, Text3, 1, "BLACK", "WHITE", "Courier New", 8.25F)
            End If

        End If

        'Haube absichern
        If Haube = "B" Then
            'Haube B
            Text1 = "Konstanter Gegendruck zu hoch (Haube B)"
            ' Hood B again follows the O layout, with flags F14 to F17 and pamax_b as its outlet
            ' limit.
            Text2 = ""
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            UNITRcode = UnitAufbereiten(21, 2, pansprech_BARA, Utility_sdecimal, UNITra, 0)
            Text1 = "   pansprech (Eingabe)"
            Text2 = UNITra
            Text3 = "bara"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            UNITRcode = UnitAufbereiten(21, 2, pgegen_kon_BARA, Utility_sdecimal, UNITra, 0)
            Text1 = "   pgegen_kon (Eingabe)"
            Text2 = UNITra
            Text3 = "bara"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            UNITRcode = UnitAufbereiten(21, 2, v_pgegen_kon_PROZENT * 100, Utility_sdecimal, UNITra, 0)
            Text1 = "   v_pgegen_kon = (pgegen_kon - 1) / (pansprech - 1)"
            Text2 = UNITra
            Text3 = "%"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            UNITRcode = UnitAufbereiten(21, 2, v_pgegen_kon_max_PROZENT * 100, Utility_sdecimal, UNITra, 0)
            Text1 = "   v_pgegen_kon_max"
            Text2 = UNITra
            Text3 = "%"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            ' F14 does for hood B what F06 and F10 do for hoods O and C.
            If VP_SAPI(1).F14 = True Then
                Text1 = "   v_pgegen_kon > v_pgegen_kon_max"
                Text2 = "True"
                Text3 = ""
                AuswertenLVInfoBelegen(Text1, Text2, Text3, 0, "RED", "WHITE", "Courier New", 8.25F)
            Else
                Text1 = "   v_pgegen_kon > v_pgegen_kon_max"
                Text2 = "False"
                Text3 = ""
                AuswertenLVInfoBelegen(Text1, Text2, Text3, 1, "BLACK", "WHITE", "Courier New", 8.25F)
            End If

            Text1 = ""
            Text2 = ""
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            Text1 = "Variabler Gegendruck vorhanden (Haube B)"
            Text2 = ""
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            UNITRcode = UnitAufbereiten(21, 2, pansprech_BARA, Utility_sdecimal, UNITra, 0)
            Text1 = "   pansprech (Eingabe)"
            Text2 = UNITra
            Text3 = "bara"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            UNITRcode = UnitAufbereiten(21, 2, pgegen_var_BARA, Utility_sdecimal, UNITra, 0)
            Text1 = "   pgegen_var (Eingabe)"
            Text2 = UNITra
            Text3 = "bara"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            UNITRcode = UnitAufbereiten(21, 2, v_pgegen_var_PROZENT * 100, Utility_sdecimal, UNITra, 0)
            Text1 = "   v_pgegen_var = (pgegen_var - 1) / (pansprech - 1)"
            Text2 = UNITra
            Text3 = "%"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            UNITRcode = UnitAufbereiten(21, 2, v_pgegen_var_max_PROZENT * 100, Utility_sdecimal, UNITra, 0)
            Text1 = "   v_pgegen_var_max"
            Text2 = UNITra
            Text3 = "%"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            If VP_SAPI(1).F15 = True Then
                Text1 = "   v_pgegen_var > v_pgegen_var_max"
                Text2 = "True"
                Text3 = ""
                AuswertenLVInfoBelegen(Text1, Text2, Text3, 0, "RED", "WHITE", "Courier New", 8.25F)
            Else
                Text1 = "   v_pgegen_var > v_pgegen_var_max"
                Text2 = "False"
                Text3 = ""
                AuswertenLVInfoBelegen(Text1, Text2, Text3, 1, "BLACK", "WHITE", "Courier New", 8.25F)
            End If

            Text1 = ""
            Text2 = ""
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            ' This uses the same condition as the O and C blocks; when it fails, neither the block
            ' nor its F16 row is written.
            If pgegen_BARA > 1 Or Zetabekannt = 1 Then

                Text1 = "Errechneter Gegendruck zu hoch (Haube B)"
                Text2 = ""
                Text3 = ""
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                UNITRcode = UnitAufbereiten(21, 2, pawirk_BARA, Utility_sdecimal, UNITra, 0)
                Text1 = "   pawirk"
                Text2 = UNITra
                Text3 = "bara"
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                UNITRcode = UnitAufbereiten(21, 2, pewirk, Utility_sdecimal, UNITra, 0)
                Text1 = "   pewirk"
                Text2 = UNITra
                Text3 = "bara"
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                UNITRcode = UnitAufbereiten(21, 2, dv_PROZENT * 100, Utility_sdecimal, UNITra, 0)
                ' Hood B's dv label subtracts 1 in the numerator, like hood O.
                Text1 = "   dv = (pawirk - 1) / (pewirk - 1)"
                Text2 = UNITra
                Text3 = "%"
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                UNITRcode = UnitAufbereiten(21, 2, dv_max_PROZENT * 100, Utility_sdecimal, UNITra, 0)
                Text1 = "   dv_max"
                Text2 = UNITra
                Text3 = "%"
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                If VP_SAPI(1).F16 = True Then
                    Text1 = "   dv > dv_max"
                    Text2 = "True"
                    Text3 = ""
                    AuswertenLVInfoBelegen(Text1, Text2, Text3, 0, "RED", "WHITE", "Courier New", 8.25F)
                Else
                    Text1 = "   dv > dv_max"
                    Text2 = "False"
                    Text3 = ""
                    AuswertenLVInfoBelegen(Text1, Text2, Text3, 1, "BLACK", "WHITE", "Courier New", 8.25F)
                End If

                Text1 = ""
                Text2 = ""
                Text3 = ""
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)
            End If

            Text1 = "Gegendruck zu hoch (Haube B)"
            Text2 = ""
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            UNITRcode = UnitAufbereiten(21, 2, pawirk_BARA, Utility_sdecimal, UNITra, 0)
            Text1 = "   pawirk"
            Text2 = UNITra
            Text3 = "bara"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            UNITRcode = UnitAufbereiten(21, 2, pamax_b_BARA, Utility_sdecimal, UNITra, 0)
            ' For example, pawirk 5 bara with pamax_b 4 bara should come with F17 set.
            Text1 = "   pamax_b"
            Text2 = UNITra
            Text3 = "bara"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            If VP_SAPI(1).F17 = True Then
                Text1 = "   pawirk > pamax_b"
                Text2 = "True"
                Text3 = ""
                AuswertenLVInfoBelegen(Text1, Text2, Text3, 0, "RED", "WHITE", "Courier New", 8.25F)
            Else
                Text1 = "   pawirk > pamax_b"
                Text2 = "False"
                Text3 = ""
                AuswertenLVInfoBelegen(Text1, Text2, Text3, 1, "BLACK", "WHITE", "Courier New", 8.25F)
            End If

        End If

        ' This spacer separates the hood part from the material code list and is written even when
        ' no hood letter matched.
        Text1 = ""
        Text2 = ""
        Text3 = ""
        AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        ' All pmax_ansi_ arrays indexed by i below must hold at least as many entries as
        ' pmax_ansi_matcode.
        Dim ic As Integer = UBound(VP_SAPI(1).pmax_ansi_matcode)
        ' The loop starts at index 0, so slot 0 of the pmax_ansi arrays is listed, unlike VP_SAPI,
        ' whose working entry is slot 1. UBound raises an exception on Nothing, so the record must
        ' carry an allocated pmax_ansi_matcode array.
        For i = 0 To ic

            ' Text2 serves only for the empty test here and is overwritten before the first row is
            ' written.
            Text2 = VP_SAPI(1).pmax_ansi_matcode(i)
            ' The first blank material code ends the list; any codes stored after it are never
            ' shown.
            If Trim(Text2) = "" Then
                ' Exit For leaves only the loop; the summary section after it is still written.
                Exit For
            End If

            ' The heading is written again for every material code, once per loop pass.
            Text1 = "S_PMAX_ANSI ASME B16.5 (Einsetzbare Materialcodes)"
            Text2 = ""
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            Text1 = "   matcode"
            ' The material code is shown untrimmed, while the empty test above trims it.
            Text2 = VP_SAPI(1).pmax_ansi_matcode(i)
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            ' The EINTRITT and AUSTRITT subheadings split each pass into inlet rows and outlet
            ' rows.
            Text1 = "   EINTRITT"
            Text2 = ""
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            ' Class values use format 9 of the same formatting call, not format 2 as the pressures
            ' and temperatures.
            UNITRcode = UnitAufbereiten(21, 9, VP_SAPI(1).pmax_ansi_class_e(i), Utility_sdecimal, UNITra, 0)
            ' class_e here is per material code, indexed by i, unlike the header label, which
            ' shows the record's single class_e.
            Text1 = "      class_e"
            Text2 = UNITra
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            ' pmax_ansi_te_GrdC is not indexed, so every pass shows the same te; only the per-code
            ' arrays change between passes.
            UNITRcode = UnitAufbereiten(21, 2, VP_SAPI(1).pmax_ansi_te_GrdC, Utility_sdecimal, UNITra, 0)
            Text1 = "      te (Eingabe)"
            Text2 = UNITra
            Text3 = "°C"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            UNITRcode = UnitAufbereiten(21, 2, PmaxAnsiTeDesignGrdC, Utility_sdecimal, UNITra, 0)
            ' The exact Single value -3.0E+33 is shown as an empty field; the comparison is exact,
            ' so the marker must be the same Single constant wherever it is set.
            If PmaxAnsiTeDesignGrdC = -MDEF Then
                ' Blanking UNITra after formatting discards the formatted marker, and the row
                ' shows an empty value with its °C unit.
                UNITra = ""
            End If
            Text1 = "      te_design (Eingabe)"
            Text2 = UNITra
            Text3 = "°C"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            ' When iKonTemp is True the temperature row is red and all inlet pressure rows for
            ' this code are skipped.
            Dim iKonTemp As Boolean = VP_SAPI(1).pmax_ansi_iKonTemp_e(i)
            ' temp_e is read per code from the record. Its label names it the larger of te and
            ' te_design, but it is not recomputed here.
            UNITRcode = UnitAufbereiten(21, 2, VP_SAPI(1).pmax_ansi_temp_e_GrdC(i), Utility_sdecimal, UNITra, 0)
            ' No closing bracket is added here, so everything after "[" comes from
            ' pmax_ansi_sKonTempInfo_e.
            Text1 = "      temp_e = Max(te, te_design) [" & VP_SAPI(1).pmax_ansi_sKonTempInfo_e(i)
            Text2 = UNITra
            Text3 = "°C"
            If iKonTemp = True Then
                AuswertenLVInfoBelegen(Text1, Text2, Text3, 0, "RED", "WHITE", "Courier New", 8.25F)
            Else
                ' In the Else branch iKonTemp is False, so this test always passes and the
                ' temperature row is written in black.
                If iKonTemp = False Then
                    AuswertenLVInfoBelegen(Text1, Text2, Text3, 1, "BLACK", "WHITE", "Courier New", 8.25F)
                End If

                ' pberechnen, kept for display only, is listed here next to pe_design so that the
                ' pe row below can be compared with both.
                UNITRcode = UnitAufbereiten(21, 2, pberechnen_BARA, Utility_sdecimal, UNITra, 0)
                Text1 = "      pberechnen (Eingabe)"
                Text2 = UNITra
                Text3 = "bara"
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                UNITRcode = UnitAufbereiten(21, 2, PmaxAnsiPeDesignBara, Utility_sdecimal, UNITra, 0)
                If PmaxAnsiPeDesignBara = -MDEF Then
                    UNITra = ""
                End If
                Text1 = "      pe_design (Eingabe)"
                Text2 = UNITra
                Text3 = "bara"
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                ' pe is read per code from pmax_ansi_pe_bara, not recomputed from the two rows
                ' above.
                UNITRcode = UnitAufbereiten(21, 2, VP_SAPI(1).pmax_ansi_pe_bara(i), Utility_sdecimal, UNITra, 0)
                Text1 = "      pe = Max(pberechnen, pe_design)"
                Text2 = UNITra
                Text3 = "bara"
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                UNITRcode = UnitAufbereiten(21, 2, VP_SAPI(1).pmax_ansi_pzul_e_barg(i), Utility_sdecimal, UNITra, 0)
                ' The text in brackets names the ASME B16.5 entry the inlet rating was read from.
                Text1 = "      pzul_e (" + VP_SAPI(1).pmax_ansi_ASMEB16_5_e(i) + ")"
                Text2 = UNITra
                Text3 = "barg"
                ' Rating rows are drawn in blue with the plain flag -1, which sets them apart from
                ' both value rows and check results.
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLUE", "WHITE", "Courier New", 8.25F)

                ' pmax_ansi_fehler_e holds text per code and is carried through UNITra as a plain
                ' string.
                UNITra = VP_SAPI(1).pmax_ansi_fehler_e(i)
                ' pe is in bara and pzul_e in barg, and the +1 in the label moves the rating onto
                ' the bara scale; e.g. pzul_e 19.6 barg compares against 20.6 bara.
                Text1 = "      pe > pzul_e + 1"
                Text2 = UNITra
                Text3 = ""
                ' The result arrives as text and is compared after Trim and UCase; any value other
                ' than TRUE or FALSE writes no row at all.
                If Trim(UCase(Text2)) = "TRUE" Then
                    AuswertenLVInfoBelegen(Text1, Text2, Text3, 0, "RED", "WHITE", "Courier New", 8.25F)
                End If
                If Trim(UCase(Text2)) = "FALSE" Then
                    AuswertenLVInfoBelegen(Text1, Text2, Text3, 1, "BLACK", "WHITE", "Courier New", 8.25F)
                End If
            End If

            ' The outlet part is listed for every code, even when the inlet temperature row was
            ' red and the inlet pressure rows were skipped.
            Text1 = "   AUSTRITT"
            Text2 = ""
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            ' class_a uses format 9, the same as class_e on the inlet side.
            UNITRcode = UnitAufbereiten(21, 9, VP_SAPI(1).pmax_ansi_class_a(i), Utility_sdecimal, UNITra, 0)
            Text1 = "      class_a"
            Text2 = UNITra
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            ' ta is not indexed either, so every pass repeats the same value; its label states
            ' that it is computed in A_PA.
            UNITRcode = UnitAufbereiten(21, 2, VP_SAPI(1).pmax_ansi_ta_GrdC, Utility_sdecimal, UNITra, 0)
            Text1 = "      ta (Berechnet in A_PA)"
            Text2 = UNITra
            Text3 = "°C"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            UNITRcode = UnitAufbereiten(21, 2, PmaxAnsiTaDesignGrdC, Utility_sdecimal, UNITra, 0)
            If PmaxAnsiTaDesignGrdC = -MDEF Then
                UNITra = ""
            End If
            Text1 = "      ta_design (Eingabe)"
            Text2 = UNITra
            Text3 = "°C"
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            ' The outlet side repeats the inlet pattern: a True iKonTemp gives a red row and skips
            ' the outlet pressure rows.
            iKonTemp = VP_SAPI(1).pmax_ansi_iKonTemp_a(i)
            UNITRcode = UnitAufbereiten(21, 2, VP_SAPI(1).pmax_ansi_temp_a_GrdC(i), Utility_sdecimal, UNITra, 0)
            ' As on the inlet side, the bracket opened here is closed only if
            ' pmax_ansi_sKonTempInfo_a supplies the closing text.
            Text1 = "      temp_a = Max(Ta, ta_design) [" & VP_SAPI(1).pmax_ansi_sKonTempInfo_a(i)
            Text2 = UNITra
            Text3 = "°C"
            If iKonTemp = True Then
                AuswertenLVInfoBelegen(Text1, Text2, Text3, 0, "RED", "WHITE", "Courier New", 8.25F)
            Else
                ' As on the inlet side, this inner test is always True inside the Else branch.
                If iKonTemp = False Then
                    AuswertenLVInfoBelegen(Text1, Text2, Text3, 1, "BLACK", "WHITE", "Courier New", 8.25F)
                End If

                ' The two pawirk rows use single record values rather than per-code arrays, so
                ' they repeat unchanged in each pass.
                UNITRcode = UnitAufbereiten(21, 2, VP_SAPI(1).pmax_ansi_pawirk_vorentspannung_bara, Utility_sdecimal, UNITra, 0)
                Text1 = "      pawirk (ohne Entspannung)"
                Text2 = UNITra
                Text3 = "bara"
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                UNITRcode = UnitAufbereiten(21, 2, VP_SAPI(1).pmax_ansi_pawirk_bara, Utility_sdecimal, UNITra, 0)
                ' UNITra1 only carries the pressure drop percentage into the label text; the row
                ' value stays in UNITra.
                UNITRcode = UnitAufbereiten(21, 2, VP_SAPI(1).pmax_ansi_druckabfall_prozent, Utility_sdecimal, UNITra1, 0)
                ' If UNITra1 holds the text 10, the label reads "pawirk (mit 10 % Entspannung)",
                ' while the value column shows pmax_ansi_pawirk_bara.
                Text1 = "      pawirk (mit " & UNITra1 & " % Entspannung)"
                Text2 = UNITra
                Text3 = "bara"
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                UNITRcode = UnitAufbereiten(21, 2, PmaxAnsiPaDesignBara, Utility_sdecimal, UNITra, 0)
                If PmaxAnsiPaDesignBara = -MDEF Then
                    UNITra = ""
                End If
                Text1 = "      pa_design (Eingabe)"
                Text2 = UNITra
                Text3 = "bara"
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                ' pa is read per code from pmax_ansi_pa_bara and not rebuilt from the pawirk and
                ' pa_design rows above.
                UNITRcode = UnitAufbereiten(21, 2, VP_SAPI(1).pmax_ansi_pa_bara(i), Utility_sdecimal, UNITra, 0)
                Text1 = "      pa = Max(pawirk, pa_design)"
                Text2 = UNITra
                Text3 = "bara"
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                UNITRcode = UnitAufbereiten(21, 2, VP_SAPI(1).pmax_ansi_pzul_a_barg(i), Utility_sdecimal, UNITra, 0)
                Text1 = "      pzul_a (" + VP_SAPI(1).pmax_ansi_ASMEB16_5_a(i) + ")"
                Text2 = UNITra
                Text3 = "barg"
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLUE", "WHITE", "Courier New", 8.25F)

                ' This row shows the rating after the factor, taken from
                ' pmax_ansi_pzul_a_faktor_barg. For example, pzul_a 20 barg with factor 0.9 should
                ' go with 18 barg here.
                UNITRcode = UnitAufbereiten(21, 2, VP_SAPI(1).pmax_ansi_pzul_a_faktor_barg(i), Utility_sdecimal, UNITra, 0)
                ' CStr formats the factor with the current culture, so the decimal separator in
                ' this label follows the system settings.
                Text1 = "      pzul_a = pzul_a * " + CStr(VP_SAPI(1).pmax_ansi_pzul_a_faktor(i)) + " (aus Werkstoff " + VP_SAPI(1).pmax_ansi_DINWstnr_a(i) + ")"
                Text2 = UNITra
                Text3 = "barg"
                AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLUE", "WHITE", "Courier New", 8.25F)

                ' Same TRUE or FALSE text test as on the inlet side; other values write no row.
                UNITra = VP_SAPI(1).pmax_ansi_fehler_a(i)
                ' For example, pa 19 bara against pzul_a 17.5 barg plus 1, that is 18.5 bara,
                ' should arrive as TRUE.
                Text1 = "      pa > pzul_a + 1"
                Text2 = UNITra
                Text3 = ""
                If Trim(UCase(Text2)) = "TRUE" Then
                    AuswertenLVInfoBelegen(Text1, Text2, Text3, 0, "RED", "WHITE", "Courier New", 8.25F)
                End If
                If Trim(UCase(Text2)) = "FALSE" Then
                    AuswertenLVInfoBelegen(Text1, Text2, Text3, 1, "BLACK", "WHITE", "Courier New", 8.25F)
                End If
            End If

            ' This spacer closes each pass and is written even after a pass whose pressure rows
            ' were skipped.
            Text1 = ""
            Text2 = ""
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        Next i

        ' The summary heading comes after the loop and is written even when the first code was
        ' blank and no pass listed anything.
        Text1 = "PMAX_ANSI ASME B16.5 (Einsetzbare Materialcodes)"
        Text2 = ""
        Text3 = ""
        AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        ' Only 0 and 1 produce a row; any other pmax_ansi_fehler value leaves this section with
        ' its heading only.
        If VP_SAPI(1).pmax_ansi_fehler = 0 Then
            Text1 = "Ist ein Materialcode einsetzbar"
            Text2 = "True"
            Text3 = ""
            ' The answer is the inverse of the flag: fehler 0 shows True in black with flag 1, and
            ' fehler 1 shows False in red with flag 0, which keeps red for the case with no usable
            ' code.
            AuswertenLVInfoBelegen(Text1, Text2, Text3, 1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If
        If VP_SAPI(1).pmax_ansi_fehler = 1 Then
            Text1 = "Ist ein Materialcode einsetzbar"
            Text2 = "False"
            Text3 = ""
            AuswertenLVInfoBelegen(Text1, Text2, Text3, 0, "RED", "WHITE", "Courier New", 8.25F)
        End If

        ' This is the last row of the info list; everything after it goes to RTB1.
        Text1 = ""
        Text2 = ""
        Text3 = ""
        AuswertenLVInfoBelegen(Text1, Text2, Text3, -1, "BLACK", "WHITE", "Courier New", 8.25F)


        '-------------------------------------
        '--------- Schweisstext
        '-------------------------------------
        'Absatzüberschrift
        textRtb1 = VP_SAPI(1).VentilBez

        'Doppelte Leerstellen entfernen
        UTILITYStringReplace("   ", " ", textRtb1)
        ' The three-space pass above runs before this two-space pass, and both rewrite textRtb1 in
        ' place. The result becomes the heading in RTB1.
        UTILITYStringReplace("  ", " ", textRtb1)

        'Schrift konfigurieren
        RTB1.ReadOnly = False
        ' RTB1 is unlocked here and locked again as the last step of the method, and all of its
        ' text is inserted in between.
        RTB1.SelectionColor = Drawing.Color.Black
        ' SelectionColor and SelectionFont set the format for text inserted through SelectedText
        ' at the current selection. This method does not clear RTB1, so its text is added where
        ' the selection stands.
        RTB1.SelectionFont = New Font("Arial", 16)

        'Absatzüberschrift einfügen
        RTB1.SelectedText = textRtb1 + vbCr


        '-------------------------------------------------
        'weiterer Text einfügen (Hauben O, C, B)
        '-------------------------------------------------

        textRtb1 = UCase(Trim(VP_SAPI(1).Haube))
        ' For any letter other than O, C or B only the letter itself remains in textRtb1.
        If textRtb1 = "O" Then
            ' This text uses the record's own Haube field, not the argument. The letter stays at
            ' the start, and the dialog text is appended after it.
            textRtb1 &= MDIALOG(8, 93)
        End If
        If textRtb1 = "C" Then
            textRtb1 &= MDIALOG(8, 94)
        End If
        If textRtb1 = "B" Then
            textRtb1 &= MDIALOG(8, 95)
        End If

        'Normaler Text 
        RTB1.SelectionFont = New Font("Courier New", 10)
        ' The line is the dialog prefix MDIALOG(8, 96) followed by the hood text built above.
        RTB1.SelectedText = MDIALOG(8, 96) + textRtb1 + vbCr


        '-------------------------------------
        'Ventildaten: Ds, Klasse und Nennweiten einfügen
        '-------------------------------------
        'Ds und Klasse
        textRtb1 = UCase(Trim(VP_SAPI(1).ds)) + MDIALOG(8, 92) + CStr(VP_SAPI(1).class_e)
        ' ds is trimmed and upper-cased, then joined to class_e by a dialog text. class_e goes
        ' through CStr, so its number format follows the current culture.
        RTB1.SelectionFont = New Font("Courier New", 10)
        RTB1.SelectedText = MDIALOG(8, 97) + textRtb1 + vbCr

        'Dn eintrittsseitig
        textRtb1 = VP_SAPI(1).dn_e_zoll + " " + MDIALOG(8, 41)
        ' The font is set again before each line, so each line is written in Courier New 10
        ' whatever selection format was in place before.
        RTB1.SelectionFont = New Font("Courier New", 10)
        RTB1.SelectedText = MDIALOG(8, 98) + textRtb1 + vbCr

        'Dn austrittsseitig
        textRtb1 = VP_SAPI(1).dn_a_zoll + " " + MDIALOG(8, 42)
        RTB1.SelectionFont = New Font("Courier New", 10)
        RTB1.SelectedText = MDIALOG(8, 99) + textRtb1 + vbCr

        'Ventilausführung
        If VP_SAPI(1).stellring = "*" Then
            ' The stellring test is exact: "*", "L" and a single space each select a text, while
            ' an empty string, a lower-case l or two spaces fall to the Else and give an empty
            ' line.
            textRtb1 = MDIALOG(8, 43)
        ElseIf VP_SAPI(1).stellring = "L" Then
            textRtb1 = MDIALOG(8, 45)
        ElseIf VP_SAPI(1).stellring = " " Then
            textRtb1 = MDIALOG(8, 44)
        Else
            textRtb1 = ""
        End If
        RTB1.SelectionFont = New Font("Courier New", 10)
        ' The line break is written even when textRtb1 is empty, so RTB1 gets a line for the valve
        ' design in every case.
        RTB1.SelectedText = textRtb1 + vbCr


        'Leerzeile in RTB1 einfügen
        RTB1.SelectedText = vbCr

        ' Farbe is never changed from black below, so all warning texts are written in black.
        Dim Farbe As Color
        'Standard-Farbe ist Schwarz
        Farbe = Color.Black

        If VP_SAPI(1).F01 = True Then
            ' F01's dialog text is written as it stands, with no placeholders filled.
            textRtb1 = BDIALOG(100)
            ' The path is a plain string concatenation, so Utility_Lokal_Babsy32TempDir must
            ' already end in a path separator.
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + Bild)
            ' The colour is set after the image is inserted, so the text that follows it uses
            ' Farbe.
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = textRtb1 & vbCr
        End If

        ' Warning blocks are written in this fixed order, each one an image followed by its text;
        ' the order is the order seen in RTB1.
        If VP_SAPI(1).F02 = True Then

            'Numerische Anpassung pansprech - pansprech_min
            UNITGruppe = 1
            ' UNITGruppe, UNITEinheitNeu and UNITEinheit are shared variables. Each block sets
            ' them again before converting, so values left by an earlier block cannot leak into
            ' this one.
            UNITEinheitNeu = 1
            UNITEinheit = 2
            UNITWert = pansprech_BARA
            ' Each pressure goes through two steps: it is converted into UNITErgebnis, and
            ' UNITErgebnis is then formatted into UNITra.
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            ' The unit name is fetched once and appended to both values, because both are
            ' converted with the same settings.
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            text2plus = UNITra + " " + UNITText
            UNITWert = pansprech_min_BARA
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            text3plus = UNITra + " " + UNITText
            ' BDIALOG(101) carries the placeholders, and each of the two replacements below
            ' rewrites textRtb1 in place.
            textRtb1 = BDIALOG(101)
            ' In the dialog text, "#" stands for the actual value and "~" for the limit.
            UTILITYStringReplace("#", text2plus, textRtb1)
            UTILITYStringReplace("~", text3plus, textRtb1)
            ' Every warning block inserts the same image file Bild ahead of its text.
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + Bild)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = textRtb1 & vbCr
        End If

        If VP_SAPI(1).F03 = True Then

            'Numerische Anpassung pansprech - pemax
            UNITGruppe = 1
            ' The F03 block converts the same way as F02, with pemax as the second value in place
            ' of pansprech_min.
            UNITEinheitNeu = 1
            UNITEinheit = 2
            UNITWert = pansprech_BARA
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            text2plus = UNITra + " " + UNITText
            UNITWert = pemax_BARA
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            text3plus = UNITra + " " + UNITText

            ' UNITErgebnis still holds the converted pemax because it was converted last; swapping
            ' the two conversions would make this test check pansprech instead.
            If UNITErgebnis > 0 Then
                textRtb1 = BDIALOG(102)
                UTILITYStringReplace("#", text2plus, textRtb1)
                UTILITYStringReplace("~", text3plus, textRtb1)
            Else
                ' The alternative text has no placeholders, so no values are put into it.
                textRtb1 = BDIALOG(117)
                'kein Ersatz
            End If
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + Bild)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = textRtb1 & vbCr
        End If

        If VP_SAPI(1).F04 = True Then
            ' The F04 and F05 texts carry no values; only the fixed dialog text and the image are
            ' written.
            textRtb1 = BDIALOG(106)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + Bild)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = textRtb1 & vbCr
        End If

        If VP_SAPI(1).F05 = True Then
            textRtb1 = BDIALOG(107)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + Bild)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = textRtb1 & vbCr
        End If

        ' The hood flags are tested here without checking Haube, so which of F06 to F17 appear
        ' depends only on the flags the record carries.
        If VP_SAPI(1).F06 = True Then
            textRtb1 = BDIALOG(108)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + Bild)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = textRtb1 & vbCr
        End If
        If VP_SAPI(1).F07 = True Then
            ' The F07 and F11 texts, for variable back pressure, carry no values.
            textRtb1 = BDIALOG(111)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + Bild)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = textRtb1 & vbCr
        End If

        ' Percent values are only formatted, not converted, because they carry no pressure unit.
        If VP_SAPI(1).F08 = True Then
            'Numerische Anpassung dv - dv_max
            UNITGruppe = 21
            ' For example, dv 0.12 with dv_max 0.1 puts the texts for 12 % and 10 % into the
            ' warning.
            UNITEinheitNeu = 2
            UNITWert = dv_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            text2plus = UNITra + " %"
            UNITWert = dv_max_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            text3plus = UNITra + " %"
            ' BDIALOG(114) receives dv in "#" and dv_max in "~".
            textRtb1 = BDIALOG(114)
            UTILITYStringReplace("#", text2plus, textRtb1)
            UTILITYStringReplace("~", text3plus, textRtb1)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + Bild)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = textRtb1 & vbCr
        End If

        If VP_SAPI(1).F09 = True Then
            'Numerische Anpassung pawirk - pamax_c
            UNITGruppe = 1
            ' F09 uses the same pressure conversion as F02 and F03, applied to pawirk and pamax_c.
            UNITEinheitNeu = 1
            UNITEinheit = 2
            UNITWert = pawirk_BARA
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            text2plus = UNITra + " " + UNITText
            UNITWert = pamax_c_BARA
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            text3plus = UNITra + " " + UNITText

            ' As for F03, this tests the converted limit, here pamax_c, because it was the last
            ' value converted.
            If UNITErgebnis > 0 Then
                textRtb1 = BDIALOG(103)
                UTILITYStringReplace("#", text2plus, textRtb1)
                UTILITYStringReplace("~", text3plus, textRtb1)
            Else
                textRtb1 = BDIALOG(118)
                'kein Ersatz
            End If
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + Bild)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = textRtb1 & vbCr
        End If

        If VP_SAPI(1).F10 = True Then
            'Numerische Anpassung v_pgegen_kon - v_pgegen_kon_max
            UNITGruppe = 21
            ' For example, v_pgegen_kon 0.12 with v_pgegen_kon_max 0.1 puts 12 % and 10 % into the
            ' text.
            UNITEinheitNeu = 2
            UNITWert = v_pgegen_kon_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            text2plus = UNITra + " %"
            UNITWert = v_pgegen_kon_max_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            text3plus = UNITra + " %"
            textRtb1 = BDIALOG(109)
            UTILITYStringReplace("#", text2plus, textRtb1)
            UTILITYStringReplace("~", text3plus, textRtb1)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + Bild)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = textRtb1 & vbCr
        End If

        If VP_SAPI(1).F11 = True Then
            ' The F11 text is written without values, like F07.
            textRtb1 = BDIALOG(112)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + Bild)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = textRtb1 & vbCr
        End If

        If VP_SAPI(1).F12 = True Then
            'Numerische Anpassung dv - dv_max
            UNITGruppe = 21
            ' F12 builds the same dv texts as F08 but uses its own dialog text.
            UNITEinheitNeu = 2
            UNITWert = dv_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            text2plus = UNITra + " %"
            UNITWert = dv_max_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            text3plus = UNITra + " %"
            textRtb1 = BDIALOG(115)
            UTILITYStringReplace("#", text2plus, textRtb1)
            UTILITYStringReplace("~", text3plus, textRtb1)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + Bild)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = textRtb1 & vbCr
        End If

        If VP_SAPI(1).F13 = True Then
            'Numerische Anpassung pawirk - pamax_c
            UNITGruppe = 1
            ' F13 repeats the F09 conversion, with its own dialog texts for both outcomes.
            UNITEinheitNeu = 1
            UNITEinheit = 2
            UNITWert = pawirk_BARA
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            text2plus = UNITra + " " + UNITText
            UNITWert = pamax_c_BARA
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            text3plus = UNITra + " " + UNITText

            ' Tests the converted pamax_c, the last value converted.
            If UNITErgebnis > 0 Then
                textRtb1 = BDIALOG(104)
                UTILITYStringReplace("#", text2plus, textRtb1)
                UTILITYStringReplace("~", text3plus, textRtb1)
            Else
                textRtb1 = BDIALOG(119)
                'kein Ersatz
            End If
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + Bild)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = textRtb1 & vbCr
        End If


        If VP_SAPI(1).F14 = True Then
            'Numerische Anpassung v_pgegen_kon - v_pgegen_kon_max
            UNITGruppe = 21
            ' F14 repeats the F10 percentages with its own dialog text.
            UNITEinheitNeu = 2
            UNITWert = v_pgegen_kon_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            text2plus = UNITra + " %"
            UNITWert = v_pgegen_kon_max_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            text3plus = UNITra + " %"
            textRtb1 = BDIALOG(110)
            UTILITYStringReplace("#", text2plus, textRtb1)
            UTILITYStringReplace("~", text3plus, textRtb1)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + Bild)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = textRtb1 & vbCr
        End If

        If VP_SAPI(1).F15 = True Then
            'Numerische Anpassung v_pgegen_var - v_pgegen_var_max
            UNITGruppe = 21
            ' For example, v_pgegen_var 0.25 with a maximum of 0.2 gives 25 % and 20 %.
            UNITEinheitNeu = 2
            UNITWert = v_pgegen_var_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            text2plus = UNITra + " %"
            UNITWert = v_pgegen_var_max_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            text3plus = UNITra + " %"
            textRtb1 = BDIALOG(113)
            UTILITYStringReplace("#", text2plus, textRtb1)
            UTILITYStringReplace("~", text3plus, textRtb1)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + Bild)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = textRtb1 & vbCr
        End If

        If VP_SAPI(1).F16 = True Then
            'Numerische Anpassung dv - dv_max
            UNITGruppe = 21
            ' F16 repeats the dv texts of F08 and F12 with its own dialog.
            UNITEinheitNeu = 2
            UNITWert = dv_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            text2plus = UNITra + " %"
            UNITWert = dv_max_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            text3plus = UNITra + " %"
            textRtb1 = BDIALOG(116)
            UTILITYStringReplace("#", text2plus, textRtb1)
            UTILITYStringReplace("~", text3plus, textRtb1)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + Bild)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = textRtb1 & vbCr
        End If

        If VP_SAPI(1).F17 = True Then
            'Numerische Anpassung pawirk - pamax_b
            UNITGruppe = 1
            ' F17 converts pawirk and pamax_b the same way as F09 and F13 convert pawirk and
            ' pamax_c.
            UNITEinheitNeu = 1
            UNITEinheit = 2
            UNITWert = pawirk_BARA
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            text2plus = UNITra + " " + UNITText
            UNITWert = pamax_b_BARA
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            text3plus = UNITra + " " + UNITText

            ' Tests the converted pamax_b, the last value converted.
            If UNITErgebnis > 0 Then
                textRtb1 = BDIALOG(105)
                UTILITYStringReplace("#", text2plus, textRtb1)
                UTILITYStringReplace("~", text3plus, textRtb1)
            Else
                textRtb1 = BDIALOG(120)
                'kein Ersatz
            End If
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + Bild)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = textRtb1 & vbCr
        End If

        ' F18, F19, F27 and F01 have no row in the info list; they show up only as texts in RTB1.
        If VP_SAPI(1).F18 = True Then
            ' The F18 and F19 texts carry no values.
            textRtb1 = BDIALOG(99)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + Bild)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = textRtb1 & vbCr
        End If

        If VP_SAPI(1).F19 = True Then
            textRtb1 = BDIALOG(98)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + Bild)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = textRtb1 & vbCr
        End If

        If VP_SAPI(1).F20 = True Then
            'Numerische Anpassung pv_e_prozent
            UNITGruppe = 21
            UNITEinheitNeu = 2
            ' pv_e_prozent is used as stored, without the factor 100. Its limit comes from
            ' Global_DruckverlustAmEintritt, the same value shown in the label of the F20 row.
            UNITWert = pv_e_prozent
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            text2plus = UNITra + " %"
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, Global_DruckverlustAmEintritt, Utility_sdecimal, UNITra, 0)
            text3plus = UNITra + " %"
            textRtb1 = BDIALOG(97)

            UTILITYStringReplace("#", text2plus, textRtb1)
            UTILITYStringReplace("~", text3plus, textRtb1)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + Bild)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = textRtb1 & vbCr
        End If

        If VP_SAPI(1).F27 = True Then
            ' F27 is the last warning written, and its text carries no values.
            textRtb1 = BDIALOG(96)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + Bild)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = textRtb1 & vbCr
        End If

        ' Locking RTB1 again ends the write phase that began when ReadOnly was cleared; all
        ' inserts above ran while it was editable.
        RTB1.ReadOnly = True

    End Sub

End Class
