Option Explicit On
Option Strict On
Imports System.Math

Partial Module P0100_SEPBerechnen

#Region "Sub SEP_PMAX_Klasse..."
    ''' <summary>
    ''' Checks inlet and outlet flange ratings for five grades in a fixed order: 1.4903 (slot 0),
    ''' 1.0619 (1), 1.7357 (2), 1.7380 (3) and 1.7335 (4). Each grade's results go into the arrays
    ''' of VP_SEP(1) at that slot, so VP_SEP must have index 1 and each per-grade array needs at
    ''' least five entries. The usable material codes are returned in MatcodeEinsetzbar, the chosen
    ''' one in Mat_Code, and iKonAnsi is 1 when no grade fits.
    ''' </summary>
    Private Sub SEP_PMAX_AlleMC_B16_5( _
   ByVal TW As TextWriterTraceListener, _
   ByVal AusfuehrungMitSE As String, _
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
   ByRef VP_SEP() As VentilPasstSEP _
 )

        ' te_c is the calculated inlet temperature in °C. It goes into the per-grade record and
        ' decides the material choice at the end, while the inlet lookups use te_gradC instead.
        Dim te_c As Single
        ' ta_c is the outlet temperature that the outlet lookups and factor calls use: the larger
        ' of the calculated and design outlet temperatures, rounded to two places.
        Dim ta_c As Single
        Dim pe_bara As Single
        Dim pa_bara As Single
        ' pzul_e_bara and the other lookup results below are shared by all five grade blocks, so
        ' each block must store and trace them before the next lookup runs.
        Dim pzul_e_bara As Single
        ' pzul_a_barg first receives the outlet rating from the lookup and is then overwritten by
        ' that rating times the factor.
        Dim pzul_a_barg As Single
        Dim pzul_a_faktor As Single
        ' i2 selects the slot in the per-grade arrays of VP_SEP(1). It is set to 0 through 4 in
        ' grade order.
        Dim i2 As Integer

        Dim sKonTempInfo_e As String = ""
        Dim sKonTempInfo_a As String = ""

        ' ta_grdC is the outlet temperature calculated from Global_Ta_GrdK, taken before the
        ' design temperature is considered.
        Dim ta_grdC As Single
        ' te_gradC is the inlet temperature passed to the inlet lookups: the larger of te_c and
        ' te_design_GrdC.
        Dim te_gradC As Single

        ' These receive the temperature result of each lookup. They are copied into the iKonTemp
        ' arrays only and play no part in deciding whether a grade is usable.
        Dim temp_zulassig_e As Integer
        Dim temp_zulassig_a As Integer

        ' Each grade has its own pair of flags. -1 marks an exceeded rating and 0 means it passed.
        ' They are reset only once, before the first grade, so each pair must stay tied to a
        ' single grade.
        Dim fehler_e_08 As Integer
        Dim fehler_a_08 As Integer
        Dim fehler_e_05 As Integer
        Dim fehler_a_05 As Integer
        Dim fehler_e_06 As Integer
        Dim fehler_a_06 As Integer
        Dim fehler_e_07 As Integer
        Dim fehler_a_07 As Integer
        Dim fehler_e_16 As Integer
        Dim fehler_a_16 As Integer

        ' pzul_nenndruck_i2 keeps the unfactored outlet rating, so both it and the factored value
        ' can be stored for each grade.
        Dim pzul_nenndruck_i2 As Single
        ' This holds a factor, 1 minus the drop percentage over 100, not a pressure.
        Dim pawirk_bara_entspannt As Single
        ' Utility_ErrPos marks how far the routine got ("01", "02", "99"), so a reported error can
        ' be placed in the start, check or end section.
        Utility.Utility_ErrPos = "01:SEP_PMAX_AlleMC_B16_5"
        UTILITYDebugAusgabe(TW, "----------")
        UTILITYDebugAusgabe(TW, "Start SEP_PMAX_AlleMC_B16_5")

        ' The outputs and temperature results start at 0, so the SE path returns iKonAnsi as 0.
        iKonAnsi = 0
        temp_zulassig_e = 0
        temp_zulassig_a = 0
        ' Converts the inlet temperature from kelvin to °C, rounded to three places. For 773.15 K,
        ' te_c is 500.
        te_c = CSng(Round(te_GrdK - 273.15, 3))
        ' The outlet temperature comes from Global_Ta_GrdK, not from a parameter, so that global
        ' must be set before this call.
        ta_grdC = CSng(Round(Global_Ta_GrdK - 273.15, 3))

        ' With te_c at 500 and te_design_GrdC at 520, te_gradC is 520, so the inlet rating is
        ' looked up at the hotter of the two.
        te_gradC = Max(te_c, te_design_GrdC)
        te_gradC = CSng(Round(te_gradC, 2))

        ' The outlet side follows the same rule: with ta_grdC at 300 and a design value of 280,
        ' ta_c is 300.
        ta_c = Max(ta_grdC, ta_design_GrdC)
        ta_c = CSng(Round(ta_c, 2))

        ' The inlet check pressure is the larger of the calculated and design inlet pressures. No
        ' drop is applied on the inlet side.
        pe_bara = Max(pberechnen_bara, pe_design_bara)

        ' The outlet working pressure is recorded here before pawirk_bara is reduced below.
        VP_SEP(1).pmax_ansi_pawirk_vorentspannung_bara = pawirk_bara

        ' The drop percentage comes from Global_Druckabfall_prozent_ansi_SEP, which must be set
        ' before the call. It is recorded with the results.
        VP_SEP(1).pmax_ansi_druckabfall_prozent = Global_Druckabfall_prozent_ansi_SEP
        ' A 10 percent drop gives a factor of 0.9. A drop of 0 gives 1 and leaves the pressure
        ' unchanged.
        pawirk_bara_entspannt = (1 - Global_Druckabfall_prozent_ansi_SEP / 100)
        ' pawirk_bara is passed ByVal, so this reduction changes only the local value. For
        ' example, 20 bara with a 10 percent drop becomes 18 bara.
        pawirk_bara = pawirk_bara * pawirk_bara_entspannt

        ' The outlet check uses the larger of the reduced working pressure and the design
        ' pressure. With 18 bara reduced and 19 bara design, pa_bara is 19.
        pa_bara = Max(pawirk_bara, pa_design_bara)

        ' These resets run before the SE test, so every flag is 0 on the SE path.
        fehler_e_08 = 0
        fehler_a_08 = 0
        fehler_e_05 = 0
        fehler_a_05 = 0
        fehler_e_06 = 0
        fehler_a_06 = 0
        fehler_e_07 = 0
        fehler_a_07 = 0
        fehler_e_16 = 0
        fehler_a_16 = 0
        ' MatcodeEinsetzbar is built by appending below, so it must start empty. On the SE path it
        ' comes back empty.
        MatcodeEinsetzbar = ""
        ' These header fields are written before the SE test, so they are filled on both paths.
        VP_SEP(1).pmax_ansi_te_GrdC = te_gradC
        VP_SEP(1).pmax_ansi_ta_GrdC = ta_c
        ' This is the outlet pressure after the drop, unlike the value recorded before the
        ' reduction above.
        VP_SEP(1).pmax_ansi_pawirk_bara = pawirk_bara
        VP_SEP(1).pmax_ansi_te_design_GrdC = te_design_GrdC
        VP_SEP(1).pmax_ansi_ta_design_GrdC = ta_design_GrdC
        VP_SEP(1).pmax_ansi_pe_design_bara = pe_design_bara
        VP_SEP(1).pmax_ansi_pa_design_bara = pa_design_bara
        ' The raw kelvin global is stored here. The ta_grdC field on the next line receives ta_c,
        ' which is the value after the design maximum.
        VP_SEP(1).ta_grdK = Global_Ta_GrdK
        VP_SEP(1).ta_grdC = ta_c
        ' With "SE" every check is skipped. The header values above are still written and iKonAnsi
        ' and MatcodeEinsetzbar come back as 0 and empty, but Mat_Code is not assigned and keeps
        ' the caller's value.
        If AusfuehrungMitSE <> "SE" Then

            ' This trace block only writes to the listener and changes no result.
            UTILITYDebugAusgabe(TW, "*********************")
            UTILITYDebugAusgabe(TW, "SEP_PMAX_AlleMC_B16_5")
            UTILITYDebugAusgabe(TW, "Fuer Kontrolle des Austrittsflansches", 2, 2)
            UTILITYDebugAusgabe(TW, "ta          [°C        ]: " & UTILITYMyFormat(ta_c, 20) & " |Berechnet in A_PA", 2, 2)
            UTILITYDebugAusgabe(TW, "ta_design   [°C        ]: " & UTILITYMyFormat(ta_design_GrdC, 20) & " |Eingabe", 2, 2)
            ' This line prints ta_grdC, the calculated outlet temperature before the design
            ' maximum. The line above prints ta_c.
            UTILITYDebugAusgabe(TW, "Temperatur  [°C        ]: " & UTILITYMyFormat(ta_grdC, 20) & " |Temperatur = Math.Max(ta, ta_design)", 2, 2)
            UTILITYDebugAusgabe(TW, "pawirk      [bara      ]: " & UTILITYMyFormat(VP_SEP(1).pmax_ansi_pawirk_vorentspannung_bara, 20) & " |ohne Entspannung", 2, 2)
            UTILITYDebugAusgabe(TW, "pawirk      [bara      ]: " & UTILITYMyFormat(pawirk_bara, 20) & " |mit " & VP_SEP(1).pmax_ansi_druckabfall_prozent & "% Entspannung", 2, 2)
            UTILITYDebugAusgabe(TW, "pa_design   [bara      ]: " & UTILITYMyFormat(pa_design_bara, 20) & " |Eingabe", 2, 2)
            ' pa_bara is the pressure that every outlet check below compares with the factored
            ' rating.
            UTILITYDebugAusgabe(TW, "pa_bara     [bara      ]: " & UTILITYMyFormat(pa_bara, 20) & " |pa_bara = Math.Max(pawirk, pa_design) <-Fuer Kontrolle mit pzul", 2, 2)

            '1----------------------------------------------------------Pneumatik Tabelle aufsetzen "1.4903"

            SEP_ANSI_PressureTemperatureRatingsForMaterials( _
            TW, _
            "Eintritt", _
            "C12A", _
            "08|18|", _
            te_gradC, _
            class_e, _
            pzul_e_bara, _
            temp_zulassig_e, _
            sKonTempInfo_e)


            ' The outlet lookup for the same grade uses ta_c and class_a, and its results go into
            ' the outlet variables.
            SEP_ANSI_PressureTemperatureRatingsForMaterials( _
            TW, _
            "Austritt", _
            "C12A", _
            "08|18|", _
            ta_c, _
            class_a, _
            pzul_a_barg, _
            temp_zulassig_a, _
            sKonTempInfo_a)


            ' One bar is added to the inlet rating before it is compared with the absolute
            ' pressure, and equality passes. With a rating of 19, pe_bara 20 passes because 20 >
            ' 20 is false, while 20.5 sets the flag.
            If pe_bara > (pzul_e_bara + 1) Then
                fehler_e_08 = -1
            End If



            ''************************************** Faktor bestimmung *******************************************************

            pzul_nenndruck_i2 = pzul_a_barg

            ' The factor is chosen by grade number and outlet temperature ta_c, so every grade
            ' block asks for its own factor.
            P0100ENKurzzeitfaktorBestimmen("P0100", "1.4903", ta_c, pzul_a_faktor)

            ' The factor is applied to the outlet rating only. The inlet check above uses the
            ' rating as looked up. With a rating of 40 and a factor of 1.2, the limit becomes 48.
            pzul_a_barg = pzul_a_barg * pzul_a_faktor

            ' Continuing that example, the threshold is 48 + 1 = 49. A pa_bara of 49 passes and
            ' 49.5 sets the flag.
            If pa_bara > (pzul_a_barg + 1) Then
                fehler_a_08 = -1
            End If


            ''************************************** Faktor bestimmung *******************************************************


            i2 = 0

            ' The grade number, code string and table text in each slot must match the material
            ' passed to the rating lookup and the factor call in the same block.
            VP_SEP(1).pmax_ansi_DINWstnr_a(i2) = "1.4903"
            ' Both matcode arrays get the same code string that was passed to this grade's
            ' lookups.
            VP_SEP(1).pmax_ansi_matcode_e(i2) = "08|18|"
            VP_SEP(1).pmax_ansi_matcode_a(i2) = "08|18|"
            VP_SEP(1).pmax_ansi_ASMEB16_5_e(i2) = "ASME B16.5-2013 und B16.47-2011 Table 1.15 (A182 F91 , A217 C12A)"
            VP_SEP(1).pmax_ansi_ASMEB16_5_a(i2) = "ASME B16.5-2013 und B16.47-2011 Table 1.15 (A182 F91 , A217 C12A)"
            ' A nonzero temperature result from the lookup is kept as True. The info text is
            ' stored next to it.
            VP_SEP(1).pmax_ansi_iKonTemp_e(i2) = (temp_zulassig_e <> 0)
            VP_SEP(1).pmax_ansi_iKonTemp_a(i2) = (temp_zulassig_a <> 0)
            ' Each slot gets the info text left by this grade's lookups, because the same two
            ' strings are reused for every grade.
            VP_SEP(1).pmax_ansi_sKonTempInfo_e(i2) = sKonTempInfo_e
            VP_SEP(1).pmax_ansi_sKonTempInfo_a(i2) = sKonTempInfo_a
            ' The -1/0 flags are stored as booleans. True means that side exceeded its rating.
            VP_SEP(1).pmax_ansi_fehler_e(i2) = (fehler_e_08 <> 0)
            VP_SEP(1).pmax_ansi_fehler_a(i2) = (fehler_a_08 <> 0)
            ' pe_bara and pa_bara do not depend on the grade, so every slot gets the same
            ' pressures.
            VP_SEP(1).pmax_ansi_pe_bara(i2) = pe_bara
            VP_SEP(1).pmax_ansi_pa_bara(i2) = pa_bara
            ' The inlet rating is stored as the lookup returned it, without the one bar added for
            ' the check.
            VP_SEP(1).pmax_ansi_pzul_e_barg(i2) = pzul_e_bara
            ' The unfactored outlet rating goes here. The factored one, 48 in the example above,
            ' goes in the next field, and the factor itself follows.
            VP_SEP(1).pmax_ansi_pzul_a_barg(i2) = pzul_nenndruck_i2
            VP_SEP(1).pmax_ansi_pzul_a_faktor_barg(i2) = pzul_a_barg
            VP_SEP(1).pmax_ansi_pzul_a_faktor(i2) = pzul_a_faktor
            ' The per-grade temperatures are the calculated ones (te_c and ta_grdC), not the
            ' te_gradC and ta_c the lookups used. The record and the trace can therefore show
            ' different temperatures when a design temperature is higher.
            VP_SEP(1).pmax_ansi_temp_e_GrdC(i2) = te_c
            VP_SEP(1).pmax_ansi_temp_a_GrdC(i2) = ta_grdC
            VP_SEP(1).pmax_ansi_class_e(i2) = class_e
            ' The classes are the same for every grade. Only the ratings, temperature results and
            ' flags differ between slots.
            VP_SEP(1).pmax_ansi_class_a(i2) = class_a
            UTILITYDebugAusgabe(TW, "Tabelle (Eintritt)          : " & VP_SEP(1).pmax_ansi_ASMEB16_5_e(i2), 2, 2)
            UTILITYDebugAusgabe(TW, "class_e                 : " & UTILITYMyFormat(class_e, 20) & " |", 3, 3)
            UTILITYDebugAusgabe(TW, "te_k        [GrdK      ]: " & UTILITYMyFormat(te_GrdK, 20) & " |", 3, 3)
            UTILITYDebugAusgabe(TW, "te_c        [GrdC      ]: " & UTILITYMyFormat(te_gradC, 20) & " |Eingabe (te_k - 273.15)", 3, 3)
            ' The printed value is the rating plus one, which is the threshold the inlet check
            ' used.
            UTILITYDebugAusgabe(TW, "pzul_e_bara [bara      ]: " & UTILITYMyFormat(pzul_e_bara + 1, 20) & " |", 3, 3)
            UTILITYDebugAusgabe(TW, "pe_bara     [bara      ]: " & UTILITYMyFormat(pe_bara, 20) & " |", 3, 3)
            ' The trace reports the result from the flag set above. These lines only write to the
            ' log and change no result.
            If fehler_e_08 = -1 Then
                UTILITYDebugAusgabe(TW, "Werkstoff ist NICHT einsetzbar , pe_bara > pzul_e_bara", 3, 3)
            Else
                UTILITYDebugAusgabe(TW, "Werkstoff ist einsetzbar", 3, 3)
            End If
            UTILITYDebugAusgabe(TW, "Tabelle (Austritt)          : " & VP_SEP(1).pmax_ansi_ASMEB16_5_a(i2), 2, 2)
            UTILITYDebugAusgabe(TW, "class_a                 : " & UTILITYMyFormat(class_a, 20) & " |", 3, 3)
            UTILITYDebugAusgabe(TW, "ta_k        [GrdK      ]: " & UTILITYMyFormat(Global_Ta_GrdK, 20) & " |", 3, 3)
            UTILITYDebugAusgabe(TW, "ta_c        [GrdC      ]: " & UTILITYMyFormat(ta_c, 20) & " |Berechnet in A_PA", 3, 3)
            ' This line prints the unfactored rating kept in pzul_nenndruck_i2. Two lines later
            ' the same rating is printed after the factor.
            UTILITYDebugAusgabe(TW, "pzul_a_barg [barg      ]: " & UTILITYMyFormat(pzul_nenndruck_i2, 20) & " |SD_ANSI_PressureTemperatureRatingsForMaterials", 3, 3)
            UTILITYDebugAusgabe(TW, "Faktor      [          ]: " & UTILITYMyFormat(pzul_a_faktor, 20) & " |Kurzzeitfaktor 1.4903", 3, 3)
            UTILITYDebugAusgabe(TW, "pzul_a_barg [barg      ]: " & UTILITYMyFormat(pzul_a_barg, 20) & " |pzul_a_barg = (pzul_a_barg * faktor)", 3, 3)
            If fehler_a_08 = -1 Then
                UTILITYDebugAusgabe(TW, "Werkstoff ist NICHT einsetzbar , pa_bara > pzul_a_bara", 3, 3)
            Else
                UTILITYDebugAusgabe(TW, "Werkstoff ist einsetzbar", 3, 3)
            End If
            '2-------------------------Pneumatik Tabelle aufsetzen "1.0619"

            SEP_ANSI_PressureTemperatureRatingsForMaterials( _
            TW, _
            "Eintritt", _
            "WCB", _
            "05|15|", _
            te_gradC, _
            class_e, _
            pzul_e_bara, _
            temp_zulassig_e, _
            sKonTempInfo_e)


            ' The WCB outlet lookup reuses the outlet variables, whose 1.4903 values were already
            ' copied into slot 0.
            SEP_ANSI_PressureTemperatureRatingsForMaterials( _
            TW, _
            "Austritt", _
            "WCB", _
            "05|15|", _
            ta_c, _
            class_a, _
            pzul_a_barg, _
            temp_zulassig_a, _
            sKonTempInfo_a)


            ' The WCB inlet result goes into its own flag. fehler_e_05 is later tested together
            ' with fehler_a_05 to decide whether "05|" enters the list.
            If pe_bara > (pzul_e_bara + 1) Then
                fehler_e_05 = -1
            End If

            ''************************************** Faktor bestimmung *******************************************************

            pzul_nenndruck_i2 = pzul_a_barg

            ' A new factor is fetched for 1.0619 and replaces the one used for 1.4903.
            P0100ENKurzzeitfaktorBestimmen("P0100", "1.0619", ta_c, pzul_a_faktor)

            ' The multiply must come after the copy into pzul_nenndruck_i2. Otherwise the stored
            ' unfactored rating would already include the factor.
            pzul_a_barg = pzul_a_barg * pzul_a_faktor

            ' The threshold rule is the same as for slot 0: the flag is set only when pa_bara
            ' exceeds the factored rating plus one.
            If pa_bara > (pzul_a_barg + 1) Then
                fehler_a_05 = -1
            End If


            ''************************************** Faktor bestimmung *******************************************************

            i2 = 1

            ' Slot 1 holds WCB. Each block needs its own index, or one grade's results would
            ' overwrite another's.
            VP_SEP(1).pmax_ansi_DINWstnr_a(i2) = "1.0619"
            VP_SEP(1).pmax_ansi_matcode_e(i2) = "05|15|"
            VP_SEP(1).pmax_ansi_matcode_a(i2) = "05|15|"
            ' The table text is descriptive only. In this routine it is traced and stored but
            ' never used in a calculation.
            VP_SEP(1).pmax_ansi_ASMEB16_5_e(i2) = "ASME B16.5-2013 und B16.47-2011 Table 1.1 (A105 , A216 WCB)"
            VP_SEP(1).pmax_ansi_ASMEB16_5_a(i2) = "ASME B16.5-2013 und B16.47-2011 Table 1.1 (A105 , A216 WCB)"
            VP_SEP(1).pmax_ansi_iKonTemp_e(i2) = (temp_zulassig_e <> 0)
            VP_SEP(1).pmax_ansi_iKonTemp_a(i2) = (temp_zulassig_a <> 0)
            VP_SEP(1).pmax_ansi_sKonTempInfo_e(i2) = sKonTempInfo_e
            VP_SEP(1).pmax_ansi_sKonTempInfo_a(i2) = sKonTempInfo_a
            VP_SEP(1).pmax_ansi_fehler_e(i2) = (fehler_e_05 <> 0)
            VP_SEP(1).pmax_ansi_fehler_a(i2) = (fehler_a_05 <> 0)
            VP_SEP(1).pmax_ansi_pe_bara(i2) = pe_bara
            VP_SEP(1).pmax_ansi_pa_bara(i2) = pa_bara
            VP_SEP(1).pmax_ansi_pzul_e_barg(i2) = pzul_e_bara
            VP_SEP(1).pmax_ansi_pzul_a_barg(i2) = pzul_nenndruck_i2
            VP_SEP(1).pmax_ansi_pzul_a_faktor_barg(i2) = pzul_a_barg
            VP_SEP(1).pmax_ansi_pzul_a_faktor(i2) = pzul_a_faktor
            VP_SEP(1).pmax_ansi_temp_e_GrdC(i2) = te_c
            VP_SEP(1).pmax_ansi_temp_a_GrdC(i2) = ta_grdC
            VP_SEP(1).pmax_ansi_class_e(i2) = class_e
            VP_SEP(1).pmax_ansi_class_a(i2) = class_a
            UTILITYDebugAusgabe(TW, "Tabelle (Eintritt)          : " & VP_SEP(1).pmax_ansi_ASMEB16_5_e(i2), 2, 2)
            UTILITYDebugAusgabe(TW, "class_e                 : " & UTILITYMyFormat(class_e, 20) & " |", 3, 3)
            UTILITYDebugAusgabe(TW, "te_k        [GrdK      ]: " & UTILITYMyFormat(te_GrdK, 20) & " |", 3, 3)
            UTILITYDebugAusgabe(TW, "te_c        [GrdC      ]: " & UTILITYMyFormat(te_gradC, 20) & " |Eingabe (te_k - 273.15)", 3, 3)
            UTILITYDebugAusgabe(TW, "pzul_e_bara [bara      ]: " & UTILITYMyFormat(pzul_e_bara + 1, 20) & " |", 3, 3)
            UTILITYDebugAusgabe(TW, "pe_bara     [bara      ]: " & UTILITYMyFormat(pe_bara, 20) & " |", 3, 3)
            If fehler_e_05 = -1 Then
                UTILITYDebugAusgabe(TW, "Werkstoff ist NICHT einsetzbar , pe_bara > pzul_e_bara", 3, 3)
            Else
                UTILITYDebugAusgabe(TW, "Werkstoff ist einsetzbar", 3, 3)
            End If
            UTILITYDebugAusgabe(TW, "Tabelle (Austritt)          : " & VP_SEP(1).pmax_ansi_ASMEB16_5_a(i2), 2, 2)
            UTILITYDebugAusgabe(TW, "class_a                 : " & UTILITYMyFormat(class_a, 20) & " |", 3, 3)
            UTILITYDebugAusgabe(TW, "ta_k        [GrdK      ]: " & UTILITYMyFormat(Global_Ta_GrdK, 20) & " |", 3, 3)
            UTILITYDebugAusgabe(TW, "ta_c        [GrdC      ]: " & UTILITYMyFormat(ta_c, 20) & " |Berechnet in A_PA", 3, 3)
            UTILITYDebugAusgabe(TW, "pzul_a_barg [barg      ]: " & UTILITYMyFormat(pzul_nenndruck_i2, 20) & " |SD_ANSI_PressureTemperatureRatingsForMaterials", 3, 3)
            UTILITYDebugAusgabe(TW, "Faktor      [          ]: " & UTILITYMyFormat(pzul_a_faktor, 20) & " |Kurzzeitfaktor 1.0619", 3, 3)
            UTILITYDebugAusgabe(TW, "pzul_a_barg [barg      ]: " & UTILITYMyFormat(pzul_a_barg, 20) & " |pzul_a_barg = (pzul_a_barg * faktor)", 3, 3)
            If fehler_a_05 = -1 Then
                UTILITYDebugAusgabe(TW, "Werkstoff ist NICHT einsetzbar , pa_bara > pzul_a_bara", 3, 3)
            Else
                UTILITYDebugAusgabe(TW, "Werkstoff ist einsetzbar", 3, 3)
            End If

            '3-------------------------Pneumatik Tabelle aufsetzen "1.7357"

            SEP_ANSI_PressureTemperatureRatingsForMaterials( _
            TW, _
            "Eintritt", _
            "WC6", _
            "06|", _
            te_gradC, _
            class_e, _
            pzul_e_bara, _
            temp_zulassig_e, _
            sKonTempInfo_e)


            ' WC6 uses the single code "06|" for both lookups and both matcode arrays.
            SEP_ANSI_PressureTemperatureRatingsForMaterials( _
            TW, _
            "Austritt", _
            "WC6", _
            "06|", _
            ta_c, _
            class_a, _
            pzul_a_barg, _
            temp_zulassig_a, _
            sKonTempInfo_a)


            ' fehler_e_06 is set only here and is read again in the trace and the selection below.
            If pe_bara > (pzul_e_bara + 1) Then
                fehler_e_06 = -1
            End If


            ''************************************** Faktor bestimmung *******************************************************

            pzul_nenndruck_i2 = pzul_a_barg

            ' The 1.7357 factor replaces the WCB factor in the shared pzul_a_faktor before the WC6
            ' outlet limit is formed.
            P0100ENKurzzeitfaktorBestimmen("P0100", "1.7357", ta_c, pzul_a_faktor)

            pzul_a_barg = pzul_a_barg * pzul_a_faktor

            ' With an outlet rating of 30 and a factor of 1.1, this tests pa_bara against 34.
            If pa_bara > (pzul_a_barg + 1) Then
                fehler_a_06 = -1
            End If


            ''************************************** Faktor bestimmung *******************************************************
            i2 = 2

            ' Slot 2 holds WC6 (1.7357).
            VP_SEP(1).pmax_ansi_DINWstnr_a(i2) = "1.7357"
            VP_SEP(1).pmax_ansi_matcode_e(i2) = "06|"
            VP_SEP(1).pmax_ansi_matcode_a(i2) = "06|"
            VP_SEP(1).pmax_ansi_ASMEB16_5_e(i2) = "ASME B16.5-2013 und B16.47-2011 Table 1.9 (A217 WC6)"
            VP_SEP(1).pmax_ansi_ASMEB16_5_a(i2) = "ASME B16.5-2013 und B16.47-2011 Table 1.9 (A217 WC6)"
            VP_SEP(1).pmax_ansi_iKonTemp_e(i2) = (temp_zulassig_e <> 0)
            VP_SEP(1).pmax_ansi_iKonTemp_a(i2) = (temp_zulassig_a <> 0)
            VP_SEP(1).pmax_ansi_sKonTempInfo_e(i2) = sKonTempInfo_e
            VP_SEP(1).pmax_ansi_sKonTempInfo_a(i2) = sKonTempInfo_a
            VP_SEP(1).pmax_ansi_fehler_e(i2) = (fehler_e_06 <> 0)
            VP_SEP(1).pmax_ansi_fehler_a(i2) = (fehler_a_06 <> 0)
            VP_SEP(1).pmax_ansi_pe_bara(i2) = pe_bara
            VP_SEP(1).pmax_ansi_pa_bara(i2) = pa_bara
            VP_SEP(1).pmax_ansi_pzul_e_barg(i2) = pzul_e_bara
            VP_SEP(1).pmax_ansi_pzul_a_barg(i2) = pzul_nenndruck_i2
            VP_SEP(1).pmax_ansi_pzul_a_faktor_barg(i2) = pzul_a_barg
            VP_SEP(1).pmax_ansi_pzul_a_faktor(i2) = pzul_a_faktor
            VP_SEP(1).pmax_ansi_temp_e_GrdC(i2) = te_c
            VP_SEP(1).pmax_ansi_temp_a_GrdC(i2) = ta_grdC
            VP_SEP(1).pmax_ansi_class_e(i2) = class_e
            VP_SEP(1).pmax_ansi_class_a(i2) = class_a
            ' Only the labels of these two table lines differ from the other blocks. The values
            ' traced are of the same kind.
            UTILITYDebugAusgabe(TW, "Tabelle                     : " & VP_SEP(1).pmax_ansi_ASMEB16_5_e(i2), 2, 2)
            UTILITYDebugAusgabe(TW, "class_e                 : " & UTILITYMyFormat(class_e, 20) & " |", 3, 3)
            UTILITYDebugAusgabe(TW, "te_k        [GrdK      ]: " & UTILITYMyFormat(te_GrdK, 20) & " |", 3, 3)
            UTILITYDebugAusgabe(TW, "te_c        [GrdC      ]: " & UTILITYMyFormat(te_gradC, 20) & " |Eingabe (te_k - 273.15)", 3, 3)
            UTILITYDebugAusgabe(TW, "pzul_e_bara [bara      ]: " & UTILITYMyFormat(pzul_e_bara + 1, 20) & " |", 3, 3)
            UTILITYDebugAusgabe(TW, "pe_bara     [bara      ]: " & UTILITYMyFormat(pe_bara, 20) & " |", 3, 3)
            If fehler_e_06 = -1 Then
                UTILITYDebugAusgabe(TW, "Werkstoff ist NICHT einsetzbar , pe_bara > pzul_e_bara", 3, 3)
            Else
                UTILITYDebugAusgabe(TW, "Werkstoff ist einsetzbar", 3, 3)
            End If
            UTILITYDebugAusgabe(TW, "Tabelle                     : " & VP_SEP(1).pmax_ansi_ASMEB16_5_a(i2), 2, 2)
            UTILITYDebugAusgabe(TW, "class_a                 : " & UTILITYMyFormat(class_a, 20) & " |", 3, 3)
            UTILITYDebugAusgabe(TW, "ta_k        [GrdK      ]: " & UTILITYMyFormat(Global_Ta_GrdK, 20) & " |", 3, 3)
            UTILITYDebugAusgabe(TW, "ta_c        [GrdC      ]: " & UTILITYMyFormat(ta_c, 20) & " |Berechnet in A_PA", 3, 3)
            UTILITYDebugAusgabe(TW, "pzul_a_barg [barg      ]: " & UTILITYMyFormat(pzul_nenndruck_i2, 20) & " |SD_ANSI_PressureTemperatureRatingsForMaterials", 3, 3)
            UTILITYDebugAusgabe(TW, "Faktor      [          ]: " & UTILITYMyFormat(pzul_a_faktor, 20) & " |Kurzzeitfaktor 1.7357", 3, 3)
            UTILITYDebugAusgabe(TW, "pzul_a_barg [barg      ]: " & UTILITYMyFormat(pzul_a_barg, 20) & " |pzul_a_barg = (pzul_a_barg * faktor)", 3, 3)
            If fehler_a_06 = -1 Then
                UTILITYDebugAusgabe(TW, "Werkstoff ist NICHT einsetzbar , pa_bara > pzul_a_bara", 3, 3)
            Else
                UTILITYDebugAusgabe(TW, "Werkstoff ist einsetzbar", 3, 3)
            End If
            '4-------------------------Pneumatik Tabelle aufsetzen "1.7380"

            SEP_ANSI_PressureTemperatureRatingsForMaterials( _
           TW, _
           "Eintritt", _
           "WC9", _
           "07|17|", _
           te_gradC, _
           class_e, _
           pzul_e_bara, _
           temp_zulassig_e, _
           sKonTempInfo_e)

            ' The WC9 outlet lookup again overwrites the shared outlet variables after slot 2 has
            ' stored them.
            SEP_ANSI_PressureTemperatureRatingsForMaterials( _
            TW, _
            "Austritt", _
            "WC9", _
            "07|17|", _
            ta_c, _
            class_a, _
            pzul_a_barg, _
            temp_zulassig_a, _
            sKonTempInfo_a)


            ' fehler_e_07, together with fehler_a_07, decides whether "07|" enters the list.
            If pe_bara > (pzul_e_bara + 1) Then
                fehler_e_07 = -1
            End If


            ''************************************** Faktor bestimmung *******************************************************

            pzul_nenndruck_i2 = pzul_a_barg

            ' The factor call uses ta_c, the same outlet temperature as the WC9 outlet lookup.
            P0100ENKurzzeitfaktorBestimmen("P0100", "1.7380", ta_c, pzul_a_faktor)

            pzul_a_barg = pzul_a_barg * pzul_a_faktor

            If pa_bara > (pzul_a_barg + 1) Then
                fehler_a_07 = -1
            End If

            ''************************************** Faktor bestimmung *******************************************************

            i2 = 3

            ' Slot 3 holds WC9 (1.7380) with the code string "07|17|".
            VP_SEP(1).pmax_ansi_DINWstnr_a(i2) = "1.7380"
            VP_SEP(1).pmax_ansi_matcode_e(i2) = "07|17|"
            VP_SEP(1).pmax_ansi_matcode_a(i2) = "07|17|"
            VP_SEP(1).pmax_ansi_ASMEB16_5_e(i2) = "ASME B16.5-2013 und B16.47-2011 Table 1.10 (A182 F22 , A217 WC9)"
            VP_SEP(1).pmax_ansi_ASMEB16_5_a(i2) = "ASME B16.5-2013 und B16.47-2011 Table 1.10 (A182 F22 , A217 WC9)"
            VP_SEP(1).pmax_ansi_iKonTemp_e(i2) = (temp_zulassig_e <> 0)
            VP_SEP(1).pmax_ansi_iKonTemp_a(i2) = (temp_zulassig_a <> 0)
            VP_SEP(1).pmax_ansi_sKonTempInfo_e(i2) = sKonTempInfo_e
            VP_SEP(1).pmax_ansi_sKonTempInfo_a(i2) = sKonTempInfo_a
            VP_SEP(1).pmax_ansi_fehler_e(i2) = (fehler_e_07 <> 0)
            VP_SEP(1).pmax_ansi_fehler_a(i2) = (fehler_a_07 <> 0)
            VP_SEP(1).pmax_ansi_pe_bara(i2) = pe_bara
            VP_SEP(1).pmax_ansi_pa_bara(i2) = pa_bara
            VP_SEP(1).pmax_ansi_pzul_e_barg(i2) = pzul_e_bara
            VP_SEP(1).pmax_ansi_pzul_a_barg(i2) = pzul_nenndruck_i2
            VP_SEP(1).pmax_ansi_pzul_a_faktor_barg(i2) = pzul_a_barg
            VP_SEP(1).pmax_ansi_pzul_a_faktor(i2) = pzul_a_faktor
            VP_SEP(1).pmax_ansi_temp_e_GrdC(i2) = te_c
            VP_SEP(1).pmax_ansi_temp_a_GrdC(i2) = ta_grdC
            VP_SEP(1).pmax_ansi_class_e(i2) = class_e
            VP_SEP(1).pmax_ansi_class_a(i2) = class_a
            UTILITYDebugAusgabe(TW, "Tabelle (Eintritt)          : " & VP_SEP(1).pmax_ansi_ASMEB16_5_e(i2), 2, 2)
            UTILITYDebugAusgabe(TW, "class_e                 : " & UTILITYMyFormat(class_e, 20) & " |", 3, 3)
            UTILITYDebugAusgabe(TW, "te_k        [GrdK      ]: " & UTILITYMyFormat(te_GrdK, 20) & " |", 3, 3)
            UTILITYDebugAusgabe(TW, "te_c        [GrdC      ]: " & UTILITYMyFormat(te_gradC, 20) & " |Eingabe (te_k - 273.15)", 3, 3)
            UTILITYDebugAusgabe(TW, "pzul_e_bara [bara      ]: " & UTILITYMyFormat(pzul_e_bara + 1, 20) & " |", 3, 3)
            UTILITYDebugAusgabe(TW, "pe_bara     [bara      ]: " & UTILITYMyFormat(pe_bara, 20) & " |", 3, 3)
            If fehler_e_07 = -1 Then
                UTILITYDebugAusgabe(TW, "Werkstoff ist NICHT einsetzbar , pe_bara > pzul_e_bara", 3, 3)
            Else
                UTILITYDebugAusgabe(TW, "Werkstoff ist einsetzbar", 3, 3)
            End If
            UTILITYDebugAusgabe(TW, "Tabelle (Austritt)          : " & VP_SEP(1).pmax_ansi_ASMEB16_5_a(i2), 2, 2)
            UTILITYDebugAusgabe(TW, "class_a                 : " & UTILITYMyFormat(class_a, 20) & " |", 3, 3)
            UTILITYDebugAusgabe(TW, "ta_k        [GrdK      ]: " & UTILITYMyFormat(Global_Ta_GrdK, 20) & " |", 3, 3)
            UTILITYDebugAusgabe(TW, "ta_c        [GrdC      ]: " & UTILITYMyFormat(ta_c, 20) & " |Berechnet in A_PA", 3, 3)
            UTILITYDebugAusgabe(TW, "pzul_a_barg [barg      ]: " & UTILITYMyFormat(pzul_nenndruck_i2, 20) & " |SD_ANSI_PressureTemperatureRatingsForMaterials", 3, 3)
            UTILITYDebugAusgabe(TW, "Faktor      [          ]: " & UTILITYMyFormat(pzul_a_faktor, 20) & " |Kurzzeitfaktor 1.7380", 3, 3)
            UTILITYDebugAusgabe(TW, "pzul_a_barg [barg      ]: " & UTILITYMyFormat(pzul_a_barg, 20) & " |pzul_a_barg = (pzul_a_barg * faktor)", 3, 3)
            If fehler_a_07 = -1 Then
                UTILITYDebugAusgabe(TW, "Werkstoff ist NICHT einsetzbar , pa_bara > pzul_a_bara", 3, 3)
            Else
                UTILITYDebugAusgabe(TW, "Werkstoff ist einsetzbar", 3, 3)
            End If
            '5-------------------------Pneumatik Tabelle aufsetzen "1.7335"

            SEP_ANSI_PressureTemperatureRatingsForMaterials( _
            TW, _
            "Eintritt", _
            "F12", _
            "16|", _
            te_gradC, _
            class_e, _
            pzul_e_bara, _
            temp_zulassig_e, _
            sKonTempInfo_e)


            ' The F12 lookups pass "16|" as the code string.
            SEP_ANSI_PressureTemperatureRatingsForMaterials( _
            TW, _
            "Austritt", _
            "F12", _
            "16|", _
            ta_c, _
            class_a, _
            pzul_a_barg, _
            temp_zulassig_a, _
            sKonTempInfo_a)


            ' fehler_e_16 and fehler_a_16 are recorded in slot 4 and traced, but the usable
            ' decision below never reads them.
            If pe_bara > (pzul_e_bara + 1) Then
                fehler_e_16 = -1
            End If

            ''************************************** Faktor bestimmung *******************************************************

            pzul_nenndruck_i2 = pzul_a_barg
            ' After this call pzul_a_faktor holds the 1.7335 factor. No later code reads it.
            P0100ENKurzzeitfaktorBestimmen("P0100", "1.7335", ta_c, pzul_a_faktor)

            pzul_a_barg = pzul_a_barg * pzul_a_faktor

            If pa_bara > (pzul_a_barg + 1) Then
                fehler_a_16 = -1
            End If


            ''************************************** Faktor bestimmung *******************************************************


            i2 = 4

            ' Slot 4 holds 1.7335 with the code string "16|".
            VP_SEP(1).pmax_ansi_DINWstnr_a(i2) = "1.7335"
            VP_SEP(1).pmax_ansi_matcode_e(i2) = "16|"
            VP_SEP(1).pmax_ansi_matcode_a(i2) = "16|"
            VP_SEP(1).pmax_ansi_ASMEB16_5_e(i2) = "ASME B16.5-2013 und B16.47-2011 Table 1.17 (A182 F12)"
            VP_SEP(1).pmax_ansi_ASMEB16_5_a(i2) = "ASME B16.5-2013 und B16.47-2011 Table 1.17 (A182 F12)"
            VP_SEP(1).pmax_ansi_iKonTemp_e(i2) = (temp_zulassig_e <> 0)
            VP_SEP(1).pmax_ansi_iKonTemp_a(i2) = (temp_zulassig_a <> 0)
            VP_SEP(1).pmax_ansi_sKonTempInfo_e(i2) = sKonTempInfo_e
            VP_SEP(1).pmax_ansi_sKonTempInfo_a(i2) = sKonTempInfo_a
            ' These booleans can show a 1.7335 failure in the record even though the code list
            ' ignores that grade.
            VP_SEP(1).pmax_ansi_fehler_e(i2) = (fehler_e_16 <> 0)
            VP_SEP(1).pmax_ansi_fehler_a(i2) = (fehler_a_16 <> 0)
            VP_SEP(1).pmax_ansi_pe_bara(i2) = pe_bara
            VP_SEP(1).pmax_ansi_pa_bara(i2) = pa_bara
            VP_SEP(1).pmax_ansi_pzul_e_barg(i2) = pzul_e_bara
            VP_SEP(1).pmax_ansi_pzul_a_barg(i2) = pzul_nenndruck_i2
            VP_SEP(1).pmax_ansi_pzul_a_faktor_barg(i2) = pzul_a_barg
            VP_SEP(1).pmax_ansi_pzul_a_faktor(i2) = pzul_a_faktor
            VP_SEP(1).pmax_ansi_temp_e_GrdC(i2) = te_c
            VP_SEP(1).pmax_ansi_temp_a_GrdC(i2) = ta_grdC
            VP_SEP(1).pmax_ansi_class_e(i2) = class_e
            VP_SEP(1).pmax_ansi_class_a(i2) = class_a
            UTILITYDebugAusgabe(TW, "Tabelle (Eintritt)          : " & VP_SEP(1).pmax_ansi_ASMEB16_5_e(i2), 2, 2)
            UTILITYDebugAusgabe(TW, "class_e                 : " & UTILITYMyFormat(class_e, 20) & " |", 3, 3)
            UTILITYDebugAusgabe(TW, "te_k        [GrdK      ]: " & UTILITYMyFormat(te_GrdK, 20) & " |", 3, 3)
            UTILITYDebugAusgabe(TW, "te_c        [GrdC      ]: " & UTILITYMyFormat(te_gradC, 20) & " |Eingabe (te_k - 273.15)", 3, 3)
            UTILITYDebugAusgabe(TW, "pzul_e_bara [bara      ]: " & UTILITYMyFormat(pzul_e_bara + 1, 20) & " |", 3, 3)
            UTILITYDebugAusgabe(TW, "pe_bara     [bara      ]: " & UTILITYMyFormat(pe_bara, 20) & " |", 3, 3)
            If fehler_e_16 = -1 Then
                UTILITYDebugAusgabe(TW, "Werkstoff ist NICHT einsetzbar , pe_bara > pzul_e_bara", 3, 3)
            Else
                UTILITYDebugAusgabe(TW, "Werkstoff ist einsetzbar", 3, 3)
            End If
            UTILITYDebugAusgabe(TW, "Tabelle (Austritt)          : " & VP_SEP(1).pmax_ansi_ASMEB16_5_a(i2), 2, 2)
            UTILITYDebugAusgabe(TW, "class_a                 : " & UTILITYMyFormat(class_a, 20) & " |", 3, 3)
            UTILITYDebugAusgabe(TW, "ta_k        [GrdK      ]: " & UTILITYMyFormat(Global_Ta_GrdK, 20) & " |", 3, 3)
            UTILITYDebugAusgabe(TW, "ta_c        [GrdC      ]: " & UTILITYMyFormat(ta_c, 20) & " |Berechnet in A_PA", 3, 3)
            UTILITYDebugAusgabe(TW, "pzul_a_barg [barg      ]: " & UTILITYMyFormat(pzul_nenndruck_i2, 20) & " |SD_ANSI_PressureTemperatureRatingsForMaterials", 3, 3)
            UTILITYDebugAusgabe(TW, "Faktor      [          ]: " & UTILITYMyFormat(pzul_a_faktor, 20) & " |Kurzzeitfaktor 1.7335", 3, 3)
            UTILITYDebugAusgabe(TW, "pzul_a_barg [barg      ]: " & UTILITYMyFormat(pzul_a_barg, 20) & " |pzul_a_barg = (pzul_a_barg * faktor)", 3, 3)
            If fehler_a_16 = -1 Then
                UTILITYDebugAusgabe(TW, "Werkstoff ist NICHT einsetzbar , pa_bara > pzul_a_bara", 3, 3)
            Else
                UTILITYDebugAusgabe(TW, "Werkstoff ist einsetzbar", 3, 3)
            End If

            ' This marks the end of the per-grade checks, so an error reported after this point
            ' lies in the selection section.
            Utility.Utility_ErrPos = "02:SEP_PMAX_AlleMC_B16_5"
            UTILITYDebugAusgabe(TW, "----------", 2, 2)


            '============================================================================Matcode einsetzbar ja nein
            Dim iAllesNichtEinsetzbar As Integer
            ' Only grades 08, 05, 06 and 07 decide whether any material is usable. Grade 16
            ' (1.7335) is checked and recorded in slot 4, but it affects neither this result nor
            ' the code list. A grade counts only when both its inlet and outlet pass.
            iAllesNichtEinsetzbar = -1
            ' If any of the four grades passes on both sides, the marker is cleared. With 08
            ' failing its outlet and 06 passing both sides, the marker ends at 0.
            If fehler_e_08 = 0 And fehler_a_08 = 0 Then iAllesNichtEinsetzbar = 0
            If fehler_e_05 = 0 And fehler_a_05 = 0 Then iAllesNichtEinsetzbar = 0
            If fehler_e_06 = 0 And fehler_a_06 = 0 Then iAllesNichtEinsetzbar = 0
            If fehler_e_07 = 0 And fehler_a_07 = 0 Then iAllesNichtEinsetzbar = 0

            ' This branch is taken when none of 08, 05, 06 and 07 passed on both sides.
            If iAllesNichtEinsetzbar = -1 Then
                UTILITYDebugAusgabe(TW, "MatcodeEinsetzbar : KEINER", 2, 2)
                UTILITYDebugAusgabe(TW, "Matcode gewaehlt  : KEINER", 2, 2)
                MatcodeEinsetzbar = ""
                ' Mat_Code is cleared here, unlike on the SE path, where it keeps the caller's
                ' value.
                Mat_Code = ""
                ' iKonAnsi 1 signals that no grade fits and is copied into pmax_ansi_fehler. On
                ' the usable path this routine does not write that field.
                iKonAnsi = 1
                VP_SEP(1).pmax_ansi_fehler = iKonAnsi
            Else
                ' Codes are appended in the fixed order 08, 05, 06, 07, each with a trailing
                ' separator. If only 05 and 07 pass, the string is "05|07|".
                If fehler_e_08 = 0 And fehler_a_08 = 0 Then MatcodeEinsetzbar = MatcodeEinsetzbar & "08|"
                If fehler_e_05 = 0 And fehler_a_05 = 0 Then MatcodeEinsetzbar = MatcodeEinsetzbar & "05|"
                If fehler_e_06 = 0 And fehler_a_06 = 0 Then MatcodeEinsetzbar = MatcodeEinsetzbar & "06|"
                If fehler_e_07 = 0 And fehler_a_07 = 0 Then MatcodeEinsetzbar = MatcodeEinsetzbar & "07|"
                ' The appended codes contain no spaces, so Trim leaves the string as it was built.
                MatcodeEinsetzbar = Trim(MatcodeEinsetzbar)
                ' This drops the trailing separator. For example, "08|05|06|" becomes "08|05|06".
                If Right$(MatcodeEinsetzbar, 1) = "|" Then MatcodeEinsetzbar = Mid(MatcodeEinsetzbar, 1, Len(MatcodeEinsetzbar) - 1)
                ' The default is the first two characters, which is the first usable code in list
                ' order. With "08|05|06" that is "08".
                Mat_Code = Mid(MatcodeEinsetzbar, 1, 2)
                ' The ElseIf chain acts on the first of 05, 06 and 07 found in the list. With
                ' "08|05|06" and te_c at 450, the 05 branch is taken and its limit fails. 06 is
                ' never tried, and Mat_Code stays "08".
                If InStr(MatcodeEinsetzbar, "05") > 0 Then
                    ' The limit is compared with te_c, the calculated inlet temperature without
                    ' the design maximum.
                    If te_c <= 425 Then
                        Mat_Code = "05"
                    End If
                ElseIf InStr(MatcodeEinsetzbar, "06") > 0 Then
                    ' This branch is reached only when "05" is not listed. With "08|06", te_c at
                    ' 500 gives "06", while at 560 Mat_Code stays "08".
                    If te_c <= 550 Then
                        Mat_Code = "06"
                    End If
                ElseIf InStr(MatcodeEinsetzbar, "07") > 0 Then
                    ' This branch is reached only when neither "05" nor "06" is listed. With "07"
                    ' alone, Mat_Code ends as "07" either way, because the default already picks
                    ' it.
                    If te_c <= 590 Then
                        Mat_Code = "07"
                    End If
                End If

                ' The trace shows the full list of usable codes and the chosen code.
                UTILITYDebugAusgabe(TW, "MatcodeEinsetzbar : " & MatcodeEinsetzbar, 2, 2)
                UTILITYDebugAusgabe(TW, "Matcode gewaehlt  : " & Mat_Code, 2, 2)
            End If
        End If

        ' This end marker is set on both paths, including the SE path that skipped all checks.
        Utility.Utility_ErrPos = "99:SEP_PMAX_AlleMC_B16_5"
        UTILITYDebugAusgabe(TW, "Ende SEP_PMAX_AlleMC_B16_5", 1, 1, -1)
        UTILITYDebugAusgabe(TW, "----------", 1, 1, -1)

    End Sub
#End Region

End Module
