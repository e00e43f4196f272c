' Looks up ASME B16.5 pressure ratings at the governing inlet and outlet temperatures and turns
' them into allowed absolute pressures for a valve's flanges. S_PMAX_B16_5 does this for WC6 alone
' and returns the two maxima. S_PMAX_AlleMC_B16_5 checks three cast materials against the working
' pressures and picks a usable material code. In both routines the governing temperature is the
' larger of the operating and design temperatures, rounded to two decimals. Each rating comes from
' S_ANSI_PressureTemperatureRatingsForMaterials; outlet ratings are scaled by the factor from
' P0100ENKurzzeitfaktorBestimmen, and 1 bar is added to turn gauge pressure into absolute. Both
' routines read the shared outlet temperature Global_Ta_GrdK and write their results into
' VP_SAPI(1), so that temperature must be set and the element must exist before either is called.
Option Explicit On

Partial Module P0100_SBerechnung


    ''' <summary>
    ''' Returns the allowed WC6 inlet and outlet pressures in bara, along with the temperature range
    ''' in kelvin that this routine accepts. Outside that range, and whenever a lookup reports a
    ''' temperature flag of -1, the pressures are returned as 0.
    ''' </summary>
    Private Sub S_PMAX_B16_5(ByVal TW As System.Diagnostics.TextWriterTraceListener, _
                              ByVal te_GrdK As Single, _
                              ByVal class_e As Single, _
                              ByVal class_a As Single, _
                              ByVal te_design_GrdC As Single, _
                              ByVal ta_design_GrdC As Single, _
                              ByRef pemax_bara As Single, _
                              ByRef pamax_bara As Single, _
                              ByRef te_min_GrdK As Single, _
                              ByRef te_max_GrdK As Single)


        '******************************************************************************
        ' Unterprogramm im Zusammenhang mit dem Modul "P0100_SBerechnung"
        '
        ' Berechnen PMAX für Materialcode 06 (WC6) (fuer den DRUCKABFALL )
        '
        '******************************************************************************


        '******************************************************************************
        ' Variablendefinition
        '******************************************************************************
        Dim etemp_grdC As Single
        Dim atemp_grdC As Single
        Dim bemax_grdC As Single
        Dim bamax_grdC As Single
        Dim pb_barg As Single
        Dim faktor As Single

        Dim iKonTemp_e As Integer
        Dim iKonTemp_a As Integer

        Dim sKonTempInfo_e As String = ""
        Dim sKonTempInfo_a As String = ""


        Utility.Utility_ErrPos = "01:S_PMAX_B16_5"
        UTILITYDebugAusgabe(TW, "----------", 1, 1, 0)
        UTILITYDebugAusgabe(TW, "Start S_PMAX_B16_5", 1, 1, 0)

        '******************************************************************************
        ' Konstanten setzen
        '******************************************************************************
        iKonTemp_e = 0
        iKonTemp_a = 0

        '******************************************************************************
        ' Berechnen
        '******************************************************************************

        ' Berechnen Temperaturen etemp_grdK in °C
        etemp_grdC = te_GrdK - 273.15
        ' The outlet temperature is taken from the shared Global_Ta_GrdK, not from a parameter, so
        ' the caller has to set it first.
        atemp_grdC = Global_Ta_GrdK - 273.15

        ' Berechnen max temperatur
        bemax_grdC = Math.Max(etemp_grdC, te_design_GrdC)
        bemax_grdC = Math.Round(bemax_grdC, 2)
        bamax_grdC = Math.Max(atemp_grdC, ta_design_GrdC)
        bamax_grdC = Math.Round(bamax_grdC, 2)

        ' This writes into the VP_SAPI visible to the module, not into a parameter, so element 1
        ' of that array must already exist.
        VP_SAPI(1).pmax_ansi_ta_GrdC = bamax_grdC

        ' These zero values are the results the caller gets when the temperature is out of range
        ' or a lookup sets its temperature flag to -1.
        pemax_bara = 0.0
        pamax_bara = 0.0

        ' The limits are returned ByRef so the caller can report the allowed range. 78.15 K is
        ' -195 °C and 823.15 K is 550 °C, and both bounds are inclusive, so a te_GrdK of exactly
        ' 823.15 is still calculated.
        te_min_GrdK = 78.15
        te_max_GrdK = 823.15

        '******************************************************************************
        ' pruefe temperburen außerhalt des gueltigbereiches
        '******************************************************************************
        If te_GrdK < te_min_GrdK Or te_GrdK > te_max_GrdK Then
            ' ausserhalb des Gueltigkeitsbereiches: keine Berechnung
        Else

            '******************************************************************************
            ' Pruefen Eintritt
            '******************************************************************************
            Utility.Utility_ErrPos = "02:S_PMAX_B16_5"
            ' The lookup returns the gauge rating pb_barg for the class at the governing inlet
            ' temperature. It also sets iKonTemp_e, which is tested below.
            Call S_ANSI_PressureTemperatureRatingsForMaterials(TW, "Eintritt", "WC6", "06|", bemax_grdC, class_e, pb_barg, iKonTemp_e, sKonTempInfo_e)
            ' An MDEF result is replaced by 0 so it cannot enter the arithmetic. The inlet maximum
            ' then becomes 1.0 bara, unless the temperature flag forces it to 0.
            If pb_barg = MDEF Then
                pb_barg = 0.0#
            End If

            If iKonTemp_e = -1 Then
                pemax_bara = 0.0
            Else
                ' Adding 1 bar turns the gauge rating into absolute pressure, so a 50 barg rating
                ' gives 51 bara.
                pemax_bara = pb_barg + 1.0
            End If

            UTILITYDebugAusgabe(TW, "Tabelle (Eintritt)          : ASME B16.5-2013 und B16.47-2011 Table 1.9 (WC6)", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "class_e                 : " & Utility.UTILITYMyFormat(class_e, 20) & " |", 3, 3, 0)
            UTILITYDebugAusgabe(TW, "te_k        [GrdK      ]: " & Utility.UTILITYMyFormat(te_GrdK, 20) & " |", 3, 3, 0)
            UTILITYDebugAusgabe(TW, "te_c        [GrdC      ]: " & Utility.UTILITYMyFormat(bemax_grdC, 20) & " |Eingabe (te_k - 273.15)", 3, 3, 0)
            UTILITYDebugAusgabe(TW, "pb_barg     [barg      ]: " & Utility.UTILITYMyFormat(pb_barg, 20) & " |S_ANSI_PressureTemperatureRatingsForMaterials", 3, 3, 0)
            UTILITYDebugAusgabe(TW, "pemax       [bara      ]: " & Utility.UTILITYMyFormat(pemax_bara, 20) & " |pemax_bara = pb_barg + 1", 3, 3, 0)

            '******************************************************************************
            ' Pruefen Austritt
            '******************************************************************************
            Utility.Utility_ErrPos = "03:S_PMAX_B16_5"
            ' pb_barg is reused for the outlet. The inlet value has already been used by this
            ' point.
            Call S_ANSI_PressureTemperatureRatingsForMaterials(TW, "Austritt", "WC6", "06|", bamax_grdC, class_a, pb_barg, iKonTemp_a, sKonTempInfo_a)
            If pb_barg = MDEF Then
                pb_barg = 0.0#
            End If

            ' pBara_1 keeps the unscaled gauge rating for the trace output, because the outlet
            ' value below is multiplied by the factor.
            Dim pBara_1 As Single = pb_barg

            ' The short-time factor for material 1.7357 is looked up at the governing outlet
            ' temperature. Only the outlet rating is scaled by it.
            Call P0100ENKurzzeitfaktorBestimmen("P0100", "1.7357", bamax_grdC, faktor)

            If iKonTemp_a = -1 Then
                pamax_bara = 0.0
            Else
                ' For example, a 40 barg rating with a factor of 1.2 gives 40 × 1.2 + 1 = 49 bara.
                pamax_bara = pb_barg * faktor + 1.0
            End If

            UTILITYDebugAusgabe(TW, "Tabelle (Austritt)          : ASME B16.5-2013 und B16.47-2011 Table 1.9 (WC6)", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "class_a                 : " & Utility.UTILITYMyFormat(class_a, 20) & " |", 3, 3, 0)
            UTILITYDebugAusgabe(TW, "ta_k        [GrdK      ]: " & Utility.UTILITYMyFormat(Global_Ta_GrdK, 20) & " |", 3, 3, 0)
            UTILITYDebugAusgabe(TW, "ta_c        [GrdC      ]: " & Utility.UTILITYMyFormat(bamax_grdC, 20) & " |Berechnet in A_PA", 3, 3, 0)
            UTILITYDebugAusgabe(TW, "pb_barg     [barg      ]: " & Utility.UTILITYMyFormat(pBara_1, 20) & " |S_ANSI_PressureTemperatureRatingsForMaterials", 3, 3, 0)
            UTILITYDebugAusgabe(TW, "Faktor      [          ]: " & Utility.UTILITYMyFormat(faktor, 20) & " |Kurzzeitfaktor 1.7357", 3, 3, 0)
            UTILITYDebugAusgabe(TW, "pamax       [bara      ]: " & Utility.UTILITYMyFormat(pamax_bara, 20) & " |pamax = (pb_barg * faktor) + 1", 3, 3, 0)

        End If

        ' The "99" position marks that the routine reached its end, whether or not the calculation
        ' ran.
        Utility.Utility_ErrPos = "99:S_PMAX_B16_5"
        UTILITYDebugAusgabe(TW, "Ende S_PMAX_B16_5", 1, 1, 0)
        UTILITYDebugAusgabe(TW, "----------", 1, 1, 0)

    End Sub


    ''' <summary>
    ''' Checks the inlet and outlet against three cast materials in a fixed order: 06 (WC6, 1.7357),
    ''' 05 (WCB, 1.0619) and 15 (CF8M, 1.4408). Results go into slots 0, 1 and 2 of the per-material
    ''' arrays of VP_SAPI(1). There is no temperature range check here, unlike S_PMAX_B16_5.
    ''' </summary>
    Private Sub S_PMAX_AlleMC_B16_5(ByVal TW As System.Diagnostics.TextWriterTraceListener, _
                       ByVal te_GrdK As Single, _
                       ByVal class_e As Single, _
                       ByVal class_a As Single, _
                       ByVal pberechnen_bara As Single, _
                       ByVal pawirk_bara As Single, _
                       ByVal te_design_GrdC As Single, _
                       ByVal ta_design_GrdC As Single, _
                       ByVal pe_design_bara As Single, _
                       ByVal pa_design_bara As Single, _
                       ByRef iKonAnsi As Integer, _
                       ByRef MatcodeEinsetzbar As String, _
                       ByRef Mat_Code As String, _
                       ByRef VP_SAPI As [Global].VentilPasstSAPI())

        Dim etemp_grdC As Single
        Dim atemp_grdC As Single
        Dim bemax_grdC As Single
        Dim bamax_grdC As Single
        Dim pemax_bara As Single
        Dim pamax_bara As Single
        Dim pemax_barg As Single
        Dim pamax1_barg As Single
        Dim pamax_barg As Single
        Dim pamax_faktor As Single

        Dim pemax_fehler_06 As Integer
        Dim pamax_fehler_06 As Integer
        Dim pemax_fehler_05 As Integer
        Dim pamax_fehler_05 As Integer
        Dim pemax_fehler_15 As Integer
        Dim pamax_fehler_15 As Integer

        Dim iKonTemp_e As Integer
        Dim iKonTemp_a As Integer

        Dim sKonTempInfo_e As String = ""
        Dim sKonTempInfo_a As String = ""


        Utility.Utility_ErrPos = "01:S_PMAX_AlleMC_B16_5"
        UTILITYDebugAusgabe(TW, "----------", 1, 1, 0)
        UTILITYDebugAusgabe(TW, "Start S_PMAX_AlleMC_B16_5", 1, 1, 0)

        '******************************************************************************
        ' Variablen und Konstanten setzen
        '******************************************************************************
        iKonAnsi = 0

        iKonTemp_e = 0
        iKonTemp_a = 0

        ' Berechnen Temperaturen etemp_grdK in °C
        etemp_grdC = te_GrdK - 273.15
        ' As in S_PMAX_B16_5, the outlet temperature comes from the shared Global_Ta_GrdK.
        atemp_grdC = Global_Ta_GrdK - 273.15

        ' Berechnen max temperatur
        bemax_grdC = Math.Max(etemp_grdC, te_design_GrdC)
        ' This is rounded the same way as in S_PMAX_B16_5, so both routines look up ratings at
        ' identical temperatures.
        bemax_grdC = Math.Round(bemax_grdC, 2)
        bamax_grdC = Math.Max(atemp_grdC, ta_design_GrdC)
        bamax_grdC = Math.Round(bamax_grdC, 2)

        ' Druckabfall (Konstante wird in Hauptprogramm (P0100) eingelesen und bei Bedarf geaendert)
        pemax_bara = Math.Max(pberechnen_bara, pe_design_bara)
        ' The outlet pressure is stored here before the reduction below changes the local
        ' pawirk_bara. Because the parameter is ByVal, the caller's value is not changed.
        VP_SAPI(1).pmax_ansi_pawirk_vorentspannung_bara = pawirk_bara
        VP_SAPI(1).pmax_ansi_druckabfall_prozent = Global_Druckabfall_prozent_ansi_SAPI


        ' Druckabfall durchfuehren
        Dim DruckabfallFaktor As Single = 1.0F - (Global_Druckabfall_prozent_ansi_SAPI / 100.0F)
        pawirk_bara = pawirk_bara * DruckabfallFaktor
        pamax_bara = Math.Max(pawirk_bara, pa_design_bara)

        ' Each flag is 0 when the material passes that side and -1 when the working pressure
        ' exceeds the allowed pressure.
        pemax_fehler_06 = 0
        pamax_fehler_06 = 0
        pemax_fehler_05 = 0
        pamax_fehler_05 = 0
        pemax_fehler_15 = 0
        pamax_fehler_15 = 0

        ' The ByRef result is cleared so that codes from the caller's earlier value are not
        ' appended to.
        MatcodeEinsetzbar = ""

        VP_SAPI(1).pmax_ansi_te_GrdC = bemax_grdC
        VP_SAPI(1).pmax_ansi_ta_GrdC = bamax_grdC
        VP_SAPI(1).pmax_ansi_pawirk_bara = pawirk_bara
        VP_SAPI(1).pmax_ansi_te_design_GrdC = te_design_GrdC
        VP_SAPI(1).pmax_ansi_ta_design_GrdC = ta_design_GrdC
        VP_SAPI(1).pmax_ansi_pe_design_bara = pe_design_bara
        VP_SAPI(1).pmax_ansi_pa_design_bara = pa_design_bara



        '******************************************************************************
        'Information fuer Kontrolle in "Debug"
        '******************************************************************************
        UTILITYDebugAusgabe(TW, "*********************", 1, 1, 0)
        UTILITYDebugAusgabe(TW, "S_PMAX_AlleMC_B16_5", 1, 1, 0)
        UTILITYDebugAusgabe(TW, "Fuer Kontrolle des Austrittsflansches", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "ta          [°C        ]: " & Utility.UTILITYMyFormat(bamax_grdC, 20) & " |Berechnet in A_PA", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "ta_design   [°C        ]: " & Utility.UTILITYMyFormat(ta_design_GrdC, 20) & " |Eingabe", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "Temperatur  [°C        ]: " & Utility.UTILITYMyFormat(atemp_grdC, 20) & " |Temperatur = Math.Max(ta, ta_design)", 2, 2, 0)

        UTILITYDebugAusgabe(TW, "pawirk      [bara      ]: " & Utility.UTILITYMyFormat(VP_SAPI(1).pmax_ansi_pawirk_vorentspannung_bara, 20) & " |ohne Entspannung", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "pawirk      [bara      ]: " & Utility.UTILITYMyFormat(pawirk_bara, 20) & " |mit " & VP_SAPI(1).pmax_ansi_druckabfall_prozent & "% Entspannung", 2, 2, 0)

        UTILITYDebugAusgabe(TW, "pa_design   [bara      ]: " & Utility.UTILITYMyFormat(pa_design_bara, 20) & " |Eingabe", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "pa_bara     [bara      ]: " & Utility.UTILITYMyFormat(pamax_bara, 20) & " |pa_bara = Math.Max(pawirk, pa_design) <-Fuer Kontrolle mit pzul", 2, 2, 0)

        '******************************************************************************
        ' Höchstzulässige Nenndrücke ermitteln für ANSI 06 (WC6) sowie DIN-Code 1.7357
        '******************************************************************************

        Call S_ANSI_PressureTemperatureRatingsForMaterials(TW, "Eintritt", "WC6", "06|", bemax_grdC, class_e, pemax_barg, iKonTemp_e, sKonTempInfo_e)
        ' The outlet lookup at the governing outlet temperature overwrites pamax_barg. The same
        ' variables are reused for every material, so each block must finish with them before the
        ' next lookup.
        Call S_ANSI_PressureTemperatureRatingsForMaterials(TW, "Austritt", "WC6", "06|", bamax_grdC, class_a, pamax_barg, iKonTemp_a, sKonTempInfo_a)

        ' Vergleich des angegebenen Arbeitsdruckes mit dem zulässigen Nenndruck
        If pemax_bara > pemax_barg + 1.0F Then pemax_fehler_06 = -1

        ' Bestimmen des DIN-Druckes unter Beachtung des Kurzzeitfaktors (pamax * faktor).
        pamax1_barg = pamax_barg
        ' The factor for 1.7357 at the outlet temperature scales only the outlet rating. The
        ' unscaled value was kept in pamax1_barg just before this call.
        Call P0100ENKurzzeitfaktorBestimmen("P0100", "1.7357", bamax_grdC, pamax_faktor)
        pamax_barg = pamax_barg * pamax_faktor

        ' Vergleich des angegebenen Arbeitsdruckes mit dem zulässigen Nenndruck
        If pamax_bara > pamax_barg + 1.0F Then pamax_fehler_06 = -1

        ' Slot 0 holds WC6; 1 holds WCB and 2 holds CF8M. Each per-material array in VP_SAPI(1)
        ' therefore needs an upper bound of at least 2.
        VP_SAPI(1).pmax_ansi_DINWstnr_a(0) = "1.7357"
        VP_SAPI(1).pmax_ansi_matcode(0) = "06|"
        VP_SAPI(1).pmax_ansi_ASMEB16_5_e(0) = "ASME B16.5-2013 und B16.47-2011 Table 1.9 (WC6)"
        VP_SAPI(1).pmax_ansi_ASMEB16_5_a(0) = "ASME B16.5-2013 und B16.47-2011 Table 1.9 (WC6)"
        ' The integer flags are stored as Booleans: any nonzero value becomes True.
        VP_SAPI(1).pmax_ansi_iKonTemp_e(0) = (iKonTemp_e <> 0)
        VP_SAPI(1).pmax_ansi_iKonTemp_a(0) = (iKonTemp_a <> 0)
        VP_SAPI(1).pmax_ansi_sKonTempInfo_e(0) = sKonTempInfo_e
        VP_SAPI(1).pmax_ansi_sKonTempInfo_a(0) = sKonTempInfo_a
        VP_SAPI(1).pmax_ansi_fehler_e(0) = (pemax_fehler_06 <> 0)
        VP_SAPI(1).pmax_ansi_fehler_a(0) = (pamax_fehler_06 <> 0)
        VP_SAPI(1).pmax_ansi_pe_bara(0) = pemax_bara
        VP_SAPI(1).pmax_ansi_pa_bara(0) = pamax_bara
        VP_SAPI(1).pmax_ansi_pzul_e_barg(0) = pemax_barg
        ' pzul_a_barg keeps the table rating, and pzul_a_faktor_barg keeps the same rating
        ' multiplied by the short-time factor.
        VP_SAPI(1).pmax_ansi_pzul_a_barg(0) = pamax1_barg
        VP_SAPI(1).pmax_ansi_pzul_a_faktor_barg(0) = pamax_barg
        VP_SAPI(1).pmax_ansi_pzul_a_faktor(0) = pamax_faktor
        ' The stored temperatures are the raw inlet and outlet temperatures, not the governing
        ' values that were used for the lookups.
        VP_SAPI(1).pmax_ansi_temp_e_GrdC(0) = etemp_grdC
        VP_SAPI(1).pmax_ansi_temp_a_GrdC(0) = atemp_grdC
        VP_SAPI(1).pmax_ansi_class_e(0) = class_e
        VP_SAPI(1).pmax_ansi_class_a(0) = class_a

        ' The trace shows the allowed inlet pressure as the gauge rating plus 1, which is the same
        ' limit the inlet check compares against.
        UTILITYDebugAusgabe(TW, "Tabelle (Eintritt)          : " & VP_SAPI(1).pmax_ansi_ASMEB16_5_e(0), 2, 2, 0)
        UTILITYDebugAusgabe(TW, "class_e                 : " & Utility.UTILITYMyFormat(class_e, 20) & " |", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "te_k        [GrdK      ]: " & Utility.UTILITYMyFormat(te_GrdK, 20) & " |", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "te_c        [GrdC      ]: " & Utility.UTILITYMyFormat(bemax_grdC, 20) & " |Eingabe (te_k - 273.15)", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "pzul_e_bara [bara      ]: " & Utility.UTILITYMyFormat(pemax_barg + 1.0F, 20) & " |", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "pe_bara     [bara      ]: " & Utility.UTILITYMyFormat(pemax_bara, 20) & " |", 3, 3, 0)
        If pemax_fehler_06 = -1 Then
            UTILITYDebugAusgabe(TW, "Werkstoff ist NICHT einsetzbar , pe_bara > pzul_e_bara", 3, 3, 0)
        Else
            UTILITYDebugAusgabe(TW, "Werkstoff ist einsetzbar", 3, 3, 0)
        End If

        UTILITYDebugAusgabe(TW, "Tabelle (Austritt)          : " & VP_SAPI(1).pmax_ansi_ASMEB16_5_a(0), 2, 2, 0)
        UTILITYDebugAusgabe(TW, "class_a                 : " & Utility.UTILITYMyFormat(class_a, 20) & " |", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "ta_k        [GrdK      ]: " & Utility.UTILITYMyFormat(Global_Ta_GrdK, 20) & " |", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "ta_c        [GrdC      ]: " & Utility.UTILITYMyFormat(bamax_grdC, 20) & " |Berechnet in A_PA", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "pzul_a_barg [barg      ]: " & Utility.UTILITYMyFormat(pamax1_barg, 20) & " |S_ANSI_PressureTemperatureRatingsForMaterials", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "Faktor      [          ]: " & Utility.UTILITYMyFormat(pamax_faktor, 20) & " |Kurzzeitfaktor 1.7357", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "pzul_a_barg [barg      ]: " & Utility.UTILITYMyFormat(pamax_barg, 20) & " |pzul_a_barg = (pzul_a_barg * faktor)", 3, 3, 0)
        If pamax_fehler_06 = -1 Then
            UTILITYDebugAusgabe(TW, "Werkstoff ist NICHT einsetzbar , pa_bara > pzul_a_barg+1", 3, 3, 0)
        Else
            UTILITYDebugAusgabe(TW, "Werkstoff ist einsetzbar", 3, 3, 0)
        End If



        '******************************************************************************
        ' Höchstzulässige Nenndrücke ermitteln für ANSI 05 (WCB) sowie DIN-Code 1.0619
        '******************************************************************************

        Call S_ANSI_PressureTemperatureRatingsForMaterials(TW, "Eintritt", "WCB", "05|", bemax_grdC, class_e, pemax_barg, iKonTemp_e, sKonTempInfo_e)
        ' The WCB lookups use the same governing temperatures and classes as WC6. Only the
        ' material name and code change.
        Call S_ANSI_PressureTemperatureRatingsForMaterials(TW, "Austritt", "WCB", "05|", bamax_grdC, class_a, pamax_barg, iKonTemp_a, sKonTempInfo_a)

        ' Vergleich des angegebenen Arbeitsdruckes mit dem zulässigen Nenndruck
        If pemax_bara > pemax_barg + 1.0F Then pemax_fehler_05 = -1

        ' Bestimmen des DIN-Druckes unter Beachtung des Kurzzeitfaktors (pamaxt * faktor).
        pamax1_barg = pamax_barg
        ' The factor is looked up for material 1.0619, so the outlet scaling can differ from the
        ' WC6 scaling at the same temperature.
        Call P0100ENKurzzeitfaktorBestimmen("P0100", "1.0619", bamax_grdC, pamax_faktor)
        pamax_barg = pamax_barg * pamax_faktor

        ' Vergleich des angegebenen Arbeitsdruckes mit dem zulässigen Nenndruck
        If pamax_bara > pamax_barg + 1.0F Then pamax_fehler_05 = -1

        ' Slot 1 receives the WCB results, including the outlet rating both before and after it is
        ' multiplied by the factor.
        VP_SAPI(1).pmax_ansi_DINWstnr_a(1) = "1.0619"
        VP_SAPI(1).pmax_ansi_matcode(1) = "05|"
        VP_SAPI(1).pmax_ansi_ASMEB16_5_e(1) = "ASME B16.5-2013 und B16.47-2011 Table 1.1 (WCB)"
        VP_SAPI(1).pmax_ansi_ASMEB16_5_a(1) = "ASME B16.5-2013 und B16.47-2011 Table 1.1 (WCB)"
        VP_SAPI(1).pmax_ansi_iKonTemp_e(1) = (iKonTemp_e <> 0)
        VP_SAPI(1).pmax_ansi_iKonTemp_a(1) = (iKonTemp_a <> 0)
        VP_SAPI(1).pmax_ansi_sKonTempInfo_e(1) = sKonTempInfo_e
        VP_SAPI(1).pmax_ansi_sKonTempInfo_a(1) = sKonTempInfo_a
        VP_SAPI(1).pmax_ansi_fehler_e(1) = (pemax_fehler_05 <> 0)
        VP_SAPI(1).pmax_ansi_fehler_a(1) = (pamax_fehler_05 <> 0)
        VP_SAPI(1).pmax_ansi_pe_bara(1) = pemax_bara
        VP_SAPI(1).pmax_ansi_pa_bara(1) = pamax_bara
        VP_SAPI(1).pmax_ansi_pzul_e_barg(1) = pemax_barg
        VP_SAPI(1).pmax_ansi_pzul_a_barg(1) = pamax1_barg
        VP_SAPI(1).pmax_ansi_pzul_a_faktor_barg(1) = pamax_barg
        VP_SAPI(1).pmax_ansi_pzul_a_faktor(1) = pamax_faktor
        VP_SAPI(1).pmax_ansi_temp_e_GrdC(1) = etemp_grdC
        VP_SAPI(1).pmax_ansi_temp_a_GrdC(1) = atemp_grdC
        VP_SAPI(1).pmax_ansi_class_e(1) = class_e
        VP_SAPI(1).pmax_ansi_class_a(1) = class_a

        UTILITYDebugAusgabe(TW, "Tabelle (Eintritt)          : " & VP_SAPI(1).pmax_ansi_ASMEB16_5_e(1), 2, 2, 0)
        UTILITYDebugAusgabe(TW, "class_e                 : " & Utility.UTILITYMyFormat(class_e, 20) & " |", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "te_k        [GrdK      ]: " & Utility.UTILITYMyFormat(te_GrdK, 20) & " |", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "te_c        [GrdC      ]: " & Utility.UTILITYMyFormat(bemax_grdC, 20) & " |Eingabe (te_k - 273.15)", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "pzul_e_bara [bara      ]: " & Utility.UTILITYMyFormat(pemax_barg + 1.0F, 20) & " |", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "pe_bara     [bara      ]: " & Utility.UTILITYMyFormat(pemax_bara, 20) & " |", 3, 3, 0)
        If pemax_fehler_05 = -1 Then
            UTILITYDebugAusgabe(TW, "Werkstoff ist NICHT einsetzbar , pe_bara > pzul_e_bara", 3, 3, 0)
        Else
            UTILITYDebugAusgabe(TW, "Werkstoff ist einsetzbar", 3, 3, 0)
        End If

        UTILITYDebugAusgabe(TW, "Tabelle (Austritt)          : " & VP_SAPI(1).pmax_ansi_ASMEB16_5_a(1), 2, 2, 0)
        UTILITYDebugAusgabe(TW, "class_a                 : " & Utility.UTILITYMyFormat(class_a, 20) & " |", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "ta_k        [GrdK      ]: " & Utility.UTILITYMyFormat(Global_Ta_GrdK, 20) & " |", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "ta_c        [GrdC      ]: " & Utility.UTILITYMyFormat(bamax_grdC, 20) & " |Berechnet in A_PA", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "pzul_a_barg [barg      ]: " & Utility.UTILITYMyFormat(pamax1_barg, 20) & " |S_ANSI_PressureTemperatureRatingsForMaterials", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "Faktor      [          ]: " & Utility.UTILITYMyFormat(pamax_faktor, 20) & " |Kurzzeitfaktor 1.0619", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "pzul_a_barg [barg      ]: " & Utility.UTILITYMyFormat(pamax_barg, 20) & " |pzul_a_barg = (pzul_a_barg * faktor)", 3, 3, 0)
        If pamax_fehler_05 = -1 Then
            UTILITYDebugAusgabe(TW, "Werkstoff ist NICHT einsetzbar , pa_bara > pzul_a_barg+1", 3, 3, 0)
        Else
            UTILITYDebugAusgabe(TW, "Werkstoff ist einsetzbar", 3, 3, 0)
        End If

        '******************************************************************************
        ' Höchstzulässige Nenndrücke ermitteln für ANSI 15 (CF8M) sowie DIN-Code 1.4408
        '******************************************************************************

        Call S_ANSI_PressureTemperatureRatingsForMaterials(TW, "Eintritt", "CF8M", "15|", bemax_grdC, class_e, pemax_barg, iKonTemp_e, sKonTempInfo_e)
        ' The CF8M lookups are the third and last check, in the same pattern as the two before
        ' them.
        Call S_ANSI_PressureTemperatureRatingsForMaterials(TW, "Austritt", "CF8M", "15|", bamax_grdC, class_a, pamax_barg, iKonTemp_a, sKonTempInfo_a)

        ' Vergleich des angegebenen Arbeitsdruckes mit dem zulässigen Nenndruck
        If pemax_bara > pemax_barg + 1.0F Then pemax_fehler_15 = -1

        ' Bestimmen des DIN-Druckes unter Beachtung des Kurzzeitfaktors (pamaxt * faktor).
        pamax1_barg = pamax_barg
        ' The factor is looked up for material 1.4408 at the governing outlet temperature.
        Call P0100ENKurzzeitfaktorBestimmen("P0100", "1.4408", bamax_grdC, pamax_faktor)
        pamax_barg = pamax_barg * pamax_faktor

        ' Vergleich des angegebenen Arbeitsdruckes mit dem zulässigen Nenndruck
        If pamax_bara > pamax_barg + 1.0F Then pamax_fehler_15 = -1

        ' Slot 2 receives the CF8M results.
        VP_SAPI(1).pmax_ansi_DINWstnr_a(2) = "1.4408"
        VP_SAPI(1).pmax_ansi_matcode(2) = "15|"
        VP_SAPI(1).pmax_ansi_ASMEB16_5_e(2) = "ASME B16.5-2013 und B16.47-2011 Table 2.2 (CF8M)"
        VP_SAPI(1).pmax_ansi_ASMEB16_5_a(2) = "ASME B16.5-2013 und B16.47-2011 Table 2.2 (CF8M)"
        VP_SAPI(1).pmax_ansi_iKonTemp_e(2) = (iKonTemp_e <> 0)
        VP_SAPI(1).pmax_ansi_iKonTemp_a(2) = (iKonTemp_a <> 0)
        VP_SAPI(1).pmax_ansi_sKonTempInfo_e(2) = sKonTempInfo_e
        VP_SAPI(1).pmax_ansi_sKonTempInfo_a(2) = sKonTempInfo_a
        VP_SAPI(1).pmax_ansi_fehler_e(2) = (pemax_fehler_15 <> 0)
        VP_SAPI(1).pmax_ansi_fehler_a(2) = (pamax_fehler_15 <> 0)
        VP_SAPI(1).pmax_ansi_pe_bara(2) = pemax_bara
        VP_SAPI(1).pmax_ansi_pa_bara(2) = pamax_bara
        VP_SAPI(1).pmax_ansi_pzul_e_barg(2) = pemax_barg
        VP_SAPI(1).pmax_ansi_pzul_a_barg(2) = pamax1_barg
        VP_SAPI(1).pmax_ansi_pzul_a_faktor_barg(2) = pamax_barg
        VP_SAPI(1).pmax_ansi_pzul_a_faktor(2) = pamax_faktor
        VP_SAPI(1).pmax_ansi_temp_e_GrdC(2) = etemp_grdC
        VP_SAPI(1).pmax_ansi_temp_a_GrdC(2) = atemp_grdC
        VP_SAPI(1).pmax_ansi_class_e(2) = class_e
        VP_SAPI(1).pmax_ansi_class_a(2) = class_a

        UTILITYDebugAusgabe(TW, "Tabelle (Eintritt)          : " & VP_SAPI(1).pmax_ansi_ASMEB16_5_e(2), 2, 2, 0)
        UTILITYDebugAusgabe(TW, "class_e                 : " & Utility.UTILITYMyFormat(class_e, 20) & " |", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "te_k        [GrdK      ]: " & Utility.UTILITYMyFormat(te_GrdK, 20) & " |", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "te_c        [GrdC      ]: " & Utility.UTILITYMyFormat(bemax_grdC, 20) & " |Eingabe (te_k - 273.15)", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "pzul_e_bara [bara      ]: " & Utility.UTILITYMyFormat(pemax_barg + 1.0F, 20) & " |", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "pe_bara     [bara      ]: " & Utility.UTILITYMyFormat(pemax_bara, 20) & " |", 3, 3, 0)
        If pemax_fehler_15 = -1 Then
            UTILITYDebugAusgabe(TW, "Werkstoff ist NICHT einsetzbar , pe_bara > pzul_e_bara", 3, 3, 0)
        Else
            UTILITYDebugAusgabe(TW, "Werkstoff ist einsetzbar", 3, 3, 0)
        End If

        UTILITYDebugAusgabe(TW, "Tabelle (Austritt)          : " & VP_SAPI(1).pmax_ansi_ASMEB16_5_a(2), 2, 2, 0)
        UTILITYDebugAusgabe(TW, "class_a                 : " & Utility.UTILITYMyFormat(class_a, 20) & " |", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "ta_k        [GrdK      ]: " & Utility.UTILITYMyFormat(Global_Ta_GrdK, 20) & " |", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "ta_c        [GrdC      ]: " & Utility.UTILITYMyFormat(bamax_grdC, 20) & " |Berechnet in A_PA", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "pzul_a_barg [barg      ]: " & Utility.UTILITYMyFormat(pamax1_barg, 20) & " |S_ANSI_PressureTemperatureRatingsForMaterials", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "Faktor      [          ]: " & Utility.UTILITYMyFormat(pamax_faktor, 20) & " |Kurzzeitfaktor 1.4408", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "pzul_a_barg [barg      ]: " & Utility.UTILITYMyFormat(pamax_barg, 20) & " |pzul_a_barg = (pzul_a_barg * faktor)", 3, 3, 0)
        If pamax_fehler_15 = -1 Then
            UTILITYDebugAusgabe(TW, "Werkstoff ist NICHT einsetzbar , pa_bara > pzul_a_barg+1", 3, 3, 0)
        Else
            UTILITYDebugAusgabe(TW, "Werkstoff ist einsetzbar", 3, 3, 0)
        End If

        '******************************************************************************
        ' Fehlercode und Warnung (fuer Konvertierung in SD-Datentype)
        '******************************************************************************
        Utility.Utility_ErrPos = "02:S_PMAX_AlleMC_B16_5"
        UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)

        ' iKon starts at -1, and any material that passes on both sides clears it. For example, if
        ' WC6 fails at the outlet but WCB passes both sides, iKon becomes 0.
        Dim iKon As Integer = -1
        If pemax_fehler_06 = 0 And pamax_fehler_06 = 0 Then iKon = 0
        If pemax_fehler_05 = 0 And pamax_fehler_05 = 0 Then iKon = 0
        If pemax_fehler_15 = 0 And pamax_fehler_15 = 0 Then iKon = 0

        ' Only when all three materials fail on at least one side are both codes returned empty
        ' and the failure flag set.
        If iKon = -1 Then

            UTILITYDebugAusgabe(TW, "MatcodeEinsetzbar : KEINER", 2, 2, 0)
            UTILITYDebugAusgabe(TW, "Matcode gewaehlt  : KEINER", 2, 2, 0)

            MatcodeEinsetzbar = ""
            Mat_Code = ""

            '!!! Einstellen globale Variablen (alle Materialcodten E und P)
            iKonAnsi = 1
            ' pmax_ansi_fehler is written only in this branch. When a material passes, it keeps
            ' whatever value it had before the call.
            VP_SAPI(1).pmax_ansi_fehler = iKonAnsi
        Else

            ' Bestimmen Materialcode
            If pemax_fehler_06 = 0 And pamax_fehler_06 = 0 Then MatcodeEinsetzbar = MatcodeEinsetzbar & "06|"
            ' Usable codes are appended in the fixed order 06, 05, 15, each followed by "|".
            If pemax_fehler_05 = 0 And pamax_fehler_05 = 0 Then MatcodeEinsetzbar = MatcodeEinsetzbar & "05|"
            If pemax_fehler_15 = 0 And pamax_fehler_15 = 0 Then MatcodeEinsetzbar = MatcodeEinsetzbar & "15|"
            ' One trailing "|" is stripped, so "06|05|" becomes "06|05". This branch always has at
            ' least one code, so the string is never empty here.
            MatcodeEinsetzbar = Trim(MatcodeEinsetzbar)

            If Right(MatcodeEinsetzbar, 1) = "|" Then
                MatcodeEinsetzbar = Mid(MatcodeEinsetzbar, 1, Len(MatcodeEinsetzbar) - 1)
            End If

            ' Bei te <= 400°C wird Materialcode 05 bevorzugt, sofern einsetzbar
            Mat_Code = Mid(MatcodeEinsetzbar, 1, 2)
            ' By default the first usable code in the list is chosen. If 05 is usable and the raw
            ' inlet temperature is at most 400 °C, 05 is chosen instead. For example, "06|05" at
            ' 350 °C gives "05", at 450 °C it gives "06", and "15" alone gives "15".
            If InStr(MatcodeEinsetzbar, "05") > 0 Then
                If etemp_grdC <= 400.0 Then
                    Mat_Code = "05"
                End If
            End If

            ' The trace records both the full list of usable codes and the one that was chosen.
            UTILITYDebugAusgabe(TW, "MatcodeEinsetzbar : " & MatcodeEinsetzbar, 2, 2, 0)
            UTILITYDebugAusgabe(TW, "Matcode gewaehlt  : " & Mat_Code, 2, 2, 0)

        End If

        ' The "99" position marks that the routine reached its end, after the material code
        ' decision.
        Utility.Utility_ErrPos = "99:S_PMAX_AlleMC_B16_5"
        UTILITYDebugAusgabe(TW, "Ende S_PMAX_AlleMC_B16_5", 1, 1, 0)
        UTILITYDebugAusgabe(TW, "----------", 1, 1, 0)
    End Sub


End Module
