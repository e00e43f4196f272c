' Checks whether two fixed inlet/outlet material pairs can carry the required inlet and outlet
' pressures, using ASME B16.5 pressure–temperature rating tables. SM_PMAX_B16_5 derives the
' governing temperatures and pressures, reducing the outlet working pressure by a global
' percentage. It then calls SM_ANSI_PressureTemperatureRatingsForMaterials once per connection and
' material to get an allowable gauge pressure, interpolated in one class column. The outlet rating
' is scaled by a short-term factor before it is compared. Every intermediate value is written into
' slots 0 and 1 of the arrays in VP_SM(1), and the codes of the passing pairs come back as a
' pipe-separated string.
Imports P0100V04.UtilityENDruckstufen

Partial Module P0100_SMBerechnen

#Region "Ansi"
    ''' <summary>
    ''' Tests the pairs with matcode "05|" and "13|". VP_SM(1) must exist, and its pmax_ansi_*
    ''' arrays must have indices 0 and 1. Global_Ta_GrdK and Global_Druckabfall_prozent_ansi_SM must
    ''' already be set. On return iKonAnsi is 1 when neither pair passes and 0 otherwise.
    ''' </summary>
    Private Sub SM_PMAX_B16_5(TW As TextWriterTraceListener, _
                               te_GrdK As Single, _
                               class_e As Single, class_a As Single, _
                               pberechnen_bara As Single, pawirk_bara As Single, _
                               te_design_GrdC As Single, ta_design_GrdC As Single, _
                               pe_design_bara As Single, pa_design_bara As Single, _
             ByRef iKonAnsi As Integer, _
             ByRef MatcodeEinsetzbar As String, _
             ByRef VP_SM() As VentilPasstSM)


        'Variable                      Herkunft                         Wert in der Routine
        'pberechnen_barg               B_LW , B_NW                      Wert 
        'te_GrdK >  0°C                Aus Berechnung                   Temperatur
        'class    > -30°C              Datei P0100_Kopfdaten            Vom User ausgewählt
        Dim te_GrdC As Single
        Dim ta_GrdC As Single
        Dim temp_e_GrdC As Single
        Dim temp_a_GrdC As Single
        Dim pe_bara As Single
        Dim pa_bara As Single
        ' pzul_a_barg first receives the table rating and is then scaled in place by the
        ' short-term factor, while pzul_a_faktor_barg keeps the unscaled copy.
        Dim pzul_e_barg As Single
        Dim pzul_a_barg As Single
        Dim pzul_a_faktor_barg As Single
        Dim pzul_a_faktor As Single
        Dim iKonTemp_e As Integer
        Dim iKonTemp_a As Integer
        Dim sKonTempInfo_e As String
        Dim sKonTempInfo_a As String
        ' The _e/_a flags belong to the A105/WCB pair and the _e2/_a2 flags to the 321/CF8M pair;
        ' -1 marks a pressure above the allowed value.
        Dim iFehler_e As Integer
        Dim iFehler_a As Integer
        Dim iFehler_e2 As Integer
        Dim iFehler_a2 As Integer
        Dim iFehler As Integer
        Dim pawirk_entspannung_bara As Single

        sKonTempInfo_e = ""
        sKonTempInfo_a = ""
        ' Utility_ErrPos is a module-level stage marker, updated at the start, after the material
        ' checks and at the end.
        Utility_ErrPos = "01:SM_PMAX_B16_5"
        UTILITYDebugAusgabe(TW, "----------", 1, 1, 0)
        UTILITYDebugAusgabe(TW, "Start SM_PMAX_B16_5", 1, 1, 0)

        ' Outputs are reset first because the later code sets iKonAnsi only on failure.
        iKonAnsi = 0
        iKonTemp_e = 0
        iKonTemp_a = 0

        ' Kelvin to Celsius, e.g. 473.15 K gives 200 °C. The governing inlet temperature is the
        ' higher of the calculated and design values.
        te_GrdC = CDbl(te_GrdK - 273.15)
        temp_e_GrdC = Math.Max(te_GrdC, te_design_GrdC)

        ' Global_Ta_GrdK must already hold the outlet temperature in kelvin.
        ta_GrdC = CDbl(Global_Ta_GrdK - 273.15)
        temp_a_GrdC = Math.Max(ta_GrdC, ta_design_GrdC)

        ' Taking the maximum means a design pressure can only raise the demand, never lower it.
        pe_bara = Math.Max(pberechnen_bara, pe_design_bara)

        'Für Kontrolle:Vorentspannungsdruck und Prozentsatz
        VP_SM(1).pmax_ansi_pawirk_vorentspannung_bara = pawirk_bara
        VP_SM(1).pmax_ansi_druckabfall_prozent = Global_Druckabfall_prozent_ansi_SM
        'Prüfdruck und/oder Vordruck ist abhängig von der Temperatur des Anschlusses
        pawirk_entspannung_bara = 1 - Global_Druckabfall_prozent_ansi_SM / 100
        pawirk_bara *= pawirk_entspannung_bara

        ' The reduced working pressure is compared with the design value, and the larger one is
        ' what the outlet rating must cover.
        pa_bara = Math.Max(pawirk_bara, pa_design_bara)

        iFehler_e = 0
        iFehler_a = 0
        iFehler_e2 = 0
        iFehler_a2 = 0
        MatcodeEinsetzbar = ""

        VP_SM(1).pmax_ansi_te_GrdC = te_GrdC
        VP_SM(1).pmax_ansi_pawirk_bara = pawirk_bara
        VP_SM(1).pmax_ansi_te_design_GrdC = te_design_GrdC
        VP_SM(1).pmax_ansi_ta_design_GrdC = ta_design_GrdC
        VP_SM(1).pmax_ansi_pe_design_bara = pe_design_bara
        VP_SM(1).pmax_ansi_pa_design_bara = pa_design_bara
        VP_SM(1).ta_grdK = Global_Ta_GrdK
        VP_SM(1).ta_grdC = ta_GrdC
        VP_SM(1).pmax_ansi_ta_GrdC = ta_GrdC

        UTILITYDebugAusgabe(TW, "*********************", 1, 1, 0)
        UTILITYDebugAusgabe(TW, "SM_PMAX_B16_5", 1, 1, 0)
        UTILITYDebugAusgabe(TW, "Fuer Kontrolle des Austrittsflansches", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "ta          [°C        ]: " & UTILITYMyFormat(ta_GrdC, 20) & " |Berechnet in A_PA", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "ta_design   [°C        ]: " & UTILITYMyFormat(ta_design_GrdC, 20) & " |Eingabe", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "Temperatur  [°C        ]: " & UTILITYMyFormat(temp_a_GrdC, 20) & " |Temperatur = Math.Max(ta, ta_design)", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "pawirk      [bara      ]: " & UTILITYMyFormat(VP_SM(1).pmax_ansi_pawirk_vorentspannung_bara, 20) & " |ohne Entspannung", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "pawirk      [bara      ]: " & UTILITYMyFormat(pawirk_bara, 20) & " |mit " & VP_SM(1).pmax_ansi_druckabfall_prozent & "% Entspannung", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "pa_design   [bara      ]: " & UTILITYMyFormat(pa_design_bara, 20) & " |Eingabe", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "pa          [bara      ]: " & UTILITYMyFormat(pa_bara, 20) & " |pa = Math.Max(pawirk, pa_design) <-Fuer Kontrolle mit pzul", 2, 2, 0)

        '--------------------------------------------------------------------------------
        '1.Berlstoff 1.0619
        '--------------------------------------------------------------------------------
        '1.1 Eintritt    
        SM_ANSI_PressureTemperatureRatingsForMaterials(TW, "Eintritt", "A105", "05|", temp_e_GrdC, class_e, pzul_e_barg, iKonTemp_e, sKonTempInfo_e)
        '1.2 Austritt
        SM_ANSI_PressureTemperatureRatingsForMaterials(TW, "Austritt", "WCB", "05|", temp_a_GrdC, class_a, pzul_a_barg, iKonTemp_a, sKonTempInfo_a)
        ' Both lookups above receive temp_e_GrdC and temp_a_GrdC ByRef and round them to two
        ' decimals in place, so the stored temperatures are the rounded ones. Adding 1 moves the
        ' gauge rating onto the absolute scale of pe_bara. A failed lookup leaves pzul at 0, so
        ' any pe_bara above 1 bara then fails.
        If pe_bara > pzul_e_barg + 1 Then
            iFehler_e = -1
        End If
        ' Keeps the raw table rating before the short-term factor is applied; it is logged and
        ' stored separately.
        pzul_a_faktor_barg = pzul_a_barg
        '1.3 Einstellen des Kurzzeitfaktors
        Call P0100ENKurzzeitfaktorBestimmen("P0100", "1.0619", temp_a_GrdC, pzul_a_faktor)
        ' Only the outlet rating is scaled, using the factor for the outlet material at the outlet
        ' temperature; e.g. 19.6 barg × 1.1 = 21.56 barg.
        pzul_a_barg *= pzul_a_faktor

        ' Same 1 bar shift as the inlet check, but against the scaled rating.
        If pa_bara > pzul_a_barg + 1 Then
            iFehler_a = -1
        End If

        UTILITYDebugAusgabe(TW, "Tabelle (Austritt)          : WCB = 1.0619", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "pzul_a      [barg      ]: " & UTILITYMyFormat(pzul_a_faktor_barg, 20) & " |SD_ANSI_PressureTemperatureRatingsForMaterials", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "Faktor      [          ]: " & UTILITYMyFormat(pzul_a_faktor, 20) & " |Kurzzeitfaktor 1.0619", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "pzul_a      [barg      ]: " & UTILITYMyFormat(pzul_a_barg, 20) & " |pzul_a = (pzul_a * faktor)", 3, 3, 0)

        'Einstellen um Ausgabe von Parametern zu vereinfachen (weniger Schleife in P0100_SMAufruf)
        VP_SM(1).pmax_ansi_DINWstnr_a(0) = "1.0619"
        ' Slot 0 of every pmax_ansi_* array describes the A105/WCB pair and slot 1 the 321/CF8M
        ' pair, so the caller can read both pairs by index.
        VP_SM(1).pmax_ansi_matcode(0) = "05|"
        VP_SM(1).pmax_ansi_ASMEB16_5_e(0) = "ASME B16.5 Table 1.1 (1.0460/SA105)"
        VP_SM(1).pmax_ansi_ASMEB16_5_a(0) = "ASME B16.5 Table 1.1 (1.0619/SA216WCB)"
        VP_SM(1).pmax_ansi_iKonTemp_e(0) = iKonTemp_e
        VP_SM(1).pmax_ansi_iKonTemp_a(0) = iKonTemp_a
        VP_SM(1).pmax_ansi_sKonTempInfo_e(0) = sKonTempInfo_e
        VP_SM(1).pmax_ansi_sKonTempInfo_a(0) = sKonTempInfo_a
        VP_SM(1).pmax_ansi_fehler_e(0) = iFehler_e
        VP_SM(1).pmax_ansi_fehler_a(0) = iFehler_a
        VP_SM(1).pmax_ansi_pe_bara(0) = pe_bara
        VP_SM(1).pmax_ansi_pa_bara(0) = pa_bara
        VP_SM(1).pmax_ansi_pzul_e_barg(0) = pzul_e_barg
        ' The field names are crossed relative to the locals: pmax_ansi_pzul_a_barg receives the
        ' unscaled rating and pmax_ansi_pzul_a_faktor_barg the scaled one.
        VP_SM(1).pmax_ansi_pzul_a_barg(0) = pzul_a_faktor_barg
        VP_SM(1).pmax_ansi_pzul_a_faktor_barg(0) = pzul_a_barg 'Mit Faktor
        VP_SM(1).pmax_ansi_pzul_a_faktor(0) = pzul_a_faktor
        VP_SM(1).pmax_ansi_temp_e_GrdC(0) = temp_e_GrdC
        VP_SM(1).pmax_ansi_temp_a_GrdC(0) = temp_a_GrdC
        VP_SM(1).pmax_ansi_class_e(0) = class_e
        VP_SM(1).pmax_ansi_class_a(0) = class_a

        '--------------------------------------------------------------------------------
        '2.Berlstoff 1.4408, beschl.CF8M
        '--------------------------------------------------------------------------------
        '2.1 Eintritt 321
        SM_ANSI_PressureTemperatureRatingsForMaterials(TW, "Eintritt", "321", "13|", temp_e_GrdC, class_e, pzul_e_barg, iKonTemp_e, sKonTempInfo_e)
        '2.2 Austritt CF8M
        SM_ANSI_PressureTemperatureRatingsForMaterials(TW, "Austritt", "CF8M", "13|", temp_a_GrdC, class_a, pzul_a_barg, iKonTemp_a, sKonTempInfo_a)
        ' The second pair repeats the same steps. The new lookups overwrite pzul_e_barg,
        ' pzul_a_barg, iKonTemp_* and sKonTempInfo_*, which is why the first pair's values were
        ' copied into slot 0 beforehand.
        If pe_bara > pzul_e_barg + 1 Then
            iFehler_e2 = -1
        End If
        pzul_a_faktor_barg = pzul_a_barg
        '2.3 Einstellen des Kurzzeitfaktors
        Call P0100ENKurzzeitfaktorBestimmen("P0100", "1.4408", temp_a_GrdC, pzul_a_faktor)
        ' The factor for 1.4408 replaces the one obtained for 1.0619.
        pzul_a_barg *= pzul_a_faktor

        If pa_bara > pzul_a_barg + 1 Then
            iFehler_a2 = -1
        End If
        UTILITYDebugAusgabe(TW, "Tabelle (Austritt)          : CF8M = 1.4408", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "pzul_a      [barg      ]: " & UTILITYMyFormat(pzul_a_faktor_barg, 20) & " |SD_ANSI_PressureTemperatureRatingsForMaterials", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "Faktor      [          ]: " & UTILITYMyFormat(pzul_a_faktor, 20) & " |Kurzzeitfaktor 1.4408", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "pzul_a      [barg      ]: " & UTILITYMyFormat(pzul_a_barg, 20) & " |pzul_a = (pzul_a * faktor)", 3, 3, 0)

        'Einstellen um Ausgabe von Parametern zu vereinfachen (weniger Schleife in P0100_SMAufruf)
        VP_SM(1).pmax_ansi_DINWstnr_a(1) = "1.4408"
        VP_SM(1).pmax_ansi_matcode(1) = "13|"
        VP_SM(1).pmax_ansi_ASMEB16_5_e(1) = "ASME B16.5 Table 2.4 (1.4541/SA182F321)"
        VP_SM(1).pmax_ansi_ASMEB16_5_a(1) = "ASME B16.5 Table 2.2 (1.4408/SA351CF8M)"
        VP_SM(1).pmax_ansi_iKonTemp_e(1) = iKonTemp_e
        VP_SM(1).pmax_ansi_iKonTemp_a(1) = iKonTemp_a
        VP_SM(1).pmax_ansi_sKonTempInfo_e(1) = sKonTempInfo_e
        VP_SM(1).pmax_ansi_sKonTempInfo_a(1) = sKonTempInfo_a
        VP_SM(1).pmax_ansi_fehler_e(1) = iFehler_e2
        VP_SM(1).pmax_ansi_fehler_a(1) = iFehler_a2
        VP_SM(1).pmax_ansi_pe_bara(1) = pe_bara
        VP_SM(1).pmax_ansi_pa_bara(1) = pa_bara
        VP_SM(1).pmax_ansi_pzul_e_barg(1) = pzul_e_barg
        VP_SM(1).pmax_ansi_pzul_a_barg(1) = pzul_a_faktor_barg
        VP_SM(1).pmax_ansi_pzul_a_faktor_barg(1) = pzul_a_barg 'Mit Kurzzeitfaktor
        VP_SM(1).pmax_ansi_pzul_a_faktor(1) = pzul_a_faktor
        VP_SM(1).pmax_ansi_temp_e_GrdC(1) = temp_e_GrdC
        VP_SM(1).pmax_ansi_temp_a_GrdC(1) = temp_a_GrdC
        VP_SM(1).pmax_ansi_class_e(1) = class_e
        VP_SM(1).pmax_ansi_class_a(1) = class_a

        'Berechnung beenden und Variable speichern   
        Utility_ErrPos = "02:S_PMAX_B16_5"
        '--------------------------------------------------------------------------------
        'Kontrolle der ermittelten Ergebnisse
        iFehler = -1
        ' iFehler starts as failure and is cleared when at least one pair passes both checks. The
        ' two Ifs together act as an OR across the pairs.
        If iFehler_e = 0 And iFehler_a = 0 Then
            'Werkstoff 1.0619 liefert den benötigten Druck (Eintritt und Austritt)
            iFehler = 0
        End If
        If iFehler_e2 = 0 And iFehler_a2 = 0 Then
            'Werkstoff 1.4408 liefert den benötigten Druck (Eintritt und Austritt)
            iFehler = 0
        End If

        ' With no passing pair the routine returns early, so the closing debug lines are not
        ' written, and pmax_ansi_fehler is set only on this path.
        If iFehler = -1 Then
            MatcodeEinsetzbar = ""
            iKonAnsi = 1
            VP_SM(1).pmax_ansi_fehler = iKonAnsi
            '    Kein geeigneter Werkstoff gefunden 
            Exit Sub
        Else
            ' Passing codes are appended in fixed order and the trailing pipe is removed: both
            ' pairs give "05|13|" → "05|13", and only the second pair gives "13".
            If iFehler_e = 0 And iFehler_a = 0 Then
                MatcodeEinsetzbar += "05|"
            End If
            If iFehler_e2 = 0 And iFehler_a2 = 0 Then
                MatcodeEinsetzbar += "13|"
            End If
            MatcodeEinsetzbar = Trim(MatcodeEinsetzbar)
            If Right(MatcodeEinsetzbar, 1) = "|" Then
                MatcodeEinsetzbar = Mid(MatcodeEinsetzbar, 1, Len(MatcodeEinsetzbar) - 1)
            End If
        End If
        '--------------------------------------------------------------------------------

        Utility_ErrPos = "99:SM_PMAX_B16_5"
        UTILITYDebugAusgabe(TW, "Ende SM_PMAX_B16_5", 1, 1, -1)
        UTILITYDebugAusgabe(TW, "----------", 1, 1, -1)

    End Sub
    ''' <summary>
    ''' Returns in pzul the allowable gauge pressure for one connection, material and class at a
    ''' temperature, read from a rating table by linear interpolation. When the class or temperature
    ''' is not supported, pzul is 0 and sWert holds a message; iKonTemp is -1 only for a temperature
    ''' outside the material's range. Werkstoff and Temperatur are ByRef, so the normalised values
    ''' are written back to the caller.
    ''' </summary>
    Private Sub SM_ANSI_PressureTemperatureRatingsForMaterials(TW As TextWriterTraceListener, _
                                                               Anschluss As String, ByRef Werkstoff As String, matcode As String, _
                                                               ByRef Temperatur As Single, _
                                                               ByRef Klasse As Single, ByRef pzul As Single, _
                                                               ByRef iKonTemp As Integer, ByRef sWert As String)
        'ASME B16.5-2013 Tabelle 2-4
        Dim iIndex As Integer
        Dim isIndex As Integer
        Dim iAktuelleTempIndex As Integer
        Dim min_temp As Single
        'Tabelle auf 2 Dimensionen setzen
        Dim dSMScreening(,) As Single = Nothing

        Utility_ErrPos = "01:SM_ANSI_PressureTemperatureRatingsForMaterials"

        ' Material codes are matched upper-case and without surrounding spaces.
        Werkstoff = Trim(Werkstoff.ToUpper)

        iKonTemp = 0
        sWert = ""
        ' Since Temperatur is ByRef, the rounding also changes the caller's variable.
        Temperatur = System.Math.Round(Temperatur, 2)

        'Auf Klasse prüfen
        If Klasse <> "150" And Klasse <> "300" Then
            ' Only classes 150 and 300 are accepted. Klasse is a Single compared with string
            ' literals, which VB evaluates numerically. iKonTemp stays 0 on this path.
            pzul = 0
            sWert = "Class " & Klasse & " nicht im Datenbestand vorhanden."
            GoTo Ende
        End If
        '20141106 Aus Tabelle ASME_'1-19.pptx
        min_temp = -29.0#
        ' The lower limit drops marginally below -29 only when Anschluss equals "AUSTRITT". The
        ' callers pass "Austritt", so whether it matches depends on the project's Option Compare
        ' setting.
        If Anschluss = "AUSTRITT" Then
            min_temp = -29.000006#
        End If
        ' A105 and WCB share SM_TABLE2_1_1 and the range min_temp to 425 °C. Outside that range
        ' the connection gets iKonTemp -1 and pzul 0.
        If Werkstoff = "A105" Or Werkstoff = "WCB" Then
            If Temperatur < min_temp Then
                iKonTemp = -1
                pzul = 0
                sWert = "Temperatur " & Temperatur & " °C < " & min_temp & " °C."
                GoTo Ende
            ElseIf Temperatur > 425.0# Then
                iKonTemp = -1
                pzul = 0
                sWert = "Temperatur " & Temperatur & " °C > 425 °C."
                GoTo Ende
            Else
                dSMScreening = SM_TABLE2_1_1
            End If
        End If
        '20141106 Aus Tabelle ASME_'1-19.pptx
        If Werkstoff = "CF8M" Then
            ' CF8M is accepted up to 538 °C and reads SM_TABLE2_2_2.
            If Temperatur < min_temp Then
                iKonTemp = -1
                pzul = 0
                sWert = "Temperatur " & Temperatur & " °C < " & min_temp & " °C."
                GoTo Ende
            ElseIf Temperatur > 538.0# Then
                iKonTemp = -1
                pzul = 0
                sWert = "Temperatur " & Temperatur & " °C > als 538 °C."
                GoTo Ende
            Else
                dSMScreening = SM_TABLE2_2_2
            End If
        End If
        '20141106 Aus Tabelle ASME_'1-19.pptx
        If Werkstoff = "321" Then
            ' 321 has the same range as CF8M but reads SM_TABLE2_2_4.
            If Temperatur < min_temp Then
                iKonTemp = -1
                pzul = 0
                sWert = "Temperatur " & Temperatur & " °C < " & min_temp & " °C."
                GoTo Ende
            ElseIf Temperatur > 538.0# Then
                iKonTemp = -1
                pzul = 0
                sWert = "Temperatur " & Temperatur & " °C > 538 °C."
                GoTo Ende
            Else
                dSMScreening = SM_TABLE2_2_4
            End If
        End If

        'Indexfestlegen
        For iIndex = 1 To UBound(dSMScreening, 2)
            ' Row 0 holds the class of each column from index 1 on; the first column equal to
            ' Klasse becomes isIndex.
            If dSMScreening(0, iIndex) = Klasse Then
                isIndex = iIndex
                Exit For
            End If
        Next
        'Temperaturindex bestimmen
        If Temperatur <= dSMScreening(1, 0) Then
            'Temperatur kleiner als -29°C gibt keinen Sinn1-19.pptx
            pzul = dSMScreening(1, isIndex)
        ElseIf Temperatur = dSMScreening(UBound(dSMScreening), 0) Then
            'Temperatur größer oder gleich als obere Temperaturbegrenzung
            pzul = dSMScreening(UBound(dSMScreening), isIndex)
        Else
            ' Column 0 holds temperatures from row 1 down, and the search expects them ascending.
            ' A temperature at or below row 1 takes row 1's rating, and one exactly equal to the
            ' last row takes the last rating. Otherwise the first row from 2 whose temperature
            ' reaches Temperatur closes the interval.
            For iIndex = 2 To UBound(dSMScreening)
                If dSMScreening(iIndex, 0) >= Temperatur Then
                    iAktuelleTempIndex = iIndex
                    Exit For
                End If
            Next
            ' Linear interpolation between the bounding rows. With hypothetical rows (38 °C, 19.6)
            ' and (50 °C, 19.2) at 44 °C: (19.2−19.6)/(50−38)·(44−38)+19.6 = 19.4 barg.
            pzul = _
                (dSMScreening(iAktuelleTempIndex, isIndex) - dSMScreening(iAktuelleTempIndex - 1, isIndex)) / _
                (dSMScreening(iAktuelleTempIndex, 0) - dSMScreening(iAktuelleTempIndex - 1, 0)) * _
                (Temperatur - dSMScreening(iAktuelleTempIndex - 1, 0)) + dSMScreening(iAktuelleTempIndex - 1, isIndex)
        End If


' All paths, including the early exits above, end here and log the inputs and result.
Ende:
        UTILITYDebugAusgabe(TW, "Ergebnisse aus SM_ANSI_PressureTemperatureRatingsForMaterials", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "Anschluss               : " & UTILITYMyFormat(Anschluss, 20) & " |", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "Werkstoff               : " & UTILITYMyFormat(Werkstoff, 20) & " |" & matcode, 3, 3, 0)
        UTILITYDebugAusgabe(TW, "Klasse                  : " & UTILITYMyFormat(Klasse, 20) & " |", 3, 3, 0)

        UTILITYDebugAusgabe(TW, "Temperatur  [°C        ]: " & UTILITYMyFormat(Temperatur, 20) & " |", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "pzul        [barg      ]: " & UTILITYMyFormat(pzul, 20) & " |Ergebnis", 3, 3, 0)
        ' The message line appears only when a check above filled sWert.
        If Trim(sWert) <> "" Then
            UTILITYDebugAusgabe(TW, "Fehler                  : " & sWert, 3, 3, 0)
        End If
    End Sub
#End Region

End Module
