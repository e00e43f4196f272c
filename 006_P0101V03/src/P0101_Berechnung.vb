Imports System.Math
Imports P0101V03.GlobalBufferV3
Imports P0101V03.Utility
Imports P0101V03.Einheiten
Imports P0101V03.[Global]
Module P0101_Berechnung

    ''' <summary>
    ''' Berechnung eines Lastfalls ohne Diagramme (Berechnen, form1_NachPetkovic = 0): Medium und Dichte
    ''' aus der Dampftafel, Öffnungswinkel aus dem Momentengleichgewicht der Klappe (Hebel, Masse,
    ''' Sitz und Beiwert aus den Operatoren der Klappentabelle an form1_dnpos, wie P0101BerechnenVB1),
    ''' Zeta, Geschwindigkeiten und Druckverlust. Berechnungsmethode 0: allgemeine Kennlinien
    ''' (Cf und Zeta wie P0101BerechnenVB1), 1: Messdaten aus KlappenBerechnungsDaten zu DN/D0.
    ''' Ergebnisse beginnen unbelegt (3.0E+33F); ohne Dampftafelwert, Operatoren oder Messdaten meldet MDIALOG(0, 98) es.
    ''' Rückgabe 1, wenn ein Ergebnis ungültig ist (wird gemeldet), sonst 0.
    ''' </summary>
    Function P0101BerechnenVB(TW As System.Diagnostics.TextWriterTraceListener,
                              ByVal iLastfall As Integer, ByVal GewaehlteSerie As Integer, ByVal Berechnungsmethode As Integer,
                              ByVal DN As Single, ByVal D0 As Single, ByVal druckr As Single, ByVal tempr As Single, ByVal massr As Single,
                              ByRef Rho As Single, ByRef alpha As Single, ByRef vDN As Single, ByRef vD0 As Single,
                              ByRef pv As Single, ByRef zetaDN As Single, ByRef zetaD0 As Single,
                              ByRef medium_art As Integer) As Integer

        ' p is the return code. Steam table, valve data and measurement errors jump straight to
        ' ENDE; invalid results only set p and let the calculation continue.
        Dim p As Integer = 0
        Dim Typbauformen As String = ""
        Dim errornumber As Integer
        Dim IF97_xp As Double, IF97_Tzweck As Integer, IF97_t As Double, IF97_p As Double, IF97_x As Double, IF97_h As Double, IF97_xkappa As Double, IF97_xeta As Double, IF97_xroh As Double, IF97_xrohd As Double, IF97_xrohs As Double, IF97_pd As Double, IF97_ps As Double, IF97_hd As Double, IF97_hs As Double, IF97_td As Double
        Dim IF97_ts As Double, IF97_xz As Double, IF97_zs As Double, IF97_xlambda As Double, IF97_xnue As Double
        Dim IF97_WellePB As Double, IF97_dampf As Double, IF97_water As Double
        Dim IF97_Fehler As String = ""
        Dim dummy, dummy1, dummy2 As Single
        Dim DICHTE, mass1, A0, LG, U_R, DMEFF, POSWINKEL, z1, cf, tm, CFM, CFMalt, alphkorr, zetawert As Double
        Dim dZeta, dCf, dOCf, dCf10, F2 As Double
        Dim vals() As String

        ' All outputs start as 3.0E+33F, so on an early jump to ENDE they keep this marker for
        ' unfilled values.
        Rho = 3.0E+33F : alpha = 3.0E+33F : vDN = 3.0E+33F : vD0 = 3.0E+33F : pv = 3.0E+33F : zetaDN = 3.0E+33F : zetaD0 = 3.0E+33F
        ' Chr(iLastfall + 64) turns the load case number into a letter: 1 becomes "A" and 2
        ' becomes "B".
        DebugAusgabe(TW, "Start P0101BerechnenVB fuer Lastfall: " & Chr(iLastfall + 64) & " , Methode " & Berechnungsmethode & " , " & Now(), 0, 0, 0)
        Utility.Utility_ErrPos = "00:P0101BerechnenVB"

        '---- Medium und Dichte
        dummy = 1.0 : dummy1 = 0.0 : dummy2 = 0.0
        errornumber = WaDa.IF97DampfTafel(3, Utility.Utility_sdecimal, tempr, druckr, dummy, dummy1, dummy2,
                                          IF97_xp, IF97_Tzweck, IF97_t, IF97_p, IF97_x, IF97_h, IF97_xkappa, IF97_xeta, IF97_xroh, IF97_xrohd, IF97_xrohs,
                                          IF97_pd, IF97_ps, IF97_hd, IF97_hs, IF97_td, IF97_ts, IF97_xz, IF97_zs, IF97_xlambda, IF97_xnue,
                                          IF97_Fehler, IF97_WellePB, IF97_dampf, IF97_water)
        ' The IF97 Tzweck code is remapped (3 to 2, 4 to 1, 2 to 4, others unchanged). Each test
        ' reads IF97_Tzweck, not medium_art, so the mappings cannot chain into one another.
        medium_art = IF97_Tzweck
        If (IF97_Tzweck = 3) Then medium_art = 2
        If (IF97_Tzweck = 4) Then medium_art = 1
        If (IF97_Tzweck = 2) Then medium_art = 4
        ' A td of 3.0E+33F is the steam table's failure marker; IF97_Fehler then holds its text
        ' for the trace.
        If (IF97_td = 3.0E+33F) Then
            DebugAusgabe(TW, "Es ist ein Fehler in den Dampftafelroutinen aufgetreten: " & IF97_Fehler, 0, 0, -1)
            p = 1 : GoTo ENDE
        End If

        Utility.Utility_ErrPos = "01:P0101BerechnenVB"
        ' The mass flow is converted with unit codes 3 to 7 and rounded to three decimals; mass1
        ' feeds the velocities, the moment balance and pv.
        UNITRcode = UnitUmrechnen(massr, 3, 7, 1, UNITErgebnis) : mass1 = Math.Round(UNITErgebnis, 3)
        DICHTE = WaDa.rho_pT(druckr + 1, tempr)
        ' Each diameter divided by 2000 gives half the diameter scaled by 1/1000. For example, D0
        ' = 100 gives 0.05 and A0 = 0.007854.
        A0 = ((D0 / 2000) ^ 2) * PI
        Rho = DICHTE
        vDN = mass1 / (DICHTE * (((DN / 2000) ^ 2) * PI)) : vD0 = mass1 / (DICHTE * A0)
        If (UTILITYSingleErrorKontrolle(vDN) > 0) Then p = 1
        If (UTILITYSingleErrorKontrolle(vD0) > 0) Then p = 1

        '---- Operatoren der Klappe (Felder ab 26, wie P0101BerechnenVB1)
        If (GewaehlteSerie = 1) Then
            If (bau.form1_GewaehlterAnschluss803neu = "S") Then Typbauformen = Typ803bauformen0(bau.form1_dnpos)
            If (bau.form1_GewaehlterAnschluss803neu = "D") Then Typbauformen = Typ803bauformen1(bau.form1_dnpos)
            If (bau.form1_GewaehlterAnschluss803neu = "A") Then Typbauformen = Typ803bauformen2(bau.form1_dnpos)
        ElseIf (GewaehlteSerie = 4) Then
            If (bau.form1_GewaehlterAnschluss802 = "S") Then Typbauformen = Typ802bauformen0(bau.form1_dnpos)
            If (bau.form1_GewaehlterAnschluss802 = "D") Then Typbauformen = Typ802bauformen1(bau.form1_dnpos)
            If (bau.form1_GewaehlterAnschluss802 = "A") Then Typbauformen = Typ802bauformen2(bau.form1_dnpos)
        End If
        ' Decimal commas become dots before the split on "|", because Val only reads a dot as the
        ' decimal separator.
        vals = Split(Replace(Typbauformen, ",", "."), "|")
        ' The table entry must have at least 42 fields (index 41) and a non-blank field 26.
        ' Otherwise the valve has no operators for this calculation.
        If UBound(vals) < 41 OrElse Trim(vals(26)) = "" Then
            DebugAusgabe(TW, "Klappe fuer diese Berechnungsmethode NICHT vorhanden", 0, 0, -1)
            p = 1 : GoTo ENDE
        End If
        If Berechnungsmethode = 1 Then
            ' With method 1, a probe at angle 10 checks whether measurement data exist for DN/D0;
            ' a dCf of 3.0E+33F means none do.
            KlappenBerechnungsDaten(TW, CInt(DN), CInt(D0), 10, 60, dZeta, dCf, dOCf, dCf10, F2, 0)
            If dCf = 3.0E+33F Then
                DebugAusgabe(TW, "Keine Messdaten fuer DN=" & DN & " , D0=" & D0, 0, 0, -1)
                p = 1 : GoTo ENDE
            End If
        End If
        POSWINKEL = Val(vals(32))
        LG = Val(vals(33)) * 9.81 * Val(vals(34))
        ' U_R is field 36 divided by field 35; if field 35 is empty or zero, Val returns 0 and the
        ' division yields a non-finite value.
        U_R = Val(vals(36)) / Val(vals(35))
        DMEFF = Val(vals(40))

        '---- Öffnungswinkel: erster Winkel mit Cfm >= 1, zwischen den Nachbarwinkeln linear
        Utility.Utility_ErrPos = "02:P0101BerechnenVB"
        alphkorr = 60
        CFMalt = 0
        ' z1 is a Double and steps through whole angles from 3 to 60. The first angle where CFM
        ' reaches 1 ends the search.
        For z1 = 3 To 60
            If Berechnungsmethode = 1 Then
                KlappenBerechnungsDaten(TW, CInt(DN), CInt(D0), z1, 60, dZeta, dCf, dOCf, dCf10, F2, 0)
                cf = dCf
            Else
                cf = -4.49811018280225E-10 * z1 ^ 6 + 1.09463285178783E-07 * z1 ^ 5 - 9.52383575318466E-06 * z1 ^ 4 + 0.000387439070293352 * z1 ^ 3 - 0.00716284808946784 * z1 ^ 2 + 0.069686607549934 * z1 - 0.154514243181791
            End If
            ' The moment from LG follows the sine of the opening angle plus the position angle,
            ' reduced by the factor (1 - DICHTE/7850).
            tm = LG * Sin((PI / 180) * (z1 + POSWINKEL)) * (1 - DICHTE / 7850)
            CFM = tm * cf / (DMEFF * mass1 ^ 2 / DICHTE) * U_R
            If CFM >= 1.0 Then
                alphkorr = z1
                ' The crossing is interpolated linearly from the previous angle. For example,
                ' CFMalt = 0.8 at 19 and CFM = 1.2 at 20 give 19 + 0.2/0.4 = 19.5. At z1 = 3 the
                ' result is exactly 3, and if CFM never reaches 1, alphkorr stays at 60.
                If z1 > 3 Then alphkorr = z1 - 1 + (1 - CFMalt) / (CFM - CFMalt)
                Exit For
            End If
            CFMalt = CFM
        Next z1

        '---- Zeta und Druckverlust am Öffnungswinkel
        Utility.Utility_ErrPos = "03:P0101BerechnenVB"
        If Berechnungsmethode = 1 Then
            KlappenBerechnungsDaten(TW, CInt(DN), CInt(D0), alphkorr, 60, dZeta, dCf, dOCf, dCf10, F2, 0)
            zetawert = dZeta
        Else
            ' Method 0 takes zeta as the reciprocal of a sixth-degree polynomial in the
            ' interpolated angle.
            zetawert = 1 / (6.74367538062146E-10 * alphkorr ^ 6 - 1.12981231362874E-07 * alphkorr ^ 5 + 7.35632007436308E-06 * alphkorr ^ 4 - 0.000229606326276063 * alphkorr ^ 3 + 0.00369791548791541 * alphkorr ^ 2 - 0.0230299313085131 * alphkorr + 0.065412139643953)
        End If
        alpha = alphkorr
        zetaD0 = zetawert
        ' The seat zeta is referred to the nominal diameter by (DN/D0)^4. For example, DN = 100
        ' and D0 = 80 give a factor of about 2.441.
        zetaDN = zetaD0 * ((DN / D0) ^ 4)
        ' The pressure loss is zeta times (mass1/A0)^2 / (2·DICHTE), divided by 10^5; the trace
        ' below labels the result in bar.
        pv = zetawert * ((mass1 / A0) ^ 2) / (2 * DICHTE * (10 ^ 5))
        If (UTILITYSingleErrorKontrolle(alpha) > 0) Then p = 1
        If (UTILITYSingleErrorKontrolle(zetaDN) > 0) Then p = 1
        If (UTILITYSingleErrorKontrolle(pv) > 0) Then p = 1

        DebugAusgabe(TW, "alpha     [Grad      ]=" & MyFormat(alpha, 20) & " |Oeffnungswinkel", 0, 0, 0)
        DebugAusgabe(TW, "Rho       [kg/m3     ]=" & MyFormat(Rho, 20) & " |Dichte", 0, 0, 0)
        DebugAusgabe(TW, "zetaD0    [          ]=" & MyFormat(zetaD0, 20) & " |Zeta-Wert am Sitz", 0, 0, 0)
        DebugAusgabe(TW, "pv        [bar       ]=" & MyFormat(pv, 20) & " |DeltaP (Druckverlust)", 0, 0, -1)

ENDE:
        ' Every failure, whether jumped to or only flagged, shows the same MDIALOG(0, 98) message,
        ' titled with the last Utility_ErrPos.
        If p > 0 Then
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = MDIALOG(0, 98)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End If
        Utility.Utility_ErrPos = "99:P0101BerechnenVB"
        ' The function returns 1 after any failure, even though the successfully computed outputs
        ' keep their values.
        P0101BerechnenVB = p

    End Function

    ''' <summary>
    ''' Wärmedehnung und Federkonstante der Klappe zwischen den Anschlusspunkten (Berechnen, Schritt 14):
    ''' Laenge = Einbaulänge [mm] (Abmessung 2 der Serie), Temperatur = Auslegungstemperatur [°C],
    ''' Flaeche = tragender Querschnitt [mm²]. Ausdehnung [mm] = 12e-6 1/K * Laenge * (Temperatur - 20);
    ''' Federkonstante [kN/mm] = E * Flaeche / Laenge mit E = 210 kN/mm². Rückgabe 0, oder 1 wenn ein
    ''' Wert fehlt (3.0E+33) oder die Länge nicht positiv ist (Serie 2 gibt keine Abmessungen).
    ''' </summary>
    Function P0101BerechnenAusdehnung(ByVal GewaehlteSerie As Integer, ByVal Laenge As Single, ByVal Abmessung19 As Single,
                                      ByVal Temperatur As Single, ByVal Flaeche As Single,
                                      ByRef Ausdehnung As Single, ByRef Federkonstante As Single) As Integer

        Utility.Utility_ErrPos = "01:P0101BerechnenAusdehnung"
        Ausdehnung = 3.0E+33F : Federkonstante = 3.0E+33F
        ' A missing value or a non-positive length returns 1 and leaves both outputs at 3.0E+33F,
        ' which also avoids a division by zero.
        If Laenge = 3.0E+33F Or Temperatur = 3.0E+33F Or Flaeche = 3.0E+33F Or Laenge <= 0 Then Return 1
        ' For example, Laenge 300 and Temperatur 220 give 0.000012 · 300 · 200 = 0.72.
        ' Temperatures below 20 give a negative expansion.
        Ausdehnung = 0.000012 * Laenge * (Temperatur - 20)
        ' For example, Flaeche 1000 and Laenge 300 give 210 · 1000 / 300 = 700.
        Federkonstante = 210 * Flaeche / Laenge
        Return 0

    End Function

End Module
