Option Strict Off
Option Explicit On

Partial Public Class sdaten7
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the info panel, the check list and the report for the SEP candidate at index pos. The
    ''' candidate is copied into VP_SEP(1), and everything after that reads slot 1 only. The list
    ''' shows each input, its limit and the result of each F flag. RTB1 gets the valve heading, the
    ''' connection lines and one text per failed flag.
    ''' </summary>
    Private Sub AuswertenSEP(ByVal Haube As String, ByVal pos As Integer)
        Dim c As Control
        Dim msg As String = ""
        Dim txt1 As String = ""
        Dim txt2 As String = ""
        ' AuswertenMarkerSEP fills this name. Every warning in RTB1 then inserts the bitmap found
        ' at the local temp directory joined with this name, so an empty name leaves only the
        ' directory path.
        Dim MarkerBitmapName As String = ""
        Dim Farbe As System.Drawing.Color
        Dim pansprech_bara, pberechnen_bara, peigengegendruck_bara, pansprech_min_bara, pansprech_max_bara As Single
        Dim pemax_bara, pamax_bara, pgegen_bara, pgegen_kon_bara, pgegen_var_bara As Single
        Dim v_pgegen_kon, v_pgegen_var, v_pgegen_kon_max, v_pgegen_var_max As Single
        Dim pawirk_bara, pamax_c_bara, pv_e_prozent, dv_prozent, dv_max_prozent As Single
        Dim MarkerCode As Integer
        Dim te_grdK, te_min_grdK, te_max_grdK, pewirk, pv_e_bar, pansprechwirk As Single
        Dim ZetaBekannt As Integer
        Dim sName As String = ""
        Dim sWert As String = ""
        Dim sEinheit As String = ""
        Dim i As Integer
        Dim te_design_grdC, ta_design_grdC, pe_design_bara, pa_design_bara As Single
        ' Holds the per-material temperature result in both material loops. It is set again for
        ' each index before it is tested, so no value carries over from one material to the next.
        Dim KonTempFehler As Boolean
        Dim txtSKB1 As String = ""
        Dim iMax As Integer
        Dim sAusfuehrungSE As String = ""
        Dim sAusfuehrungSOH As String = ""

        ' Slot 1 is reset here and then replaced by the candidate at pos.
        [Global].VP_SEP(1).Initialize()
        ' The check list is emptied before any rows are built. The rows added below then appear
        ' strictly in call order, starting with the heading row.
        LVInfo.Items.Clear()
        ' Every Label in PanelInfo is blanked first. Fields not set below, such as Baureihe and
        ' Stellring, must not keep values from a previously shown valve.
        For Each c In PanelInfo.Controls
            If TypeOf c Is Label Then c.Text = ""
        Next
        LabelVentilSerieIntern.Text = "SEP"
        ' Haube is passed ByVal, so upper-casing it here does not change the caller's string.
        Haube = Haube.ToUpper()
        ' No range check is made on pos before this lookup. The caller must pass an index that
        ' exists in VP_SEP_O.
        [Global].VP_SEP(1) = [Global].VP_SEP_O(pos)
        LabelVentilOptimal.Text = CStr([Global].VP_SEP(1).Optimal)
        txtSKB1 = UCase(Trim([Global].VP_SEP(1).skb))
        LabelVentilSchweissende.Text = [Global].VP_SEP(1).AusfuehrungMitSE
        LabelVentilSerieIntern.Text = "SEP"
        LabelVentilBez.Text = [Global].VP_SEP(1).VentilBez
        LabelVentilDNE.Text = CStr([Global].VP_SEP(1).dn_e)
        LabelVentilDNA.Text = CStr([Global].VP_SEP(1).dn_a)
        LabelVentilDNEzoll.Text = [Global].VP_SEP(1).dn_e_zoll
        LabelVentilDNAzoll.Text = [Global].VP_SEP(1).dn_a_zoll
        LabelVentilBaureihe.Text = ""
        LabelVentilDS.Text = [Global].VP_SEP(1).ds_e
        LabelVentilDSa.Text = [Global].VP_SEP(1).ds_a
        LabelVentilSKB.Text = [Global].VP_SEP(1).skb
        ' The label shows the upper-cased Haube, not the text the caller passed.
        LabelVentilHaube.Text = Haube
        LabelVentilAusfuehrung.Text = [Global].VP_SEP(1).AusfuehrungSOH
        ' This label shows the caller's index pos, not a field of the record, so it identifies
        ' which candidate in VP_SEP_O is on display.
        LabelVentilPos.Text = CStr(pos)
        LabelVentilClass_E.Text = CStr([Global].VP_SEP(1).pn_e)
        LabelVentilClass_A.Text = CStr([Global].VP_SEP(1).pn_a)
        LabelVentilStellring.Text = ""
        LabelVentilSerie.Text = [Global].VP_SEP(1).serie
        LabelVentilMenge.Text = CStr([Global].VP_SEP(1).Stueck)
        LabelVentilMatCode.Text = [Global].VP_SEP(1).MatCode
        LabelVentilMatcodeEinsetzbar.Text = [Global].VP_SEP(1).MatcodeEinsetzbar
        LabelVentiliwahl.Text = CStr([Global].VP_SEP(1).iwahl)
        LabelVentilifeld.Text = CStr([Global].VP_SEP(1).ifeld)
        LabelAlpha_fluess_ist.Text = CStr([Global].VP_SEP(1).alpha_fluess_ist)
        LabelAlpha_gas_ist.Text = CStr([Global].VP_SEP(1).alpha_gas_ist)
        LabelSortiment.Text = CStr([Global].VP_SEP(1).iSortiment)
        LabelRegelwerk.Text = [Global].VP_SEP(1).regelwerk
        ' msg goes to LabelVentilStatus right after this call, because msg is reused as scratch
        ' text further down. MarkerBitmapName from this call is the bitmap placed in front of
        ' every warning in RTB1.
        AuswertenMarkerSEP([Global].VP_SEP(1).Passt, "AuswertenSEP", MarkerCode, msg, MarkerBitmapName)
        LabelVentilStatus.Text = msg
        ' The raw Passt value is shown next to the text that AuswertenMarkerSEP derived from it,
        ' so both the code and its wording are visible.
        LabelVentilStatus1.Text = [Global].VP_SEP(1).Passt
        ' Values are trimmed and upper-cased so the "SE", "SEE" and "" comparisons below ignore
        ' case and padding.
        sAusfuehrungSE = Trim(UCase([Global].VP_SEP(1).AusfuehrungMitSE))
        sAusfuehrungSOH = Trim(UCase([Global].VP_SEP(1).AusfuehrungSOH))
        ' Most numeric inputs are read into locals once here. The F flags, the pmax_ansi material
        ' arrays and a few single values are still read straight from slot 1 further down.
        pansprech_bara = [Global].VP_SEP(1).pansprech_BARA
        pberechnen_bara = [Global].VP_SEP(1).pberechnen_BARA
        peigengegendruck_bara = [Global].VP_SEP(1).peigengegendruck_BARA
        pansprech_min_bara = [Global].VP_SEP(1).pansprech_min_BARA
        pansprech_max_bara = [Global].VP_SEP(1).pansprech_max_BARA
        pemax_bara = [Global].VP_SEP(1).pemax_BARA
        pamax_bara = [Global].VP_SEP(1).pamax_BARA
        pgegen_bara = [Global].VP_SEP(1).pgegen_BARA
        pgegen_kon_bara = [Global].VP_SEP(1).pgegen_kon_BARA
        pgegen_var_bara = [Global].VP_SEP(1).pgegen_var_BARA
        v_pgegen_kon = [Global].VP_SEP(1).v_pgegen_kon_PROZENT
        v_pgegen_var = [Global].VP_SEP(1).v_pgegen_var_PROZENT
        v_pgegen_kon_max = [Global].VP_SEP(1).v_pgegen_kon_max_PROZENT
        v_pgegen_var_max = [Global].VP_SEP(1).v_pgegen_var_max_PROZENT
        pawirk_bara = [Global].VP_SEP(1).pawirk_BARA
        pamax_c_bara = [Global].VP_SEP(1).pamax_c_BARA
        dv_prozent = [Global].VP_SEP(1).dv_PROZENT
        dv_max_prozent = [Global].VP_SEP(1).dv_max_PROZENT
        pv_e_prozent = [Global].VP_SEP(1).pv_e_PROZENT
        ' The three te values are Kelvin and are shifted by 273.15 for display. The design
        ' temperatures read below are used as they are.
        te_min_grdK = [Global].VP_SEP(1).te_min_grdK
        te_max_grdK = [Global].VP_SEP(1).te_max_grdK
        te_grdK = [Global].VP_SEP(1).te_grdK
        pv_e_bar = [Global].VP_SEP(1).pv_e_BAR
        pewirk = [Global].VP_SEP(1).pewirk
        pansprechwirk = [Global].VP_SEP(1).pansprechwirk
        ZetaBekannt = [Global].VP_SEP(1).ZetaBekannt
        ' The design values are passed to UnitAufbereiten unchanged, without the Kelvin offset
        ' used for te, so they must already be in °C and bara.
        te_design_grdC = [Global].VP_SEP(1).pmax_ansi_te_design_GrdC
        ta_design_grdC = [Global].VP_SEP(1).pmax_ansi_ta_design_GrdC
        pe_design_bara = [Global].VP_SEP(1).pmax_ansi_pe_design_bara
        pa_design_bara = [Global].VP_SEP(1).pmax_ansi_pa_design_bara
        sName = "SEP_PMAX_B16_5 (Ansprech- und Gegendrücke)"
        ' Any value other than "SE" or "SEE" keeps the flanged B16.5 heading.
        If sAusfuehrungSE = "SE" Then sName = "Ventil mit Schweissenden (Ansprech- und Gegendrücke)"
        If sAusfuehrungSE = "SEE" Then sName = "Ventil mit Schweissende am Eintritt und Flansch am Austritt (Ansprech- und Gegendrücke)"
        sWert = ""
        sEinheit = ""
        ' The fourth argument follows the same pattern throughout: -1 for plain rows, 0 for a
        ' failed check (drawn red) and 1 for a passed check.
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        ' te is held in Kelvin and converted here for display. For example, 423.15 K is shown as
        ' 150.00 °C.
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, CSng(te_grdK - 273.15), Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        sName = "   te (Eingabe)"
        ' UnitAufbereiten returns its text through Einheiten.UNITra. sWert must therefore be taken
        ' after the call and before the next call overwrites UNITra. The return code in UNITRcode
        ' is not checked anywhere in this method.
        sWert = Einheiten.UNITra
        sEinheit = "°C"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, te_design_grdC, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        ' A value of -3.0E+33 is shown as an empty field instead of a number. The same rule
        ' applies to every design value below.
        If te_design_grdC = -MDEF Then Einheiten.UNITra = ""
        sName = "   te_design (Eingabe Eintritt)"
        sWert = Einheiten.UNITra
        sEinheit = "°C"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, ta_design_grdC, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        If ta_design_grdC = -MDEF Then Einheiten.UNITra = ""
        sName = "   te_design (Eingabe Austritt)"
        sWert = Einheiten.UNITra
        sEinheit = "°C"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, pansprech_bara, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        sName = "   pansprech (Eingabe)"
        sWert = Einheiten.UNITra
        sEinheit = "bara"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        ' The same Kelvin offset applies to the limits. For example, a te_min of 253.15 K is
        ' listed as -20.00 °C.
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, CSng(te_min_grdK - 273.15), Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        sName = "   te_min (min. Einsatzbereich)"
        sWert = Einheiten.UNITra
        sEinheit = "°C"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, CSng(te_max_grdK - 273.15), Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        sName = "   te_max (max. Einsatzbereich)"
        sWert = Einheiten.UNITra
        sEinheit = "°C"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, pansprech_min_bara, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        sName = "   pansprech_min (VentilDatenbank)"
        sWert = Einheiten.UNITra
        sEinheit = "bara"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, pansprech_max_bara, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        sName = "   pansprech_max (VentilDatenbank)"
        sWert = Einheiten.UNITra
        sEinheit = "bara"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, pemax_bara, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        ' The row name takes B16_5_Text_e from the record, so the label of this row can change
        ' from one candidate to the next.
        sName = "   pemax " & [Global].VP_SEP(1).B16_5_Text_e
        sWert = Einheiten.UNITra
        sEinheit = "bara"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        ' For every F flag, -1 means the check is hit and shows "True" in red. Any other value
        ' shows "False".
        If [Global].VP_SEP(1).F21 = -1 Then
            ' This method only reads the F flags and never sets them, so every result shown here
            ' was decided before the call. For F21, F22, F28 and F29 a hit gets a longer name than
            ' a pass. The other flags use the same name in both branches.
            sName = "   te < te_min (min. Einsatzbereich unterschritten)"
            sWert = "True"
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, 0, "RED", "WHITE", "Courier New", 8.25F)
        Else
            sName = "   te < te_min"
            sWert = "False"
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, 1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If
        If [Global].VP_SEP(1).F22 = -1 Then
            sName = "   te > te_max (max. Einsatzbereich überschritten)"
            sWert = "True"
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, 0, "RED", "WHITE", "Courier New", 8.25F)
        Else
            sName = "   te > te_max"
            sWert = "False"
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, 1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If
        If [Global].VP_SEP(1).F28 = -1 Then
            sName = "   te_design (Eintritt) > te_max (max. Einsatzbereich überschritten)"
            sWert = "True"
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, 0, "RED", "WHITE", "Courier New", 8.25F)
        Else
            sName = "   te_design (Eintritt) > te_max"
            sWert = "False"
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, 1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If
        If [Global].VP_SEP(1).F29 = -1 Then
            sName = "   te_design (Austritt) > te_max (max. Einsatzbereich überschritten)"
            sWert = "True"
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, 0, "RED", "WHITE", "Courier New", 8.25F)
        Else
            sName = "   te_design (Austritt) > te_max"
            sWert = "False"
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, 1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If
        If [Global].VP_SEP(1).F02 = -1 Then
            sName = "   pansprech < pansprech_min"
            sWert = "True"
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, 0, "RED", "WHITE", "Courier New", 8.25F)
        Else
            sName = "   pansprech < pansprech_min"
            sWert = "False"
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, 1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If
        If [Global].VP_SEP(1).F23 = -1 Then
            sName = "   pansprech > pansprech_max"
            sWert = "True"
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, 0, "RED", "WHITE", "Courier New", 8.25F)
        Else
            sName = "   pansprech > pansprech_max"
            sWert = "False"
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, 1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If
        If [Global].VP_SEP(1).F03 = -1 Then
            sName = "   pansprech > pemax"
            sWert = "True"
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, 0, "RED", "WHITE", "Courier New", 8.25F)
        Else
            sName = "   pansprech > pemax"
            sWert = "False"
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, 1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If
        ' UNITra is used as plain scratch text here, not as formatter output. An empty mat_code
        ' gives a row with an empty value.
        Einheiten.UNITra = Trim([Global].VP_SEP(1).pmax_matcode)
        If Einheiten.UNITra = "" Then
            sName = "   mat_code (Temperatur abhängig gewählt)"
            sWert = Einheiten.UNITra
            sEinheit = ""
        Else
            sName = "   mat_code (Temperatur abhängig gewählt)"
            sWert = Einheiten.UNITra
            sEinheit = ""
        End If
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        ' A row with empty name, value and unit is used as a visual separator between groups.
        sName = ""
        sWert = ""
        sEinheit = ""
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        ' The row name carries no unit. The value is built by appending to the "Bekannt : "
        ' prefix.
        sName = "Rohrleitungswiderstände"
        sWert = "Bekannt : "
        ' Only 0 and 1 are mapped. Any other ZetaBekannt value leaves the row as "Bekannt : " with
        ' no result.
        If ZetaBekannt = 0 Then sWert &= "False"
        If ZetaBekannt = 1 Then sWert &= "True"
        sEinheit = ""
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        ' Diameters use the same formatter as the pressures, so they get two decimals as well,
        ' shown in mm.
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, [Global].VP_SEP(1).dn_e, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        sName = "   dn_e"
        sWert = Einheiten.UNITra
        sEinheit = "mm"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, [Global].VP_SEP(1).drohr_e, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        sName = "   drohr_e"
        sWert = Einheiten.UNITra
        sEinheit = "mm"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        ' The row text gives the rule. With dn_e = 50 mm, the inlet pipe is flagged when drohr_e
        ' is below 45 mm.
        If [Global].VP_SEP(1).F04 = -1 Then
            sName = "   drohr_e < (0.9 * dn_e)"
            sWert = "True"
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, 0, "RED", "WHITE", "Courier New", 8.25F)
        Else
            sName = "   drohr_e < (0.9 * dn_e)"
            sWert = "False"
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, 1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If
        sName = ""
        sWert = ""
        sEinheit = ""
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, [Global].VP_SEP(1).dn_a, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        sName = "   dn_a"
        sWert = Einheiten.UNITra
        sEinheit = "mm"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, [Global].VP_SEP(1).drohr_a, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        sName = "   drohr_a"
        sWert = Einheiten.UNITra
        sEinheit = "mm"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        ' The outlet uses the same rule as the inlet. With dn_a = 80 mm, the outlet pipe is
        ' flagged when drohr_a is below 72 mm.
        If [Global].VP_SEP(1).F05 = -1 Then
            sName = "   drohr_a < (0.9 * dn_a)"
            sWert = "True"
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, 0, "RED", "WHITE", "Courier New", 8.25F)
        Else
            sName = "   drohr_a < (0.9 * dn_a)"
            sWert = "False"
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, 1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If
        sName = ""
        sWert = ""
        sEinheit = ""
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        sName = "Druckverlust am Entritt"
        sWert = ""
        sEinheit = ""
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        ' Each block whose formula uses pansprech lists it again as its own first value. This
        ' block and both back-pressure blocks repeat the same number.
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, pansprech_bara, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        sName = "   pansprech (Eingabe)"
        sWert = Einheiten.UNITra
        sEinheit = "bara"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, pansprechwirk, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        sName = "   pansprechwirk"
        sWert = Einheiten.UNITra
        sEinheit = "bara"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, pewirk, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        sName = "   pewirk"
        sWert = Einheiten.UNITra
        sEinheit = "bara"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, pv_e_bar, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        ' The value shown is pv_e_bar as stored on the record. It is not recomputed from the two
        ' rows above, so a mismatch with the formula in the label would not be detected here.
        sName = "   pv_e = pansprechwirk - pewirk"
        sWert = Einheiten.UNITra
        sEinheit = "bar"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        ' pv_e_prozent is already a percentage, so it is not multiplied by 100. The back-pressure
        ' and dv ratios below are fractions and are multiplied by 100.
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, pv_e_prozent, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        ' The threshold is formatted into UNITra1 so that UNITra still holds pv_e_prozent for the
        ' row below. Swapping these two calls would print the threshold as the measured loss.
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, [Global].Global_DruckverlustAmEintritt, Utility.Utility_sdecimal, Einheiten.UNITra1, 0)
        ' Worked example: pv_e = 0.3 bar and pansprech = 11 bara give 0.3 / (11 - 1) * 100 = 3.00
        ' %.
        sName = "   pv_e_prozent = (pv_e / (pansprech - 1)) * 100"
        sWert = Einheiten.UNITra
        sEinheit = "%"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        If [Global].VP_SEP(1).F20 = -1 Then
            ' The threshold in this label comes from Global_DruckverlustAmEintritt.
            sName = "   pv_e_prozent >= " & Einheiten.UNITra1 & " %"
            sWert = "True"
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, 0, "RED", "WHITE", "Courier New", 8.25F)
        Else
            sName = "   pv_e_prozent >= " & Einheiten.UNITra1 & " %"
            sWert = "False"
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, 1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If
        sName = ""
        sWert = ""
        sEinheit = ""
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        ' The back-pressure blocks below only display values and flags already computed. None of
        ' the percentages are calculated in this method.
        sName = "Konstanter Gegendruck zu hoch (Haube O)"
        sWert = ""
        sEinheit = ""
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, pansprech_bara, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        sName = "   pansprech (Eingabe)"
        sWert = Einheiten.UNITra
        sEinheit = "bara"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, pgegen_kon_bara, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        sName = "   pgegen_kon (Eingabe)"
        sWert = Einheiten.UNITra
        sEinheit = "bara"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        ' v_pgegen_kon is a fraction, shown as a percentage. Subtracting 1 from the bara values
        ' turns them into approximate gauge pressures. Example: pgegen_kon = 2 bara and pansprech
        ' = 11 bara give (2 - 1) / (11 - 1) = 0.1, shown as 10.00 %.
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, v_pgegen_kon * 100.0F, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        sName = "   v_pgegen_kon = (pgegen_kon - 1) / (pansprech - 1)"
        sWert = Einheiten.UNITra
        sEinheit = "%"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        ' The maximum is also a fraction and gets the same scaling. A stored 0.1 is listed as
        ' 10.00 %.
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, v_pgegen_kon_max * 100.0F, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        sName = "   v_pgegen_kon_max"
        sWert = Einheiten.UNITra
        sEinheit = "%"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        If [Global].VP_SEP(1).F06 = -1 Then
            sName = "   v_pgegen_kon > v_pgegen_kon_max"
            sWert = "True"
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, 0, "RED", "WHITE", "Courier New", 8.25F)
        Else
            sName = "   v_pgegen_kon > v_pgegen_kon_max"
            sWert = "False"
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, 1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If
        sName = ""
        sWert = ""
        sEinheit = ""
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        sName = "Variabler Gegendruck vorhanden (Haube O)"
        sWert = ""
        sEinheit = ""
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, pansprech_bara, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        sName = "   pansprech (Eingabe)"
        sWert = Einheiten.UNITra
        sEinheit = "bara"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, pgegen_var_bara, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        sName = "   pgegen_var (Eingabe)"
        sWert = Einheiten.UNITra
        sEinheit = "bara"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        ' Same scaling as the constant back pressure. Example: pgegen_var = 3 bara and pansprech =
        ' 11 bara give 0.2, shown as 20.00 %.
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, v_pgegen_var * 100.0F, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        sName = "   v_pgegen_var = (pgegen_var - 1) / (pansprech - 1)"
        sWert = Einheiten.UNITra
        sEinheit = "%"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        ' Same scaling for the variable limit. A stored 0.25 is listed as 25.00 %.
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, v_pgegen_var_max * 100.0F, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        sName = "   v_pgegen_var_max"
        sWert = Einheiten.UNITra
        sEinheit = "%"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        If [Global].VP_SEP(1).F07 = -1 Then
            sName = "   v_pgegen_var > v_pgegen_var_max"
            sWert = "True"
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, 0, "RED", "WHITE", "Courier New", 8.25F)
        Else
            sName = "   v_pgegen_var > v_pgegen_var_max"
            sWert = "False"
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, 1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If
        sName = ""
        sWert = ""
        sEinheit = ""
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        ' The calculated back-pressure block appears only when the back pressure exceeds 1.0 bara
        ' or pipe resistances are known. Otherwise the F08 row is left out of the list. The F08
        ' text in RTB1 is still written whenever the flag is set.
        If pgegen_bara > 1.0F Or ZetaBekannt = 1 Then
            ' The test above is strict. With pgegen at exactly 1.0 bara and ZetaBekannt = 0, this
            ' whole block, including its separator row, is left out.
            sName = "Errechneter Gegendruck zu hoch (Haube O)"
            sWert = ""
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, pawirk_bara, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
            sName = "   pawirk (aus A_QM)"
            sWert = Einheiten.UNITra
            sEinheit = "bara"
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, pewirk, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
            sName = "   pewirk"
            sWert = Einheiten.UNITra
            sEinheit = "bara"
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
            ' dv is stored as a fraction, like the back-pressure ratios, so it is scaled here for
            ' the list row.
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, dv_prozent * 100.0F, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
            ' Example: pawirk = 3 bara and pewirk = 11 bara give (3 - 1) / (11 - 1) = 0.2, shown
            ' as 20.00 %.
            sName = "   dv = (pawirk - 1) / (pewirk - 1)"
            sWert = Einheiten.UNITra
            sEinheit = "%"
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, dv_max_prozent * 100.0F, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
            sName = "   dv_max"
            sWert = Einheiten.UNITra
            sEinheit = "%"
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
            If [Global].VP_SEP(1).F08 = -1 Then
                sName = "   dv > dv_max"
                sWert = "True"
                sEinheit = ""
                AuswertenLVInfoBelegen(sName, sWert, sEinheit, 0, "RED", "WHITE", "Courier New", 8.25F)
            Else
                sName = "   dv > dv_max"
                sWert = "False"
                sEinheit = ""
                AuswertenLVInfoBelegen(sName, sWert, sEinheit, 1, "BLACK", "WHITE", "Courier New", 8.25F)
            End If
            sName = ""
            sWert = ""
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If
        ' This block is shown for every variant, unlike the calculated back-pressure block above.
        ' Its rows then depend on whether the variant is "SE".
        sName = "Gegendruck zu hoch (Haube O)"
        sWert = ""
        sEinheit = ""
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, pawirk_bara, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
        sName = "   pawirk (aus A_QM)"
        sWert = Einheiten.UNITra
        sEinheit = "bara"
        AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        ' F09 is reported against different limits depending on the variant. For "SE" it is
        ' compared with pamax from the valve database. For the other variants it is compared with
        ' pamax_c.
        If sAusfuehrungSE = "SE" Then
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, pamax_bara, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
            sName = "   pamax (Ventildatenbank]"
            sWert = Einheiten.UNITra
            sEinheit = "bara"
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
            If [Global].VP_SEP(1).F09 = -1 Then
                sName = "   pawirk > pamax"
                sWert = "True"
                sEinheit = ""
                AuswertenLVInfoBelegen(sName, sWert, sEinheit, 0, "RED", "WHITE", "Courier New", 8.25F)
            Else
                sName = "   pawirk > pamax"
                sWert = "False"
                sEinheit = ""
                AuswertenLVInfoBelegen(sName, sWert, sEinheit, 1, "BLACK", "WHITE", "Courier New", 8.25F)
            End If
            sName = ""
            sWert = ""
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        Else
            ' For non-"SE" variants both limits are listed, pamax_c first and then pamax. This
            ' gives the two rows that follow, for F09 and F25, their reference values.
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, pamax_c_bara, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
            sName = "   pamax_c"
            sWert = Einheiten.UNITra
            sEinheit = "bara"
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, pamax_bara, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
            sName = "   pamax (aus SEP_PMAX_B16_5 , [0.9*max(te,te_design)]"
            sWert = Einheiten.UNITra
            sEinheit = "bara"
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
            ' The pawirk > pamax_c row appears only when AusfuehrungSOH is empty. The F25 row is
            ' always shown for non-"SE" variants.
            If sAusfuehrungSOH = "" Then
                If [Global].VP_SEP(1).F09 = -1 Then
                    sName = "   pawirk > pamax_c"
                    sWert = "True"
                    sEinheit = ""
                    AuswertenLVInfoBelegen(sName, sWert, sEinheit, 0, "RED", "WHITE", "Courier New", 8.25F)
                Else
                    sName = "   pawirk > pamax_c"
                    sWert = "False"
                    sEinheit = ""
                    AuswertenLVInfoBelegen(sName, sWert, sEinheit, 1, "BLACK", "WHITE", "Courier New", 8.25F)
                End If
            End If
            If [Global].VP_SEP(1).F25 = -1 Then
                sName = "   pawirk > pamax"
                sWert = "True"
                sEinheit = ""
                AuswertenLVInfoBelegen(sName, sWert, sEinheit, 0, "RED", "WHITE", "Courier New", 8.25F)
            Else
                sName = "   pawirk > pamax"
                sWert = "False"
                sEinheit = ""
                AuswertenLVInfoBelegen(sName, sWert, sEinheit, 1, "BLACK", "WHITE", "Courier New", 8.25F)
            End If
            sName = ""
            sWert = ""
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If
        ' Material section. "SE" lists only the chosen and usable code strings from the record.
        ' Every other variant, including "SEE" and an empty value, walks the per-material rating
        ' arrays.
        If sAusfuehrungSE = "SE" Then
            sName = "Ventil mit Schweissenden (Einsetzbare Materialcodes)"
            sWert = ""
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
            sName = "   Matcode gewählt    = " & [Global].VP_SEP(1).MatCode
            sWert = ""
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
            sName = "   Matcode einsetzbar = " & [Global].VP_SEP(1).MatcodeEinsetzbar
            sWert = ""
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        Else
            ' Both material-code lists are scanned up to UBound but stop at the first blank entry.
            ' Entries after a blank are never listed. If element 0 is blank, no inlet material
            ' appears at all. Each listed code repeats the section heading.
            iMax = UBound([Global].VP_SEP(1).pmax_ansi_matcode_e, 1)
            ' All arrays read with index i in this loop must have at least iMax + 1 elements, or
            ' an index error is raised. An array of length zero gives iMax = -1 and no rows.
            For i = 0 To iMax
                ' sWert is used here only to test for the blank entry that ends the list. It is
                ' reset before any row is built.
                sWert = [Global].VP_SEP(1).pmax_ansi_matcode_e(i)
                If Trim(sWert) = "" Then
                    Exit For
                End If
                sName = "SEP_PMAX_AlleMC_B16_5 (Einsetzbare Materialcodes)"
                sWert = ""
                sEinheit = ""
                AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
                sWert = [Global].VP_SEP(1).pmax_ansi_matcode_e(i)
                sName = "   matcode (" & [Global].VP_SEP(1).pmax_ansi_ASMEB16_5_e(i) & ")"
                sEinheit = ""
                AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
                sName = "   EINTRITT"
                sWert = ""
                sEinheit = ""
                AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
                ' The pressure class is shown with CStr and not with the formatter, so it appears
                ' without the two-decimal format.
                Einheiten.UNITra = CStr([Global].VP_SEP(1).pmax_ansi_class_e(i))
                sName = "      class_e"
                sWert = Einheiten.UNITra
                sEinheit = ""
                AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
                Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, [Global].VP_SEP(1).pmax_ansi_temp_e_GrdC(i), Utility.Utility_sdecimal, Einheiten.UNITra, 0)
                sName = "      temp_e = te - 273.15 (te=Eingabe)"
                sWert = Einheiten.UNITra
                sEinheit = "°C"
                AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
                ' te_design is the same for every material, so each material block repeats the
                ' same design temperature.
                Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, te_design_grdC, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
                If te_design_grdC = -MDEF Then Einheiten.UNITra = ""
                sName = "      te_design (Eingabe)"
                sWert = Einheiten.UNITra
                sEinheit = "°C"
                AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
                ' Option Strict Off allows an implicit conversion here. If the source is numeric,
                ' any nonzero value counts as a temperature error.
                KonTempFehler = [Global].VP_SEP(1).pmax_ansi_iKonTemp_e(i)
                ' pmax_ansi_te_GrdC is not indexed by i, so every material shows the same te_c
                ' value. Only the bracketed info text and the range result change per material.
                Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, [Global].VP_SEP(1).pmax_ansi_te_GrdC, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
                sName = "      te_c = Max(temp_e, te_design) [" & [Global].VP_SEP(1).pmax_ansi_sKonTempInfo_e(i)
                sWert = Einheiten.UNITra
                sEinheit = "°C"
                ' When the temperature is out of range, the pressure rows and the pe/pzul_e check
                ' for this material are left out. Only the red temperature row is shown.
                If KonTempFehler Then
                    sName &= " , Temperatur am Eintritt nicht im Range"
                    AuswertenLVInfoBelegen(sName, sWert, sEinheit, 0, "RED", "WHITE", "Courier New", 8.25F)
                Else
                    If Not KonTempFehler Then AuswertenLVInfoBelegen(sName, sWert, sEinheit, 1, "BLACK", "WHITE", "Courier New", 8.25F)
                    ' pberechnen and pe_design are the same for all materials. The pe and pzul_e
                    ' values that follow are read per material.
                    Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, pberechnen_bara, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
                    sName = "      pberechnen (Eingabe)"
                    sWert = Einheiten.UNITra
                    sEinheit = "bara"
                    AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
                    Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, pe_design_bara, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
                    If pe_design_bara = -MDEF Then Einheiten.UNITra = ""
                    sName = "      pe_design (Eingabe)"
                    sWert = Einheiten.UNITra
                    sEinheit = "bara"
                    AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
                    Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, [Global].VP_SEP(1).pmax_ansi_pe_bara(i), Utility.Utility_sdecimal, Einheiten.UNITra, 0)
                    sName = "      pe = Max(pberechnen, pe_design)"
                    sWert = Einheiten.UNITra
                    sEinheit = "bara"
                    AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
                    ' pzul_e is gauge pressure, while pe is absolute. The "+ 1" in the check label
                    ' bridges the two. Example: pzul_e = 19.6 barg flags pe above 20.6 bara.
                    Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, [Global].VP_SEP(1).pmax_ansi_pzul_e_barg(i), Utility.Utility_sdecimal, Einheiten.UNITra, 0)
                    sName = "      pzul_e (" & [Global].VP_SEP(1).pmax_ansi_ASMEB16_5_e(i) & ")"
                    sWert = Einheiten.UNITra
                    sEinheit = "barg"
                    AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLUE", "WHITE", "Courier New", 8.25F)
                    ' A row is added only when the stored result converts to the text "True" or
                    ' "False". Any other text produces no check row for this material.
                    Einheiten.UNITra = CStr([Global].VP_SEP(1).pmax_ansi_fehler_e(i))
                    sName = "      pe > pzul_e + 1"
                    sWert = Einheiten.UNITra
                    sEinheit = ""
                    If Trim(UCase(sWert)) = "TRUE" Then AuswertenLVInfoBelegen(sName, sWert, sEinheit, 0, "RED", "WHITE", "Courier New", 8.25F)
                    If Trim(UCase(sWert)) = "FALSE" Then AuswertenLVInfoBelegen(sName, sWert, sEinheit, 1, "BLACK", "WHITE", "Courier New", 8.25F)
                End If
                ' The separator row is added whether or not the temperature was in range, so every
                ' material block ends the same way.
                sName = ""
                sWert = ""
                sEinheit = ""
                AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
            Next
            ' The outlet loop runs on its own. It is not affected by where the inlet loop stopped,
            ' and it stops at its own first blank matcode.
            iMax = UBound([Global].VP_SEP(1).pmax_ansi_matcode_a, 1)
            For i = 0 To iMax
                sWert = [Global].VP_SEP(1).pmax_ansi_matcode_a(i)
                If Trim(sWert) = "" Then
                    Exit For
                End If
                sName = "SEP_PMAX_AlleMC_B16_5 (Einsetzbare Materialcodes)"
                sWert = ""
                sEinheit = ""
                AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
                sName = "   matcode"
                sWert = [Global].VP_SEP(1).pmax_ansi_matcode_a(i)
                sName = "   matcode (" & [Global].VP_SEP(1).pmax_ansi_ASMEB16_5_a(i) & ")"
                sEinheit = ""
                AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
                sName = "   AUSTRITT"
                sWert = ""
                sEinheit = ""
                AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
                ' The outlet class is shown as plain text, the same way as class_e.
                Einheiten.UNITra = CStr([Global].VP_SEP(1).pmax_ansi_class_a(i))
                sName = "      class_a"
                sWert = Einheiten.UNITra
                sEinheit = ""
                AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
                Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, [Global].VP_SEP(1).pmax_ansi_temp_a_GrdC(i), Utility.Utility_sdecimal, Einheiten.UNITra, 0)
                sName = "      temp_a (Berechnet in A_PA)"
                sWert = Einheiten.UNITra
                sEinheit = "°C"
                AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
                Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, ta_design_grdC, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
                If ta_design_grdC = -MDEF Then Einheiten.UNITra = ""
                sName = "      ta_design (Eingabe)"
                sWert = Einheiten.UNITra
                sEinheit = "°C"
                AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
                ' Same implicit conversion as for the inlet: any nonzero numeric source counts as
                ' an outlet temperature error.
                KonTempFehler = [Global].VP_SEP(1).pmax_ansi_iKonTemp_a(i)
                Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, [Global].VP_SEP(1).pmax_ansi_ta_GrdC, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
                sName = "      ta_c = Max(temp_a, ta_design) [" & [Global].VP_SEP(1).pmax_ansi_sKonTempInfo_a(i)
                sWert = Einheiten.UNITra
                sEinheit = "°C"
                If KonTempFehler Then
                    sName &= " , Temperatur am Austritt nicht im Range"
                    AuswertenLVInfoBelegen(sName, sWert, sEinheit, 0, "RED", "WHITE", "Courier New", 8.25F)
                Else
                    If Not KonTempFehler Then AuswertenLVInfoBelegen(sName, sWert, sEinheit, 1, "BLACK", "WHITE", "Courier New", 8.25F)
                    ' The pawirk values and the relief percentage are single record values, not
                    ' indexed by i. Every outlet material therefore shows the same three numbers.
                    Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, [Global].VP_SEP(1).pmax_ansi_pawirk_vorentspannung_bara, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
                    sName = "      pawirk (ohne Entspannung)"
                    sWert = Einheiten.UNITra
                    sEinheit = "bara"
                    AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
                    Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, [Global].VP_SEP(1).pmax_ansi_pawirk_bara, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
                    ' The relief percentage goes into UNITra1 for the label. UNITra keeps pawirk
                    ' for the value, so these two calls must stay in this order.
                    Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, [Global].VP_SEP(1).pmax_ansi_druckabfall_prozent, Utility.Utility_sdecimal, Einheiten.UNITra1, 0)
                    sName = "      pawirk (mit " & Einheiten.UNITra1 & " % Entspannung)"
                    sWert = Einheiten.UNITra
                    sEinheit = "bara"
                    AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
                    Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, pa_design_bara, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
                    If pa_design_bara = -MDEF Then Einheiten.UNITra = ""
                    sName = "      pa_design (Eingabe)"
                    sWert = Einheiten.UNITra
                    sEinheit = "bara"
                    AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
                    ' pa is read per material, while pa_design above is shared by all materials.
                    Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, [Global].VP_SEP(1).pmax_ansi_pa_bara(i), Utility.Utility_sdecimal, Einheiten.UNITra, 0)
                    sName = "      pa = Max(pawirk, pa_design)"
                    sWert = Einheiten.UNITra
                    sEinheit = "bara"
                    AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
                    Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, [Global].VP_SEP(1).pmax_ansi_pzul_a_barg(i), Utility.Utility_sdecimal, Einheiten.UNITra, 0)
                    sName = "      pzul_a (" & [Global].VP_SEP(1).pmax_ansi_ASMEB16_5_a(i) & ")"
                    sWert = Einheiten.UNITra
                    sEinheit = "barg"
                    AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLUE", "WHITE", "Courier New", 8.25F)
                    ' This row shows the table rating scaled by the material factor. Example: a
                    ' factor of 0.9 turns 20 barg into 18 barg.
                    Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, [Global].VP_SEP(1).pmax_ansi_pzul_a_faktor_barg(i), Utility.Utility_sdecimal, Einheiten.UNITra, 0)
                    sName = "      pzul_a = pzul_a * " & CStr([Global].VP_SEP(1).pmax_ansi_pzul_a_faktor(i)) & " (aus Werkstoff " & [Global].VP_SEP(1).pmax_ansi_DINWstnr_a(i) & ")"
                    sWert = Einheiten.UNITra
                    sEinheit = "barg"
                    AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLUE", "WHITE", "Courier New", 8.25F)
                    ' Same rule as for the inlet: only the stored texts "True" and "False", in any
                    ' case and padding, produce a check row.
                    Einheiten.UNITra = CStr([Global].VP_SEP(1).pmax_ansi_fehler_a(i))
                    sName = "      pa > pzul_a + 1"
                    sWert = Einheiten.UNITra
                    sEinheit = ""
                    If Trim(UCase(sWert)) = "TRUE" Then AuswertenLVInfoBelegen(sName, sWert, sEinheit, 0, "RED", "WHITE", "Courier New", 8.25F)
                    If Trim(UCase(sWert)) = "FALSE" Then AuswertenLVInfoBelegen(sName, sWert, sEinheit, 1, "BLACK", "WHITE", "Courier New", 8.25F)
                End If
                sName = ""
                sWert = ""
                sEinheit = ""
                AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
            Next
            ' The final verdict row follows both material loops. It is always headed by this
            ' section title, even when neither loop listed a material.
            sName = "SEP_PMAX_AlleMC_B16_5 (Einsetzbare Materialcodes)"
            sWert = ""
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
            ' 0 shows "usable" and 1 shows "not usable". Any other value adds no verdict row.
            If [Global].VP_SEP(1).pmax_ansi_fehler = 0 Then
                sName = "Ist ein Materialcode einsetzbar"
                sWert = "True"
                sEinheit = ""
                AuswertenLVInfoBelegen(sName, sWert, sEinheit, 1, "BLACK", "WHITE", "Courier New", 8.25F)
            End If
            If [Global].VP_SEP(1).pmax_ansi_fehler = 1 Then
                sName = "Ist ein Materialcode einsetzbar"
                sWert = "False"
                sEinheit = ""
                AuswertenLVInfoBelegen(sName, sWert, sEinheit, 0, "RED", "WHITE", "Courier New", 8.25F)
            End If
            sName = ""
            sWert = ""
            sEinheit = ""
            AuswertenLVInfoBelegen(sName, sWert, sEinheit, -1, "BLACK", "WHITE", "Courier New", 8.25F)
        End If
        ' Runs of three spaces and then two spaces in the valve name are shortened to single
        ' spaces before it becomes the report heading.
        msg = [Global].VP_SEP(1).VentilBez
        Utility.UTILITYStringReplace("   ", " ", msg)
        Utility.UTILITYStringReplace("  ", " ", msg)
        ' RTB1 must be writable, otherwise the SelectedText inserts below would not add anything.
        RTB1.ReadOnly = False
        ' SelectionColor and SelectionFont apply to the next SelectedText insert. That is why the
        ' font is set again before each line.
        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Arial", 16.0F)
        ' Each inserted line ends with vbCr, which moves the insertion point to a new line for the
        ' next SelectedText.
        RTB1.SelectedText = msg & vbCr
        ' The connection lines follow the variant. "SE" prints both ends with the MDIALOG(8, 110)
        ' suffix and no pressure class. "SEE" does this for the inlet only and prints the outlet
        ' with class pn_a. All other variants print both ends with their class.
        If sAusfuehrungSE = "SE" Then
            msg = UCase(Trim([Global].VP_SEP(1).ds_e)) & [Global].MDIALOG(8, 110)
            RTB1.SelectionFont = New Font("Courier New", 10.0F)
            RTB1.SelectedText = [Global].MDIALOG(8, 100) & msg & vbCr
            ' The two nominal-size lines are the same in all three branches. Only the first and
            ' last lines, for the connection sizes, change between the variants.
            msg = [Global].VP_SEP(1).dn_e_zoll & vbTab & [Global].MDIALOG(8, 41)
            RTB1.SelectionFont = New Font("Courier New", 10.0F)
            RTB1.SelectedText = [Global].MDIALOG(8, 98) & msg & vbCr
            msg = [Global].VP_SEP(1).dn_a_zoll & vbTab & [Global].MDIALOG(8, 42)
            RTB1.SelectionFont = New Font("Courier New", 10.0F)
            RTB1.SelectedText = [Global].MDIALOG(8, 99) & msg & vbCr
            msg = UCase(Trim([Global].VP_SEP(1).ds_a)) & [Global].MDIALOG(8, 110)
            RTB1.SelectionFont = New Font("Courier New", 10.0F)
            RTB1.SelectedText = [Global].MDIALOG(8, 101) & msg & vbCr
        ElseIf sAusfuehrungSE = "SEE" Then
            msg = UCase(Trim([Global].VP_SEP(1).ds_e)) & [Global].MDIALOG(8, 110)
            RTB1.SelectionFont = New Font("Courier New", 10.0F)
            RTB1.SelectedText = [Global].MDIALOG(8, 100) & msg & vbCr
            msg = [Global].VP_SEP(1).dn_e_zoll & vbTab & [Global].MDIALOG(8, 41)
            RTB1.SelectionFont = New Font("Courier New", 10.0F)
            RTB1.SelectedText = [Global].MDIALOG(8, 98) & msg & vbCr
            msg = [Global].VP_SEP(1).dn_a_zoll & vbTab & [Global].MDIALOG(8, 42)
            RTB1.SelectionFont = New Font("Courier New", 10.0F)
            RTB1.SelectedText = [Global].MDIALOG(8, 99) & msg & vbCr
            ' For "SEE" this outlet line is built the same way as the outlet line of the default
            ' branch.
            msg = UCase(Trim([Global].VP_SEP(1).ds_a)) & [Global].MDIALOG(8, 92) & CStr([Global].VP_SEP(1).pn_a)
            RTB1.SelectionFont = New Font("Courier New", 10.0F)
            RTB1.SelectedText = [Global].MDIALOG(8, 101) & msg & vbCr
        Else
            msg = UCase(Trim([Global].VP_SEP(1).ds_e)) & [Global].MDIALOG(8, 92) & CStr([Global].VP_SEP(1).pn_e)
            RTB1.SelectionFont = New Font("Courier New", 10.0F)
            RTB1.SelectedText = [Global].MDIALOG(8, 100) & msg & vbCr
            msg = [Global].VP_SEP(1).dn_e_zoll & vbTab & [Global].MDIALOG(8, 41)
            RTB1.SelectionFont = New Font("Courier New", 10.0F)
            RTB1.SelectedText = [Global].MDIALOG(8, 98) & msg & vbCr
            msg = [Global].VP_SEP(1).dn_a_zoll & vbTab & [Global].MDIALOG(8, 42)
            RTB1.SelectionFont = New Font("Courier New", 10.0F)
            RTB1.SelectedText = [Global].MDIALOG(8, 99) & msg & vbCr
            msg = UCase(Trim([Global].VP_SEP(1).ds_a)) & [Global].MDIALOG(8, 92) & CStr([Global].VP_SEP(1).pn_a)
            RTB1.SelectionFont = New Font("Courier New", 10.0F)
            RTB1.SelectedText = [Global].MDIALOG(8, 101) & msg & vbCr
        End If
        ' An empty line separates the connection data from the warnings.
        RTB1.SelectedText = vbCr
        ' Farbe stays black for every warning. Only the marker bitmap sets the warnings apart from
        ' normal text.
        Farbe = Color.Black
        ' The warnings are written in ascending flag order: F02, F03, F04 to F08, F18 to F23 and
        ' F27. This differs from the check list, where the temperature checks come first. F09,
        ' F25, F28 and F29 appear only in the check list and write no report text.
        If [Global].VP_SEP(1).F02 = -1 Then
            ' Pressures are converted from unit code 2 to unit code 1 of group 1 before
            ' formatting. UNITText is looked up once and reused for txt2, because the limit uses
            ' the same target unit.
            Einheiten.UNITGruppe = 1
            Einheiten.UNITEinheitNeu = 1
            Einheiten.UNITEinheit = 2
            Einheiten.UNITWert = pansprech_bara
            ' UnitUmrechnen takes the target unit before the group and the source unit after it,
            ' and leaves the converted value in UNITErgebnis. UnitAufbereiten then formats
            ' UNITErgebnis, not UNITWert.
            Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
            Einheiten.UnitBestimmenText(Utility.Utility_Sprache, Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITText, "")
            txt1 = Einheiten.UNITra & " " & Einheiten.UNITText
            ' UNITGruppe, UNITEinheitNeu and UNITEinheit keep the values set above, so only
            ' UNITWert has to change for the limit.
            Einheiten.UNITWert = pansprech_min_bara
            Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
            txt2 = Einheiten.UNITra & " " & Einheiten.UNITText
            ' In BDIALOG templates, "#" is replaced by txt1 and "~" by txt2. Here these are the
            ' entered set pressure and the minimum.
            msg = [Global].BDIALOG(101)
            Utility.UTILITYStringReplace("#", txt1, msg)
            Utility.UTILITYStringReplace("~", txt2, msg)
            ' The marker bitmap is inserted before the text, so it stands at the start of the
            ' warning line.
            Utility.UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir & MarkerBitmapName)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10.0F)
            RTB1.SelectedText = msg & vbCr
        End If
        If [Global].VP_SEP(1).F03 = -1 Then
            Einheiten.UNITGruppe = 1
            Einheiten.UNITEinheitNeu = 1
            Einheiten.UNITEinheit = 2
            Einheiten.UNITWert = pansprech_bara
            Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
            Einheiten.UnitBestimmenText(Utility.Utility_Sprache, Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITText, "")
            txt1 = Einheiten.UNITra & " " & Einheiten.UNITText
            ' The test below reads UNITErgebnis as left by this second conversion, so it checks
            ' the converted pemax and not pansprech.
            Einheiten.UNITWert = pemax_bara
            Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
            txt2 = Einheiten.UNITra & " " & Einheiten.UNITText
            ' If pemax converts to zero or less, BDIALOG(125) is used without values instead of
            ' the template with the limit.
            If Einheiten.UNITErgebnis > 0.0F Then
                msg = [Global].BDIALOG(124)
                Utility.UTILITYStringReplace("#", txt1, msg)
                Utility.UTILITYStringReplace("~", txt2, msg)
            Else
                msg = [Global].BDIALOG(125)
            End If
            Utility.UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir & MarkerBitmapName)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10.0F)
            RTB1.SelectedText = msg & vbCr
        End If
        ' F04 to F07 write fixed template texts with no "#" or "~" values filled in.
        If [Global].VP_SEP(1).F04 = -1 Then
            msg = [Global].BDIALOG(106)
            Utility.UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir & MarkerBitmapName)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10.0F)
            RTB1.SelectedText = msg & vbCr
        End If
        If [Global].VP_SEP(1).F05 = -1 Then
            msg = [Global].BDIALOG(107)
            Utility.UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir & MarkerBitmapName)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10.0F)
            RTB1.SelectedText = msg & vbCr
        End If
        If [Global].VP_SEP(1).F06 = -1 Then
            msg = [Global].BDIALOG(108)
            Utility.UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir & MarkerBitmapName)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10.0F)
            RTB1.SelectedText = msg & vbCr
        End If
        If [Global].VP_SEP(1).F07 = -1 Then
            msg = [Global].BDIALOG(111)
            Utility.UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir & MarkerBitmapName)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10.0F)
            RTB1.SelectedText = msg & vbCr
        End If
        ' dv values are fractions. They are multiplied by 100 and only formatted, not converted,
        ' since a percentage has no unit to convert.
        If [Global].VP_SEP(1).F08 = -1 Then
            ' The same group and unit are used as for the list rows, so the report and the check
            ' list print dv with the same formatting.
            Einheiten.UNITGruppe = 21
            Einheiten.UNITEinheitNeu = 2
            Einheiten.UNITWert = dv_prozent * 100.0F
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITWert, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
            txt1 = Einheiten.UNITra & " %"
            Einheiten.UNITWert = dv_max_prozent * 100.0F
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITWert, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
            txt2 = Einheiten.UNITra & " %"
            msg = [Global].BDIALOG(114)
            Utility.UTILITYStringReplace("#", txt1, msg)
            Utility.UTILITYStringReplace("~", txt2, msg)
            Utility.UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir & MarkerBitmapName)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10.0F)
            RTB1.SelectedText = msg & vbCr
        End If
        ' F18, F19 and F27 appear only in the report. They have no row in the check list above.
        If [Global].VP_SEP(1).F18 = -1 Then
            msg = [Global].BDIALOG(99)
            Utility.UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir & MarkerBitmapName)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10.0F)
            RTB1.SelectedText = msg & vbCr
        End If
        If [Global].VP_SEP(1).F19 = -1 Then
            msg = [Global].BDIALOG(98)
            Utility.UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir & MarkerBitmapName)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10.0F)
            RTB1.SelectedText = msg & vbCr
        End If
        ' pv_e_prozent is not scaled here either, because it is already a percentage. UNITra is
        ' reused for the threshold only after txt1 has been built from it, so txt1 must be taken
        ' first.
        If [Global].VP_SEP(1).F20 = -1 Then
            Einheiten.UNITGruppe = 21
            Einheiten.UNITEinheitNeu = 2
            Einheiten.UNITWert = pv_e_prozent
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITWert, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
            txt1 = Einheiten.UNITra & " %"
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, [Global].Global_DruckverlustAmEintritt, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
            txt2 = Einheiten.UNITra & " %"
            msg = [Global].BDIALOG(97)
            Utility.UTILITYStringReplace("#", txt1, msg)
            Utility.UTILITYStringReplace("~", txt2, msg)
            Utility.UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir & MarkerBitmapName)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10.0F)
            RTB1.SelectedText = msg & vbCr
        End If
        ' The placeholders are swapped compared with the pressure messages. "#" gets the entered
        ' temperature (txt2) and "~" gets the limit (txt1).
        If [Global].VP_SEP(1).F21 = -1 Then
            ' The limit is converted from unit 3 to unit 1 of group 2. The unit text looked up
            ' here is also used for the entered temperature below.
            Einheiten.UNITGruppe = 2
            Einheiten.UNITEinheitNeu = 1
            Einheiten.UNITEinheit = 3
            Einheiten.UNITWert = te_min_grdK
            Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
            Einheiten.UnitBestimmenText(Utility.Utility_Sprache, Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITText, "")
            txt1 = Einheiten.UNITra & " " & Einheiten.UNITText
            Einheiten.UNITGruppe = 2
            Einheiten.UNITEinheitNeu = 1
            ' The entered temperature is read from form2 in its own unit and converted to unit 1
            ' of group 2. It then uses the unit text looked up for the limit.
            Einheiten.UNITEinheit = GlobalBufferV4.bau.form2_u_temp
            Einheiten.UNITWert = GlobalBufferV4.bau.form2_temp
            Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
            ' A converted result of 3.0E+33 is printed as 0 instead of as that number.
            If Einheiten.UNITErgebnis = MDEF Then Einheiten.UNITErgebnis = 0.0F
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
            txt2 = Einheiten.UNITra & " " & Einheiten.UNITText
            msg = [Global].BDIALOG(121)
            Utility.UTILITYStringReplace("#", txt2, msg)
            Utility.UTILITYStringReplace("~", txt1, msg)
            Utility.UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir & MarkerBitmapName)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10.0F)
            RTB1.SelectedText = msg & vbCr
        End If
        ' Same steps as for F21, using te_max and its own template. "#" again gets the entered
        ' temperature and "~" the limit.
        If [Global].VP_SEP(1).F22 = -1 Then
            Einheiten.UNITGruppe = 2
            Einheiten.UNITEinheitNeu = 1
            Einheiten.UNITEinheit = 3
            Einheiten.UNITWert = te_max_grdK
            Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
            Einheiten.UnitBestimmenText(Utility.Utility_Sprache, Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITText, "")
            txt1 = Einheiten.UNITra & " " & Einheiten.UNITText
            Einheiten.UNITGruppe = 2
            Einheiten.UNITEinheitNeu = 1
            Einheiten.UNITEinheit = GlobalBufferV4.bau.form2_u_temp
            Einheiten.UNITWert = GlobalBufferV4.bau.form2_temp
            Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
            If Einheiten.UNITErgebnis = MDEF Then Einheiten.UNITErgebnis = 0.0F
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
            txt2 = Einheiten.UNITra & " " & Einheiten.UNITText
            msg = [Global].BDIALOG(122)
            Utility.UTILITYStringReplace("#", txt2, msg)
            Utility.UTILITYStringReplace("~", txt1, msg)
            Utility.UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir & MarkerBitmapName)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10.0F)
            RTB1.SelectedText = msg & vbCr
        End If
        ' The same pattern as F02, using the upper set-pressure limit from the valve database.
        If [Global].VP_SEP(1).F23 = -1 Then
            Einheiten.UNITGruppe = 1
            Einheiten.UNITEinheitNeu = 1
            Einheiten.UNITEinheit = 2
            Einheiten.UNITWert = pansprech_bara
            Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
            Einheiten.UnitBestimmenText(Utility.Utility_Sprache, Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITText, "")
            txt1 = Einheiten.UNITra & " " & Einheiten.UNITText
            Einheiten.UNITWert = pansprech_max_bara
            Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
            txt2 = Einheiten.UNITra & " " & Einheiten.UNITText
            msg = [Global].BDIALOG(123)
            Utility.UTILITYStringReplace("#", txt1, msg)
            Utility.UTILITYStringReplace("~", txt2, msg)
            Utility.UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir & MarkerBitmapName)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10.0F)
            RTB1.SelectedText = msg & vbCr
        End If
        ' F27 writes a fixed template text with no values filled in, the last line of the report.
        If [Global].VP_SEP(1).F27 = -1 Then
            msg = [Global].BDIALOG(96)
            Utility.UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir & MarkerBitmapName)
            RTB1.SelectionColor = Farbe
            RTB1.SelectionFont = New Font("Courier New", 10.0F)
            RTB1.SelectedText = msg & vbCr
        End If
    End Sub
End Class
