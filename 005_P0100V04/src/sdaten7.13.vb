' Shows the evaluation of one VSE valve choice on the form. It copies the chosen record into slot
' 1 of VP_VSE, fills the labels in PanelInfo with its fields, and then appends a report to the
' rich text box RTB1. The report has a heading block first, then one line, with a bitmap in front,
' for each message flag that is set. AuswertenMarkerVSE supplies the status text and the bitmap
' name used by every message line. Pressure and temperature values pass through UnitUmrechnen and
' then UnitAufbereiten, which share the UNIT* variables, so each value must be set up and
' formatted before the next one is loaded.
Imports System.Drawing.Printing

Partial Public Class sdaten7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Haube picks one of the five arrays VP_VSE_0, _1, _2, _4 or _5, and pos indexes into it. Any
    ''' other Haube value matches no branch, so every later step reports slot 1 in whatever state
    ''' the Initialize call leaves it.
    ''' </summary>
    Private Sub AuswertenVSE(ByVal Haube As String, ByVal pos As Integer)

        Dim text0 As String = ""
        Dim text1 As String = ""
        Dim text2 As String = ""
        Dim textbmp As String = ""

        Dim AnzInfo As Integer
        Dim Col As Color

        ' Slot 1 is reset before any branch runs, so an unmatched Haube cannot show the record
        ' left from the previous call.
        VP_VSE(1).Initialize()

        Dim cntrl As Control
        ' Empties the list view and every Label in PanelInfo, so fields this method does not set
        ' stay blank instead of keeping an earlier valve's values.
        LVInfo.Items.Clear()

        For Each cntrl In PanelInfo.Controls
            If (TypeOf cntrl Is Label) = True Then
                cntrl.Text = ""
            End If
        Next cntrl

        Dim pansprech_BARA As Single
        Dim pberechnen_BARA As Single
        Dim peigengegendruck_BARA As Single
        Dim pansprech_min_BARA As Single
        Dim pemax_BARA As Single
        Dim dv_PROZENT As Single
        Dim dv_max_PROZENT As Single
        Dim pv_e_PROZENT As Single
        Dim te_min_grdK As Single
        Dim te_max_grdK As Single
        Dim v_pgegen_kon_PROZENT As Single
        Dim v_pgegen_var_PROZENT As Single
        Dim v_pgegen_kon_max_PROZENT As Single
        Dim v_pgegen_var_max_PROZENT As Single

        ' The upper-cased value is used for the branch tests, for LabelVentilHaube and for the
        ' later test that skips the Baureihe line.
        Haube = Haube.ToUpper()

        ' The record is taken from element pos, but LabelVentilOptimal reads Optimal from element
        ' 1 of the same array, so it does not change with pos.
        If Haube = "0" Then
            VP_VSE(1) = VP_VSE_0(pos)
            Me.LabelVentilOptimal.Text = CStr(VP_VSE_0(1).Optimal)
        End If
        If Haube = "1" Then
            VP_VSE(1) = VP_VSE_1(pos)
            Me.LabelVentilOptimal.Text = CStr(VP_VSE_1(1).Optimal)
        End If
        If Haube = "2" Then
            VP_VSE(1) = VP_VSE_2(pos)
            Me.LabelVentilOptimal.Text = CStr(VP_VSE_2(1).Optimal)
        End If
        If Haube = "4" Then
            VP_VSE(1) = VP_VSE_4(pos)
            Me.LabelVentilOptimal.Text = CStr(VP_VSE_4(1).Optimal)
        End If
        If Haube = "5" Then
            VP_VSE(1) = VP_VSE_5(pos)
            Me.LabelVentilOptimal.Text = CStr(VP_VSE_5(1).Optimal)
        End If

        ' Fields that have no counterpart in a VSE record are set to empty on purpose, and the
        ' series label is fixed to "VSE".
        Me.LabelVentilSchweissende.Text = ""
        Me.LabelVentilSerieIntern.Text = "VSE"
        Me.LabelVentilBez.Text = VP_VSE(1).VentilBez
        Me.LabelVentilDNE.Text = CStr(VP_VSE(1).dn_e)
        Me.LabelVentilDNA.Text = CStr(VP_VSE(1).dn_a)
        Me.LabelVentilDNEzoll.Text = ""
        Me.LabelVentilDNAzoll.Text = ""
        Me.LabelVentilBaureihe.Text = VP_VSE(1).baureihe
        Me.LabelVentilDS.Text = VP_VSE(1).ds
        Me.LabelVentilDSa.Text = ""
        Me.LabelVentilSKB.Text = VP_VSE(1).skb
        Me.LabelVentilHaube.Text = Haube
        Me.LabelVentilAusfuehrung.Text = ""
        Me.LabelVentilPos.Text = CStr(pos)
        Me.LabelVentilClass_E.Text = ""
        Me.LabelVentilClass_A.Text = ""
        Me.LabelVentilStellring.Text = VP_VSE(1).stellring
        Me.LabelVentilSerie.Text = VP_VSE(1).serie
        Me.LabelVentilMenge.Text = CStr(VP_VSE(1).Stueck)
        Me.LabelVentilMatCode.Text = VP_VSE(1).MatCode
        Me.LabelVentilMatcodeEinsetzbar.Text = VP_VSE(1).MatcodeEinsetzbar
        Me.LabelVentiliwahl.Text = CStr(VP_VSE(1).iwahl)
        Me.LabelVentilifeld.Text = CStr(VP_VSE(1).ifeld)
        Me.LabelAlpha_fluess_ist.Text = CStr(VP_VSE(1).alpha_fluess_ist)
        Me.LabelAlpha_gas_ist.Text = CStr(VP_VSE(1).alpha_gas_ist)
        Me.LabelSortiment.Text = CStr(VP_VSE(1).iSortiment)
        Me.LabelRegelwerk.Text = VP_VSE(1).regelwerk

        ' Passt is passed to AuswertenMarkerVSE, which fills text0 with the status text shown
        ' below and textbmp with the bitmap file name that every flag block inserts from the temp
        ' directory.
        Call AuswertenMarkerVSE(VP_VSE(1).Passt, "AuswertenVSE", AnzInfo, text0, textbmp)

        Me.LabelVentilStatus.Text = text0
        Me.LabelVentilStatus1.Text = VP_VSE(1).Passt

        ' The limit values are copied into locals once, so the flag blocks below read them without
        ' indexing the array again.
        pansprech_BARA = VP_VSE(1).pansprech_BARA
        pberechnen_BARA = VP_VSE(1).pberechnen_BARA
        peigengegendruck_BARA = VP_VSE(1).peigengegendruck_BARA
        pansprech_min_BARA = VP_VSE(1).pansprech_min_BARA
        pemax_BARA = VP_VSE(1).pemax_BARA
        dv_PROZENT = VP_VSE(1).dv_PROZENT
        dv_max_PROZENT = VP_VSE(1).dv_max_PROZENT
        pv_e_PROZENT = VP_VSE(1).pv_e_PROZENT
        te_min_grdK = VP_VSE(1).te_min_grdK
        te_max_grdK = VP_VSE(1).te_max_grdK
        v_pgegen_kon_PROZENT = VP_VSE(1).v_pgegen_kon_PROZENT
        v_pgegen_var_PROZENT = VP_VSE(1).v_pgegen_var_PROZENT
        v_pgegen_kon_max_PROZENT = VP_VSE(1).v_pgegen_kon_max_PROZENT
        v_pgegen_var_max_PROZENT = VP_VSE(1).v_pgegen_var_max_PROZENT

        ' The valve name becomes the report heading; the three-space pass runs before the
        ' two-space pass so longer runs of blanks in the name are shortened too.
        text0 = VP_VSE(1).VentilBez
        Call UTILITYStringReplace("   ", " ", text0)
        Call UTILITYStringReplace("  ", " ", text0)

        ' RTB1 is opened for writing only while the report is built and is locked again at the
        ' end. Each SelectedText assignment inserts at the current caret with the selection font
        ' and color set just before it.
        Me.RTB1.ReadOnly = False

        Me.RTB1.SelectionColor = Color.Black
        Me.RTB1.SelectionFont = New Font("Arial", 16)
        Me.RTB1.SelectedText = text0 + vbCr

        ' The Haube code comes from the record, trimmed and upper-cased; for codes 0, 1, 2, 4 and
        ' 5 a descriptive dialog text is appended, and any other code is printed bare.
        text0 = UCase(Trim(VP_VSE(1).Haube))

        If text0 = "0" Then text0 = text0 + MDIALOG(8, 166)
        If text0 = "1" Then text0 = text0 + MDIALOG(8, 167)
        If text0 = "2" Then text0 = text0 + MDIALOG(8, 168)
        If text0 = "4" Then text0 = text0 + MDIALOG(8, 169)
        If text0 = "5" Then text0 = text0 + MDIALOG(8, 170)
        Me.RTB1.SelectionFont = New Font("Courier New", 10)
        Me.RTB1.SelectedText = MDIALOG(8, 171) + text0 + vbCr

        text0 = CStr(VP_VSE(1).dn_e)
        Me.RTB1.SelectionFont = New Font("Courier New", 10)
        Me.RTB1.SelectedText = MDIALOG(8, 98) + text0 + vbCr

        text0 = CStr(VP_VSE(1).dn_a)
        Me.RTB1.SelectionFont = New Font("Courier New", 10)
        Me.RTB1.SelectedText = MDIALOG(8, 99) + text0 + vbCr

        ' The Baureihe line depends on the Haube parameter, not on the record's Haube field, and
        ' is left out for Haube "0".
        If Haube <> "0" Then
            text0 = VP_VSE(1).baureihe
            Me.RTB1.SelectionFont = New Font("Courier New", 10)
            Me.RTB1.SelectedText = MDIALOG(8, 172) + text0 + vbCr
        End If


        ' A Stellring of "*" or "E" picks a dialog text; any other value still writes an empty
        ' line, so the heading block keeps the same number of lines.
        If VP_VSE(1).stellring = "*" Then
            text0 = MDIALOG(8, 43)
        ElseIf VP_VSE(1).stellring = "E" Then
            text0 = MDIALOG(8, 45)
        Else
            text0 = ""
        End If

        Me.RTB1.SelectionFont = New Font("Courier New", 10)
        Me.RTB1.SelectedText = text0 + vbCr

        ' Extra blank line between the heading block and the message lines.
        Me.RTB1.SelectedText = vbCr

        ' Every message line below is written in this one color; the blocks differ only in text
        ' and values.
        Col = System.Drawing.Color.Black

        ' Each flag counts as set only when it equals -1; the order of these blocks fixes the
        ' order of the lines in the report.
        If VP_VSE(1).F01 = -1 Then
            text0 = BDIALOG(100)
            Call UTILITYBitmapEinfuegen(Me.RTB1, Utility_Lokal_Babsy32TempDir & textbmp)
            RTB1.SelectionColor = Col
            Me.RTB1.SelectionFont = New Font("Courier New", 10)
            Me.RTB1.SelectedText = text0 + vbCr
        End If

        ' Set pressure and minimum set pressure, both converted from unit 2 to unit 1 of group 1,
        ' fill the placeholders of text 101: "#" takes the set pressure and "~" the minimum.
        If VP_VSE(1).F02 = -1 Then
            UNITGruppe = 1
            UNITEinheitNeu = 1
            UNITEinheit = 2
            UNITWert = pansprech_BARA
            ' UNITRcode is overwritten by each call and is not read later in this method; the
            ' formatted number ends up in UNITra.
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            ' The unit label is looked up once and reused for the second value, because both
            ' values are converted to the same unit.
            Call UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            text1 = UNITra + " " + UNITText
            UNITWert = pansprech_min_BARA
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            text2 = UNITra + " " + UNITText
            text0 = BDIALOG(101)
            Call UTILITYStringReplace("#", text1, text0)
            Call UTILITYStringReplace("~", text2, text0)
            Call UTILITYBitmapEinfuegen(Me.RTB1, Utility_Lokal_Babsy32TempDir & textbmp)
            RTB1.SelectionColor = Col
            Me.RTB1.SelectionFont = New Font("Courier New", 10)
            Me.RTB1.SelectedText = text0 + vbCr
        End If

        ' The second value converted here is pemax, and the test below reads UNITErgebnis from
        ' that conversion, not from the set pressure.
        If VP_VSE(1).F03 = -1 Then
            UNITGruppe = 1
            UNITEinheitNeu = 1
            UNITEinheit = 2
            UNITWert = pansprech_BARA
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            Call UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            text1 = UNITra + " " + UNITText
            UNITWert = pemax_BARA
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            text2 = UNITra + " " + UNITText
            ' A positive converted maximum picks text 124 with both values filled in; zero or
            ' below picks text 125, which has no placeholders. For example, pemax_BARA = 0
            ' converts to 0 and gives text 125.
            If UNITErgebnis > 0.0! Then
                text0 = BDIALOG(124)
                Call UTILITYStringReplace("#", text1, text0)
                Call UTILITYStringReplace("~", text2, text0)
            Else
                text0 = BDIALOG(125)
            End If
            Call UTILITYBitmapEinfuegen(Me.RTB1, Utility_Lokal_Babsy32TempDir & textbmp)
            RTB1.SelectionColor = Col
            Me.RTB1.SelectionFont = New Font("Courier New", 10)
            Me.RTB1.SelectedText = text0 + vbCr
        End If

        ' Flags F04 to F07 each add a fixed dialog text with no values.
        If VP_VSE(1).F04 = -1 Then
            text0 = BDIALOG(106)
            Call UTILITYBitmapEinfuegen(Me.RTB1, Utility_Lokal_Babsy32TempDir & textbmp)
            RTB1.SelectionColor = Col
            Me.RTB1.SelectionFont = New Font("Courier New", 10)
            Me.RTB1.SelectedText = text0 + vbCr
        End If

        If VP_VSE(1).F05 = -1 Then
            text0 = BDIALOG(107)
            Call UTILITYBitmapEinfuegen(Me.RTB1, Utility_Lokal_Babsy32TempDir & textbmp)
            RTB1.SelectionColor = Col
            Me.RTB1.SelectionFont = New Font("Courier New", 10)
            Me.RTB1.SelectedText = text0 + vbCr
        End If

        If VP_VSE(1).F06 = -1 Then
            text0 = BDIALOG(108)
            Call UTILITYBitmapEinfuegen(Me.RTB1, Utility_Lokal_Babsy32TempDir & textbmp)
            RTB1.SelectionColor = Col
            Me.RTB1.SelectionFont = New Font("Courier New", 10)
            Me.RTB1.SelectedText = text0 + vbCr
        End If
        If VP_VSE(1).F07 = -1 Then
            text0 = BDIALOG(111)
            Call UTILITYBitmapEinfuegen(Me.RTB1, Utility_Lokal_Babsy32TempDir & textbmp)
            RTB1.SelectionColor = Col
            Me.RTB1.SelectionFont = New Font("Courier New", 10)
            Me.RTB1.SelectedText = text0 + vbCr
        End If

        ' Group 21 values are stored as fractions and only formatted here, with no unit
        ' conversion. For example, dv_PROZENT = 0.03 gives UNITWert = 3, which prints as "3 %"
        ' plus the decimals UnitAufbereiten applies. The percent sign is appended as a literal.
        If VP_VSE(1).F08 = -1 Then
            UNITGruppe = 21
            UNITEinheitNeu = 2
            UNITWert = dv_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            text1 = UNITra + " %"
            UNITWert = dv_max_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            text2 = UNITra + " %"
            text0 = BDIALOG(114)
            Call UTILITYStringReplace("#", text1, text0)
            Call UTILITYStringReplace("~", text2, text0)
            Call UTILITYBitmapEinfuegen(Me.RTB1, Utility_Lokal_Babsy32TempDir & textbmp)
            RTB1.SelectionColor = Col
            Me.RTB1.SelectionFont = New Font("Courier New", 10)
            Me.RTB1.SelectedText = text0 + vbCr
        End If

        ' Constant back-pressure share and its maximum, both scaled by 100, fill text 109.
        If VP_VSE(1).F10 = -1 Then
            UNITGruppe = 21
            UNITEinheitNeu = 2
            UNITWert = v_pgegen_kon_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            text1 = UNITra + " %"
            UNITWert = v_pgegen_kon_max_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            text2 = UNITra + " %"
            text0 = BDIALOG(109)
            Call UTILITYStringReplace("#", text1, text0)
            Call UTILITYStringReplace("~", text2, text0)
            Call UTILITYBitmapEinfuegen(Me.RTB1, Utility_Lokal_Babsy32TempDir & textbmp)
            RTB1.SelectionColor = Col
            Me.RTB1.SelectionFont = New Font("Courier New", 10)
            Me.RTB1.SelectedText = text0 + vbCr
        End If
        ' F12 shows the same dv values as F08 but uses text 115.
        If VP_VSE(1).F12 = -1 Then
            UNITGruppe = 21
            UNITEinheitNeu = 2
            UNITWert = dv_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            text1 = UNITra + " %"
            UNITWert = dv_max_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            text2 = UNITra + " %"
            text0 = BDIALOG(115)
            Call UTILITYStringReplace("#", text1, text0)
            Call UTILITYStringReplace("~", text2, text0)
            Call UTILITYBitmapEinfuegen(Me.RTB1, Utility_Lokal_Babsy32TempDir & textbmp)
            RTB1.SelectionColor = Col
            Me.RTB1.SelectionFont = New Font("Courier New", 10)
            Me.RTB1.SelectedText = text0 + vbCr
        End If

        ' F14 shows the same constant back-pressure values as F10 but uses text 110.
        If VP_VSE(1).F14 = -1 Then
            UNITGruppe = 21
            UNITEinheitNeu = 2
            UNITWert = v_pgegen_kon_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            text1 = UNITra + " %"
            UNITWert = v_pgegen_kon_max_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            text2 = UNITra + " %"
            text0 = BDIALOG(110)
            Call UTILITYStringReplace("#", text1, text0)
            Call UTILITYStringReplace("~", text2, text0)
            Call UTILITYBitmapEinfuegen(Me.RTB1, Utility_Lokal_Babsy32TempDir & textbmp)
            RTB1.SelectionColor = Col
            Me.RTB1.SelectionFont = New Font("Courier New", 10)
            Me.RTB1.SelectedText = text0 + vbCr
        End If

        ' Variable back-pressure share and its maximum, scaled by 100, fill text 113.
        If VP_VSE(1).F15 = -1 Then
            UNITGruppe = 21
            UNITEinheitNeu = 2
            UNITWert = v_pgegen_var_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            text1 = UNITra + " %"
            UNITWert = v_pgegen_var_max_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            text2 = UNITra + " %"
            text0 = BDIALOG(113)
            Call UTILITYStringReplace("#", text1, text0)
            Call UTILITYStringReplace("~", text2, text0)
            Call UTILITYBitmapEinfuegen(Me.RTB1, Utility_Lokal_Babsy32TempDir & textbmp)
            RTB1.SelectionColor = Col
            Me.RTB1.SelectionFont = New Font("Courier New", 10)
            Me.RTB1.SelectedText = text0 + vbCr
        End If

        ' F16 reuses the dv values again, with text 116.
        If VP_VSE(1).F16 = -1 Then
            UNITGruppe = 21
            UNITEinheitNeu = 2
            UNITWert = dv_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            text1 = UNITra + " %"
            UNITWert = dv_max_PROZENT * 100
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            text2 = UNITra + " %"
            text0 = BDIALOG(116)
            Call UTILITYStringReplace("#", text1, text0)
            Call UTILITYStringReplace("~", text2, text0)
            Call UTILITYBitmapEinfuegen(Me.RTB1, Utility_Lokal_Babsy32TempDir & textbmp)
            RTB1.SelectionColor = Col
            Me.RTB1.SelectionFont = New Font("Courier New", 10)
            Me.RTB1.SelectedText = text0 + vbCr
        End If

        ' F18 and F19 each add a fixed dialog text.
        If VP_VSE(1).F18 = -1 Then
            text0 = BDIALOG(99)
            Call UTILITYBitmapEinfuegen(Me.RTB1, Utility_Lokal_Babsy32TempDir & textbmp)
            RTB1.SelectionColor = Col
            Me.RTB1.SelectionFont = New Font("Courier New", 10)
            Me.RTB1.SelectedText = text0 + vbCr
        End If
        If VP_VSE(1).F19 = -1 Then
            text0 = BDIALOG(98)
            Call UTILITYBitmapEinfuegen(Me.RTB1, Utility_Lokal_Babsy32TempDir & textbmp)
            RTB1.SelectionColor = Col
            Me.RTB1.SelectionFont = New Font("Courier New", 10)
            Me.RTB1.SelectedText = text0 + vbCr
        End If

        If VP_VSE(1).F20 = -1 Then
            UNITGruppe = 21
            UNITEinheitNeu = 2
            ' pv_e_PROZENT is not multiplied by 100, unlike the other percentages.
            UNITWert = pv_e_PROZENT
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            text1 = UNITra + " %"
            ' The second value is formatted directly from Global_DruckverlustAmEintritt rather
            ' than from the record or UNITErgebnis, and it is not scaled.
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, Global_DruckverlustAmEintritt, Utility_sdecimal, UNITra, 0)
            text2 = UNITra + " %"
            text0 = BDIALOG(97)
            Call UTILITYStringReplace("#", text1, text0)
            Call UTILITYStringReplace("~", text2, text0)
            Call UTILITYBitmapEinfuegen(Me.RTB1, Utility_Lokal_Babsy32TempDir & textbmp)
            RTB1.SelectionColor = Col
            Me.RTB1.SelectionFont = New Font("Courier New", 10)
            Me.RTB1.SelectedText = text0 + vbCr
        End If

        ' The minimum temperature limit is converted from unit 3 to unit 1 of group 2. The
        ' temperature stored on bau is then converted from its own unit, bau.form2_u_temp, to the
        ' same unit 1, so one unit label serves both values.
        If VP_VSE(1).F21 = -1 Then
            UNITGruppe = 2
            UNITEinheitNeu = 1
            UNITEinheit = 3
            UNITWert = te_min_grdK
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            Call UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            text1 = UNITra + " " + UNITText

            UNITGruppe = 2
            UNITEinheitNeu = 1
            UNITEinheit = bau.form2_u_temp
            UNITWert = bau.form2_temp
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            ' A result equal to MDEF is replaced by 0 before formatting, so the line prints 0 in
            ' place of that value.
            If UNITErgebnis = MDEF Then UNITErgebnis = 0.0!
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            text2 = UNITra + " " + UNITText

            ' The placeholders are swapped compared with the pressure blocks: "#" takes the
            ' temperature from bau and "~" the limit.
            text0 = BDIALOG(121)
            Call UTILITYStringReplace("#", text2, text0)
            Call UTILITYStringReplace("~", text1, text0)
            Call UTILITYBitmapEinfuegen(Me.RTB1, Utility_Lokal_Babsy32TempDir & textbmp)
            RTB1.SelectionColor = Col
            Me.RTB1.SelectionFont = New Font("Courier New", 10)
            Me.RTB1.SelectedText = text0 + vbCr
        End If
        ' Same steps as F21, but with the maximum temperature limit and text 122.
        If VP_VSE(1).F22 = -1 Then
            UNITGruppe = 2
            UNITEinheitNeu = 1
            UNITEinheit = 3
            UNITWert = te_max_grdK
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            Call UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            text1 = UNITra + " " + UNITText

            UNITGruppe = 2
            UNITEinheitNeu = 1
            UNITEinheit = bau.form2_u_temp
            UNITWert = bau.form2_temp
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0.0!
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            text2 = UNITra + " " + UNITText

            text0 = BDIALOG(122)
            Call UTILITYStringReplace("#", text2, text0)
            Call UTILITYStringReplace("~", text1, text0)
            Call UTILITYBitmapEinfuegen(Me.RTB1, Utility_Lokal_Babsy32TempDir & textbmp)
            RTB1.SelectionColor = Col
            Me.RTB1.SelectionFont = New Font("Courier New", 10)
            Me.RTB1.SelectedText = text0 + vbCr
        End If

        ' F27 adds a fixed dialog text.
        If VP_VSE(1).F27 = -1 Then
            text0 = BDIALOG(96)
            Call UTILITYBitmapEinfuegen(Me.RTB1, Utility_Lokal_Babsy32TempDir & textbmp)
            RTB1.SelectionColor = Col
            Me.RTB1.SelectionFont = New Font("Courier New", 10)
            Me.RTB1.SelectedText = text0 + vbCr
        End If

        ' RTB1 is locked again so the finished report cannot be edited by the user.
        Me.RTB1.ReadOnly = True

    End Sub
End Class
