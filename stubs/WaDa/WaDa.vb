'----------------------------------------------------------------------------------------------
' Stand-in for the outside water/steam table "WaDa" (IF97DampfTafel, rho_pT, Cp_pT), which
' can't be had here. It computes from its inputs with plain correlations:
'   saturation line     : IAPWS-IF97 region 4 equations (psat(T), Tsat(p)),
'   saturated densities : IAPWS auxiliary equations for rho' and rho'',
'   saturated enthalpies: h = alpha + T / rho * dpsat/dT,
'   liquid              : saturated liquid at T, corrected for pressure,
'   superheated steam   : ideal gas cp0(T) plus a real-gas part that is taken at the
'                         saturation line and fades with (Ts/T)^5.
' Region 3 (near the critical point) and supercritical steam are not covered.
' Units as the callers use them: t [°C], p [bar abs] (IF97DampfTafel takes p - 1),
' v [m3/kg], h [kJ/kg], cp [kJ/(kg K)], rho [kg/m3].
' A value that can't be computed is returned as 3.0E+33 (Single), the callers' error marker.
'----------------------------------------------------------------------------------------------
Option Strict On

Public Module WaDa

    Public Const WaDa_Fehlerwert As Double = 3.0E+33F

    Private ReadOnly n() As Double = {0, 1167.0521452767, -724213.16703206, -17.073846940092, 12020.82470247, -3232555.0322333,
                                      14.91510861353, -4823.2657361591, 405113.40542057, -0.23855557567849, 650.17534844798}
    Private Const Tc As Double = 647.096        'K
    Private Const pc As Double = 22.064         'MPa
    Private Const rhoc As Double = 322.0        'kg/m3
    Private Const R As Double = 0.461526        'kJ/(kg K)
    Private Const m_Abklingen As Double = 5.0

    '---- Sättigungsdruck [MPa] zu T [K]
    Private Function psat(ByVal T As Double) As Double
        Dim th, A, B, C As Double
        th = T + n(9) / (T - n(10))
        A = th * th + n(1) * th + n(2)
        B = n(3) * th * th + n(4) * th + n(5)
        C = n(6) * th * th + n(7) * th + n(8)
        Return (2 * C / (-B + Math.Sqrt(B * B - 4 * A * C))) ^ 4
    End Function

    '---- Sättigungstemperatur [K] zu p [MPa]
    Private Function Tsat(ByVal p As Double) As Double
        Dim be, E, F, G, D As Double
        be = p ^ 0.25
        E = be * be + n(3) * be + n(6)
        F = n(1) * be * be + n(4) * be + n(7)
        G = n(2) * be * be + n(5) * be + n(8)
        D = 2 * G / (-F - Math.Sqrt(F * F - 4 * E * G))
        Return (n(10) + D - Math.Sqrt((n(10) + D) ^ 2 - 4 * (n(9) + n(10) * D))) / 2
    End Function

    '---- Dichte [kg/m3] der siedenden Flüssigkeit und des Sattdampfs zu T [K]
    Private Function rho1(ByVal T As Double) As Double
        Dim t1 As Double = 1 - T / Tc
        Return rhoc * (1 + 1.99274064 * t1 ^ (1 / 3) + 1.09965342 * t1 ^ (2 / 3) - 0.510839303 * t1 ^ (5 / 3) - 1.75493479 * t1 ^ (16 / 3) - 45.5170352 * t1 ^ (43 / 3) - 674694.45 * t1 ^ (110 / 3))
    End Function

    Private Function rho2(ByVal T As Double) As Double
        Dim t1 As Double = 1 - T / Tc
        Return rhoc * Math.Exp(-2.0315024 * t1 ^ (2 / 6) - 2.6830294 * t1 ^ (4 / 6) - 5.38626492 * t1 ^ (8 / 6) - 17.2991605 * t1 ^ (18 / 6) - 44.7586581 * t1 ^ (37 / 6) - 63.9201063 * t1 ^ (71 / 6))
    End Function

    '---- Enthalpie [kJ/kg] auf der Sättigungslinie zu T [K] und Dichte rho
    Private Function hSatt(ByVal T As Double, ByVal rho As Double) As Double
        Dim th As Double = T / Tc
        Dim alpha As Double = 1000 * (-1135.905627715 - 0.0000000565134998 * th ^ -19 + 2690.66631 * th + 127.287297 * th ^ 4.5 - 135.003439 * th ^ 5 + 0.981825814 * th ^ 54.5)
        Dim dpdT As Double = (psat(T + 0.01) - psat(T - 0.01)) / 0.02 * 1000000.0
        Return (alpha + T / rho * dpdT) / 1000
    End Function

    '---- Ideales Gas: Enthalpie [kJ/kg] (Bezug: Sattdampf am Tripelpunkt 2500.9 kJ/kg)
    Private Function h0(ByVal T As Double) As Double
        Return 2500.9 + (Stamm(T) - Stamm(273.16)) / 18.015
    End Function

    Private Function Stamm(ByVal T As Double) As Double
        Return 32.24 * T + 0.0019230 / 2 * T ^ 2 + 0.00001055 / 3 * T ^ 3 - 0.000000003595 / 4 * T ^ 4
    End Function

    '---- Bereich nach IF97: 1 Flüssigkeit, 2 Dampf, 3 kritisches Gebiet, 4 Sättigung, 0 ungültig
    Private Function Bereich(ByVal p As Double, ByVal T As Double) As Integer
        If p <= 0 Or p > 100 Or T < 273.15 Or T > 1073.15 Then Return 0
        If T <= 623.15 Then
            If Math.Abs(T - Tsat(Math.Min(p, pc))) < 0.01 And p < pc Then Return 4
            If p > psat(T) Then Return 1
            Return 2
        End If
        If p > 348.05185628969 - 1.1671859879975 * T + 0.0010192970039326 * T * T Then Return 3
        Return 2
    End Function

    '---- Zustand (v [m3/kg], h [kJ/kg]) zu p [MPa], T [K] im Bereich 1 oder 2; False außerhalb
    Private Function Zustand(ByVal p As Double, ByVal T As Double, ByVal dampf As Boolean, ByRef v As Double, ByRef h As Double) As Boolean
        Dim Ts, ps, Zs, Z As Double
        If Not dampf Then
            If T >= Tc Then Return False
            ps = psat(T)
            v = 1 / rho1(T) * (1 - 0.00045 * (p - ps))
            h = hSatt(T, rho1(T)) + (p - ps) * 1000 / rho1(T)
            Return True
        End If
        If p >= pc Then Return False
        Ts = Tsat(p)
        Zs = p * 1000 / (rho2(Ts) * R * Ts)
        Z = 1 + (Zs - 1) * (Ts / T) ^ m_Abklingen
        v = Z * R * T / (p * 1000)
        h = h0(T) + (hSatt(Ts, rho2(Ts)) - h0(Ts)) * (Ts / T) ^ m_Abklingen
        Return True
    End Function

    '---- cp [kJ/(kg K)] als Ableitung der Enthalpie auf derselben Seite der Sättigungslinie
    Private Function cpZustand(ByVal p As Double, ByVal T As Double, ByVal dampf As Boolean) As Double
        Dim v, h1, h2 As Double
        If Not Zustand(p, T + 0.05, dampf, v, h2) Then Return WaDa_Fehlerwert
        If Not Zustand(p, T - 0.05, dampf, v, h1) Then Return WaDa_Fehlerwert
        Return (h2 - h1) / 0.1
    End Function

    '---- Dampf, wenn T über der Sättigungstemperatur liegt (überkritisch: über Tc)
    Private Function IstDampf(ByVal p As Double, ByVal T As Double) As Boolean
        If p >= pc Then Return T > Tc
        Return T > Tsat(p)
    End Function

    ''' <summary>
    ''' Density [kg/m3] at p [bar abs] and t [°C]; 3.0E+33 outside liquid and superheated steam.
    ''' </summary>
    Public Function rho_pT(ByVal p As Double, ByVal t As Double) As Double
        Dim v, h As Double
        Dim b As Integer = Bereich(p / 10, t + 273.15)
        If b = 0 Or b = 3 Then Return WaDa_Fehlerwert
        If Not Zustand(p / 10, t + 273.15, IstDampf(p / 10, t + 273.15), v, h) Then Return WaDa_Fehlerwert
        Return 1 / v
    End Function

    ''' <summary>
    ''' IF97 region at p [MPa] and T [K]: 1 liquid, 2 steam, 3 near the critical point, 4 saturation, 0 outside.
    ''' </summary>
    Public Function region_pT(ByVal p As Double, ByVal T As Double) As Integer
        Return Bereich(p, T)
    End Function

    ''' <summary>
    ''' Specific heat capacity cp [kJ/(kg K)] at p [bar abs] and t [°C].
    ''' </summary>
    Public Function Cp_pT(ByVal p As Double, ByVal t As Double) As Double
        Dim b As Integer = Bereich(p / 10, t + 273.15)
        If b = 0 Or b = 3 Then Return WaDa_Fehlerwert
        Return cpZustand(p / 10, t + 273.15, IstDampf(p / 10, t + 273.15))
    End Function

    ''' <summary>
    ''' Steam table. Wahl 1: state at t and p, saturation values at t; Wahl 2: state on the
    ''' saturation line at p with steam fraction x; Wahl 3: state at t and p, saturation values
    ''' at p. p is given as p[bar abs] - 1, all pressures returned are bar abs. The outputs are
    ''' placed where the callers read them; the others are left as passed. Returns 0, or 1 with
    ''' Fehlertext and the marker 3.0E+33 in every output that can't be computed.
    ''' </summary>
    Public Function IF97DampfTafel(ByVal Wahl As Integer, ByVal sDezimal As String, ByVal t As Single, ByVal p As Single, ByVal x As Single,
                                   ByVal tsattIn As Single, ByVal psattIn As Single,
                                   ByRef w08 As Double, ByRef Bereich_ As Integer, ByRef w10 As Double, ByRef w11 As Double, ByRef w12 As Double,
                                   ByRef pSatt As Double, ByRef tSatt As Double, ByRef vDampf As Double, ByRef w16 As Double, ByRef w17 As Double,
                                   ByRef hDampf As Double, ByRef vFluess As Double, ByRef w20 As Double, ByRef w21 As Double, ByRef hFluess As Double,
                                   ByRef v As Double, ByRef h As Double, ByRef Isex As Double, ByRef w26 As Double, ByRef w27 As Double, ByRef w28 As Double,
                                   ByRef Fehlertext As String, ByRef w30 As Double, ByRef w31 As Double, ByRef w32 As Double) As Integer
        Dim pM As Double = (p + 1.0) / 10        'MPa abs
        Dim TK As Double = t + 273.15
        Dim Ts As Double                         'Bezugspunkt der Sättigungswerte
        Dim b As Integer
        Dim cp As Double

        pSatt = WaDa_Fehlerwert : tSatt = WaDa_Fehlerwert : vDampf = WaDa_Fehlerwert : vFluess = WaDa_Fehlerwert
        hDampf = WaDa_Fehlerwert : hFluess = WaDa_Fehlerwert : v = WaDa_Fehlerwert : h = WaDa_Fehlerwert : Isex = WaDa_Fehlerwert
        Bereich_ = 0
        Fehlertext = ""

        '---- Sättigungswerte: bei Wahl 1 zur Temperatur, sonst zum Druck
        Ts = 0
        If Wahl = 1 And TK >= 273.15 And TK <= Tc Then Ts = TK
        If (Wahl = 2 Or Wahl = 3) And pM >= 0.000611213 And pM <= pc Then Ts = Tsat(pM)
        If Ts > 0 Then
            tSatt = Ts - 273.15
            pSatt = psat(Ts) * 10
            vFluess = 1 / rho1(Ts) : vDampf = 1 / rho2(Ts)
            hFluess = hSatt(Ts, rho1(Ts)) : hDampf = hSatt(Ts, rho2(Ts))
        End If

        '---- Zustand
        If Wahl = 2 Then
            If Ts > 0 And x >= 0 And x <= 1 Then
                Bereich_ = 4
                v = vFluess + x * (vDampf - vFluess)
                h = hFluess + x * (hDampf - hFluess)
                Isex = 1.035 + 0.1 * x                               'Zeuner, Nassdampf
            End If
        ElseIf Wahl = 1 Or Wahl = 3 Then
            b = Bereich(pM, TK)
            Bereich_ = b
            If b = 4 And x >= 0 And x <= 1 Then
                Ts = Tsat(pM)
                v = 1 / rho1(Ts) + x * (1 / rho2(Ts) - 1 / rho1(Ts))
                h = hSatt(Ts, rho1(Ts)) + x * (hSatt(Ts, rho2(Ts)) - hSatt(Ts, rho1(Ts)))
                Isex = 1.035 + 0.1 * x
            ElseIf b = 1 Or b = 2 Or b = 4 Then
                If Zustand(pM, TK, IstDampf(pM, TK), v, h) Then
                    If IstDampf(pM, TK) Then
                        cp = cpZustand(pM, TK, True)
                        If cp <> WaDa_Fehlerwert Then Isex = cp / (cp - R)
                    End If
                Else
                    v = WaDa_Fehlerwert : h = WaDa_Fehlerwert
                End If
            End If
        End If

        If Bereich_ = 0 Or v = WaDa_Fehlerwert Then
            Fehlertext = "Dampftafel: ausserhalb des Gueltigkeitsbereichs (Wahl=" & Wahl & ", t=" & t & ", p=" & (p + 1.0) & ")"
            Return 1
        End If
        Return 0
    End Function

End Module
