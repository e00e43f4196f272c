' Computes the outlet design pressure and temperature (A_PA) and the inlet design pressure (A_PE)
' for two branches: aggregat "G", which uses isex, molmasse and the gas constant, and aggregat
' "F", which uses rho_fluess. For "G", A_PA starts from a sonic pressure pnschall. When an outlet
' resistance zeta_a is given, it then runs a step search that moves pa between pn and pe until a
' friction expression meets zeta_a. For "F", it adds a zeta-based loss to pgegen. A_PE either
' copies pansprechrech or subtracts an inlet loss from pansprechwirk. Both routines write step
' markers into Utility.Utility_ErrPos and trace inputs and results through
' Utility.UTILITYDebugAusgabe. A_PA also publishes ta in Global_Ta_GrdK, and A_PE sets
' DruckInfoText_PE when it computes pe.
#Region "Imports"

Imports System.Math

#End Region

Partial Module BerechnenAllgemein

    'Public sub A_PA                 '(Auslegungsdruck am Ausgang   )
    'Public sub A_PE                 '(Auslegungsdruck am Eingang   )

    Public Sub A_PA(ByVal TW As System.Diagnostics.TextWriterTraceListener,
                        ByVal Info() As String,
                        ByVal medium_art As Single, ByVal aggregat As String, ByVal modus As String, ByVal peigengegendruck As Single,
                        ByVal pe As Single, ByVal qm As Single, ByRef tn As Single,
                        ByRef pn As Single, ByRef ta As Single, ByRef pa As Single, ByVal isex As Single,
                        ByVal molmasse As Single, ByVal RealGasFaktor As Single, ByVal te As Single, ByVal zeta_a As Single, ByVal drohr_a As Single,
                        ByVal pgegen As Single, ByVal rho_fluess As Single,
                        ByRef fehler As Integer, ByRef peigengegendruck_status As Integer)
        '============================================================================================================================================================================
        'Berechnet den Auslegungsdruck am Ausgang
        '============================================================================================================================================================================
        'Info() As String                        I   R               Informationen
        'medium_art As Single                    I   R/WID          Typ des fördernden Mediums
        'aggregat As String                      I   R/WID          Wenn das Medium Wasser ist, hier den tatsächlichen Zustand übergeben
        'peigengegendruck                        I   R              [bar abs]   Eigengegendruck (3.0E+33 = keine Eingabe)
        'pe As Single                            I   RWe            [bar abs]   Druck am Eingang
        'qm As Single                            I   R              [kg/s]      Massedurchsatz 
        'tn As Single                            I    We            [GrdK]      Temperatur bei pn
        'pn  As Single                           I    We            [bar abs]   Druck bei schalltechnischen Bedingungen
        'ta As Single                            I   RW (We)        [GrdK]      Temperatur am Ausgang
        'pa As Single                            I    W(We)         [bar abs]   Druck am Ausgang
        'isex As Single                          I   R              [ ]         Isentropenexponent
        'molmasse As Single                      I   R              [kg/kmol]   Molmasse
        'RealGasFaktor As Single                 I   R              [ ]         Realgasfaktor
        'te As Single                            I   R              [GrdK]      Eintrittstemperatur
        'zeta_a As Single                        I   R              [ ]         Widerstandsbeiwert am Ausgang
        'drohr_a As Single                       I   R              [mm]        Rohrdurchmesser am Ausgang
        'pgegen  As Single                       I   R              [bar abs]   gegendruck
        'rho_fluess As Single                    I   R              [kg/m3]     Dichte des Mediums flüssig                                                             Only for Wasser (not ausdampfende Medien)
        'peigengegendruck_status                 O      WI                      Warnung
        'fehler  =3013                           O      WI                      Überschreitung der Grenzwerte Rechenalgorithmus "zeta_a <> 0"

        Dim peigengegendruck_aufbereitet As Single
        ' irichtig, cawert, careal and maryal hold the quantities the trace header calls mn, ca,
        ' ma and y_wert. careal and irichtig also feed the final ta formula, so they must still
        ' hold the values of the last evaluated pass when the search ends.
        Dim irichtig As Single
        Dim cawert As Single
        Dim careal As Single
        Dim maryal As Single
        Dim cn As Single
        Dim isex1 As Single

        Dim infotext As String

        ' The marker is set to "01:A_PA" here and to "99:A_PA" as the last step. The step-limit
        ' exits jump to A_PA_END, which lies before that last assignment, so they also reach 99.
        Utility.Utility_ErrPos = "01:A_PA"

        infotext = ""

        '-------------------------------------------------------------------------------------------------
        ' Standard Nullsetzung von Wert und Rückgabevariablen
        '-------------------------------------------------------------------------------------------------
        peigengegendruck_status = 0
        ' Both outputs are reset on entry so that nothing from an earlier call carries over.
        ' fehler becomes non-zero only as 3013 when the search passes its step limit.
        fehler = 0

        '-------------------------------------------------------------------------------------------
        'Korrekturen

        'isex immer mindestens 1[-]
        isex1 = isex
        ' Several expressions below divide by (isex1 - 1), so an isex of 1.0 or less would divide
        ' by zero or flip signs. Example: isex 1.0 becomes 1.001, which makes (isex1 + 1)/(isex1 -
        ' 1) = 2001.
        If isex1 <= 1.0# Then isex1 = 1.001

        Utility.UTILITYDebugAusgabe(TW, "##########", 3, 3, 0)
        Utility.UTILITYDebugAusgabe(TW, "Subroutine A_PA", 3, 3, 0)
        ' Info is read at indexes 0 through 10, so the caller must pass an array with at least
        ' eleven elements. Blank entries are not traced.
        If Trim(Info(0)) <> "" Then Utility.UTILITYDebugAusgabe(TW, "Info 0                    : " & Info(0), 4, 4, 0)
        If Trim(Info(1)) <> "" Then Utility.UTILITYDebugAusgabe(TW, "Info 1                    : " & Info(1), 4, 4, 0)
        If Trim(Info(2)) <> "" Then Utility.UTILITYDebugAusgabe(TW, "Info 2                    : " & Info(2), 4, 4, 0)
        If Trim(Info(3)) <> "" Then Utility.UTILITYDebugAusgabe(TW, "Info 3                    : " & Info(3), 4, 4, 0)
        If Trim(Info(4)) <> "" Then Utility.UTILITYDebugAusgabe(TW, "Info 4                    : " & Info(4), 4, 4, 0)
        If Trim(Info(5)) <> "" Then Utility.UTILITYDebugAusgabe(TW, "Info 5                    : " & Info(5), 4, 4, 0)
        If Trim(Info(6)) <> "" Then Utility.UTILITYDebugAusgabe(TW, "Info 6                    : " & Info(6), 4, 4, 0)
        If Trim(Info(7)) <> "" Then Utility.UTILITYDebugAusgabe(TW, "Info 7                    : " & Info(7), 4, 4, 0)
        If Trim(Info(8)) <> "" Then Utility.UTILITYDebugAusgabe(TW, "Info 8                    : " & Info(8), 4, 4, 0)
        If Trim(Info(9)) <> "" Then Utility.UTILITYDebugAusgabe(TW, "Info 9                    : " & Info(9), 4, 4, 0)
        If Trim(Info(10)) <> "" Then Utility.UTILITYDebugAusgabe(TW, "Info 10                   : " & Info(10), 4, 4, 0)
        Utility.UTILITYDebugAusgabe(TW, "Modus                     : " & modus, 4, 4, 0)

        ' infotext is only appended to the qm trace line further down.
        infotext = "(" & modus & ")"

        ' MDEF marks "no own back pressure entered" (the parameter is a Single, like MDEF). Without
        ' an entry peigengegendruck_aufbereitet stays 0 and is only read behind this same test.
        If peigengegendruck <> MDEF Then
            Utility.UTILITYDebugAusgabe(TW, "peigengegendruck             [bar abs]: " & Utility.UTILITYMyFormat(peigengegendruck, 20) & " |Eingabe", 4, 4, 0)
            ' The formula reduces to pgegen + peigengegendruck - 1: both pressures are taken as
            ' overpressure above 1 bar, added, and turned back into an absolute value. Example:
            ' pgegen 1.5 and peigengegendruck 2.0 give 0.5 + 1.0 + 1 = 2.5 bar abs.
            peigengegendruck_aufbereitet = (pgegen - 1) + (peigengegendruck - 1) + 1
            Utility.UTILITYDebugAusgabe(TW, "peigengegendruck_aufbereitet [bar abs]: " & Utility.UTILITYMyFormat(peigengegendruck_aufbereitet, 20) & " |peigengegendruck_aufbereitet = ((pgegen - 1) + (peigengegendruck - 1)) + 1", 4, 4, 0)
        Else
            Utility.UTILITYDebugAusgabe(TW, "peigengegendruck [bar abs]: Keine Eingabe", 4, 4, 0)
        End If
        ' medium_art only selects a trace text here, because the calculation branches on aggregat
        ' alone. A value such as 5 simply prints no medium line.
        If medium_art = 1 Then Utility.UTILITYDebugAusgabe(TW, "Medium                    : Gas", 4, 4, 0)
        If medium_art = 2 Then Utility.UTILITYDebugAusgabe(TW, "Medium                    : Sattdampf", 4, 4, 0)
        If medium_art = 3 Then Utility.UTILITYDebugAusgabe(TW, "Medium                    : Ueberhitzter Dampf", 4, 4, 0)
        If medium_art = 4 Then Utility.UTILITYDebugAusgabe(TW, "Medium                    : Fluessigkeit (nicht fuer ausdampfende Medien)", 4, 4, 0)
        If medium_art = 6 Then Utility.UTILITYDebugAusgabe(TW, "Medium                    : Wasser (mit Ausdampfung)", 4, 4, 0)
        Utility.UTILITYDebugAusgabe(TW, "aggregat                  : " & aggregat, 4, 4, 0)
        Utility.UTILITYDebugAusgabe(TW, "pe               [bar abs]: " & Utility.UTILITYMyFormat(pe, 20) & " |", 4, 4, 0)
        Utility.UTILITYDebugAusgabe(TW, "pgegen           [bar abs]: " & Utility.UTILITYMyFormat(pgegen, 20) & " |", 4, 4, 0)
        Utility.UTILITYDebugAusgabe(TW, "te               [GrdK   ]: " & Utility.UTILITYMyFormat(te, 20) & " |eingegeben Temperatur (" & Math.Round(te - 273.15, 2) & " GrkC)", 4, 4, 0)
        Utility.UTILITYDebugAusgabe(TW, "RealGasFaktor    [       ]: " & Utility.UTILITYMyFormat(RealGasFaktor, 20) & " |", 4, 4, 0)
        Utility.UTILITYDebugAusgabe(TW, "molmasse         [kg/kmol]: " & Utility.UTILITYMyFormat(molmasse, 20) & " |", 4, 4, 0)
        Utility.UTILITYDebugAusgabe(TW, "isex1            [       ]: " & Utility.UTILITYMyFormat(isex1, 20) & " |Isentropenexponent", 4, 4, 0)
        Utility.UTILITYDebugAusgabe(TW, "drohr_a          [mm     ]: " & Utility.UTILITYMyFormat(drohr_a, 20) & " |", 4, 4, 0)
        Utility.UTILITYDebugAusgabe(TW, "zeta_a           [       ]: " & Utility.UTILITYMyFormat(zeta_a, 20) & " |", 4, 4, 0)
        Utility.UTILITYDebugAusgabe(TW, "qm               [kg/s   ]: " & Utility.UTILITYMyFormat(qm, 20) & " |" & infotext, 4, 4, 0)
        Utility.UTILITYDebugAusgabe(TW, "rho_fluess       [kg/m3  ]: " & Utility.UTILITYMyFormat(rho_fluess, 20) & " |", 4, 4, 0)
        '-------------------------------------------------------------------------------------------------

        If aggregat = "G" Then
            '-------------------------------------------------------------------------------------------------
            'Berechnung des Schalltechnischen Drucks und der Temperatur an dieser Stelle
            '-------------------------------------------------------------------------------------------------

            tn = te * 2 / (isex1 + 1)
            ' tn, set just above, scales te by 2/(isex1 + 1), so te = 300 K and isex1 = 1.4 give
            ' 250 K. pnschall multiplies the mass flux qm/A by
            ' sqrt(8314.3·tn·RealGasFaktor/(isex1·molmasse)). A is drohr_a²·π/4 with mm² turned
            ' into m² by 0.000001, 8314.3 is the universal gas constant in J/(kmol K), and /100000
            ' turns Pa into bar.
            Dim pnschall As Single
            pnschall = CSng(Math.Sqrt(8314.3 * tn * RealGasFaktor / (isex1 * molmasse)) * qm / (drohr_a ^ 2 * CSng(PI) / 4 * 0.000001) / 100000)

            ' pn never lies below the given back pressure pgegen. For zeta_a other than 0, the
            ' search below starts from this value.
            pn = Math.Max(pnschall, pgegen)

            Utility.UTILITYDebugAusgabe(TW, "tn               [GrdK   ]: " & Utility.UTILITYMyFormat(tn, 20) & " |tn = te * 2 / (isex1 + 1)  (" & Math.Round(tn - 273.15, 2) & " GrkC)", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "pnschall         [bar abs]: " & Utility.UTILITYMyFormat(pnschall, 20) & " |pnschall = Math.Sqrt(8314.3 * tn * RealGasFaktor / (isex1 * molmasse)) * qm / (drohr_a ^ 2 * PI / 4 * 0.000001) / 100000.0", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "pn               [bar abs]: " & Utility.UTILITYMyFormat(pn, 20) & " |pn = Math.Max(pnschall, pgegen)", 4, 4, 0)

            ' zeta_a is tested for exact zero. Any other value, negative ones included, runs the
            ' search.
            If zeta_a = 0 Then
                If peigengegendruck <> MDEF Then
                    ' With zeta_a = 0 and an own back pressure entered, the lower bound becomes
                    ' peigengegendruck_aufbereitet in place of pgegen. Because that value equals
                    ' pgegen + peigengegendruck - 1, pn can fall below pgegen when
                    ' peigengegendruck is under 1 bar abs.
                    pn = Math.Max(pnschall, peigengegendruck_aufbereitet)
                    Utility.UTILITYDebugAusgabe(TW, "pn               [bar abs]: " & Utility.UTILITYMyFormat(pn, 20) & " |If zeta_a = 0 and peigengegendruck <> CSng(3.0E+33) Then pn = Math.Max(pnschall, peigengegendruck_aufbereitet)", 4, 4, 0)
                End If

                '-------------------------------------------------------------------------------------------------
                'Rückgabewert        Rückgabe von pn und Temperatur tn
                '-------------------------------------------------------------------------------------------------
                pa = pn
                ' Without an outlet resistance no search runs: the outlet sits at the sonic state
                ' with pa = pn and ta = tn.
                ta = tn
                Utility.UTILITYDebugAusgabe(TW, " ", 4, 4, 0)
                Utility.UTILITYDebugAusgabe(TW, "pa               [bar abs]: " & Utility.UTILITYMyFormat(pa, 20) & " |pa = pn", 4, 4, 0)
                Utility.UTILITYDebugAusgabe(TW, "ta               [GrdK   ]: " & Utility.UTILITYMyFormat(ta, 20) & " |ta = tn", 4, 4, 0)
                Utility.UTILITYDebugAusgabe(TW, "ta               [GrdC   ]: " & Utility.UTILITYMyFormat((ta - 273.15), 20) & " |", 4, 4, 0)

            Else   '' else zeta_a = 0
                '-------------------------------------------------------------------------------------------------
                'Rechenteil
                '-------------------------------------------------------------------------------------------------

                '-------------------------------------------------------------------------------------------------
                'Ausgabedarstellung Kopfzeile Rechentext
                '-------------------------------------------------------------------------------------------------
                Utility.UTILITYDebugAusgabe(TW, " ", 4, 4, 0)
                Utility.UTILITYDebugAusgabe(TW, "cn = 1 / (isex1 - 1) * pgegen / pnschall", 4, 4, 0)
                Utility.UTILITYDebugAusgabe(TW, "mn = Math.Sqrt((isex1 + 1) / (isex1 - 1) + cn ^ 2) - cn", 4, 4, 0)
                ' Each evaluated pass of the search writes one row in this column order.
                Utility.UTILITYDebugAusgabe(TW, "|izaehler            |x_wert              |x_schrittweite      |y_wert              |y_zielwert(zeta_a)  |ca                  |ma                  |cn                  |mn                  |", 0, 0, 0)

                '-------------------------------------------------------------------------------------------------
                'Startwerte
                '-------------------------------------------------------------------------------------------------
                cn = 1 / (isex1 - 1) * pgegen / pnschall
                ' irichtig is the mn of the header, derived from cn = pgegen/((isex1 -
                ' 1)·pnschall). Example with isex1 1.4: pgegen = pnschall gives cn = 2.5 and mn =
                ' sqrt(6 + 6.25) - 2.5 = 1.0, while pgegen = 2·pnschall gives cn = 5 and mn =
                ' sqrt(31) - 5 ≈ 0.568. A pgegen below pnschall gives mn above 1, which is cut to
                ' 1.
                irichtig = CSng(Math.Sqrt((isex1 + 1) / (isex1 - 1) + cn ^ 2) - cn)
                If irichtig > 1 Then irichtig = 1 'Obergrenze mn = 1
                Dim y_ziel As Single
                y_ziel = zeta_a
                Dim x_wert As Single
                x_wert = pn
                ' The stored start step -10·(pe - pn)/10 equals pn - pe. The loop flips it and
                ' divides it by -10 before the first move, so the first real step is (pe - pn)/10.
                ' Example: pe 10 and pn 2 store -8, and x_wert then tries 2.8, 3.6 and so on.
                Dim x_schrittweite As Single = -10 * (pe - pn) / 10
                Dim ix1 As Single = 1 'Suchrichtung
                Dim x_schrittweite_test As Single
                x_schrittweite_test = (x_schrittweite)
                Dim y_wert As Single
                y_wert = x_wert
                ' izaehler grows by one on every move, and by one more after each evaluated pass
                ' that keeps its direction. The limit of 1000 therefore counts both kinds of
                ' increment.
                Dim izaehler As Single = 0
                '-------------------------------------------------------------------------------------------------
