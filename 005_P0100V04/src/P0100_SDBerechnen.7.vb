' Finds the maximum allowed inner and outer pressures, in bar absolute, for a fixed pair of
' materials by looking up EN 1092-1 pressure-temperature values through
' UtilityENDruckstufen.ENDSBestimmen. Each side's temperature is the larger of its operating and
' design value, and the inner operating temperature is checked against a fixed Kelvin window
' before anything is looked up. The pressure classes come from SDINPNBelegen, and each of the two
' lookups runs on its own data field range, written into shared UtilityENDruckstufen fields that
' are saved on entry and restored at the exit label. The outer result is also scaled by a
' short-time factor, and any early exit leaves both pressures at zero. Progress and intermediate
' values are traced to the given listener through UTILITYDebugAusgabe.
Partial Module P0100_SDBerechnen


    Private Sub SD_PMAX_EN1092(
         ByVal TW As System.Diagnostics.TextWriterTraceListener,
                                ByVal te_GrdK As Single,
                                ByVal skb As String,
                                ByVal ds As String,
                                ByVal class_e As Single,
                                ByVal class_a As Single,
                                ByVal te_design_GrdC As Single,
                                ByVal ta_design_GrdC As Single,
                                ByRef pemax_bara As Single,
                                ByRef pamax_bara As Single,
                                ByRef te_min_GrdK As Single,
                                ByRef te_max_GrdK As Single,
                                ByRef tein_max_GrdK As Single,
                                ByRef taus_max_GrdK As Single)

        Dim RC As Integer
        Dim RCMessage As String = ""


        Dim pmax_temp As Single
        Dim pburstamb As Single
        Dim pdv As String = ""
        Dim wstnr_e As String = ""
        Dim wstnr_a As String = ""
        Dim te_GrdC As Single
        Dim ta_GrdC As Single

        Dim PM_mat_stufe As String = ""

        Dim PD_mat_stufe As String = ""

        Dim pb As Single


        Dim faktor As Single

        Dim Temperaturstufe As Single

        Dim hlp_pmax_form As Single

        Dim hlp_i As Single
        Dim pn_e As String = ""
        Dim pn_a As String = ""
        Dim entries As Single


        ' The two lookups below overwrite these shared range fields, so the caller's values are
        ' kept here and written back at the exit label.
        Dim SDVon_Sichern As Integer = UtilityENDruckstufen.P0100ENDSDatenfeldVon
        Dim SDBis_Sichern As Integer = UtilityENDruckstufen.P0100ENDSDatenfeldBis

        ' Utility_ErrPos changes at each stage, so an error dialog title shows the stage that
        ' failed.
        Utility.Utility_ErrPos = "01:SD_PMAX_EN1092"

        Call UTILITYDebugAusgabe(TW, "----------", 1, 1, 0)
        Call UTILITYDebugAusgabe(TW, "Start SD_PMAX_EN1092", 1, 1, 0)


        ' Example: te_GrdK 573.15 gives 300 °C, and a design value of 350 makes te_GrdC 350.
        hlp_pmax_form = te_GrdK - 273.15
        Dim ta_design_orign As Single
        ta_design_orign = Global_Ta_GrdK - 273.15

        te_GrdC = System.Math.Max(hlp_pmax_form, te_design_GrdC)
        te_GrdC = System.Math.Round(te_GrdC, 2)

        ' The outer side starts from the module-wide Global_Ta_GrdK, not from a parameter.
        ta_GrdC = System.Math.Max(ta_design_orign, ta_design_GrdC)
        ta_GrdC = System.Math.Round(ta_GrdC, 2)

        ' VP_SDIN(1) is filled before the range checks, so these values are set even when the
        ' method exits early.
        VP_SDIN(1).ta_grdK = Global_Ta_GrdK
        VP_SDIN(1).ta_grdC = ta_GrdC
        VP_SDIN(1).pmax_ansi_ta_GrdC = ta_GrdC


        ' The pressures start at zero, which is what every early exit returns.
        pemax_bara = 0
        pamax_bara = 0


        pn_e = "   "
        pn_a = "   "
        entries = 0

        RCMessage = ""

        ' The window is 78.15 to 823.15 K (-195 °C to 550 °C) and is also passed back to the
        ' caller. Only te_GrdK is checked against the lower bound.
        te_min_GrdK = 78.15
        te_max_GrdK = 823.15


        If te_GrdK < te_min_GrdK Or te_GrdK > te_max_GrdK Then
            GoTo 99
        End If

        ' This checks the design-raised temperature. For example, te_GrdC 560 gives 833.15 K,
        ' which is over the limit. tein_max_GrdK keeps that value while both pressures stay zero.
        tein_max_GrdK = te_GrdC + 273.15
        If tein_max_GrdK > te_max_GrdK Then
            GoTo 99
        End If

        ' The outer temperature is checked only against the upper limit.
        taus_max_GrdK = ta_GrdC + 273.15
        If taus_max_GrdK > te_max_GrdK Then
            GoTo 99
        End If

        ' The material numbers and codes are fixed here and do not depend on the inputs.
        wstnr_e = "1.7335"
        PM_mat_stufe = "06"
        wstnr_a = "1.7357"
        PD_mat_stufe = "06"


        ' pn_e and pn_a start as three blanks. SDINPNBelegen sets them from class_e and class_a.
        Call SDINPNBelegen("", class_e, class_a, pn_e, pn_a)


        hlp_i = 4

        Temperaturstufe = 500

        Utility.Utility_ErrPos = "02:SD_PMAX_EN1092"


        ' Range 200 to 242 must be set before the call because it selects the data block for the
        ' inner lookup.
        UtilityENDruckstufen.P0100ENDSDatenfeldVon = 200
        UtilityENDruckstufen.P0100ENDSDatenfeldBis = 242

        RC = UtilityENDruckstufen.ENDSBestimmen(
                                            "P0100",
                                            hlp_i,
                                            wstnr_e,
                                            pmax_temp,
                                            te_GrdC,
                                            Temperaturstufe,
                                            pn_e,
                                            pdv,
                                            pburstamb,
                                            pburstamb,
                                            pburstamb,
                                            pburstamb,
                                            RCMessage,
                                            entries
                                            )

        ' The MDEF marker is mapped to zero, so it can never be treated as a real pressure.
        If pmax_temp = MDEF Then pmax_temp = 0.0

        pn_e = pn_e

        ' A nonzero entries value gives zero. Otherwise one bar is added to turn gauge pressure
        ' into absolute pressure, for example 25 barg becomes 26 bara.
        If entries <> 0 Then
            pemax_bara = 0
        Else
            pemax_bara = pmax_temp + 1        '=> bara aufrechnen
        End If

        Call UTILITYDebugAusgabe(TW, "wstnr_e                     : " & wstnr_e & " , MatCode:" & PM_mat_stufe, 2, 2, 0)
        Call UTILITYDebugAusgabe(TW, "pn_e                    : " & UTILITYMyFormat(pn_e, 20) & " |Druckstufe, Uebergabe an ENDSBestimmen", 3, 3, 0)
        Call UTILITYDebugAusgabe(TW, "te_k        [GrdK      ]: " & UTILITYMyFormat(te_GrdK, 20) & " |", 3, 3, 0)
        Call UTILITYDebugAusgabe(TW, "te_c        [GrdC      ]: " & UTILITYMyFormat(te_GrdC, 20) & " |Eingabe", 3, 3, 0)
        Call UTILITYDebugAusgabe(TW, "pemax       [barg      ]: " & UTILITYMyFormat(pmax_temp, 20) & " |Zulaessiger Druck aus ENDSBestimmen (DIN EN 1092-1)", 3, 3, 0)
        Call UTILITYDebugAusgabe(TW, "EN-Meldung              : " & RCMessage, 3, 3, 0)
        Call UTILITYDebugAusgabe(TW, "EN-RCode                : " & RC, 3, 3, 0)

        ' Only messages that begin with "E:" stop the method. Other positive codes continue with
        ' the result as it is, and the dialog shows the message without that prefix.
        If RC > 0 Then
            If UCase(Mid(RCMessage, 1, 2)) = "E:" Then
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = RTrim(Mid(RCMessage, 3))
                Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
                pemax_bara = 0
                GoTo 99
            End If
        End If

        Utility.Utility_ErrPos = "03:SD_PMAX_EN1092"

        ' Range 250 to 292 selects the data block for the outer lookup. RC, RCMessage and entries
        ' are overwritten by this call.
        UtilityENDruckstufen.P0100ENDSDatenfeldVon = 250
        UtilityENDruckstufen.P0100ENDSDatenfeldBis = 292

        RC = UtilityENDruckstufen.ENDSBestimmen(
                                            "P0100",
                                            hlp_i,
                                            wstnr_a,
                                            pmax_temp,
                                            ta_GrdC,
                                            Temperaturstufe,
                                            pn_a,
                                            pdv,
                                            pburstamb,
                                            pburstamb,
                                            pburstamb,
                                            pburstamb,
                                            RCMessage,
                                            entries
                                            )

        If pmax_temp = MDEF Then pmax_temp = 0.0

        pn_a = pn_a

        pb = pmax_temp

        ' The short-time factor depends on the outer material and ta_GrdC.
        Call UtilityENDruckstufen.P0100ENKurzzeitfaktorBestimmen("P0100", wstnr_a, ta_GrdC, faktor)

        If entries <> 0 Then
            pamax_bara = 0
        Else
            ' Example: pb 40 barg with faktor 1.5 gives 40 × 1.5 + 1 = 61 bara.
            pamax_bara = pmax_temp * faktor + 1        '=> bara aufrechnen
        End If

        Call UTILITYDebugAusgabe(TW, "wstnr_a                     : " & wstnr_a & " , MatCode:" & PD_mat_stufe, 2, 2, 0)
        Call UTILITYDebugAusgabe(TW, "pn_a                    : " & UTILITYMyFormat(pn_a, 20) & " |Druckstufe, Uebergabe an ENDSBestimmen", 3, 3, 0)
        Call UTILITYDebugAusgabe(TW, "ta_k        [GrdK      ]: " & UTILITYMyFormat(Global_Ta_GrdK, 20) & " |", 3, 3, 0)
        Call UTILITYDebugAusgabe(TW, "ta_c        [GrdC      ]: " & UTILITYMyFormat(ta_GrdC, 20) & " |Berechnet in A_PA", 3, 3, 0)
        Call UTILITYDebugAusgabe(TW, "pb          [barg      ]: " & UTILITYMyFormat(pb, 20) & " |Zulaessiger Druck aus ENDSBestimmen (DIN EN 1092-1)", 3, 3, 0)
        Call UTILITYDebugAusgabe(TW, "Faktor      [-         ]: " & UTILITYMyFormat(faktor, 20) & " |Kurzzeitfaktor", 3, 3, 0)
        Call UTILITYDebugAusgabe(TW, "pamax       [bara      ]: " & UTILITYMyFormat(pamax_bara, 20) & " |pamax = (pb * faktor) + 1", 3, 3, 0)
        Call UTILITYDebugAusgabe(TW, "EN-Meldung              : " & RCMessage, 3, 3, 0)
        Call UTILITYDebugAusgabe(TW, "EN-RCode                : " & RC, 3, 3, 0)

        ' An "E:" error here zeroes only pamax_bara. The inner result from the first lookup is
        ' kept.
        If RC > 0 Then
            If UCase(Mid(RCMessage, 1, 2)) = "E:" Then
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = RTrim(Mid(RCMessage, 3))
                Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)

                pamax_bara = 0
                GoTo 99
            Else

            End If
        Else

        End If

99:

        '-------------------------------------------------------------------------------------
        Utility.Utility_ErrPos = "99:SD_PMAX_EN1092"

        ' Writing the saved range back lets later users of UtilityENDruckstufen see the range they
        ' had before this call.
        UtilityENDruckstufen.P0100ENDSDatenfeldVon = SDVon_Sichern
        UtilityENDruckstufen.P0100ENDSDatenfeldBis = SDBis_Sichern

        Call UTILITYDebugAusgabe(TW, "Ende SD_PMAX_EN1092", 1, 1, 0)
        Call UTILITYDebugAusgabe(TW, "----------", 1, 1, 0)
        Exit Sub
    End Sub

End Module
