' Two independent calculations for relief flow. A_FALT reads a temperature-dependent factor from a
' table string and interpolates it linearly. A_Reaktionskraefte computes reaction forces at a pipe
' inlet (fe) and outlet (fa) from absolute pressures in bar, mass flows in kg/s and diameters in
' mm, with separate gas, liquid and gas/liquid paths chosen by medium_art. Each intermediate value
' is written to the TextWriterTraceListener through UTILITYDebugAusgabe. A_FALT also writes its
' entry and exit markers into Utility.Utility_ErrPos, which is shared state.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System
#If USEADLABEL = 1 Then
Imports ADLABELEXLib
#End If

Partial Module BerechnenAllgemein
    ''' <summary>
    ''' Returns faktor for temperature te in Kelvin, read from the text after "|" in w_faltenbalg,
    ''' laid out as "factors~temperatures" with comma-separated lists. faktor is only assigned on
    ''' success or when te is at most 20 °C, so callers must preset it. fehler is -1 on any format
    ''' failure and 0 otherwise.
    ''' </summary>
    Public Sub A_FALT(ByVal te As Single, ByVal w_faltenbalg As String, ByRef faktor As Single, ByRef fehler As Integer)
        Dim bis As Integer
        ' Marks entry in the shared error-position field; every exit path, including each GoTo,
        ' ends at label 1000, which sets the exit marker.
        Utility.Utility_ErrPos = "01:A_FALT"

        ' Stays -1 when there is no "|" or no "~", or when either list is "-/-" or empty; those
        ' paths skip the calculation entirely.
        fehler = -1

        bis = InStr(w_faltenbalg, "|")
        If bis > 0 Then
            Dim faltenbalg As String
            ' Everything left of the first "|" is discarded; only the table part is parsed.
            faltenbalg = Trim(Mid(w_faltenbalg, bis + 1))
            bis = InStr(faltenbalg, "~")
            If bis > 0 Then
                Dim strT, strF As String
                ' The part before "~" supplies the factor values and the part after it supplies
                ' the Celsius temperature nodes, despite the array names used below.
                strF = Trim(Mid(faltenbalg, 1, bis - 1))
                strT = Trim(Mid(faltenbalg, bis + 1))
                If strF = "-/-" Or strF = "" Then GoTo 1000
                If strT = "-/-" Or strT = "" Then GoTo 1000

                Dim n_faltenbalgString(), m_temperaturString() As String ' Strings
                Dim n_faltenbalgint, m_temperaturint As Integer             ' Grenzen Interpolationsbereiche
                ' Val yields 0 for text it cannot read as a number, so a malformed entry becomes a
                ' zero node rather than an error.
                m_temperaturString = Split(strF, ",")
                ' The loop below runs up to this bound of the factor list and indexes the
                ' temperature list with the same i. A shorter temperature list therefore raises
                ' inside the Try and sets fehler to -1.
                n_faltenbalgint = UBound(m_temperaturString)
                Dim m_temperatur(n_faltenbalgint) As Single
                Dim i As Integer
                For i = 0 To n_faltenbalgint
                    m_temperatur(i) = Val(m_temperaturString(i))   ' Reales Array
                Next i

                n_faltenbalgString = Split(strT, ",")
                m_temperaturint = UBound(n_faltenbalgString)
                Dim n_faltenbalg(m_temperaturint) As Integer
                For i = 0 To m_temperaturint
                    ' Val returns a Double that is narrowed to Integer here, so fractional
                    ' temperature nodes are rounded.
                    n_faltenbalg(i) = Val(n_faltenbalgString(i))   ' Reales Array
                Next i

                ' Must be reset before the Try, because the Catch only ever sets -1.
                fehler = 0 ' Initialisierung muss Null sein da bei Fehler sofort -1 gesetzt wird 

                Try
                    ' At or below 20 °C, no table lookup is done and the factor is 1.
                    If te - 273.15 <= 20 Then
                        faktor = 1
                    Else
                        ' Finds the first node at or above the temperature, starting at i = 1 so
                        ' that i - 1 is always a valid lower node. If no node reaches te, the loop
                        ' ends with faktor unchanged and fehler 0.
                        For i = 1 To n_faltenbalgint
                            If n_faltenbalg(i) >= te - 273.15 Then
                                ' Linear interpolation between nodes i-1 and i. Example
                                ' "…|1,0.9,0.8~20,100,200" with te = 423.15 K (150 °C): i = 2
                                ' matches, giving (0.8-0.9)/(200-100)*(150-100)+0.9 = 0.85.
                                faktor = CSng((m_temperatur(i) - m_temperatur(i - 1)) / (n_faltenbalg(i) - n_faltenbalg(i - 1)) * (te - 273.15 - n_faltenbalg(i - 1)) + m_temperatur(i - 1))
                                GoTo 1000
                            End If
                        Next i
                    End If
                Catch ex As Exception
                    ' Any exception in the lookup, such as an index past the end of a list,
                    ' reports failure; faktor may still hold its earlier value.
                    fehler = -1
                End Try
            End If
        Else
            ' Uralt
        End If