103:
                ' Every overshoot of zeta_a re-enters this loop through label 103. Each entry
                ' first tests convergence, then reverses the step and shrinks it tenfold, so the
                ' search brackets the crossing point with ever smaller steps.
                Do
                    '-------------------------------------------------------------------------------------------------
                    '103: Abbruch wenn x_schrittweite / x_wert <= 0,001
                    '-------------------------------------------------------------------------------------------------
                    If Math.Abs(x_schrittweite_test / x_wert) <= 0.001 Then
                        ' The convergence test is relative: the step last used must be at most
                        ' 0.1% of x_wert. Example: at x_wert 5 bar the search stops once the step
                        ' is 0.005 bar or smaller. On the first pass this tests pn - pe, so when
                        ' pe lies within 0.1% of pn the search ends at once with x_wert = pn and
                        ' careal still 0.
                        Utility.UTILITYDebugAusgabe(TW, "x_schrittweite: " & Utility.UTILITYMyFormat(x_schrittweite_test, 20), 0, 0, 0)
                        Utility.UTILITYDebugAusgabe(TW, "ABBRUCH Goto 103: Math.Abs(x_schrittweite / x_wert) <= 0.001", 0, 0, 0)
                        Exit Do
                    End If

                    '-------------------------------------------------------------------------------------------------
                    '102: Richtungsumkehr und Verkleinerung der Schrittweite
                    '-------------------------------------------------------------------------------------------------
                    x_schrittweite_test = x_schrittweite_test / -10

                    ' This absolute floor ends the search even when x_wert is so small that the
                    ' relative test above would not yet hold.
                    If Math.Abs(x_schrittweite_test) <= 0.000001 Then
                        Utility.UTILITYDebugAusgabe(TW, "x_schrittweite: " & Utility.UTILITYMyFormat(x_schrittweite_test, 20), 0, 0, 0)
                        Utility.UTILITYDebugAusgabe(TW, "ABBRUCH Goto 103: Math.Abs(x_schrittweite) <= 0.000001", 0, 0, 0)
                        Exit Do
                    End If

                    ' The inner loop has no exit of its own. It ends only through GoTo 103 on an
                    ' overshoot, Exit Do on an exact hit, or GoTo A_PA_END at the step limit.
                    While True
                        '-------------------------------------------------------------------------------------------------
                        '101: x_wert um x_schrittweite korrigieren
                        '-------------------------------------------------------------------------------------------------
                        x_wert = x_wert + x_schrittweite_test
                        izaehler = izaehler + 1

                        ' On this exit pa and ta keep the values the caller passed in, while tn
                        ' and pn have already been overwritten. Global_Ta_GrdK then receives that
                        ' unchanged ta.
                        If izaehler > 1000 Then
                            Utility.UTILITYDebugAusgabe(TW, "ABBRUCH[01]: izaehler > 1000 dann wird die Subroutine hier sofort verlassen", 0, 0, 0)
                            fehler = 3013
                            GoTo A_PA_END
                        End If

                        '-------------------------------------------------------------------------------------------------
                        '102: if x_wert > pe then  x_wert = x_wert - x_schrittweite
                        '-------------------------------------------------------------------------------------------------

                        If x_wert > pe Then
                            ' A trial above pe is undone and the step is cut tenfold without
                            ' reversing it, so x_wert approaches pe from below but never passes
                            ' it. pe is therefore the upper bound of pa. Example: at x_wert 9.6
                            ' with step 0.8, 10.4 exceeds pe 10 and is rejected, and the next try
                            ' is 9.68.
                            x_wert = x_wert - x_schrittweite_test
                            x_schrittweite_test = x_schrittweite_test / 10
                            Utility.UTILITYDebugAusgabe(TW, "x_wert         : " & Utility.UTILITYMyFormat(x_wert, 20) & " |x_wert = x_wert - x_schrittweite", 0, 0, 0)
                            Utility.UTILITYDebugAusgabe(TW, "x_schrittweite: " & Utility.UTILITYMyFormat(x_schrittweite_test, 20) & " |x_schrittweite = x_schrittweite / (10)", 0, 0, 0)
                            Utility.UTILITYDebugAusgabe(TW, "RUECKSPRUNG auf 102: x_wert > pe", 0, 0, 0)
                        Else
                            '-------------------------------------------------------------------------------------------------
                            ' ca
                            '-------------------------------------------------------------------------------------------------
                            cawert = CSng((isex1 + 1) / (isex1 - 1) * 1 / (2 * irichtig) * x_wert / pn * (1 - (isex1 - 1) / (isex1 + 1) * irichtig ^ 2))

                            '-------------------------------------------------------------------------------------------------
                            ' ma
                            '-------------------------------------------------------------------------------------------------
                            careal = CSng(Math.Sqrt((isex1 + 1) / (isex1 - 1) + cawert ^ 2) - cawert)

                            '-------------------------------------------------------------------------------------------------
                            ' y_wert
                            '-------------------------------------------------------------------------------------------------
                            maryal = CSng((isex1 + 1) / (2 * isex1) * (careal ^ -2 - irichtig ^ -2 - 2 * Math.Log(irichtig / careal)))

                            '-------------------------------------------------------------------------------------------------
                            'Abbruch wenn y_wert = zeta_a
                            '-------------------------------------------------------------------------------------------------
                            If maryal = y_ziel Then
                                ' At x_wert = pn, cawert reduces to (a - mn²)/(2·mn) with a =
                                ' (isex1 + 1)/(isex1 - 1). For that value careal equals irichtig
                                ' and maryal is 0. Raising x_wert raises cawert and lowers careal,
                                ' and while both Mach values are at most 1 this raises maryal.
                                ' Only an exact Single match ends the search here; otherwise the
                                ' step tests end it.
                                Utility.UTILITYDebugAusgabe(TW, "ABBRUCH Goto 103: y_wert = y_zielwert", 0, 0, 0)
                                Exit Do
                            End If

                            '-------------------------------------------------------------------------------------------------
                            'Ausgabe Rechenzeile
                            '-------------------------------------------------------------------------------------------------
                            Dim SV As String = "|"
                            ' The row is built in the same column order as the header traced
                            ' before the search.
                            SV = SV + Utility.UTILITYMyFormat(izaehler, 20) & "|"
                            SV = SV + Utility.UTILITYMyFormat(x_wert, 20) & "|"
                            SV = SV + Utility.UTILITYMyFormat(x_schrittweite_test, 20) & "|"
                            SV = SV + Utility.UTILITYMyFormat(maryal, 20) & "|"
                            SV = SV + Utility.UTILITYMyFormat(y_ziel, 20) & "|"
                            SV = SV + Utility.UTILITYMyFormat(cawert, 20) & "|"
                            SV = SV + Utility.UTILITYMyFormat(careal, 20) & "|"
                            SV = SV + Utility.UTILITYMyFormat(cn, 20) & "|"
                            SV = SV + Utility.UTILITYMyFormat(irichtig, 20) & "|"

                            Utility.UTILITYDebugAusgabe(TW, SV, 0, 0, 0)
                            '-------------------------------------------------------------------------------------------------
                            'Ziel überschritten: Richtung umkehren
                            '-------------------------------------------------------------------------------------------------

                            If ix1 = 1 Then
                                ' And binds tighter than Or, so the test reads (a And b) Or (c And
                                ' d). Rising past zeta_a while stepping up, or falling below it
                                ' while stepping down, sends control back to label 103 for a
                                ' reversal. Otherwise the search keeps its direction.
                                If maryal > y_ziel And x_schrittweite_test > 0 Or maryal < y_ziel And x_schrittweite_test < 0 Then
                                    GoTo 103
                                End If
                            Else
                                If maryal < y_ziel And x_schrittweite_test > 0 Or maryal > y_ziel And x_schrittweite_test < 0 Then
                                    GoTo 103
                                End If
                            End If
                            izaehler = izaehler + 1

                            ' This second check covers the extra increment made after passes that
                            ' keep their direction.
                            If izaehler > 1000 Then
                                Utility.UTILITYDebugAusgabe(TW, "ABBRUCH[02]: izaehler > 1000 dann wird die Subroutine hier sofort verlassen", 0, 0, 0)
                                fehler = 3013
                                GoTo A_PA_END
                            End If
                        End If
                    End While
                Loop

                '------------------------------------------------------------------------------------------------- 
                'Rückgabewerte           Rückgabe von x_wert als "pa"  und Temperatur "ta"            
                '------------------------------------------------------------------------------------------------- 

                pa = x_wert
                ' ta scales tn by the ratio of the factors 1 - (isex1 - 1)/(isex1 + 1)·m² taken at
                ' careal and at irichtig. ta equals tn when both are equal and exceeds tn when
                ' careal is smaller. Example: isex1 1.4, mn 1 and ma 0.5 give tn·0.9583/0.8333 =
                ' 1.15·tn.
                ta = CSng(tn * (1 - (isex1 - 1) / (isex1 + 1) * careal ^ 2) / (1 - (isex1 - 1) / (isex1 + 1) * irichtig ^ 2))
                Utility.UTILITYDebugAusgabe(TW, "pa               [bar abs]: " & Utility.UTILITYMyFormat(pa, 20) & " |pa = x_wert", 4, 4, 0)
                Utility.UTILITYDebugAusgabe(TW, "ta               [GrdK   ]: " & Utility.UTILITYMyFormat(ta, 20) & " |ta = tn * (1 - (isex1 - 1) / (isex1 + 1) * ma ^ 2) / (1 - (isex1 - 1) / (isex1 + 1) * mn ^ 2)", 4, 4, 0)
                Utility.UTILITYDebugAusgabe(TW, "ta               [GrdC   ]: " & Utility.UTILITYMyFormat((ta - 273.15), 20) & " |", 4, 4, 0)

                If peigengegendruck <> MDEF Then     ' wenn eine echte Eingabe vom Eigengegendruck vorliegt
                    ' An entered own back pressure acts as a floor. A higher computed pa is kept,
                    ' and peigengegendruck_status = 1 flags a warning. Otherwise pa is raised to
                    ' peigengegendruck_aufbereitet without a warning, and equality counts as this
                    ' second case.
                    If pa > peigengegendruck_aufbereitet Then
                        peigengegendruck_status = 1
                    Else
                        pa = peigengegendruck_aufbereitet
                        Utility.UTILITYDebugAusgabe(TW, "pa               [bar abs]: " & Utility.UTILITYMyFormat(pa, 20) & " |pa = peigengegendruck_aufbereitet", 4, 4, 0)
                    End If
                End If

            End If  '' zeta_a = 0


        ElseIf aggregat = "F" Then
            ' For "F", pn is just pgegen and no search runs. pa adds the loss
            ' zeta_a·qm²/(2·rho_fluess·A²), turned from Pa into bar. Example: zeta_a 1, qm 10
            ' kg/s, rho_fluess 1000 kg/m³ and drohr_a 100 mm give A ≈ 0.007854 m², a loss of about
            ' 810 Pa, and pa ≈ pgegen + 0.0081 bar.
            pn = pgegen

            '-------------------------------------------------------------------------------------------------
            'Rückgabe 
            '-------------------------------------------------------------------------------------------------

            pa = CSng(pgegen + (zeta_a * qm ^ 2 * (1 / rho_fluess) / (2 * ((drohr_a ^ 2 * CSng(PI) / 4 * 0.000001)) ^ 2 * 100000.0#)))
            ' In this branch the temperature passes through unchanged, so tn and ta both equal te.
            tn = te
            ta = te
            Utility.UTILITYDebugAusgabe(TW, "pa               [bar abs]: " & Utility.UTILITYMyFormat(pa, 20) & " |pgegen + (zeta_a * qm ^ 2 * (1 / rho_fluess) / (2 * (drohr_a ^ 2 * PI / 4 * 0.000001) ^ 2 * 100000.0))", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, "ta               [GrdK   ]: " & Utility.UTILITYMyFormat(ta, 20) & " |ta = te", 4, 4, 0)

            If peigengegendruck <> MDEF Then     ' wenn eine echte Eingabe vom Eigengegendruck vorliegt
                ' The same floor and warning rule as in the "G" branch applies.
                If pa > peigengegendruck_aufbereitet Then
                    peigengegendruck_status = 1
                Else
                    pa = peigengegendruck_aufbereitet
                    Utility.UTILITYDebugAusgabe(TW, "pa               [bar abs]: " & Utility.UTILITYMyFormat(pa, 20) & " |pa = peigengegendruck_aufbereitet", 4, 4, 0)
                End If
            End If

        End If

' Both step-limit exits land here. An aggregat other than "G" or "F" also arrives here with pa,
' ta, tn and pn as passed in, fehler 0 and no warning. On every path Global_Ta_GrdK receives ta
' after the status trace.
A_PA_END:
        Utility.UTILITYDebugAusgabe(TW, "--", 4, 4, 0)
        Utility.UTILITYDebugAusgabe(TW, "fehler                    : " & Utility.UTILITYMyFormat(fehler, 20) & " |", 4, 4, 0)
        If peigengegendruck_status = 0 Then Utility.UTILITYDebugAusgabe(TW, "peigengegendruck_status   : " & Utility.UTILITYMyFormat(peigengegendruck_status, 20) & " |Keine Warnung", 4, 4, 0)
        If peigengegendruck_status = 1 Then Utility.UTILITYDebugAusgabe(TW, "peigengegendruck_status   : " & Utility.UTILITYMyFormat(peigengegendruck_status, 20) & " |Mit Warnung", 4, 4, 0)

        '-------------------------------------------------------------------------------------------------
        '      Globale Rückgabe
        Global_Ta_GrdK = ta
        '-------------------------------------------------------------------------------------------------
        Utility.Utility_ErrPos = "99:A_PA"
    End Sub


    ''' <summary>
    ''' Derives the inlet pressure pe. For a modus starting with QMRECH, A0ERF or ALPHA, pe is
    ''' pansprechrech unchanged. Otherwise the inlet loss is taken off pansprechwirk: on squared
    ''' pressures for "G" and linearly for "F", with the fixed value 1.2 whenever the loss would use
    ''' up the whole pressure. Any other aggregat leaves pe and DruckInfoText_PE untouched. Info
    ''' needs at least eleven elements, since indexes 0 through 10 are read.
    ''' </summary>
    Public Sub A_PE(ByVal TW As System.Diagnostics.TextWriterTraceListener,
                    ByVal Info() As String,
                    ByVal medium_art As Single, ByVal aggregat As String, ByVal modus As String, ByVal qm As Single,
                    ByRef pe As Single, ByVal pansprechrech As Single, ByVal pansprechwirk As Single,
                    ByVal te As Single, ByVal molmasse As Single, ByVal zeta_e As Single, ByVal drohr_e As Single,
                    ByVal rho_fluess As Single)
        '============================================================================================================================================================================
        'Berechnet den Auslegungsdruck am Eingang
        '============================================================================================================================================================================
        'Info() As String                       I   R               Informationen
        'medium_art As Single                   I   R/WID          Typ des fördernden Mediums
        'aggregat As String                     I   R/WID          Wenn das Medium Wasser ist, hier den tatsächlichen Zustand übergeben
        'qm As Single                           I   R              [kg/s]      Massedurchsatz 
        'pe As Single                           IW                 [bar abs]   Druck am Eingang
        'pansprechrech As Single                I   R              [bar abs]   Druck, vorberechneter Ansprechdruck des Sicherheitsventils
        'pansprechwirk As Single                I   R              [bar abs]   Druck im Ventil, wirksamer Ansprechdruck des Sicherheitsventils
        'te As Single                           I   R               [GrdK]      Temperatur
        'zeta_e As Single                       I   R              [ ]         Widerstandsbeiwert am Eingang
        'molmasse As Single                     I   R              [kg/kmol]   Molmasse
        'rho_fluess As Single                   I   R              [kg/m3]     Dichte des Mediums flüssig                    Only for Wasser (not ausdampfende Medien)

        Dim wert1 As Single
        Dim wert2 As Single

        ' The routine has no early return, so the marker moves from "01:A_PE" to "99:A_PE" unless
        ' an exception is thrown.
        Utility.Utility_ErrPos = "01:A_PE"

        Utility.UTILITYDebugAusgabe(TW, "##########", 3, 3, 0)
        Utility.UTILITYDebugAusgabe(TW, "Subroutine A_PE", 3, 3, 0)
        If Trim(Info(0)) <> "" Then Utility.UTILITYDebugAusgabe(TW, "Info 0                    : " & Info(0), 4, 4, 0)
        If Trim(Info(1)) <> "" Then Utility.UTILITYDebugAusgabe(TW, "Info 1                    : " & Info(1), 4, 4, 0)
        If Trim(Info(2)) <> "" Then Utility.UTILITYDebugAusgabe(TW, "Info 2                    : " & Info(2), 4, 4, 0)
        If Trim(Info(3)) <> "" Then Utility.UTILITYDebugAusgabe(TW, "Info 3                    : " & Info(3), 4, 4, 0)
        If Trim(Info(4)) <> "" Then Utility.UTILITYDebugAusgabe(TW, "Info 4                    : " & Info(4), 4, 4, 0)
        If Trim(Info(5)) <> "" Then Utility.UTILITYDebugAusgabe(TW, "Info 5                    : " & Info(5), 4, 4, 0)
        If Trim(Info(6)) <> "" Then Utility.UTILITYDebugAusgabe(TW, "Info 6                    : " & Info(6), 4, 4, 0)
        If Trim(Info(7)) <> "" Then Utility.UTILITYDebugAusgabe(TW, "Info 7                    : " & Info(7), 4, 4, 0)
        If Trim(Info(8)) <> "" Then Utility.UTILITYDebugAusgabe(TW, "Info 8                    : " & Info(8), 4, 4, 0)
        If Trim(Info(9)) <> "" Then Utility.UTILITYDebugAusgabe(TW, "Info 9                    : " & Info(9), 4, 4, 0)
        If Trim(Info(10)) <> "" Then Utility.UTILITYDebugAusgabe(TW, "Info 10                   : " & Info(10), 4, 4, 0)
        Utility.UTILITYDebugAusgabe(TW, "Modus                     : " & modus, 4, 4, 0)
        If medium_art = 1 Then Utility.UTILITYDebugAusgabe(TW, "Medium                    : Gas", 4, 4, 0)
        If medium_art = 2 Then Utility.UTILITYDebugAusgabe(TW, "Medium                    : Sattdampf", 4, 4, 0)
        If medium_art = 3 Then Utility.UTILITYDebugAusgabe(TW, "Medium                    : Ueberhitzter Dampf", 4, 4, 0)
        If medium_art = 4 Then Utility.UTILITYDebugAusgabe(TW, "Medium                    : Fluessigkeit (nicht fuer ausdampfende Medien)", 4, 4, 0)
        If medium_art = 6 Then Utility.UTILITYDebugAusgabe(TW, "Medium                    : Wasser (mit Ausdampfung)", 4, 4, 0)
        Utility.UTILITYDebugAusgabe(TW, "aggregat                  : " & aggregat, 4, 4, 0)
        Utility.UTILITYDebugAusgabe(TW, "pansprechrech    [bar abs]: " & Utility.UTILITYMyFormat(pansprechrech, 20) & " |", 4, 4, 0)
        Utility.UTILITYDebugAusgabe(TW, "pansprechwirk    [bar abs]: " & Utility.UTILITYMyFormat(pansprechwirk, 20) & " |", 4, 4, 0)
        Utility.UTILITYDebugAusgabe(TW, "te               [GrdK   ]: " & Utility.UTILITYMyFormat(te, 20) & " |", 4, 4, 0)
        If aggregat = "G" Then
            'Definition des Ansprechdrucks am Eingang pe wird auf aktuellen Wert gesetzt
            If Mid(modus, 1, 6) = "QMRECH" Or Mid(modus, 1, 5) = "A0ERF" Or Mid(modus, 1, 5) = "ALPHA" Then
                ' Mid(modus, 1, n) compares only the first n characters, so any suffix after these
                ' keywords still selects this branch.
                pe = pansprechrech
                Utility.UTILITYDebugAusgabe(TW, "--", 4, 4, 0)
                Utility.UTILITYDebugAusgabe(TW, "pe               [bar abs]: " & Utility.UTILITYMyFormat(pe, 20) & " |Rueckgabe , pe = pansprechrech", 4, 4, 0)
            Else
                ' For "G", wert1 is pansprechwirk² and wert2 is
                ' zeta_e·qm²·8314.3·te/(molmasse·A²), with /10^10 turning Pa² into bar². Example:
                ' pansprechwirk 10, zeta_e 1, qm 1, te 300, molmasse 29 and drohr_e 50 mm give
                ' wert1 100, wert2 ≈ 2.23 and pe ≈ 9.89 bar abs.
                wert1 = CSng(CDbl(pansprechwirk) ^ 2)
                wert2 = CSng((CDbl(zeta_e) * (CDbl(qm) ^ 2) * 8314.3 * CDbl(te) / (CDbl(molmasse) * (drohr_e ^ 2 * CSng(PI) / 4 * 0.000001) ^ 2)) / (10 ^ 10))
                ''Die eigentliche Entscheidung ob was als pe rückgegeben wird
                If wert1 > wert2 Then
                    ' Exactly one of the two tests holds, so pe is always reassigned here. A loss
                    ' equal to or above wert1 yields 1.2 in place of the square root of a
                    ' non-positive number.
                    pe = CSng(Math.Sqrt(wert1 - wert2))
                End If
                If wert1 <= wert2 Then
                    pe = 1.2
                End If

                Utility.UTILITYDebugAusgabe(TW, "zeta_e           [       ]: " & Utility.UTILITYMyFormat(zeta_e, 20) & " |", 4, 4, 0)
                Utility.UTILITYDebugAusgabe(TW, "te               [GrdK   ]: " & Utility.UTILITYMyFormat(te, 20) & " |", 4, 4, 0)
                Utility.UTILITYDebugAusgabe(TW, "qm               [kg/s   ]: " & Utility.UTILITYMyFormat(qm, 20) & " |", 4, 4, 0)
                Utility.UTILITYDebugAusgabe(TW, "molmasse         [kg/kmol]: " & Utility.UTILITYMyFormat(molmasse, 20) & " |", 4, 4, 0)
                Utility.UTILITYDebugAusgabe(TW, "drohr_e          [mm     ]: " & Utility.UTILITYMyFormat(drohr_e, 20) & " |", 4, 4, 0)

                Utility.UTILITYDebugAusgabe(TW, "wert1            [       ]: " & Utility.UTILITYMyFormat(wert1, 20) & " |wert1 = pansprechwirk ^ 2", 4, 4, 0)
                Utility.UTILITYDebugAusgabe(TW, "wert2            [       ]: " & Utility.UTILITYMyFormat(wert2, 20) & " |wert2 = zeta_e * qm ^ 2 * 8314.3 * te / (molmasse * (drohr_e ^ 2 * PI / 4 * 0.000001) ^ 2) / 10000000000.0", 4, 4, 0)
                Utility.UTILITYDebugAusgabe(TW, "--", 4, 4, 0)
                If wert1 > wert2 Then
                    Utility.UTILITYDebugAusgabe(TW, "pe               [bar abs]: " & Utility.UTILITYMyFormat(pe, 20) & " |Rueckgabe , pe = Math.Sqrt(wert1 - wert2)", 4, 4, 0)
                End If
                If wert1 <= wert2 Then
                    Utility.UTILITYDebugAusgabe(TW, "pe               [bar abs]: " & Utility.UTILITYMyFormat(pe, 20) & " |Rueckgabe , pe = 1.2", 4, 4, 0)
                End If

                ' DruckInfoText_PE is set only when pe was computed from the loss, not when
                ' pansprechrech was copied.
                DruckInfoText_PE = "(in Subroutine A_PE)"

            End If

        ElseIf aggregat = "F" Then
            If Mid(modus, 1, 6) = "QMRECH" Or Mid(modus, 1, 5) = "A0ERF" Or Mid(modus, 1, 5) = "ALPHA" Then
                pe = pansprechrech
                Utility.UTILITYDebugAusgabe(TW, "--", 4, 4, 0)
                Utility.UTILITYDebugAusgabe(TW, "pe               [bar abs]: " & Utility.UTILITYMyFormat(pe, 20) & " |Rueckgabe , pe = pansprechrech", 4, 4, 0)
            Else
                ' For "F", the loss uses the same zeta·qm²/(2·rho·A²) form and Pa-to-bar
                ' conversion as the "F" outlet in A_PA, and is subtracted linearly. Example:
                ' pansprechwirk 10, zeta_e 1, qm 10, rho_fluess 1000 and drohr_e 100 mm give wert2
                ' ≈ 0.0081 and pe ≈ 9.992 bar abs.
                wert1 = pansprechwirk

                wert2 = CSng(zeta_e * (qm ^ 2) * (1 / rho_fluess) / (2 * ((drohr_e ^ 2 * CSng(PI) / 4 * 0.000001) ^ 2) * 100000))

                If wert1 > wert2 Then
                    pe = wert1 - wert2
                End If
                If wert1 <= wert2 Then
                    ' As for "G", a loss at or above pansprechwirk returns the fixed 1.2 instead
                    ' of a negative or zero pressure.
                    pe = 1.2
                End If

                Utility.UTILITYDebugAusgabe(TW, "zeta_e           [       ]: " & Utility.UTILITYMyFormat(zeta_e, 20) & " |", 4, 4, 0)
                Utility.UTILITYDebugAusgabe(TW, "drohr_e          [mm     ]: " & Utility.UTILITYMyFormat(drohr_e, 20) & " |", 4, 4, 0)
                Utility.UTILITYDebugAusgabe(TW, "wert1            [       ]: " & Utility.UTILITYMyFormat(wert1, 20) & " |wert1 = pansprechwirk", 4, 4, 0)
                Utility.UTILITYDebugAusgabe(TW, "wert2            [       ]: " & Utility.UTILITYMyFormat(wert2, 20) & " |wert2 = zeta_e * qm ^ 2 * (1 / rho_fluess) / (2 * (drohr_e ^ 2 * PI / 4 * 0.000001) ^ 2 * 100000.0)", 4, 4, 0)
                If wert1 > wert2 Then
                    Utility.UTILITYDebugAusgabe(TW, "pe               [bar abs]: " & Utility.UTILITYMyFormat(pe, 20) & " |Rueckgabe , pe = wert1 - wert2", 4, 4, 0)
                End If
                If wert1 <= wert2 Then
                    Utility.UTILITYDebugAusgabe(TW, "pe               [bar abs]: " & Utility.UTILITYMyFormat(pe, 20) & " |Rueckgabe , pe = 1.2", 4, 4, 0)
                End If
                DruckInfoText_PE = "(in Subroutine A_PE)"
            End If
        End If

        ' The modus and aggregat branches all fall through to this line, so the end marker is
        ' written on every non-throwing path.
        Utility.Utility_ErrPos = "99:A_PE"
    End Sub


End Module
