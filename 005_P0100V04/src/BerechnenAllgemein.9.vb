' Collects numeric helpers for a steam and water calculation: a two-point interpolation with
' linear, square-root and base-10 logarithmic modes, a correction factor ksh read from the tables
' KSH_Feld and KSH_Temp, a vapour fraction from an enthalpy balance, the isentropic exponent, and
' cp. A_DAMPFANTEIL drives several IADAMTAF calls, and IADAMTAF, IAISEX and IACP call the WaDa
' steam table routines, with results handed back through ByRef arguments and failures reported as
' numeric codes in fehler (3011, 3012, 3018). The routines share module-level state:
' Utility_ErrPos is set to "01:<name>" on entry and "99:<name>" on the exit path, trace lines go
' through UTILITYDebugAusgabe to the listener TW, and Utility_myWriter is flushed at the end of
' several routines. A_KSH and A_DAMPFANTEIL take te in kelvin and subtract 273.15 before comparing
' or looking up in degrees Celsius.
Imports ADLabelEx

Partial Module BerechnenAllgemein


    ''' <summary>
    ''' Computes the fraction if1 = (xf - x2) / (x1 - x2), which is 1 at x1 and 0 at x2, and moves
    ''' from y2 toward y1 by it. The mode is |iart|: up to 1 blends linearly, 2 blends the square
    ''' roots and squares the result, anything else blends base-10 logarithms and raises 10 to the
    ''' result. A negative iart clamps the fraction to 0..1; otherwise an xf outside x1..x2
    ''' extrapolates. All parameters are Object, so the arithmetic is late bound and the result is
    ''' returned as Object.
    ''' </summary>
    Public Function Interpolation(ByVal x1 As Object, ByVal x2 As Object, ByVal xf As Object, ByVal y1 As Object, ByVal y2 As Object, ByVal iart As Object) As Object
        ' 28.03.2013
        ' Interpolationsfunktion default linear
        ' |iart| <= 1 = linear
        ' |iart| = 2  = ueber die Wurzel
        ' sonst       = log
        ' iart < 0    = Faktor auf 0..1 begrenzt

        Dim i1 As Integer
        Dim if1 As Single
        Dim logx1 As Single


        ' Equal x values would divide by zero below, so the midpoint of y1 and y2 is returned
        ' instead, whatever iart says; for example y1 = 4 and y2 = 8 give 6.
        If x1 = x2 Then
            Interpolation = 0.5 * (y1 + y2)
            Exit Function
        End If

        ' The Integer target rounds a fractional iart, so the mode is chosen on the rounded
        ' magnitude while the clamp test below uses the sign of iart itself.
        i1 = System.Math.Abs(iart)
        ' Worked case: x1 = 10, x2 = 0, xf = 2.5 gives if1 = 2.5 / 10 = 0.25. The fraction is
        ' stored as Single, so it carries only single precision into every mode.
        if1 = (xf - x2) / (x1 - x2)
        ' With the values above but xf = 12, if1 would be 1.2; iart = -1 cuts it to 1 and returns
        ' y1 exactly, while iart = 1 keeps 1.2 and extrapolates past y1.
        If iart < 0 Then
            If if1 > 1 Then if1 = 1
            If if1 < 0 Then if1 = 0
        End If

        Select Case i1
            Case Is <= 1
                ' Linear: with y1 = 100, y2 = 1 and if1 = 0.25 the result is 1 + 99 * 0.25 =
                ' 25.75.
                Interpolation = y2 + (y1 - y2) * if1
            Case 2
                ' Square-root mode, reusing logx1 for the root of y2: sqrt(1) = 1 and sqrt(100) =
                ' 10, so 1 + 9 * 0.25 = 3.25, squared 10.5625. Math.Sqrt returns NaN for a
                ' negative y, and that NaN becomes the result.
                logx1 = System.Math.Sqrt(CDbl(y2))
                Interpolation = System.Math.Pow(logx1 + (System.Math.Sqrt(CDbl(y1)) - logx1) * if1, 2)
            Case Else
                ' Logarithmic mode: log10(1) = 0 and log10(100) = 2, so 0 + 2 * 0.25 = 0.5 and 10
                ' ^ 0.5 is about 3.162. Math.Log gives NaN for a negative argument and negative
                ' infinity for zero, so both y values need to be positive here.
                logx1 = System.Math.Log(CDbl(y2)) / System.Math.Log(10)
                Interpolation = System.Math.Pow(10, logx1 + (System.Math.Log(CDbl(y1)) / System.Math.Log(10) - logx1) * if1)
        End Select

    End Function

    ''' <summary>
    ''' Reads ksh by bilinear interpolation: pressure pe (bar abs) selects the bracketing rows i - 1
    ''' and i of KSH_Feld, temperature te (kelvin, converted to degrees Celsius) selects the
    ''' bracketing entries j - 1 and j of KSH_Temp. Column 1 of KSH_Feld holds pressures, column 2 a
    ''' temperature used as the saturation temperature, and column k + 2 holds the ksh value
    ''' belonging to KSH_Temp(k). Saturated steam, water with flashing, and temperatures at or below
    ''' 190 degrees Celsius return ksh = 1. te is ByRef and is rewritten for saturated steam.
    ''' </summary>
    Public Sub A_KSH(ByVal TW As TextWriterTraceListener,
                       ByVal pe As Single,
                       ByRef ksh As Single,
                       ByVal medium_art As Single,
                       ByRef te As Single,
                       ByRef fehler As Integer)

        'Datum:     08.11.2011
        'Function:  Bestimmt KSH ueber die Diagramme
        'Versionsinformationen
        'V0001      Version vom 01.02.2012


        Dim i, j As Single

        ' Utility_ErrPos reads "01:A_KSH" while the routine runs and becomes "99:A_KSH" only when
        ' the Monster label is reached, which every exit path does.
        Utility_ErrPos = "01:A_KSH"

        ' These defaults mean every early exit below, including the 3011 and 3012 errors, returns
        ' ksh = 1.
        fehler = 0
        ksh = 1

        UTILITYDebugAusgabe(TW, "Subroutine A_KSH", 3, 3, 0)
        ' Only codes 1, 2, 3, 4 and 6 are logged; the result depends on the code only for 2 and 6,
        ' which skip the diagram lookup below.
        If medium_art = 1 Then UTILITYDebugAusgabe(TW, "Medium                    : Gas", 4, 4, 0)
        If medium_art = 2 Then UTILITYDebugAusgabe(TW, "Medium                    : Sattdampf", 4, 4, 0)
        If medium_art = 3 Then UTILITYDebugAusgabe(TW, "Medium                    : Ueberhitzter Dampf", 4, 4, 0)
        If medium_art = 4 Then UTILITYDebugAusgabe(TW, "Medium                    : Fluessigkeit (nicht fuer ausdampfende Medien)", 4, 4, 0)
        If medium_art = 6 Then UTILITYDebugAusgabe(TW, "Medium                    : Wasser (mit Ausdampfung)", 4, 4, 0)

        UTILITYDebugAusgabe(TW, "pe             [bar abs]  : " & UTILITYMyFormat(pe, 20) & " |" & DruckInfoText_PE, 4, 4, 0)
        UTILITYDebugAusgabe(TW, "te             [GrdK   ]  : " & UTILITYMyFormat(te, 20) & " |", 4, 4, 0)

        'Untergrenze festhalten
        Dim X_Mittel_X As Single = pe
        ' Pressures below 1.2 bar are looked up as 1.2, so pe = 0.8 uses 1.2; pe itself stays
        ' unchanged and is what the trace above shows.
        If X_Mittel_X < 1.2 Then X_Mittel_X = 1.2


        'Parametercheck
        Dim trigger As Integer = 0
        If X_Mittel_X < 1.2 Then trigger = -1
        ' Above 220 bar or above 650 degrees Celsius the diagrams are left: ksh stays 1 and fehler
        ' is 3011.
        If X_Mittel_X > 220 Then trigger = -1
        ' Truncating to two decimals gives slack at the limit: te = 923.157 K is 650.007 degrees
        ' Celsius, becomes 65000 / 100 = 650.00, and so passes.
        If Int((te - 273.15) * 100) / 100 > 650 Then trigger = -1
        If trigger = -1 Then
            ksh = 1
            fehler = 3011
            UTILITYDebugAusgabe(TW, "KSH            [-      ]  : " & UTILITYMyFormat(ksh, 20) & " |Diagrammgrenzen ueber- oder unterschritten", 4, 4, 0)
            GoTo Monster
        End If

        'Index I bestimmen
        If X_Mittel_X = KSH_Feld(1, 1) Then
            i = 2
        Else
            i = 2
            Do While X_Mittel_X > KSH_Feld(i, 1)
                i = i + 1
            Loop
        End If

        ' Linear interpolation of column 2 in pressure: with rows (10, 180) and (20, 212) and
        ' X_Mittel_X = 15 the fraction is 0.5 and Temp_TSatt = 196, in degrees Celsius since it is
        ' compared with te - 273.15 below.
        Dim Temp_TSatt As Single

        'Dampftemperatur berechnen
        Temp_TSatt = ((((X_Mittel_X - KSH_Feld(i - 1, 1)) / (KSH_Feld(i, 1) - KSH_Feld(i - 1, 1))) * (KSH_Feld(i, 2) - KSH_Feld(i - 1, 2))) + KSH_Feld(i - 1, 2))


        ' Saturated steam (2) and water with flashing (6) skip the diagram and keep ksh = 1; for
        ' saturated steam the caller's te is replaced by the interpolated saturation temperature
        ' in kelvin, so 196 becomes 469.15.
        If (medium_art = 2) Or (medium_art = 6) Then
            ksh = 1
            If medium_art = 2 Then te = Temp_TSatt + 273.15

            UTILITYDebugAusgabe(TW, "KSH            [-      ]  : " & UTILITYMyFormat(ksh, 20) & " |If medium_art = 2=sattdampf Or medium_art = 6=wasser (mit ausdampfung) Then ksh = 1", 4, 4, 0)
            UTILITYDebugAusgabe(TW, "te             [GrdK   ]  : " & UTILITYMyFormat(te, 20) & " |te = t_satt + 273.15", 4, 4, 0)

            GoTo Monster
        End If

        'Fehler
        If te - 273.15 < Temp_TSatt - 3 Then
            ' A temperature more than 3 K below the interpolated saturation temperature is
            ' rejected with fehler 3012 and ksh = 1; down to 3 K below it the lookup still
            ' proceeds.
            fehler = 3012
            GoTo Monster
        End If

        'Ausnahme
        If (te - 273.15) <= 190 Then
            ' At or below 190 degrees Celsius ksh is 1 without any table lookup in temperature.
            ksh = 1
            UTILITYDebugAusgabe(TW, "KSH            [-      ]  : " & UTILITYMyFormat(ksh, 20) & " |If (te - 273.15) <= 190 Then ksh = 1", 4, 4, 0)
            GoTo Monster
        End If

        'Index J bestimmen
        If te - 273.15 = KSH_Temp(1) Then
            j = 2
        Else
            j = 2
            ' Same bracketing search over KSH_Temp with the temperature truncated to two decimals;
            ' an entry at or above that temperature has to exist, and temperatures up to 650
            ' degrees Celsius get past the range check above.
            Do While Int((te - 273.15) * 100) / 100 > KSH_Temp(j)
                j = j + 1
            Loop
        End If


        Dim Temp_x_y1 As Single
        Dim Temp_x_y2 As Single


        ' Interpolates in pressure within two ksh columns: column j + 1 belongs to KSH_Temp(j - 1)
        ' and column j + 2 to KSH_Temp(j), so Temp_x_y1 and Temp_x_y2 are ksh at the lower and
        ' upper bracket temperature for the actual pressure.
        Temp_x_y1 = (((X_Mittel_X - KSH_Feld(i - 1, 1)) / (KSH_Feld(i, 1) - KSH_Feld(i - 1, 1))) * (KSH_Feld(i, j + 1) - KSH_Feld(i - 1, j + 1))) + KSH_Feld(i - 1, j + 1)
        Temp_x_y2 = (((X_Mittel_X - KSH_Feld(i - 1, 1)) / (KSH_Feld(i, 1) - KSH_Feld(i - 1, 1))) * (KSH_Feld(i, j + 2) - KSH_Feld(i - 1, j + 2))) + KSH_Feld(i - 1, j + 2)

        ' Second step of the bilinear interpolation, in temperature with the untruncated te:
        ' brackets 300 and 350, te - 273.15 = 320, Temp_x_y1 = 0.9 and Temp_x_y2 = 0.8 give a
        ' fraction of 0.4 and ksh = 0.9 + 0.4 * (0.8 - 0.9) = 0.86.
        ksh = ((((te - 273.15) - KSH_Temp(j - 1)) / (KSH_Temp(j) - KSH_Temp(j - 1))) * (Temp_x_y2 - Temp_x_y1)) + Temp_x_y1

        UTILITYDebugAusgabe(TW, "KSH            [-      ]  : " & UTILITYMyFormat(ksh, 20) & " |ksh = ...Formel...", 4, 4, 0)

