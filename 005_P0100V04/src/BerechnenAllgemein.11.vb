' Computes noise levels for a discharge from absolute pressures, mass flow, pipe diameters,
' specific volumes and gas properties. It returns every result through ByRef arguments and writes
' each input and result to the trace listener. The single routine runs three independent stages,
' each split on aggregat. The first gives octave-band internal and external sound power with
' A-weighting and a pressure level. The second gives pressure levels at distances 30 and 1 from
' the pressure ratio, and the third gives a power level for a small opening from outlet velocity.
' Gas ("G") fills every output, liquid ("F") fills only the first stage and zeroes the rest, and
' any other aggregat value leaves all outputs as the caller passed them.
Partial Module BerechnenAllgemein

    ''' <summary>
    ''' Units follow the trace labels: pressures in bar absolute, diameters in mm, mass flow in
    ''' kg/s, temperature in K, molar mass in kg/kmol, specific volumes in m3/kg. The first stage
    ''' runs twice for each aggregat, once expanding to 1 bar and once to pawirk. Both passes write
    ''' the same ByRef outputs, so the caller receives the pawirk pass and the 1-bar pass survives
    ''' only in the trace. Only lp30At and lp1At keep a 1-bar variant beside lp30 and lp1. No input
    ''' is checked; the logarithm and square-root terms need the ranges noted at each step.
    ''' </summary>
    Sub A_LAUT(ByVal TW As System.Diagnostics.TextWriterTraceListener, _
                     ByVal medium_art As Single, _
                     ByVal aggregat As String, _
                     ByVal pv As Single, _
                     ByVal pewirk As Single, _
                     ByVal pawirk As Single, _
                     ByVal isex As Single, _
                     ByVal drohr_a As Single, _
                     ByVal drohr_e As Single, _
                     ByVal pansprech As Single, _
                     ByVal qmwirk As Single, _
                     ByVal va As Single, _
                     ByVal ve As Single, _
                     ByVal wn As Single, _
                     ByVal te As Single, _
                     ByVal m As Single, _
                     ByRef lwi As Single, _
                     ByRef lwi500 As Single, _
                     ByRef lwi1000 As Single, _
                     ByRef lwi2000 As Single, _
                     ByRef lwi4000 As Single, _
                     ByRef lwi8000 As Single, _
                     ByRef lwa500 As Single, _
                     ByRef lwa1000 As Single, _
                     ByRef lwa2000 As Single, _
                     ByRef lwa4000 As Single, _
                     ByRef lwa8000 As Single, _
                     ByRef lwaa As Single, _
                     ByRef lwaa500 As Single, _
                     ByRef lwaa1000 As Single, _
                     ByRef lwaa2000 As Single, _
                     ByRef lwaa4000 As Single, _
                     ByRef lwaa8000 As Single, _
                     ByRef lpaa As Single, _
                     ByRef lp30 As Single, _
                     ByRef lp1 As Single, _
                     ByRef pwl As Single, _
                     ByRef pslr As Single, _
                     ByRef lp30At As Single, _
                     ByRef lp1At As Single)


        ' ****************
        ' SCHALLEMISSION *
        ' ****************

        Utility_ErrPos = "01:A_LAUT"
        Call UTILITYDebugAusgabe(TW, "##########", 0, 0, 0)
        Call UTILITYDebugAusgabe(TW, "Subroutine A_LAUT", 0, 0, 0)
        ' medium_art only selects a trace label and nothing below branches on it; values other
        ' than 1, 2, 3, 4 and 6 print no medium line at all.
        If medium_art = 1.0 Then
            Call UTILITYDebugAusgabe(TW, "Medium                    : Gas", 1, 1, 0)
        End If
        If medium_art = 2.0 Then
            Call UTILITYDebugAusgabe(TW, "Medium                    : Sattdampf", 1, 1, 0)
        End If
        If medium_art = 3.0 Then
            Call UTILITYDebugAusgabe(TW, "Medium                    : Ueberhitzter Dampf", 1, 1, 0)
        End If
        If medium_art = 4.0 Then
            Call UTILITYDebugAusgabe(TW, "Medium                    : Fluessigkeit (nicht fuer ausdampfende Medien)", 1, 1, 0)
        End If
        If medium_art = 6.0 Then
            Call UTILITYDebugAusgabe(TW, "Medium                    : Wasser (mit Ausdampfung)", 1, 1, 0)
        End If
        Call UTILITYDebugAusgabe(TW, "aggregat                  : " & aggregat, 1, 1, 0)
        ' drohr_e and drohr_a are traced separately because they feed different stages: drohr_e
        ' drives every term of the first stage, drohr_a only the opening diameter d in the last
        ' stage.
        Call UTILITYDebugAusgabe(TW, "isex             [       ]: " & UTILITYMyFormat(isex, 20) & " |" & "Isentropenexponent", 1, 1, 0)
        Call UTILITYDebugAusgabe(TW, "pansprech        [bar abs]: " & UTILITYMyFormat(pansprech, 20) & " |", 1, 1, 0)
        Call UTILITYDebugAusgabe(TW, "pv               [bar abs]: " & UTILITYMyFormat(pv, 20) & " |", 1, 1, 0)
        Call UTILITYDebugAusgabe(TW, "pewirk           [bar abs]: " & UTILITYMyFormat(pewirk, 20) & " |", 1, 1, 0)
        Call UTILITYDebugAusgabe(TW, "pawirk           [bar abs]: " & UTILITYMyFormat(pawirk, 20) & " |", 1, 1, 0)
        Call UTILITYDebugAusgabe(TW, "drohr_a          [mm     ]: " & UTILITYMyFormat(drohr_a, 20) & " |", 1, 1, 0)
        Call UTILITYDebugAusgabe(TW, "drohr_e          [mm     ]: " & UTILITYMyFormat(drohr_e, 20) & " |", 1, 1, 0)
        Call UTILITYDebugAusgabe(TW, "qmwirk           [kg/s   ]: " & UTILITYMyFormat(qmwirk, 20) & " |", 1, 1, 0)
        Call UTILITYDebugAusgabe(TW, "te               [GrdK   ]: " & UTILITYMyFormat(te, 20) & " |" & "eingegeben Temperatur", 1, 1, 0)
        Call UTILITYDebugAusgabe(TW, "m                [kg/kmol]: " & UTILITYMyFormat(m, 20) & " |" & "Molekulargewicht", 1, 1, 0)
        Call UTILITYDebugAusgabe(TW, "ve               [m3/kg  ]: " & UTILITYMyFormat(ve, 20) & " |" & "Spezifisches Volumen , Berechnet bei Reaktionskraft Eintritt (ve)", 1, 1, 0)
        Call UTILITYDebugAusgabe(TW, "va               [m3/kg  ]: " & UTILITYMyFormat(va, 20) & " |" & "Spezifisches Volumen , Berechnet bei Reaktionskraft Austritt (vn)", 1, 1, 0)
        Call UTILITYDebugAusgabe(TW, "wn               [m/s    ]: " & UTILITYMyFormat(wn, 20) & " |" & "Berechnet bei Reaktionskraft Austritt (wn)", 1, 1, 0)

        ' ************************************
        ' Aeusserer Schalldruckpegel Sytemdruck
        ' Druckumrechnung ← Austritt aus System ISO4126-9 bzw VDI 3733
        '
        ' ************************************

        Dim ck As Single
        Dim epsi, deltap200, mue, maa, kappa, A_konstant, delta As Single
        Dim Lpowa500, Lpowa1000, Lpowa2000, Lpowa4000, Lpowa8000 As Single

        ' Only the exact strings "G" and "F" are handled; the calculation depends on aggregat
        ' alone.
        If aggregat = "G" Then

            Dim kap As Single
            ' Flooring the exponent at 1.1 keeps kap - 1 at least 0.1 in the p_gross exponent
            ' below; kap = 1 would divide by zero there and values under 1 would flip the
            ' exponent's sign.
            kap = CSng(System.Math.Max(isex, 1.1))

            ' ************************************************************************
            ' Aeusserer Schalldruckpegel Austrittdsdruck
            ' Formelzeichen
            ' qmwirk   Massenstrom
            ' pewirk   absoluter Systemdruck
            ' pawirk   absoluter Austrittsdruck
            ' kap      Isentropenexponent
            ' ************************************************************************

            ' Vorbelegungen
            Dim h, de As Single
            Dim epsi_e, m_x_1, fkro, p_gross, y_gross, y_fak As Single
            ' de, h and ck are fixed coefficients of the gas branch: h = -3 scales y_fak by 10^-3
            ' and ck = 0.8 is the power applied to y_gross.
            de = 0.7 : h = -3 : ck = 0.8

            ' epsi_e is the inlet density taken from ve, so the term pewirk / epsi_e in lwi equals
            ' pewirk * ve; ve must be positive.
            epsi_e = 1 / ve
            ' For expansion to 1 bar, 1 - m_x_1 equals 1 / pewirk, so pewirk must exceed 1; at
            ' pewirk = 1 y_gross becomes 0 and its logarithm in lwi is minus infinity. Example:
            ' pewirk = 11 gives m_x_1 = 0.909.
            m_x_1 = (pewirk - 1) / pewirk
            fkro = CSng(kap / 1.4)
            ' p_gross depends only on kap. Worked for kap = 1.4: fkro = 1, exponent = 3.5 * 0.7 *
            ' 0.442 / 0.4808^2 ≈ 4.68, (2 / 2.4)^4.68 ≈ 0.426, so p_gross ≈ 0.574.
            p_gross = CSng(1.0 - (2 / (kap + 1)) ^ (kap / (kap - 1) * fkro * de * 0.442 / (0.31 + 0.122 * kap) ^ 2))
            ' y_gross is the ratio of the two logarithms. With pewirk = 11 and kap = 1.4 it is
            ' log10(1/11) / log10(0.426) ≈ -1.041 / -0.371 ≈ 2.81.
            y_gross = CSng(Math.Log10(1 - m_x_1) / Math.Log10(1 - p_gross))
            ' In that example y_fak = 10^-3 * 2.81^0.8 ≈ 2.28e-3, which contributes about -26.4 dB
            ' to lwi, while 10 log10(y_gross) adds about +4.5 dB.
            y_fak = CSng(10 ^ h * y_gross ^ ck)

            ' lwi is a sum of decibel terms, so every factor must be positive: qmwirk, pewirk, ve
            ' and y_gross. The qmwirk * 3600 converts kg/s to kg/h before the logarithm.
            lwi = CSng(134.4 + 10.0 * Math.Log10(qmwirk * 3600) + 10.0 * Math.Log10(kap / (kap + 1)) + 10.0 * Math.Log10(pewirk / epsi_e) + 10.0 * Math.Log10(y_gross) + 10.0 * Math.Log10(y_fak))
            ' Octave bands are spread from the overall lwi by +10 log10(2^n) - 14.9, rising about
            ' 3.01 dB per octave: 500 Hz gets lwi - 14.9, 1000 Hz lwi - 11.89, 8000 Hz lwi - 2.86.
            lwi500 = CSng(lwi + 10.0 * Math.Log10(1.0) - 14.9)
            lwi1000 = CSng(lwi + 10.0 * Math.Log10(2.0) - 14.9)
            lwi2000 = CSng(lwi + 10.0 * Math.Log10(4.0) - 14.9)
            lwi4000 = CSng(lwi + 10.0 * Math.Log10(8.0) - 14.9)
            lwi8000 = CSng(lwi + 10.0 * Math.Log10(16.0) - 14.9)

            ' deltap200 has a floor of 3. For pansprech = 11 and drohr_e = 100: (11 - 1) / 10 = 1
            ' and 150 / 199 ≈ 0.75, so 3 is used. pansprech = 101 gives 1500 / 190 ≈ 7.9. Above
            ' pansprech = 2001 the denominator is negative and the floor of 3 applies.
            deltap200 = CSng(System.Math.Max((1.5 * drohr_e * ((pansprech - 1) / 10)) / (200 - ((pansprech - 1) / 10)), 3.0))

            ' mue and maa are fixed constants shared by every Lpowa term and, for maa, by
            ' A_konstant; each pass sets them again to the same values.
            mue = 7800
            maa = 5100
            ' epsi here is the outlet density from va, not the inlet density epsi_e used in lwi.
            epsi = 1 / va
            ' kappa = sqrt(kap * p * 100000 / epsi), with the factor 100000 turning bar into Pa
            ' and p fixed at 1 bar for this pass. kap = 1.4 and va = 0.5 give sqrt(70000) ≈ 265.
            kappa = CSng(Math.Sqrt(kap * 1.0 * 100000 / epsi))
            ' A_konstant divides maa by the pipe circumference in metres; drohr_e = 100 mm gives
            ' 5100 / 0.314 ≈ 16234. drohr_e = 0 would divide by zero here and in the lwa and Lpowa
            ' terms.
            A_konstant = CSng(maa / (CSng(Math.PI) * drohr_e * 0.001))
            ' delta is 2 in the gas branch and 3 in the liquid branch; it enters both the lwa
            ' radiation term and lpaa.
            delta = 2

            ' außerer Schalldruckpegel Luft
            Lpowa500 = CSng(10.0 + 10.0 * Math.Log10((maa * mue * deltap200) / (kappa * epsi * drohr_e)) + 10.0 * Math.Log10((A_konstant / 2500) ^ 3 + 2500 / A_konstant))
            ' All five band lines share the same first logarithm and differ only in the frequency
            ' term (A/f)^3 + f/A, with f doubling from 2500 to 40000. With A = 16234 the 500 band
            ' gives 6.49^3 + 0.15 ≈ 274, or 24.4 dB, and the 8000 band gives 0.406^3 + 2.46 ≈
            ' 2.53, or 4.0 dB.
            Lpowa1000 = CSng(10.0 + 10.0 * Math.Log10((maa * mue * deltap200) / (kappa * epsi * drohr_e)) + 10.0 * Math.Log10((A_konstant / 5000) ^ 3 + 5000 / A_konstant))
            Lpowa2000 = CSng(10.0 + 10.0 * Math.Log10((maa * mue * deltap200) / (kappa * epsi * drohr_e)) + 10.0 * Math.Log10((A_konstant / 10000) ^ 3 + 10000 / A_konstant))
            Lpowa4000 = CSng(10.0 + 10.0 * Math.Log10((maa * mue * deltap200) / (kappa * epsi * drohr_e)) + 10.0 * Math.Log10((A_konstant / 20000) ^ 3 + 20000 / A_konstant))
            Lpowa8000 = CSng(10.0 + 10.0 * Math.Log10((maa * mue * deltap200) / (kappa * epsi * drohr_e)) + 10.0 * Math.Log10((A_konstant / 40000) ^ 3 + 40000 / A_konstant))

            ' Each lwa subtracts its band's Lpowa from lwi and adds 10 log10(4 delta / d) with d
            ' in metres; delta = 2 and drohr_e = 100 give 10 log10(80) ≈ 19.0 dB.
            lwa500 = CSng(lwi500 - Lpowa500 + 10.0 * Math.Log10(4 * delta / (drohr_e * 0.001)))
            lwa1000 = CSng(lwi1000 - Lpowa1000 + 10.0 * Math.Log10(4 * delta / (drohr_e * 0.001)))
            lwa2000 = CSng(lwi2000 - Lpowa2000 + 10.0 * Math.Log10(4 * delta / (drohr_e * 0.001)))
            lwa4000 = CSng(lwi4000 - Lpowa4000 + 10.0 * Math.Log10(4 * delta / (drohr_e * 0.001)))
            lwa8000 = CSng(lwi8000 - Lpowa8000 + 10.0 * Math.Log10(4 * delta / (drohr_e * 0.001)))

            ' A-bewertung der Schalleistungspegel
            lwaa500 = CSng(lwa500 - 3.2)
            ' The offsets -3.2, 0, +1.2, +1.0 and -1.1 are the standard A-weighting corrections
            ' for the 500 to 8000 Hz octave bands.
            lwaa1000 = lwa1000
            lwaa2000 = CSng(lwa2000 + 1.2)
            lwaa4000 = CSng(lwa4000 + 1.0)
            ' After this last band, lwaa adds the five weighted bands as powers, 10 log10(sum of
            ' 10^(L/10)); five equal bands of 80 dB give 80 + 10 log10(5) ≈ 87.0. lpaa then
            ' subtracts 10 log10(pi * delta * (d + 2)), which for delta = 2 and d = 0.1 m is about
            ' 11.2 dB.
            lwaa8000 = CSng(lwa8000 - 1.1)

            'A bewertetem Gesamtschalleistungspegel
            lwaa = CSng(10.0 * Math.Log10((10.0 ^ (0.1 * lwaa500)) + (10.0 ^ (0.1 * lwaa1000)) + (10.0 ^ (0.1 * lwaa2000)) + (10.0 ^ (0.1 * lwaa4000)) + (10.0 ^ (0.1 * lwaa8000))))

            ' Äußerer Schalldruckpegel Pegel
            lpaa = CSng(lwaa - 10.0 * Math.Log10((CSng(Math.PI) * delta / 1) * ((drohr_e * 0.001) / 1.0 + 2.0)))

            ' Debug
            Call UTILITYDebugAusgabe(TW, "Schallpegel VDMA 24422 1.89", 1, 1, 0)
            Call UTILITYDebugAusgabe(TW, "Abblasen in die Atmosphaere", 2, 2, 0)
            ' pawirk is printed as the literal 1 because this pass expanded to 1 bar, not to the
            ' pawirk argument.
            Call UTILITYDebugAusgabe(TW, "pawirk           [bar abs]: " & UTILITYMyFormat(1, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwaa             [dB(A)  ]: " & UTILITYMyFormat(lwaa, 20) & " |" & "Aeusserer a-bewerteter Schalleistungspegel", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lpaa             [dB(A)  ]: " & UTILITYMyFormat(lpaa, 20) & " |" & "Aeusserer a-bewerteter Schaldruckpegel", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwa500           [dB(A)  ]: " & UTILITYMyFormat(lwa500, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwa1000          [dB(A)  ]: " & UTILITYMyFormat(lwa1000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwa2000          [dB(A)  ]: " & UTILITYMyFormat(lwa2000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwa4000          [dB(A)  ]: " & UTILITYMyFormat(lwa4000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwa8000          [dB(A)  ]: " & UTILITYMyFormat(lwa8000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwaa500          [dB(A)  ]: " & UTILITYMyFormat(lwaa500, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwaa1000         [dB(A)  ]: " & UTILITYMyFormat(lwaa1000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwaa2000         [dB(A)  ]: " & UTILITYMyFormat(lwaa2000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwaa4000         [dB(A)  ]: " & UTILITYMyFormat(lwaa4000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwaa8000         [dB(A)  ]: " & UTILITYMyFormat(lwaa8000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwi500           [dB(A)  ]: " & UTILITYMyFormat(lwi500, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwi1000          [dB(A)  ]: " & UTILITYMyFormat(lwi1000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwi2000          [dB(A)  ]: " & UTILITYMyFormat(lwi2000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwi4000          [dB(A)  ]: " & UTILITYMyFormat(lwi4000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwi8000          [dB(A)  ]: " & UTILITYMyFormat(lwi8000, 20) & " |", 3, 3, 0)


            ' ************************************************************************
            ' Aeusserer Schalldruckpegel Systemdruck
            ' Formelzeichen
            ' qmwirk   Massenstrom
            ' pewirk   absoluter Systemdruck
            ' pawirk   absoluter Austrittsdruck
            ' kap      Isentropenexponent
            ' ************************************************************************

            ' Entspannung nicht bis Atmosphärendruck , sondern bis Austritsdruck pawirk

            m_x_1 = (pewirk - pawirk) / pewirk

            'Fkro  : Faktor zur Berücksichtigung der Isentropie und Kritikalität
            fkro = CSng(kap / 1.4)

            ' The pawirk pass reuses kap, de, h, ck and epsi_e and recomputes p_gross to the same
            ' value, so only m_x_1 changes lwi. Because 1 - m_x_1 = pawirk / pewirk, pawirk must
            ' lie strictly between 0 and pewirk; equal pressures make y_gross 0 and a higher
            ' pawirk makes it negative.
            p_gross = CSng(1.0 - (2 / (kap + 1)) ^ (kap / (kap - 1) * fkro * de * 0.442 / (0.31 + 0.122 * kap) ^ 2))

            ' Example pewirk = 11 and pawirk = 2: 1 - m_x_1 = 0.182, so y_gross ≈ -0.740 / -0.371
            ' ≈ 1.99 instead of 2.81. Since lwi carries 18 log10(y_gross) in total through y_gross
            ' and y_fak, this lowers it by about 2.7 dB.
            y_gross = CSng(Math.Log10(1 - m_x_1) / Math.Log10(1 - p_gross))
            y_fak = CSng(10 ^ h * y_gross ^ ck)

            ' These assignments overwrite the 1-bar results held in the ByRef outputs; from here
            ' on every banded output reflects expansion to pawirk.
            lwi = CSng(134.4 + 10.0 * Math.Log10(qmwirk * 3600) + 10.0 * Math.Log10(kap / (kap + 1)) + 10.0 * Math.Log10(pewirk / epsi_e) + 10.0 * Math.Log10(y_gross) + 10.0 * Math.Log10(y_fak))
            lwi500 = CSng(lwi + 10.0 * Math.Log10(1.0) - 14.9)
            lwi1000 = CSng(lwi + 10.0 * Math.Log10(2.0) - 14.9)
            lwi2000 = CSng(lwi + 10.0 * Math.Log10(4.0) - 14.9)
            lwi4000 = CSng(lwi + 10.0 * Math.Log10(8.0) - 14.9)
            lwi8000 = CSng(lwi + 10.0 * Math.Log10(16.0) - 14.9)

            ' deltap200, mue, maa, A_konstant and delta are recomputed from unchanged inputs, so
            ' they equal the first-pass values.
            deltap200 = CSng(System.Math.Max((1.5 * drohr_e * ((pansprech - 1) / 10)) / (200 - ((pansprech - 1) / 10)), 3.0))

            mue = 7800
            maa = 5100
            epsi = 1 / va
            ' Unlike the first pass, kappa scales with the outlet pressure. pawirk = 4 doubles
            ' kappa, which lowers every Lpowa by 10 log10(2) ≈ 3.0 dB and so raises each lwa by
            ' the same amount.
            kappa = CSng(Math.Sqrt(kap * pawirk * 100000.0 / epsi))
            A_konstant = CSng(maa / (CSng(Math.PI) * drohr_e * 0.001))
            delta = 2

            ' außerer Schalldruckpegel Luft
            Lpowa500 = CSng(10.0 + 10.0 * Math.Log10((maa * mue * deltap200) / (kappa * epsi * drohr_e)) + 10.0 * Math.Log10((A_konstant / 2500) ^ 3 + 2500 / A_konstant))
            ' Same band terms as the first pass; only the kappa inside the shared logarithm
            ' differs.
            Lpowa1000 = CSng(10.0 + 10.0 * Math.Log10((maa * mue * deltap200) / (kappa * epsi * drohr_e)) + 10.0 * Math.Log10((A_konstant / 5000) ^ 3 + 5000 / A_konstant))
            Lpowa2000 = CSng(10.0 + 10.0 * Math.Log10((maa * mue * deltap200) / (kappa * epsi * drohr_e)) + 10.0 * Math.Log10((A_konstant / 10000) ^ 3 + 10000 / A_konstant))
            Lpowa4000 = CSng(10.0 + 10.0 * Math.Log10((maa * mue * deltap200) / (kappa * epsi * drohr_e)) + 10.0 * Math.Log10((A_konstant / 20000) ^ 3 + 20000 / A_konstant))
            Lpowa8000 = CSng(10.0 + 10.0 * Math.Log10((maa * mue * deltap200) / (kappa * epsi * drohr_e)) + 10.0 * Math.Log10((A_konstant / 40000) ^ 3 + 40000 / A_konstant))

            lwa500 = CSng(lwi500 - Lpowa500 + 10.0 * Math.Log10(4 * delta / (drohr_e * 0.001)))
            lwa1000 = CSng(lwi1000 - Lpowa1000 + 10.0 * Math.Log10(4 * delta / (drohr_e * 0.001)))
            lwa2000 = CSng(lwi2000 - Lpowa2000 + 10.0 * Math.Log10(4 * delta / (drohr_e * 0.001)))
            lwa4000 = CSng(lwi4000 - Lpowa4000 + 10.0 * Math.Log10(4 * delta / (drohr_e * 0.001)))
            lwa8000 = CSng(lwi8000 - Lpowa8000 + 10.0 * Math.Log10(4 * delta / (drohr_e * 0.001)))


            ' A-bewertung der Schalleistungspegel
            lwaa500 = CSng(lwa500 - 3.2)
            ' A-weighting, power summation and lpaa repeat the first pass exactly and overwrite
            ' lwaa and lpaa with the pawirk values.
            lwaa1000 = lwa1000
            lwaa2000 = CSng(lwa2000 + 1.2)
            lwaa4000 = CSng(lwa4000 + 1.0)
            lwaa8000 = CSng(lwa8000 - 1.1)

            'A bewertetem Gesamtschalleistungspegel
            lwaa = CSng(10.0 * Math.Log10((10.0 ^ (0.1 * lwaa500)) + (10.0 ^ (0.1 * lwaa1000)) + (10.0 ^ (0.1 * lwaa2000)) + (10.0 ^ (0.1 * lwaa4000)) + (10.0 ^ (0.1 * lwaa8000))))

            ' Äußerer Schalldruckpegel Pegel
            lpaa = CSng(lwaa - 10.0 * Math.Log10((CSng(Math.PI) * delta / 1) * ((drohr_e * 0.001) / 1.0 + 2.0)))

            'Debug
            Call UTILITYDebugAusgabe(TW, "Schallpegel VDMA 24422 1.89", 1, 1, 0)
            Call UTILITYDebugAusgabe(TW, "Abblasen auf Austrittsdruck", 2, 2, 0)
            ' This trace prints the actual pawirk, matching the pass whose values go back to the
            ' caller.
            Call UTILITYDebugAusgabe(TW, "pawirk           [bar abs]: " & UTILITYMyFormat(pawirk, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwaa             [dB(A)  ]: " & UTILITYMyFormat(lwaa, 20) & " |" & "Aeusserer a-bewerteter Schalleistungspegel", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lpaa             [dB(A)  ]: " & UTILITYMyFormat(lpaa, 20) & " |" & "Aeusserer a-bewerteter Schaldruckpegel", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwa500           [dB(A)  ]: " & UTILITYMyFormat(lwa500, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwa1000          [dB(A)  ]: " & UTILITYMyFormat(lwa1000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwa2000          [dB(A)  ]: " & UTILITYMyFormat(lwa2000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwa4000          [dB(A)  ]: " & UTILITYMyFormat(lwa4000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwa8000          [dB(A)  ]: " & UTILITYMyFormat(lwa8000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwaa500          [dB(A)  ]: " & UTILITYMyFormat(lwaa500, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwaa1000         [dB(A)  ]: " & UTILITYMyFormat(lwaa1000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwaa2000         [dB(A)  ]: " & UTILITYMyFormat(lwaa2000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwaa4000         [dB(A)  ]: " & UTILITYMyFormat(lwaa4000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwaa8000         [dB(A)  ]: " & UTILITYMyFormat(lwaa8000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwi500           [dB(A)  ]: " & UTILITYMyFormat(lwi500, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwi1000          [dB(A)  ]: " & UTILITYMyFormat(lwi1000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwi2000          [dB(A)  ]: " & UTILITYMyFormat(lwi2000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwi4000          [dB(A)  ]: " & UTILITYMyFormat(lwi4000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwi8000          [dB(A)  ]: " & UTILITYMyFormat(lwi8000, 20) & " |", 3, 3, 0)


        ElseIf aggregat = "F" Then


            ' ************************************************************************************
            ' Schallabstrahlung bei Flüssigkeiten
            '  pewirk Systemdruck durch Druckumrechnung
            ' ************************************************************************************


            ' Vorbelegungen
            Dim eta, omega, DI, pi, m_x_1, C0, C1 As Single
            ' eta = 0.91 adds -20 log10(0.91) ≈ +0.82 dB to lwi, and DI = -8 scales C1 by 10^-8.
            eta = 0.91
            omega = 0.0
            DI = -8.0
            pi = 0.0
            ' The liquid branch uses the inlet density from ve throughout, for lwi and again for
            ' the Lpowa terms; va does not enter this branch.
            epsi = 1 / ve
            ' pewirk must differ from pv, or m_x_1 divides by zero, and C0 = pewirk - 1 must be
            ' positive for its logarithm in lwi. Example: pewirk = 11 and pv = 1 give m_x_1 = 10 /
            ' 10 = 1 and C0 = 10, which adds 10 dB.
            m_x_1 = (pewirk - 1) / (pewirk - pv)
            C0 = pewirk - 1
            C1 = CSng(10 ^ DI * m_x_1 ^ ck)

            'Wk : Schallleistungspegel für Durchflussorgan
            lwi = CSng(134.4 + 10.0 * Math.Log10(C1) + 10.0 * Math.Log10(qmwirk * 3600) + 10.0 * Math.Log10(C0) - 10.0 * Math.Log10(epsi) - 20.0 * Math.Log10(eta))

            ' Liquid bands fall 3.01 dB per octave from lwi - 2.9, the reverse slope of the gas
            ' bands: 500 Hz gets lwi - 2.9, 1000 Hz lwi - 5.91, 8000 Hz lwi - 14.94.
            lwi500 = CSng(lwi - 10.0 * Math.Log10(1.0) - 2.9)
            lwi1000 = CSng(lwi - 10.0 * Math.Log10(2.0) - 2.9)
            lwi2000 = CSng(lwi - 10.0 * Math.Log10(4.0) - 2.9)
            lwi4000 = CSng(lwi - 10.0 * Math.Log10(8.0) - 2.9)
            lwi8000 = CSng(lwi - 10.0 * Math.Log10(16.0) - 2.9)

            ' Same deltap200 rule and floor of 3 as in the gas branch.
            deltap200 = CSng(System.Math.Max((1.5 * drohr_e * ((pansprech - 1) / 10)) / (200 - ((pansprech - 1) / 10)), 3.0))

            mue = 7800
            maa = 5100
            epsi = 1 / ve
            ' kappa is a fixed 1440 for liquid instead of being derived from pressure and density.
            ' With delta = 3 the lwa radiation term is 10 log10(12 / d); drohr_e = 100 gives 10
            ' log10(120) ≈ 20.8 dB.
            kappa = 1440
            A_konstant = CSng(maa / (CSng(Math.PI) * drohr_e * 0.001))
            delta = 3

            ' The liquid frequency term is 20 log10(A/f + (f/A)^1.5) with f from 500 to 8000. For
            ' A = 16234 the 500 band gives 32.47 + 0.005, about 30.2 dB. The 8000 band gives 2.03
            ' + 0.35 = 2.38, about 7.5 dB.
            Lpowa500 = CSng(10.0 + 10.0 * Math.Log10((maa * mue * deltap200) / (kappa * epsi * drohr_e)) + 20.0 * Math.Log10(A_konstant / 500 + (500 / A_konstant) ^ 1.5))
            Lpowa1000 = CSng(10.0 + 10.0 * Math.Log10((maa * mue * deltap200) / (kappa * epsi * drohr_e)) + 20.0 * Math.Log10(A_konstant / 1000 + (1000 / A_konstant) ^ 1.5))
            Lpowa2000 = CSng(10.0 + 10.0 * Math.Log10((maa * mue * deltap200) / (kappa * epsi * drohr_e)) + 20.0 * Math.Log10(A_konstant / 2000 + (2000 / A_konstant) ^ 1.5))
            Lpowa4000 = CSng(10.0 + 10.0 * Math.Log10((maa * mue * deltap200) / (kappa * epsi * drohr_e)) + 20.0 * Math.Log10(A_konstant / 4000 + (4000 / A_konstant) ^ 1.5))
            Lpowa8000 = CSng(10.0 + 10.0 * Math.Log10((maa * mue * deltap200) / (kappa * epsi * drohr_e)) + 20.0 * Math.Log10(A_konstant / 8000 + (8000 / A_konstant) ^ 1.5))

            ' Compared with gas, each liquid lwa also subtracts 17.37 * delta / (2 d) * 10^(-Lpowa
            ' / 10). With delta = 3 and d = 0.1 m the factor is 260.6, so Lpowa = 30 dB removes
            ' about 0.26 dB and Lpowa = 20 dB about 2.6 dB.
            lwa500 = CSng(lwi500 - 17.37 * delta / (2 * drohr_e * 0.001) * 10.0 ^ (-0.1 * Lpowa500) - Lpowa500 + 10.0 * Math.Log10(4 * delta / (drohr_e * 0.001)))
            lwa1000 = CSng(lwi1000 - 17.37 * delta / (2 * drohr_e * 0.001) * 10.0 ^ (-0.1 * Lpowa1000) - Lpowa1000 + 10.0 * Math.Log10(4 * delta / (drohr_e * 0.001)))
            lwa2000 = CSng(lwi2000 - 17.37 * delta / (2 * drohr_e * 0.001) * 10.0 ^ (-0.1 * Lpowa2000) - Lpowa2000 + 10.0 * Math.Log10(4 * delta / (drohr_e * 0.001)))
            lwa4000 = CSng(lwi4000 - 17.37 * delta / (2 * drohr_e * 0.001) * 10.0 ^ (-0.1 * Lpowa4000) - Lpowa4000 + 10.0 * Math.Log10(4 * delta / (drohr_e * 0.001)))
            lwa8000 = CSng(lwi8000 - 17.37 * delta / (2 * drohr_e * 0.001) * 10.0 ^ (-0.1 * Lpowa8000) - Lpowa8000 + 10.0 * Math.Log10(4 * delta / (drohr_e * 0.001)))

            ' A-bewertung der Schalleistungspegel
            lwaa500 = CSng(lwa500 - 3.2)
            ' A-weighting and power summation match the gas branch. lpaa uses delta = 3 here, so
            ' for d = 0.1 m it subtracts 10 log10(pi * 3 * 2.1) ≈ 13.0 dB.
            lwaa1000 = lwa1000
            lwaa2000 = CSng(lwa2000 + 1.2)
            lwaa4000 = CSng(lwa4000 + 1.0)
            lwaa8000 = CSng(lwa8000 - 1.1)

            'A bewertetem Gesamtschalleistungspegel
            lwaa = CSng(10.0 * Math.Log10((10.0 ^ (0.1 * lwaa500)) + (10.0 ^ (0.1 * lwaa1000)) + (10.0 ^ (0.1 * lwaa2000)) + (10.0 ^ (0.1 * lwaa4000)) + (10.0 ^ (0.1 * lwaa8000))))

            ' Äußerer Schalldruckpegel Pegel
            lpaa = CSng(lwaa - 10.0 * Math.Log10((CSng(Math.PI) * delta / 1) * ((drohr_e * 0.001) / 1.0 + 2.0)))

            ' Debug
            Call UTILITYDebugAusgabe(TW, "Schallpegel VDMA 24422 1.89", 1, 1, 0)
            Call UTILITYDebugAusgabe(TW, "Abblasen auf Austrittsdruck", 2, 2, 0)
            ' pawirk is printed as the literal 1 because this pass used the drop to 1 bar in both
            ' m_x_1 and C0.
            Call UTILITYDebugAusgabe(TW, "pawirk           [bar abs]: " & UTILITYMyFormat(1, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwaa             [dB(A)  ]: " & UTILITYMyFormat(lwaa, 20) & " |" & "Aeusserer a-bewerteter Schalleistungspegel", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lpaa             [dB(A)  ]: " & UTILITYMyFormat(lpaa, 20) & " |" & "Aeusserer a-bewerteter Schaldruckpegel", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwa500           [dB(A)  ]: " & UTILITYMyFormat(lwa500, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwa1000          [dB(A)  ]: " & UTILITYMyFormat(lwa1000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwa2000          [dB(A)  ]: " & UTILITYMyFormat(lwa2000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwa4000          [dB(A)  ]: " & UTILITYMyFormat(lwa4000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwa8000          [dB(A)  ]: " & UTILITYMyFormat(lwa8000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwaa500          [dB(A)  ]: " & UTILITYMyFormat(lwaa500, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwaa1000         [dB(A)  ]: " & UTILITYMyFormat(lwaa1000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwaa2000         [dB(A)  ]: " & UTILITYMyFormat(lwaa2000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwaa4000         [dB(A)  ]: " & UTILITYMyFormat(lwaa4000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwaa8000         [dB(A)  ]: " & UTILITYMyFormat(lwaa8000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwi500           [dB(A)  ]: " & UTILITYMyFormat(lwi500, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwi1000          [dB(A)  ]: " & UTILITYMyFormat(lwi1000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwi2000          [dB(A)  ]: " & UTILITYMyFormat(lwi2000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwi4000          [dB(A)  ]: " & UTILITYMyFormat(lwi4000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwi8000          [dB(A)  ]: " & UTILITYMyFormat(lwi8000, 20) & " |", 3, 3, 0)


            ' ************************************************************************
            ' Aeusserer Schalldruckpegel Systemdruck
            ' Formelzeichen
            ' qmwirk   Massenstrom
            ' pewirk   absoluter Systemdruck
            ' pawirk   absoluter Austrittsdruck
            ' ************************************************************************

            ' Entspannung nicht bis Atmosphärendruck , sondern bis Austritsdruck pawirk


            m_x_1 = (pewirk - pawirk) / (pewirk - pv)

            ' The second liquid pass replaces 1 bar by pawirk in m_x_1 and C0, so pawirk must be
            ' below pewirk for C0 > 0. Example pewirk = 11, pawirk = 3, pv = 1: m_x_1 = 0.8 and C0
            ' = 8, so 10 log10(C0) falls from 10.0 to 9.0 dB. The results overwrite the first
            ' pass.
            C0 = pewirk - pawirk
            C1 = CSng(10 ^ DI * m_x_1 ^ ck)

            'Wk : Schallleistungspegel für Durchflussorgan
            lwi = CSng(134.4 + 10.0 * Math.Log10(C1) + 10.0 * Math.Log10(qmwirk * 3600) + 10.0 * Math.Log10(C0) - 10.0 * Math.Log10(epsi) - 20.0 * Math.Log10(eta))

            lwi500 = CSng(lwi - 10.0 * Math.Log10(1.0) - 2.9)
            lwi1000 = CSng(lwi - 10.0 * Math.Log10(2.0) - 2.9)
            lwi2000 = CSng(lwi - 10.0 * Math.Log10(4.0) - 2.9)
            lwi4000 = CSng(lwi - 10.0 * Math.Log10(8.0) - 2.9)
            lwi8000 = CSng(lwi - 10.0 * Math.Log10(16.0) - 2.9)

            deltap200 = CSng(System.Math.Max((1.5 * drohr_e * ((pansprech - 1) / 10)) / (200 - ((pansprech - 1) / 10)), 3.0))

            mue = 7800
            maa = 5100
            ' epsi, kappa and delta receive the same values as in the first liquid pass, so only
            ' lwi differs between the two passes.
            epsi = 1 / ve
            kappa = 1440
            A_konstant = CSng(maa / (CSng(Math.PI) * drohr_e * 0.001))
            delta = 3

            Lpowa500 = CSng(10.0 + 10.0 * Math.Log10((maa * mue * deltap200) / (kappa * epsi * drohr_e)) + 20.0 * Math.Log10(A_konstant / 500 + (500 / A_konstant) ^ 1.5))
            Lpowa1000 = CSng(10.0 + 10.0 * Math.Log10((maa * mue * deltap200) / (kappa * epsi * drohr_e)) + 20.0 * Math.Log10(A_konstant / 1000 + (1000 / A_konstant) ^ 1.5))
            Lpowa2000 = CSng(10.0 + 10.0 * Math.Log10((maa * mue * deltap200) / (kappa * epsi * drohr_e)) + 20.0 * Math.Log10(A_konstant / 2000 + (2000 / A_konstant) ^ 1.5))
            Lpowa4000 = CSng(10.0 + 10.0 * Math.Log10((maa * mue * deltap200) / (kappa * epsi * drohr_e)) + 20.0 * Math.Log10(A_konstant / 4000 + (4000 / A_konstant) ^ 1.5))
            Lpowa8000 = CSng(10.0 + 10.0 * Math.Log10((maa * mue * deltap200) / (kappa * epsi * drohr_e)) + 20.0 * Math.Log10(A_konstant / 8000 + (8000 / A_konstant) ^ 1.5))

            lwa500 = CSng(lwi500 - 17.37 * delta / (2 * drohr_e * 0.001) * 10.0 ^ (-0.1 * Lpowa500) - Lpowa500 + 10.0 * Math.Log10(4 * delta / (drohr_e * 0.001)))
            lwa1000 = CSng(lwi1000 - 17.37 * delta / (2 * drohr_e * 0.001) * 10.0 ^ (-0.1 * Lpowa1000) - Lpowa1000 + 10.0 * Math.Log10(4 * delta / (drohr_e * 0.001)))
            lwa2000 = CSng(lwi2000 - 17.37 * delta / (2 * drohr_e * 0.001) * 10.0 ^ (-0.1 * Lpowa2000) - Lpowa2000 + 10.0 * Math.Log10(4 * delta / (drohr_e * 0.001)))
            lwa4000 = CSng(lwi4000 - 17.37 * delta / (2 * drohr_e * 0.001) * 10.0 ^ (-0.1 * Lpowa4000) - Lpowa4000 + 10.0 * Math.Log10(4 * delta / (drohr_e * 0.001)))
            lwa8000 = CSng(lwi8000 - 17.37 * delta / (2 * drohr_e * 0.001) * 10.0 ^ (-0.1 * Lpowa8000) - Lpowa8000 + 10.0 * Math.Log10(4 * delta / (drohr_e * 0.001)))

            ' A-bewertung der Schalleistungspegel
            lwaa500 = CSng(lwa500 - 3.2)
            lwaa1000 = lwa1000
            lwaa2000 = CSng(lwa2000 + 1.2)
            lwaa4000 = CSng(lwa4000 + 1.0)
            lwaa8000 = CSng(lwa8000 - 1.1)

            'A bewertetem Gesamtschalleistungspegel
            lwaa = CSng(10.0 * Math.Log10((10.0 ^ (0.1 * lwaa500)) + (10.0 ^ (0.1 * lwaa1000)) + (10.0 ^ (0.1 * lwaa2000)) + (10.0 ^ (0.1 * lwaa4000)) + (10.0 ^ (0.1 * lwaa8000))))

            ' Äußerer Schalldruckpegel Pegel
            lpaa = CSng(lwaa - 10.0 * Math.Log10((CSng(Math.PI) * delta / 1) * ((drohr_e * 0.001) / 1.0 + 2.0)))

            ' Debug
            Call UTILITYDebugAusgabe(TW, "Schallpegel VDMA 24422 1.89", 1, 1, 0)
            Call UTILITYDebugAusgabe(TW, "Abblasen auf Austrittsdruck", 2, 2, 0)
            ' This trace shows the pawirk pass, whose values remain in the ByRef outputs.
            Call UTILITYDebugAusgabe(TW, "pawirk           [bar abs]: " & UTILITYMyFormat(pawirk, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwaa             [dB(A)  ]: " & UTILITYMyFormat(lwaa, 20) & " |" & "Aeusserer a-bewerteter Schalleistungspegel", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lpaa             [dB(A)  ]: " & UTILITYMyFormat(lpaa, 20) & " |" & "Aeusserer a-bewerteter Schaldruckpegel", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwa500           [dB(A)  ]: " & UTILITYMyFormat(lwa500, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwa1000          [dB(A)  ]: " & UTILITYMyFormat(lwa1000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwa2000          [dB(A)  ]: " & UTILITYMyFormat(lwa2000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwa4000          [dB(A)  ]: " & UTILITYMyFormat(lwa4000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwa8000          [dB(A)  ]: " & UTILITYMyFormat(lwa8000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwaa500          [dB(A)  ]: " & UTILITYMyFormat(lwaa500, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwaa1000         [dB(A)  ]: " & UTILITYMyFormat(lwaa1000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwaa2000         [dB(A)  ]: " & UTILITYMyFormat(lwaa2000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwaa4000         [dB(A)  ]: " & UTILITYMyFormat(lwaa4000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwaa8000         [dB(A)  ]: " & UTILITYMyFormat(lwaa8000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwi500           [dB(A)  ]: " & UTILITYMyFormat(lwi500, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwi1000          [dB(A)  ]: " & UTILITYMyFormat(lwi1000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwi2000          [dB(A)  ]: " & UTILITYMyFormat(lwi2000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwi4000          [dB(A)  ]: " & UTILITYMyFormat(lwi4000, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lwi8000          [dB(A)  ]: " & UTILITYMyFormat(lwi8000, 20) & " |", 3, 3, 0)


        End If

        ' *************************************************************************
        ' Lp = weighted sound pressure level (A-weighted)
        ' in Meter length (lp1At)
        ' and in one Foot length (lp30At)
        ' **********************************************************************

        Dim c, lf23, pr, prAt, lf23At As Single

        ' This stage works only from the pressure ratio, flow and gas properties, not from either
        ' pipe diameter. prAt is the ratio of pewirk to 1 bar absolute and must be positive for
        ' its logarithm.
        If aggregat = "G" Then

            prAt = pewirk / 1
            ' lf23 is piecewise in the pressure ratio and the two lines meet at 2.8: 93.45 *
            ' log10(2.8) + 12.21 ≈ 54.0 and 5.43 * log10(2.8) + 51.57 ≈ 54.0, so the switch causes
            ' no jump. Above the break the level rises only about 5.4 dB per decade.
            If prAt < 2.8 Then lf23At = CSng(93.45 * Math.Log10(prAt) + 12.21)
            If prAt >= 2.8 Then lf23At = CSng(5.43 * Math.Log10(prAt) + 51.57)

            ' c uses isex directly, not the floored kap. isex = 1.4, te = 300 and m = 29 give
            ' sqrt(14.48) ≈ 3.81 and c ≈ 347; m must be nonzero.
            c = CSng(91.2 * (isex * te / m) ^ 0.5)
            ' qmwirk = 1 and c = 347 give 10 log10(0.5 * 120400) ≈ 47.8, so with lf23At = 54 the
            ' result is about 101.8.
            lp30At = CSng(lf23At + 10.0 * Math.Log10(0.5 * qmwirk * (c ^ 2)))
            ' Subtracting 20 log10(1/30) adds 29.54 dB, rescaling the level from distance 30 to
            ' distance 1 by the inverse-square law.
            lp1At = CSng(lp30At - 20.0 * Math.Log10(1.0 / 30.0))

            ' The same chain is repeated with pr = pewirk / pawirk to give lp30 and lp1, while the
            ' At pair keeps the 1-bar variant; pawirk must be nonzero.
            pr = pewirk / pawirk
            If pr < 2.8 Then lf23 = CSng(93.45 * Math.Log10(pr) + 12.21)
            If pr >= 2.8 Then lf23 = CSng(5.43 * Math.Log10(pr) + 51.57)

            ' c is recomputed from identical inputs and equals the value above.
            c = CSng(91.2 * (isex * te / m) ^ 0.5)
            lp30 = CSng(lf23 + 10.0 * Math.Log10(0.5 * qmwirk * (c ^ 2)))
            lp1 = CSng(lp30 - 20.0 * Math.Log10(1.0 / 30.0))

            'Debug
            Call UTILITYDebugAusgabe(TW, "Schallpegel API 521 fifth edition january 2007 , 7.3.4.3 Noise Seite 134", 1, 1, 0)
            Call UTILITYDebugAusgabe(TW, "Abblasen in die Atmosphaere", 2, 2, 0)
            Call UTILITYDebugAusgabe(TW, "pawirk           [bar abs]: " & UTILITYMyFormat(1, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "prat             [bar abs]: " & UTILITYMyFormat(prAt, 20) & " |" & "prAT = pewirk / pawirk <- Entspannung auf Atmosphaerendruck", 3, 3, 0)
            ' The trace repeats the branch condition so it prints the formula that was actually
            ' applied.
            If prAt < 2.8 Then Call UTILITYDebugAusgabe(TW, "lf23At           [       ]: " & UTILITYMyFormat(lf23At, 20) & " |" & "lf23At = 93.45 * Math.Log10(prAt) + 12.21", 3, 3, 0)
            If prAt >= 2.8 Then Call UTILITYDebugAusgabe(TW, "lf23At           [       ]: " & UTILITYMyFormat(lf23At, 20) & " |" & "lf23At = 5.43 * Math.Log10(prAt) + 51.57", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "c                [m/s    ]: " & UTILITYMyFormat(c, 20) & " |" & "Formel 68 , c = 91.2 * (isex * te / m) ^ 0.5 ", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lp30At           [dB     ]: " & UTILITYMyFormat(lp30At, 20) & " |" & "Formel 67 , lp30At = lf23At + 10 * Math.Log10(0.5 * qmwirk * c ^ 2)", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lp1At            [dB     ]: " & UTILITYMyFormat(lp1At, 20) & " |" & "Formel 70 , lp1At = lp30At - 20 * Math.Log10(1.0 / 30.0) ", 3, 3, 0)

            'Debug
            Call UTILITYDebugAusgabe(TW, "Abblasen auf Austrittsdruck", 2, 2, 0)
            Call UTILITYDebugAusgabe(TW, "pawirk           [bar abs]: " & UTILITYMyFormat(pawirk, 20) & " |", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "pr               [bar abs]: " & UTILITYMyFormat(pr, 20) & " |" & "pr = pewirk / pawirk", 3, 3, 0)
            If pr < 2.8 Then Call UTILITYDebugAusgabe(TW, "lf23             [       ]: " & UTILITYMyFormat(lf23, 20) & " |" & "lf23 = 93.45 * Math.Log10(pr) + 12.21", 3, 3, 0)
            If pr >= 2.8 Then Call UTILITYDebugAusgabe(TW, "lf23             [       ]: " & UTILITYMyFormat(lf23, 20) & " |" & "lf23 = 5.43 * Math.Log10(pr) + 51.57", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "c                [m/s    ]: " & UTILITYMyFormat(c, 20) & " |" & "Formel 68 , c = 91.2 * (isex * te / m) ^ 0.5 ", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lp30             [dB     ]: " & UTILITYMyFormat(lp30, 20) & " |" & "Formel 67 , lp30 = lf23 + 10 * Math.Log10(0.5 * qmwirk * c ^ 2)", 3, 3, 0)
            Call UTILITYDebugAusgabe(TW, "lp1              [dB     ]: " & UTILITYMyFormat(lp1, 20) & " |" & "Formel 70 , lp1 = lp30 - 20 * Math.Log10(1.0 / 30.0) ", 3, 3, 0)


        ElseIf aggregat = "F" Then

            ' For liquid, pr, lf23 and c are zeroed so the trace prints defined values, and all
            ' four level outputs of this stage are set to 0.
            pr = 0
            lf23 = 0
            c = 0

            'Bei Aggregat "F" wird keine Schallberechnung durchgeführt

            lp30 = 0
            lp1 = 0
            lp30At = 0
            lp1At = 0

            'Debug
            Call UTILITYDebugAusgabe(TW, "Schallpegel API 521 fifth edition january 2007 , 7.3.4.3 Noise Seite 134", 1, 1, 0)
            Call UTILITYDebugAusgabe(TW, "Bei Aggregat 'F' wird keine Schallberechnung durchgefuehrt", 1, 1, 0)
            Call UTILITYDebugAusgabe(TW, "pr               [bar abs]: " & UTILITYMyFormat(pr, 20) & " |", 2, 2, 0)
            Call UTILITYDebugAusgabe(TW, "lf23             [       ]: " & UTILITYMyFormat(lf23, 20) & " |", 2, 2, 0)
            Call UTILITYDebugAusgabe(TW, "c                [m/s    ]: " & UTILITYMyFormat(c, 20) & " |", 2, 2, 0)
            Call UTILITYDebugAusgabe(TW, "lp30At           [dB     ]: " & UTILITYMyFormat(lp30At, 20) & " |", 2, 2, 0)
            Call UTILITYDebugAusgabe(TW, "lp1At            [dB     ]: " & UTILITYMyFormat(lp1At, 20) & " |", 2, 2, 0)

        End If

        ' ***************************************************************************
        ' Schallleistungspegel of Abstrahlung durch kleine Öffnung bei Ausströmen
        '  ISO 4126-9:2008(E)   Annex F  (informative) Seite 30
        ' Strahlung wenn Strahlorgan nicht unter Flüssigkeitsspiegel
        ' ***************************************************************************

        Dim d, v, u, r As Single

        ' d converts the outlet diameter drohr_a from mm to m. v and u take the outlet specific
        ' volume va and the velocity wn, and r is a fixed distance of 1 used only in pslr.
        d = CSng(10.0 ^ -3.0 * drohr_a)  ' Wert in Meter
        v = va
        u = wn
        r = 1

        ' This stage is computed only for gas; drohr_a, va and wn must be positive for the
        ' logarithms.
        If aggregat = "G" Then

            ' pwl grows by 80 log10(u), about 24 dB per doubling of velocity, and by 20 log10(d),
            ' about 6 dB per doubling of diameter. Example d = 0.1 m, va = 0.5, u = 300 m/s: -20 +
            ' 3.01 + 198.2 - 53 ≈ 128.2 dB.
            pwl = CSng(20.0 * Math.Log10(d) - 10.0 * Math.Log10(v) + 80.0 * Math.Log10(u) - 53.0)
            ' pslr spreads pwl over the area 2 pi r^2. With r = 1 that subtracts 10 log10(6.28) ≈
            ' 8.0 dB, giving about 120.2 in the example.
            pslr = CSng(pwl - 10.0 * Math.Log10(2.0 * CSng(Math.PI) * r ^ 2))

            'Debug
            Call UTILITYDebugAusgabe(TW, "Schallpegel ISO 4126-9:2008(E) , Annex F (informative) Seite 30", 1, 1, 0)
            Call UTILITYDebugAusgabe(TW, "d                [m      ]: " & UTILITYMyFormat(d, 20) & " |" & "10 ^ -3 * drohr_a", 2, 2, 0)
            Call UTILITYDebugAusgabe(TW, "v                [m3/kg  ]: " & UTILITYMyFormat(v, 20) & " |" & "va", 2, 2, 0)
            Call UTILITYDebugAusgabe(TW, "u                [m/s    ]: " & UTILITYMyFormat(u, 20) & " |" & "wn", 2, 2, 0)
            Call UTILITYDebugAusgabe(TW, "r                [m      ]: " & UTILITYMyFormat(r, 20) & " |", 2, 2, 0)
            ' The traced formula texts are written out by hand, so a change to pwl or pslr leaves
            ' these labels stating the old formula unless they are edited too.
            Call UTILITYDebugAusgabe(TW, "pwl              [dB     ]: " & UTILITYMyFormat(pwl, 20) & " |" & "pwl = 20 * Math.Log10(d) - 10 * Math.Log10(v) + 80 * Math.Log10(u) - 53", 2, 2, 0)
            Call UTILITYDebugAusgabe(TW, "pslr             [dB     ]: " & UTILITYMyFormat(pslr, 20) & " |" & "pslr = pwl - 10 * Math.Log10(2 * PI * r ^ 2)", 2, 2, 0)


        ElseIf aggregat = "F" Then

            ' Liquid returns zero for both outputs of this stage.
            pwl = 0
            pslr = 0

            'Debug
            Call UTILITYDebugAusgabe(TW, "Schallpegel ISO 4126-9:2008(E) , Annex F (informative) Seite 30", 1, 1, 0)
            Call UTILITYDebugAusgabe(TW, "Bei Aggregat 'F' wird keine Schallberechnung durchgefuehrt", 1, 1, 0)
            Call UTILITYDebugAusgabe(TW, "pwl              [dB     ]: " & UTILITYMyFormat(pwl, 20) & " |", 2, 2, 0)
            Call UTILITYDebugAusgabe(TW, "pslr             [dB     ]: " & UTILITYMyFormat(pslr, 20) & " |", 2, 2, 0)

        End If

        ' The blank trace line separates this routine's output from whatever is traced next.
        Call UTILITYDebugAusgabe(TW, " ", 0, 0, 0)
        ' Utility_ErrPos moves from "01:A_LAUT" to "99:A_LAUT" only once every stage has run, so a
        ' value still at "01" shows the routine was entered but did not reach its end.
        Utility_ErrPos = "99:A_LAUT"

    End Sub

End Module