1000:   Utility.Utility_ErrPos = "99:A_FALT"
    End Sub

    ''' <summary>
    ''' Only wn, fe and fa are ByRef and reach the caller. ve, we, vn, fe_zu, fe_auf, fa_zu, fa_auf,
    ''' fa_gas and fa_fluess are ByVal, so they serve as local scratch and their incoming values are
    ''' overwritten. For a medium_art outside 1–4 and 6, no force is computed and fe, fa and wn keep
    ''' the caller's values.
    ''' </summary>
    Public Sub A_Reaktionskraefte(ByVal TW As TextWriterTraceListener, ByVal woher As String, ByVal medium_art As Single, ByVal te As Single, ByVal tn As Single, ByVal RealGasFaktor As Single, ByVal molmasse As Single, ByVal pewirk As Single, ByVal pn As Single, ByVal pgegen As Single, ByVal pgegen_kon As Single, ByVal pgegen_var As Single, ByVal pansprechwirk As Single, ByVal qmwirk As Single, ByVal qmwirk_gas As Single, ByVal qmwirk_fluess As Single, ByVal drohr_e As Single, ByVal drohr_a As Single, ByVal rho_fluess As Single, ByVal ve As Single, ByVal we As Single, ByVal vn As Single, ByRef wn As Single, ByVal fe_zu As Single, ByVal fe_auf As Single, ByVal fa_zu As Single, ByVal fa_auf As Single, ByVal fa_gas As Single, ByVal fa_fluess As Single, ByRef fe As Single, ByRef fa As Single)

        Dim fe_druck As Single
        Dim fa_druck As Single
        Dim fe_impuls As Single
        Dim fa_impuls As Single


        woher = Trim(UCase(woher))

        ' Every trace line is passed the same TW listener, so all output of one call lands in one
        ' trace.
        UTILITYDebugAusgabe(TW, " ", 0, 0, 0)

        ' Inlet side: codes 1–3 use the gas equation of state, and codes 4 and 6 use the liquid
        ' density.
        If medium_art = 1 Or medium_art = 2 Or medium_art = 3 Then

            ' Specific volume from the real-gas law, with 8314.3 as the universal gas constant per
            ' kmol and pewirk converted from bar to Pa by 1e5. Example: te = 300, RealGasFaktor =
            ' 1, molmasse = 28.96, pewirk = 11 gives about 0.0783 m³/kg.
            ve = CSng(8314.3 * te * RealGasFaktor / (molmasse * pewirk * 1.0E+05))
            ' Flow velocity = mass flow × specific volume / cross-section. The factor 1e-6
            ' converts the area from mm² to m².
            we = CSng(qmwirk * ve / ((drohr_e ^ 2) * CSng(PI) / 4 * 0.000001))
            ' Force from the set pressure on the inlet area. Subtracting 1 bar turns absolute
            ' pressure into roughly gauge pressure.
            fe_zu = CSng(((pansprechwirk - 1) * 1.0E+05) * (drohr_e ^ 2) * CSng(PI) / 4 * 0.000001)
            ' Pressure force at the flowing pressure plus momentum flux qm·w.
            fe_auf = CSng(((pewirk - 1) * 1.0E+05) * (drohr_e ^ 2) * CSng(PI) / 4 * 0.000001 + (qmwirk * we))
            ' The absolute difference makes fe non-negative whichever force is larger. Example for
            ' liquid: drohr_e = 100 mm gives an area of 0.007854 m², and pewirk = 11 with
            ' pansprechwirk = 10 gives 7854 N − 7069 N plus about 0.5 N of momentum, so fe ≈ 786
            ' N.
            fe = CSng(System.Math.Abs(fe_auf - fe_zu))

            ' fe_druck and fe_impuls only split fe_auf for the trace output and do not feed any
            ' result.
            fe_druck = CSng(((pewirk - 1) * 1.0E+05) * (drohr_e ^ 2) * CSng(PI) / 4 * 0.000001)
            fe_impuls = CSng(qmwirk * we)

            UTILITYDebugAusgabe(TW, "################################", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "## Reaktionskraft am EINTRITT ##", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "################################", 0, 0, 0)

            UTILITYDebugAusgabe(TW, "te           [GrdK     ] : " & UTILITYMyFormat(te, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "RealGasFaktor[         ] : " & UTILITYMyFormat(RealGasFaktor, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "molmasse     [         ] : " & UTILITYMyFormat(molmasse, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "pewirk       [bar abs  ] : " & UTILITYMyFormat(pewirk, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "drohr_e      [mm       ] : " & UTILITYMyFormat(drohr_e, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "pansprechwirk[bar abs  ] : " & UTILITYMyFormat(pansprechwirk, 20) & " |pansprechwirk = (100 + overpressure) / 100 * (pberechnen - 1) + 1", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "qmwirk       [kg/s     ] : " & UTILITYMyFormat(qmwirk, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, " ", 0, 0, 0)

            UTILITYDebugAusgabe(TW, "ve           [m3/kg    ] : " & UTILITYMyFormat(ve, 20) & " |ve = 8314.3 * te * RealGasFaktor / (molmasse * pewirk * 100000.0)", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "we           [m/s      ] : " & UTILITYMyFormat(we, 20) & " |we = qmwirk * ve / (drohr_e ^ 2 * PI / 4 * 0.000001)", 0, 0, 0)

            UTILITYDebugAusgabe(TW, "fe_druck     [N        ] : " & UTILITYMyFormat(fe_druck, 20) & " |fe_druck = (pewirk - 1) * 100000.0 * drohr_e ^ 2 * PI / 4 * 0.000001", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fe_impuls    [N        ] : " & UTILITYMyFormat(fe_impuls, 20) & " |fe_impuls = qmwirk * we", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fe_auf       [N        ] : " & UTILITYMyFormat(fe_auf, 20) & " |fe_auf = (pewirk - 1) * 100000.0 * drohr_e ^ 2 * PI / 4 * 0.000001 + qmwirk * we", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fe_zu        [N        ] : " & UTILITYMyFormat(fe_zu, 20) & " |fe_zu = (pansprechwirk - 1) * 100000.0 * drohr_e ^ 2 * PI / 4 * 0.000001", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fe           [N        ] : " & UTILITYMyFormat(fe, 20) & " |fe = Math.Abs(fe_auf - fe_zu)", 0, 0, 0)


        ElseIf medium_art = 4 Or medium_art = 6 Then

            ' The liquid path uses the reciprocal density as specific volume; a rho_fluess of zero
            ' gives an infinite value rather than an exception, because the division is
            ' floating-point.
            ve = 1 / rho_fluess
            we = CSng(qmwirk * ve / ((drohr_e ^ 2) * CSng(PI) / 4 * 0.000001))
            fe_zu = CSng(((pansprechwirk - 1) * 1.0E+05) * (drohr_e ^ 2) * CSng(PI) / 4 * 0.000001)
            fe_auf = CSng(((pewirk - 1) * 1.0E+05) * (drohr_e ^ 2) * CSng(PI) / 4 * 0.000001 + (qmwirk * we))
            fe = CSng(System.Math.Abs(fe_auf - fe_zu))

            fe_druck = CSng(((pewirk - 1) * 1.0E+05) * (drohr_e ^ 2) * CSng(PI) / 4 * 0.000001)
            fe_impuls = CSng(qmwirk * we)

            UTILITYDebugAusgabe(TW, "################################", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "## Reaktionskraft am EINTRITT ##", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "################################", 0, 0, 0)

            UTILITYDebugAusgabe(TW, "pewirk       [bar abs  ] : " & UTILITYMyFormat(pewirk, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "drohr_e      [mm       ] : " & UTILITYMyFormat(drohr_e, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "pansprechwirk[bar abs  ] : " & UTILITYMyFormat(pansprechwirk, 20) & " |pansprechwirk = (100 + overpressure) / 100 * (pberechnen - 1) + 1", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "qmwirk       [kg/s     ] : " & UTILITYMyFormat(qmwirk, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "rho_fluess   [kg/m3    ] : " & UTILITYMyFormat(rho_fluess, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, " ", 0, 0, 0)

            UTILITYDebugAusgabe(TW, "ve           [m3/kg    ] : " & UTILITYMyFormat(ve, 20) & " |ve = 1 / rho_fluess", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "we           [m/s      ] : " & UTILITYMyFormat(we, 20) & " |we = qmwirk * ve / (drohr_e ^ 2 * PI / 4 * 0.000001)", 0, 0, 0)

            UTILITYDebugAusgabe(TW, "fe_druck     [N        ] : " & UTILITYMyFormat(fe_druck, 20) & " |fe_druck = (pewirk - 1) * 100000.0 * drohr_e ^ 2 * PI / 4 * 0.000001", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fe_impuls    [N        ] : " & UTILITYMyFormat(fe_impuls, 20) & " |fe_impuls = qmwirk * we", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fe_auf       [N        ] : " & UTILITYMyFormat(fe_auf, 20) & " |fe_auf = (pewirk - 1) * 100000.0 * drohr_e ^ 2 * PI / 4 * 0.000001 + qmwirk * we", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fe_zu        [N        ] : " & UTILITYMyFormat(fe_zu, 20) & " |fe_zu = (pansprechwirk - 1) * 100000.0 * drohr_e ^ 2 * PI / 4 * 0.000001", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fe           [N        ] : " & UTILITYMyFormat(fe, 20) & " |fe = Math.Abs(fe_auf - fe_zu)", 0, 0, 0)

        End If


        ' Outlet side: the gas, liquid and gas/liquid branches are separate, so code 6 takes its
        ' own branch here, unlike the inlet.
        If medium_art = 1 Or medium_art = 2 Or medium_art = 3 Then   ' Gas
            ' The same gas law as the inlet, but evaluated at outlet temperature tn and outlet
            ' pressure pn.
            vn = CSng(8314.3 * tn * RealGasFaktor / (molmasse * pn * 1.0E+05))
            wn = CSng(qmwirk * vn / ((drohr_a ^ 2) * CSng(PI) / 4 * 0.000001))
            ' fa_zu uses the constant back pressure pgegen_kon, while fa_auf subtracts the
            ' variable back pressure pgegen_var. The two "-1" terms cancel, so the pressure part
            ' of fa_auf is (pn − pgegen_var)·1e5·area.
            fa_zu = CSng(((pgegen_kon - 1) * 1.0E+05) * (drohr_a ^ 2) * CSng(PI) / 4 * 0.000001)
            fa_auf = CSng((((pn - 1) - (pgegen_var - 1)) * 1.0E+05) * (drohr_a ^ 2) * CSng(PI) / 4 * 0.000001 + (qmwirk * wn))
            fa = CSng(System.Math.Abs(fa_auf - fa_zu))

            fa_druck = CSng(((pn - 1) * 1.0E+05) * (drohr_a ^ 2) * CSng(PI) / 4 * 0.000001)
            fa_impuls = CSng(qmwirk * wn)

            UTILITYDebugAusgabe(TW, "################################", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "## Reaktionskraft am AUSTRITT ##", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "################################", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "tn           [GrdK     ] : " & UTILITYMyFormat(tn, 20) & " |Austrittstemperatur (siehe A_PA)", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "RealGasFaktor[         ] : " & UTILITYMyFormat(RealGasFaktor, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "molmasse     [         ] : " & UTILITYMyFormat(molmasse, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "pn           [bar abs  ] : " & UTILITYMyFormat(pn, 20) & " |Austrittsdruck (siehe A_PA)", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "drohr_a      [mm       ] : " & UTILITYMyFormat(drohr_a, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "pgegen_kon   [bar abs  ] : " & UTILITYMyFormat(pgegen_kon, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "qmwirk       [kg/s     ] : " & UTILITYMyFormat(qmwirk, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, " ", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "vn           [m3/kg    ] : " & UTILITYMyFormat(vn, 20) & " |vn = 8314.3 * tn * RealGasFaktor / (mpolmasse * pn * 100000.0)", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "wn (wa)      [m/s      ] : " & UTILITYMyFormat(wn, 20) & " |wn = qmwirk * vn / (drohr_a ^ 2 * PI / 4 * 0.000001)", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fa_druck     [N        ] : " & UTILITYMyFormat(fa_druck, 20) & " |fa_druck = (pn - 1) * 100000.0 * drohr_a ^ 2 * PI / 4 * 0.000001", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fa_impuls    [N        ] : " & UTILITYMyFormat(fa_impuls, 20) & " |fa_impuls = qmwirk * wn", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fa_auf       [N        ] : " & UTILITYMyFormat(fa_auf, 20) & " |fa_auf = ((pn - 1) - (pgegen_var - 1)) * 100000.0 * drohr_a ^ 2 * PI / 4 * 0.000001 + qmwirk * wn", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fa_zu        [N        ] : " & UTILITYMyFormat(fa_zu, 20) & " |fa_zu = (pgegen_kon - 1) * 100000.0 * drohr_a ^ 2 * PI / 4 * 0.000001", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fa           [N        ] : " & UTILITYMyFormat(fa, 20) & " |fa = Math.Abs(fa_auf - fa_zu)", 0, 0, 0)

        ElseIf medium_art = 4 Then         ' Fluessig

            Dim qmF As Single   ' In Originalität hier nur einzelne Komponente
            ' Scales the mass flow by the square root of the ratio of pressure differences.
            ' Example: qmwirk = 2, pewirk = 11, pgegen_kon = 1, pgegen = 3 gives 2·√10/√8 ≈ 2.236
            ' kg/s. A negative difference makes Math.Sqrt return NaN, which then propagates into
            ' wn and fa.
            qmF = CSng(qmwirk * Math.Sqrt(pewirk - pgegen_kon) / Math.Sqrt(pewirk - pgegen))

            ' For liquid, the outlet specific volume equals the inlet one, because both come from
            ' rho_fluess alone.
            vn = 1 / rho_fluess
            wn = CSng(qmF * vn / ((drohr_a ^ 2) * CSng(PI) / 4 * 0.000001))
            fa_zu = CSng(((pgegen_kon - 1) * 1.0E+05) * (drohr_a ^ 2) * CSng(PI) / 4 * 0.000001)
            fa_auf = CSng((((pn - 1) - (pgegen_var - 1)) * 1.0E+05) * (drohr_a ^ 2) * CSng(PI) / 4 * 0.000001 + (qmF * wn))
            fa = CSng(System.Math.Abs(fa_auf - fa_zu))

            fa_druck = CSng(((pn - 1) * 1.0E+05) * (drohr_a ^ 2) * CSng(PI) / 4 * 0.000001)
            fa_impuls = CSng(qmF * wn)

            UTILITYDebugAusgabe(TW, "################################", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "## Reaktionskraft am AUSTRITT ##", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "################################", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "pn           [bar abs  ] : " & UTILITYMyFormat(pn, 20) & " |Austrittsdruck (siehe A_PA)", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "drohr_a      [mm       ] : " & UTILITYMyFormat(drohr_a, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "pgegen_kon   [bar abs  ] : " & UTILITYMyFormat(pgegen_kon, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "qmF          [kg/s     ] : " & UTILITYMyFormat(qmF, 20) & " |qmF = qmwirk * Math.Sqrt(pewirk - pgegen_kon) / Math.Sqrt(pewirk - pgegen)", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "rho_fluess   [kg/m3    ] : " & UTILITYMyFormat(rho_fluess, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, " ", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "vn           [m3/kg    ] : " & UTILITYMyFormat(vn, 20) & " |vn = 1 / rho_fluess", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fa_druck     [N        ] : " & UTILITYMyFormat(fa_druck, 20) & " |fa_druck = (pn - 1) * 100000.0 * drohr_a ^ 2 * PI / 4 * 0.000001", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "wn (wa)      [m/s      ] : " & UTILITYMyFormat(wn, 20) & " |wn = qmF * vn / (drohr_a ^ 2 * PI / 4 * 0.000001)", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fa_impuls    [N        ] : " & UTILITYMyFormat(fa_impuls, 20) & " |fa_impuls = qmF * wn", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fa_auf       [N        ] : " & UTILITYMyFormat(fa_auf, 20) & " |fa_auf = ((pn - 1) - (pgegen_var - 1)) * 100000.0 * drohr_a ^ 2 * PI / 4 * 0.000001 + qmF * wn", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fa_zu        [N        ] : " & UTILITYMyFormat(fa_zu, 20) & " |fa_zu = (pgegen_kon - 1) * 100000.0 * drohr_a ^ 2 * PI / 4 * 0.000001", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fa           [N        ] : " & UTILITYMyFormat(fa, 20) & " |fa = Math.Abs(fa_auf - fa_zu)", 0, 0, 0)

        ElseIf medium_art = 6 Then          'Gas/Fluessig

            ' Gas phase of the two-phase outlet, using only qmwirk_gas. The returned wn is
            ' overwritten by the liquid phase below, so the caller receives the liquid velocity.
            vn = CSng(8314.3 * tn * RealGasFaktor / (molmasse * pn * 1.0E+05))
            wn = CSng(qmwirk_gas * vn / ((drohr_a ^ 2) * CSng(PI) / 4 * 0.000001))
            fa_zu = CSng(((pgegen_kon - 1) * 1.0E+05) * (drohr_a ^ 2) * CSng(PI) / 4 * 0.000001)
            fa_auf = CSng((((pn - 1) - (pgegen_var - 1)) * 1.0E+05) * (drohr_a ^ 2) * CSng(PI) / 4 * 0.000001 + (qmwirk_gas * wn))

            ' fa_gas is a ByVal parameter, so this partial force stays local and is only traced
            ' and summed.
            fa_gas = CSng(System.Math.Abs(fa_auf - fa_zu))

            fa_druck = CSng(((pn - 1) * 1.0E+05) * (drohr_a ^ 2) * CSng(PI) / 4 * 0.000001)
            fa_impuls = CSng(qmwirk_gas * wn)

            UTILITYDebugAusgabe(TW, "################################", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "## Reaktionskraft am AUSTRITT ##", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "################################", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "tn           [GrdK     ] : " & UTILITYMyFormat(tn, 20) & " |Austrittstemperatur (siehe A_PA)", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "RealGasFaktor[         ] : " & UTILITYMyFormat(RealGasFaktor, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "molmasse     [         ] : " & UTILITYMyFormat(molmasse, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "pn           [bar abs  ] : " & UTILITYMyFormat(pn, 20) & " |Austrittsdruck (siehe A_PA)", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "drohr_a      [mm       ] : " & UTILITYMyFormat(drohr_a, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "pgegen_kon   [bar abs  ] : " & UTILITYMyFormat(pgegen_kon, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "qmwirk_gas   [kg/s     ] : " & UTILITYMyFormat(qmwirk_gas, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, " ", 0, 0, 0)

            UTILITYDebugAusgabe(TW, "vn           [m3/kg    ] : " & UTILITYMyFormat(vn, 20) & " |vn = 8314.3 * tn * RealGasFaktor / (molmasse * pn * 100000.0)", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "wn (wa)      [m/s      ] : " & UTILITYMyFormat(wn, 20) & " |wn = qmwirk_gas * vn / (drohr_a ^ 2 * PI / 4 * 0.000001)", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fa_druck     [N        ] : " & UTILITYMyFormat(fa_druck, 20) & " |fa_druck = (pn - 1) * 100000.0 * drohr_a ^ 2 * PI / 4 * 0.000001", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fa_impuls    [N        ] : " & UTILITYMyFormat(fa_impuls, 20) & " |fa_impuls = qmwirk_gas * wn", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fa_auf       [N        ] : " & UTILITYMyFormat(fa_auf, 20) & " |fa_auf = ((pn - 1) - (pgegen_var - 1)) * 100000.0 * drohr_a ^ 2 * PI / 4 * 0.000001 + qmwirk_gas * wn", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fa_zu        [N        ] : " & UTILITYMyFormat(fa_zu, 20) & " |fa_zu = (pgegen_kon - 1) * 100000.0 * drohr_a ^ 2 * PI / 4 * 0.000001", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fa_gas       [N        ] : " & UTILITYMyFormat(fa_gas, 20) & " |fa_gas = Math.Abs(fa_auf - fa_zu)", 0, 0, 0)

            ' Liquid phase, using qmwirk_fluess. fa_zu and fa_auf are recomputed, and each
            ' includes the full pressure term over the same outlet area.
            vn = 1 / rho_fluess
            wn = CSng(qmwirk_fluess * vn / ((drohr_a ^ 2) * CSng(PI) / 4 * 0.000001))
            fa_zu = CSng(((pgegen_kon - 1) * 1.0E+05) * (drohr_a ^ 2) * CSng(PI) / 4 * 0.000001)
            fa_auf = CSng((((pn - 1) - (pgegen_var - 1)) * 1.0E+05) * (drohr_a ^ 2) * CSng(PI) / 4 * 0.000001 + (qmwirk_fluess * wn))
            fa_fluess = CSng(System.Math.Abs(fa_auf - fa_zu))

            ' The two-phase outlet force is the sum of both phase results, so the pressure term
            ' enters it once per phase.
            fa = fa_gas + fa_fluess

            ' Recomputed for the liquid phase, so the values traced below describe only that
            ' phase.
            fa_druck = CSng(((pn - 1) * 1.0E+05) * (drohr_a ^ 2) * CSng(PI) / 4 * 0.000001)
            fa_impuls = CSng(qmwirk_fluess * wn)

            UTILITYDebugAusgabe(TW, "################################", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "pn           [bar abs  ] : " & UTILITYMyFormat(pn, 20) & " |Austrittsdruck (siehe A_PA)", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "drohr_a      [mm       ] : " & UTILITYMyFormat(drohr_a, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "pgegen_kon   [bar abs  ] : " & UTILITYMyFormat(pgegen_kon, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "qmwirk_fluess[kg/s     ] : " & UTILITYMyFormat(qmwirk_fluess, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "rho_fluess   [kg/m3    ] : " & UTILITYMyFormat(rho_fluess, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, " ", 0, 0, 0)

            UTILITYDebugAusgabe(TW, "vn           [m3/kg    ] : " & UTILITYMyFormat(vn, 20) & " |vn = 1 / rho_fluess", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "wn (wa)      [m/s      ] : " & UTILITYMyFormat(wn, 20) & " |wn =qmwirk_fluess * vn / (drohr_a ^ 2 * PI / 4 * 0.000001)", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fa_druck     [N        ] : " & UTILITYMyFormat(fa_druck, 20) & " |fa_druck = (pn - 1) * 100000.0 * drohr_a ^ 2 * PI / 4 * 0.000001", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fa_impuls    [N        ] : " & UTILITYMyFormat(fa_impuls, 20) & " |fa_impuls = qmwirk_fluess * wn", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fa_auf       [N        ] : " & UTILITYMyFormat(fa_auf, 20) & " |fa_auf = ((pn - 1) - (pgegen_var - 1)) * 100000.0 * drohr_a ^ 2 * PI / 4 * 0.000001 + qmwirk_fluess * wn", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fa_zu        [N        ] : " & UTILITYMyFormat(fa_zu, 20) & " |fa_zu = (pgegen_kon - 1) * 100000.0 * drohr_a ^ 2 * PI / 4 * 0.000001", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fa_fluess    [N        ] : " & UTILITYMyFormat(fa_fluess, 20) & " |fa_fluess = Math.Abs(fa_auf - fa_zu)", 0, 0, 0)

            UTILITYDebugAusgabe(TW, " ", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "fa           [N        ] : " & UTILITYMyFormat(fa, 20) & " |fa = fa_gas + fa_fluess", 0, 0, 0)

        End If

        ' A blank separator line is written for every medium_art, including codes for which no
        ' force was computed.
        UTILITYDebugAusgabe(TW, " ", 0, 0, 0)

    End Sub
End Module