' Common exit for every path, so Utility_ErrPos reaches its "99" value on each return.
Monster:

        Utility_ErrPos = "99:A_KSH"
    End Sub
    ''' <summary>
    ''' Computes the vapour fraction by an enthalpy balance: the enthalpy at pe and te is set
    ''' against the liquid and vapour enthalpies at a lower pressure, dampfanteil = (h - hf) / (hg -
    ''' hf), clamped to 0..1. Mode 1 uses pr = 1 as that pressure; mode 2 uses the larger of pa and
    ''' a pressure derived from pv and isex. All lookups go through IADAMTAF; any other
    ''' rechen_art_ad leaves dampfanteil and pv unchanged with fehler = 0.
    ''' </summary>
    Public Sub A_DAMPFANTEIL(ByVal TW As TextWriterTraceListener,
                       ByVal rechen_art_ad As Single,
                                   ByVal pe As Single,
                                   ByVal pa As Single,
                                   ByVal te As Single,
                                   ByVal isex As Single,
                                   ByRef dampfanteil As Single,
                                   ByRef pv As Single,
                                   ByRef fehler As Integer)

        'Datum:     29.09.2011
        'Function:  Bestimmt Dampfanteil
        'Versionsinformationen
        'V0001      beta 0.1.0

        Dim dt_tk, dt_pk, dt_v, dt_vg, dt_vf, dt_h, dt_hg, dt_hf As Single
        Dim dt_medium_art As Integer
        Dim hx, vx As Single
        Dim xtrx As Single
        ' x is never assigned, so every IADAMTAF call below passes 0 for it.
        Dim tr, pr, x As Single
        Dim ireihe As Integer

        Utility_ErrPos = "01:A_DAMANT"

        fehler = 0

        'Rechenart1
        If rechen_art_ad = 1 Then           'Dampfanteil berechnen -> sdampf wird ermittelt im aufrufenden Teil: fehler = 3013 || 0 < x < 1
            ' Mode 1, step one: enthalpy of the incoming state at pe and te in degrees Celsius
            ' through the funktion 512 path; xtrx keeps it for the balance.
            pr = pe
            tr = te - 273.15

            ireihe = 512        'Gas, Sdampf, Fluessigkeit und Wasser (in RohrSBFWMFAD Wasser mit Ausdampfung)
            IADAMTAF(TW, "dt_h", ireihe, tr, pr, x, dt_tk, dt_pk, dt_v, dt_vg, dt_vf, dt_h, dt_hg, dt_hf, dt_medium_art, fehler)
            If fehler > 0 Then GoTo Er0
            xtrx = dt_h

            ' Step two: at pr = 1 the funktion 2 path returns dt_tk, which becomes the temperature
            ' for the next lookup; IADAMTAF passes pr - 1, so the table receives 0 here, while tr
            ' still holds the inlet temperature.
            pr = 1
            ireihe = 2          'Gas, Sdampf, Fluessigkeit und Wasser (in RohrSBFWMFAD Wasser mit Ausdampfung)
            IADAMTAF(TW, "dt_tk", ireihe, tr, pr, x, dt_tk, dt_pk, dt_v, dt_vg, dt_vf, dt_h, dt_hg, dt_hf, dt_medium_art, fehler)
            If fehler > 0 Then GoTo Er0

            ' Step three: liquid enthalpy dt_hf and vapour enthalpy dt_hg at pr = 1 and dt_tk; the
            ' lowercase Woher text still matches because IADAMTAF upper-cases it.
            tr = dt_tk
            ireihe = 512        'Gas, Sdampf, Fluessigkeit und Wasser (in RohrSBFWMFAD Wasser mit Ausdampfung)
            IADAMTAF(TW, "dt_hg|dt_hf", ireihe, tr, pr, x, dt_tk, dt_pk, dt_v, dt_vg, dt_vf, dt_h, dt_hg, dt_hf, dt_medium_art, fehler)
            If fehler > 0 Then GoTo Er0
            hx = dt_hf
            vx = dt_hg
            ' With h = 500, hf = 400 and hg = 2400 the fraction is 100 / 2000 = 0.05. An inlet
            ' enthalpy below hf gives 0 and one above hg gives 1 after clamping.
            dampfanteil = (xtrx - hx) / (vx - hx)
            If dampfanteil < 0 Then dampfanteil = 0
            If dampfanteil > 1 Then dampfanteil = 1
        End If

        'Rechenart2
        If rechen_art_ad = 2 Then           'Dampfanteil berechnen -> sdampf wird ermittelt im aufrufenden Teil: fehler = 3013 || 0 < x < 1
            ' Mode 2 starts like mode 1 with the inlet enthalpy, then replaces the fixed pr = 1 by
            ' an outlet pressure built from the table pressure pv and isex.
            pr = pe
            tr = te - 273.15

            ireihe = 512        'Gas, Sdampf, Fluessigkeit und Wasser (in RohrSBFWMFAD Wasser mit Ausdampfung)
            IADAMTAF(TW, "dt_h", ireihe, tr, pr, x, dt_tk, dt_pk, dt_v, dt_vg, dt_vf, dt_h, dt_hg, dt_hf, dt_medium_art, fehler)
            If fehler > 0 Then GoTo Er0
            xtrx = dt_h

            tr = te - 273.15
            ireihe = 1          'Gas, Sdampf, Fluessigkeit und Wasser (in RohrSBFWMFAD Wasser mit Ausdampfung)
            IADAMTAF(TW, "dt_pk", ireihe, tr, pr, x, dt_tk, dt_pk, dt_v, dt_vg, dt_vf, dt_h, dt_hg, dt_hf, dt_medium_art, fehler)
            If fehler > 0 Then GoTo Er0
            ' pv comes from the funktion 1 path at the inlet state and reaches the caller even if
            ' a later lookup fails.
            pv = dt_pk

            Dim kritischerdruck As Single

            ' Example: isex = 1.3 gives (2 / 2.3) ^ (1 / 0.3) of about 0.628 and sqrt(1.3 / 2.3)
            ' of about 0.752, a factor of about 0.472, so pv = 10 gives about 4.72. isex must
            ' differ from 1, since 1 / (isex - 1) divides by it.
            kritischerdruck = pv * (2 / (isex + 1)) ^ (1 / (isex - 1)) * System.Math.Sqrt(isex / (isex + 1))

            ' The lower pressure never drops below pa: with the 4.72 above and pa = 6 the lookups
            ' use 6; with pa = 2 they use 4.72.
            pr = System.Math.Max(kritischerdruck, pa)


            ' tr is still the inlet temperature here; the funktion 2 path returns dt_tk for pr,
            ' which then feeds the enthalpy lookup exactly as in mode 1.
            ireihe = 2          'Gas, Sdampf, Fluessigkeit und Wasser (in RohrSBFWMFAD Wasser mit Ausdampfung)
            IADAMTAF(TW, "dt_tk", ireihe, tr, pr, x, dt_tk, dt_pk, dt_v, dt_vg, dt_vf, dt_h, dt_hg, dt_hf, dt_medium_art, fehler)
            If fehler > 0 Then GoTo Er0

            tr = dt_tk
            ireihe = 512        'Gas, Sdampf, Fluessigkeit und Wasser (in RohrSBFWMFAD Wasser mit Ausdampfung)
            IADAMTAF(TW, "dt_hg|dt_hf", ireihe, tr, pr, x, dt_tk, dt_pk, dt_v, dt_vg, dt_vf, dt_h, dt_hg, dt_hf, dt_medium_art, fehler)
            If fehler > 0 Then GoTo Er0
            hx = dt_hf
            vx = dt_hg
            dampfanteil = (xtrx - hx) / (vx - hx)
            If dampfanteil < 0 Then dampfanteil = 0
            If dampfanteil > 1 Then dampfanteil = 1
        End If

' Any lookup error jumps here with fehler from IADAMTAF, leaving dampfanteil as the caller passed
' it in.
Er0:
        'Ende
        Utility_ErrPos = "99:A_DAMANT"
    End Sub

    ''' <summary>
    ''' Gets the isentropic exponent from WaDa.IF97DampfTafel, first in mode 2 (logged as pressure
    ''' and moisture) and, if that yields the sentinel MDEF, again in mode 3 (logged as temperature
    ''' and pressure). If both fail, fehler is 3018 and is_isex is 0. Most locals are only passed to
    ''' the table call; dt_mkisex is the only one read afterwards.
    ''' </summary>
    Public Sub IAISEX(ByVal TW As TextWriterTraceListener,
                       ByVal is_pe As Single,
                       ByVal is_te As Single,
                       ByVal is_x As Single,
                       ByRef is_isex As Single,
                       ByRef fehler As Integer)
        'Datum:     05.08.2011
        'Function:  Script berechnet den Isentropenexponenten
        'Versionsinformationen
        '    V1         : Intial Release
        Dim dt_x As Single
        Dim dt_p, dt_t As Single
        Dim Text1 As String = ""


        Dim dt_tsat, dt_psat As Single                                              '03.01.2013
        Dim dt_ravg, dt_rf, dt_rt, dt_vsat, dt_vf, dt_vt As Double

        Dim dt_mkv, dt_mkp, dt_mkr, dt_mkh, dt_mkt As Double
        Dim dt_mkpi, dt_mkvi, dt_mkti, dt_mkdgdp, dt_mkdgdv As Double
        Dim dt_mkh2, dt_mkt2, dt_d_khi, dt_mkisex As Double        'Isentropenexponent 19.06.2011
        Dim dt_cp, dt_indexd_khi, dt_cv As Double
        Dim iart As Integer           '04.12.2012

        Dim db_Fehler As Integer
        Dim BerechnungIn As Integer


        Utility_ErrPos = "01:IAISEX"

        fehler = 0

        UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "Start IAISEX", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "IF97Wahl                  : 2=Druck und Feuchtegrad", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "p               [bar abs] : " & UTILITYMyFormat(is_pe, 20) & " |", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "t               [GrdC   ] : " & UTILITYMyFormat(is_te, 20) & " |", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "Feuchtegrad     [       ] : " & UTILITYMyFormat(is_x, 20) & " |", 3, 3, 0)

        ' dt_tsat and dt_psat start at 0 for the first call and are not reset before the retry.
        dt_tsat = 0                                         '03.05.2013
        dt_psat = 0

        'Berechnung isex   16.05.2011 NEU (S.431)


        BerechnungIn = 2
        dt_p = is_pe
        dt_t = is_te
        dt_x = is_x
        ' As in every IF97DampfTafel call in this module, the pressure goes in as dt_p - 1, so
        ' is_pe = 11 is passed as 10.
        db_Fehler = WaDa.IF97DampfTafel(BerechnungIn,
                                        Utility_sdecimal,
                                        dt_t,
                                        dt_p - 1,
                                        dt_x,
                                        dt_tsat,
                                        dt_psat,
                                        dt_mkp,
                                        iart,
                                        dt_mkv,
                                        dt_mkh,
                                        dt_mkt,
                                        dt_mkdgdp,
                                        dt_mkdgdv,
                                        dt_mkpi,
                                        dt_mkvi,
                                        dt_mkti,
                                        dt_ravg,
                                        dt_rf,
                                        dt_rt,
                                        dt_vsat,
                                        dt_vf,
                                        dt_vt,
                                        dt_mkr,
                                        dt_mkisex,
                                        dt_mkh2,
                                        dt_mkt2,
                                        dt_d_khi,
                                        Text1,
                                        dt_cp,
                                        dt_indexd_khi,
                                        dt_cv)

        ' The Double result is narrowed to Single before the test, so the comparison with MDEF
        ' happens at Single precision.
        If CSng(dt_mkisex) = MDEF Then
            UTILITYDebugAusgabe(TW, "Es ist ein Fehler aufgetreten nochmal Rechnen mit F97Wahl=3", 3, 3, 0)
            UTILITYDebugAusgabe(TW, "IF97Wahl                  : 3=Temperatur und Druck", 3, 3, 0)
            ' Retry on the same inputs; only BerechnungIn changes.
            BerechnungIn = 3
            db_Fehler = WaDa.IF97DampfTafel(BerechnungIn,
                                            Utility_sdecimal,
                                            dt_t,
                                            dt_p - 1,
                                            dt_x,
                                            dt_tsat,
                                            dt_psat,
                                            dt_mkp,
                                            iart,
                                            dt_mkv,
                                            dt_mkh,
                                            dt_mkt,
                                            dt_mkdgdp,
                                            dt_mkdgdv,
                                            dt_mkpi,
                                            dt_mkvi,
                                            dt_mkti,
                                            dt_ravg,
                                            dt_rf,
                                            dt_rt,
                                            dt_vsat,
                                            dt_vf,
                                            dt_vt,
                                            dt_mkr,
                                            dt_mkisex,
                                            dt_mkh2,
                                            dt_mkt2,
                                            dt_d_khi,
                                            Text1,
                                            dt_cp,
                                            dt_indexd_khi,
                                            dt_cv)
            If CSng(dt_mkisex) = MDEF Then
                ' Final failure: fehler 3018 and an exponent of 0, which reaches the caller
                ' through is_isex below.
                fehler = 3018
                dt_mkisex = 0.0
                UTILITYDebugAusgabe(TW, "Es ist ein ENTGUELTIGER Fehler aufgetreten isex wird auf 0 (Null) gesetzt", 3, 3, 0)
            End If
        End If

        UTILITYDebugAusgabe(TW, "~~~~~~~~~~~~~~~~~~~", 4, 4, 0)
        UTILITYDebugAusgabe(TW, "call IF97DampfTafel", 4, 4, 0)
        UTILITYDebugAusgabe(TW, "~~~~~~~~~~~~~~~~~~~", 4, 4, 0)


        is_isex = dt_mkisex
        ' The trace shows the full value and, through the "##.####" pattern, a copy rounded to
        ' four decimals; is_isex itself is not rounded.
        UTILITYDebugAusgabe(TW, "isex            [-      ] : " & UTILITYMyFormat(is_isex, 20) & " |Isentropenexponent auf 4 Nachkommastellen gerundet = " & Format(is_isex, "##.####"), 3, 3, 0)


ENDE:
        ' Any exception from flushing the shared writer is swallowed, so a logging problem cannot
        ' stop the calculation.
        Try
            Utility_myWriter.Flush()
        Catch ex As Exception
        End Try

        Utility_ErrPos = "99:IAISEX"
    End Sub
    ''' <summary>
    ''' Wraps WaDa.IF97DampfTafel: funktion selects the table mode and which outputs are checked,
    ''' and Woher names the wanted value for the funktion 8, 9 and 512 checks. Each branch resets
    ''' the saturation values, copies pr and tr, calls the table with the pressure reduced by 1,
    ''' tests the wanted output against MDEF to set fehler = 3018, and jumps to Monster. A funktion
    ''' outside 1, 2, 4, 8, 9, 512 and 1024 makes no table call and returns fehler = 0 with outputs
    ''' untouched except dt_medium_art = 0.
    ''' </summary>
    Public Sub IADAMTAF(ByVal TW As TextWriterTraceListener,
                       ByVal Woher As String,
                       ByVal funktion As Integer,
                       ByVal tr As Single,
                       ByVal pr As Single,
                       ByVal x As Single,
                       ByRef dt_tk As Single,
                       ByRef dt_pk As Single,
                       ByRef dt_v As Single,
                       ByRef dt_vg As Single,
                       ByRef dt_vf As Single,
                       ByRef dt_h As Single,
                       ByRef dt_hg As Single,
                       ByRef dt_hf As Single,
                       ByRef dt_medium_art As Integer,
                       ByRef fehler As Integer)

        'Datum:     05.08.2011
        'Function:  Script berechnet zum aufrufenden Script die gewuenschten Werte fuer Fluessigkeiten oder Dampf
        'Versionsinformationen
        '    V1         : Intial Release
        '    V3013      : Dampfanteil berechnen

        ' 04.08.2011         Aufgerufen wird die Dampftafel dem gesuchten Wert per Referenz übergeben
        'Voruassetzungen:   es muss immer eine Berechnung mit x=0 erfolgen, da andernfalls stets x->0
        '                    Bei Fluessigkeiten und Dampf ist nur im Zweiphasengebiet eine Differenzierung anhand der Einstuffunktion aufrufen
        '                    Daher auch die Funktionen "Hilfsfunktion zur Einstufung aufrufen und kennen"
        '                    bei Fluessigkeit und dampf nur funktionen = 1 zulassen, da zwischen de anderne Werten eine Interpolation erfolgt

        Dim iidamtaf As Integer
        Dim dt_tsat, dt_psat, dt_p, dt_t As Single
        Dim dt_v_waa, dt_vg_waa, dt_vf_waa, dt_x_waa, dt_tk_waa, dt_pk_waa As Double
        Dim dt_h_waa, dt_hg_waa, dt_hf_waa, dt_v_isea, dt_vf_isea, dt_vg_isea As Double
        Dim dt_cp, dt_indexd_khi, dt_cv As Double
        Dim iart As Integer
        Dim db_Fehler As Integer
        Dim Text1 As String = ""

        Utility_ErrPos = "01:IADAMTAF"

        ' Woher is ByVal, so normalising it to trimmed upper case only affects the comparisons
        ' below; callers may pass "dt_h" or "dt_hg|dt_hf" in any case.
        Woher = Trim(UCase(Woher))

        fehler = 0
        ' dt_medium_art is 0 on return from every branch except funktion 4.
        dt_medium_art = 0

        If funktion = 1 Then
            'dt_pk
            dt_psat = 0
            dt_tsat = 0
            ' funktion 1 uses table mode 1. The argument positions decide which table value lands
            ' in which ByRef output; the *_waa and *_isea locals take the values this routine
            ' drops. Only dt_pk is checked.
            iidamtaf = 1
            dt_p = pr
            dt_t = tr
            'Dampftafel aufrufen
            db_Fehler = WaDa.IF97DampfTafel(iidamtaf,
                                            Utility_sdecimal,
                                            dt_t,
                                            dt_p - 1,
                                            x,
                                            dt_tsat,
                                            dt_psat,
                                            dt_v_waa,
                                            iart,
                                            dt_vg_waa,
                                            dt_vf_waa,
                                            dt_x_waa,
                                            dt_pk,
                                            dt_tk,
                                            dt_vg,
                                            dt_tk_waa,
                                            dt_pk_waa,
                                            dt_hg,
                                            dt_vf,
                                            dt_h_waa,
                                            dt_hg_waa,
                                            dt_hf,
                                            dt_v,
                                            dt_h,
                                            dt_hf_waa,
                                            dt_v_isea,
                                            dt_vf_isea,
                                            dt_vg_isea,
                                            Text1,
                                            dt_cp,
                                            dt_indexd_khi,
                                            dt_cv)

            If dt_pk = MDEF Then fehler = 3018
            GoTo Monster
        End If

        ' funktion 2 and funktion 1024 behave the same: mode 2, with dt_tk checked.
        If funktion = 2 Then
            'dt_tk
            dt_psat = 0
            dt_tsat = 0
            iidamtaf = 2
            dt_p = pr
            dt_t = tr
            'Dampftafel aufrufen
            db_Fehler = WaDa.IF97DampfTafel(iidamtaf,
                                            Utility_sdecimal,
                                            dt_t,
                                            dt_p - 1,
                                            x,
                                            dt_tsat,
                                            dt_psat,
                                            dt_v_waa,
                                            iart,
                                            dt_vg_waa,
                                            dt_vf_waa,
                                            dt_x_waa,
                                            dt_pk,
                                            dt_tk,
                                            dt_vg,
                                            dt_tk_waa,
                                            dt_pk_waa,
                                            dt_hg,
                                            dt_vf,
                                            dt_h_waa,
                                            dt_hg_waa,
                                            dt_hf,
                                            dt_v,
                                            dt_h,
                                            dt_hf_waa,
                                            dt_v_isea,
                                            dt_vf_isea,
                                            dt_vg_isea,
                                            Text1,
                                            dt_cp,
                                            dt_indexd_khi,
                                            dt_cv)

            If dt_tk = MDEF Then fehler = 3018
            GoTo Monster
        End If

        ' funktion 4 reports the medium: the table's ninth argument, which the other branches send
        ' to the local iart, here lands in dt_medium_art.
        If funktion = 4 Then
            'dt_medium_art -> Medium Art, sth. 4  oder 0
            dt_psat = 0
            dt_tsat = 0
            iidamtaf = 1
            dt_p = pr
            dt_t = tr

            db_Fehler = WaDa.IF97DampfTafel(iidamtaf,
                                            Utility_sdecimal,
                                            dt_t,
                                            dt_p - 1,
                                            x,
                                            dt_tsat,
                                            dt_psat,
                                            dt_v_waa,
                                            dt_medium_art,
                                            dt_vg_waa,
                                            dt_vf_waa,
                                            dt_x_waa,
                                            dt_pk,
                                            dt_tk,
                                            dt_vg,
                                            dt_tk_waa,
                                            dt_pk_waa,
                                            dt_hg,
                                            dt_vf,
                                            dt_h_waa,
                                            dt_hg_waa,
                                            dt_hf,
                                            dt_v,
                                            dt_h,
                                            dt_hf_waa,
                                            dt_v_isea,
                                            dt_vf_isea,
                                            dt_vg_isea,
                                            Text1,
                                            dt_cp,
                                            dt_indexd_khi,
                                            dt_cv)
            ' Remaps the table's code in one pass, so a 4 becomes 2 and is not mapped again: 1
            ' becomes 4, 2 becomes 3, 4 becomes 2, anything else is kept. The results match the
            ' labels A_KSH logs (2 saturated steam, 3 superheated steam, 4 liquid).
            If dt_medium_art = 2 Then
                dt_medium_art = 3
            ElseIf dt_medium_art = 1 Then
                dt_medium_art = 4
            ElseIf dt_medium_art = 4 Then
                dt_medium_art = 2
            End If
            ' A code of 0, left alone by the remap, is treated as a failed lookup.
            If dt_medium_art = 0 Then fehler = 3018
            GoTo Monster
        End If

        ' funktion 8 uses mode 1 and funktion 9 mode 3; both check volumes selected by Woher.
        If funktion = 8 Or funktion = 9 Then
            dt_psat = 0
            dt_tsat = 0
            iidamtaf = 1
            If funktion = 9 Then
                iidamtaf = 3
            End If

            dt_p = pr
            dt_t = tr
            ' KORREKTUR K19  IF97W=3 funk=9 !

            db_Fehler = WaDa.IF97DampfTafel(iidamtaf,
                                            Utility_sdecimal,
                                            dt_t,
                                            dt_p - 1,
                                            x,
                                            dt_tsat,
                                            dt_psat,
                                            dt_v_waa,
                                            iart,
                                            dt_vg_waa,
                                            dt_vf_waa,
                                            dt_x_waa,
                                            dt_pk,
                                            dt_tk,
                                            dt_vg,
                                            dt_tk_waa,
                                            dt_pk_waa,
                                            dt_hg,
                                            dt_vf,
                                            dt_h_waa,
                                            dt_hg_waa,
                                            dt_hf,
                                            dt_v,
                                            dt_h,
                                            dt_hf_waa,
                                            dt_v_isea,
                                            dt_vf_isea,
                                            dt_vg_isea,
                                            Text1,
                                            dt_cp,
                                            dt_indexd_khi,
                                            dt_cv)

            ' "DT_V" checks dt_v, "DT_VG|DT_VF" checks both dt_vg and dt_vf; any other Woher skips
            ' the check and fehler stays 0.
            If Woher = "DT_V" Then
                If dt_v = MDEF Then fehler = 3018
            End If

            If Woher = "DT_VG|DT_VF" Then
                If dt_vg = MDEF Then fehler = 3018
                If Woher = "DT_VG|DT_VF" Then
                    If dt_vf = MDEF Then fehler = 3018
                End If
            End If

            GoTo Monster
        End If

        ' funktion 512 uses mode 1 for enthalpies; A_DAMPFANTEIL calls it for the inlet enthalpy
        ' and for hf and hg.
        If funktion = 512 Then
            'dt_h
            dt_psat = 0
            dt_tsat = 0
            iidamtaf = 1
            dt_p = pr
            dt_t = tr
            'Dampftafel aufrufen
            db_Fehler = WaDa.IF97DampfTafel(iidamtaf,
                                            Utility_sdecimal,
                                            dt_t,
                                            dt_p - 1,
                                            x,
                                            dt_tsat,
                                            dt_psat,
                                            dt_v_waa,
                                            iart,
                                            dt_vg_waa,
                                            dt_vf_waa,
                                            dt_x_waa,
                                            dt_pk,
                                            dt_tk,
                                            dt_vg,
                                            dt_tk_waa,
                                            dt_pk_waa,
                                            dt_hg,
                                            dt_vf,
                                            dt_h_waa,
                                            dt_hg_waa,
                                            dt_hf,
                                            dt_v,
                                            dt_h,
                                            dt_hf_waa,
                                            dt_v_isea,
                                            dt_vf_isea,
                                            dt_vg_isea,
                                            Text1,
                                            dt_cp,
                                            dt_indexd_khi,
                                            dt_cv)

            ' "DT_H" checks dt_h and "DT_HG|DT_HF" checks both dt_hg and dt_hf, so either of the
            ' pair being MDEF sets fehler; other Woher values are not checked.
            If Woher = "DT_H" Then
                If dt_h = MDEF Then fehler = 3018
            End If
            If Woher = "DT_HG|DT_HF" Then
                If dt_hg = MDEF Then fehler = 3018
                If Woher = "DT_HG|DT_HF" Then
                    If dt_hf = MDEF Then fehler = 3018
                End If
            End If
            GoTo Monster
        End If


        If funktion = 1024 Then
            'dt_tk
            dt_psat = 0
            dt_tsat = 0
            iidamtaf = 2
            dt_p = pr
            dt_t = tr
            'Dampftafel aufrufen


            db_Fehler = WaDa.IF97DampfTafel(iidamtaf,
                                            Utility_sdecimal,
                                            dt_t,
                                            dt_p - 1,
                                            x,
                                            dt_tsat,
                                            dt_psat,
                                            dt_v_waa,
                                            iart,
                                            dt_vg_waa,
                                            dt_vf_waa,
                                            dt_x_waa,
                                            dt_pk,
                                            dt_tk,
                                            dt_vg,
                                            dt_tk_waa,
                                            dt_pk_waa,
                                            dt_hg,
                                            dt_vf,
                                            dt_h_waa,
                                            dt_hg_waa,
                                            dt_hf,
                                            dt_v,
                                            dt_h,
                                            dt_hf_waa,
                                            dt_v_isea,
                                            dt_vf_isea,
                                            dt_vg_isea,
                                            Text1,
                                            dt_cp,
                                            dt_indexd_khi,
                                            dt_cv)

            If dt_tk = MDEF Then fehler = 3018

            GoTo Monster
        End If
' Every branch jumps here, so the flush and the "99" marker run for every funktion, unknown ones
' included.
Monster:

        Try
            Utility_myWriter.Flush()
        Catch ex As Exception
        End Try

        Utility_ErrPos = "99:IADAMTAF"
    End Sub
    ''' <summary>
    ''' Fills cp_cp with the specific heat at constant pressure from WaDa.Cp_pT for cp_p and cp_t.
    ''' Unlike the IF97DampfTafel calls in this module, the pressure is passed without subtracting
    ''' 1.
    ''' </summary>
    Public Sub IACP(ByVal TW As TextWriterTraceListener,
                       ByVal cp_p As Single,
                       ByVal cp_t As Single,
                       ByRef cp_cp As Single)
        'Funktion berechnet die spezifische Waermecapazitaet bei konstantem Druck
        Utility_ErrPos = "01:IACP"

        cp_cp = WaDa.Cp_pT(cp_p, cp_t)
        If cp_cp = MDEF Then
        End If
Monster:

        Try
            Utility_myWriter.Flush()
        Catch ex As Exception
        End Try
        Utility_ErrPos = "99:IACP"
    End Sub

End Module
