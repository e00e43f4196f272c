' Loads valve data for the SEP series and builds the selection lists its dialogs use. SEP_READ
' parses one fixed-width row of SEP_Tabelle into ByRef outputs and overrides some of them.
' SEP_VENTILBEZ_ALLEDATEN copies values of the same names, plus pressures and temperatures
' supplied by the caller, into element 1 of a VentilPasstSEP array and composes a designation
' string. SEPMakeDatenbelegen fills module-level lists in German or English, and SEPSitzRange then
' appends numeric columns to the seat list, so it relies on those entries already being set.
' Shared state includes Utility_ErrPos, the Global_alpha_* values and the sep_* arrays.
Option Strict Off
Option Explicit On

Imports ADLabelEx
Imports System.Math
Partial Module P0100_SEPBerechnen


    '******************************************************************************************************************
    Private Sub SEP_READ(ByVal TW As TextWriterTraceListener, ByVal regelwerk As String, ByVal medium_art As Single, ByVal sortiment As Single, _
                         ByVal iHaube As Integer, ByVal iFeldPos As Integer, _
                         ByRef class_e As Single, ByRef class_a As Single, _
                         ByRef masse_lbs As Single, ByRef skb As String, ByRef ds_e As String, ByRef ds_a As String, _
                         ByRef dn_e_zoll As Single, ByRef dn_a_zoll As Single, _
                         ByRef a0ist As Single, ByRef a0ist_zoll As Single, ByRef d0ist As Single, ByRef d0ist_zoll As Single, _
                         ByRef hub As Single, ByRef alpha_gas_ist As Single, ByRef alpha_fluess_ist As Single, ByRef pansprech_min As Single, ByRef pansprech_max As Single, _
                         ByRef dn_e As Single, ByRef dn_a As Single, ByRef baumass_a As Single, ByRef baumass_as As Single, ByRef baumass_b As Single, ByRef baumass_bs As Single, ByRef baumass_h1 As Single, ByRef masse As Single, _
                         ByRef haube As String, ByRef AusfuehrungMitSE As String, ByRef AusfuehrungSOH As String, ByRef Zertifiziert As String, _
                         ByRef pamax_OC As Single, ByRef pamax_B As Single, ByRef LNr As Integer)
        'Tabelle lesen
        Dim AusfuehrungSEText As String = ""
        ' haube is always "O" for this series, and pamax_B gets a fixed constant; neither value is
        ' read from the row.
        haube = "O"
        pamax_B = 3.0E+33

        'Datensätze
        a0ist = CSng(Val(Mid(SEP_Tabelle(iFeldPos), 1, 7)))

        ' Every field is a 7-character slot, and slots start 8 characters apart (1, 9, 17, 25 and
        ' so on). Val reads the leading number and stops at the first character that is not part
        ' of a number. A blank slot therefore yields 0, and Val always treats "." as the decimal
        ' point, whatever the culture.
        a0ist_zoll = CSng(Val(Mid(SEP_Tabelle(iFeldPos), 9, 7)))
        d0ist = CSng(Val(Mid(SEP_Tabelle(iFeldPos), 17, 7)))
        d0ist_zoll = CSng(Val(Mid(SEP_Tabelle(iFeldPos), 25, 7)))
        '-----------------------------------------------------
        skb = Trim(Mid(SEP_Tabelle(iFeldPos), 33, 7))
        Dim sep_alpha_fluess_ist As Single = CSng(Val(Mid(SEP_Tabelle(iFeldPos), 41, 7)))
        Dim sep_pansprech_max As Single = CSng(Val(Mid(SEP_Tabelle(iFeldPos), 49, 7)))
        ' pamax_OC comes from column 161, so the fields are not read in column order.
        pamax_OC = CSng(Val(Mid(SEP_Tabelle(iFeldPos), 161, 7)))
        ds_e = Trim(Mid(SEP_Tabelle(iFeldPos), 57, 7))
        ds_a = Trim(Mid(SEP_Tabelle(iFeldPos), 89, 7))
        ' class_e may be replaced with 2500 further down, depending on the execution marker.
        class_e = CSng(Val(Mid(SEP_Tabelle(iFeldPos), 65, 7)))
        '*****************************
        class_a = CSng(Val(Mid(SEP_Tabelle(iFeldPos), 97, 7)))
        '-----------------------------------------------------
        dn_e_zoll = CSng(Val(Mid(SEP_Tabelle(iFeldPos), 81, 7)))
        ' The outlet fields mirror the inlet fields 32 columns later: ds 57/89, class 65/97, dn
        ' 73/105 and inch size 81/113.
        dn_a_zoll = CSng(Val(Mid(SEP_Tabelle(iFeldPos), 113, 7)))
        dn_e = CSng(Val(Mid(SEP_Tabelle(iFeldPos), 73, 7)))
        dn_a = CSng(Val(Mid(SEP_Tabelle(iFeldPos), 105, 7)))

        'SEP Druckgas
        Dim sep_alpha_gas_ist As Single = CSng(Val(Mid(SEP_Tabelle(iFeldPos), 153, 7)))

        ' Both markers are cleared first, so a row without the codes returns empty strings rather
        ' than the caller's old values.
        AusfuehrungMitSE = ""
        AusfuehrungSOH = ""
        AusfuehrungSEText = Trim(Mid(SEP_Tabelle(iFeldPos), 193, 7))

        ' The order matters. "SEE" contains "SE", so this line sets "SE" and the next line
        ' upgrades it to "SEE". If the two lines were swapped, an "SEE" row would end as "SE".
        If InStr(AusfuehrungSEText, "SE") > 0 Then AusfuehrungMitSE = "SE"
        If InStr(AusfuehrungSEText, "SEE") > 0 Then AusfuehrungMitSE = "SEE"
        If InStr(AusfuehrungSEText, "SOH") > 0 Then AusfuehrungSOH = "SOH"
        ' LNr at column 209 is the last slot, ending at character 215. CInt rounds the Val result,
        ' with halves going to the even number.
        Zertifiziert = Trim(Mid(SEP_Tabelle(iFeldPos), 201, 7))
        LNr = CInt(Val(Mid(SEP_Tabelle(iFeldPos), 209, 7)))

        'Bauhöhen
        baumass_a = CSng(Val(Mid(SEP_Tabelle(iFeldPos), 121, 7)))
        ' The dimension fields occupy columns 121-145, then 169-185. Columns 153, 161 and 193 hold
        ' the gas value, pamax_OC and the execution text.
        baumass_as = CSng(Val(Mid(SEP_Tabelle(iFeldPos), 129, 7)))
        baumass_b = CSng(Val(Mid(SEP_Tabelle(iFeldPos), 137, 7)))
        baumass_bs = CSng(Val(Mid(SEP_Tabelle(iFeldPos), 145, 7)))

        baumass_h1 = CSng(Val(Mid(SEP_Tabelle(iFeldPos), 169, 7)))

        masse = CSng(Val(Mid(SEP_Tabelle(iFeldPos), 177, 7)))
        hub = CSng(Val(Mid(SEP_Tabelle(iFeldPos), 185, 7)))

        ' An "SE" execution forces both pressure classes to 2500, while "SEE" (below) forces only
        ' the inlet class. AusfuehrungMitSE holds one value, so at most one of these blocks
        ' applies.
        If AusfuehrungMitSE = "SE" Then
            class_e = 2500.0#
            class_a = 2500.0#
        End If

        If AusfuehrungMitSE = "SEE" Then
            class_e = 2500.0#
        End If

        alpha_gas_ist = sep_alpha_gas_ist
        ' Both limits are the table value plus 1. For example, a slot reading 10 gives 11. The
        ' minimum comes from the column-41 value read earlier.
        pansprech_max = sep_pansprech_max + 1.0#
        pansprech_min = sep_alpha_fluess_ist + 1.0#
        ' alpha_fluess_ist is overwritten with the constant, so the value from column 41 survives
        ' only inside pansprech_min.
        alpha_fluess_ist = 3.0E+33
        ' Mirroring the final values into module globals lets other code read them without these
        ' ByRef outputs.
        Global_alpha_fluess_ist = alpha_fluess_ist
        Global_alpha_gas_ist = alpha_gas_ist

    End Sub
    'Ventilbez.
    '
    Private Sub SEP_VENTILBEZ_ALLEDATEN(ByVal TW As TextWriterTraceListener, ByVal regelwerk As String, ByVal sortiment As Single, _
                                        ByVal ds_e As String, ByVal ds_a As String, ByVal skb As String, _
                                        ByVal dn_e As Single, ByVal dn_a As Single, ByVal dn_e_zoll As Single, ByVal dn_a_zoll As Single, _
                                        ByVal class_e As Single, ByVal class_a As Single, _
                                        ByVal pansprech As Single, ByVal pberechnen As Single, ByVal peigengegendruck As Single, ByVal peigengegendruck_status As Integer, ByVal pansprech_min As Single, ByVal pansprech_max As Single, _
                                        ByVal pemax As Single, ByVal pamax As Single, ByVal pamax_c As Single, ByVal pamax_b As Single, _
                                        ByVal v_pgegen_kon As Single, ByVal v_pgegen_var As Single, ByVal te As Single, ByVal te_min_GrdK As Single, ByVal te_max_GrdK As Single, _
                                        ByVal pgegen As Single, ByVal pgegen_kon As Single, ByVal pgegen_var As Single, ByVal haube As String, ByVal AusfuehrungMitSE As String, ByVal AusfuehrungSOH As String, ByVal Zertifiziert As String, ByVal B16_5_Text_e As String, ByVal B16_5_Text_a As String, ByVal LNr As Integer, _
                                        ByVal alpha_gas_ist As Single, ByVal alpha_fluess_ist As Single, _
                                        ByRef VP_SEP() As VentilPasstSEP)

        Dim sVentilBez As String = ""

        ' Records the current routine in the shared Utility_ErrPos string before any work begins.
        Utility_ErrPos = "01:SEP_VENTILBEZ_ALLEDATEN"

        ' Only element 1 is written, so VP_SEP must already be dimensioned with an upper bound of
        ' at least 1.
        VP_SEP(1).ds_e = Trim(ds_e)
        VP_SEP(1).ds_a = Trim(ds_a)
        VP_SEP(1).skb = Trim(skb)
        VP_SEP(1).pn_e = class_e
        VP_SEP(1).pn_a = class_a
        VP_SEP(1).dn_e = dn_e
        VP_SEP(1).dn_a = dn_a
        ' CStr formats with the current culture, which can produce a decimal comma. The
        ' designation code below normalises this.
        VP_SEP(1).dn_e_zoll = CStr(dn_e_zoll)
        VP_SEP(1).dn_a_zoll = CStr(dn_a_zoll)
        VP_SEP(1).serie = "SEP"
        VP_SEP(1).Haube = haube
        VP_SEP(1).AusfuehrungMitSE = AusfuehrungMitSE
        VP_SEP(1).AusfuehrungSOH = AusfuehrungSOH
        VP_SEP(1).Zertifiziert = Zertifiziert
        VP_SEP(1).LNr = LNr
        VP_SEP(1).pansprech_BARA = pansprech
        VP_SEP(1).pberechnen_BARA = pberechnen
        VP_SEP(1).peigengegendruck_BARA = peigengegendruck
        VP_SEP(1).peigengegendruck_status = peigengegendruck_status
        VP_SEP(1).pansprech_min_BARA = pansprech_min
        VP_SEP(1).pansprech_max_BARA = pansprech_max
        ' pemin_BARA gets a fixed constant instead of a parameter.
        VP_SEP(1).pemin_BARA = 3.0E+33
        VP_SEP(1).pemax_BARA = pemax
        VP_SEP(1).pamax_BARA = pamax
        VP_SEP(1).pamax_c_BARA = pamax_c
        VP_SEP(1).pamax_b_BARA = pamax_b
        VP_SEP(1).v_pgegen_kon_PROZENT = v_pgegen_kon
        VP_SEP(1).v_pgegen_var_PROZENT = v_pgegen_var
        VP_SEP(1).te_grdK = te
        ' te is in Kelvin, and the Celsius copy is rounded to two decimals. For example, 300 K
        ' gives 26.85.
        VP_SEP(1).te_GrdC = CSng(Round(te - 273.15, 2))
        VP_SEP(1).te_min_grdK = te_min_GrdK
        VP_SEP(1).te_max_grdK = te_max_GrdK
        VP_SEP(1).pgegen_BARA = pgegen
        VP_SEP(1).pgegen_kon_BARA = pgegen_kon
        VP_SEP(1).pgegen_var_BARA = pgegen_var
        VP_SEP(1).B16_5_Text_e = B16_5_Text_e
        VP_SEP(1).B16_5_Text_a = B16_5_Text_a
        ' CInt rounds the Single sortiment to the nearest integer.
        VP_SEP(1).iSortiment = CInt(sortiment)
        VP_SEP(1).regelwerk = regelwerk
        VP_SEP(1).alpha_gas_ist = alpha_gas_ist
        VP_SEP(1).alpha_fluess_ist = alpha_fluess_ist
        'Ventilbezeichnung
        UTILITYStringReplace(" ", "", VP_SEP(1).dn_e_zoll)
        ' Spaces are removed and commas become dots, so that a German "2,5" also matches the "2.5"
        ' test. For example, 2.5 becomes "2 1/2" and then 2 1/2" once the double quote (Chr 34) is
        ' appended.
        UTILITYStringReplace(",", ".", VP_SEP(1).dn_e_zoll)
        If VP_SEP(1).dn_e_zoll = "2.5" Then VP_SEP(1).dn_e_zoll = "2 1/2"
        VP_SEP(1).dn_e_zoll = VP_SEP(1).dn_e_zoll + CStr(Chr(34))

        UTILITYStringReplace(" ", "", VP_SEP(1).dn_a_zoll)
        ' The outlet size only has its spaces stripped, and "4." is mapped to "4" before the inch
        ' mark is added.
        If VP_SEP(1).dn_a_zoll = "4." Then VP_SEP(1).dn_a_zoll = "4"
        VP_SEP(1).dn_a_zoll = VP_SEP(1).dn_a_zoll + CStr(Chr(34))
        ' The designation is "SEP", inlet ds, skb, inlet inch, outlet inch, "..." and outlet ds.
        ' Each part is followed by two spaces, so the string ends in two spaces.
        sVentilBez = "SEP  "
        sVentilBez = sVentilBez + Trim(VP_SEP(1).ds_e) + "  "
        sVentilBez = sVentilBez + Trim(VP_SEP(1).skb) + "  "
        sVentilBez = sVentilBez + Trim(VP_SEP(1).dn_e_zoll) + "  "
        sVentilBez = sVentilBez + Trim(VP_SEP(1).dn_a_zoll) + "  "
        sVentilBez = sVentilBez + "..." + "  "
        sVentilBez = sVentilBez + Trim(VP_SEP(1).ds_a) + "  "
        VP_SEP(1).VentilBez = sVentilBez
    End Sub


    ''' <summary>
    ''' Fills the module-level option lists. sprache = 2 selects English, and any other value keeps
    ''' the German texts.
    ''' </summary>
    Public Sub SEPMakeDatenbelegen(ByVal sprache As Integer)


        'Datensätze Belegen

        Dim i As Integer
        Dim j As Integer
        Dim tempstr As String = ""
        Dim pos As Integer
        Dim stest As String = ""

        Utility_ErrPos = "01:SEPMakeDatenbelegen"

        ' These arrays are blanked first, so slots not assigned below are empty rather than left
        ' over from an earlier call. sep_sitz, sep_kappe, sep_FailSafeStatus, sep_Pneumatik and
        ' sep_sonderheitALLE are not cleared here.
        For i = 0 To UBound(sep_eftext, 1)
            sep_eftext(i) = ""
        Next
        For i = 0 To UBound(sep_aftext, 1)
            sep_aftext(i) = ""
        Next
        For i = 0 To UBound(sep_material, 1)
            sep_material(i) = ""
        Next
        For i = 0 To UBound(sep_wcode, 1)
            For j = 0 To UBound(sep_wcode, 2)
                sep_wcode(i, j) = ""
            Next j
        Next i
        For i = 0 To UBound(sep_sonderheit, 1)
            sep_sonderheit(i) = ""
        Next

        ' The seat texts are padded with spaces, and SEPSitzRange later cuts them at 45
        ' characters.
        sep_sitz(0) = "  -- Keine Angabe --                         "
        sep_sitz(1) = "0 metallisch                                 "

        If sprache = 2 Then
            sep_sitz(0) = "  -- no item --                              "
            sep_sitz(1) = "0 metallic                                   "
        End If

        sep_kappe(0) = "  -- Keine Angabe --"

        If sprache = 2 Then
            sep_kappe(0) = "  -- no item --"
        End If

        sep_eftext(0) = "  -- Keine Angabe --"
        sep_eftext(1) = "0 raised face"
        sep_eftext(2) = "1 ring joint"
        sep_eftext(3) = "2 large male"
        sep_eftext(4) = "3 large female"
        sep_eftext(5) = "4 small male"
        sep_eftext(6) = "5 small female"
        sep_eftext(7) = "6 large tongue"
        sep_eftext(8) = "7 large groove"
        sep_eftext(9) = "8 small tongue"
        sep_eftext(10) = "9 small groove"

        ' The English block reassigns identical strings for indices 1-10; only index 0 differs.
        If sprache = 2 Then
            sep_eftext(0) = "  -- no item --"
            sep_eftext(1) = "0 raised face"
            sep_eftext(2) = "1 ring joint"
            sep_eftext(3) = "2 large male"
            sep_eftext(4) = "3 large female"
            sep_eftext(5) = "4 small male"
            sep_eftext(6) = "5 small female"
            sep_eftext(7) = "6 large tongue"
            sep_eftext(8) = "7 large groove"
            sep_eftext(9) = "8 small tongue"
            sep_eftext(10) = "9 small groove"
        End If

        sep_aftext(0) = "  -- Keine Angabe --"
        sep_aftext(1) = "0 raised face"

        If sprache = 2 Then

            sep_aftext(0) = "  -- no item --"
            sep_aftext(1) = "0 raised face"

        End If

        sep_FailSafeStatus(0) = "  Standard Geschlossen"
        sep_FailSafeStatus(1) = "O Offen"


        If sprache = 2 Then

            sep_FailSafeStatus(0) = "  Standard Close"
            sep_FailSafeStatus(1) = "O Open"

        End If

        ' Each actuator entry is a name followed by bar-separated, fixed-width numeric columns.
        ' The English block repeats the same values.
        sep_Pneumatik(0) = "A160.2.42                     |315    |45     |42     |200    |"
        sep_Pneumatik(1) = "A160.25.42                    |315    |60     |42     |250    |"
        sep_Pneumatik(2) = "A160.3.42                     |315    |80     |42     |300    |"
        sep_Pneumatik(3) = "A160.4.22                     |310    |145    |22     |400    |"
        sep_Pneumatik(4) = "A160.45.22                    |335    |180    |22     |450    |"

        If sprache = 2 Then

            sep_Pneumatik(0) = "A160.2.42                     |315    |45     |42     |200    |"
            sep_Pneumatik(1) = "A160.25.42                    |315    |60     |42     |250    |"
            sep_Pneumatik(2) = "A160.3.42                     |315    |80     |42     |300    |"
            sep_Pneumatik(3) = "A160.4.22                     |310    |145    |22     |400    |"
            sep_Pneumatik(4) = "A160.45.22                    |335    |180    |22     |450    |"

        End If


        ' A special feature is its text followed by an evaluation part that starts at the first
        ' "|".
        sep_sonderheitALLE(0) = " 80.1 Einschweißende am Eintritt                                                |J   *  |"

        If sprache = 2 Then

            sep_sonderheitALLE(0) = " 80.1 welding end at inlet                                                      |J   *  |"

        End If

        ' j starts at -1, so the first accepted entry lands in sep_sonderheit(0). An entry is kept
        ' only when the character after its first bar is "J" and the next character is a space.
        ' For example, "|J   *  |" passes. A kept entry is cut or padded to 80 characters with the
        ' bar part appended. Each non-blank entry must contain a bar, because InStr returns 0
        ' without one and Mid rejects a start of 0.
        j = -1
        For i = 0 To UBound(sep_sonderheitALLE, 1)
            If Trim(sep_sonderheitALLE(i)) <> "" Then
                pos = InStr(sep_sonderheitALLE(i), "|")
                tempstr = Mid(sep_sonderheitALLE(i), pos) 'Kopien der Bewertungsteile zur Verwendung als String
                If Mid(tempstr, 2, 1) = "J" Then
                    If Mid(tempstr, 3, 1) = " " Then
                        j = j + 1
                        tempstr = Mid(sep_sonderheitALLE(i) & Space(80), 1, 80) + tempstr
                        sep_sonderheit(j) = tempstr
                    End If
                End If
            End If
        Next

        'Merkerbildung für Sonderheit 150
        For i = 0 To UBound(sep_sonderheit, 1)
            ' For each non-blank accepted slot, the text before position pos is taken. If it
            ' starts with "150.0", it is stored trimmed in sep_sonderheit_150. That variable is
            ' not reset here, so without a match it keeps its earlier value.
            If Trim(sep_sonderheit(i)) <> "" Then
                pos = InStr(sep_sonderheit(i), "|")
                tempstr = Mid(sep_sonderheitALLE(i), 1, pos - 1)
                If Mid(tempstr, 1, 5) = "150.0" Then
                    sep_sonderheit_150 = Trim(tempstr)
                End If
            End If
        Next

        ' A material entry is a two-digit code, a label, and a bar-separated part "OCB". The codes
        ' 05-08 and 15-18 match the first index of the sep_wcode rows filled below.
        sep_material(0) = "   -- Keine Angabe --                                       |OCB"
        sep_material(1) = "05 A 216 WCB {Standard}                                     |OCB"
        sep_material(2) = "06 A 217 WC6                                                |OCB"
        sep_material(3) = "07 A 217 WC9                                                |OCB"
        sep_material(4) = "08 A 217 C12A {warmfest}                                    |OCB"
        sep_material(5) = "15 A 105 {Standard}                                         |OCB"
        sep_material(6) = "16 A 182 F12                                                |OCB"
        sep_material(7) = "17 A 182 F22                                                |OCB"
        sep_material(8) = "18 A 182 F91 {warmfest}                                     |OCB"

        If sprache = 2 Then


            sep_material(0) = "   -- no item --                                            |OCB"
            sep_material(1) = "05 A 216 WCB {Standard}                                     |OCB"
            sep_material(2) = "06 A 217 WC6                                                |OCB"
            sep_material(3) = "07 A 217 WC9                                                |OCB"
            sep_material(4) = "08 A 217 C12A {high temperature}                            |OCB"
            sep_material(5) = "15 A 105 {Standard}                                         |OCB"
            sep_material(6) = "16 A 182 F12                                                |OCB"
            sep_material(7) = "17 A 182 F22                                                |OCB"
            sep_material(8) = "18 A 182 F91 {high temperature}                             |OCB"

        End If

        ' The row index is the material code; code 16, for example, uses sep_wcode(16, 0..2). Only
        ' columns 0-2 get names and columns 3-5 stay empty. sep_wcode must therefore allow indices
        ' up to at least 18 and 5.
        sep_wcode(15, 0) = "A 105"
        sep_wcode(15, 1) = "A 216 WCB"
        sep_wcode(15, 2) = "A 105"
        sep_wcode(15, 3) = ""
        sep_wcode(15, 4) = ""
        sep_wcode(15, 5) = ""

        sep_wcode(16, 0) = "A 182 F12"
        sep_wcode(16, 1) = "A 217 WC6"
        sep_wcode(16, 2) = "A 182 F22"
        sep_wcode(16, 3) = ""
        sep_wcode(16, 4) = ""
        sep_wcode(16, 5) = ""

        sep_wcode(17, 0) = "A 182 F22"
        sep_wcode(17, 1) = "A 217 WC6"
        sep_wcode(17, 2) = "A 182 F91"
        sep_wcode(17, 3) = ""
        sep_wcode(17, 4) = ""
        sep_wcode(17, 5) = ""

        sep_wcode(18, 0) = "A 182 F91"
        sep_wcode(18, 1) = "A 217 WC9"
        sep_wcode(18, 2) = "A 182 F91"
        sep_wcode(18, 3) = ""
        sep_wcode(18, 4) = ""
        sep_wcode(18, 5) = ""


        sep_wcode(5, 0) = "A 216 WCB"
        sep_wcode(5, 1) = "A 216 WCB"
        sep_wcode(5, 2) = "A 105"
        sep_wcode(5, 3) = ""
        sep_wcode(5, 4) = ""
        sep_wcode(5, 5) = ""

        sep_wcode(6, 0) = "A 217 WC6"
        sep_wcode(6, 1) = "A 217 WC6"
        sep_wcode(6, 2) = "A 182 F22"
        sep_wcode(6, 3) = ""
        sep_wcode(6, 4) = ""
        sep_wcode(6, 5) = ""

        sep_wcode(7, 0) = "A 217 WC9"
        sep_wcode(7, 1) = "A 217 WC6"
        sep_wcode(7, 2) = "A 182 F91"
        sep_wcode(7, 3) = ""
        sep_wcode(7, 4) = ""
        sep_wcode(7, 5) = ""

        sep_wcode(8, 0) = "A 217 C12A"
        sep_wcode(8, 1) = "A 217 WC9"
        sep_wcode(8, 2) = "A 182 F91"
        sep_wcode(8, 3) = ""
        sep_wcode(8, 4) = ""
        sep_wcode(8, 5) = ""

    End Sub
    '******************************************************************************************************************
    '******************************************************************************************************************

    Public Sub SEPSitzRange()

        ' Keeps the first 45 characters of each seat entry and appends four columns of "   0|".
        ' Because the entry is cut before appending, repeated calls do not stack extra columns.
        ' sep_sitz must already hold its texts from SEPMakeDatenbelegen.
        Utility_ErrPos = "01:SEPSitzRange"

        sep_sitz(0) = Mid(sep_sitz(0), 1, 45) + "   0|   0|   0|   0|"
        sep_sitz(1) = Mid(sep_sitz(1), 1, 45) + "   0|   0|   0|   0|"

    End Sub

End Module
