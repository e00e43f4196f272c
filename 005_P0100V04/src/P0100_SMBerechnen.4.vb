' Fills the first slot of a VentilPasstSM array with operating data and a valve designation,
' converts between a lift ratio and a flow coefficient, and checks two inlet and two outlet
' materials against permitted pressures and temperature limits under DIN EN 1092-1. Only element 1
' of VP_SM is read or written, so the array must reach index 1. SM_VENTILBEZ_ALLEDATEN and
' SM_PMAX_EN1092 both write into that same element, so the protocol fields from the material check
' sit next to the input data. Each routine records its current stage in the shared Utility_ErrPos
' string.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Windows.Forms

Partial Module P0100_SMBerechnen
	
	
	''' <summary>
	''' Copies the inputs into VP_SM(1) and builds the designation text VentilBez from the series
	''' letters, haube, the prepared ds and the first two characters of skb.
	''' </summary>
	Private Sub SM_VENTILBEZ_ALLEDATEN(ByVal TW As System.Diagnostics.TextWriterTraceListener, ByVal regelwerk As String, ByVal sortiment As Single, ByVal Norm As String, ByVal haube As String, ByVal dsAufbereitet As String, ByVal skb As String, ByVal VentilMoeglich As Integer, ByVal pansprech As Single, ByVal pberechnen As Single, ByVal peigengegendruck As Single, ByVal peigengegendruck_status As Integer, ByVal pansprech_min As Single, ByVal pemin As Single, ByVal pemax As Single, ByVal pamax_c As Single, ByVal pamax_b As Single, ByVal v_pgegen_kon As Single, ByVal v_pgegen_var As Single, ByVal te As Single, ByVal te_min As Single, ByVal te_max As Single, ByVal pgegen As Single, ByVal pgegen_kon As Single, ByVal pgegen_var As Single, ByVal dn_e As Single, ByVal dn_a As Single, ByVal dn_e_zoll As String, ByVal dn_a_zoll As String, ByVal class_e As Single, ByVal class_a As Single, ByVal alpha_gas_ist As Single, ByVal alpha_fluess_ist As Single, ByRef VP_SM() As VentilPasstSM)
        Dim VBez As String = ""
		Utility_ErrPos = "01:SM_VENTILBEZ_ALLEDATEN"	
        VP_SM(1).Norm = Norm
        VP_SM(1).Haube = haube
        VP_SM(1).VentilMoeglich = VentilMoeglich
        VP_SM(1).ds = dsAufbereitet
        ' Mid from position 1 keeps at most two characters, and returns an empty string if skb is
        ' empty.
        VP_SM(1).skb = Mid(skb, 1, 2)
        VP_SM(1).serie = "SM"
        VP_SM(1).pansprech_BARA = pansprech
        VP_SM(1).pberechnen_BARA = pberechnen
        VP_SM(1).peigengegendruck_BARA = peigengegendruck
        VP_SM(1).peigengegendruck_status = peigengegendruck_status
        VP_SM(1).pansprech_min_BARA = pansprech_min
        VP_SM(1).pemin_BARA = pemin
		VP_SM(1).pemax_BARA = pemax
		VP_SM(1).pamax_c_BARA = pamax_c
		VP_SM(1).pamax_b_BARA = pamax_b
		VP_SM(1).v_pgegen_kon_PROZENT = v_pgegen_kon
		VP_SM(1).v_pgegen_var_PROZENT = v_pgegen_var
		VP_SM(1).te_grdK = te
		' te is held in Kelvin and is stored alongside as Celsius rounded to two places, e.g.
		' 473.15 K gives 200.00.
		VP_SM(1).te_grdC = Round(te - 273.15, 2)
		VP_SM(1).te_min_grdK = te_min
		VP_SM(1).te_max_grdK = te_max
		VP_SM(1).pgegen_BARA = pgegen
		VP_SM(1).pgegen_kon_BARA = pgegen_kon
		VP_SM(1).pgegen_var_BARA = pgegen_var
		VP_SM(1).dn_e = dn_e
		VP_SM(1).dn_a = dn_a
		VP_SM(1).dn_e_zoll = dn_e_zoll
		VP_SM(1).dn_a_zoll = dn_a_zoll

		' The replacement runs on the fields already stored in VP_SM(1), not on the parameters, so
		' any change affects only the stored inch designations.
		UTILITYStringReplace(".", " ", VP_SM(1).dn_e_zoll)
		UTILITYStringReplace(".", " ", VP_SM(1).dn_a_zoll)
		VP_SM(1).class_e = class_e
		VP_SM(1).class_a = class_a
		' CInt rounds to the nearest integer with ties to even (2.5 gives 2, 3.5 gives 4) and
		' throws on values outside the Integer range.
		VP_SM(1).iSortiment = CInt(sortiment)
		VP_SM(1).regelwerk = regelwerk
		VP_SM(1).alpha_gas_ist = alpha_gas_ist
		VP_SM(1).alpha_fluess_ist = alpha_fluess_ist
		
		' Example with haube "A", ds "25" and skb "XY9": the result is "SMA 25 XY", because only
		' the two-character skb stored above is used.
		VBez = "SM" & haube & " "
		VBez = VBez & VP_SM(1).ds & " "
        VBez = VBez & VP_SM(1).skb

        VP_SM(1).VentilBez = VBez
        VP_SM(1).VentilBez = VBez
	End Sub
	
	
	''' <summary>
	''' Converts in both directions between the lift ratio hd0 and the coefficient alphaw along a
	''' piecewise curve chosen by aggregat ("G" or "F"). With funktion 1 it computes alphaw from
	''' hd0, with funktion 2 it computes hd0 from alphaw, and any other funktion changes nothing.
	''' Results are returned through the ByRef parameters, and hd0 is limited to the range 0 to
	''' hub/d0ist.
	''' </summary>
	Private Sub SM_HUB(ByRef aggregat As String, ByRef funktion As Integer, ByRef hd0 As Single, ByRef alphaw As Single, ByRef hub As Single, ByRef d0ist As Single)
		Dim M As Single
        Dim a1, a2, a3, x0, x1, x2, p, q As Single

        Utility_ErrPos = "01:SM_HUB"

        'Ventilhub
        If aggregat = "G" Then
            ' The line M*hd0 and the parabola meet at x0 = 0.1: for G, 3.4*0.1 = 0.34 and
            ' -0.067+0.4654-0.05881 ≈ 0.3396; for F, both give 0.268. This keeps the curve
            ' continuous.
            M = 3.4
            x0 = 0.1
            a1 = -6.7 : a2 = 4.654 : a3 = -0.05881
            x2 = 0.56
        ElseIf aggregat = "F" Then
            M = 2.68
            x0 = 0.1
            a1 = -12.5 : a2 = 5.05 : a3 = -0.112
            x2 = 0.39
        End If

        'funktion = 1, d0 => alphaw
        If funktion = 1 Then
            'Begrenzung d0 0 ... hub/d0ist
            If hd0 < 0 Then hd0 = 0
            If hd0 > hub / d0ist Then hd0 = hub / d0ist

            'alphaw
            If hd0 <= x0 Then
                ' Forward example for G: hd0 = 0.15 is past x0, so alphaw = -6.7*0.0225 + 0.6981 -
                ' 0.05881 ≈ 0.4885. hd0 = 0.2 gives about 0.604, which is clamped to x2 = 0.56.
                alphaw = M * hd0
            Else
                alphaw = a1 * hd0 ^ 2 + a2 * hd0 + a3
            End If

            'Begrenzung alphaw 0 ... x2
            If alphaw < 0 Then alphaw = 0
            If alphaw > x2 Then alphaw = x2
            'funktion = 2, alphaw => d0
        ElseIf funktion = 2 Then
            'Begrenzung alphaw 0 ... x2
            If alphaw < 0 Then alphaw = 0
            If alphaw > x2 Then alphaw = x2

            'd0
            x1 = M * x0
            ' x1 is alphaw at the kink (0.34 for G, 0.268 for F), so values at or below it invert
            ' the linear part.
            If alphaw <= x1 Then
                hd0 = alphaw / M
            Else
                ' Writes a1*h^2 + a2*h + a3 = alphaw in normalised form h^2 + p*h + q = 0. Taking
                ' the minus root picks the smaller solution, on the rising side of the parabola.
                ' The parabola's peak (about 0.749 for G, about 0.398 for F) lies above x2, so
                ' after the clamp the square-root argument stays non-negative.
                p = a2 / a1
                q = a3 / a1 - alphaw / a1
                ' Inverse example for G: alphaw 0.4885 gives p/2 ≈ -0.3473 and q ≈ 0.0817, so hd0
                ' ≈ 0.3473 - sqrt(0.1206 - 0.0817) ≈ 0.150. This matches the forward example.
                hd0 = -p / 2 - Math.Sqrt((p / 2) ^ 2 - q)
            End If

            'Begrenzung d0 0 ... hub/d0ist
            If hd0 < 0 Then hd0 = 0
            If hd0 > hub / d0ist Then hd0 = hub / d0ist
        End If
    End Sub


    ' Name:        SM_PMAX_EN1092
    ' Funktion:    Berechnung von pmax für Serie SM 
    '              Bearbeitungsunterprogramm.
    ' Aufruf durch: SM_PMAX()
    ' Anpassung 08.12.2010
    '              Temperaturdifferenz Einfluss P266_Global_Druckabfall_Prozent_DIN_SM berücksichtigt
    '---------------------------------------------------------------------------------
    Private Sub SM_PMAX_EN1092(ByVal TW As System.Diagnostics.TextWriterTraceListener _
                             , ByVal te_GrdK As Single _
                             , ByVal class_e As Single _
                             , ByVal class_a As Single _
                             , ByVal pberechnen_bara As Single _
                             , ByVal pawirk_bara As Single _
                             , ByVal te_design_GrdC As Single _
                             , ByVal ta_design_GrdC As Single _
                             , ByVal pe_design_bara As Single _
                             , ByVal pa_design_bara As Single _
                             , ByRef iKonDin As Integer _
                             , ByRef MatcodeEinsetzbar As String _
                             , ByRef Mat_Code As String _
                             , ByRef VP_SM() As VentilPasstSM)

        ' Uses the higher of actual and design temperature and pressure on each side, and lowers
        ' the outlet working pressure by the global drop percentage. For materials 1.0460/1.4541
        ' at the inlet and 1.0619/1.4408 at the outlet, it gets the permitted pressure from
        ' ENDSBestimmen. Code 05 counts as usable only when inlet and outlet material 1 both pass;
        ' code 13 likewise needs both materials 2 to pass.
        Dim result As Integer
		Dim ergebnis As Single
        Dim meldung As String = ""
        Dim iWerkstoff As Integer
        Dim te_c, ta_c As Single
        Dim pn_e As String = ""
        Dim pn_a As String = ""
        Dim wstnr_e2_o As String = ""
        Dim wstnr_a2_o As String = ""
        Dim iImpZul1_e, iImpZul2_e As Integer
        Dim iImpZul1_a, iImpZul2_a As Integer
        Dim pmaxFaktor, dKurzzeitfaktor As Single
        Dim pmax_a2, pb As Single
        Dim pemax, pamax, pe, pa As Single
        Dim sKvs As String = ""
        Dim sKonTemp As String = ""
        Dim dT_Temp_e_GrdC As Single
        Dim dT_Temp_a_GrdC As Single


		Utility_ErrPos = "01:SM_PMAX_EN1092"
		UTILITYDebugAusgabe(TW, "----------", 1, 1, 0)
		UTILITYDebugAusgabe(TW, "Start SM_PMAX_EN1092", 1, 1, 0)
		
		
		' iKonDin leaves as 0 unless no material code passes at all.
		iKonDin = 0
		dT_Temp_e_GrdC = te_GrdK - 273.15
        ' The outlet temperature comes from the global Global_Ta_GrdK, not from a parameter, so it
        ' must be set before this call.
        dT_Temp_a_GrdC = Global_Ta_GrdK - 273.15
        'Notwendig wegen Prüfung: Ist gewählte temp zulässig????
        'Vergleich von beiden Eingabetemperaturen
        te_c = Max(dT_Temp_e_GrdC, te_design_GrdC)
        ' Example: te_GrdK 423.15 (150 °C) with a design temperature of 120 °C gives te_c =
        ' 150.00, which is then used for the inlet lookups.
        te_c = Round(te_c, 2)
        ta_c = Max(dT_Temp_a_GrdC, ta_design_GrdC)
        ta_c = Round(ta_c, 2)

        VP_SM(1).ta_grdK = Global_Ta_GrdK
        VP_SM(1).ta_grdC = ta_c
        VP_SM(1).pmax_ansi_ta_GrdC = ta_c

        pe = Max(pberechnen_bara, pe_design_bara)

        ' The working pressure is logged here before the drop factor is applied and again in
        ' pmax_din_pawirk_bara after it.
        VP_SM(1).pmax_din_pawirk_vorentspannung_bara = pawirk_bara
        VP_SM(1).pmax_din_druckabfall_prozent = Global_Druckabfall_prozent_din_SM

        Dim Durckabfallfaktor_ta_gekuehlt As Single
        Dim S_ii As Single

        ' S_ii stays zero and is passed four times to ENDSBestimmen.
        S_ii = 0
        Durckabfallfaktor_ta_gekuehlt = 1 - Global_Druckabfall_prozent_din_SM / 100
        ' Example: a 10 % drop turns pawirk 5 bara into 4.5 bara, and pa is then the larger of
        ' that and pa_design_bara.
        pawirk_bara = pawirk_bara * Durckabfallfaktor_ta_gekuehlt

        pa = Max(pawirk_bara, pa_design_bara)

        '---------------------------------------------------------------
        'Werkstoffprüfung
        '--------------------------------------------------------------

        'Ermitteln beider Druckstufen für die Eingangs und die Ausgangstemperatur
        Call SDINPNBelegen("", class_e, class_a, pn_e, pn_a)

        'Protokollierung
        VP_SM(1).pmax_din_te_GrdK = te_GrdK
        VP_SM(1).pmax_din_te_GrdC = te_c
        VP_SM(1).pmax_din_ta_GrdC = ta_c
        VP_SM(1).pmax_din_temp_e_GrdC = dT_Temp_e_GrdC
        VP_SM(1).pmax_din_temp_a_GrdC = dT_Temp_a_GrdC
        VP_SM(1).pmax_din_te_design_GrdC = te_design_GrdC
        VP_SM(1).pmax_din_ta_design_GrdC = ta_design_GrdC
        VP_SM(1).pmax_din_pe_design_bara = pe_design_bara
        VP_SM(1).pmax_din_pa_design_bara = pa_design_bara
        VP_SM(1).pmax_din_pawirk_bara = pawirk_bara
        VP_SM(1).pmax_din_pe_bara = pe
        VP_SM(1).pmax_din_pa_bara = pa

        '---------------------------------
        'Eingangseitige Werkstoffprüfung
        '---------------------------------
        Utility_ErrPos = "02:SM_PMAX_EN1092"

        'Initialisieren für Eingangswerkstoff 05 oder 13
        iImpZul1_e = 0
        iImpZul2_e = 0

		' Error flags start as True and are cleared only when the pressure check passes. The
		' temperature flags start as False and are set only when the limit check fails.
		VP_SM(1).pmax_din_fehler_e(0) = True
        VP_SM(1).pmax_din_fehler_e(1) = True
        VP_SM(1).pmax_din_iKonTemp_e(0) = False
        VP_SM(1).pmax_din_iKonTemp_e(1) = False
        VP_SM(1).pmax_din_sKonTempInfo_e(0) = ""
        VP_SM(1).pmax_din_sKonTempInfo_e(1) = ""

        ' Loop index 1 maps to array slot 0 and material code 05; index 2 maps to slot 1 and code
        ' 13.
        For iWerkstoff = 1 To 2
            'Werkstoffnummernzuordnung
            If iWerkstoff = 1 Then
                wstnr_e2_o = "1.0460"
            ElseIf iWerkstoff = 2 Then
                wstnr_e2_o = "1.4541"
            End If


            If (iWerkstoff = 1) Then
                VP_SM(1).pmax_din_EN1092_e(iWerkstoff - 1) = "1.0460 , Datenfeld aus DIN EN 1092-1:2007"
            End If
            If (iWerkstoff = 2) Then
                VP_SM(1).pmax_din_EN1092_e(iWerkstoff - 1) = "1.4541 , Datenfeld aus DIN EN 1092-1:2007"
            End If
            If (iWerkstoff = 1) Then
                VP_SM(1).pmax_din_pn_e(iWerkstoff - 1) = pn_e
            End If
            If (iWerkstoff = 2) Then
                VP_SM(1).pmax_din_pn_e(iWerkstoff - 1) = pn_e
            End If

            pmaxFaktor = 500
            meldung = ""
            ergebnis = 0
            ' pb is preset to MDEF. If the lookup leaves it unchanged, no permitted pressure was
            ' found and it is treated as 0.
            pb = MDEF

            result = ENDSBestimmen("P0100", 4, wstnr_e2_o, pb, te_c, pmaxFaktor, pn_e, sKvs, S_ii, S_ii, S_ii, S_ii, meldung, ergebnis)

            'Kein zulaessiger Druck ermittelt
            If pb = MDEF Then
                pb = 0
            End If

            ' pb is gauge pressure and the +1 makes it absolute for comparison with pe, e.g. pb 16
            ' barg gives pemax 17 bara. If ergebnis is nonzero, pemax becomes 0 and the stored
            ' gauge value is -1.
            If ergebnis = 0 Then
                pemax = pb + 1
            Else
                pemax = 0
            End If
            VP_SM(1).pmax_din_pemax_barg(iWerkstoff - 1) = pemax - 1

            UTILITYDebugAusgabe(TW, "wstnr_e                 : " & wstnr_e2_o, 2, 2, 0)
            UTILITYDebugAusgabe(TW, "pn_e                    : " & UTILITYMyFormat(pn_e, 20) & " |Druckstufe, Uebergabe an ENDSBestimmen", 3, 3, 0)
            UTILITYDebugAusgabe(TW, "te_k        [GrdK      ]: " & UTILITYMyFormat(te_GrdK, 20) & " |", 3, 3, 0)
            UTILITYDebugAusgabe(TW, "te_c        [GrdC      ]: " & UTILITYMyFormat(te_c, 20) & " |Eingabe", 3, 3, 0)
            UTILITYDebugAusgabe(TW, "pe          [bara      ]: " & UTILITYMyFormat(pe, 20) & " |Eingabe , pe <= pemax Werkstoff ist einsetzbar", 3, 3, 0)
            UTILITYDebugAusgabe(TW, "pemax       [bara      ]: " & UTILITYMyFormat(pemax, 20) & " |Zulaessiger Druck aus ENDSBestimmen (DIN EN 1092-1)", 3, 3, 0)

            ' A pressure pass clears only the error flag. A later temperature failure resets the
            ' pass marker but does not set the error flag again; it is reported through iKonTemp
            ' instead.
            If iWerkstoff = 1 And pe <= pemax Then
                iImpZul1_e = 1
                VP_SM(1).pmax_din_fehler_e((iWerkstoff - 1)) = False
            End If
            If iWerkstoff = 2 And pe <= pemax Then
                iImpZul2_e = 1
                VP_SM(1).pmax_din_fehler_e((iWerkstoff - 1)) = False
            End If

            'Sicherheitstechnische Begrenzung der Temperatur
            If iWerkstoff = 1 And (te_c < -10 Or te_c > 200) Then
                iImpZul1_e = 0
                VP_SM(1).pmax_din_iKonTemp_e((iWerkstoff - 1)) = True
                VP_SM(1).pmax_din_sKonTempInfo_e((iWerkstoff - 1)) = "Werkstoff 05 wegen Temperatur NICHT einsetzbar te_GrdC < (-10) Or te_GrdC > 200)"
            End If
            If iWerkstoff = 2 And (te_c < -200 Or te_c > 200) Then
                iImpZul2_e = 0
                VP_SM(1).pmax_din_iKonTemp_e((iWerkstoff - 1)) = True
                VP_SM(1).pmax_din_sKonTempInfo_e((iWerkstoff - 1)) = "Werkstoff 13 wegen Temperatur NICHT einsetzbar (te_GrdC < (-200) Or te_GrdC > 200)"
            End If
        Next iWerkstoff


        '---------------------------------
        'Werkstoffprüfung Ventilausgang
        '---------------------------------
        Utility_ErrPos = "03:SM_PMAX_EN1092"

        ' The outlet side repeats the inlet logic with ta_c, pn_a and pa, and also applies a
        ' short-term factor.
        iImpZul1_a = 0
        iImpZul2_a = 0

		VP_SM(1).pmax_din_fehler_a(0) = True
        VP_SM(1).pmax_din_fehler_a(1) = True
        VP_SM(1).pmax_din_iKonTemp_a(0) = False
        VP_SM(1).pmax_din_iKonTemp_a(1) = False
        VP_SM(1).pmax_din_sKonTempInfo_a(0) = ""
        VP_SM(1).pmax_din_sKonTempInfo_a(1) = ""

        For iWerkstoff = 1 To 2
            'Werkstoffnummernzuordnung
            If iWerkstoff = 1 Then
                wstnr_a2_o = "1.0619"
            ElseIf iWerkstoff = 2 Then
                wstnr_a2_o = "1.4408"
            End If

            If (iWerkstoff = 1) Then
                VP_SM(1).pmax_din_EN1092_a(iWerkstoff - 1) = "1.0619 , Datenfeld aus DIN EN 1092-1:2007"
            End If
            If (iWerkstoff = 2) Then
                VP_SM(1).pmax_din_EN1092_a(iWerkstoff - 1) = "1.4408 , Datenfeld aus DIN EN 1092-1:2007"
            End If

            If (iWerkstoff = 1) Then
                VP_SM(1).pmax_din_pn_a(iWerkstoff - 1) = pn_a
            End If
            If (iWerkstoff = 2) Then
                VP_SM(1).pmax_din_pn_a(iWerkstoff - 1) = pn_a
            End If

            pmaxFaktor = 500
            meldung = ""
            ergebnis = 0
            pb = MDEF

            result = ENDSBestimmen("P0100", 4, wstnr_a2_o, pb, ta_c, pmaxFaktor, pn_a, sKvs, S_ii, S_ii, S_ii, S_ii, meldung, ergebnis)

            'Kein zulaessiger Druck ermittelt
            If pb = MDEF Then
                pb = 0
            End If
            ' pmax_a2 keeps the unfactored permitted pressure for the log output.
            pmax_a2 = pb

            Call P0100ENKurzzeitfaktorBestimmen("P0100", wstnr_a2_o, ta_c, dKurzzeitfaktor)
			
            If ergebnis = 0 Then
                ' pamax_barg stores the plain pb, and pamax is then recomputed with the factor and
                ' used in the comparison. Example: pb 10 and factor 1.5 give pamax_barg 10, pamax
                ' 16 bara and pamax_faktor_barg 15. On failure, pamax_faktor_barg is not written.
                pamax = pb + 1
                VP_SM(1).pmax_din_pamax_barg(iWerkstoff - 1) = pamax - 1
                pamax = pb * dKurzzeitfaktor + 1
                VP_SM(1).pmax_din_pamax_faktor_barg(iWerkstoff - 1) = pamax - 1
            Else
                pamax = 0
                VP_SM(1).pmax_din_pamax_barg(iWerkstoff - 1) = pamax - 1
            End If

            ' The factor is logged whether or not the lookup succeeded.
            VP_SM(1).pmax_din_pamax_faktor(iWerkstoff - 1) = dKurzzeitfaktor

            UTILITYDebugAusgabe(TW, "wstnr_a                 : " & wstnr_a2_o, 2, 2, 0)
            UTILITYDebugAusgabe(TW, "pn_a                    : " & UTILITYMyFormat(pn_a, 20) & " |Druckstufe, Uebergabe an ENDSBestimmen", 3, 3, 0)
            UTILITYDebugAusgabe(TW, "ta_k        [GrdK      ]: " & UTILITYMyFormat(Global_Ta_GrdK, 20) & " |", 3, 3, 0)
            UTILITYDebugAusgabe(TW, "ta_c        [GrdC      ]: " & UTILITYMyFormat(ta_c, 20) & " |Berechnet in A_PA", 3, 3, 0)
            UTILITYDebugAusgabe(TW, "pa          [bara      ]: " & UTILITYMyFormat(pa, 20) & " |pa <= pamax Werkstoff ist einsetzbar", 3, 3, 0)
            UTILITYDebugAusgabe(TW, "pb          [barg      ]: " & UTILITYMyFormat(pmax_a2, 20) & " |Zulaessiger Druck aus ENDSBestimmen (DIN EN 1092-1)", 3, 3, 0)
            UTILITYDebugAusgabe(TW, "Faktor      [-         ]: " & UTILITYMyFormat(dKurzzeitfaktor, 20) & " |Kurzzeitfaktor", 3, 3, 0)
            UTILITYDebugAusgabe(TW, "pamax       [bara      ]: " & UTILITYMyFormat(pamax, 20) & " |pamax = (pb * faktor) + 1", 3, 3, 0)

            If iWerkstoff = 1 And pa <= pamax Then
                iImpZul1_a = 1
                VP_SM(1).pmax_din_fehler_a((iWerkstoff - 1)) = False
            End If
            If iWerkstoff = 2 And pa <= pamax Then
                iImpZul2_a = 1
                VP_SM(1).pmax_din_fehler_a((iWerkstoff - 1)) = False
            End If

            'Sicherheitstechnische Begrenzung der Temperatur
            If iWerkstoff = 1 And (ta_c < -10 Or ta_c > 200) Then
                iImpZul1_a = 0
                VP_SM(1).pmax_din_iKonTemp_a((iWerkstoff - 1)) = True
                VP_SM(1).pmax_din_sKonTempInfo_a((iWerkstoff - 1)) = "Werkstoff 05 wegen Temperatur NICHT einsetzbar (ta_GrdC < (-10) Or ta_GrdC > 200)"
            End If
            If iWerkstoff = 2 And (ta_c < -200 Or ta_c > 200) Then
                iImpZul2_a = 0
                VP_SM(1).pmax_din_iKonTemp_a((iWerkstoff - 1)) = True
                VP_SM(1).pmax_din_sKonTempInfo_a((iWerkstoff - 1)) = "Werkstoff 13 wegen Temperatur NICHT einsetzbar (ae_GrdC < (-200) Or ta_GrdC > 200)"
            End If

        Next iWerkstoff

        ' These slot labels match the loop order: slot 0 is 05 and slot 1 is 13.
        VP_SM(1).pmax_din_matcode(0) = "05|"
        VP_SM(1).pmax_din_matcode(1) = "13|"

        'Protokollierung
        Dim Mat_Code_e As String
        Dim Mat_Code_a As String

        Mat_Code_e = ""
        Mat_Code_a = ""

        ' Mat_Code_e holds the 05 result and Mat_Code_a the 13 result; each one needs both the
        ' inlet and the outlet check for that material to pass.
        If iImpZul1_e = 1 And iImpZul1_a = 1 Then
            Mat_Code_e = "05|"
        End If
        If iImpZul2_e = 1 And iImpZul2_a = 1 Then
            Mat_Code_a = "13|"
        End If
        MatcodeEinsetzbar = ""

        MatcodeEinsetzbar = MatcodeEinsetzbar & Mat_Code_e
        MatcodeEinsetzbar = MatcodeEinsetzbar & Mat_Code_a
        MatcodeEinsetzbar = Trim(MatcodeEinsetzbar)

        ' Strips the trailing separator, e.g. "05|13|" becomes "05|13" and "13|" becomes "13". An
        ' empty string stays empty.
        If (Right(MatcodeEinsetzbar, 1) = "|") Then
            MatcodeEinsetzbar = Mid(MatcodeEinsetzbar, 1, Len(MatcodeEinsetzbar) - 1)
        End If
        'Erste zwei Zeichen des Strings zurückgeben, da dies der aktuelle Materialcode ist
        Mat_Code = ""

        If (Trim(MatcodeEinsetzbar) <> "") Then
            ' With both codes usable, the first two characters give "05", so code 05 takes
            ' precedence over 13.
            Mat_Code = Mid(MatcodeEinsetzbar, 1, 2)
        Else
            iKonDin = 1 ' Fehler wegen pruefung nach DIN EN 1092-1 setzen
            ' pmax_din_fehler is written only on this failure path, so on success it keeps
            ' whatever value it had before.
            VP_SM(1).pmax_din_fehler = iKonDin
        End If

        UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "MatcodeEinsetzbar : " & MatcodeEinsetzbar, 2, 2, 0)

        ' Final stage marker, set once all checks have finished.
        Utility_ErrPos = "99:SM_PMAX_EN1092"
		UTILITYDebugAusgabe(TW, "Ende SM_PMAX_EN1092", 1, 1, 0)
		UTILITYDebugAusgabe(TW, "----------", 1, 1, 0)
		
    End Sub
    
End Module
