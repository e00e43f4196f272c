' Supplies the flow function and correction factors used for safety-valve sizing. A_PSI computes
' the outflow function psi from inlet pressure, outlet pressure and isentropic exponent.
' A_KSC_DATEN and A_KSH_DATEN parse pipe-separated text tables into the module arrays
' KSC_Temp/KSC_Feld and KSH_Temp/KSH_Feld. A_KSC reads only KSC_Temp and KSC_Feld, so A_KSC_DATEN
' must have filled them first; it then uses Funktionselement to find the bracketing grid cells and
' interpolates the supercritical steam factor from them. Each routine writes an entry marker and
' an exit marker to Utility_ErrPos and traces its values through UTILITYDebugAusgabe.
Imports System.Math
Imports System.Drawing.Color
Imports System.Runtime.InteropServices
Imports System.Type

Partial Module BerechnenAllgemein

    '--------------------------------------------------------------

    Sub A_PSI(ByVal TW As TextWriterTraceListener, regelwerk As String, pe As Single, pa As Single, ByRef isex As Single, ByRef psi As Single)
        ' Utility_ErrPos is set to 01 on entry and 99 on normal exit, so a value still ending in
        ' 01 shows which routine was entered but not finished.
        Utility_ErrPos = "01:A_PSI"

        Call UTILITYDebugAusgabe(TW, "Subroutine A_PSI : " + regelwerk, 3, 3, 0)
        Call UTILITYDebugAusgabe(TW, "'--------------------------------------------------------------------------", 4, 4, 0)
        Call UTILITYDebugAusgabe(TW, "'-- AD2000-Merkblatt A2 , Ausg. 09.2010 Seite 12 Formel (11) und (12)", 4, 4, 0)
        Call UTILITYDebugAusgabe(TW, "'-- TRD 421 Fassung Dezember 1998       Seite  7 Formel  (3) und  (4)", 4, 4, 0)
        Call UTILITYDebugAusgabe(TW, "'--------------------------------------------------------------------------", 4, 4, 0)

        ' The inputs are logged before isex can be altered, tagged Uebergabe, so they can be
        ' compared with the Rueckgabe line logged after the calculation.
        Call UTILITYDebugAusgabe(TW, "isex             [-      ]  : " + UTILITYMyFormat(isex, 20) + " |Uebergabe", 4, 4, 0)
        Call UTILITYDebugAusgabe(TW, "pa               [bar abs]  : " + UTILITYMyFormat(pa, 20) + " |" + DruckInfoText_PA, 4, 4, 0)
        Call UTILITYDebugAusgabe(TW, "pe               [bar abs]  : " + UTILITYMyFormat(pe, 20) + " |" + DruckInfoText_PE, 4, 4, 0)

        ' With isex exactly 1, isex - 1 is zero in the exponents and ratios below. Bumping it to
        ' 1.001 keeps them finite. Because isex is ByRef, the caller gets the bumped value back.
        ' Values merely close to 1 are not adjusted.
        If isex = 1 Then
            isex = isex + 0.001
        End If

        Dim dv As Single
        ' Pressure ratio. With pe = 0 and pa > 0 the Single division gives +Infinity, which takes
        ' the dv >= 1 branch.
        dv = pa / pe

        ' At dv = 1 the formula below yields 0, and for dv > 1 its root term is negative and would
        ' give NaN. A fixed 0.01 is returned instead.
        If (dv >= 1.0) Then
            psi = 0.01
        ElseIf (dv > (2 / (isex + 1)) ^ (isex / (isex - 1))) Then
            ' Example with isex = 1.4 and dv = 0.8: 0.8^1.4286 = 0.7270 and 0.8^1.7143 = 0.6821.
            ' The root of the difference is 0.2119, and multiplying by sqrt(3.5) = 1.871 gives psi
            ' = 0.3965.
            psi = Sqrt(isex / (isex - 1)) * Sqrt(dv ^ (2 / isex) - dv ^ ((isex + 1) / (isex)))
        Else
            ' The critical branch depends on isex only. For 1.4 it gives sqrt(0.5833) * 0.8333^2.5
            ' = 0.7638 * 0.6339 = 0.4842. That equals the line above evaluated at dv = 0.528, so
            ' psi is continuous across the switch.
            psi = Sqrt(isex / (isex + 1)) * (2 / (isex + 1)) ^ (1 / (isex - 1))
        End If

        ' The same conditions are re-evaluated with the final isex and dv, so the formula tag in
        ' the log matches the branch that set psi.
        Call UTILITYDebugAusgabe(TW, "isex             [-      ]  : " + UTILITYMyFormat(isex, 20) + " |Rueckgabe", 4, 4, 0)
        Call UTILITYDebugAusgabe(TW, "dv               [-      ]  : " + UTILITYMyFormat(dv, 20) + " |dv = pa / pe", 4, 4, 0)
        If (dv >= 1.0) Then
            Call UTILITYDebugAusgabe(TW, "psi              [-      ]  : " + UTILITYMyFormat(psi, 20) + " |If dv >= 1 Then psi = 0.01", 4, 4, 0)
        ElseIf (dv > (2 / (isex + 1)) ^ (isex / (isex - 1))) Then
            Call UTILITYDebugAusgabe(TW, "psi              [-      ]  : " + UTILITYMyFormat(psi, 20) + " |Formel (11)", 4, 4, 0)
        Else
            Call UTILITYDebugAusgabe(TW, "psi              [-      ]  : " + UTILITYMyFormat(psi, 20) + " |Formel (12)", 4, 4, 0)
        End If

        Utility_ErrPos = "99:A_PSI"
    End Sub
    '
    '

    Sub A_KSC_DATEN()

        Utility_ErrPos = "01:A_KSC_DATEN"
        '
        Dim Buffer As String = ""
        ' Rows 0 to 5 are prose, rows 6 to 8 are headers and rows 9 to 65 are the 57 data rows.
        ' Indices 66 to 71 stay Nothing and are never read. In a data row, field 0 is psia, fields
        ' 1 to 10 are factors for the ten temperatures and field 11 is the pressure in bar abs.
        Dim FullData(71) As String

        Dim k As Integer

        FullData(0) = "6. Proposal for Discharge Capacity for Supercritical Steam"
        FullData(1) = "A table similar to Table PG-68.7 can be incorporated into Section I of the ASME B&PV Code, allowing"
        FullData(2) = "calculation of discharge capacities for safety valves on supercritical steam. It extends the same"
        FullData(3) = "methodology now used for superheated steam and the Ksh table. Supercritical steam capacity for a safety"
        FullData(4) = "valve is determined by first calculating the Napier flow, then multiplying by the supercritical correction"
        FullData(5) = "factor. The table is shown below." & StrDup(11, vbTab)
        FullData(6) = "Flowing Pressure" & StrDup(5, vbTab) & "Temperature                                      "
        FullData(7) = "(psia)| 750  | 800  | 850  | 900  | 950  |1000  |1050  |1100  |1150  |1200  |       "
        ' Row 8 is the only header row parsed. Its fields 1 to 10 hold the Celsius equivalents of
        ' the Fahrenheit columns above, and field 11 is the unit label.
        FullData(8) = "      | 398.9| 426.7| 454.4| 482.2| 510  | 537.8| 565.6| 593.3| 621.1| 648.9| (bara)"
        FullData(9) = "3208.2| 1.059| 0.971| 0.913| 0.872| 0.839| 0.811| 0.788| 0.767| 0.748| 0.731| 221.20"
        FullData(10) = "3250  | 1.064| 0.975| 0.916| 0.874| 0.841| 0.813| 0.788| 0.767| 0.748| 0.731| 224.08"
        FullData(11) = "3300  | 1.070| 0.980| 0.919| 0.876| 0.842| 0.814| 0.790| 0.768| 0.749| 0.732| 227.53"
        FullData(12) = "3350  | 1.077| 0.985| 0.922| 0.878| 0.844| 0.815| 0.791| 0.769| 0.750| 0.732| 230.97"
        FullData(13) = "3400  | 1.084| 0.990| 0.925| 0.881| 0.846| 0.817| 0.792| 0.770| 0.750| 0.733| 234.42"
        FullData(14) = "3450  | 1.091| 0.996| 0.929| 0.883| 0.848| 0.818| 0.793| 0.771| 0.751| 0.734| 237.87"
        FullData(15) = "3500  | 1.100| 1.002| 0.932| 0.885| 0.849| 0.819| 0.794| 0.772| 0.752| 0.734| 241.32"
        FullData(16) = "3550  | 1.109| 1.008| 0.935| 0.888| 0.851| 0.821| 0.795| 0.773| 0.753| 0.735| 244.76"
        FullData(17) = "3600  | 1.118| 1.014| 0.939| 0.890| 0.853| 0.822| 0.796| 0.774| 0.754| 0.735| 248.21"
        FullData(18) = "3650  | 1.129| 1.020| 0.943| 0.893| 0.855| 0.824| 0.797| 0.775| 0.754| 0.736| 251.66"
        FullData(19) = "3700  | 1.141| 1.027| 0.946| 0.895| 0.857| 0.825| 0.799| 0.775| 0.755| 0.737| 255.11"
        FullData(20) = "3750  | 1.153| 1.034| 0.950| 0.898| 0.859| 0.827| 0.800| 0.776| 0.756| 0.737| 258.55"
        FullData(21) = "3800  | 1.168| 1.041| 0.954| 0.900| 0.861| 0.828| 0.801| 0.777| 0.757| 0.738| 262.00"
        FullData(22) = "3850  | 1.186| 1.048| 0.958| 0.903| 0.862| 0.830| 0.802| 0.778| 0.757| 0.739| 265.45"
        FullData(23) = "3900  | 1.205| 1.056| 0.962| 0.906| 0.864| 0.831| 0.803| 0.779| 0.758| 0.739| 268.90"
        FullData(24) = "3950  | 1.227| 1.064| 0.966| 0.908| 0.866| 0.833| 0.804| 0.780| 0.759| 0.740| 272.34"
        FullData(25) = "4000  | 1.251| 1.072| 0.970| 0.911| 0.868| 0.834| 0.806| 0.781| 0.760| 0.741| 275.79"
        FullData(26) = "4050  | 1.279| 1.080| 0.974| 0.914| 0.870| 0.836| 0.807| 0.782| 0.760| 0.741| 279.24"
        FullData(27) = "4100  | 1.310| 1.089| 0.978| 0.916| 0.872| 0.837| 0.808| 0.783| 0.761| 0.742| 282.69"
        FullData(28) = "4150  | 1.343| 1.098| 0.983| 0.919| 0.874| 0.839| 0.809| 0.784| 0.762| 0.743| 286.13"
        FullData(29) = "4200  | 1.395| 1.107| 0.987| 0.922| 0.876| 0.840| 0.810| 0.785| 0.763| 0.743| 289.58"
        FullData(30) = "4250  | 1.444| 1.116| 0.992| 0.925| 0.878| 0.842| 0.812| 0.786| 0.764| 0.744| 293.03"
        FullData(31) = "4300  | 1.491| 1.125| 0.997| 0.928| 0.881| 0.844| 0.813| 0.787| 0.765| 0.745| 296.47"
        FullData(32) = "4350  | 1.538| 1.135| 1.002| 0.931| 0.883| 0.845| 0.814| 0.788| 0.765| 0.745| 299.92"
        ' From 4400 psia (303.37 bara) on, the first temperature column holds 0.0. A_KSC rejects
        ' pe above 299.92 together with te below 426.7 °C, so these cells never enter an
        ' interpolation.
        FullData(33) = "4400  | 0.0  | 1.146| 1.007| 0.934| 0.885| 0.847| 0.815| 0.789| 0.766| 0.746| 303.37"
        FullData(34) = "4450  | 0.0  | 1.157| 1.012| 0.937| 0.887| 0.848| 0.817| 0.790| 0.767| 0.746| 306.82"
        FullData(35) = "4500  | 0.0  | 1.169| 1.017| 0.940| 0.889| 0.850| 0.818| 0.791| 0.768| 0.747| 310.26"
        FullData(36) = "4550  | 0.0  | 1.181| 1.022| 0.943| 0.892| 0.852| 0.819| 0.792| 0.768| 0.748| 313.71"
        FullData(37) = "4600  | 0.0  | 1.194| 1.027| 0.947| 0.894| 0.853| 0.820| 0.793| 0.769| 0.749| 317.16"
        FullData(38) = "4650  | 0.0  | 1.207| 1.033| 0.950| 0.896| 0.855| 0.822| 0.794| 0.770| 0.749| 320.61"
        FullData(39) = "4700  | 0.0  | 1.220| 1.038| 0.953| 0.898| 0.857| 0.823| 0.795| 0.771| 0.750| 324.05"
        FullData(40) = "4750  | 0.0  | 1.234| 1.044| 0.957| 0.900| 0.858| 0.824| 0.796| 0.772| 0.751| 327.50"
        FullData(41) = "4800  | 0.0  | 1.248| 1.050| 0.960| 0.903| 0.860| 0.826| 0.797| 0.773| 0.751| 330.95"
        FullData(42) = "4850  | 0.0  | 1.263| 1.056| 0.963| 0.905| 0.862| 0.827| 0.798| 0.774| 0.752| 334.40"
        FullData(43) = "4900  | 0.0  | 1.278| 1.062| 0.967| 0.908| 0.863| 0.828| 0.799| 0.774| 0.753| 337.84"
        FullData(44) = "4950  | 0.0  | 1.294| 1.069| 0.970| 0.910| 0.865| 0.830| 0.800| 0.775| 0.753| 341.29"
        FullData(45) = "5000  | 0.0  | 1.310| 1.075| 0.974| 0.912| 0.867| 0.831| 0.801| 0.776| 0.754| 344.74"
        FullData(46) = "5050  | 0.0  | 1.326| 1.082| 0.978| 0.915| 0.869| 0.832| 0.803| 0.777| 0.755| 348.19"
        FullData(47) = "5100  | 0.0  | 1.343| 1.088| 0.981| 0.917| 0.871| 0.834| 0.804| 0.778| 0.755| 351.63"
        FullData(48) = "5150  | 0.0  | 1.360| 1.095| 0.985| 0.920| 0.872| 0.835| 0.805| 0.779| 0.756| 355.08"
        FullData(49) = "5200  | 0.0  | 1.377| 1.102| 0.989| 0.922| 0.874| 0.837| 0.806| 0.780| 0.757| 358.53"
        FullData(50) = "5250  | 0.0  | 1.393| 1.109| 0.993| 0.925| 0.876| 0.838| 0.807| 0.780| 0.758| 361.97"
        FullData(51) = "5300  | 0.0  | 1.411| 1.116| 0.997| 0.927| 0.878| 0.839| 0.808| 0.781| 0.758| 365.42"
        FullData(52) = "5350  | 0.0  | 1.427| 1.123| 1.001| 0.930| 0.880| 0.841| 0.809| 0.782| 0.759| 368.87"
        FullData(53) = "5400  | 0.0  | 1.443| 1.131| 1.004| 0.933| 0.882| 0.842| 0.810| 0.783| 0.760| 372.32"
        FullData(54) = "5450  | 0.0  | 1.460| 1.139| 1.009| 0.935| 0.884| 0.844| 0.811| 0.784| 0.760| 375.76"
        FullData(55) = "5500  | 0.0  | 1.476| 1.146| 1.013| 0.938| 0.886| 0.845| 0.812| 0.785| 0.761| 379.21"
        FullData(56) = "5550  | 0.0  | 1.491| 1.154| 1.017| 0.941| 0.887| 0.846| 0.813| 0.786| 0.762| 382.66"
        FullData(57) = "5600  | 0.0  | 1.507| 1.162| 1.021| 0.943| 0.889| 0.848| 0.815| 0.787| 0.763| 386.11"
        FullData(58) = "5650  | 0.0  | 1.522| 1.171| 1.025| 0.946| 0.891| 0.849| 0.816| 0.788| 0.763| 389.55"
        FullData(59) = "5700  | 0.0  | 1.536| 1.179| 1.030| 0.949| 0.893| 0.851| 0.817| 0.788| 0.764| 393.00"
        FullData(60) = "5750  | 0.0  | 1.551| 1.187| 1.034| 0.952| 0.895| 0.852| 0.818| 0.789| 0.765| 396.45"
        FullData(61) = "5800  | 0.0  | 1.565| 1.195| 1.038| 0.955| 0.897| 0.854| 0.819| 0.790| 0.765| 399.90"
        FullData(62) = "5850  | 0.0  | 1.578| 1.204| 1.043| 0.957| 0.899| 0.855| 0.820| 0.791| 0.766| 403.34"
        FullData(63) = "5900  | 0.0  | 1.591| 1.212| 1.047| 0.960| 0.901| 0.857| 0.821| 0.792| 0.767| 406.79"
        FullData(64) = "5950  | 0.0  | 1.603| 1.221| 1.052| 0.963| 0.903| 0.858| 0.823| 0.793| 0.768| 410.24"
        FullData(65) = "6000  | 0.0  | 1.615| 1.229| 1.057| 0.966| 0.906| 0.860| 0.824| 0.794| 0.768| 413.69"
        ' k advances in step with z, so KSC_Temp(z) receives field z. Val skips the leading blanks
        ' and always reads "." as the decimal point, whatever the culture. The loop needs
        ' UBound(KSC_Temp) to be at most 11, the last field of row 8.
        k = 1
        Dim zerlegedynfelder = Split(FullData(8), "|")
        For z = 1 To UBound(KSC_Temp)
            KSC_Temp(k) = Val(zerlegedynfelder(z))
            k = k + 1
        Next z
        k = 1
        ' Text rows 9 to 65 map to KSC_Feld rows 1 to 57, the count A_KSC copies into x(1..57).
        For z = 9 To 65
            Dim zerlegedynfelder2 = Split(FullData(z), "|")
            Dim ZeilenAnz = UBound(zerlegedynfelder2)
            KSC_Feld(k, 0) = 0.0
            ' Column 0 takes the bar abs value from the last field, and the psia field is not
            ' stored. For example, row 9 gives KSC_Feld(1, 0) = 221.20, which A_KSC compares with
            ' pe in bar abs.
            KSC_Feld(k, 0) = Val(zerlegedynfelder2(11))
            ' ZeilenAnz is 11 for these rows, so y runs from 1 to 10. The bar abs field therefore
            ' does not land in a factor column. A blank cell would be stored as 0.
            For y As Integer = 1 To ZeilenAnz - 1
                Buffer = Trim(zerlegedynfelder2(y))
                If Buffer = "" Then Buffer = "0"
                KSC_Feld(k, y) = Val(Buffer)
            Next y
            k = k + 1
        Next z

        Utility_ErrPos = "99:A_KSC_DATEN"

        FullData = Nothing

    End Sub

    Sub A_KSH_DATEN()

        Utility_ErrPos = "01:A_KSH_DATEN"
        '
        Dim Buffer As String = ""
        ' Lines starting with ";" or ":" are notes and are never parsed. Only row 17 and rows 19
        ' to 48 are read, and indices 49 and 50 stay Nothing.
        Dim FullData(50) As String

        Dim k As Integer

        FullData(0) = ";Table 9 - Superheat Correction Factors KSH"
        FullData(1) = ":API Standard 520 Eighth Edition December 2008 , Seite 70"
        FullData(2) = ";"

        FullData(3) = ";Alle nicht besonders gekennzeichneten Spalten und Zeilen stammen aus der Tabelle"
        FullData(4) = ";nach Tabelle ist 650°C eigentlich 649°C"
        FullData(5) = ";nach Tabelle ist 190°C eigentlich 149°C"
        FullData(6) = ";um die Temperaturgrenzen in der subroutine A_KSH nicht zuverändernden die Werte in der Tabelle angepasst."
        FullData(7) = ";"
        FullData(8) = ";"
        FullData(9) = ";"
        FullData(10) = ";            +- Spalte 'Druck barg' wurde aus Spalte 'Druck psig' berechnet mit Modul P0001V01"
        FullData(11) = ";            |               +- TS = Sattdampftemperatur, berechnet aus Spalte 'Druck psig' mit Modul P0000V02"
        FullData(12) = ";            v               v"
        FullData(13) = ";------------------------------------------------------------------------------------------------------------------"
        FullData(14) = ";            Druck | Druck | TS    | KSH-Werte"
        FullData(15) = ";            barg  | psig  | °C    |                                                                          "
        FullData(16) = ";          ----------------------->| 300    400    500    600    700    800    900    1000   1100   1200 |  °F"
        FullData(17) = " temp() °C ----------------------->| 190  | 204  | 260  | 316  | 371  | 427  | 482  |  538 |  593 |  650 |  °C"
        FullData(18) = ";------------------|-------+-------+------+------+------+------+------+------+------+------+------+------+"
        FullData(19) = "           |   0.20|    2.9| 105.00| 1.00 | 0.98 | 0.93 | 0.88 | 0.84 | 0.80 | 0.77 | 0.74 | 0.72 | 0.70 |"
        FullData(20) = "           |   1.03|    15 | 120.00| 1.00 | 0.98 | 0.93 | 0.88 | 0.84 | 0.80 | 0.77 | 0.74 | 0.72 | 0.70 |"
        FullData(21) = "           |   1.38|    20 | 126.00| 1.00 | 0.98 | 0.93 | 0.88 | 0.84 | 0.80 | 0.77 | 0.74 | 0.72 | 0.70 |"
        FullData(22) = "           |   2.76|    40 | 141.00| 1.00 | 0.99 | 0.93 | 0.88 | 0.84 | 0.81 | 0.77 | 0.74 | 0.72 | 0.70 |"
        FullData(23) = "           |   4.14|    60 | 153.00| 1.00 | 0.99 | 0.93 | 0.88 | 0.84 | 0.81 | 0.77 | 0.75 | 0.72 | 0.70 |"
        FullData(24) = "           |   5.52|    80 | 162.00| 1.00 | 0.99 | 0.93 | 0.88 | 0.84 | 0.81 | 0.77 | 0.75 | 0.72 | 0.70 |"
        FullData(25) = "           |   6.90|   100 | 170.00| 1.00 | 0.99 | 0.94 | 0.89 | 0.84 | 0.81 | 0.77 | 0.75 | 0.72 | 0.70 |"
        FullData(26) = "           |   8.28|   120 | 177.00| 1.00 | 0.99 | 0.94 | 0.89 | 0.84 | 0.81 | 0.78 | 0.75 | 0.72 | 0.70 |"
        FullData(27) = "           |   9.66|   140 | 183.00| 1.00 | 0.99 | 0.94 | 0.89 | 0.85 | 0.81 | 0.78 | 0.75 | 0.72 | 0.70 |"
        FullData(28) = "           |  11.00|   160 | 188.00| 1.00 | 0.99 | 0.94 | 0.89 | 0.85 | 0.81 | 0.78 | 0.75 | 0.72 | 0.70 |"
        FullData(29) = "           |  12.40|   180 | 193.00| 1.00 | 0.99 | 0.94 | 0.89 | 0.85 | 0.81 | 0.78 | 0.75 | 0.72 | 0.70 |"
        FullData(30) = "           |  13.80|   200 | 198.00| 1.00 | 0.99 | 0.95 | 0.89 | 0.85 | 0.81 | 0.78 | 0.75 | 0.72 | 0.70 |"
        FullData(31) = "           |  15.20|   220 | 202.00| 1.00 | 0.99 | 0.95 | 0.89 | 0.85 | 0.81 | 0.78 | 0.75 | 0.72 | 0.70 |"
        FullData(32) = "           |  16.60|   240 | 206.00|      | 1.00 | 0.95 | 0.90 | 0.85 | 0.81 | 0.78 | 0.75 | 0.72 | 0.70 |"
        FullData(33) = "           |  17.90|   260 | 210.00|      | 1.00 | 0.95 | 0.90 | 0.85 | 0.81 | 0.78 | 0.75 | 0.72 | 0.70 |"
        FullData(34) = "           |  19.30|   280 | 213.00|      | 1.00 | 0.96 | 0.90 | 0.85 | 0.81 | 0.78 | 0.75 | 0.72 | 0.70 |"
        FullData(35) = "           |  20.70|   300 | 216.50|      | 1.00 | 0.96 | 0.90 | 0.85 | 0.81 | 0.78 | 0.75 | 0.72 | 0.70 |"
        FullData(36) = "           |  24.10|   350 | 224.00|      | 1.00 | 0.96 | 0.90 | 0.86 | 0.82 | 0.78 | 0.75 | 0.72 | 0.70 |"
        FullData(37) = "           |  27.60|   400 | 231.00|      | 1.00 | 0.96 | 0.91 | 0.86 | 0.82 | 0.78 | 0.75 | 0.72 | 0.70 |"
        FullData(38) = "           |  34.50|   500 | 243.00|      | 1.00 | 0.96 | 0.92 | 0.86 | 0.82 | 0.78 | 0.75 | 0.73 | 0.70 |"
        FullData(39) = "           |  41.40|   600 | 254.00|      | 1.00 | 0.97 | 0.92 | 0.87 | 0.82 | 0.79 | 0.75 | 0.73 | 0.70 |"
        FullData(40) = "           |  55.20|   800 | 271.00|      |      | 1.00 | 0.95 | 0.88 | 0.83 | 0.79 | 0.76 | 0.73 | 0.70 |"
        FullData(41) = "           |  69.00|  1000 | 286.00|      |      | 1.00 | 0.96 | 0.89 | 0.84 | 0.78 | 0.76 | 0.73 | 0.71 |"
        FullData(42) = "           |  86.20|  1250 | 301.00|      |      | 1.00 | 0.97 | 0.91 | 0.85 | 0.80 | 0.77 | 0.74 | 0.71 |"
        FullData(43) = "           | 103.00|  1500 | 314.00|      |      |      | 1.00 | 0.93 | 0.86 | 0.81 | 0.77 | 0.74 | 0.71 |"
        FullData(44) = "           | 121.00|  1750 | 326.00|      |      |      | 1.00 | 0.94 | 0.86 | 0.81 | 0.77 | 0.73 | 0.70 |"
        FullData(45) = "           | 138.00|  2000 | 336.00|      |      |      | 1.00 | 0.95 | 0.86 | 0.80 | 0.76 | 0.72 | 0.69 |"
        FullData(46) = "           | 172.00|  2500 | 354.00|      |      |      | 1.00 | 0.95 | 0.85 | 0.78 | 0.73 | 0.69 | 0.68 |"
        FullData(47) = "           | 207.00|  3000 | 369.00|      |      |      |      | 1.00 | 0.82 | 0.74 | 0.69 | 0.65 | 0.62 |"
        FullData(48) = "           | 220.00| 3176.4| 374.00|      |      |      |      | 1.00 | 0.82 | 0.74 | 0.69 | 0.65 | 0.62 |"

        k = 1
        ' Splitting row 17 gives field 0 as the label, fields 1 to 10 as the temperatures 190 to
        ' 650 °C and field 11 as the unit.
        Dim zerlegedynfelder = Split(FullData(17), "|")
        For z = 1 To UBound(KSH_Temp)
            KSH_Temp(k) = Val(zerlegedynfelder(z))
            k = k + 1
        Next z
        k = 1
        ' These 30 rows become KSH_Feld rows 1 to 30. Field 0 is blank, field 1 is barg, field 2
        ' is psig (not stored), field 3 is the saturation temperature and fields 4 to 13 are
        ' factors. The trailing pipe adds an empty field 14, so ZeilenAnz is 14.
        For z = 19 To 48
            Dim zerlegedynfelder2 = Split(FullData(z), "|")
            Dim ZeilenAnz = UBound(zerlegedynfelder2)
            KSH_Feld(k, 0) = 0.0
            ' Adding 1 to the barg value stores roughly bar abs in column 1. For example, the
            ' first row becomes 0.20 + 1 = 1.20.
            KSH_Feld(k, 1) = Val(zerlegedynfelder2(1)) + 1
            KSH_Feld(k, 2) = Val(zerlegedynfelder2(3))
            ' Fields 4 to 13 are shifted down by one, so the ten factors occupy KSH_Feld columns 3
            ' to 12 after the absolute pressure and saturation temperature.
            For y As Integer = 4 To ZeilenAnz - 1
                Buffer = Trim(zerlegedynfelder2(y))
                ' Blank cells become a factor of 1, unlike the supercritical table, where a blank
                ' would become 0. For example, row 32 at 190 °C is stored as 1.
                If Buffer = "" Then Buffer = "1"
                KSH_Feld(k, y - 1) = Val(Buffer)
            Next y
            k = k + 1
        Next z

        Utility_ErrPos = "99:A_KSH_DATEN"

        FullData = Nothing
    End Sub

    ''' <summary>
    ''' ksc is returned ByRef. pe is in bar abs, and te is in Kelvin and converted to °C by
    ''' subtracting 273.15 at each use; te itself is not changed. medium_art only selects log text,
    ''' so the result depends on pe and te alone. fehler is 0 on success and 3030 when the point is
    ''' outside the table.
    ''' </summary>
    Sub A_KSC(ByVal TW As TextWriterTraceListener, pe As Single, ByRef ksc As Single, medium_art As Single, ByRef te As Single, ByRef fehler As Integer) ' ASME
        ' ===================================================================================
        ' Sattdampf , Heisswasser und Fluessigkeit = ohne Bedeutung ksc = 1
        ' Heissdampf und Gase abhängig von pe und te
        '
        ' Verarbeitete Input-Werte...pe[bar abs] , te[K]
        ' berechnete Output-Werte  ksc[-]
        '
        ' Bereich der Gültigkeit in bara und °F
        '
        Utility_ErrPos = "01:A_KSC"

        ' The supercritical flag is cleared at the start, so a result from an earlier call does
        ' not survive; it is set to 1 only after a successful interpolation.
        bau.form2_Ueberkritisch_Dampf_ASME = 0

        ksc = 1.0
        fehler = 0

        Call UTILITYDebugAusgabe(TW, "Subroutine A_KSC", 3, 3, 0)
        If (medium_art = 1.0) Then Call UTILITYDebugAusgabe(TW, "Medium                    : Gas", 4, 4, 0)
        If (medium_art = 2.0) Then Call UTILITYDebugAusgabe(TW, "Medium                    : Sattdampf", 4, 4, 0)
        If (medium_art = 3.0) Then Call UTILITYDebugAusgabe(TW, "Medium                    : Ueberhitzter Dampf", 4, 4, 0)
        If (medium_art = 4.0) Then Call UTILITYDebugAusgabe(TW, "Medium                    : Fluessigkeit (nicht fuer ausdampfende Medien)", 4, 4, 0)
        If (medium_art = 6.0) Then Call UTILITYDebugAusgabe(TW, "Medium                    : Wasser (mit Ausdampfung)", 4, 4, 0)
        Call UTILITYDebugAusgabe(TW, "pe             [bar abs]  : " + UTILITYMyFormat(pe, 20) + " |" + DruckInfoText_PE, 4, 4, 0)
        Call UTILITYDebugAusgabe(TW, "te             [GrdC   ]  : " + UTILITYMyFormat(te - 273.15, 20) + " |", 4, 4, 0)


        Dim i As Integer, j As Integer, n As Integer
        Dim wti As Single, wtj As Single, wtf As Single  ' Temperaturinterpolationen
        Dim xf As Single
        ' vpic0 is an Integer holding Boolean values: False stores 0 and True stores -1, and the
        ' comparison with True compares against -1.
        Dim vpic0 As Integer

        xf = pe
        '
        vpic0 = False
        ' The pressure limits roughly match the first and last bar abs values of the table, 221.20
        ' and 413.69.
        If ((xf < 221.19415775840767) Or (xf > 413.679F)) Then vpic0 = True
        ' The temperature limits match the first and last temperature columns, 398.9 and 648.9 °C.
        If ((te - 273.15 < 398.9) Or (te - 273.15 > 648.9)) Then vpic0 = True
        ' The pressure limit equals the 4350 psia row (299.92 bara), the last row with a nonzero
        ' 398.9 °C entry, so the 0.0 cells are excluded.
        If ((xf > 299.91727F) And (te - 273.15 < 426.7)) Then vpic0 = True
        '
        If (vpic0 = True) Then
            ksc = 1.0
            ' On an out-of-range point, ksc stays 1.0, the flag stays 0 and only the error code
            ' reports the failure.
            fehler = 3030
            Call UTILITYDebugAusgabe(TW, "KSC            [-      ]  : " + UTILITYMyFormat(ksc, 20) + " |Diagrammgrenzen ueber- oder unterschritten", 4, 4, 0)

        Else
            ' The arrays are used 1-based. Index 0 stays 0, and Funktionselement never reads it.
            Dim x(57) As Single
            Dim y(10) As Single
            Dim ip(57, 10) As Single
            ' --- Template definieren
            For j = 1 To 10
                y(j) = KSC_Temp(j)
            Next j
            For i = 1 To 57
                n = 0 + i
                x(i) = KSC_Feld(n, 0)
                For j = 1 To 10
                    ip(i, j) = KSC_Feld(n, j)
                Next j
            Next i
            ' --- Template definieren
            i = Funktionselement(x, xf)
            ' For example, te = 500 °C gives j = 5, bracketed by 482.2 and 510.
            j = Funktionselement(y, (te - 273.15))

            ' wti and wtj each interpolate along temperature between columns j - 1 and j: wti in
            ' pressure row i - 1, wtj in row i. The following call combines the two across the
            ' bracketing pressures x(i - 1) and x(i).
            wti = Interpolation(y(j - 1), y(j), (te - 273.15), ip(i - 1, j - 1), ip(i - 1, j), 1)
            wtj = Interpolation(y(j - 1), y(j), (te - 273.15), ip(i, j - 1), ip(i, j), 1)
            wtf = Interpolation(x(i - 1), x(i), xf, wti, wtj, 1)
            ksc = wtf
            bau.form2_Ueberkritisch_Dampf_ASME = 1
            Call UTILITYDebugAusgabe(TW, "KSC            [-      ]  : " + UTILITYMyFormat(ksc, 20) + " |ksc = ...Formel...", 4, 4, 0)
            Call UTILITYDebugAusgabe(TW, "Ueberkritisch  [-      ]  : " + UTILITYMyFormat("TRUE", 20) + " |Ueberkritischer Dampfzustand", 4, 4, 0)

        End If

        Utility_ErrPos = "99:A_KSC"
    End Sub

    ''' <summary>
    ''' Declared without a return type, so the Integer result comes back as Object and callers
    ''' convert it. It returns ielem such that xf lies between x(ielem - 1) and x(ielem). Only x(1)
    ''' to x(UBound) are used, and at least two elements are needed.
    ''' </summary>
    Public Function Funktionselement(x() As Single, xf As Single, Optional iric0 As Integer = 0)

        ' Suchen des x-Elementes in dem mit xf ubergebenen Wert liegt
        Dim iric As Integer = 0
        Dim ielem As Integer, grenze As Integer

        ' IsNothing on an Integer argument is never true, so iric always takes the value of iric0.
        If (Not IsNothing(iric0)) Then iric = iric0
        '
        Funktionselement = -1
        grenze = UBound(x)
        ' The order is judged from the two ends only. Equal ends take the descending branch, which
        ' returns 2 or grenze.
        If (x(grenze) > x(1)) Then
            ' A value at or beyond either end is clamped to the first or last interval, so callers
            ' extrapolate instead of getting an error.
            If (xf <= x(1)) Then
                Funktionselement = 2
                Exit Function
            End If
            If (xf >= x(grenze)) Then
                Funktionselement = grenze
                Exit Function
            End If
            ' A non-negative iric scans forward and a negative one scans backward. The two differ
            ' only on exact grid hits: for x = 1, 2, 3 and xf = 2, forward returns 2 (interval 1
            ' to 2) and backward returns 3 (interval 2 to 3).
            If (iric >= 0) Then
                For ielem = 2 To grenze
                    If (xf <= x(ielem)) Then GoTo AssignElem
                Next ielem
            Else
                For ielem = grenze To 2 Step -1
                    If (xf >= x(ielem - 1)) Then GoTo AssignElem
                Next ielem
            End If
        Else
            If (xf >= x(1)) Then
                Funktionselement = 2
                Exit Function
            End If
            If (xf <= x(grenze)) Then
                Funktionselement = grenze
                Exit Function
            End If
            ' In a descending array the same scans run with the comparisons reversed, so the
            ' result still brackets xf between x(ielem - 1) and x(ielem).
            If (iric >= 0) Then
                For ielem = 2 To grenze
                    If (xf >= x(ielem)) Then GoTo AssignElem
                Next ielem
            Else
                For ielem = grenze To 2 Step -1
                    If (xf <= x(ielem - 1)) Then GoTo AssignElem
                Next ielem
            End If
        End If
        ' This is reached only when no comparison succeeded, for example when xf is NaN, and the
        ' function then returns -1.
        Exit Function
        ' -----------------------------------------
AssignElem:
        Funktionselement = ielem
        Exit Function

    End Function
End Module
