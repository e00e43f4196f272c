' Finds which valve material codes can be used for an inlet and outlet pressure class pair at the
' governing temperatures and pressures. The routine first derives those governing values and
' writes them, with per-slot defaults, into VP_SDIN(1). A hit in the string list cLBMatcode
' restores every per-slot result from a stored ';' record. On a miss, one loop checks the inlet
' slots and a second checks the outlet slots; each calls UtilityENDruckstufen.ENDSBestimmen after
' setting that module's shared P0100ENDSDatenfeldVon/Bis bounds for the material. The resulting
' pass flags are paired into a '|' list of codes, one code is chosen as Mat_Code, and the whole
' result is appended to cLBMatcode under its key.
Partial Module P0100_SDBerechnen


    ''' <summary>
    ''' Checks each inlet flange material (slots 0 to 5) and each outlet flange material (slots 0 to
    ''' 6) against the EN 1092-1 allowable pressure at the governing temperature. It then combines
    ''' the inlet and outlet pass flags into the list of usable material codes. Results go to
    ''' VP_SDIN(1) and to the ByRef arguments. Each pn_e/pn_a pair with its temperatures and pressures
    ''' is computed once and then cached in cLBMatcode. VP_SDIN needs an element 1, with at least 6 inlet slots and 7 outlet slots in
    ''' its arrays.
    ''' </summary>
    Private Sub SD_PMAX_AlleMC_EN1092(ByVal TW As System.Diagnostics.TextWriterTraceListener, ByVal LNr As Integer, _
                                     ByVal te_GrdK As Single, _
                                     ByVal class_e As Single, ByVal class_a As Single, _
                                     ByVal pberechnen_bara As Single, ByVal pawirk_bara As Single, _
                                     ByVal te_design_GrdC As Single, ByVal ta_design_GrdC As Single, _
                                     ByVal pe_design_bara As Single, ByVal pa_design_bara As Single, _
                                     ByRef iKonDin As Integer, _
                                     ByRef MatcodeEinsetzbar As String, ByRef Mat_Code As String, ByRef VP_SDIN() As VentilPasstSDIN)

        Dim cg As Integer

        Dim pe_bara As Single, pa_bara As Single
        Dim cpoly As Integer

        Dim pn_e As String = ""
        Dim pn_a As String = ""

        Dim te_c As Single = 0, ta_c As Single = 0
        Dim pe_temp_c As Single = 0, pa_temp_c As Single = 0

        Dim sWstNr_e As String = ""
        Dim sWstNr_a As String = ""
        'Kennzeichen Werkstoff einsetzbar
        Dim iWs05Eing As Integer = 0
        Dim iWs06Eing As Integer = 0
        Dim iWs02Eing As Integer = 0
        Dim iWs41Eing As Integer = 0
        Dim iWs51Eing As Integer = 0
        Dim iWs61Eing As Integer = 0
        ' Outlet pass flags, named after the material they guard, in outlet slot order 0 to 6
        ' (iWs04Ausg is slot 3, iWs41Ausg slot 4, iWs54Ausg slot 5, iWs64Ausg slot 6). Like the
        ' inlet flags above, each is 1 only when its slot passed both the pressure and the
        ' temperature check. The combination step near the end pairs each outlet flag with an
        ' inlet flag.
        Dim iWs05Ausg As Integer = 0
        Dim iWs06Ausg As Integer = 0
        Dim iWs02Ausg As Integer = 0
        Dim iWs04Ausg As Integer = 0
        Dim iWs41Ausg As Integer = 0
        Dim iWs54Ausg As Integer = 0
        Dim iWs64Ausg As Integer = 0

        Dim i As Integer
        Dim Temp_c As Double, Temp_e_c As Single, Temp_a_c As Single, PZUL_percent As Single
        Dim w_text_fin_e As String = "", fac As Single
        Dim pa_param As Single

        Dim dblWert As Double
        Dim THT_c As Single, FAC_be As Double
        Dim tmpStr As String

        Dim str As String = ""
        Dim w As String = ""

        Dim PMAXDIN_e As Single = 0
        Dim pb_barg As Single
        Dim n_param As Single = 0

        Dim strdummy As String = ""

        Dim pa_dummy As Single
        Dim faktor_dummy As Single

        Dim T_e_GrdK_dummy As Single
        Dim T_a_GrdK_dummy As Single
        Dim v As Integer

        Dim afGwerte As Single()
        Dim afDSdata As Single()

        'Datenfeldgrenzen sichern
        Dim datenfeldVon As Integer = UtilityENDruckstufen.P0100ENDSDatenfeldVon
        ' Both early exits below jump to FINISH before either loop changes the shared bounds, so
        ' only the normal path restores them from these saved values.
        Dim datenfeldBis As Integer = UtilityENDruckstufen.P0100ENDSDatenfeldBis

        Dim Matcode_eing_txt As String = "", Matcode_aus_txt As String
        Dim Matcode_eing_num As String, Matcode_aus_num As String

        ' Utility_ErrPos is overwritten at each stage (01, 02, 03, 99), so the shared field holds
        ' the last stage this routine reached.
        Utility_ErrPos = "01:SD_PMAX_AlleMC_EN1092"
        '-----------------------------------------------
        'log
        Call UTILITYDebugAusgabe(TW, "----------", 1, 1, 0)
        Call UTILITYDebugAusgabe(TW, "Start SD_PMAX_AlleMC_EN1092", 1, 1, 0)
        '-----------------------------------------------


        iKonDin = 0

        'Bestimmung des zulaessigen Drucks pmax wie Baureihe 6000-Punkt3.7.9
        'Punkt 6.10
        Temp_e_c = te_GrdK - 273.15
        ' The outlet temperature comes from the module-level Global_Ta_GrdK, not from a parameter,
        ' so it must be set before this routine runs.
        Temp_a_c = Global_Ta_GrdK - 273.15

        ' The governing temperature is the higher of the operating and design value, rounded to 2
        ' decimals so that the cache key repeats for equal conditions. Example: te_GrdK 573.15
        ' gives Temp_e_c 300; with te_design_GrdC 250, te_c is 300.
        te_c = Math.Max(Temp_e_c, te_design_GrdC)
        te_c = Math.Round(te_c, 2)
        ta_c = Math.Max(Temp_a_c, ta_design_GrdC)
        ta_c = Math.Round(ta_c, 2)

        VP_SDIN(1).ta_grdK = Global_Ta_GrdK
        VP_SDIN(1).ta_grdC = ta_c

        'Maximaler Eintrittsdruck
        pe_bara = Math.Max(pberechnen_bara, pe_design_bara)

        'Druckabfall -------
        VP_SDIN(1).pmax_din_pawirk_vorentspannung_bara = pawirk_bara
        ' The percentage comes from the shared Global_Druckabfall_prozent_din_SDIN and is recorded
        ' next to the outlet pressure it reduces.
        VP_SDIN(1).pmax_din_druckabfall_prozent = Global_Druckabfall_prozent_din_SDIN

        Dim pawirk_entspannt As Single
        ' Turns the percentage into a multiplier. Example: 10 % gives 1 - 10/100 = 0.9.
        pawirk_entspannt = 1 - (Global_Druckabfall_prozent_din_SDIN / 100)

        'Minimaler Druck am Ausgang des Ventils
        pawirk_bara = pawirk_bara * (pawirk_entspannt)
        ' The outlet pressure is reduced by the drop first and only then compared with the design
        ' value. Example: pawirk 10 bara at 10 % gives 9 bara; with pa_design_bara 8, pa_bara is
        ' 9.
        pa_bara = Math.Max(pawirk_bara, pa_design_bara)

        ' pn_e and pn_a come back from this call. Each is copied into all its slots, passed to
        ' ENDSBestimmen as the pressure class, and forms the front of the cache key.
        Call SDINPNBelegen("", class_e, class_a, pn_e, pn_a)

        ' These inputs and derived values are written before the range check and the cache lookup,
        ' so VP_SDIN(1) holds them on every exit path, including the early ones.
        VP_SDIN(1).pmax_din_te_GrdK = te_GrdK
        VP_SDIN(1).pmax_din_te_GrdC = te_c
        VP_SDIN(1).pmax_din_ta_GrdC = ta_c
        VP_SDIN(1).pmax_din_temp_e_GrdC = Temp_e_c
        VP_SDIN(1).pmax_din_temp_a_GrdC = Temp_a_c
        VP_SDIN(1).pmax_din_te_design_GrdC = te_design_GrdC
        VP_SDIN(1).pmax_din_ta_design_GrdC = ta_design_GrdC
        VP_SDIN(1).pmax_din_pe_design_bara = pe_design_bara
        VP_SDIN(1).pmax_din_pa_design_bara = pa_design_bara
        VP_SDIN(1).pmax_din_pawirk_bara = pawirk_bara
        VP_SDIN(1).pmax_din_pe_bara = pe_bara
        VP_SDIN(1).pmax_din_pa_bara = pa_bara

        'Druckstufen am Eintritt --------
        VP_SDIN(1).pmax_din_matcode_e(0) = "05|"
        ' Inlet slot k lists the codes whose admission depends on inlet slot k's check; the
        ' combination step near the end uses the same grouping.
        VP_SDIN(1).pmax_din_matcode_e(1) = "06|"
        VP_SDIN(1).pmax_din_matcode_e(2) = "04|11|12|13|14|15|20|21|22|"
        VP_SDIN(1).pmax_din_matcode_e(3) = "41|42|"
        VP_SDIN(1).pmax_din_matcode_e(4) = "51|52|53|54|55|"
        VP_SDIN(1).pmax_din_matcode_e(5) = "61|62|63|64|65|"
        'Datenfelder aus EN1092 Bedeutung kapitel03 Tabelle 2-2
        VP_SDIN(1).pmax_din_EN1092_e(0) = "1.0460 , Datenfeld aus EN 1092-1:2007(D)"
        VP_SDIN(1).pmax_din_EN1092_e(1) = "1.7335 , Datenfeld aus EN 1092-1:2007(D)"
        VP_SDIN(1).pmax_din_EN1092_e(2) = "1.4541 , Datenfeld aus EN 1092-1:2007(D)"
        VP_SDIN(1).pmax_din_EN1092_e(3) = "1.4462 , Datenfeld in EN 1092-1:2007(D) nicht vorhanden, manuell erstellt"
        VP_SDIN(1).pmax_din_EN1092_e(4) = "2.4360 , Datenfeld in EN 1092-1:2007(D) nicht vorhanden, manuell erstellt"
        VP_SDIN(1).pmax_din_EN1092_e(5) = "2.4610 , Datenfeld in EN 1092-1:2007(D) nicht vorhanden, manuell erstellt"
        ' Every inlet slot is checked against the same class pn_e. Only the material and its data
        ' range differ from slot to slot.
        VP_SDIN(1).pmax_din_pn_e(0) = pn_e
        VP_SDIN(1).pmax_din_pn_e(1) = pn_e
        VP_SDIN(1).pmax_din_pn_e(2) = pn_e
        VP_SDIN(1).pmax_din_pn_e(3) = pn_e
        VP_SDIN(1).pmax_din_pn_e(4) = pn_e
        VP_SDIN(1).pmax_din_pn_e(5) = pn_e
        ' A slot counts as failing until its pressure check passes. On either early exit these
        ' stay True, unless the cache hit overwrites them.
        VP_SDIN(1).pmax_din_fehler_e(0) = True
        VP_SDIN(1).pmax_din_fehler_e(1) = True
        VP_SDIN(1).pmax_din_fehler_e(2) = True
        VP_SDIN(1).pmax_din_fehler_e(3) = True
        VP_SDIN(1).pmax_din_fehler_e(4) = True
        VP_SDIN(1).pmax_din_fehler_e(5) = True
        ' Set to True only when a slot is excluded by its low-temperature limit.
        VP_SDIN(1).pmax_din_iKonTemp_e(0) = False
        VP_SDIN(1).pmax_din_iKonTemp_e(1) = False
        VP_SDIN(1).pmax_din_iKonTemp_e(2) = False
        VP_SDIN(1).pmax_din_iKonTemp_e(3) = False
        VP_SDIN(1).pmax_din_iKonTemp_e(4) = False
        VP_SDIN(1).pmax_din_iKonTemp_e(5) = False
        ' Receives the reason text for a failing slot; an empty string means no message.
        VP_SDIN(1).pmax_din_sKonTempInfo_e(0) = ""
        VP_SDIN(1).pmax_din_sKonTempInfo_e(1) = ""
        VP_SDIN(1).pmax_din_sKonTempInfo_e(2) = ""
        VP_SDIN(1).pmax_din_sKonTempInfo_e(3) = ""
        VP_SDIN(1).pmax_din_sKonTempInfo_e(4) = ""
        VP_SDIN(1).pmax_din_sKonTempInfo_e(5) = ""
        'Druckstufen am Austritt ----------------
        VP_SDIN(1).pmax_din_matcode_a(0) = "05|11|12|20|21|22|51|61|52|62|53|63|"
        ' Outlet slot k lists the codes whose admission depends on outlet slot k's check; slot 0
        ' feeds the largest group, all of them paired with different inlet slots.
        VP_SDIN(1).pmax_din_matcode_a(1) = "06|"
        VP_SDIN(1).pmax_din_matcode_a(3) = "04|13|14|15|"
        VP_SDIN(1).pmax_din_matcode_a(4) = "41|42|"
        VP_SDIN(1).pmax_din_matcode_a(5) = "54|55|"
        VP_SDIN(1).pmax_din_matcode_a(6) = "64|65|"
        'Datenfelder aus EN1092 Bedeutung kapitel03 Tabelle 2-2
        VP_SDIN(1).pmax_din_EN1092_a(0) = "1.0619 , Datenfeld aus EN 1092-1:2007(D)"
        VP_SDIN(1).pmax_din_EN1092_a(1) = "1.7357 , Datenfeld aus EN 1092-1:2007(D)"
        VP_SDIN(1).pmax_din_EN1092_a(2) = "1.1138 , Datenfeld in EN 1092-1:2007(D) nicht vorhanden, manuell erstellt"
        VP_SDIN(1).pmax_din_EN1092_a(3) = "1.4408 , Datenfeld aus EN 1092-1:2007(D)"
        VP_SDIN(1).pmax_din_EN1092_a(4) = "1.4462 , Datenfeld in EN 1092-1:2007(D) nicht vorhanden, manuell erstellt"
        VP_SDIN(1).pmax_din_EN1092_a(5) = "2.4360 , Datenfeld in EN 1092-1:2007(D) nicht vorhanden, manuell erstellt"
        VP_SDIN(1).pmax_din_EN1092_a(6) = "2.4610 , Datenfeld in EN 1092-1:2007(D) nicht vorhanden, manuell erstellt"
        ' Every outlet slot is checked against the same class pn_a.
        VP_SDIN(1).pmax_din_pn_a(0) = pn_a
        VP_SDIN(1).pmax_din_pn_a(1) = pn_a
        VP_SDIN(1).pmax_din_pn_a(2) = pn_a
        VP_SDIN(1).pmax_din_pn_a(3) = pn_a
        VP_SDIN(1).pmax_din_pn_a(4) = pn_a
        VP_SDIN(1).pmax_din_pn_a(5) = pn_a
        VP_SDIN(1).pmax_din_pn_a(6) = pn_a
        ' Outlet slots start as failing, the same way as the inlet slots.
        VP_SDIN(1).pmax_din_fehler_a(0) = True
        VP_SDIN(1).pmax_din_fehler_a(1) = True
        VP_SDIN(1).pmax_din_fehler_a(2) = True
        VP_SDIN(1).pmax_din_fehler_a(3) = True
        VP_SDIN(1).pmax_din_fehler_a(4) = True
        VP_SDIN(1).pmax_din_fehler_a(5) = True
        VP_SDIN(1).pmax_din_fehler_a(6) = True
        VP_SDIN(1).pmax_din_iKonTemp_a(0) = False
        VP_SDIN(1).pmax_din_iKonTemp_a(1) = False
        VP_SDIN(1).pmax_din_iKonTemp_a(2) = False
        VP_SDIN(1).pmax_din_iKonTemp_a(3) = False
        VP_SDIN(1).pmax_din_iKonTemp_a(4) = False
        VP_SDIN(1).pmax_din_iKonTemp_a(5) = False
        VP_SDIN(1).pmax_din_iKonTemp_a(6) = False
        VP_SDIN(1).pmax_din_sKonTempInfo_a(0) = ""
        VP_SDIN(1).pmax_din_sKonTempInfo_a(1) = ""
        VP_SDIN(1).pmax_din_sKonTempInfo_a(2) = ""
        VP_SDIN(1).pmax_din_sKonTempInfo_a(3) = ""
        VP_SDIN(1).pmax_din_sKonTempInfo_a(4) = ""
        VP_SDIN(1).pmax_din_sKonTempInfo_a(5) = ""
        VP_SDIN(1).pmax_din_sKonTempInfo_a(6) = ""


        'Eintritt -------------------------------------------------------
        '--Kontrolle ob Temperatur im Gueltigkeitsbereich laut EN1092

        Dim Temp_min_GrdK As Single = 78.15
        ' The accepted band is 78.15 K to 823.15 K, which is -195 °C to 550 °C.
        Dim Temp_max_GrdK As Single = 823.15

        ' Only the operating inlet temperature te_GrdK is tested here, not te_c or the outlet
        ' temperature. On exit every slot keeps its failing default, MatcodeEinsetzbar and
        ' Mat_Code keep the caller's values, iKonDin stays 0 and no cache entry is written.
        If te_GrdK < Temp_min_GrdK Or te_GrdK > Temp_max_GrdK Then
            Call UTILITYDebugAusgabe(TW, "**********", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "Fehler : Temperatur NICHT im Range , te_GrdK < te_min_GrdK Or te_GrdK > te_max_GrdK ", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "**********", 3, 3, 0)
            'verlassen der prozedur, weil Temp nicht im gueltigkeitsbereich
            GoTo FINISH
        End If

        ' Cache key "pn_e-pn_a_te_ta_pe_pa|". The separators keep a key for "16-4" from matching an
        ' entry that starts with "16-40", because FindString matches on the start of an item.
        str = pn_e & "-" & pn_a & "_" & te_c & "_" & ta_c & "_" & pe_bara & "_" & pa_bara & "|" 'XX-XX_T_T_P_P|
        ' A result of -1 means no stored entry begins with this key. Anything else is the index of
        ' the entry to reuse.
        i = cLBMatcode.FindString(str)

        'Frage ob sDruckstufe_e_a lt. MASTERPAR bereits berechnet -------
        '----------------------------------------------------------------
        If i <> -1 Then

            ' The cache key holds the pressure class pair with the governing temperatures and
            ' pressures, so a hit reuses results computed for the same conditions.
            str = cLBMatcode.Items(i).ToString 'XX-XX|X|X|X|X;A|....
            ' Field 0 is the key plus the code list; fields 1 to 67 follow the exact order of the
            ' record written at the end of this routine. The writer and this reader must change
            ' together, or every later index shifts.
            Dim nummern() As String = Split(str, ";") 'ZEICHENKETTE ZERLEGEN
            ' Mid after the first "|" drops the key prefix, leaving the code list.
            MatcodeEinsetzbar = Mid(nummern(0), InStr(nummern(0), "|") + 1)
            'Mat_Code ist alte Matnr wie wstoff 02 , 05 , 06 , unsw ---------------
            Mat_Code = Mid(MatcodeEinsetzbar, 1, 2)

            ' Fields 1 to 6: permitted inlet pressure in barg for inlet slots 0 to 5.
            VP_SDIN(1).pmax_din_pemax_barg(0) = nummern(1)
            VP_SDIN(1).pmax_din_pemax_barg(1) = nummern(2)
            VP_SDIN(1).pmax_din_pemax_barg(2) = nummern(3)
            VP_SDIN(1).pmax_din_pemax_barg(3) = nummern(4)
            VP_SDIN(1).pmax_din_pemax_barg(4) = nummern(5)
            VP_SDIN(1).pmax_din_pemax_barg(5) = nummern(6)

            ' Fields 7 to 13: permitted outlet pressure in barg without the short-time factor,
            ' outlet slots 0 to 6.
            VP_SDIN(1).pmax_din_pamax_barg(0) = nummern(7)
            VP_SDIN(1).pmax_din_pamax_barg(1) = nummern(8)
            VP_SDIN(1).pmax_din_pamax_barg(2) = nummern(9)
            VP_SDIN(1).pmax_din_pamax_barg(3) = nummern(10)
            VP_SDIN(1).pmax_din_pamax_barg(4) = nummern(11)
            VP_SDIN(1).pmax_din_pamax_barg(5) = nummern(12)
            VP_SDIN(1).pmax_din_pamax_barg(6) = nummern(13)

            ' Fields 14 to 19 are inlet failure flags, stored as the Boolean text "True" or
            ' "False", which CBool reads back.
            VP_SDIN(1).pmax_din_fehler_e(0) = CBool(nummern(14))
            VP_SDIN(1).pmax_din_fehler_e(1) = CBool(nummern(15))
            VP_SDIN(1).pmax_din_fehler_e(2) = CBool(nummern(16))
            VP_SDIN(1).pmax_din_fehler_e(3) = CBool(nummern(17))
            VP_SDIN(1).pmax_din_fehler_e(4) = CBool(nummern(18))
            VP_SDIN(1).pmax_din_fehler_e(5) = CBool(nummern(19))

            ' Fields 20 to 25: inlet low-temperature exclusion flags.
            VP_SDIN(1).pmax_din_iKonTemp_e(0) = CBool(nummern(20))
            VP_SDIN(1).pmax_din_iKonTemp_e(1) = CBool(nummern(21))
            VP_SDIN(1).pmax_din_iKonTemp_e(2) = CBool(nummern(22))
            VP_SDIN(1).pmax_din_iKonTemp_e(3) = CBool(nummern(23))
            VP_SDIN(1).pmax_din_iKonTemp_e(4) = CBool(nummern(24))
            VP_SDIN(1).pmax_din_iKonTemp_e(5) = CBool(nummern(25))

            ' Fields 26 to 32: outlet failure flags.
            VP_SDIN(1).pmax_din_fehler_a(0) = CBool(nummern(26))
            VP_SDIN(1).pmax_din_fehler_a(1) = CBool(nummern(27))
            VP_SDIN(1).pmax_din_fehler_a(2) = CBool(nummern(28))
            VP_SDIN(1).pmax_din_fehler_a(3) = CBool(nummern(29))
            VP_SDIN(1).pmax_din_fehler_a(4) = CBool(nummern(30))
            VP_SDIN(1).pmax_din_fehler_a(5) = CBool(nummern(31))
            VP_SDIN(1).pmax_din_fehler_a(6) = CBool(nummern(32))

            ' Fields 33 to 39: outlet low-temperature exclusion flags.
            VP_SDIN(1).pmax_din_iKonTemp_a(0) = CBool(nummern(33))
            VP_SDIN(1).pmax_din_iKonTemp_a(1) = CBool(nummern(34))
            VP_SDIN(1).pmax_din_iKonTemp_a(2) = CBool(nummern(35))
            VP_SDIN(1).pmax_din_iKonTemp_a(3) = CBool(nummern(36))
            VP_SDIN(1).pmax_din_iKonTemp_a(4) = CBool(nummern(37))
            VP_SDIN(1).pmax_din_iKonTemp_a(5) = CBool(nummern(38))
            VP_SDIN(1).pmax_din_iKonTemp_a(6) = CBool(nummern(39))

            ' Field 40 is the overall flag: 1 when the stored code list was empty, otherwise 0.
            iKonDin = CInt(nummern(40))
            VP_SDIN(1).pmax_din_fehler = iKonDin

            ' Fields 41 to 47: outlet limit in barg with the short-time factor applied.
            VP_SDIN(1).pmax_din_pamax_faktor_barg(0) = nummern(41)
            VP_SDIN(1).pmax_din_pamax_faktor_barg(1) = nummern(42)
            VP_SDIN(1).pmax_din_pamax_faktor_barg(2) = nummern(43)
            VP_SDIN(1).pmax_din_pamax_faktor_barg(3) = nummern(44)
            VP_SDIN(1).pmax_din_pamax_faktor_barg(4) = nummern(45)
            VP_SDIN(1).pmax_din_pamax_faktor_barg(5) = nummern(46)
            VP_SDIN(1).pmax_din_pamax_faktor_barg(6) = nummern(47)

            ' Fields 48 to 54: the short-time factors themselves.
            VP_SDIN(1).pmax_din_pamax_faktor(0) = nummern(48)
            VP_SDIN(1).pmax_din_pamax_faktor(1) = nummern(49)
            VP_SDIN(1).pmax_din_pamax_faktor(2) = nummern(50)
            VP_SDIN(1).pmax_din_pamax_faktor(3) = nummern(51)
            VP_SDIN(1).pmax_din_pamax_faktor(4) = nummern(52)
            VP_SDIN(1).pmax_din_pamax_faktor(5) = nummern(53)
            VP_SDIN(1).pmax_din_pamax_faktor(6) = nummern(54)

            ' Fields 55 to 60 and 61 to 67 are the inlet and outlet reason texts. None of the
            ' texts written here contains ';', which keeps this split aligned.
            VP_SDIN(1).pmax_din_sKonTempInfo_e(0) = nummern(55)
            VP_SDIN(1).pmax_din_sKonTempInfo_e(1) = nummern(56)
            VP_SDIN(1).pmax_din_sKonTempInfo_e(2) = nummern(57)
            VP_SDIN(1).pmax_din_sKonTempInfo_e(3) = nummern(58)
            VP_SDIN(1).pmax_din_sKonTempInfo_e(4) = nummern(59)
            VP_SDIN(1).pmax_din_sKonTempInfo_e(5) = nummern(60)

            VP_SDIN(1).pmax_din_sKonTempInfo_a(0) = nummern(61)
            VP_SDIN(1).pmax_din_sKonTempInfo_a(1) = nummern(62)
            VP_SDIN(1).pmax_din_sKonTempInfo_a(2) = nummern(63)
            VP_SDIN(1).pmax_din_sKonTempInfo_a(3) = nummern(64)
            VP_SDIN(1).pmax_din_sKonTempInfo_a(4) = nummern(65)
            VP_SDIN(1).pmax_din_sKonTempInfo_a(5) = nummern(66)
            VP_SDIN(1).pmax_din_sKonTempInfo_a(6) = nummern(67)

            '-----------------------------------------------
            'log
            Call UTILITYDebugAusgabe(TW, "pawirk      [bara      ]: " & UTILITYMyFormat(VP_SDIN(1).pmax_din_pawirk_vorentspannung_bara, 20) & " |", 2, 2, 0)
            Call UTILITYDebugAusgabe(TW, "Druckabfall [%         ]: " & UTILITYMyFormat(VP_SDIN(1).pmax_din_druckabfall_prozent, 20) & " |", 2, 2, 0)
            Call UTILITYDebugAusgabe(TW, "pa          [bara      ]: " & UTILITYMyFormat(pa_bara, 20) & " |Berechneter Austrittsdruck", 2, 2, 0)
            Call UTILITYDebugAusgabe(TW, "Info : SPEEDY-Konzept wird benutzt", 2, 2, 0)
            ' A hit skips both loops, the code selection and the cache write, so the stored result
            ' is returned exactly as first computed.
            GoTo FINISH
        End If


        'Bestimmen eingabeparameter ---> Eintrittsdruck im Baureihe ist x-bar gerechnet
        Call UTILITYDebugAusgabe(TW, "*********************", 1, 1, 0)
        Call UTILITYDebugAusgabe(TW, "SD_PMAX_AlleMC_EN1092", 1, 1, 0)

        Call UTILITYDebugAusgabe(TW, "Fuer Kontrolle des Austrittsflansches", 2, 2, 0)

        Call UTILITYDebugAusgabe(TW, "ta          [°C        ]: " & UTILITYMyFormat(ta_c, 20) & " |Berechnet in A_PA", 2, 2, 0)
        Call UTILITYDebugAusgabe(TW, "ta_design   [°C        ]: " & UTILITYMyFormat(ta_design_GrdC, 20) & " |Eingabe", 2, 2, 0)
        Call UTILITYDebugAusgabe(TW, "Temperatur  [°C        ]: " & UTILITYMyFormat(Temp_a_c, 20) & " |Temperatur = Math.Max(ta, ta_design)", 2, 2, 0)
        Call UTILITYDebugAusgabe(TW, "pawirk      [bara      ]: " & UTILITYMyFormat(VP_SDIN(1).pmax_din_pawirk_vorentspannung_bara, 20) & " |ohne Entspannung", 2, 2, 0)
        Call UTILITYDebugAusgabe(TW, "pawirk      [bara      ]: " & UTILITYMyFormat(pawirk_bara, 20) & " |mit " & VP_SDIN(1).pmax_din_druckabfall_prozent & "% Entspannung", 2, 2, 0)
        Call UTILITYDebugAusgabe(TW, "pa_design   [bara      ]: " & UTILITYMyFormat(pa_design_bara, 20) & " |Eingabe", 2, 2, 0)
        Call UTILITYDebugAusgabe(TW, "pa_bara     [bara      ]: " & UTILITYMyFormat(pa_bara, 20) & " |pa_bara = Math.Max(pawirk, pa_design) <-Fuer Kontrolle mit pzul", 2, 2, 0)
        '-----------------------------------------------

        'EINTRITT---------------------------------------------------------------------------------------
        Utility_ErrPos = "02:SD_PMAX_AlleMC_EN1092"

        iWs05Eing = 0
        iWs06Eing = 0
        iWs02Eing = 0
        iWs41Eing = 0
        iWs51Eing = 0
        iWs61Eing = 0

        ' Inlet slots 0 to 5 in the order of pmax_din_matcode_e; each pass sets the material
        ' number, the shared data range and the code label for the log.
        For cpoly = 0 To 5

            ' Each slot writes its own bounds into the shared UtilityENDruckstufen fields, so the
            ' ENDSBestimmen call made next in the same pass runs with that material's range.
            If cpoly = 0 Then 'Ws05
                sWstNr_e = "1.0460"
                UtilityENDruckstufen.P0100ENDSDatenfeldVon = 10
                UtilityENDruckstufen.P0100ENDSDatenfeldBis = 40
                Matcode_eing_txt = "05"
            End If
            If cpoly = 1 Then 'Ws06
                sWstNr_e = "1.7335"
                UtilityENDruckstufen.P0100ENDSDatenfeldVon = 200
                UtilityENDruckstufen.P0100ENDSDatenfeldBis = 242
                Matcode_eing_txt = "06"
            End If
            If cpoly = 2 Then 'Ws04
                sWstNr_e = "1.4541"
                UtilityENDruckstufen.P0100ENDSDatenfeldVon = 400
                UtilityENDruckstufen.P0100ENDSDatenfeldBis = 418
                Matcode_eing_txt = "04"
            End If
            If cpoly = 3 Then 'Ws41
                sWstNr_e = "1.4462"
                UtilityENDruckstufen.P0100ENDSDatenfeldVon = 550
                UtilityENDruckstufen.P0100ENDSDatenfeldBis = 568
                Matcode_eing_txt = "41"
            End If
            If cpoly = 4 Then 'Ws51
                sWstNr_e = "2.4360"
                UtilityENDruckstufen.P0100ENDSDatenfeldVon = 600
                UtilityENDruckstufen.P0100ENDSDatenfeldBis = 618
                Matcode_eing_txt = "51"
            End If
            If cpoly = 5 Then 'Ws61
                sWstNr_e = "2.4610"
                UtilityENDruckstufen.P0100ENDSDatenfeldVon = 650
                UtilityENDruckstufen.P0100ENDSDatenfeldBis = 668
                Matcode_eing_txt = "61"
            End If

            ' These values are reset before every call so that nothing from the previous material,
            ' above all a nonzero n_param, carries into this slot's result.
            pa_param = 500.0
            w_text_fin_e = ""
            n_param = 0
            cg = 4
            ' PMAXDIN_e is preset to MDEF so the line after the call can tell whether the lookup
            ' delivered a value.
            PMAXDIN_e = MDEF

            ' Looks up the permitted gauge pressure for this material at the governing inlet
            ' temperature te_c and class pn_e. The result comes back in PMAXDIN_e, and n_param is
            ' returned as well.
            i = UtilityENDruckstufen.ENDSBestimmen("P0100", cg, sWstNr_e, PMAXDIN_e, te_c, pa_param, pn_e, strdummy, _
                                     pa_dummy, pa_dummy, pa_dummy, pa_dummy, w_text_fin_e, n_param)
            ' A value left unchanged as MDEF counts as 0 barg, which gives a limit of 1 bara
            ' below.
            If PMAXDIN_e = MDEF Then PMAXDIN_e = 0

            ' A nonzero n_param sets the limit to 0 bara (stored as -1 barg), so any positive
            ' inlet pressure fails. Otherwise 1 is added to turn the gauge value into absolute
            ' pressure.
            If n_param <> 0 Then
                THT_c = 0
            Else
                THT_c = PMAXDIN_e + 1
            End If
            ' Stored as gauge again. Example: PMAXDIN_e 16 barg gives THT_c 17 bara and pemax 16
            ' barg.
            VP_SDIN(1).pmax_din_pemax_barg(cpoly) = THT_c - 1

            '-----------------------------------------------
            'log
            Call UTILITYDebugAusgabe(TW, "wstnr_e                     : " & sWstNr_e & " , MatCode:" & Matcode_eing_txt, 2, 2, 0)
            Call UTILITYDebugAusgabe(TW, "pn_e                    : " & UTILITYMyFormat(pn_e, 20) & " |Druckstufe, Uebergabe an ENDSBestimmen", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "te_k        [GrdK      ]: " & UTILITYMyFormat(te_GrdK, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "te_c        [GrdC      ]: " & UTILITYMyFormat(te_c, 20) & " |Eingabe (te_k - 273.15)", 3, 3, 0)
            ' pe_bara minus 1 gives the gauge value, so it can be read against pemax in the same
            ' unit.
            Call UTILITYDebugAusgabe(TW, "pe          [bar       ]: " & UTILITYMyFormat(pe_bara - 1, 20) & " |Eingabe", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "pemax       [bar       ]: " & UTILITYMyFormat(THT_c - 1, 20) & " |Zulaessiger Druck aus ENDSBestimmen (DIN EN 1092-1)", 3, 3, 0)
            '-----------------------------------------------

            If cpoly = 0 And pe_bara <= THT_c Then
                iWs05Eing = 1
                VP_SDIN(1).pmax_din_fehler_e(cpoly) = False
            End If
            If cpoly = 1 And pe_bara <= THT_c Then
                iWs06Eing = 1
                VP_SDIN(1).pmax_din_fehler_e(cpoly) = False
            End If
            If cpoly = 2 And pe_bara <= THT_c Then
                iWs02Eing = 1
                VP_SDIN(1).pmax_din_fehler_e(cpoly) = False
            End If
            If cpoly = 3 And pe_bara <= THT_c Then
                iWs41Eing = 1
                VP_SDIN(1).pmax_din_fehler_e(cpoly) = False
            End If
            If cpoly = 4 And pe_bara <= THT_c Then
                iWs51Eing = 1
                VP_SDIN(1).pmax_din_fehler_e(cpoly) = False
            End If
            If cpoly = 5 And pe_bara <= THT_c Then
                iWs61Eing = 1
                VP_SDIN(1).pmax_din_fehler_e(cpoly) = False
            End If

            ' At this point the flag is still 0 only when the pressure check failed, so each
            ' message fires just for that slot.
            If cpoly = 0 And iWs05Eing = 0 Then Call UTILITYDebugAusgabe(TW, "ACHTUNG : Werkstoff 05 NICHT einsetzbar , Druck pe > pemax", 3, 3, 0)
            If cpoly = 1 And iWs06Eing = 0 Then Call UTILITYDebugAusgabe(TW, "ACHTUNG : Werkstoff 06 NICHT einsetzbar , Druck pe > pemax", 3, 3, 0)
            If cpoly = 2 And iWs02Eing = 0 Then Call UTILITYDebugAusgabe(TW, "ACHTUNG : Werkstoff 02 NICHT einsetzbar , Druck pe > pemax", 3, 3, 0)
            If cpoly = 3 And iWs41Eing = 0 Then Call UTILITYDebugAusgabe(TW, "ACHTUNG : Werkstoff 41 NICHT einsetzbar , Druck pe > pemax", 3, 3, 0)
            If cpoly = 4 And iWs51Eing = 0 Then Call UTILITYDebugAusgabe(TW, "ACHTUNG : Werkstoff 51 NICHT einsetzbar , Druck pe > pemax", 3, 3, 0)
            If cpoly = 5 And iWs61Eing = 0 Then Call UTILITYDebugAusgabe(TW, "ACHTUNG : Werkstoff 61 NICHT einsetzbar , Druck pe > pemax", 3, 3, 0)

            ' Holds the pressure reason. A low-temperature exclusion below replaces this text.
            If cpoly = 0 And iWs05Eing = 0 Then VP_SDIN(1).pmax_din_sKonTempInfo_e(cpoly) = "Werkstoff 05 NICHT einsetzbar , Druck pe > pemax"
            If cpoly = 1 And iWs06Eing = 0 Then VP_SDIN(1).pmax_din_sKonTempInfo_e(cpoly) = "Werkstoff 06 NICHT einsetzbar , Druck pe > pemax"
            If cpoly = 2 And iWs02Eing = 0 Then VP_SDIN(1).pmax_din_sKonTempInfo_e(cpoly) = "Werkstoff 02 NICHT einsetzbar , Druck pe > pemax"
            If cpoly = 3 And iWs41Eing = 0 Then VP_SDIN(1).pmax_din_sKonTempInfo_e(cpoly) = "Werkstoff 41 NICHT einsetzbar , Druck pe > pemax"
            If cpoly = 4 And iWs51Eing = 0 Then VP_SDIN(1).pmax_din_sKonTempInfo_e(cpoly) = "Werkstoff 51 NICHT einsetzbar , Druck pe > pemax"
            If cpoly = 5 And iWs61Eing = 0 Then VP_SDIN(1).pmax_din_sKonTempInfo_e(cpoly) = "Werkstoff 61 NICHT einsetzbar , Druck pe > pemax"

            ' wenn temp_e_c < min_temp_c dann ob sKonTemp = "Material nicht einsetzbar , Lieferung in Sonderausfuehrung laut SAP"
            If cpoly = 0 And te_c < -10 Then
                iWs05Eing = 0
                VP_SDIN(1).pmax_din_iKonTemp_e(cpoly) = True
            End If
            If cpoly = 1 And te_c < -10 Then
                iWs06Eing = 0
                VP_SDIN(1).pmax_din_iKonTemp_e(cpoly) = True
            End If
            If cpoly = 2 And te_c < -195 Then
                iWs02Eing = 0
                VP_SDIN(1).pmax_din_iKonTemp_e(cpoly) = True
            End If


            ' Once a low limit has cleared the flag, the condition is true whenever the limit
            ' applies, so the message follows the exclusion directly.
            If cpoly = 0 And te_c < -10 And iWs05Eing = 0 Then Call UTILITYDebugAusgabe(TW, "ACHTUNG : Werkstoff 05 NICHT einsetzbar , Temperatur am Eintritt " & te_c & " GrdC < -10 GrdC", 3, 3, 0)
            If cpoly = 1 And te_c < -10 And iWs06Eing = 0 Then Call UTILITYDebugAusgabe(TW, "ACHTUNG : Werkstoff 06 NICHT einsetzbar , Temperatur am Eintritt " & te_c & " GrdC < -10 GrdC", 3, 3, 0)
            If cpoly = 2 And te_c < -195 And iWs02Eing = 0 Then Call UTILITYDebugAusgabe(TW, "ACHTUNG : Werkstoff 02 NICHT einsetzbar , Temperatur am Eintritt " & te_c & " GrdC < -195 GrdC", 3, 3, 0)

            ' Replaces any pressure message for the slot, so the stored text names the temperature
            ' when both failed.
            If cpoly = 0 And te_c < -10 And iWs05Eing = 0 Then VP_SDIN(1).pmax_din_sKonTempInfo_e(cpoly) = "Temperatur am Eintritt " & te_c & " °C < -10 °C"
            If cpoly = 1 And te_c < -10 And iWs06Eing = 0 Then VP_SDIN(1).pmax_din_sKonTempInfo_e(cpoly) = "Temperatur am Eintritt " & te_c & " °C < -10 °C"
            If cpoly = 2 And te_c < -195 And iWs02Eing = 0 Then VP_SDIN(1).pmax_din_sKonTempInfo_e(cpoly) = "Temperatur am Eintritt " & te_c & " °C < -195 °C"
        Next 'naechste etomp ausrechnen

        'AUSTRITT--------------------------------------------------------------------------------------
        Utility_ErrPos = "03:SD_PMAX_AlleMC_EN1092"

        ' Outlet flags start at 0 and become 1 only when a slot passes its pressure check and is
        ' not excluded by a low-temperature limit.
        iWs05Ausg = 0
        iWs06Ausg = 0
        iWs02Ausg = 0
        iWs04Ausg = 0
        iWs41Ausg = 0
        iWs54Ausg = 0
        iWs64Ausg = 0

        ' Outlet slots 0 to 6 in the order of pmax_din_matcode_a. Slot 2 sets no material or range
        ' and skips the lookup below.
        For cpoly = 0 To 6

            If cpoly = 0 Then
                sWstNr_a = "1.0619"
                UtilityENDruckstufen.P0100ENDSDatenfeldVon = 100
                UtilityENDruckstufen.P0100ENDSDatenfeldBis = 130
                Matcode_eing_txt = "05"
            End If
            If cpoly = 1 Then
                sWstNr_a = "1.7357"
                UtilityENDruckstufen.P0100ENDSDatenfeldVon = 250
                UtilityENDruckstufen.P0100ENDSDatenfeldBis = 292
                Matcode_eing_txt = "06"
            End If
            If cpoly = 3 Then
                sWstNr_a = "1.4408"
                UtilityENDruckstufen.P0100ENDSDatenfeldVon = 450
                UtilityENDruckstufen.P0100ENDSDatenfeldBis = 468
                Matcode_eing_txt = "04"
            End If
            If cpoly = 4 Then
                sWstNr_a = "1.4462"
                UtilityENDruckstufen.P0100ENDSDatenfeldVon = 550
                UtilityENDruckstufen.P0100ENDSDatenfeldBis = 568
                Matcode_eing_txt = "41"
            End If
            If cpoly = 5 Then
                sWstNr_a = "2.4360"
                UtilityENDruckstufen.P0100ENDSDatenfeldVon = 600
                UtilityENDruckstufen.P0100ENDSDatenfeldBis = 618
                Matcode_eing_txt = "54"
            End If
            If cpoly = 6 Then
                sWstNr_a = "2.4610"
                UtilityENDruckstufen.P0100ENDSDatenfeldVon = 650
                UtilityENDruckstufen.P0100ENDSDatenfeldBis = 668
                Matcode_eing_txt = "64"
            End If

            'Da es keinen eigenen DIN-Datensatz fuer GX-NiCrMo186 gibt, erfolgt eine Aenderung des MatCodes nun nach Matlist.xls auf 02.
            If cpoly = 2 Then

            Else

                ' Only slots 0, 1 and 3 to 6 reach this lookup. For slot 2, fehler_a(2) stays
                ' True, iKonTemp_a(2) stays False, its text stays empty and iWs02Ausg stays 0.
                pa_param = 500
                w_text_fin_e = ""
                n_param = 0
                cg = 4
                PMAXDIN_e = MDEF
                '-----------------------------------------------
                i = UtilityENDruckstufen.ENDSBestimmen("P0100", cg, sWstNr_a, PMAXDIN_e, ta_c, pa_param, pn_a, strdummy, _
                                         pa_dummy, pa_dummy, pa_dummy, pa_dummy, w_text_fin_e, n_param)
                ' The call's return value is kept in cg, which is reset to 4 before the next call.
                cg = i

                ' As on the inlet side, an unchanged MDEF counts as 0 barg.
                If PMAXDIN_e = MDEF Then PMAXDIN_e = 0
                pb_barg = PMAXDIN_e

                ' Returns in fac the short-time factor for this outlet material at ta_c; it scales
                ' the limit used in the outlet check.
                Call UtilityENDruckstufen.P0100ENKurzzeitfaktorBestimmen("P0100", sWstNr_a, ta_c, fac)

                ' A nonzero n_param sets the limit to 0 bara, so the outlet fails, and
                ' pamax_faktor_barg is not written for this slot.
                If n_param <> 0 Then
                    PZUL_percent = 0
                    VP_SDIN(1).pmax_din_pamax_barg(cpoly) = PZUL_percent - 1
                Else
                    ' First the plain limit is stored. Example: PMAXDIN_e 10 barg gives pamax_barg
                    ' 10.
                    PZUL_percent = PMAXDIN_e + 1
                    VP_SDIN(1).pmax_din_pamax_barg(cpoly) = PZUL_percent - 1

                    ' The comparison uses the factored limit. Example: 10 barg with fac 1.1 gives
                    ' PZUL_percent 12 bara and pamax_faktor_barg 11.
                    PZUL_percent = PMAXDIN_e * fac + 1
                    VP_SDIN(1).pmax_din_pamax_faktor_barg(cpoly) = PZUL_percent - 1
                End If
                ' The factor is recorded even when n_param zeroed the limit.
                VP_SDIN(1).pmax_din_pamax_faktor(cpoly) = fac

                '-----------------------------------------------
                'log
                Call UTILITYDebugAusgabe(TW, "wstnr_a                     : " & sWstNr_a & " , MatCode:" & Matcode_eing_txt, 2, 2, 0)
                Call UTILITYDebugAusgabe(TW, "pn_a                    : " & UTILITYMyFormat(pn_a, 20) & " |Druckstufe, Uebergabe an ENDSBestimmen", 3, 3, 0)
                Call UTILITYDebugAusgabe(TW, "ta_k        [GrdK      ]: " & UTILITYMyFormat(Global_Ta_GrdK, 20) & " |", 3, 3, 0)
                Call UTILITYDebugAusgabe(TW, "ta_c        [GrdC      ]: " & UTILITYMyFormat(ta_c, 20) & " |Berechnet in A_PA", 3, 3, 0)
                Call UTILITYDebugAusgabe(TW, "pa          [barg      ]: " & UTILITYMyFormat(pa_bara - 1, 20) & " |Berechneter Austrittsdruck", 3, 3, 0)
                Call UTILITYDebugAusgabe(TW, "pb          [barg      ]: " & UTILITYMyFormat(pb_barg, 20) & " |Zulaessiger Druck aus ENDSBestimmen (DIN EN 1092-1)", 3, 3, 0)
                Call UTILITYDebugAusgabe(TW, "Faktor      [          ]: " & UTILITYMyFormat(fac, 20) & " |Kurzzeitfaktor", 3, 3, 0)
                Call UTILITYDebugAusgabe(TW, "pamax       [bara      ]: " & UTILITYMyFormat(PZUL_percent, 20) & " |pamax = (pb * faktor) + 1", 3, 3, 0)
                '-----------------------------------------------

                If cpoly = 0 And pa_bara <= PZUL_percent Then
                    iWs05Ausg = 1
                    VP_SDIN(1).pmax_din_fehler_a(cpoly) = False
                End If
                If cpoly = 1 And pa_bara <= PZUL_percent Then
                    iWs06Ausg = 1
                    VP_SDIN(1).pmax_din_fehler_a(cpoly) = False
                End If
                If cpoly = 2 And pa_bara <= PZUL_percent Then
                    iWs02Ausg = 1
                    VP_SDIN(1).pmax_din_fehler_a(cpoly) = False
                End If
                If cpoly = 3 And pa_bara <= PZUL_percent Then
                    iWs04Ausg = 1
                    VP_SDIN(1).pmax_din_fehler_a(cpoly) = False
                End If
                If cpoly = 4 And pa_bara <= PZUL_percent Then
                    iWs41Ausg = 1
                    VP_SDIN(1).pmax_din_fehler_a(cpoly) = False
                End If
                If cpoly = 5 And pa_bara <= PZUL_percent Then
                    iWs54Ausg = 1
                    VP_SDIN(1).pmax_din_fehler_a(cpoly) = False
                End If
                If cpoly = 6 And pa_bara <= PZUL_percent Then
                    iWs64Ausg = 1
                    VP_SDIN(1).pmax_din_fehler_a(cpoly) = False
                End If

                ' As on the inlet side, the messages fire only for slots whose pressure check
                ' failed.
                If cpoly = 0 And iWs05Ausg = 0 Then Call UTILITYDebugAusgabe(TW, "ACHTUNG : Werkstoff 05 NICHT einsetzbar , Druck pa > pamax", 3, 3, 0)
                If cpoly = 1 And iWs06Ausg = 0 Then Call UTILITYDebugAusgabe(TW, "ACHTUNG : Werkstoff 06 NICHT einsetzbar , Druck pa > pamax", 3, 3, 0)
                If cpoly = 2 And iWs02Ausg = 0 Then Call UTILITYDebugAusgabe(TW, "ACHTUNG : Werkstoff 02 NICHT einsetzbar , Druck pa > pamax", 3, 3, 0)
                If cpoly = 3 And iWs04Ausg = 0 Then Call UTILITYDebugAusgabe(TW, "ACHTUNG : Werkstoff 04 NICHT einsetzbar , Druck pa > pamax", 3, 3, 0)
                If cpoly = 4 And iWs41Ausg = 0 Then Call UTILITYDebugAusgabe(TW, "ACHTUNG : Werkstoff 41 NICHT einsetzbar , Druck pa > pamax", 3, 3, 0)
                If cpoly = 5 And iWs54Ausg = 0 Then Call UTILITYDebugAusgabe(TW, "ACHTUNG : Werkstoff 54 NICHT einsetzbar , Druck pa > pamax", 3, 3, 0)
                If cpoly = 6 And iWs64Ausg = 0 Then Call UTILITYDebugAusgabe(TW, "ACHTUNG : Werkstoff 64 NICHT einsetzbar , Druck pa > pamax", 3, 3, 0)

                ' Pressure reason for the outlet slot; a temperature reason below can replace it.
                If cpoly = 0 And iWs05Ausg = 0 Then VP_SDIN(1).pmax_din_sKonTempInfo_a(cpoly) = "Werkstoff 05 NICHT einsetzbar , Druck pa > pamax"
                If cpoly = 1 And iWs06Ausg = 0 Then VP_SDIN(1).pmax_din_sKonTempInfo_a(cpoly) = "Werkstoff 06 NICHT einsetzbar , Druck pa > pamax"
                If cpoly = 2 And iWs02Ausg = 0 Then VP_SDIN(1).pmax_din_sKonTempInfo_a(cpoly) = "Werkstoff 02 NICHT einsetzbar , Druck pa > pamax"
                If cpoly = 3 And iWs04Ausg = 0 Then VP_SDIN(1).pmax_din_sKonTempInfo_a(cpoly) = "Werkstoff 04 NICHT einsetzbar , Druck pa > pamax"
                If cpoly = 4 And iWs41Ausg = 0 Then VP_SDIN(1).pmax_din_sKonTempInfo_a(cpoly) = "Werkstoff 41 NICHT einsetzbar , Druck pa > pamax"
                If cpoly = 5 And iWs54Ausg = 0 Then VP_SDIN(1).pmax_din_sKonTempInfo_a(cpoly) = "Werkstoff 54 NICHT einsetzbar , Druck pa > pamax"
                If cpoly = 6 And iWs64Ausg = 0 Then VP_SDIN(1).pmax_din_sKonTempInfo_a(cpoly) = "Werkstoff 64 NICHT einsetzbar , Druck pa > pamax"

                ' wenn temp_a_c < min_temp_c dann ob sKonTemp = "Material nicht einsetzbar , Lieferung in Sonderausfuehrung laut SAP"
                If cpoly = 0 And ta_c < -10 Then
                    ' Outlet low-temperature limits: slots 0 and 1 below -10 °C, slot 3 below -195
                    ' °C; slots 4 to 6 have none here. The pass flag is cleared even when the
                    ' pressure passed.
                    iWs05Ausg = 0
                    VP_SDIN(1).pmax_din_iKonTemp_a(cpoly) = True
                End If
                If cpoly = 1 And ta_c < -10 Then
                    iWs06Ausg = 0
                    VP_SDIN(1).pmax_din_iKonTemp_a(cpoly) = True
                End If
                If cpoly = 2 And ta_c < -50 Then
                    iWs02Ausg = 0
                    VP_SDIN(1).pmax_din_iKonTemp_a(cpoly) = True
                End If
                If cpoly = 3 And ta_c < -195 Then
                    ' Slot 3 is outlet flag iWs04Ausg, which decides codes 04, 13, 14 and 15.
                    iWs04Ausg = 0
                    VP_SDIN(1).pmax_din_iKonTemp_a(cpoly) = True
                End If

                If cpoly = 0 And ta_c < -10 And iWs05Ausg = 0 Then Call UTILITYDebugAusgabe(TW, "ACHTUNG : Werkstoff 05 NICHT einsetzbar , Temperatur am Austritt " & ta_c & " GrdC < -10 GrdC", 3, 3, 0)
                If cpoly = 1 And ta_c < -10 And iWs06Ausg = 0 Then Call UTILITYDebugAusgabe(TW, "ACHTUNG : Werkstoff 06 NICHT einsetzbar , Temperatur am Austritt " & ta_c & " GrdC < -10 GrdC", 3, 3, 0)
                If cpoly = 2 And ta_c < -50 And iWs02Ausg = 0 Then Call UTILITYDebugAusgabe(TW, "ACHTUNG : Werkstoff 02 NICHT einsetzbar , Temperatur am Austritt " & ta_c & " GrdC < -50 GrdC", 3, 3, 0)
                If cpoly = 3 And ta_c < -195 And iWs04Ausg = 0 Then Call UTILITYDebugAusgabe(TW, "ACHTUNG : Werkstoff 04 NICHT einsetzbar , Temperatur am Austritt " & ta_c & " GrdC < -195 GrdC", 3, 3, 0)

                ' Replaces the slot's pressure text when the temperature limit applies.
                If cpoly = 0 And ta_c < -10 And iWs05Ausg = 0 Then VP_SDIN(1).pmax_din_sKonTempInfo_a(cpoly) = "Temperatur am Austritt " & ta_c & " °C < -10 °C"
                If cpoly = 1 And ta_c < -10 And iWs06Ausg = 0 Then VP_SDIN(1).pmax_din_sKonTempInfo_a(cpoly) = "Temperatur am Austritt " & ta_c & " °C < -10 °C"
                If cpoly = 2 And ta_c < -50 And iWs02Ausg = 0 Then VP_SDIN(1).pmax_din_sKonTempInfo_a(cpoly) = "Temperatur am Austritt " & ta_c & " °C < -50 °C"
                If cpoly = 3 And ta_c < -195 And iWs04Ausg = 0 Then VP_SDIN(1).pmax_din_sKonTempInfo_a(cpoly) = "Temperatur am Austritt " & ta_c & " °c < -195 °C"

            End If

        Next 'naechste etomp ausrechnen

        'datenfeldVon datenfeldBis zurueck setzen
        UtilityENDruckstufen.P0100ENDSDatenfeldVon = datenfeldVon
        ' Puts back the bounds saved at entry so that other users of UtilityENDruckstufen see them
        ' unchanged.
        UtilityENDruckstufen.P0100ENDSDatenfeldBis = datenfeldBis

        '***********ENDE DER ENDDRUCKBERECHNUNG ************************************************************
        Dim eeins05 As String = ""
        ' One piece per material code, either empty or "NN|"; concatenating them in a fixed order
        ' gives the list in that order.
        Dim eeins06 As String = ""
        Dim eeins04 As String = ""
        Dim eeins11 As String = ""
        Dim eeins12 As String = ""
        Dim eeins13 As String = ""
        Dim eeins14 As String = ""
        Dim eeins15 As String = ""
        Dim eeins20 As String = ""
        Dim eeins21 As String = ""
        Dim eeins22 As String = ""
        Dim eeins41 As String = ""
        Dim eeins42 As String = ""
        Dim eeins51 As String = ""
        Dim eeins52 As String = ""
        Dim eeins53 As String = ""
        Dim eeins54 As String = ""
        Dim eeins55 As String = ""
        Dim eeins61 As String = ""
        Dim eeins62 As String = ""
        Dim eeins63 As String = ""
        Dim eeins64 As String = ""
        Dim eeins65 As String = ""
        ' Each code needs both its inlet and its outlet flag. 05 needs inlet slot 0 and outlet
        ' slot 0, and 06 needs inlet slot 1 and outlet slot 1.
        If iWs05Eing = 1 And iWs05Ausg = 1 Then eeins05 = "05|"
        If iWs06Eing = 1 And iWs06Ausg = 1 Then eeins06 = "06|"
        ' Inlet slot 2 (flag iWs02Eing) pairs with outlet slot 3 for codes 04, 13, 14 and 15, and
        ' with outlet slot 0 for 11, 12, 20, 21 and 22.
        If iWs02Eing = 1 And iWs04Ausg = 1 Then eeins04 = "04|"
        If iWs02Eing = 1 And iWs05Ausg = 1 Then eeins11 = "11|"
        If iWs02Eing = 1 And iWs05Ausg = 1 Then eeins12 = "12|"
        If iWs02Eing = 1 And iWs04Ausg = 1 Then eeins13 = "13|"
        If iWs02Eing = 1 And iWs04Ausg = 1 Then eeins14 = "14|"
        If iWs02Eing = 1 And iWs04Ausg = 1 Then eeins15 = "15|"
        If iWs02Eing = 1 And iWs05Ausg = 1 Then eeins20 = "20|"
        If iWs02Eing = 1 And iWs05Ausg = 1 Then eeins21 = "21|"
        If iWs02Eing = 1 And iWs05Ausg = 1 Then eeins22 = "22|"
        ' Both 41 and 42 use the same material number, 1.4462, at inlet slot 3 and outlet slot 4.
        If iWs41Eing = 1 And iWs41Ausg = 1 Then eeins41 = "41|"
        If iWs41Eing = 1 And iWs41Ausg = 1 Then eeins42 = "42|"
        ' Inlet slot 4 pairs with outlet slot 0 for 51 to 53 and with outlet slot 5 for 54 and 55.
        If iWs51Eing = 1 And iWs05Ausg = 1 Then eeins51 = "51|"
        If iWs51Eing = 1 And iWs05Ausg = 1 Then eeins52 = "52|"
        If iWs51Eing = 1 And iWs05Ausg = 1 Then eeins53 = "53|"
        If iWs51Eing = 1 And iWs54Ausg = 1 Then eeins54 = "54|"
        If iWs51Eing = 1 And iWs54Ausg = 1 Then eeins55 = "55|"
        ' Inlet slot 5 pairs with outlet slot 0 for 61 to 63 and with outlet slot 6 for 64 and 65.
        If iWs61Eing = 1 And iWs05Ausg = 1 Then eeins61 = "61|"
        If iWs61Eing = 1 And iWs05Ausg = 1 Then eeins62 = "62|"
        If iWs61Eing = 1 And iWs05Ausg = 1 Then eeins63 = "63|"
        If iWs61Eing = 1 And iWs64Ausg = 1 Then eeins64 = "64|"
        If iWs61Eing = 1 And iWs64Ausg = 1 Then eeins65 = "65|"

        MatcodeEinsetzbar = ""
        ' The order of these appends fixes the order of the list, and with it the code Mat_Code
        ' defaults to.
        MatcodeEinsetzbar = MatcodeEinsetzbar + eeins05
        MatcodeEinsetzbar = MatcodeEinsetzbar + eeins06
        MatcodeEinsetzbar = MatcodeEinsetzbar + eeins04
        MatcodeEinsetzbar = MatcodeEinsetzbar + eeins11
        MatcodeEinsetzbar = MatcodeEinsetzbar + eeins12
        MatcodeEinsetzbar = MatcodeEinsetzbar + eeins13
        MatcodeEinsetzbar = MatcodeEinsetzbar + eeins14
        MatcodeEinsetzbar = MatcodeEinsetzbar + eeins15
        MatcodeEinsetzbar = MatcodeEinsetzbar + eeins20
        MatcodeEinsetzbar = MatcodeEinsetzbar + eeins21
        MatcodeEinsetzbar = MatcodeEinsetzbar + eeins22
        MatcodeEinsetzbar = MatcodeEinsetzbar + eeins41
        MatcodeEinsetzbar = MatcodeEinsetzbar + eeins42
        MatcodeEinsetzbar = MatcodeEinsetzbar + eeins51
        MatcodeEinsetzbar = MatcodeEinsetzbar + eeins52
        MatcodeEinsetzbar = MatcodeEinsetzbar + eeins53
        MatcodeEinsetzbar = MatcodeEinsetzbar + eeins54
        MatcodeEinsetzbar = MatcodeEinsetzbar + eeins55
        MatcodeEinsetzbar = MatcodeEinsetzbar + eeins61
        MatcodeEinsetzbar = MatcodeEinsetzbar + eeins62
        MatcodeEinsetzbar = MatcodeEinsetzbar + eeins63
        MatcodeEinsetzbar = MatcodeEinsetzbar + eeins64
        MatcodeEinsetzbar = MatcodeEinsetzbar + eeins65

        MatcodeEinsetzbar = Trim(MatcodeEinsetzbar)
        ' Drops the last separator. Example: only 05 and 41 pass, so "05|41|" becomes "05|41";
        ' when nothing passes the list stays "".
        If Right(MatcodeEinsetzbar, 1) = "|" Then
            MatcodeEinsetzbar = Mid(MatcodeEinsetzbar, 1, Len(MatcodeEinsetzbar) - 1)
        End If

        'zunstand soll wstoff ws05 bevorzugt einsetzbar sein ...
        'allgemeine bedeutung "im falle wstoff 05 einsetzbar dann diesen nehmen"

        Mat_Code = ""
        ' By default the first code in the list is chosen, because of the append order. Example:
        ' "06|04" gives Mat_Code "06".
        If Trim(MatcodeEinsetzbar) <> "" Then
            Mat_Code = Mid(MatcodeEinsetzbar, 1, 2)
            'wenn 05 einsetzbar, dann immer diese matcode nehmen
            If InStr(MatcodeEinsetzbar, "05") > 0 Then
                'wenn Temp_e_c <= 400 dann immer matcode wstoff 05 , wegen bei ws05 treten keine
                'probleme auf bei temperaturen kleiner und gleich 400 grad
                'ansonsten wird matcode von liste genommen
                If Temp_e_c <= 400 Then
                    ' The test uses Temp_e_c, the operating inlet temperature without the design
                    ' value. Example: operating 350 °C with design 450 °C gives te_c 450, yet 05
                    ' is still chosen when it is in the list.
                    Mat_Code = "05"
                End If
            End If
        Else
            ' An empty list sets the overall flag to 1 and leaves Mat_Code empty; this flag is
            ' stored in field 40 of the cache record.
            iKonDin = 1
            VP_SDIN(1).pmax_din_fehler = iKonDin
        End If

        '-----------------------------------------------
        'log
        Call UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
        ' The log shows the list and the choice, or KEINER when no code passed.
        If Trim(MatcodeEinsetzbar) <> "" Then
            Call UTILITYDebugAusgabe(TW, "MatcodeEinsetzbar : " & MatcodeEinsetzbar, 2, 2, 0)
            Call UTILITYDebugAusgabe(TW, "Matcode gewaehlt  : " & Mat_Code, 2, 2, 0)
        Else
            Call UTILITYDebugAusgabe(TW, "MatcodeEinsetzbar : KEINER", 2, 2, 0)
            Call UTILITYDebugAusgabe(TW, "Matcode gewaehlt  : KEINER", 2, 2, 0)
        End If
        '-----------------------------------------------

        str = pn_e & "-" & pn_a & "_" & te_c & "_" & ta_c & "_" & pe_bara & "_" & pa_bara & "|" & MatcodeEinsetzbar & ";"
        ' The record starts with the same key built before the lookup, so later calls with equal
        ' class pair, temperatures and pressures will find it. The fields follow the order the hit
        ' branch reads.
        str = str & VP_SDIN(1).pmax_din_pemax_barg(0) & ";"
        str = str & VP_SDIN(1).pmax_din_pemax_barg(1) & ";"
        str = str & VP_SDIN(1).pmax_din_pemax_barg(2) & ";"
        str = str & VP_SDIN(1).pmax_din_pemax_barg(3) & ";"
        str = str & VP_SDIN(1).pmax_din_pemax_barg(4) & ";"
        str = str & VP_SDIN(1).pmax_din_pemax_barg(5) & ";"
        str = str & VP_SDIN(1).pmax_din_pamax_barg(0) & ";"
        str = str & VP_SDIN(1).pmax_din_pamax_barg(1) & ";"
        str = str & VP_SDIN(1).pmax_din_pamax_barg(2) & ";"
        str = str & VP_SDIN(1).pmax_din_pamax_barg(3) & ";"
        str = str & VP_SDIN(1).pmax_din_pamax_barg(4) & ";"
        str = str & VP_SDIN(1).pmax_din_pamax_barg(5) & ";"
        str = str & VP_SDIN(1).pmax_din_pamax_barg(6) & ";"
        ' Booleans are joined as their text form, which CBool in the hit branch reads back.
        str = str & VP_SDIN(1).pmax_din_fehler_e(0) & ";"
        str = str & VP_SDIN(1).pmax_din_fehler_e(1) & ";"
        str = str & VP_SDIN(1).pmax_din_fehler_e(2) & ";"
        str = str & VP_SDIN(1).pmax_din_fehler_e(3) & ";"
        str = str & VP_SDIN(1).pmax_din_fehler_e(4) & ";"
        str = str & VP_SDIN(1).pmax_din_fehler_e(5) & ";"
        str = str & VP_SDIN(1).pmax_din_iKonTemp_e(0) & ";"
        str = str & VP_SDIN(1).pmax_din_iKonTemp_e(1) & ";"
        str = str & VP_SDIN(1).pmax_din_iKonTemp_e(2) & ";"
        str = str & VP_SDIN(1).pmax_din_iKonTemp_e(3) & ";"
        str = str & VP_SDIN(1).pmax_din_iKonTemp_e(4) & ";"
        str = str & VP_SDIN(1).pmax_din_iKonTemp_e(5) & ";"
        str = str & VP_SDIN(1).pmax_din_fehler_a(0) & ";"
        str = str & VP_SDIN(1).pmax_din_fehler_a(1) & ";"
        str = str & VP_SDIN(1).pmax_din_fehler_a(2) & ";"
        str = str & VP_SDIN(1).pmax_din_fehler_a(3) & ";"
        str = str & VP_SDIN(1).pmax_din_fehler_a(4) & ";"
        str = str & VP_SDIN(1).pmax_din_fehler_a(5) & ";"
        str = str & VP_SDIN(1).pmax_din_fehler_a(6) & ";"
        str = str & VP_SDIN(1).pmax_din_iKonTemp_a(0) & ";"
        str = str & VP_SDIN(1).pmax_din_iKonTemp_a(1) & ";"
        str = str & VP_SDIN(1).pmax_din_iKonTemp_a(2) & ";"
        str = str & VP_SDIN(1).pmax_din_iKonTemp_a(3) & ";"
        str = str & VP_SDIN(1).pmax_din_iKonTemp_a(4) & ";"
        str = str & VP_SDIN(1).pmax_din_iKonTemp_a(5) & ";"
        str = str & VP_SDIN(1).pmax_din_iKonTemp_a(6) & ";"
        ' Field 40, which the hit branch copies to both iKonDin and pmax_din_fehler.
        str = str & VP_SDIN(1).pmax_din_fehler & ";"
        str = str & VP_SDIN(1).pmax_din_pamax_faktor_barg(0) & ";"
        str = str & VP_SDIN(1).pmax_din_pamax_faktor_barg(1) & ";"
        str = str & VP_SDIN(1).pmax_din_pamax_faktor_barg(2) & ";"
        str = str & VP_SDIN(1).pmax_din_pamax_faktor_barg(3) & ";"
        str = str & VP_SDIN(1).pmax_din_pamax_faktor_barg(4) & ";"
        str = str & VP_SDIN(1).pmax_din_pamax_faktor_barg(5) & ";"
        str = str & VP_SDIN(1).pmax_din_pamax_faktor_barg(6) & ";"
        str = str & VP_SDIN(1).pmax_din_pamax_faktor(0) & ";"
        str = str & VP_SDIN(1).pmax_din_pamax_faktor(1) & ";"
        str = str & VP_SDIN(1).pmax_din_pamax_faktor(2) & ";"
        str = str & VP_SDIN(1).pmax_din_pamax_faktor(3) & ";"
        str = str & VP_SDIN(1).pmax_din_pamax_faktor(4) & ";"
        str = str & VP_SDIN(1).pmax_din_pamax_faktor(5) & ";"
        str = str & VP_SDIN(1).pmax_din_pamax_faktor(6) & ";"

        ' Reason texts come last. The last field has no trailing ';', so Split yields exactly 68
        ' fields, indices 0 to 67.
        str = str & VP_SDIN(1).pmax_din_sKonTempInfo_e(0) & ";"
        str = str & VP_SDIN(1).pmax_din_sKonTempInfo_e(1) & ";"
        str = str & VP_SDIN(1).pmax_din_sKonTempInfo_e(2) & ";"
        str = str & VP_SDIN(1).pmax_din_sKonTempInfo_e(3) & ";"
        str = str & VP_SDIN(1).pmax_din_sKonTempInfo_e(4) & ";"
        str = str & VP_SDIN(1).pmax_din_sKonTempInfo_e(5) & ";"

        str = str & VP_SDIN(1).pmax_din_sKonTempInfo_a(0) & ";"
        str = str & VP_SDIN(1).pmax_din_sKonTempInfo_a(1) & ";"
        str = str & VP_SDIN(1).pmax_din_sKonTempInfo_a(2) & ";"
        str = str & VP_SDIN(1).pmax_din_sKonTempInfo_a(3) & ";"
        str = str & VP_SDIN(1).pmax_din_sKonTempInfo_a(4) & ";"
        str = str & VP_SDIN(1).pmax_din_sKonTempInfo_a(5) & ";"
        str = str & VP_SDIN(1).pmax_din_sKonTempInfo_a(6)

        ' Added only after FindString found no entry for this key, so each key is stored once.
        ' Entries are never removed here.
        cLBMatcode.Items.Add(str)

' Common exit for the out-of-range temperature, the cache hit and the normal path; it only updates
' the stage marker and logs.
FINISH:
        ' Stage 99 means the routine reached its end, whichever path it took.
        Utility_ErrPos = "99:SD_PMAX_AlleMC_EN1092"

        '-----------------------------------------------
        'log
        Call UTILITYDebugAusgabe(TW, "Ende SD_PMAX_AlleMC_EN1092", 1, 1, -1)
        Call UTILITYDebugAusgabe(TW, "----------", 1, 1, -1)
        '-----------------------------------------------
    End Sub

End Module
