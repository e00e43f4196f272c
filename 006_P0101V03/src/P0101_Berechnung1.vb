' Computes one load case for a flap size: it reads a pipe-separated coefficient record for the
' chosen series and connection, gets the medium state from WaDa.IF97DampfTafel and the density
' from WaDa.rho_pT, and tabulates torque, Cfm and zeta curves for 3 to 60 degrees. It then
' interpolates the angle where Cfm first reaches 1 and derives from it zeta values, velocities,
' pressure loss and the mass flow needed for 10 degrees, all returned through ByRef parameters and
' plot arrays. KlappenBerechnungsDaten works on its own, evaluating fixed per-size polynomials for
' a pair of angles. Both write to the trace listener TW, and the first stores its progress in
' Utility.Utility_ErrPos so an error dialog can name the step reached.
Imports System.Math
Imports P0101V03.GlobalBufferV3
Imports P0101V03.Utility
Imports P0101V03.Einheiten
Imports P0101V03.[Global]
Module P0101_Berechnung1
	 ''' <summary>
	 ''' Returns 0, or 1 when a result fails UTILITYSingleErrorKontrolle. dnpos indexes the
	 ''' bauformen tables. The output arrays must allow index 60, and XCfm1 must allow index
	 ''' iLastfall. massr, druckr and tempr are ByVal, so the unit conversion of massr stays local.
	 ''' </summary>
	 Function P0101BerechnenVB1(TW As System.Diagnostics.TextWriterTraceListener,               _
								ByVal iLastfall As Integer, ByVal GewaehlteSerie As Integer,    _
								ByVal dnpos As Integer, _
								ByVal DN As Single, ByVal D0 As Single, ByVal druckr As Single, ByVal tempr As Single, ByVal massr As Single, _
								ByRef Rho As Single, ByRef alpha As Single, ByRef vDN As Single, ByRef vD0 As Single, _
								ByRef pv As Single, ByRef zetaDN As Single, ByRef zetaD0 As Single, _
								ByRef medium_art As Integer, ByRef M10Grad As Single, ByRef zetaD0_prozent As Single, _
								ByRef xdia1() As Double, ByRef Ydia1() As Double, _
								ByRef xdia2() As Double, ByRef Ydia2() As Double, _
								ByRef xdia3() As Double, ByRef Ydia3() As Double, _
								ByRef xdia4() As Double, ByRef Ydia4() As Double, _
								ByRef Xdia5() As Double, ByRef Ydia5() As Double, _
								ByRef Xdia6() As Double, ByRef Ydia6() As Double, _
								ByRef Xdia7() As Double, ByRef Ydia7() As Double, _
								ByRef Xdia8() As Double, ByRef Ydia8() As Double, _
								ByRef Xdia9() As Double, ByRef Ydia9() As Double, _
								ByRef XCfm1() As Integer, _
								ByRef MitDiagramm As Integer, ByRef NachPetkovic As Integer, _
								ByRef Fehler As Integer, ByRef fehler1 As Integer) As Integer
		 'MitDiagramm--> 1=Nein 0=Ja
		 'NachPetkovic--> 1=Nein 0=Ja
		Dim p As Integer
		Dim Zeile As String = ""
		Dim ZeilenInhalt As String = ""
		Dim x As String
		Dim y As String, z As String, w As String, v As String, u As String
		Dim p1 As Integer = 0
		Dim zgcfm0 As Integer = 0
		Dim Typ803bauformen As String = ""
		Dim VALOPERATOR As String = ""
		Dim errornumber, icase1 As Integer
		Dim IF97_xp As Double, IF97_Tzweck As Integer, IF97_t As Double, IF97_p As Double, IF97_x As Double, IF97_h As Double, IF97_xkappa As Double, IF97_xeta As Double, IF97_xroh As Double, IF97_xrohd As Double, IF97_xrohs As Double, IF97_pd As Double, IF97_ps As Double, IF97_hd As Double, IF97_hs As Double, IF97_td As Double
		Dim IF97_ts As Double, IF97_xz As Double, IF97_zs As Double, IF97_xlambda As Double, IF97_xnue As Double
		Dim IF97_Fehler As String = ""

		DebugAusgabe(TW, "***************************************************************************************************** ", 0, 0, 0)
		' Chr(iLastfall + 64) prints load case 1 as "A", 2 as "B", and so on.
		DebugAusgabe(TW, "Start P0101BerechnenVB1 fuer Lastfall: " & Chr(iLastfall + 64) & " , " & Now(), 0, 0, 0)
		DebugAusgabe(TW, "***************************************************************************************************** ", 0, 0, 0)
		DebugAusgabe(TW, " ", 0, 0, 0)

		' The "nn:" markers are updated at each stage; the error dialog below puts the current
		' marker into its title.
		Utility.Utility_ErrPos = "00:P0101BerechnenVB1"

		p = 0

		' Both flags start at 0 ("Ja") on every call and are set to 1 only when data are missing
		' or a result check fails.
		MitDiagramm = 0
		NachPetkovic = 0

		' Series 1 and 4 pick a record by connection letter S, D or A. Field 26 is read
		' unconditionally below, so the chosen record must have at least 27 fields.
		If (GewaehlteSerie = 1) Then 'Serie 803 neu
			If (bau.form1_GewaehlterAnschluss803neu = "S") Then Typ803bauformen = Typ803bauformen0(dnpos)
      If (bau.form1_GewaehlterAnschluss803neu = "D") Then Typ803bauformen = Typ803bauformen1(dnpos)
      If (bau.form1_GewaehlterAnschluss803neu = "A") Then Typ803bauformen = Typ803bauformen2(dnpos)
    ElseIf (GewaehlteSerie = 4) Then 'Serie 802
      If (bau.form1_GewaehlterAnschluss802 = "S") Then Typ803bauformen = Typ802bauformen0(dnpos)
      If (bau.form1_GewaehlterAnschluss802 = "D") Then Typ803bauformen = Typ802bauformen1(dnpos)
      If (bau.form1_GewaehlterAnschluss802 = "A") Then Typ803bauformen = Typ802bauformen2(dnpos)
    End If

    Dim IF97_WellePB As Double, IF97_dampf As Double, IF97_water As Double
    Dim dummy, dummy1, dummy2 As Single
    Dim TypWerte() As String = Split(Typ803bauformen, "|")
    Dim valanzahl As Integer = UBound(TypWerte)
    Dim valbvalz As Integer = 26
    Dim z1 As Integer, VALPOSWINKEL As Integer
    Dim cfkt, tm, tf, tsum, VALDIAMETER, mass1, vgfin, VALC2D, VALDICHTEF, DICHTE, druck, temp1, GG, DM07800EFF, cfmtol, alphkorr, _
        VALMASSENSTROM, VALDRUCK, VALTEMPERATUR, VALDM07800EFF, VALSITZDICHTR, VALSITZUMFANG, RHO0, erg1, _
        zetawert, delta1, KorrekturDA214, f2, f1, f4, f3, delta, f6, f5 As Double
    Dim CFM, x1, m, alpha0, x2, t0, y1, y2 As Double

    ' A blank field 26 means no coefficient data for this size: MitDiagramm becomes 1, no outputs
    ' are written and the return value stays 0.
    If (Trim(TypWerte(valbvalz)) = "") Then
      DebugAusgabe(TW, "Klappe fuer diese Berechnungsmethode NICHT vorhanden", 0, 0, 0)
      MitDiagramm = 1
    Else
      VALOPERATOR = ""
      Dim vals() As String
      ' Fields 26 to the end are rejoined, each followed by "|", so the last element after the
      ' later split is empty.
      For p1 = valbvalz To valanzahl
        VALOPERATOR = VALOPERATOR & TypWerte(p1) & "|"
      Next p1
      NachPetkovic = 1

      Utility.Utility_ErrPos = "01:P0101BerechnenVB1"

      ' icase1 = 3 selects the steam-table case for the given temperature and pressure. Of the
      ' many outputs, only IF97_Tzweck and IF97_td are used afterwards.
      icase1 = 3 : dummy2 = 0.0 : dummy1 = 0.0

      DebugAusgabe(TW, ">>>>>Aufruf von IF97DampfTafel", 0, 0, 0)
      dummy = 1.0
      errornumber = WaDa.IF97DampfTafel(icase1, Utility.Utility_sdecimal, tempr, druckr, dummy, dummy1, dummy2, _
                                        IF97_xp, IF97_Tzweck, IF97_t, IF97_p, IF97_x, IF97_h, IF97_xkappa, IF97_xeta, IF97_xroh, IF97_xrohd, IF97_xrohs, _
                                        IF97_pd, IF97_ps, IF97_hd, IF97_hs, IF97_td, IF97_ts, IF97_xz, IF97_zs, IF97_xlambda, IF97_xnue, _
                                        IF97_Fehler, IF97_WellePB, IF97_dampf, IF97_water)
      ' The phase code is remapped 3→2, 4→1 and 2→4; other codes pass through unchanged. Each test
      ' reads IF97_Tzweck, not medium_art, so the assignments do not cascade.
      medium_art = IF97_Tzweck
      If (IF97_Tzweck = 3) Then medium_art = 2
      If (IF97_Tzweck = 4) Then medium_art = 1
      If (IF97_Tzweck = 2) Then medium_art = 4
      ' The steam table marks failure with 3.0E+33 in IF97_td. Then Fehler = 3018 and no curves
      ' are computed, but the function still returns 0.
      If (IF97_td = 3.0E+33F) Then
        Fehler = 3018
        DebugAusgabe(TW, "##########", 0, 0, 0)
        DebugAusgabe(TW, "Es ist ein Fehler in den Dampftafelroutinen aufgetreten", 0, 0, 0)
        DebugAusgabe(TW, "##########", 0, 0, 0)
      Else
        DebugAusgabe(TW, " ", 0, 0, 0)

        Utility.Utility_ErrPos = "02:P0101BerechnenVB1"

        ' Rows 0 to 60 and columns 0 to 9; only rows 3 to 60 and columns 1 to 9 are filled, so
        ' rows 0 to 2 stay zero.
        Dim dia(60, 9) As Double

        'Tm-Diagramm berechnen und einlesen
        '----------------------------------

        UNITRcode = UnitUmrechnen(massr, 3, 7, 1, UNITErgebnis) : massr = Math.Round(UNITErgebnis, 3)
        ' Val only accepts a dot as the decimal separator, so commas are replaced first.
        UTILITYStringReplace(",", ".", VALOPERATOR)
        ' The leading "|" shifts the indices so that vals(k) is record field 25 + k; for example,
        ' vals(8) is field 33 and vals(1) is field 26.
        vals = Split("|" & VALOPERATOR, "|")
        VALDIAMETER = Val(vals(8))
        ' VALC2D is fixed at 9.81 rather than read from the record.
        VALC2D = 9.81
        VALDICHTEF = Val(vals(9))
        VALMASSENSTROM = Val(vals(2))
        VALDRUCK = Val(vals(3))
        VALTEMPERATUR = Val(vals(4))
        VALSITZDICHTR = Val(vals(10))
        VALSITZUMFANG = Val(vals(11))
        VALDM07800EFF = Val(vals(16))

        ' One is added to the pressure only for the density lookup; IF97DampfTafel received druckr
        ' unchanged.
        druck = druckr + 1
        temp1 = tempr
        mass1 = massr

        VALPOSWINKEL = CInt(Val(vals(7)))
        DM07800EFF = Val(vals(15))

        DICHTE = WaDa.rho_pT(druck, temp1)

        ' GG grows with the square of the mass flow, so doubling mass1 quadruples GG and quarters
        ' every CFM value.
        GG = DM07800EFF * mass1 ^ 2 / DICHTE
        ' RHO0 and erg1 are circle areas π·d²/4, with d taken from vals(4) and from vals(3)/1000;
        ' they are used only in delta1 and delta.
        RHO0 = 3.141592645 * (VALTEMPERATUR ^ 2) / 4
        erg1 = 3.141592645 * ((VALDRUCK / 1000) ^ 2) / 4.0

        Utility.Utility_ErrPos = "03:P0101BerechnenVB1"
        ' The nine header columns match dia columns 1 to 9 in order.
        Zeile = "| Alpha [°]               | 1/Cf                    | Tm [Nm]                 | Cfm                     | Tf [Nm]                 | Tsumm [Nm]              | Zeta [-]                | ZetaMin                 | ZetaMax                 |"
        DebugAusgabe(TW, Zeile, 0, 0, 0)

        ' p1 = 0 means no row with CFM ≥ 1 has been found yet.
        p1 = 0

        For z1 = 3 To UBound(dia)

          dia(z1, 1) = z1

          ' cfkt is the reciprocal of a sixth-degree polynomial in the angle. The corrected-angle
          ' branches below use the polynomial itself instead.
          cfkt = 1 / (-4.49811018280225E-10 * z1 ^ 6 + 1.09463285178783E-07 * z1 ^ 5 - 9.52383575318466E-06 * z1 ^ 4 + 0.000387439070293352 * z1 ^ 3 - 0.00716284808946784 * z1 ^ 2 + 0.069686607549934 * z1 - 0.154514243181791)
          dia(z1, 2) = cfkt

          ' Example: with VALPOSWINKEL = 0 and z1 = 30 the sine term is 0.5, and DICHTE = 1000
          ' gives the factor 1 − 1000/7850 ≈ 0.873. At DICHTE = 7850, tm is zero.
          tm = VALDIAMETER * VALC2D * VALDICHTEF * Sin((3.141592645 / 180) * (z1 + VALPOSWINKEL)) * (1 - DICHTE / 7850)
          dia(z1, 3) = tm

          CFM = tm / (cfkt * GG) * (VALSITZUMFANG / VALSITZDICHTR)
          dia(z1, 4) = CFM

          ' Only the first crossing is recorded. If CFM ≥ 1 already at z1 = 3, zgcfm0 becomes 2, a
          ' row that stays zero and is later used as y1 = 0.
          If (CFM >= 1.0) And (p1 = 0) Then
            zgcfm0 = z1 - 1
            p1 = z1
            XCfm1(iLastfall) = p1
          End If

          ' A CFM of zero gives Infinity or NaN in Double arithmetic, not an exception.
          tf = tm / CFM
          dia(z1, 5) = tf
          tsum = tm - tf
          dia(z1, 6) = tsum

          ' The same reciprocal polynomial is evaluated again at the interpolated angle to give
          ' zetawert.
          cfmtol = 1 / (6.74367538062146E-10 * z1 ^ 6 - 1.12981231362874E-07 * z1 ^ 5 + 7.35632007436308E-06 * z1 ^ 4 - 0.000229606326276063 * z1 ^ 3 + 0.00369791548791541 * z1 ^ 2 - 0.0230299313085131 * z1 + 0.065412139643953)
          dia(z1, 7) = cfmtol

          'MODIV03 Tolleranz in der Berechnung berücksichtigen

          dia(z1, 8) = (1 - (3 + (12 * (60 - z1)) / 55) / 100) * cfmtol
          ' The band is ±(3 + 12·(60 − z1)/55) percent of cfmtol: 3 % at 60°, 15 % at 5°, about
          ' 15.44 % at 3°. Column 8 is the lower bound, column 9 the upper.
          dia(z1, 9) = (1 + (3 + (12 * (60 - z1)) / 55) / 100) * cfmtol

          'Erzeugen der Ausgabezeilen für die Debug Trace Ausgabe

          ZeilenInhalt = ""
          x = CStr(dia(z1, 1))
          y = CStr(dia(z1, 2))
          z = CStr(dia(z1, 3))
          w = CStr(dia(z1, 4))
          u = CStr(dia(z1, 5))
          v = CStr(dia(z1, 6))
          Dim A, B, C As String
          A = CStr(dia(z1, 7))
          B = CStr(dia(z1, 8))
          C = CStr(dia(z1, 9))

          ' Mid over value & Space(25) pads or truncates each value to exactly 25 characters, so
          ' the columns line up with the header.
          Zeile = Mid(x & Space(25), 1, 25)
          ZeilenInhalt = ZeilenInhalt & Zeile & "|"
          Zeile = Mid(y & Space(25), 1, 25)
          ZeilenInhalt = ZeilenInhalt & Zeile & "|"
          Zeile = Mid(z & Space(25), 1, 25)
          ZeilenInhalt = ZeilenInhalt & Zeile & "|"
          Zeile = Mid(w & Space(25), 1, 25)
          ZeilenInhalt = ZeilenInhalt & Zeile & "|"
          Zeile = Mid(u & Space(25), 1, 25)
          ZeilenInhalt = ZeilenInhalt & Zeile & "|"
          Zeile = Mid(v & Space(25), 1, 25)
          ZeilenInhalt = ZeilenInhalt & Zeile & "|"
          Zeile = Mid(A & Space(25), 1, 25)
          ZeilenInhalt = ZeilenInhalt & Zeile & "|"
          Zeile = Mid(B & Space(25), 1, 25)
          ZeilenInhalt = ZeilenInhalt & Zeile & "|"
          Zeile = Mid(C & Space(25), 1, 25)
          ZeilenInhalt = ZeilenInhalt & Zeile & "|"
          Zeile = "|" & ZeilenInhalt
          DebugAusgabe(TW, Zeile, 0, 0, 0)

        Next z1

        '----------------Durchfluss errechnen--------------------------------------------

        DebugAusgabe(TW, " ", 0, 0, -1)
        Utility.Utility_ErrPos = "05:P0101BerechnenVB1"
        ' CFM here is the value left from row 60, not a flag for whether a crossing was found. If
        ' it is below 1, the angle is fixed at 60 and x1, y1, x2, y2 stay 0, which is how they
        ' appear in the trace.
        If (CFM < 1.0) Then
          alphkorr = 60
          tm = VALDIAMETER * VALC2D * VALDICHTEF * Sin((3.141592645 / 180) * (alphkorr + VALPOSWINKEL)) * (1 - DICHTE / 7850)
          ' Here cfkt is the plain polynomial, so tm·cfkt/GG equals the loop's tm/(cfkt·GG) at the
          ' same angle.
          cfkt = (-4.49811018280225E-10 * alphkorr ^ 6 + 1.09463285178783E-07 * alphkorr ^ 5 - 9.52383575318466E-06 * alphkorr ^ 4 + 0.000387439070293352 * alphkorr ^ 3 - 0.00716284808946784 * alphkorr ^ 2 + 0.069686607549934 * alphkorr - 0.154514243181791)
          CFM = tm * cfkt / GG * (VALSITZUMFANG / VALSITZDICHTR)
          tf = tm / CFM
        Else
          ' The rows just before and at the first crossing define a straight line in (angle, CFM).
          x1 = zgcfm0 : x2 = p1 : y1 = dia(x1, 4) : y2 = dia(x2, 4)
          ' t0 averages the two intercepts and alpha0 solves m·α + t0 = 1. Example: (20, 0.9) and
          ' (21, 1.1) give m = 0.2, t0 = (2.0 − 8.2)/2 = −3.1 and α = 4.1/0.2 = 20.5.
          m = (y1 - y2) / (x1 - x2) : t0 = (y1 + y2 - m * (x1 + x2)) / 2 : alpha0 = (1 - t0) / m : alphkorr = alpha0
          tm = VALDIAMETER * VALC2D * VALDICHTEF * Sin((3.141592645 / 180) * (alphkorr + VALPOSWINKEL)) * (1 - DICHTE / 7850)
          cfkt = (-4.49811018280225E-10 * alphkorr ^ 6 + 1.09463285178783E-07 * alphkorr ^ 5 - 9.52383575318466E-06 * alphkorr ^ 4 + 0.000387439070293352 * alphkorr ^ 3 - 0.00716284808946784 * alphkorr ^ 2 + 0.069686607549934 * alphkorr - 0.154514243181791)
          CFM = tm * cfkt / GG * (VALSITZUMFANG / VALSITZDICHTR)
          tf = tm / CFM
        End If

        zetawert = 1 / (6.74367538062146E-10 * alphkorr ^ 6 - 1.12981231362874E-07 * alphkorr ^ 5 + 7.35632007436308E-06 * alphkorr ^ 4 - 0.000229606326276063 * alphkorr ^ 3 + 0.00369791548791541 * alphkorr ^ 2 - 0.0230299313085131 * alphkorr + 0.065412139643953)

        'alpha ist jetzt schon der korrekte Wert
        KorrekturDA214 = (3 + (12 * (60 - alphkorr)) / 55)

        ' KorrekturDA214, returned as zetaD0_prozent, is the same tolerance percentage at
        ' alphkorr. f1 to f6 apply it as lower and upper bounds to zetawert, delta1 and delta.
        f1 = (1 - (3 + (12 * (60 - alphkorr)) / 55) / 100) * zetawert
        f2 = (1 + (3 + (12 * (60 - alphkorr)) / 55) / 100) * zetawert
        delta1 = zetawert * ((RHO0 / erg1) ^ 2)
        f3 = (1 - (3 + (12 * (60 - alphkorr)) / 55) / 100) * delta1
        f4 = (1 + (3 + (12 * (60 - alphkorr)) / 55) / 100) * delta1
        ' Since v = m/(ρA), (m/A)²/(2ρ) equals ρv²/2, so delta is zeta times the dynamic pressure.
        ' The division by 10^5 turns Pa into bar, matching the bar label in the trace.
        delta = zetawert * ((mass1 / erg1) ^ 2) / (2 * DICHTE * (10 ^ 5))
        f5 = (1 - (3 + (12 * (60 - alphkorr)) / 55) / 100) * delta
        f6 = (1 + (3 + (12 * (60 - alphkorr)) / 55) / 100) * delta

        ' Torque at 10° plus the position angle, combined with a fixed coefficient for that
        ' opening.
        tm = VALDIAMETER * VALC2D * VALDICHTEF * Sin((3.141592645 / 180) * (10 + VALPOSWINKEL)) * (1 - DICHTE / 7850)
        cfkt = 0.12876425363186858
        ' This is the CFM formula solved for the mass flow at CFM = 1: with GG =
        ' DM07800EFF·m²/DICHTE, m = √(tm·DICHTE·cfkt·ratio/DM07800EFF). The result is therefore
        ' the flow that opens the flap to 10°. A negative radicand yields NaN.
        vgfin = (tm * DICHTE * cfkt * (VALSITZUMFANG / VALSITZDICHTR) / DM07800EFF) ^ 0.5

        Rho = DICHTE : alpha = alphkorr
        ' Each failed check sets p to 1, which later triggers the dialog and becomes the return
        ' value.
        If (UTILITYSingleErrorKontrolle(alpha) > 0) Then p = 1
        zetaD0 = zetawert : zetaD0_prozent = KorrekturDA214
        ' Zeta scales with the fourth power of the diameter ratio; DN = 200 and D0 = 100 give
        ' 16·zetaD0.
        zetaDN = zetaD0 * ((DN / D0) ^ 4)
        If (UTILITYSingleErrorKontrolle(zetaDN) > 0) Then p = 1
        ' Diameters are in mm, and /2000 gives the radius in m; DN = 100 gives an area of about
        ' 0.007854 m². Dividing by DICHTE turns mass flow into volume flow.
        vDN = mass1 / (DICHTE * (((DN / 2000) ^ 2) * PI)) : vD0 = mass1 / (DICHTE * (((D0 / 2000) ^ 2) * PI))
        If (UTILITYSingleErrorKontrolle(vDN) > 0) Then p = 1
        If (UTILITYSingleErrorKontrolle(vD0) > 0) Then p = 1
        pv = delta : M10Grad = vgfin

        ' In the fixed-60° branch these values are still 0.
        DebugAusgabe(TW, "Letzte Zeile wo der Cfm-wert <  1 ist x1=" & x1 & " , y1=" & y1, 0, 0, 0)
        DebugAusgabe(TW, "Erste  Zeile wo der Cfm-wert >= 1 ist x2=" & x2 & " , y2=" & y2, 0, 0, 0)
        DebugAusgabe(TW, " ", 0, 0, 0)
        DebugAusgabe(TW, "alpha     [Grad      ]=" & MyFormat(alpha, 20) & " |Oeffnungswinkel", 0, 0, 0)
        DebugAusgabe(TW, "Rho       [kg/m3     ]=" & MyFormat(Rho, 20) & " |Dichte", 0, 0, 0)
        DebugAusgabe(TW, "dTf       [Nm        ]=" & MyFormat(tf, 20) & " |", 0, 0, 0)

        DebugAusgabe(TW, "zetaD0    [          ]=" & MyFormat(zetaD0, 20) & " |Zeta-Wert am Sitz", 0, 0, 0)
        DebugAusgabe(TW, "zetaD0_%  [%         ]=" & MyFormat(zetaD0_prozent, 20) & " |Abweichung +/- %", 0, 0, 0)
        DebugAusgabe(TW, "zetaDN    [          ]=" & MyFormat(zetaDN, 20) & " |Zeta-Wert am Eintritt", 0, 0, 0)
        DebugAusgabe(TW, "vDN       [m/s       ]=" & MyFormat(vDN, 20) & " |Geschwindigkeit am Eintritt", 0, 0, 0)
        DebugAusgabe(TW, "vD0       [m/s       ]=" & MyFormat(vD0, 20) & " |Geschwindigkeit am Sitz    ", 0, 0, 0)
        DebugAusgabe(TW, "pv        [bar       ]=" & MyFormat(pv, 20) & " |DeltaP (Druckverlust)", 0, 0, 0)
        DebugAusgabe(TW, "dMassFlow [kg/s      ]=" & MyFormat(M10Grad, 20) & " |erf. Durchsatz für 10° Öffnung", 0, 0, 0)

        Utility.Utility_ErrPos = "04:P0101BerechnenVB1"

        ' Rows 4 to 60 are copied into the plot arrays; row 3 is computed and traced but not
        ' copied, and xdia1/Ydia1 are not written here.
        For z1 = 4 To UBound(dia)
          xdia2(z1) = dia(z1, 1) : Ydia2(z1) = dia(z1, 2) : xdia3(z1) = dia(z1, 1) : Ydia3(z1) = dia(z1, 3) : xdia4(z1) = dia(z1, 1) : Ydia4(z1) = dia(z1, 4) : Xdia5(z1) = dia(z1, 1) : Ydia5(z1) = dia(z1, 5) : Xdia6(z1) = dia(z1, 1) : Ydia6(z1) = dia(z1, 6) : Xdia7(z1) = dia(z1, 1) : Ydia7(z1) = dia(z1, 7) : Xdia8(z1) = dia(z1, 1) : Ydia8(z1) = dia(z1, 8) : Xdia9(z1) = dia(z1, 1) : Ydia9(z1) = dia(z1, 9)
        Next

        ' A failed check shows a critical message box and suppresses the diagram through
        ' MitDiagramm = 1.
        If p > 0 Then
          Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
          Utility_Meldung = MDIALOG(0, 98)
          Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, _
            Utility_Titel)
          MitDiagramm = 1
        End If
      End If
    End If

    DebugAusgabe(TW, " ", 0, 0, 0)
    DebugAusgabe(TW, "**************************************************************************************************** ", 0, 0, 0)
    DebugAusgabe(TW, "Ende P0101BerechnenVB1 fuer Lastfall: " & Chr(iLastfall + 64) & " , " & Now(), 0, 0, 0)
    DebugAusgabe(TW, "**************************************************************************************************** ", 0, 0, 0)
    DebugAusgabe(TW, " ", 0, 0, -1)
    Utility.Utility_ErrPos = "99:P0101BerechnenVB"
    DebugAusgabe(TW, " ", 0, 0, 0)
    ' An error while flushing the trace is ignored, so the result is still returned.
    Try
      TW.Flush()
    Catch
    End Try
    P0101BerechnenVB1 = p

  End Function
  ''' <summary>
  ''' For the listed size pairs, evaluates fitted polynomials: dCf and dOCf are one polynomial at
  ''' dangle and dOangle, dZeta and F2 are the reciprocal of another polynomial at the same two
  ''' angles, and dCf10 is a fixed value.
  ''' </summary>
  Sub KlappenBerechnungsDaten(ByVal TW As System.Diagnostics.TextWriterTraceListener, ByVal KonDN As Integer, ByVal KonDN1 As Integer, ByVal dangle As Double, ByVal dOangle As Double, _
                                ByRef dZeta As Double, ByRef dCf As Double, ByRef dOCf As Double, ByRef dCf10 As Double, ByRef F2 As Double, ByVal Fehler1 As Integer)

    Dim MomentTyp As String = "-/-"
    ' Fehler1 is ByVal, so this value stays local. Callers recognise an unmatched pair by the
    ' 3.0E+33 outputs.
    Fehler1 = 1
    ' Every output starts at 3.0E+33 and keeps it unless one of the size pairs below matches.
    dZeta = 3.0E+33F : dCf = 3.0E+33F : dOCf = 3.0E+33F : dCf10 = 3.0E+33F : F2 = 3.0E+33F
    ' Only the exact pairs 250/200, 400/350, 450/425, 570/570, 600/500, 750/670 and 800/700 are
    ' handled; any other combination keeps the preset values.
    If (KonDN = 250 And KonDN1 = 200) Then
      MomentTyp = "803"
      Fehler1 = 0
      ' This pair uses fifth-degree polynomials; most other pairs use sixth-degree ones.
      dCf = (2.81723013094036E-08 * dangle ^ 5 - 0.00000365198320269244 * dangle ^ 4 + 0.000173579257081645 * dangle ^ 3 - 0.00340370289356537 * dangle ^ 2 + 0.0405909238720157 * dangle - 0.0905326586858147)
      dOCf = (2.81723013094036E-08 * dOangle ^ 5 - 0.00000365198320269244 * dOangle ^ 4 + 0.000173579257081645 * dOangle ^ 3 - 0.00340370289356537 * dOangle ^ 2 + 0.0405909238720157 * dOangle - 0.0905326586858147)
      dCf10 = 0.11488294586346617
      dZeta = 1.0 / (1.06467866032743E-08 * dangle ^ 5 - 0.00000129935913200913 * dangle ^ 4 + 0.0000600266309498886 * dangle ^ 3 - 0.00105492796918848 * dangle ^ 2 + 0.0139915196744846 * dangle - 0.0271911411787507)
      F2 = 1.0 / (1.06467866032743E-08 * dOangle ^ 5 - 0.00000129935913200913 * dOangle ^ 4 + 0.0000600266309498886 * dOangle ^ 3 - 0.00105492796918848 * dOangle ^ 2 + 0.0139915196744846 * dOangle - 0.0271911411787507)
    ElseIf (KonDN = 400 And KonDN1 = 350) Then
      MomentTyp = "803"
      Fehler1 = 0
      dCf = (0.000000000543414133542764 * dangle ^ 6 - 0.0000000743221363668593 * dangle ^ 5 + 0.00000367162570515071 * dangle ^ 4 - 0.0000755038208892376 * dangle ^ 3 + 0.000704046381074567 * dangle ^ 2 + 0.0124310007449236 * dangle - 0.0261013063552182)
      dOCf = (0.000000000543414133542764 * dOangle ^ 6 - 0.0000000743221363668593 * dOangle ^ 5 + 0.00000367162570515071 * dOangle ^ 4 - 0.0000755038208892376 * dOangle ^ 3 + 0.000704046381074567 * dOangle ^ 2 + 0.0124310007449236 * dOangle - 0.0261013063552182)
      dCf10 = 0.12293697586060082
      dZeta = 1.0 / (1.5455284057761E-10 * dangle ^ 6 - 0.0000000153264067269717 * dangle ^ 5 + 3.09942367088107E-07 * dangle ^ 4 + 0.0000138957038267459 * dangle ^ 3 - 0.000471383084805239 * dangle ^ 2 + 0.0126824614490521 * dangle - 0.0319216550492516)
      F2 = 1.0 / (1.5455284057761E-10 * dOangle ^ 6 - 0.0000000153264067269717 * dOangle ^ 5 + 3.09942367088107E-07 * dOangle ^ 4 + 0.0000138957038267459 * dOangle ^ 3 - 0.000471383084805239 * dOangle ^ 2 + 0.0126824614490521 * dOangle - 0.0319216550492516)
    ElseIf (KonDN = 450 And KonDN1 = 425) Then
      MomentTyp = "803"
      Fehler1 = 0
      dCf = (0.00000000174746807042587 * dangle ^ 6 - 0.000000287827209987987 * dangle ^ 5 + 0.0000179792131157209 * dangle ^ 4 - 0.000525541524465274 * dangle ^ 3 + 0.00752130540150054 * dangle ^ 2 - 0.0384482665790124 * dangle + 0.0843431360344915)
      dOCf = (0.00000000174746807042587 * dOangle ^ 6 - 0.000000287827209987987 * dOangle ^ 5 + 0.0000179792131157209 * dOangle ^ 4 - 0.000525541524465274 * dOangle ^ 3 + 0.00752130540150054 * dOangle ^ 2 - 0.0384482665790124 * dOangle + 0.0843431360344915)
      dCf10 = 0.07920636415798366
      dZeta = 1.0 / (0.00000000328490612068835 * dangle ^ 5 - 0.000000511587641564493 * dangle ^ 4 + 0.0000336094971581425 * dangle ^ 3 - 0.000805014181090052 * dangle ^ 2 + 0.0124193577972505 * dangle - 0.0305454167611807)
      F2 = 1.0 / (0.00000000328490612068835 * dOangle ^ 5 - 0.000000511587641564493 * dOangle ^ 4 + 0.0000336094971581425 * dOangle ^ 3 - 0.000805014181090052 * dOangle ^ 2 + 0.0124193577972505 * dOangle - 0.0305454167611807)
    ElseIf (KonDN = 570 And KonDN1 = 570) Then
      ' The "802" or "803" label only appears in the trace output.
      MomentTyp = "802"
      Fehler1 = 0
      dCf = (-1.4992153455E-10 * dangle ^ 6 + 0.00000004437206265406 * dangle ^ 5 - 0.00000418218529389609 * dangle ^ 4 + 0.000177831709452497 * dangle ^ 3 - 0.00337791481533507 * dangle ^ 2 + 0.0333840207112993 * dangle - 0.0738102785392847)
      dOCf = (-1.4992153455E-10 * dOangle ^ 6 + 0.00000004437206265406 * dOangle ^ 5 - 0.00000418218529389609 * dOangle ^ 4 + 0.000177831709452497 * dOangle ^ 3 - 0.00337791481533507 * dOangle ^ 2 + 0.0333840207112993 * dOangle - 0.0738102785392847)
      dCf10 = 0.06253558828459342
      dZeta = 1.0 / (0.0000000003306121390400 * dangle ^ 6 - 0.00000005147253978084 * dangle ^ 5 + 0.00000308378822967819 * dangle ^ 4 - 0.0000835303521183310 * dangle ^ 3 + 0.00116514859329935 * dangle ^ 2 - 0.00425394765139146 * dangle + 0.0103180769387534)
      F2 = 1.0 / (0.0000000003306121390400 * dOangle ^ 6 - 0.00000005147253978084 * dOangle ^ 5 + 0.00000308378822967819 * dOangle ^ 4 - 0.0000835303521183310 * dOangle ^ 3 + 0.00116514859329935 * dOangle ^ 2 - 0.00425394765139146 * dOangle + 0.0103180769387534)
    ElseIf (KonDN = 600 And KonDN1 = 500) Then
      MomentTyp = "803"
      Fehler1 = 0
      dCf = (0.000000000807677937809319 * dangle ^ 6 - 0.000000128549440246104 * dangle ^ 5 + 0.00000768141102944064 * dangle ^ 4 - 0.000209455697054438 * dangle ^ 3 + 0.00290100250594555 * dangle ^ 2 - 0.00999771262741256 * dangle + 0.0265846623026259)
      dOCf = (0.000000000807677937809319 * dOangle ^ 6 - 0.000000128549440246104 * dOangle ^ 5 + 0.00000768141102944064 * dOangle ^ 4 - 0.000209455697054438 * dOangle ^ 3 + 0.00290100250594555 * dOangle ^ 2 - 0.00999771262741256 * dOangle + 0.0265846623026259)
      dCf10 = 0.07201893377622262
      dZeta = 1.0 / (0.000000000528388826026842 * dangle ^ 6 - 0.000000085983750267035 * dangle ^ 5 + 0.00000537811338259541 * dangle ^ 4 - 0.000157970673260761 * dangle ^ 3 + 0.00238012293879844 * dangle ^ 2 - 0.0122020279891163 * dangle + 0.0316793123281961)
      F2 = 1.0 / (0.000000000528388826026842 * dOangle ^ 6 - 0.000000085983750267035 * dOangle ^ 5 + 0.00000537811338259541 * dOangle ^ 4 - 0.000157970673260761 * dOangle ^ 3 + 0.00238012293879844 * dOangle ^ 2 - 0.0122020279891163 * dOangle + 0.0316793123281961)

    ElseIf (KonDN = 750 And KonDN1 = 670) Then
      MomentTyp = "802"
      Fehler1 = 0
      dCf = (0.00000000106096040698549 * dangle ^ 6 - 0.000000169247817374211 * dangle ^ 5 + 0.0000103140363390899 * dangle ^ 4 - 0.000299124501623098 * dangle ^ 3 + 0.00450440735968926 * dangle ^ 2 - 0.0249985540096707 * dangle + 0.0767770973327206)
      dOCf = (0.00000000106096040698549 * dOangle ^ 6 - 0.000000169247817374211 * dOangle ^ 5 + 0.0000103140363390899 * dOangle ^ 4 - 0.000299124501623098 * dOangle ^ 3 + 0.00450440735968926 * dOangle ^ 2 - 0.0249985540096707 * dOangle + 0.0767770973327206)
      dCf10 = 0.06538433364230499
      dZeta = 1.0 / (0.000000000412569171405789 * dangle ^ 6 - 0.0000000596746642452542 * dangle ^ 5 + 0.00000319611707982487 * dangle ^ 4 - 0.0000745326348062921 * dangle ^ 3 + 0.000862836197253057 * dangle ^ 2 - 0.000624388562679963 * dangle + 0.00454076484523979)
      F2 = 1.0 / (0.000000000412569171405789 * dOangle ^ 6 - 0.0000000596746642452542 * dOangle ^ 5 + 0.00000319611707982487 * dOangle ^ 4 - 0.0000745326348062921 * dOangle ^ 3 + 0.000862836197253057 * dOangle ^ 2 - 0.000624388562679963 * dOangle + 0.00454076484523979)
    ElseIf (KonDN = 800 And KonDN1 = 700) Then
      MomentTyp = "803"
      Fehler1 = 0
      dCf = (0.0000000140919177635246 * dangle ^ 5 - 0.00000188511044544798 * dangle ^ 4 + 0.0000940953042603551 * dangle ^ 3 - 0.00177650796049253 * dangle ^ 2 + 0.0214043326992915 * dangle - 0.0342394074714249)
      dOCf = (0.0000000140919177635246 * dOangle ^ 5 - 0.00000188511044544798 * dOangle ^ 4 + 0.0000940953042603551 * dOangle ^ 3 - 0.00177650796049253 * dOangle ^ 2 + 0.0214043326992915 * dOangle - 0.0342394074714249)
      dCf10 = 0.07880651505446487
      dZeta = 1.0 / (1.2006472482651E-08 * dangle ^ 5 - 0.00000153973595479973 * dangle ^ 4 + 0.0000754485925558102 * dangle ^ 3 - 0.00147864542436638 * dangle ^ 2 + 0.0164060130949699 * dangle - 0.0348520873305613)
      F2 = 1.0 / (1.2006472482651E-08 * dOangle ^ 5 - 0.00000153973595479973 * dOangle ^ 4 + 0.0000754485925558102 * dOangle ^ 3 - 0.00147864542436638 * dOangle ^ 2 + 0.0164060130949699 * dOangle - 0.0348520873305613)
    End If

    Dim StandardMomente As String = ""
    ' The setting defaults to "FALSE". Trim and UCase make the comparison ignore case and
    ' surrounding spaces, so the trace block is written only for a stored value of true.
    Call UTILITYLeseVBREG("", "P0101", "KlappenBerechnungsDaten", "FALSE", StandardMomente)
    StandardMomente = Trim(UCase(StandardMomente))
    If (StandardMomente = "TRUE") Then
      DebugAusgabe(TW, "************************************************************************************************* ", 0, 0, 0)
      DebugAusgabe(TW, "Spezielle Berechnungswerte fuer DN=" & KonDN & " , DN1=" & KonDN1, 0, 0, 0)
      DebugAusgabe(TW, "KlappenTyp :" & MomentTyp, 1, 1, 0)
      DebugAusgabe(TW, "dCf        :" & dCf, 1, 1, 0)
      DebugAusgabe(TW, "dOC        :" & dOCf, 1, 1, 0)
      DebugAusgabe(TW, "dCf10      :" & dCf10, 1, 1, 0)
      DebugAusgabe(TW, "dZeta      :" & dZeta, 1, 1, 0)
      DebugAusgabe(TW, "F2         :" & F2, 1, 1, 0)
      DebugAusgabe(TW, "************************************************************************************************* ", 0, 0, 0)
    End If
  End Sub

End Module
