' Builds the detailed evaluation view for one SM valve candidate chosen by hood letter and
' position. The candidate record is placed in the working slot VP_SM(1), and its values fill the
' labels in PanelInfo. Most inputs, limits and check results then become rows in LVInfo through
' AuswertenLVInfoBelegen, with numbers formatted by UnitAufbereiten. Next come per-material rows
' for the API or DIN table, picked from the first three characters of the record's Norm. Last,
' RTB1 gets a short summary plus one bitmap and message for each flag set to -1, using the
' MarkerCSV returned by AuswertenMarkerSM.
Partial Public Class sdaten7
    Inherits Form


    ''' <summary>
    ''' Haube selects the source array, VP_SM_C for "C" or VP_SM_B for "B", matched without regard
    ''' to case. pos is the index into that array. The method returns nothing. Its results are the
    ''' cleared and refilled panel labels, a freshly built LVInfo list, and text inserted into RTB1.
    ''' The order is fixed: the record is copied into VP_SM(1) first, the labels are set,
    ''' AuswertenMarkerSM runs, then the list sections, and finally the protocol. The later parts
    ''' read from VP_SM(1) and from locals captured earlier.
    ''' </summary>
    Private Sub AuswertenSM(ByVal Haube As String, ByVal pos As Integer)


        ' Loop variable for the PanelInfo sweep below. It is typed as Control so that any child
        ' can be enumerated before the Label test.
        Dim Ctrl As Control

        '------------------------
        Dim FehlerID As Integer

        ' Reused for three jobs. First it holds the status text read after AuswertenMarkerSM. Then
        ' it holds each line of protocol text written to RTB1, including the inch-size lookups.
        ' Each protocol block sets it again before use, so no earlier value leaks into a later
        ' block.
        Dim Meldung As String = ""
        ' Only used by the inch-size lookups near the end. There it holds the part of a dialog
        ' entry that starts at its first "|".
        Dim ResWert As String = ""
        ' Masseinheit1 and Masseinheit2 are the value column and the unit column handed to
        ' AuswertenLVInfoBelegen. In the protocol part they become scratch strings for the two
        ' numbers put into message templates.
        Dim Masseinheit1 As String = ""
        Dim Masseinheit2 As String = ""

        ' Caption column for each LVInfo row. Leading spaces indent a row under its section
        ' header. An empty caption together with empty values gives a spacer row.
        Dim BB As String = ""
        ' Read after AuswertenMarkerSM. Every protocol bitmap below is loaded from
        ' Utility_Lokal_Babsy32TempDir joined with this value, so all flagged messages share one
        ' image.
        Dim MarkerCSV As String = ""
        '-------------------------------

        '-------------------------------
        Dim iAlpha As Integer
        '-------------------------------

        VP_SM(1).Initialize()

        ' The list is rebuilt from scratch on each call. Every AuswertenLVInfoBelegen call below
        ' only appends, so without this clear, rows from the previously shown valve would stay
        ' above the new ones.
        LVInfo.Items.Clear()

        'Controls im Panel PanelInfo löschen
        For Each Ctrl In PanelInfo.Controls
            ' Only Label children of PanelInfo are blanked, and only direct children. Labels
            ' inside nested containers keep their text. Other control types are not touched.
            If TypeOf Ctrl Is Label Then
                Ctrl.Text = ""
            End If
        Next Ctrl


        ' Haube is ByVal, so uppercasing here does not change the caller's string. It lets "c" and
        ' "b" select the same arrays as "C" and "B". A Haube other than C or B leaves VP_SM(1) as
        ' it stood after Initialize, and every label and row then shows those values.
        Haube = Haube.ToUpper

        ' pos must be a valid index into VP_SM_C. Everything below reads VP_SM(1), so this
        ' assignment decides which valve the whole view describes.
        If Haube = "C" Then
            VP_SM(1) = VP_SM_C(pos)
            LabelVentilOptimal.Text = CStr(VP_SM_C(1).Optimal)
        End If

        ' Same as the C branch, but with VP_SM_B. A Haube that is neither letter matches neither
        ' branch.
        If Haube = "B" Then
            VP_SM(1) = VP_SM_B(pos)
            LabelVentilOptimal.Text = CStr(VP_SM_B(1).Optimal)
        End If

        ' Fields that have no value for this series are blanked explicitly. The panel sweep above
        ' already emptied them, so this only keeps the full set of labels visible here.
        LabelVentilSchweissende.Text = ""
        ' The internal series label is the literal "SM" followed by the record's Norm. A Norm that
        ' begins with API or DIN therefore shows as "SMAPI…" or "SMDIN…".
        LabelVentilSerieIntern.Text = "SM" & VP_SM(1).Norm
        LabelVentilBez.Text = VP_SM(1).VentilBez

        ' Numeric nominal sizes go through CStr. The inch sizes on the next lines are already
        ' strings. The same inch strings are looked up later in the protocol part.
        LabelVentilDNE.Text = CStr(VP_SM(1).dn_e)
        LabelVentilDNA.Text = CStr(VP_SM(1).dn_a)
        LabelVentilDNEzoll.Text = VP_SM(1).dn_e_zoll
        LabelVentilDNAzoll.Text = VP_SM(1).dn_a_zoll

        LabelVentilBaureihe.Text = ""
        LabelVentilDS.Text = VP_SM(1).ds
        LabelVentilDSa.Text = ""
        LabelVentilSKB.Text = VP_SM(1).skb
        LabelVentilHaube.Text = Haube
        LabelVentilAusfuehrung.Text = ""
        LabelVentilPos.Text = CStr(pos)

        ' class_e and class_a are shown here as plain CStr values. The material loops further down
        ' format their per-material class values through UnitAufbereiten with group 9 instead.
        LabelVentilClass_E.Text = CStr(VP_SM(1).class_e)
        LabelVentilClass_A.Text = CStr(VP_SM(1).class_a)

        LabelVentilStellring.Text = ""

        LabelVentilSerie.Text = VP_SM(1).serie
        LabelVentilMenge.Text = CStr(VP_SM(1).Stueck)
        LabelVentilMatCode.Text = VP_SM(1).MatCode
        LabelVentilMatcodeEinsetzbar.Text = VP_SM(1).MatcodeEinsetzbar
        LabelVentiliwahl.Text = CStr(VP_SM(1).iwahl)
        LabelVentilifeld.Text = CStr(VP_SM(1).ifeld)
        LabelAlpha_fluess_ist.Text = CStr(VP_SM(1).alpha_fluess_ist)
        LabelAlpha_gas_ist.Text = CStr(VP_SM(1).alpha_gas_ist)
        LabelSortiment.Text = CStr(VP_SM(1).iSortiment)
        LabelRegelwerk.Text = VP_SM(1).regelwerk
        ' Passes the record's passt value with this method's name as context. Meldung, read two
        ' lines below, becomes the status label. MarkerCSV is reused for every bitmap in the
        ' protocol part. FehlerID is passed in but not read afterwards here.
        AuswertenMarkerSM(VP_SM(1).passt, "AuswertenSM", FehlerID, Meldung, MarkerCSV)
        ' LabelVentilStatus shows the text from AuswertenMarkerSM, while LabelVentilStatus1 shows
        ' the raw passt value next to it.
        LabelVentilStatus.Text = Meldung
        LabelVentilStatus1.Text = VP_SM(1).passt

        ' Takes the first three characters of Norm, trims them and uppercases them. For example,
        ' "din 1092" gives "DIN" and "API526" gives "API". Only "API" and "DIN" select the design
        ' values and material sections below. Any other prefix skips both.
        Dim Code As String = UCase(Trim(Mid(VP_SM(1).Norm, 1, 3)))

        '------------------------------------------------------------------------------
        '--------------- Anfang [SM_PMAX]                 -----(Ansprech- und Gegendrücke)
        '------------------------------------------------------------------------------
        Dim pansprech_BARA As Single = VP_SM(1).pansprech_BARA
        ' Values copied from VP_SM(1) into locals used by both the list and the protocol parts.
        ' Because they are read once here, later changes to VP_SM(1) would not reach either part.
        Dim pberechnen_BARA As Single = VP_SM(1).pberechnen_BARA
        Dim peigengegendruck_BARA As Single = VP_SM(1).peigengegendruck_BARA
        Dim pansprech_min_BARA As Single = VP_SM(1).pansprech_min_BARA
        Dim pemax_BARA As Single = VP_SM(1).pemax_BARA
        Dim pgegen_BARA As Single = VP_SM(1).pgegen_BARA
        Dim pgegen_kon_BARA As Single = VP_SM(1).pgegen_kon_BARA
        Dim pgegen_var_BARA As Single = VP_SM(1).pgegen_var_BARA
        Dim v_pgegen_kon_PROZENT As Single = VP_SM(1).v_pgegen_kon_PROZENT
        Dim v_pgegen_var_PROZENT As Single = VP_SM(1).v_pgegen_var_PROZENT
        Dim v_pgegen_kon_max_PROZENT As Single = VP_SM(1).v_pgegen_kon_max_PROZENT
        Dim v_pgegen_var_max_PROZENT As Single = VP_SM(1).v_pgegen_var_max_PROZENT
        Dim pawirk_BARA As Single = VP_SM(1).pawirk_BARA
        Dim pamax_c_BARA As Single = VP_SM(1).pamax_c_BARA
        Dim pamax_b_BARA As Single = VP_SM(1).pamax_b_BARA
        Dim dv_PROZENT As Single = VP_SM(1).dv_PROZENT
        Dim dv_max_PROZENT As Single = VP_SM(1).dv_max_PROZENT
        Dim te_grdK As Single = VP_SM(1).te_grdK
        Dim te_min_grdK As Single = VP_SM(1).te_min_grdK
        Dim te_max_grdK As Single = VP_SM(1).te_max_grdK
        ' The four design values stay 0, the Single default, when Code is neither API nor DIN.
        ' They are displayed only inside the API or DIN material sections, so the 0 is never
        ' shown.
        Dim pmax_te_design_GrdC As Single
        Dim pmax_ta_design_GrdC As Single
        Dim pmax_pe_design_bara As Single
        Dim pmax_pa_design_bara As Single
        ' API records take the ansi design fields and DIN records take the din fields. Both sets
        ' are later compared with -MDEF to decide whether a design value is shown or left blank.
        If Code = "API" Then
            pmax_te_design_GrdC = VP_SM(1).pmax_ansi_te_design_GrdC
            pmax_ta_design_GrdC = VP_SM(1).pmax_ansi_ta_design_GrdC
            pmax_pe_design_bara = VP_SM(1).pmax_ansi_pe_design_bara
            pmax_pa_design_bara = VP_SM(1).pmax_ansi_pa_design_bara
        ElseIf Code = "DIN" Then
            pmax_te_design_GrdC = VP_SM(1).pmax_din_te_design_GrdC
            pmax_ta_design_GrdC = VP_SM(1).pmax_din_ta_design_GrdC
            pmax_pe_design_bara = VP_SM(1).pmax_din_pe_design_bara
            pmax_pa_design_bara = VP_SM(1).pmax_din_pa_design_bara
        End If
        Dim pv_e_PROZENT As Single = VP_SM(1).pv_e_PROZENT
        Dim pv_e_BAR As Single = VP_SM(1).pv_e_BAR
        Dim pewirk_BARA As Single = VP_SM(1).pewirk_BARA
        Dim pansprechwirk_BARA As Single = VP_SM(1).pansprechwirk_BARA
        Dim iZetaBekannt As Integer = VP_SM(1).ZetaBekannt




        '-------------------------------------------------------------------

        BB = "SM_PMAX" & " " & "(Ansprech- und Gegendrücke)"
        Masseinheit1 = ""
        Masseinheit2 = ""
        ' Section header row with no value or unit. Header, spacer and plain value rows pass -1
        ' with black text. The flag rows below pass 0 with red text or 1 with black text.
        AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        '------------------- te_GrdC [DIN]
        If Code = "DIN" Then
            ' Converts Kelvin to Celsius. For example, 373.15 K gives 100 °C. This row appears
            ' only for DIN records. API records get the Fahrenheit row below instead.
            Dim te_GrdC_1 As Single = te_grdK - 273.15
            UNITRcode = UnitAufbereiten(21, 2, te_GrdC_1, Utility_sdecimal, UNITra, 0)
            BB = "   te (Eingabe)"
            Masseinheit1 = UNITra
            Masseinheit2 = "°C"
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If

        '------------------- te_GrdC [API]
        If Code = "API" Then
            ' For API records the same input is shown in Fahrenheit, even though the variable name
            ' says GrdC. For example, 373.15 K gives (100 × 1.8) + 32 = 212 °F. UnitAufbereiten
            ' then formats this number into UNITra.
            Dim te_GrdC_1 As Single = (te_grdK - 273.15) * 1.8 + 32
            UNITRcode = UnitAufbereiten(21, 2, te_GrdC_1, Utility_sdecimal, UNITra, 0)
            BB = "   te (Eingabe)"
            Masseinheit1 = UNITra
            Masseinheit2 = "°F"
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If

        '------------------- pAnsprech_BARA
        UNITRcode = UnitAufbereiten(21, 2, pansprech_BARA, Utility_sdecimal, UNITra, 0)
        ' Each numeric row follows the same pattern. UnitAufbereiten formats the value into UNITra
        ' with group 21 and precision setting 2. The caption goes into BB, and UNITra is copied
        ' into the value column before the row is appended.
        BB = "   pansprech (Eingabe)"
        Masseinheit1 = UNITra
        Masseinheit2 = "bara"
        AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        '------------------- pansprech_Min
        UNITRcode = UnitAufbereiten(21, 2, pansprech_min_BARA, Utility_sdecimal, UNITra, 0)
        BB = "   pansprech_min"
        Masseinheit1 = UNITra
        Masseinheit2 = "bara"
        AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        '------------------- pEMax
        UNITRcode = UnitAufbereiten(21, 2, pemax_BARA, Utility_sdecimal, UNITra, 0)
        BB = "   pemax"
        Masseinheit1 = UNITra
        Masseinheit2 = "bara"
        AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)



        '------------------- F02 Trueana
        If VP_SM(1).F02 = -1 Then
            ' When flag F02 is -1, the row for the condition "pansprech < pansprech_min" reads
            ' "True" in red. Any other value reads "False" in black. The same flag decides later
            ' whether a protocol message is written for this check.
            BB = "   pansprech < pansprech_min"
            Masseinheit1 = "True"
            Masseinheit2 = ""
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 0, "RED", "WHITE", "Courier New", 8.25F)
        Else
            BB = "   pansprech < pansprech_min"
            Masseinheit1 = "False"
            Masseinheit2 = ""
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If

        '------------------- F03 Trueana
        If VP_SM(1).F03 = -1 Then
            BB = "   pansprech > pemax"
            Masseinheit1 = "True"
            Masseinheit2 = ""
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 0, "RED", "WHITE", "Courier New", 8.25F)
        Else
            BB = "   pansprech > pemax"
            Masseinheit1 = "False"
            Masseinheit2 = ""
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If

        '------------------- pmax_matcode
        UNITra = Trim(VP_SM(1).pmax_matcode)
        ' An empty or blank pmax_matcode still gets a row, but in red with an empty value. This
        ' marks that no temperature-based material code was recorded. A non-blank code is shown in
        ' black.
        If UNITra = "" Then
            BB = "   mat_code (Temperatur abhängig gewählt)"
            Masseinheit1 = UNITra
            Masseinheit2 = ""
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 0, "RED", "WHITE", "Courier New", 8.25F)
        Else
            BB = "   mat_code (Temperatur abhängig gewählt)"
            Masseinheit1 = UNITra
            Masseinheit2 = ""
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If

        '------------------- Leer
        BB = ""
        Masseinheit1 = ""
        Masseinheit2 = ""
        ' Spacer row, built from an empty caption, value and unit, that separates sections in
        ' LVInfo.
        AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        '------------------- TemperaturBereich
        BB = "VENTIL" & " " & "(min. und max. Temperaturen)"
        Masseinheit1 = ""
        Masseinheit2 = ""
        AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        '------------------- te_GrdC
        Dim te_GrdC_0 As Single = te_grdK - 273.15
        UNITRcode = UnitAufbereiten(21, 2, te_GrdC_0, Utility_sdecimal, UNITra, 0)
        BB = "   te (Eingabe)"
        Masseinheit1 = UNITra
        Masseinheit2 = "°C"
        ' The input temperature row turns red if either F21 or F22 is -1. The protocol part writes
        ' separate messages for each of these two flags.
        If VP_SM(1).F21 = -1 Or VP_SM(1).F22 = -1 Then
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 0, "RED", "WHITE", "Courier New", 8.25F)
        Else
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If

        '------------------- tEminGrdC
        Dim temin_GrdC As Single = te_min_grdK - 273.15
        UNITRcode = UnitAufbereiten(21, 2, temin_GrdC, Utility_sdecimal, UNITra, 0)
        BB = "   te_min"
        Masseinheit1 = UNITra
        Masseinheit2 = "°C"
        AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        '------------------- tEmaxGrdC
        Dim temax_GrdC As Single = te_max_grdK - 273.15
        UNITRcode = UnitAufbereiten(21, 2, temax_GrdC, Utility_sdecimal, UNITra, 0)
        BB = "   te_max"
        Masseinheit1 = UNITra
        Masseinheit2 = "°C"
        AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        '------------------- Leer
        BB = ""
        Masseinheit1 = ""
        Masseinheit2 = ""
        AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        BB = "Rohrleitungswiderstände"
        Masseinheit1 = "Bekannt : "
        ' The value column becomes "Bekannt : True" for 1 and "Bekannt : False" for 0. Any other
        ' value leaves just "Bekannt : ". The same iZetaBekannt value also opens the calculated
        ' back-pressure blocks further down.
        If iZetaBekannt = 0 Then Masseinheit1 += "False"
        If iZetaBekannt = 1 Then Masseinheit1 += "True"
        Masseinheit2 = ""
        AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        '------------------- dn_e
        UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).dn_e, Utility_sdecimal, UNITra, 0)
        BB = "   dn_e"
        Masseinheit1 = UNITra
        Masseinheit2 = "mm"
        AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        '------------------- drohr_e

        UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).drohr_e, Utility_sdecimal, UNITra, 0)
        BB = "   drohr_e"
        Masseinheit1 = UNITra
        Masseinheit2 = "mm"
        AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)


        '------------------- F04 Trueana
        If VP_SM(1).F04 = -1 Then
            ' The F04 row names the comparison of drohr_e with 0.9 × dn_e. With dn_e = 50 mm the
            ' caption's limit is 45 mm. The row only shows the stored flag, not a comparison made
            ' here.
            BB = "   drohr_e < (0.9 * dn_e)"
            Masseinheit1 = "True"
            Masseinheit2 = ""
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 0, "RED", "WHITE", "Courier New", 8.25F)
        Else
            BB = "   drohr_e < (0.9 * dn_e)"
            Masseinheit1 = "False"
            Masseinheit2 = ""
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If

        '------------------- Leer
        BB = ""
        Masseinheit1 = ""
        Masseinheit2 = ""
        AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        '------------------- dn_a

        UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).dn_a, Utility_sdecimal, UNITra, 0)
        BB = "   dn_a"
        Masseinheit1 = UNITra
        Masseinheit2 = "mm"
        AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        '------------------- drohr_a

        UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).drohr_a, Utility_sdecimal, UNITra, 0)
        BB = "   drohr_a"
        Masseinheit1 = UNITra
        Masseinheit2 = "mm"
        AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)


        '------------------- F05 Trueana
        If VP_SM(1).F05 = -1 Then
            BB = "   drohr_a < (0.9 * dn_a)"
            Masseinheit1 = "True"
            Masseinheit2 = ""
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 0, "RED", "WHITE", "Courier New", 8.25F)
        Else
            BB = "   drohr_a < (0.9 * dn_a)"
            Masseinheit1 = "False"
            Masseinheit2 = ""
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If

        '------------------- Leer
        BB = ""
        Masseinheit1 = ""
        Masseinheit2 = ""
        AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        '------------- [SM_OBERDRUCK]
        BB = "Druckverlust am Entritt"
        Masseinheit1 = ""
        Masseinheit2 = ""
        AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        '------------------- form2_ueberdruck

        UNITRcode = UnitAufbereiten(21, 2, GlobalBufferV4.bau.form2_ueberdruck, Utility_sdecimal, UNITra, 0)
        BB = "   overpressure"
        Masseinheit1 = UNITra
        Masseinheit2 = "%"
        AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        '------------------- pansprech_BARA
        UNITRcode = UnitAufbereiten(21, 2, pansprech_BARA, Utility_sdecimal, UNITra, 0)
        BB = "   pansprech (Eingabe)"
        Masseinheit1 = UNITra
        Masseinheit2 = "bara"
        AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        '------------------- VP_SM(1).pansprechwirk_BARA
        UNITRcode = UnitAufbereiten(21, 2, pansprechwirk_BARA, Utility_sdecimal, UNITra, 0)
        BB = "   pansprechwirk"
        Masseinheit1 = UNITra
        Masseinheit2 = "bara"
        AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        '------------------- pewirk_BARA
        UNITRcode = UnitAufbereiten(21, 2, pewirk_BARA, Utility_sdecimal, UNITra, 0)
        BB = "   pewirk"
        Masseinheit1 = UNITra
        Masseinheit2 = "bara"
        AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        '------------------- pv_e_BAR
        UNITRcode = UnitAufbereiten(21, 2, pv_e_BAR, Utility_sdecimal, UNITra, 0)
        ' pv_e is a pressure difference, so it is shown in bar rather than bara. Following the
        ' caption, pansprechwirk 10 bara and pewirk 9.7 bara give 0.3 bar.
        BB = "   pv_e = pansprechwirk - pewirk"
        Masseinheit1 = UNITra
        Masseinheit2 = "bar"
        AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        '------------------- pv_e_PROZENT
        UNITRcode = UnitAufbereiten(21, 2, pv_e_PROZENT, Utility_sdecimal, UNITra, 0)
        ' The second call formats the shared limit Global_DruckverlustAmEintritt into UNITra1,
        ' which is only put into the F20 caption below. pv_e_PROZENT is displayed without the ×
        ' 100 used for other percentages. Following the caption, 0.3 bar with pansprech 11 bara
        ' gives 3 %.
        UNITRcode = UnitAufbereiten(21, 2, Global_DruckverlustAmEintritt, Utility_sdecimal, UNITra1, 0)
        BB = "   pv_e_prozent = (pv_e / (pansprech - 1)) * 100"
        Masseinheit1 = UNITra
        Masseinheit2 = "%"
        AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        '------------------- F20 Trueana
        If VP_SM(1).F20 = -1 Then
            ' The caption shows the global threshold formatted above. The colour still depends
            ' only on the stored F20 flag.
            BB = "   pv_e_prozent >= " & UNITra1 & " %"
            Masseinheit1 = "True"
            Masseinheit2 = ""
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 0, "RED", "WHITE", "Courier New", 8.25F)
        Else
            BB = "   pv_e_prozent >= " & UNITra1 & " %"
            Masseinheit1 = "False"
            Masseinheit2 = ""
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If

        '------------------- Leer
        BB = ""
        Masseinheit1 = ""
        Masseinheit2 = ""
        AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)


        '------------------- pawirk --- VEntil C
        If Haube = "C" Then
            '------------------- Haube C
            'Konstanter Gegendruck zu hoch
            BB = "Konstanter Gegendruck zu hoch (Haube C)"
            ' This block is only reached when Haube is C. It lists the constant back-pressure
            ' inputs, the ratio and its limit, then the F10 result.
            Masseinheit1 = ""
            Masseinheit2 = ""
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- pansprech_BARA
            UNITRcode = UnitAufbereiten(21, 2, pansprech_BARA, Utility_sdecimal, UNITra, 0)
            BB = "   pansprech (Eingabe)"
            Masseinheit1 = UNITra
            Masseinheit2 = "bara"
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- pGegen_kon_BARA
            UNITRcode = UnitAufbereiten(21, 2, pgegen_kon_BARA, Utility_sdecimal, UNITra, 0)
            BB = "   pgegen_kon (Eingabe)"
            Masseinheit1 = UNITra
            Masseinheit2 = "bara"
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- v_pGegen_kon_PROZENT
            UNITRcode = UnitAufbereiten(21, 2, v_pgegen_kon_PROZENT * 100, Utility_sdecimal, UNITra, 0)
            ' The ratio is stored as a fraction and multiplied by 100 for display. Following the
            ' caption, pgegen_kon 3 bara and pansprech 9 bara give (3 - 1) / (9 - 1) = 0.25, shown
            ' as 25 %.
            BB = "   v_pgegen_kon = (pgegen_kon - 1) / (pansprech - 1)"
            Masseinheit1 = UNITra
            Masseinheit2 = "%"
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- v_pGegen_kon_max_PROZENT
            UNITRcode = UnitAufbereiten(21, 2, v_pgegen_kon_max_PROZENT * 100, Utility_sdecimal, UNITra, 0)
            BB = "   v_pgegen_kon_max"
            Masseinheit1 = UNITra
            Masseinheit2 = "%"
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- F10 Trueana
            If VP_SM(1).F10 = -1 Then
                ' F10 is the constant back-pressure result used for hood C. Hood B shows the same
                ' comparison through F14.
                BB = "   v_pgegen_kon > v_pgegen_kon_max"
                Masseinheit1 = "True"
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 0, "RED", "WHITE", "Courier New", 8.25F)
            Else
                BB = "   v_pgegen_kon > v_pgegen_kon_max"
                Masseinheit1 = "False"
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 1, "BLACK", "WHITE", "Courier New", 8.25F)
            End If

            '------------------- Leer
            BB = ""
            Masseinheit1 = ""
            Masseinheit2 = ""
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- Haube C
            'Variabler Gegendruck zu hoch
            BB = "Variabler Gegendruck vorhanden (Haube C)"
            Masseinheit1 = ""
            Masseinheit2 = ""
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- pansprech_BARA
            UNITRcode = UnitAufbereiten(21, 2, pansprech_BARA, Utility_sdecimal, UNITra, 0)
            BB = "   pansprech (Eingabe)"
            Masseinheit1 = UNITra
            Masseinheit2 = "bara"
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- pGegen_var_BARA
            UNITRcode = UnitAufbereiten(21, 2, pgegen_var_BARA, Utility_sdecimal, UNITra, 0)
            BB = "   pgegen_var (Eingabe)"
            Masseinheit1 = UNITra
            Masseinheit2 = "bara"
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- v_pGegen_var_PROZENT
            UNITRcode = UnitAufbereiten(21, 2, v_pgegen_var_PROZENT * 100, Utility_sdecimal, UNITra, 0)
            ' Same fraction-to-percent handling as the constant ratio. Following the caption,
            ' pgegen_var 2 bara and pansprech 5 bara give 0.25, shown as 25 %.
            BB = "   v_pgegen_var = (pgegen_var - 1) / (pansprech - 1)"
            Masseinheit1 = UNITra
            Masseinheit2 = "%"
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- v_pGegen_var_max_PROZENT
            UNITRcode = UnitAufbereiten(21, 2, v_pgegen_var_max_PROZENT * 100, Utility_sdecimal, UNITra, 0)
            BB = "   v_pgegen_var_max"
            Masseinheit1 = UNITra
            Masseinheit2 = "%"
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- F11 Trueana
            If VP_SM(1).F11 = -1 Then
                ' F11 is the variable back-pressure result for hood C. Its protocol message
                ' further down inserts no numbers.
                BB = "   v_pgegen_var > v_pgegen_var_max"
                Masseinheit1 = "True"
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 0, "RED", "WHITE", "Courier New", 8.25F)
            Else
                BB = "   v_pgegen_var > v_pgegen_var_max"
                Masseinheit1 = "False"
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 1, "BLACK", "WHITE", "Courier New", 8.25F)
            End If

            '------------------- Leer
            BB = ""
            Masseinheit1 = ""
            Masseinheit2 = ""
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)


            '------------------- Haube C
            'Errechneter Gegendruck [Haube B vergrößern]
            '--------------------------------------
            If pgegen_BARA > 1 Or iZetaBekannt = 1 Then
                ' The calculated back-pressure block is shown only if pgegen_BARA exceeds 1 or
                ' iZetaBekannt is 1. For example, pgegen_BARA 1.0 with iZetaBekannt 0 skips the
                ' whole block, including the F12 row. The F12 protocol message still depends only
                ' on the flag.
                BB = "Errechneter Gegendruck zu hoch (Haube C)"
                Masseinheit1 = ""
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                '------------------- pawirk_BARA
                UNITRcode = UnitAufbereiten(21, 2, pawirk_BARA, Utility_sdecimal, UNITra, 0)
                BB = "   pawirk"
                Masseinheit1 = UNITra
                Masseinheit2 = "bara"
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                '------------------- pewirk_BARA
                UNITRcode = UnitAufbereiten(21, 2, pewirk_BARA, Utility_sdecimal, UNITra, 0)
                BB = "   pewirk"
                Masseinheit1 = UNITra
                Masseinheit2 = "bara"
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                '------------------- pGegen_kon_BARA
                UNITRcode = UnitAufbereiten(21, 2, pgegen_kon_BARA, Utility_sdecimal, UNITra, 0)
                BB = "   pgegen_kon (Eingabe)"
                Masseinheit1 = UNITra
                Masseinheit2 = "bara"
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                '------------------- dv_PROZENT
                UNITRcode = UnitAufbereiten(21, 2, dv_PROZENT * 100, Utility_sdecimal, UNITra, 0)
                ' For hood C the caption's formula subtracts pgegen_kon. Following it, pawirk 2
                ' bara, pgegen_kon 1.5 bara and pewirk 11 bara give 0.5 / 10 = 0.05, shown as 5 %.
                ' Hood B uses a different caption, without pgegen_kon.
                BB = "   dv = (pawirk - pgegen_kon) / (pewirk - 1)"
                Masseinheit1 = UNITra
                Masseinheit2 = "%"
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                '------------------- dv_max_PROZENT
                UNITRcode = UnitAufbereiten(21, 2, dv_max_PROZENT * 100, Utility_sdecimal, UNITra, 0)
                BB = "   dv_max"
                Masseinheit1 = UNITra
                Masseinheit2 = "%"
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                '------------------- F12 Trueana
                If VP_SM(1).F12 = -1 Then
                    BB = "   dv > dv_max"
                    Masseinheit1 = "True"
                    Masseinheit2 = ""
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 0, "RED", "WHITE", "Courier New", 8.25F)
                Else
                    BB = "   dv > dv_max"
                    Masseinheit1 = "False"
                    Masseinheit2 = ""
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 1, "BLACK", "WHITE", "Courier New", 8.25F)
                End If

                '------------------- Leer
                BB = ""
                Masseinheit1 = ""
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)
                '--------------------------------------
            End If
            '--- Errechneter Gegendruck
            '--------------------------------------

            BB = "Gegendruck zu hoch (Haube C)"
            ' Unlike the calculated block, this pawirk against pamax_c comparison is always listed
            ' for hood C.
            Masseinheit1 = ""
            Masseinheit2 = ""
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- pawirk_BARA
            UNITRcode = UnitAufbereiten(21, 2, pawirk_BARA, Utility_sdecimal, UNITra, 0)
            BB = "   pawirk"
            Masseinheit1 = UNITra
            Masseinheit2 = "bara"
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- pamax_c_BARA
            UNITRcode = UnitAufbereiten(21, 2, pamax_c_BARA, Utility_sdecimal, UNITra, 0)
            BB = "   pamax_c"
            Masseinheit1 = UNITra
            Masseinheit2 = "bara"
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- AP[NB:=EMax]
            If VP_SM(1).F13 = -1 Then
                ' F13 colours the pawirk > pamax_c row. The protocol part uses the same flag to
                ' choose between two message templates.
                BB = "   pawirk > pamax_c"
                Masseinheit1 = "True"
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 0, "RED", "WHITE", "Courier New", 8.25F)
            Else
                BB = "   pawirk > pamax_c"
                Masseinheit1 = "False"
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 1, "BLACK", "WHITE", "Courier New", 8.25F)
            End If
        End If

        '------------------- pawirk --- VEntil B
        '------------------- Haube B
        If Haube = "B" Then

            '------------------- Haube B
            'Konstanter Gegendruck zu hoch
            BB = "Konstanter Gegendruck zu hoch (Haube B)"
            ' The hood B block mirrors the C block but reads flags F14 to F17 and pamax_b. Only
            ' one of the two blocks runs, because Haube was uppercased once and can only equal one
            ' letter.
            Masseinheit1 = ""
            Masseinheit2 = ""
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- pansprech_BARA
            UNITRcode = UnitAufbereiten(21, 2, pansprech_BARA, Utility_sdecimal, UNITra, 0)
            BB = "   pansprech (Eingabe)"
            Masseinheit1 = UNITra
            Masseinheit2 = "bara"
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- pGegen_kon_BARA
            UNITRcode = UnitAufbereiten(21, 2, pgegen_kon_BARA, Utility_sdecimal, UNITra, 0)
            BB = "   pgegen_kon (Eingabe)"
            Masseinheit1 = UNITra
            Masseinheit2 = "bara"
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- v_pGegen_kon_PROZENT
            UNITRcode = UnitAufbereiten(21, 2, v_pgegen_kon_PROZENT * 100, Utility_sdecimal, UNITra, 0)
            BB = "   v_pgegen_kon = (pgegen_kon - 1) / (pansprech - 1)"
            Masseinheit1 = UNITra
            Masseinheit2 = "%"
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- v_pGegen_kon_max_PROZENT
            UNITRcode = UnitAufbereiten(21, 2, v_pgegen_kon_max_PROZENT * 100, Utility_sdecimal, UNITra, 0)
            BB = "   v_pgegen_kon_max"
            Masseinheit1 = UNITra
            Masseinheit2 = "%"
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- F14 Trueana
            If VP_SM(1).F14 = -1 Then
                BB = "   v_pgegen_kon > v_pgegen_kon_max"
                Masseinheit1 = "True"
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 0, "RED", "WHITE", "Courier New", 8.25F)
            Else
                BB = "   v_pgegen_kon > v_pgegen_kon_max"
                Masseinheit1 = "False"
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 1, "BLACK", "WHITE", "Courier New", 8.25F)
            End If

            '------------------- Leer
            BB = ""
            Masseinheit1 = ""
            Masseinheit2 = ""
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)


            '------------------- Haube B
            'Variabler Gegendruck zu hoch
            BB = "Variabler Gegendruck vorhanden (Haube B)"
            Masseinheit1 = ""
            Masseinheit2 = ""
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- pansprech_BARA
            UNITRcode = UnitAufbereiten(21, 2, pansprech_BARA, Utility_sdecimal, UNITra, 0)
            BB = "   pansprech (Eingabe)"
            Masseinheit1 = UNITra
            Masseinheit2 = "bara"
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- pGegen_var_BARA
            UNITRcode = UnitAufbereiten(21, 2, pgegen_var_BARA, Utility_sdecimal, UNITra, 0)
            BB = "   pgegen_var (Eingabe)"
            Masseinheit1 = UNITra
            Masseinheit2 = "bara"
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- v_pGegen_var_PROZENT
            UNITRcode = UnitAufbereiten(21, 2, v_pgegen_var_PROZENT * 100, Utility_sdecimal, UNITra, 0)
            BB = "   v_pgegen_var = (pgegen_var - 1) / (pansprech - 1)"
            Masseinheit1 = UNITra
            Masseinheit2 = "%"
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- v_pGegen_var_max_PROZENT
            UNITRcode = UnitAufbereiten(21, 2, v_pgegen_var_max_PROZENT * 100, Utility_sdecimal, UNITra, 0)
            BB = "   v_pgegen_var_max"
            Masseinheit1 = UNITra
            Masseinheit2 = "%"
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- F15 Trueana
            If VP_SM(1).F15 = -1 Then
                BB = "   v_pgegen_var > v_pgegen_var_max"
                Masseinheit1 = "True"
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 0, "RED", "WHITE", "Courier New", 8.25F)
            Else
                BB = "   v_pgegen_var > v_pgegen_var_max"
                Masseinheit1 = "False"
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 1, "BLACK", "WHITE", "Courier New", 8.25F)
            End If

            '------------------- Leer
            BB = ""
            Masseinheit1 = ""
            Masseinheit2 = ""
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- Haube B
            'Errechneter Gegendruck [Haube B vergrößern]
            '--------------------------------------
            If pgegen_BARA > 1 Or iZetaBekannt = 1 Then
                ' Same opening condition as for hood C: pgegen_BARA above 1 or iZetaBekannt equal
                ' to 1. For hood B the pgegen_kon row is not listed inside this block.
                BB = "Errechneter Gegendruck zu hoch (Haube B)"
                Masseinheit1 = ""
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                '------------------- pawirk_BARA
                UNITRcode = UnitAufbereiten(21, 2, pawirk_BARA, Utility_sdecimal, UNITra, 0)
                BB = "   pawirk"
                Masseinheit1 = UNITra
                Masseinheit2 = "bara"
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                '------------------- pewirk_BARA
                UNITRcode = UnitAufbereiten(21, 2, pewirk_BARA, Utility_sdecimal, UNITra, 0)
                BB = "   pewirk"
                Masseinheit1 = UNITra
                Masseinheit2 = "bara"
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                '------------------- dv_PROZENT
                UNITRcode = UnitAufbereiten(21, 2, dv_PROZENT * 100, Utility_sdecimal, UNITra, 0)
                ' For hood B the caption uses 1 bara instead of pgegen_kon. Following it, pawirk 2
                ' bara and pewirk 11 bara give 1 / 10 = 0.1, shown as 10 %.
                BB = "   dv = (pawirk - 1) / (pewirk - 1)"
                Masseinheit1 = UNITra
                Masseinheit2 = "%"
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                '------------------- dv_max_PROZENT
                UNITRcode = UnitAufbereiten(21, 2, dv_max_PROZENT * 100, Utility_sdecimal, UNITra, 0)
                BB = "   dv_max"
                Masseinheit1 = UNITra
                Masseinheit2 = "%"
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                '------------------- F16 Trueana
                If VP_SM(1).F16 = -1 Then
                    BB = "   dv > dv_max"
                    Masseinheit1 = "True"
                    Masseinheit2 = ""
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 0, "RED", "WHITE", "Courier New", 8.25F)
                Else
                    BB = "   dv > dv_max"
                    Masseinheit1 = "False"
                    Masseinheit2 = ""
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 1, "BLACK", "WHITE", "Courier New", 8.25F)
                End If

                '------------------- Leer
                BB = ""
                Masseinheit1 = ""
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)
                '--------------------------------------
            End If


            BB = "Gegendruck zu hoch (Haube B)"
            Masseinheit1 = ""
            Masseinheit2 = ""
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- pawirk_BARA
            UNITRcode = UnitAufbereiten(21, 2, pawirk_BARA, Utility_sdecimal, UNITra, 0)
            BB = "   pawirk"
            Masseinheit1 = UNITra
            Masseinheit2 = "bara"
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- pamax_b_BARA
            UNITRcode = UnitAufbereiten(21, 2, pamax_b_BARA, Utility_sdecimal, UNITra, 0)
            BB = "   pamax_b"
            Masseinheit1 = UNITra
            Masseinheit2 = "bara"
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            '------------------- F17 True/ana
            If VP_SM(1).F17 = -1 Then
                ' F17 colours the pawirk > pamax_b row, and drives the B-specific protocol message
                ' near the end.
                BB = "   pawirk > pamax_b"
                Masseinheit1 = "True"
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 0, "RED", "WHITE", "Courier New", 8.25F)
            Else
                BB = "   pawirk > pamax_b"
                Masseinheit1 = "False"
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 1, "BLACK", "WHITE", "Courier New", 8.25F)
            End If
        End If


        '------------------- Leer
        BB = ""
        Masseinheit1 = ""
        Masseinheit2 = ""
        AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

        ' For API records this section lists every usable material code, with inlet and outlet
        ' checks. The entries are read from the parallel pmax_ansi arrays at the same index.
        If Code = "API" Then
            '------------------------------------------------------------------------------
            '--------------- Beginn [SM_PMAX_ANSI16_5]        -----(Einsetzbare Materialcodes)
            '------------------------------------------------------------------------------
            Dim iPmax_eigegend_obere_Grenzeit As Integer = UBound(VP_SM(1).pmax_ansi_matcode)
            ' The loop runs from 0 up to the array's upper bound but stops at the first blank
            ' material code. A blank entry therefore hides every entry after it. If index 0 is
            ' blank, only the summary rows below are written.
            For iWert As Integer = 0 To iPmax_eigegend_obere_Grenzeit
                Masseinheit1 = VP_SM(1).pmax_ansi_matcode(iWert)
                If Trim(Masseinheit1) = "" Then Exit For

                ' The section header is repeated for each material entry. Each entry is then
                ' closed by its own spacer row at the end of the loop body.
                BB = "SM_PMAX_B16_5" & " " & "(Einsetzbare Materialcodes)"
                Masseinheit1 = ""
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                BB = "   matcode"
                Masseinheit1 = VP_SM(1).pmax_ansi_matcode(iWert)
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                BB = "   EINTRITT"
                Masseinheit1 = ""
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                ' Class values are formatted with group 9 instead of 21. This is the only place in
                ' the method where that group is used.
                UNITRcode = UnitAufbereiten(21, 9, VP_SM(1).pmax_ansi_class_e(iWert), Utility_sdecimal, UNITra, 0)
                BB = "      class_e"
                Masseinheit1 = UNITra
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).pmax_ansi_te_GrdC, Utility_sdecimal, UNITra, 0)
                BB = "      te (Eingabe)"
                Masseinheit1 = UNITra
                Masseinheit2 = "°C"
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                UNITRcode = UnitAufbereiten(21, 2, pmax_te_design_GrdC, Utility_sdecimal, UNITra, 0)
                ' A design value equal to -MDEF is blanked after formatting, so the row shows an
                ' empty value instead of the formatted marker. The same test is applied to every
                ' design input in both material sections.
                If pmax_te_design_GrdC = -MDEF Then UNITra = ""
                BB = "      te_design (Eingabe)"
                Masseinheit1 = UNITra
                Masseinheit2 = "°C"
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                ' The stored per-entry value is converted to Boolean, so any non-zero value counts
                ' as True. The same variable is reused for the outlet check later in this entry.
                Dim Alarm As Boolean = VP_SM(1).pmax_ansi_iKonTemp_e(iWert)
                UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).pmax_ansi_temp_e_GrdC(iWert), Utility_sdecimal, UNITra, 0)
                BB = "      temp_e = Max(te, te_design) [" & VP_SM(1).pmax_ansi_sKonTempInfo_e(iWert)
                Masseinheit1 = UNITra
                Masseinheit2 = "°C"
                ' When the inlet temperature check is raised, only the temp_e row is written, in
                ' red. The inlet pressure rows, including pe, pzul_e and its result, are skipped
                ' for this entry.
                If Alarm = True Then
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 0, "RED", "WHITE", "Courier New", 8.25F)
                Else
                    ' Inside this Else branch Alarm is already False, so the test always passes.
                    ' The temp_e row is written in black, followed by the inlet pressure rows.
                    If Alarm = False Then AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 1, "BLACK", "WHITE", "Courier New", 8.25F)

                    UNITRcode = UnitAufbereiten(21, 2, pberechnen_BARA, Utility_sdecimal, UNITra, 0)
                    BB = "      paberechnen (Eingabe)"
                    Masseinheit1 = UNITra
                    Masseinheit2 = "bara"
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                    UNITRcode = UnitAufbereiten(21, 2, pmax_pe_design_bara, Utility_sdecimal, UNITra, 0)
                    If pmax_pe_design_bara = -MDEF Then UNITra = ""
                    BB = "      pe_design (Eingabe)"
                    Masseinheit1 = UNITra
                    Masseinheit2 = "bara"
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                    UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).pmax_ansi_pe_bara(iWert), Utility_sdecimal, UNITra, 0)
                    BB = "      pe = Max(pberechnen, pe_design)"
                    Masseinheit1 = UNITra
                    Masseinheit2 = "bara"
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                    UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).pmax_ansi_pzul_e_barg(iWert), Utility_sdecimal, UNITra, 0)
                    ' The caption includes the stored table reference for this entry. Rows for
                    ' allowed pressure limits use blue text and the neutral -1 setting. The limit
                    ' is in barg, while pe is in bara.
                    BB = "      pzul_e (" & VP_SM(1).pmax_ansi_ASMEB16_5_e(iWert) & ")"
                    Masseinheit1 = UNITra
                    Masseinheit2 = "barg"
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLUE", "WHITE", "Courier New", 8.25F)

                    ' The result is stored as text, not as a flag. Case and surrounding spaces are
                    ' ignored, so "True" gives a red row and "false" a black one. Any other
                    ' string, including empty, writes no result row.
                    UNITra = VP_SM(1).pmax_ansi_fehler_e(iWert)
                    BB = "      pe > pzul_e + 1"
                    Masseinheit1 = UNITra
                    Masseinheit2 = ""
                    'Auswerten
                    If Trim(UCase(Masseinheit1)) = "TRUE" Then AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 0, "RED", "WHITE", "Courier New", 8.25F)
                    If Trim(UCase(Masseinheit1)) = "FALSE" Then AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 1, "BLACK", "WHITE", "Courier New", 8.25F)
                End If

                BB = "   AUSTRITT"
                Masseinheit1 = ""
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                ' The outlet half repeats the inlet pattern: class, temperatures, a temperature
                ' check that can cut the rest short, then pressures and the stored result.
                UNITRcode = UnitAufbereiten(21, 9, VP_SM(1).pmax_ansi_class_a(iWert), Utility_sdecimal, UNITra, 0)
                BB = "      class_a"
                Masseinheit1 = UNITra
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).pmax_ansi_ta_GrdC, Utility_sdecimal, UNITra, 0)
                BB = "      ta (Berechnet A_PA)"
                Masseinheit1 = UNITra
                Masseinheit2 = "°C"
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                UNITRcode = UnitAufbereiten(21, 2, pmax_ta_design_GrdC, Utility_sdecimal, UNITra, 0)
                If pmax_ta_design_GrdC = -MDEF Then UNITra = ""
                BB = "      ta_design (Eingabe)"
                Masseinheit1 = UNITra
                Masseinheit2 = "°C"
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                ' The outlet check overwrites Alarm. When it is raised, the outlet pressure rows
                ' are skipped in the same way as the inlet rows.
                Alarm = VP_SM(1).pmax_ansi_iKonTemp_a(iWert)
                UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).pmax_ansi_temp_a_GrdC(iWert), Utility_sdecimal, UNITra, 0)
                BB = "      temp_a = Max(Te, ta_design) [" & VP_SM(1).pmax_ansi_sKonTempInfo_a(iWert)
                Masseinheit1 = UNITra
                Masseinheit2 = "°C"
                If Alarm = True Then
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 0, "RED", "WHITE", "Courier New", 8.25F)
                Else
                    If Alarm = False Then AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 1, "BLACK", "WHITE", "Courier New", 8.25F)

                    UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).pmax_ansi_pawirk_vorentspannung_bara, Utility_sdecimal, UNITra, 0)
                    BB = "      pawirk (ohne Entspannung)"
                    Masseinheit1 = UNITra
                    Masseinheit2 = "bara"
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                    UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).pmax_ansi_pawirk_bara, Utility_sdecimal, UNITra, 0)
                    ' The pressure-drop percentage is formatted into UNITra1 only for the caption.
                    ' UNITra still holds the pawirk value formatted on the line before.
                    UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).pmax_ansi_druckabfall_prozent, Utility_sdecimal, UNITra1, 0)
                    BB = "      pawirk (mit " & UNITra1 & " % Entspannung)"
                    Masseinheit1 = UNITra
                    Masseinheit2 = "bara"
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                    UNITRcode = UnitAufbereiten(21, 2, pmax_pa_design_bara, Utility_sdecimal, UNITra, 0)
                    If pmax_pa_design_bara = -MDEF Then UNITra = ""
                    BB = "      pa_design (Eingabe)"
                    Masseinheit1 = UNITra
                    Masseinheit2 = "bara"
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                    UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).pmax_ansi_pa_bara(iWert), Utility_sdecimal, UNITra, 0)
                    BB = "      pa = Max(pawirk, pa_design)"
                    Masseinheit1 = UNITra
                    Masseinheit2 = "bara"
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                    UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).pmax_ansi_pzul_a_barg(iWert), Utility_sdecimal, UNITra, 0)
                    BB = "      pzul_a (" & VP_SM(1).pmax_ansi_ASMEB16_5_a(iWert) & ")"
                    Masseinheit1 = UNITra
                    Masseinheit2 = "barg"
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLUE", "WHITE", "Courier New", 8.25F)

                    ' The adjusted limit is shown as its own blue row. The caption lists the
                    ' factor and the material number, and the formatted product comes from the
                    ' stored value.
                    UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).pmax_ansi_pzul_a_faktor_barg(iWert), Utility_sdecimal, UNITra, 0)
                    BB = "      pzul_a = pzul_a * " & VP_SM(1).pmax_ansi_pzul_a_faktor(iWert) & " (aus Werkstoff " & VP_SM(1).pmax_ansi_DINWstnr_a(iWert) & ")"
                    Masseinheit1 = UNITra
                    Masseinheit2 = "barg"
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLUE", "WHITE", "Courier New", 8.25F)

                    ' Same text-based result as on the inlet side. Only "TRUE" or "FALSE",
                    ' ignoring case and spaces, produces a row.
                    UNITra = VP_SM(1).pmax_ansi_fehler_a(iWert)
                    BB = "      pa > pzul_a + 1"
                    Masseinheit1 = UNITra
                    Masseinheit2 = ""
                    'Auswerten
                    If Trim(UCase(Masseinheit1)) = "TRUE" Then AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 0, "RED", "WHITE", "Courier New", 8.25F)
                    If Trim(UCase(Masseinheit1)) = "FALSE" Then AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 1, "BLACK", "WHITE", "Courier New", 8.25F)
                End If

                ' A spacer row ends each material entry. It is written even when a temperature
                ' check cut the entry short.
                BB = ""
                Masseinheit1 = ""
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)
            Next iWert

            ' The closing summary header always follows the loop, even when no entry was listed.
            BB = "SM_PMAX_B16_5" & " " & "(Einsetzbare Materialcodes)"
            Masseinheit1 = ""
            Masseinheit2 = ""
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            ' A stored value of 0 gives "True" in black and 1 gives "False" in red. Any other
            ' value writes only the header above, with no result row.
            If VP_SM(1).pmax_ansi_fehler = 0 Then
                BB = "Ist ein Materialcode einsetzbar"
                Masseinheit1 = "True"
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 1, "BLACK", "WHITE", "Courier New", 8.25F)
            End If

            If VP_SM(1).pmax_ansi_fehler = 1 Then
                BB = "Ist ein Materialcode einsetzbar"
                Masseinheit1 = "False"
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 0, "RED", "WHITE", "Courier New", 8.25F)
            End If

            '------------------- Leer
            BB = ""
            Masseinheit1 = ""
            Masseinheit2 = ""
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)
            '------------------------------------------------------------------------------
            '------------------ Ende [SM_PMAX_B16_5]    -----(Einsetzbare Materialcodes)
            '------------------------------------------------------------------------------
        End If


        ' The DIN section follows the same per-entry layout as the API one. It differs in that
        ' pn_e and pn_a are shown as stored text. Several temperatures and pressures are single
        ' record values, not per entry, so each entry shows the same number for them.
        If Code = "DIN" Then
            '------------------------------------------------------------------------------
            '------------------ Beginn [SM_PMAX_EN1092_1]        -----(Einsetzbare Materialcodes)
            '------------------------------------------------------------------------------
            Dim iPmax_eigegend_obere_Grenzeit As Integer = UBound(VP_SM(1).pmax_din_matcode)
            ' Same bound and stopping rule as the API loop. The first blank material code ends the
            ' listing.
            For iWert As Integer = 0 To iPmax_eigegend_obere_Grenzeit
                Masseinheit1 = VP_SM(1).pmax_din_matcode(iWert)
                If Trim(Masseinheit1) = "" Then Exit For

                BB = "SM_PMAX_EN1092_1" & " " & "(Einsetzbare Materialcodes)"
                Masseinheit1 = ""
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                BB = "   matcode"
                Masseinheit1 = VP_SM(1).pmax_din_matcode(iWert)
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                BB = "   EINTRITT"
                Masseinheit1 = ""
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                ' The nominal pressure stage is shown as stored text, without formatting.
                UNITra = VP_SM(1).pmax_din_pn_e(iWert)
                BB = "      pn_e"
                Masseinheit1 = UNITra
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                ' pmax_din_temp_e_GrdC is not indexed by iWert, so every material entry shows the
                ' same inlet temperature.
                UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).pmax_din_temp_e_GrdC, Utility_sdecimal, UNITra, 0)
                BB = "      temp_e = te - 273.15 (te=Eingabe)"
                Masseinheit1 = UNITra
                Masseinheit2 = "°C"
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                UNITRcode = UnitAufbereiten(21, 2, pmax_te_design_GrdC, Utility_sdecimal, UNITra, 0)
                If pmax_te_design_GrdC = -MDEF Then UNITra = ""
                BB = "      te_design (Eingabe)"
                Masseinheit1 = UNITra
                Masseinheit2 = "°C"
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                ' Converted to Boolean like the API version. A raised check writes only the red
                ' te_c row and skips the inlet pressure rows.
                Dim Alarm As Boolean = VP_SM(1).pmax_din_iKonTemp_e(iWert)
                UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).pmax_din_te_GrdC, Utility_sdecimal, UNITra, 0)
                BB = "      te_c = Max(temp_e, te_design) [" & VP_SM(1).pmax_din_sKonTempInfo_e(iWert)
                Masseinheit1 = UNITra
                Masseinheit2 = "°C"
                If Alarm = True Then
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 0, "RED", "WHITE", "Courier New", 8.25F)
                Else
                    If Alarm = False Then AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 1, "BLACK", "WHITE", "Courier New", 8.25F)

                    UNITRcode = UnitAufbereiten(21, 2, pberechnen_BARA, Utility_sdecimal, UNITra, 0)
                    BB = "      pberechnen (Eingabe)"
                    Masseinheit1 = UNITra
                    Masseinheit2 = "bara"
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                    UNITRcode = UnitAufbereiten(21, 2, pmax_pe_design_bara, Utility_sdecimal, UNITra, 0)
                    If pmax_pe_design_bara = -MDEF Then UNITra = ""
                    BB = "      pe_design (Eingabe)"
                    Masseinheit1 = UNITra
                    Masseinheit2 = "bara"
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                    UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).pmax_din_pe_bara, Utility_sdecimal, UNITra, 0)
                    BB = "      pe = Max(pberechnen, pe_design)"
                    Masseinheit1 = UNITra
                    Masseinheit2 = "bara"
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                    ' The stored pemax value of the entry is displayed as pzul_e. The caption
                    ' carries the entry's table reference.
                    UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).pmax_din_pemax_barg(iWert), Utility_sdecimal, UNITra, 0)
                    BB = "      pzul_e (" & VP_SM(1).pmax_din_EN1092_e(iWert) & ")"
                    Masseinheit1 = UNITra
                    Masseinheit2 = "barg"
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLUE", "WHITE", "Courier New", 8.25F)

                    ' Only "TRUE" or "FALSE", ignoring case and spaces, produces a result row. Any
                    ' other stored text is silently skipped.
                    UNITra = VP_SM(1).pmax_din_fehler_e(iWert)
                    BB = "      pe > pzul_e + 1"
                    Masseinheit1 = UNITra
                    Masseinheit2 = ""
                    'Auswerten
                    If Trim(UCase(Masseinheit1)) = "TRUE" Then AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 0, "RED", "WHITE", "Courier New", 8.25F)
                    If Trim(UCase(Masseinheit1)) = "FALSE" Then AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 1, "BLACK", "WHITE", "Courier New", 8.25F)
                End If

                BB = "   AUSTRITT"
                Masseinheit1 = ""
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                UNITra = VP_SM(1).pmax_din_pn_a(iWert)
                BB = "      pn_a"
                Masseinheit1 = UNITra
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                ' The outlet temperature is also a single record value shared by all entries.
                UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).pmax_din_temp_a_GrdC, Utility_sdecimal, UNITra, 0)
                BB = "      temp_a = (Berechnet in A_PA)"
                Masseinheit1 = UNITra
                Masseinheit2 = "°C"
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                UNITRcode = UnitAufbereiten(21, 2, pmax_ta_design_GrdC, Utility_sdecimal, UNITra, 0)
                If pmax_ta_design_GrdC = -MDEF Then UNITra = ""
                BB = "      ta_design (Eingabe)"
                Masseinheit1 = UNITra
                Masseinheit2 = "°C"
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                ' Reused for the outlet check. When raised, the red ta_c row is the last outlet
                ' row for this entry.
                Alarm = VP_SM(1).pmax_din_iKonTemp_a(iWert)
                UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).pmax_din_ta_GrdC, Utility_sdecimal, UNITra, 0)
                BB = "      ta_c = Max(temp_a, ta_design) [" & VP_SM(1).pmax_din_sKonTempInfo_a(iWert)
                Masseinheit1 = UNITra
                Masseinheit2 = "°C"
                If Alarm = True Then
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 0, "RED", "WHITE", "Courier New", 8.25F)
                Else
                    If Alarm = False Then AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 1, "BLACK", "WHITE", "Courier New", 8.25F)

                    UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).pmax_din_pawirk_vorentspannung_bara, Utility_sdecimal, UNITra, 0)
                    BB = "      pawirk (ohne Entspannung)"
                    Masseinheit1 = UNITra
                    Masseinheit2 = "bara"
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                    UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).pmax_din_pawirk_bara, Utility_sdecimal, UNITra, 0)
                    UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).pmax_din_druckabfall_prozent, Utility_sdecimal, UNITra1, 0)
                    BB = "      pawirk (mit " & UNITra1 & " % Entspannung)"
                    Masseinheit1 = UNITra
                    Masseinheit2 = "bara"
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                    UNITRcode = UnitAufbereiten(21, 2, pmax_pa_design_bara, Utility_sdecimal, UNITra, 0)
                    If pmax_pa_design_bara = -MDEF Then UNITra = ""
                    BB = "      pa_design (Eingabe)"
                    Masseinheit1 = UNITra
                    Masseinheit2 = "bara"
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                    UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).pmax_din_pa_bara, Utility_sdecimal, UNITra, 0)
                    BB = "      pa = Max(pawirk, pa_design)"
                    Masseinheit1 = UNITra
                    Masseinheit2 = "bara"
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

                    UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).pmax_din_pamax_barg(iWert), Utility_sdecimal, UNITra, 0)
                    BB = "      pzul_a (" & VP_SM(1).pmax_din_EN1092_a(iWert) & ")"
                    Masseinheit1 = UNITra
                    Masseinheit2 = "barg"
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLUE", "WHITE", "Courier New", 8.25F)

                    UNITRcode = UnitAufbereiten(21, 2, VP_SM(1).pmax_din_pamax_faktor_barg(iWert), Utility_sdecimal, UNITra, 0)
                    ' Unlike the API caption, this one shows only the factor, not a material
                    ' number.
                    BB = "      pzul_a = pzul_a * " & VP_SM(1).pmax_din_pamax_faktor(iWert)
                    Masseinheit1 = UNITra
                    Masseinheit2 = "barg"
                    AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLUE", "WHITE", "Courier New", 8.25F)

                    ' Outlet result, read as text and compared the same way as the inlet result.
                    UNITra = VP_SM(1).pmax_din_fehler_a(iWert)
                    BB = "      pa > pzul_a + 1"
                    Masseinheit1 = UNITra
                    Masseinheit2 = ""
                    'Auswerten
                    If Trim(UCase(Masseinheit1)) = "TRUE" Then AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 0, "RED", "WHITE", "Courier New", 8.25F)
                    If Trim(UCase(Masseinheit1)) = "FALSE" Then AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 1, "BLACK", "WHITE", "Courier New", 8.25F)
                End If
                ' Spacer row that closes each DIN material entry.
                BB = ""
                Masseinheit1 = ""
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)
            Next iWert

            BB = "SM_PMAX_EN1092_1" & " " & "(Einsetzbare Materialcodes)"
            Masseinheit1 = ""
            Masseinheit2 = ""
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)

            ' Same mapping as for API: 0 gives "True" in black, 1 gives "False" in red, and any
            ' other value gives no result row.
            If VP_SM(1).pmax_din_fehler = 0 Then
                BB = "Ist ein Materialcode einsetzbar"
                Masseinheit1 = "True"
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 1, "BLACK", "WHITE", "Courier New", 8.25F)
            End If

            If VP_SM(1).pmax_din_fehler = 1 Then
                BB = "Ist ein Materialcode einsetzbar"
                Masseinheit1 = "False"
                Masseinheit2 = ""
                AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, 0, "RED", "WHITE", "Courier New", 8.25F)
            End If

            '------------------- Leer
            BB = ""
            Masseinheit1 = ""
            Masseinheit2 = ""
            AuswertenLVInfoBelegen(BB, Masseinheit1, Masseinheit2, -1, "BLACK", "WHITE", "Courier New", 8.25F)
            '------------------------------------------------------------------------------
            '------------------ Ende [SM_PMAX_EN1092_1]    -----(Einsetzbare Materialcodes)
            '------------------------------------------------------------------------------
        End If


        '---------------- RTB1 Protokollieren --------------------
        Meldung = VP_SM(1).VentilBez
        ' Shortens runs of spaces in the valve name before printing. The three-space pass runs
        ' before the two-space pass, so a run of four spaces becomes two and then one.
        UTILITYStringReplace("   ", " ", Meldung)
        UTILITYStringReplace("  ", " ", Meldung)
        ' RTB1 is made writable while this method inserts text at the current selection, and set
        ' read-only again at the very end.
        RTB1.ReadOnly = False
        RTB1.SelectionColor = Color.Black
        ' The valve name is the only line in the larger Arial font. Every following line switches
        ' back to Courier New 10.
        RTB1.SelectionFont = New Font("Arial", 16)
        RTB1.SelectedText = Meldung & vbCr

        ' The hood letter here comes from the record, not from the Haube parameter. An empty or
        ' unexpected letter still prints the prefix MDIALOG(8, 96), with only that letter after
        ' it.
        Meldung = UCase(Trim(VP_SM(1).Haube))
        If Meldung = "C" Then Meldung &= MDIALOG(8, 94)
        If Meldung = "B" Then Meldung &= MDIALOG(8, 95)
        RTB1.SelectionFont = New Font("Courier New", 10)
        RTB1.SelectedText = MDIALOG(8, 96) & Meldung & vbCr


        Meldung = ""
        ' ds values "01" or "03" use one dialog text and "025" or "040" use another, each followed
        ' by class_e. Any other ds leaves Meldung empty, so only the prefix line is printed.
        Masseinheit1 = UCase(Trim(VP_SM(1).ds))
        If Masseinheit1 = "01" Or Masseinheit1 = "03" Then
            Meldung = UCase(Trim(VP_SM(1).ds)) & MDIALOG(8, 92) & CStr(VP_SM(1).class_e)
        ElseIf Masseinheit1 = "025" Or Masseinheit1 = "040" Then
            Meldung = UCase(Trim(VP_SM(1).ds)) & MDIALOG(8, 91) & CStr(VP_SM(1).class_e)
        End If
        RTB1.SelectionFont = New Font("Courier New", 10)
        RTB1.SelectedText = MDIALOG(8, 97) & Meldung & vbCr

        Meldung = ""
        ' Looks up the inlet inch size in the dialog entries 63 to 89. Each entry is split at its
        ' first "|" into a label part and a list part. The first entry whose list contains the
        ' size wins, and no match leaves Meldung empty.
        Masseinheit1 = VP_SM(1).dn_e_zoll
        For iWert As Integer = 63 To 89
            ' Entries without any "|" are skipped.
            iAlpha = InStr(MDIALOG(8, iWert), "|")
            If iAlpha > 0 Then
                BB = Trim(Mid(MDIALOG(8, iWert), 1, iAlpha - 1))
                ' Mid from the pipe position keeps the leading "|". This lets the first size in
                ' the list match the "|size|" pattern below.
                ResWert = Trim(Mid(MDIALOG(8, iWert), iAlpha))
                Masseinheit2 = "|" & Trim(Masseinheit1) & "|"
                ' Wrapping the trimmed size in pipes makes the match whole-token. For example,
                ' with an entry "Text|1|2|" and the size "2", ResWert is "|1|2|", it contains
                ' "|2|", and Meldung becomes "2 Text". A size of "1/2" would not match inside
                ' "|11/2|".
                If InStr(ResWert, Masseinheit2) > 0 Then Meldung = Masseinheit1 & " " & BB : Exit For
            End If
        Next iWert
        RTB1.SelectionFont = New Font("Courier New", 10)
        RTB1.SelectedText = MDIALOG(8, 98) & Meldung & vbCr

        Meldung = ""
        ' Same lookup as above, for the outlet inch size. The result is printed under the prefix
        ' MDIALOG(8, 99).
        Masseinheit1 = VP_SM(1).dn_a_zoll
        For iWert As Integer = 63 To 89
            iAlpha = InStr(MDIALOG(8, iWert), "|")
            If iAlpha > 0 Then
                BB = Trim(Mid(MDIALOG(8, iWert), 1, iAlpha - 1))
                ResWert = Trim(Mid(MDIALOG(8, iWert), iAlpha))
                Masseinheit2 = "|" & Trim(Masseinheit1) & "|"
                If InStr(ResWert, Masseinheit2) > 0 Then Meldung = Masseinheit1 & " " & BB : Exit For
            End If
        Next iWert
        RTB1.SelectionFont = New Font("Courier New", 10)
        RTB1.SelectedText = MDIALOG(8, 99) & Meldung & vbCr


        '---------------- RTB1 Protokollieren --------------------
        RTB1.SelectedText = vbCr
        ' Every flagged message below is written in this one colour. The bitmap inserted before
        ' each message carries the visual marker.
        Dim Textfarbe As Color = Color.Black

        'SM_PAnsprech_BARA[NB:=Unten]
        If VP_SM(1).F02 = -1 Then
            ' The pressure values are converted from unit 2 to unit 1 of group 1 before being
            ' formatted. The unit label fetched next describes the target unit.
            UNITGruppe = 1
            UNITEinheitNeu = 1
            UNITEinheit = 2
            UNITWert = pansprech_BARA
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)

            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            ' UNITText is fetched once and reused for the second value, which is valid because
            ' group and target unit do not change between the two conversions.
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            Masseinheit1 = UNITra & " " & UNITText


            '-------------------
            UNITWert = pansprech_min_BARA
            ' The second value goes through the same conversion. Masseinheit1 and Masseinheit2
            ' then fill the "#" and "~" placeholders of the dialog template.
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            Masseinheit2 = UNITra & " " & UNITText

            ' The template text is loaded first, and "#" is replaced with the first value and "~"
            ' with the second.
            Meldung = BDIALOG(101)
            UTILITYStringReplace("#", Masseinheit1, Meldung)
            UTILITYStringReplace("~", Masseinheit2, Meldung)

            ' The shared marker bitmap is inserted before each message, so each flagged message
            ' starts with the same image.
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & MarkerCSV)

            RTB1.SelectionColor = Textfarbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = Meldung & vbCr
        End If

        'SM_PAnsprech_BARA[NB:=oben]
        If VP_SM(1).F03 = -1 Then
            ' Builds the message for F03 from the converted pansprech and pemax values, in the
            ' same way as for F02.
            UNITGruppe = 1
            UNITEinheitNeu = 1
            UNITEinheit = 2
            UNITWert = pansprech_BARA
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)

            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            Masseinheit1 = UNITra & " " & UNITText


            '-------------------
            UNITWert = pemax_BARA
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            Masseinheit2 = UNITra & " " & UNITText

            ' UNITErgebnis here is the converted pemax, from the most recent conversion. A
            ' positive limit uses the template with both values. A zero or negative limit uses a
            ' fixed text without placeholders.
            If UNITErgebnis > 0 Then
                Meldung = BDIALOG(124)
                UTILITYStringReplace("#", Masseinheit1, Meldung)
                UTILITYStringReplace("~", Masseinheit2, Meldung)
            Else
                Meldung = BDIALOG(125)
            End If

            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & MarkerCSV)

            RTB1.SelectionColor = Textfarbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = Meldung & vbCr
        End If

        'F04 Trueana
        If VP_SM(1).F04 = -1 Then
            ' Fixed text with no values inserted. Only the flag decides whether it appears.
            Meldung = BDIALOG(106)

            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & MarkerCSV)

            RTB1.SelectionColor = Textfarbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = Meldung & vbCr
        End If

        'F05 Trueana
        If VP_SM(1).F05 = -1 Then
            Meldung = BDIALOG(107)

            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & MarkerCSV)

            RTB1.SelectionColor = Textfarbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = Meldung & vbCr
        End If


        'SM_pgegen_kon_BARA[NB := EMax](pgegen_kon (Eingabe) < 1,01 bara)
        If VP_SM(1).F10 = -1 Then
            ' Percent messages skip unit conversion and only format the fraction × 100. These
            ' protocol checks do not test Haube; they rely on F10 to F13 and F14 to F17 being set
            ' only for the matching hood.
            UNITGruppe = 21
            UNITEinheitNeu = 2
            UNITWert = v_pgegen_kon_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            Masseinheit1 = UNITra & " %"
            '-------------------
            UNITWert = v_pgegen_kon_max_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            Masseinheit2 = UNITra & " %"
            '-------------------
            Meldung = BDIALOG(109)
            UTILITYStringReplace("#", Masseinheit1, Meldung)
            UTILITYStringReplace("~", Masseinheit2, Meldung)
            '-------------------
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & MarkerCSV)
            '-------------------
            RTB1.SelectionColor = Textfarbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = Meldung & vbCr
        End If


        'Überpüfung CMAX (pgegen_var_BARA [NB := EMax])
        If VP_SM(1).F11 = -1 Then
            ' The F11 message is fixed text, unlike its hood B counterpart F15, which inserts both
            ' percentages.
            Meldung = BDIALOG(112)

            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & MarkerCSV)

            RTB1.SelectionColor = Textfarbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = Meldung & vbCr
        End If


        ' Inserts dv and dv_max as percentages. A stored 0.05 appears as 5 %.
        If VP_SM(1).F12 = -1 Then
            UNITGruppe = 21
            UNITEinheitNeu = 2
            UNITWert = dv_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            Masseinheit1 = UNITra & " %"
            '-------------------
            UNITWert = dv_max_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            Masseinheit2 = UNITra & " %"
            '-------------------
            Meldung = BDIALOG(115)
            UTILITYStringReplace("#", Masseinheit1, Meldung)
            UTILITYStringReplace("~", Masseinheit2, Meldung)
            '-------------------
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & MarkerCSV)
            '-------------------
            RTB1.SelectionColor = Textfarbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = Meldung & vbCr
        End If


        'SM_pawirk_bara C <= 1
        If VP_SM(1).F13 = -1 Then
            ' Same conversion pattern as the F03 block, with pawirk and pamax_c. The template
            ' choice depends on whether the converted pamax_c is positive.
            UNITGruppe = 1
            UNITEinheitNeu = 1
            UNITEinheit = 2
            UNITWert = pawirk_BARA
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)

            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            Masseinheit1 = UNITra & " " & UNITText


            '-------------------
            UNITWert = pamax_c_BARA
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            Masseinheit2 = UNITra & " " & UNITText

            ' UNITErgebnis holds the converted pamax_c, the last value converted, and not pawirk.
            If UNITErgebnis > 0 Then
                Meldung = BDIALOG(126)
                UTILITYStringReplace("#", Masseinheit1, Meldung)
                UTILITYStringReplace("~", Masseinheit2, Meldung)
            Else
                Meldung = BDIALOG(127)
            End If

            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & MarkerCSV)

            RTB1.SelectionColor = Textfarbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = Meldung & vbCr
        End If


        'SM_pgegen_kon_BARA[NB := EMax](pgegen_kon (Eingabe) < 1,01 bara)
        If VP_SM(1).F14 = -1 Then
            ' Hood B counterpart of the F10 message, using template 110 instead of 109.
            UNITGruppe = 21
            UNITEinheitNeu = 2
            UNITWert = v_pgegen_kon_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            Masseinheit1 = UNITra & " %"
            '-------------------
            UNITWert = v_pgegen_kon_max_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            Masseinheit2 = UNITra & " %"
            '-------------------
            Meldung = BDIALOG(110)
            UTILITYStringReplace("#", Masseinheit1, Meldung)
            UTILITYStringReplace("~", Masseinheit2, Meldung)
            '-------------------
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & MarkerCSV)
            '-------------------
            RTB1.SelectionColor = Textfarbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = Meldung & vbCr
        End If

        ' Inserts the variable back-pressure ratio and its limit as percentages.
        If VP_SM(1).F15 = -1 Then
            UNITGruppe = 21
            UNITEinheitNeu = 2
            UNITWert = v_pgegen_var_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            Masseinheit1 = UNITra & " %"
            '-------------------
            UNITWert = v_pgegen_var_max_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            Masseinheit2 = UNITra & " %"
            '-------------------
            Meldung = BDIALOG(113)
            UTILITYStringReplace("#", Masseinheit1, Meldung)
            UTILITYStringReplace("~", Masseinheit2, Meldung)
            '-------------------
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & MarkerCSV)
            '-------------------
            RTB1.SelectionColor = Textfarbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = Meldung & vbCr
        End If

        'Überprüfung Berechnung
        If VP_SM(1).F16 = -1 Then
            ' Hood B counterpart of the F12 message, using template 116.
            UNITGruppe = 21
            UNITEinheitNeu = 2
            UNITWert = dv_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            Masseinheit1 = UNITra & " %"
            '-------------------
            UNITWert = dv_max_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            Masseinheit2 = UNITra & " %"
            '-------------------
            Meldung = BDIALOG(116)
            UTILITYStringReplace("#", Masseinheit1, Meldung)
            UTILITYStringReplace("~", Masseinheit2, Meldung)
            '-------------------
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & MarkerCSV)
            '-------------------
            RTB1.SelectionColor = Textfarbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = Meldung & vbCr
        End If


        'SM_pawirk_bara B <= EMax
        If VP_SM(1).F17 = -1 Then
            ' Hood B counterpart of the F13 message, comparing pawirk with pamax_b.
            UNITGruppe = 1
            UNITEinheitNeu = 1
            UNITEinheit = 2
            UNITWert = pawirk_BARA
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)

            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            Masseinheit1 = UNITra & " " & UNITText


            '-------------------
            UNITWert = pamax_b_BARA
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            Masseinheit2 = UNITra & " " & UNITText

            ' As for F03 and F13, a non-positive converted limit selects the fixed-text template.
            If UNITErgebnis > 0 Then
                Meldung = BDIALOG(128)
                UTILITYStringReplace("#", Masseinheit1, Meldung)
                UTILITYStringReplace("~", Masseinheit2, Meldung)
            Else
                Meldung = BDIALOG(129)
            End If

            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & MarkerCSV)

            RTB1.SelectionColor = Textfarbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = Meldung & vbCr
        End If

        'SM_pEMax_kleiner_pAnsprechWirk
        If VP_SM(1).F18 = -1 Then
            ' F18 has no row in LVInfo. Its only trace in this view is this protocol message.
            Meldung = BDIALOG(99)

            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & MarkerCSV)

            RTB1.SelectionColor = Textfarbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = Meldung & vbCr
        End If


        'SM_pZuluaessig_groesser_pZuLuftBaare
        If VP_SM(1).F19 = -1 Then
            ' F19 likewise appears only in the protocol.
            Meldung = BDIALOG(98)

            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & MarkerCSV)

            RTB1.SelectionColor = Textfarbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = Meldung & vbCr
        End If

        'F20 Trueana
        If VP_SM(1).F20 = -1 Then
            ' pv_e_PROZENT is inserted without multiplying by 100, which matches the list row. For
            ' example, a stored 3 appears as "3 %". The limit comes from the global value, not
            ' from the record.
            UNITGruppe = 21
            UNITEinheitNeu = 2
            UNITWert = pv_e_PROZENT
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            Masseinheit1 = UNITra & " %"
            '-------------------
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, Global_DruckverlustAmEintritt, Utility_sdecimal, UNITra, 0)
            Masseinheit2 = UNITra & " %"

            Meldung = BDIALOG(97)
            UTILITYStringReplace("#", Masseinheit1, Meldung)
            UTILITYStringReplace("~", Masseinheit2, Meldung)

            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & MarkerCSV)

            RTB1.SelectionColor = Textfarbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = Meldung & vbCr
        End If

        'vak_mitte_grdK >= VBMin
        If VP_SM(1).F21 = -1 Then
            ' Temperatures are converted from unit 3 to unit 1 of group 2. te_min comes from the
            ' record, and the second value comes from the form's temperature in its own stored
            ' unit.
            UNITGruppe = 2
            UNITEinheitNeu = 1
            UNITEinheit = 3
            UNITWert = te_min_grdK
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            Masseinheit1 = UNITra & " " & UNITText
            '-------------------
            UNITGruppe = 2
            UNITEinheitNeu = 1
            ' The source unit for the form temperature is read from GlobalBufferV4, so that input
            ' can be in any unit the form allows.
            UNITEinheit = GlobalBufferV4.bau.form2_u_temp
            UNITWert = GlobalBufferV4.bau.form2_temp
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            ' A conversion result equal to MDEF is replaced by 0 before formatting, so the message
            ' shows a zero instead of the marker value.
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            Masseinheit2 = UNITra & " " & UNITText

            Meldung = BDIALOG(121)
            ' Placeholders are swapped compared with the other blocks. "#" receives the form
            ' temperature and "~" receives te_min.
            UTILITYStringReplace("#", Masseinheit2, Meldung)
            UTILITYStringReplace("~", Masseinheit1, Meldung)

            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & MarkerCSV)

            RTB1.SelectionColor = Textfarbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = Meldung & vbCr
        End If

        'te_max_grdK >= vak_mitte_grdK
        If VP_SM(1).F22 = -1 Then
            ' Same as F21, but with te_max as the record value.
            UNITGruppe = 2
            UNITEinheitNeu = 1
            UNITEinheit = 3
            UNITWert = te_max_grdK
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)

            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            Masseinheit1 = UNITra & " " & UNITText
            '-------------------
            UNITGruppe = 2
            UNITEinheitNeu = 1
            UNITEinheit = GlobalBufferV4.bau.form2_u_temp
            UNITWert = GlobalBufferV4.bau.form2_temp
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)

            ' Same MDEF-to-zero replacement for the form temperature.
            If UNITErgebnis = MDEF Then UNITErgebnis = 0

            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            Masseinheit2 = UNITra & " " & UNITText

            Meldung = BDIALOG(122)
            ' As for F21, "#" gets the form temperature and "~" gets te_max.
            UTILITYStringReplace("#", Masseinheit2, Meldung)
            UTILITYStringReplace("~", Masseinheit1, Meldung)

            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & MarkerCSV)

            RTB1.SelectionColor = Textfarbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = Meldung & vbCr
        End If

        'öffnungsKraft_N_unzureichend
        If VP_SM(1).F27 = -1 Then
            ' F27 is another flag shown only in the protocol, as fixed text.
            Meldung = BDIALOG(96)

            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & MarkerCSV)

            RTB1.SelectionColor = Textfarbe
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = Meldung & vbCr
        End If

        ' Restores read-only mode once all protocol text has been inserted, so the user cannot
        ' edit what this method wrote.
        RTB1.ReadOnly = True
    End Sub


End Class
