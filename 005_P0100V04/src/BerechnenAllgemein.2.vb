' A_CAL1 prepares the inputs of a relief valve sizing calculation. It shifts the pressures up by
' one bar, derives the relieving pressure from the overpressure, and converts hourly flows to
' per-second flows and Celsius to Kelvin. It then fills the medium properties for the selected
' medium_art: gas uses the ideal-gas relation with a real gas factor; steam and flashing water use
' repeated IADAMTAF steam-table calls, IAISEX for the isentropic exponent, A_DAMPFANTEIL for the
' vapour fraction and, under API 520, the omega parameter. Results go back through the ByRef
' parameters and through module state such as bau.form2_imedium, f650_formel89 and
' Utility.Utility_ErrPos. A helper failure is reported through A_MELD and control jumps to label
' 99999, so outputs after the failing step keep the values they had at that point.
Option Explicit On
Imports ADLabelEx
Partial Module BerechnenAllgemein

    ''' <summary>
    ''' Most parameters are ByRef because the routine writes shifted pressures, per-second flows,
    ''' Kelvin temperatures and medium properties back into the caller's variables. Passing the same
    ''' variables into a second call would shift the pressures by another bar and divide the flows
    ''' by 3600 again, so each call needs freshly entered values.
    ''' </summary>
    Public Sub A_CAL1( _
        ByVal TW As System.Diagnostics.TextWriterTraceListener, _
        ByVal info() As String, _
        ByRef fehler As Integer, _
        ByVal regelwerk As String, _
        ByRef pansprech As Single, _
        ByRef pberechnen As Single, _
        ByRef peigengegendruck As Single, _
        ByRef pgegen_kon As Single, _
        ByRef pgegen_var As Single, _
        ByRef v_pgegen_kon As Single, _
        ByRef v_pgegen_var As Single, _
        ByRef pgegen As Single, _
        ByRef pv As Single, _
        ByRef pansprechrech As Single, _
        ByRef pansprechwirk As Single, _
         ByVal overpressure As Single, _
         ByVal overpressurebar As Single, _
         ByRef qmerf As Single, _
         ByRef qverf As Single, _
         ByRef te As Single, _
         ByRef medium_art As Single, _
         ByRef molmasse As Single, _
         ByRef MolaresNormvolumen As Single, _
         ByRef rho_gas As Single, _
         ByRef g_gas As Single, _
         ByRef isex As Single, _
         ByRef RealGasFaktor As Single, _
         ByRef rho_fluess As Single, _
         ByRef g_fluess As Single, _
         ByVal rechen_art_ad As Single, _
         ByVal rechen_art_ad_was As Single, _
         ByRef dampfanteil As Single, _
         ByRef omegas As Single, _
         ByRef visko As Single, _
         ByRef visko_einheit As String, _
         ByRef drohr_e As Single, _
         ByRef lrohr_e As Single, _
         ByRef drohr_a As Single, _
         ByRef lrohr_a As Single, _
         ByRef v_fluess As Single, _
         ByRef v_dampf As Single _
       )
        '
        '--------------------------------------------------------------
        '-- inhaltlicher Start der Schnittstelle: Eingabewerte
        '--
        '-- Name        in    Info
        '-- regelwerk   E     "ASOE" oder "AD-A2" oder Versionskennung
        '-- pansprech   E     Ansprechdruck in bar absolut
        '-- pberechnen  E     zur Berechnung verwendete Druck in bar absolut
        '-- peigengegendruck E Minium pressure for which certain valves can
        '--                   deliver a full Capacity.
        '-- pgegen_kon  E     Konstanter Gegendruck, in bar absolut
        '-- pgegen_var  E     Variabler Gegendruck, in bar absolut
        '-- pgegen      E     Umrechnung auf konstanten Gegendruck (v4.07)
        '-- pv          E     Dampfueberdruck (Schwingen)
        '--
        '--------------------------------------------------------------
        '-- inhaltlicher Start der Schnittstelle:  Ausgabewerte
        '--
        '-- Name        in    Info
        '-- fehler     A     0 =kein Fehler
        '--                  1 =Fehler
        '--                  2. =Info,Warnung
        '-- ###         A     Fehlertext aus Routine A_MELD
        '-- v_pgegen    A     Druckverluust auf Gegendruck in %
        '--
        '--------------------------------------------------------------
        '
        '--------------------------------------------------------------
        '-- interne Merker
        Dim hilfsWert As Single
        Dim isexWert As Single
        Dim zustand As Integer
        Dim tempC As Single
        Dim druck As Single
        Dim xGehalt As Single
        ' tempC, druck, xGehalt, tafelCode, the saturation values, specific volumes, enthalpies
        ' and zustand form one argument set passed to every IADAMTAF call. Whatever one call
        ' leaves in them is what the next call receives unless the code reassigns a variable
        ' first.
        Dim tSatt As Single
        Dim pSatt As Single
        Dim spezVolumen As Single
        Dim vDampfTafel As Single
        Dim vFluessTafel As Single
        Dim enthalpie As Single
        Dim enthalpieDampf As Single
        Dim enthalpieFluess As Single
        Dim cpWert As Single
        Dim daAnteil As Single
        ' Both start at 0 as locals and are changed only by A_KSH and A_KSC, so a rule set that
        ' skips those calls never sees a nonzero value here.
        Dim fehlerKsh, fehlerKsc As Integer
        Dim rhoDampf As Single
        Dim hDampf As Single
        Dim hFluess As Single
        Dim rhoWasser As Single
        Dim rhoFluessLbFt3 As Single
        Dim pr As Single
        Dim tr As Single
        Dim meldWert1 As Single
        Dim meldWert2 As Single
        Dim isexDruck As Single
        Dim isexTemp As Single
        Dim isexFaktor As Single
        Dim tafelCode As Integer
        Dim cpFluess As Single
        Dim cpDruck As Single
        Dim cpTemp As Single
        Dim daArt As Single
        Dim daIsex As Single
        Dim daGegendruck As Single
        Dim daDruck As Single
        Dim tempWert As Single
        Dim teEingabe As Single
        Dim qmerfEingabe As Single
        Dim qverfEingabe As Single
        '-- Initialisierung Text Druckinfo
        DruckInfoText_PA = ""
        DruckInfoText_PE = ""
        '-- ohne tk fuer Sattdampf
        teEingabe = te
        qmerfEingabe = qmerf
        qverfEingabe = qverf
        '-- Mark Position for Errorhandler
        Utility.Utility_ErrPos = "01:" & "A_CAL1"
        '-- Initialisierung
        fehler = 0
        ' Every pressure is raised by one bar here, and each later formula that needs the
        ' unshifted difference subtracts 1 again. For example, an input of 10 becomes 11, and the
        ' ratios below use 11 - 1 = 10.
        pansprech = pansprech + 1
        pberechnen = pberechnen + 1
        ' MDEF marks "no input". Shifting it would destroy the marker, so peigengegendruck is
        ' shifted only when a value was entered, and the log at the next check can still print
        ' "Keine Eingabe".
        If peigengegendruck <> MDEF Then
            peigengegendruck = peigengegendruck + 1
        End If
        pgegen_kon = pgegen_kon + 1
        pgegen_var = pgegen_var + 1
        ' Both back pressures were already shifted, so each loses its extra bar before the sum and
        ' one bar is added once. For example, inputs 2 and 1 become 3 and 2, and pgegen = 2 + 1 +
        ' 1 = 4 rather than 5.
        pgegen = (pgegen_kon - 1) + (pgegen_var - 1) + 1
        pv = pv + 1
        ' The ratios are plain fractions rounded to two decimals. For example, pansprech input 10
        ' (now 11) and pgegen_kon input 2 (now 3) give (3 - 1) / (11 - 1) = 0.2. A pansprech input
        ' of 0 makes the divisor zero, and Single division then yields a non-finite value instead
        ' of an exception.
        v_pgegen_kon = Math.Round((pgegen_kon - 1) / (pansprech - 1), 2)
        v_pgegen_var = Math.Round((pgegen_var - 1) / (pansprech - 1), 2)
        '
        pansprechrech = Math.Round(((100 + overpressure) / 100 * (pberechnen - 1)) + 1, 2)
        pansprechwirk = Math.Round(((100 + overpressure) / 100 * (pberechnen - 1)) + 1, 2)
        '-- Einheitenumrechnung
        qmerf = qmerf / 3600
        qverf = qverf / 3600
        ' Saturated steam (medium_art 2) gets its temperature from the steam table in the steam
        ' branch, so its entered te is neither converted nor logged.
        If medium_art <> 2 Then
            te = te + 273.15
        End If
        '
        '--------------------------------------------------------------
        '-- Medium: Gas
        '--
        Utility.UTILITYDebugAusgabe(TW, "----------", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "Start " & "A_CAL1", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "Regelwerk                 : " & regelwerk, 2, 2, 0)

        If medium_art = 1 Then Utility.UTILITYDebugAusgabe(TW, "Medium                    : 1=Gas", 2, 2, 0)
        If medium_art = 2 Then Utility.UTILITYDebugAusgabe(TW, "Medium                    : 2=Sattdampf", 2, 2, 0)
        If medium_art = 3 Then Utility.UTILITYDebugAusgabe(TW, "Medium                    : 3=Ueberhitzter Dampf", 2, 2, 0)
        If medium_art = 4 Then Utility.UTILITYDebugAusgabe(TW, "Medium                    : 4=Fluessigkeit (nicht fuer ausdampfende Medien)", 2, 2, 0)
        If medium_art = 6 Then Utility.UTILITYDebugAusgabe(TW, "Medium                    : 6=Wasser (mit Ausdampfung)", 2, 2, 0)

        Utility.UTILITYDebugAusgabe(TW, "pansprech       [bar abs] : " & Utility.UTILITYMyFormat(pansprech, 20) & " |", 2, 2, 0)
        Utility.UTILITYDebugAusgabe(TW, "pberechnen      [bar abs] : " & Utility.UTILITYMyFormat(pberechnen, 20) & " |Eingabe:Bezugsdruck zur Berechnung (bei nicht Eingabe wird er auf Ansprechdruck gesetzt)", 2, 2, 0)
        If (peigengegendruck <> MDEF) Then
            Utility.UTILITYDebugAusgabe(TW, "peigengegendruck[bar abs] : " & Utility.UTILITYMyFormat(peigengegendruck, 20) & " |", 2, 2, 0)
        Else
            Utility.UTILITYDebugAusgabe(TW, "peigengegendruck[bar abs] : " & Utility.UTILITYMyFormat("Keine Eingabe", 20) & " |", 2, 2, 0)
        End If
        Utility.UTILITYDebugAusgabe(TW, "pgegen_kon      [bar abs] : " & Utility.UTILITYMyFormat(pgegen_kon, 20) & " |pgegen_kon = pgegen_kon + 1", 2, 2, 0)
        Utility.UTILITYDebugAusgabe(TW, "pgegen_var      [bar abs] : " & Utility.UTILITYMyFormat(pgegen_var, 20) & " |pgegen_var = pgegen_var + 1", 2, 2, 0)
        Utility.UTILITYDebugAusgabe(TW, "pgegen          [bar abs] : " & Utility.UTILITYMyFormat(pgegen, 20) & " |pgegen = ((pgegen_kon - 1) + (pgegen_var - 1)) + 1", 2, 2, 0)
        Utility.UTILITYDebugAusgabe(TW, "pv              [bar abs] : " & Utility.UTILITYMyFormat(pv, 20) & " |Dampfueberdruck (Schallpegel)", 2, 2, 0)

        Utility.UTILITYDebugAusgabe(TW, "v_pgegen_kon    [%      ] : " & Utility.UTILITYMyFormat(v_pgegen_kon, 20) & " |v_pgegen_kon = (pgegen_kon - 1) / (pansprech - 1)", 2, 2, 0)
        Utility.UTILITYDebugAusgabe(TW, "v_pgegen_var    [%      ] : " & Utility.UTILITYMyFormat(v_pgegen_var, 20) & " |v_pgegen_var = (pgegen_var - 1) / (pansprech - 1)", 2, 2, 0)

        Utility.UTILITYDebugAusgabe(TW, "pansprechrech   [bar abs] : " & Utility.UTILITYMyFormat(pansprechrech, 20) & " |pansprechrech = (100 + overpressure) / 100 * (pberechnen - 1) + 1", 2, 2, 0)
        Utility.UTILITYDebugAusgabe(TW, "pansprechwirk   [bar abs] : " & Utility.UTILITYMyFormat(pansprechwirk, 20) & " |pansprechwirk = (100 + overpressure) / 100 * (pberechnen - 1) + 1", 2, 2, 0)
        Utility.UTILITYDebugAusgabe(TW, "overpressure    [%      ] : " & Utility.UTILITYMyFormat(overpressure, 20) & " |" & info(2), 2, 2, 0)
        Utility.UTILITYDebugAusgabe(TW, "qmerf           [kg/h   ] : " & Utility.UTILITYMyFormat(qmerfEingabe, 20) & " |Eingabe", 2, 2, 0)
        Utility.UTILITYDebugAusgabe(TW, "qmerf           [kg/s   ] : " & Utility.UTILITYMyFormat(qmerf, 20) & " |Eingabe Umgerechnet", 2, 2, 0)
        Utility.UTILITYDebugAusgabe(TW, "qverf           [m3/h   ] : " & Utility.UTILITYMyFormat(qverfEingabe, 20) & " |Eingabe", 2, 2, 0)
        Utility.UTILITYDebugAusgabe(TW, "qverf           [m3/s   ] : " & Utility.UTILITYMyFormat(qverf, 20) & " |Umgerechnet", 2, 2, 0)
        If medium_art <> 2 Then
            Utility.UTILITYDebugAusgabe(TW, "te              [GrdC   ] : " & Utility.UTILITYMyFormat(teEingabe, 20) & " |Eingabe", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "te              [GrdK   ] : " & Utility.UTILITYMyFormat(te, 20) & " |Umgerechnet", 2, 2, 0)
        End If

        If medium_art = 1 Then
            Utility.UTILITYDebugAusgabe(TW, "Medium                    : 1=Gas", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "molmasse    [kg/kmol] : " & Utility.UTILITYMyFormat(molmasse, 20) & " |vor eventueller neu Bestimmung", 3, 3, 0)
            ' The molar normal volume is only logged, and only for these three flow-unit
            ' selections of bau.form2_u_massenstrom; it is not used in this routine.
            If (bau.form2_u_massenstrom = 14) Or (bau.form2_u_massenstrom = 15) Or (bau.form2_u_massenstrom = 16) Then
                Utility.UTILITYDebugAusgabe(TW, "M.Normvolum.[m3/kmol] : " & Utility.UTILITYMyFormat(MolaresNormvolumen, 20) & " |Molares Normvolumen", 3, 3, 0)
            End If
            ' The two steps let either molmasse or g_gas be the entered value. With molmasse
            ' given, g_gas is derived and molmasse recomputed to the same number. With molmasse 0
            ' and g_gas 1, only the second step runs and molmasse becomes 28.97.
            If molmasse > 0 Then
                g_gas = molmasse / 28.97
                Utility.UTILITYDebugAusgabe(TW, "g_gas       [       ] : " & Utility.UTILITYMyFormat(g_gas, 20) & " |g_gas = molmasse / 28.97", 3, 3, 0)
            End If
            If (g_gas > 0) Then
                molmasse = g_gas * 28.97
                Utility.UTILITYDebugAusgabe(TW, "molmasse    [kg/kmol] : " & Utility.UTILITYMyFormat(molmasse, 20) & " |molmasse = g_gas * 28.97", 3, 3, 0)
            End If
            ' The gas density uses the relieving pressure in Pa (bar times 100000) and the
            ' universal gas constant 8314.3 J/(kmol K). For example, molmasse 28.97, pansprechrech
            ' 12, te 293.15 K and RealGasFaktor 1 give about 14.26 kg/m3.
            rho_gas = molmasse * (pansprechrech * 100000.0 / (8314.3 * te * RealGasFaktor))
            Utility.UTILITYDebugAusgabe(TW, "rho_gas     [       ] : " & Utility.UTILITYMyFormat(rho_gas, 20) & " |rho_gas = molmasse * (pansprechrech * 100000.0 / (8314.3 * te * RealGasFaktor))", 3, 3, 0)
            ' Either flow may be the entered one. When qmerf is positive, qverf is derived and
            ' qmerf is then recomputed to the same value, so qmerf wins if both were entered.
            If qmerf > 0 Then
                qverf = qmerf / rho_gas
                Utility.UTILITYDebugAusgabe(TW, "qverf       [m3/s   ] : " & Utility.UTILITYMyFormat(qverf, 20) & " |qverf = qmerf / rho_gas", 3, 3, 0)
            End If
            If qverf > 0 Then
                qmerf = qverf * rho_gas
                Utility.UTILITYDebugAusgabe(TW, "qmerf       [kg/s   ] : " & Utility.UTILITYMyFormat(qmerf, 20) & " |qmerf = qverf * rho_gas", 3, 3, 0)
            End If
            '
            '--------------------------------------------------------------
            '-- Medium: Steam und Super-Steam
            '--
        ElseIf medium_art = 2 Or medium_art = 3 Then
' Label stegabfrage is the re-entry point when superheated steam turns out not to be superheated;
' the second pass then runs with medium_art 2.
stegabfrage:
            molmasse = 18
            Utility.UTILITYDebugAusgabe(TW, "molmasse        [kg/kmol] : " & Utility.UTILITYMyFormat(molmasse, 20) & " |", 2, 2, 0)
            ' For saturated steam the temperature is the saturation temperature at the relieving
            ' pressure, read with table code 2; this replaces whatever te held, including on the
            ' re-entry pass.
            If medium_art = 2 Then
                druck = pansprechrech
                tafelCode = 2
                xGehalt = 0
                Call IADAMTAF(TW, "dt_tk", tafelCode, tempC, druck, xGehalt, tSatt, pSatt, spezVolumen, vDampfTafel, vFluessTafel, enthalpie, enthalpieDampf, enthalpieFluess, zustand, fehler)
                If fehler > 0 Then
                    Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                    GoTo 99999
                End If
                te = tSatt + 273.15
                Utility.UTILITYDebugAusgabe(TW, "te              [GrdC   ] : " & Utility.UTILITYMyFormat(tSatt, 20) & " |Aus Dampftafel", 2, 2, 0)
                Utility.UTILITYDebugAusgabe(TW, "te              [GrdK   ] : " & Utility.UTILITYMyFormat(te, 20) & " |Umgerechnet", 2, 2, 0)
            End If
            ' region_pT receives the pressure divided by 10, so it gets MPa rather than bar,
            ' together with the temperature in Kelvin. The messages below read the result as 1
            ' water, 2 superheated steam, 3 supercritical and 4 saturated steam.
            Dim region As Integer = region_pT(pansprechrech / 10, te)
            '
            '=================================================================================================
            Utility.UTILITYDebugAusgabe(Utility_myWriter, "####################################################################################################", 0, 0, 0)
            ' This second log goes to Utility_myWriter with a timestamp from Now, separate from
            ' the TW trace, and repeats the values that decide the region.
            Utility.UTILITYDebugAusgabe(Utility_myWriter, "A_CAL1 : " & Now, 0, 0, 0)
            '=================================================================================================
            Utility.UTILITYDebugAusgabe(Utility_myWriter, "overpressure    [%      ] : " & Utility.UTILITYMyFormat(overpressure, 20) & " |", 0, 0, 0)

            Utility.UTILITYDebugAusgabe(Utility_myWriter, "pberechnen      [bar abs] : " & Utility.UTILITYMyFormat(pberechnen, 20) & " |Eingabe:Bezugsdruck zur Berechnung", 0, 0, 0)


            Utility.UTILITYDebugAusgabe(Utility_myWriter, "pansprechrech   [bar abs] : " & Utility.UTILITYMyFormat(pansprechrech, 20) & " |pansprechrech = (100 + overpressure) / 100 * (pberechnen - 1) + 1", 0, 0, 0)

            Utility.UTILITYDebugAusgabe(Utility_myWriter, "te              [GrdK   ] : " & Utility.UTILITYMyFormat(te, 20) & " |Umgerechnet", 0, 0, 0)

            Utility.UTILITYDebugAusgabe(Utility_myWriter, "Medium (m_art)            : " & Utility.UTILITYMyFormat(region, 20) & " |region_pT(pansprechrech / 10, te)", 0, 0, 0)
            If region = 1 Then
                Utility.UTILITYDebugAusgabe(Utility_myWriter, "Medium ist WASSER", 0, 0, 0)
            End If
            If region = 2 Then
                Utility.UTILITYDebugAusgabe(Utility_myWriter, "Medium ist UEBERHITZTER DAMPF", 0, 0, 0)
            End If
            If region = 3 Then
                Utility.UTILITYDebugAusgabe(Utility_myWriter, "Medium ist UEBERKRITISCHER ZUSTAND", 0, 0, 0)
            End If
            If region = 4 Then
                Utility.UTILITYDebugAusgabe(Utility_myWriter, "Medium ist SATTDAMPF", 0, 0, 0)
            End If
            '=================================================================================================
            Utility.UTILITYDebugAusgabe(TW, "####################################################################################################", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "Medium (m_art)            : " & Utility.UTILITYMyFormat(region, 20) & " |region_pT(pansprechrech / 10, te)", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, " SIVE region_pT", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, " m_art =  3    2   = ueberhitzter Dampf (Steam)", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, " m_art =       3   = Ueberkritischer Zustand", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, " m_art =  4    1   = Wasser             (Liquid)", 4, 4, 0)
            Utility.UTILITYDebugAusgabe(TW, " m_art =  2    4   = Sattdampf          (Mixture)", 4, 4, 0)
            If region = 1 Then
                Utility.UTILITYDebugAusgabe(TW, "Medium ist WASSER", 2, 2, 0)
            End If
            If region = 2 Then
                Utility.UTILITYDebugAusgabe(TW, "Medium ist UEBERHITZTER DAMPF", 2, 2, 0)
            End If
            If region = 3 Then
                Utility.UTILITYDebugAusgabe(TW, "Medium ist UEBERKRITISCHER ZUSTAND", 2, 2, 0)
            End If
            If region = 4 Then
                Utility.UTILITYDebugAusgabe(TW, "Medium ist SATTDAMPF", 2, 2, 0)
            End If
            ' Superheated steam (medium_art 3) is accepted only in region 2 or 3. Any other region
            ' is switched to saturated steam, the user is told, and the steam branch restarts.
            If medium_art = 3 Then
                If region = 2 Or region = 3 Then
                    'nothing
                Else
                    Utility.UTILITYDebugAusgabe(Utility_myWriter, "*****", 0, 0, 0)
                    Utility.UTILITYDebugAusgabe(TW, "Start " & "A_CAL1", 0, 0, 0)
                    Utility.UTILITYDebugAusgabe(TW, "Regelwerk               : " & regelwerk, 0, 0, 0)
                    Utility.UTILITYDebugAusgabe(Utility_myWriter, "INFO : Medium ist NICHT Ueberhitzter Dampf.", 0, 0, 0)
                    Utility.UTILITYDebugAusgabe(Utility_myWriter, "       Es wird auf Sattdampf umgestellt.", 0, 0, 0)
                    Utility.UTILITYDebugAusgabe(Utility_myWriter, "*****", 0, 0, 0)
                    Utility.UTILITYDebugAusgabe(TW, "*****", 2, 2, 0)
                    Utility.UTILITYDebugAusgabe(TW, "INFO : Medium ist NICHT Ueberhitzter Dampf.", 2, 2, 0)
                    Utility.UTILITYDebugAusgabe(TW, "INFO : Es wird auf Sattdampf umgestellt.", 2, 2, 0)
                    Utility.UTILITYDebugAusgabe(TW, "*****", 2, 2, 0)
                    ' The switch is written both to the ByRef medium_art and to bau.form2_imedium,
                    ' so the form state follows the changed medium.
                    medium_art = 2
                    bau.form2_imedium = medium_art
                    Utility.Utility_Titel = UDIALOG(0, 1)
                    Utility.Utility_Meldung = IDIALOG(0, 0) _
                                            & Utility.Utility_NL _
                                            & IDIALOG(0, 1)
                    ' The message text and title come from the IDIALOG and UDIALOG tables; the
                    ' answer stored in Utility_Antwort is not read in this routine.
                    Utility.Utility_Antwort = MsgBox( _
                        Utility.Utility_Meldung, _
                        vbInformation, _
                        Utility.Utility_Titel)
                    ' Any exception from refreshing MyWaitGlobal is ignored so that the
                    ' calculation continues after the message box.
                    Try
                        MyWaitGlobal.Refresh()
                    Catch
                    End Try

                    ' The jump cannot repeat endlessly: medium_art is now 2, so the superheated
                    ' check is skipped on the second pass.
                    GoTo stegabfrage
                End If

            End If
            '=================================================================================================
            Utility.UTILITYDebugAusgabe(TW, "####################################################################################################", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(Utility_myWriter, "####################################################################################################", 0, 0, 0)

            ' The specific volume of the steam is read at relieving pressure and current
            ' temperature with x = 1 and table code 9, and it becomes v_dampf.
            druck = pansprechrech
            tempC = te - 273.15
            xGehalt = 1
            tafelCode = 9
            Call IADAMTAF(TW, "dt_v", tafelCode, tempC, druck, xGehalt, tSatt, pSatt, spezVolumen, vDampfTafel, vFluessTafel, enthalpie, enthalpieDampf, enthalpieFluess, zustand, fehler)
            If fehler > 0 Then
                Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                GoTo 99999
            End If
            v_dampf = spezVolumen

            Utility.UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "v_dampf      [kg/m3  ] : " & Utility.UTILITYMyFormat(v_dampf, 20) & " |spezifisches volumen", 3, 3, 0)
            Utility.UTILITYDebugAusgabe(TW, "pansprechrech[bar abs] : " & Utility.UTILITYMyFormat(druck, 20) & " |", 3, 3, 0)
            Utility.UTILITYDebugAusgabe(TW, "te           [GrdC   ] : " & Utility.UTILITYMyFormat(tempC, 20) & " |Eingabe", 3, 3, 0)
            Utility.UTILITYDebugAusgabe(TW, "x            [-      ] : " & Utility.UTILITYMyFormat(xGehalt, 20) & " |", 3, 3, 0)
            '--------------------------------------------------------------
            '-- Ermittlung Adiabatenexponent (f15.20)
            isexDruck = pansprechrech
            isexTemp = te - 273.15
            isexFaktor = 1.0
            Call IAISEX(TW, isexDruck, isexTemp, isexFaktor, isexWert, fehler)
            If fehler > 0 Then
                Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                GoTo 99999
            End If
            isex = isexWert

            '--------------------------------------------------------------
            '-- Real Gas Faktor (f15.20)

            RealGasFaktor = v_dampf * molmasse * pansprechrech * 100000.0 / (8314.3 * te)

            ' The real gas factor computed above is Z = p v M / (R T) from the table volume. For
            ' example, v 0.2 m3/kg, M 18, p 10 bar (1e6 Pa) and T 453.15 K give about 0.955.
            ' Because it overwrites the ByRef RealGasFaktor, any entered value is lost for steam.
            Utility.UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "RealGasFaktor[-      ] : " & Utility.UTILITYMyFormat(RealGasFaktor, 20) & " |", 3, 3, 0)
            Utility.UTILITYDebugAusgabe(TW, "pansprechrech[bar abs] : " & Utility.UTILITYMyFormat(pansprechrech, 20) & " |", 3, 3, 0)
            Utility.UTILITYDebugAusgabe(TW, "molmasse     [kg/kmol] : " & Utility.UTILITYMyFormat(molmasse, 20) & " |", 3, 3, 0)
            Utility.UTILITYDebugAusgabe(TW, "v_dampf      [kg/m3  ] : " & Utility.UTILITYMyFormat(v_dampf, 20) & " |spezifisches volumen", 3, 3, 0)
            Utility.UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
            '
            '--------------------------------------------------------------
            '-- A_KSH und in A_KSC
            '--------------------------------------------------------------
            If Mid(regelwerk, 1, 6) = "ASME I" Then
                ' For a rule set starting with "ASME I", A_KSH and A_KSC run only to detect errors
                ' at relieving pressure; hilfsWert is scratch and not used afterwards.
                Utility.UTILITYDebugAusgabe(TW, "Subroutine A_KSH (mit pansprechrech) wird hier zur FEHLER-Auswertung aufgerufen", 2, 2, 0)
                Call A_KSH(TW, pansprechrech, hilfsWert, medium_art, te, fehlerKsh)
                Utility.UTILITYDebugAusgabe(TW, "Subroutine A_KSC (mit pansprechrech) wird hier zur FEHLER-Auswertung aufgerufen", 2, 2, 0)
                Call A_KSC(TW, pansprechrech, hilfsWert, medium_art, te, fehlerKsc)
                ' The jump happens only when both routines report an error; then both messages are
                ' shown and fehler keeps fehlerKsc. A single failing routine lets the calculation
                ' continue with fehler unchanged.
                If fehlerKsh > 0 And fehlerKsc > 0 Then
                    If fehlerKsh > 0 Then
                        fehler = fehlerKsh
                        Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                    End If
                    If fehlerKsc > 0 Then
                        fehler = fehlerKsc
                        Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                    End If
                    GoTo 99999
                End If
            End If
            '
            '
            '--------------------------------------------------------------
            '-- Berechnung nach API 520 und VIII.1
            '--------------------------------------------------------------
            If Mid(regelwerk, 1, 7) = "API 520" Or Mid(regelwerk, 1, 9) = "ASME VIII" Then
                ' The same paired check applies to API 520 and ASME VIII. "ASME VIII" has V as its
                ' sixth character, so it fails the six-character "ASME I" test above and runs only
                ' this block.
                Utility.UTILITYDebugAusgabe(TW, "Subroutine A_KSH (mit pansprechrech) wird hier zur FEHLER-Auswertung aufgerufen", 2, 2, 0)
                Call A_KSH(TW, pansprechrech, hilfsWert, medium_art, te, fehlerKsh)
                Utility.UTILITYDebugAusgabe(TW, "Subroutine A_KSC (mit pansprechrech) wird hier zur FEHLER-Auswertung aufgerufen", 2, 2, 0)
                Call A_KSC(TW, pansprechrech, hilfsWert, medium_art, te, fehlerKsc)
                If fehlerKsh > 0 And fehlerKsc > 0 Then
                    If fehlerKsh > 0 Then
                        fehler = fehlerKsh
                        Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                    End If
                    If fehlerKsc > 0 Then
                        fehler = fehlerKsc
                        Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                    End If
                    GoTo 99999
                End If
            End If
            '
            '--------------------------------------------------------------
            '-- find Schallgeschwindigkeit
            '--------------------------------------------------------------

            If Mid(regelwerk, 1, 5) = "AD A2" Or Mid(regelwerk, 1, 7) = "TRD 421" Then
                ' For AD A2 and TRD 421, A_X is called with the back pressure and isentropic
                ' exponent purely as an error check; its hilfsWert result is discarded.
                Utility.UTILITYDebugAusgabe(TW, "Subroutine A_X (mit pansprechrech) wird hier zur FEHLER-Auswertung aufgerufen", 2, 2, 0)
                Call A_X(TW, pansprechrech, pgegen, hilfsWert, medium_art, te, isex, fehler)
                If fehler > 0 Then
                    Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                    GoTo 99999
                End If
            End If

            If Mid(regelwerk, 1, 7) = "EN 4126" Then
                ' For EN 4126, A_X_EN4126 serves the same error-check purpose, and any error ends
                ' the routine through 99999.
                Utility.UTILITYDebugAusgabe(TW, "Subroutine A_X_EN4126 (mit pansprechrech) wird hier zur FEHLER-Auswertung aufgerufen", 2, 2, 0)
                Call A_X_EN4126(TW, medium_art, pansprechrech, te, hilfsWert, fehler)
                If fehler > 0 Then
                    Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                    GoTo 99999
                End If
            End If

            '
        ElseIf medium_art = 4 Then

            '
            '--------------------------------------------------------------
            '-- Medium_art = 4: Fluessigkeit (nicht fuer ausdampfende Medien)
            '--
            rhoWasser = 998
            ' An entered density takes priority over the specific gravity relative to water at 998
            ' kg/m3; for example, 850 kg/m3 gives g_fluess of about 0.852. If neither is positive,
            ' rho_fluess keeps its input and v_fluess below is its reciprocal.
            If (rho_fluess > 0) Then
                g_fluess = rho_fluess / rhoWasser
            ElseIf g_fluess > 0 Then
                rho_fluess = rhoWasser * g_fluess
            End If
            '
            v_fluess = 1 / rho_fluess
            '
            If qmerf > 0 Then qverf = qmerf / rho_fluess
            ' As for gas, qmerf is used when positive, and qverf only fills qmerf when no mass
            ' flow was entered.
            If qverf > 0 Then qmerf = qverf * rho_fluess
            '
        ElseIf medium_art = 6 Then        'Wasser
            '
            '--------------------------------------------------------------
            '-- medium_art = 6: Wasser (mit Ausdampfung)
            '-- API und VDTUEV
            molmasse = 18.0 '(Ausdampfung vernachlässigt)
            ' Water with flashing uses molar mass 18 and decides everything from steam-table
            ' states at pberechnen and the saturation pressure pv.
            Utility.UTILITYDebugAusgabe(TW, "----------", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "Wasser (mit Ausdampfung)", 2, 2, 0)
            Utility.UTILITYDebugAusgabe(TW, "molmasse    [kg/kmol] : " & Utility.UTILITYMyFormat(molmasse, 20) & " |", 3, 3, 0)
            If (rechen_art_ad = 3) Then Utility.UTILITYDebugAusgabe(TW, "rechen_art_ad         : 3=API 520 01.2000", 3, 3, 0)
            If (rechen_art_ad = 4) Then Utility.UTILITYDebugAusgabe(TW, "rechen_art_ad         : 4=VdTÜV 100/2 07.1998", 3, 3, 0)
            If (rechen_art_ad = 5) Then Utility.UTILITYDebugAusgabe(TW, "rechen_art_ad         : 5=ASME VIII Appendix 11", 3, 3, 0)

            ' For VdTUEV (4) and ASME (5), rechen_art_ad_was selects which quantity is saturated.
            ' Value 1 takes te as the saturation temperature at pberechnen; value 2 takes
            ' pberechnen as the saturation pressure at te.
            If ((rechen_art_ad = 4) Or (rechen_art_ad = 5)) Then
                If (rechen_art_ad_was = 1) Then
                    druck = pberechnen
                    tafelCode = 2
                    xGehalt = 0
                    Call IADAMTAF(TW, "dt_tk", tafelCode, tempC, druck, xGehalt, tSatt, pSatt, spezVolumen, vDampfTafel, vFluessTafel, enthalpie, enthalpieDampf, enthalpieFluess, zustand, fehler)
                    If fehler > 0 Then
                        Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                        GoTo 99999
                    End If
                    te = tSatt + 273.15

                ElseIf (rechen_art_ad_was = 2) Then
                    tempC = te - 273.15
                    tafelCode = 1
                    xGehalt = 0
                    Call IADAMTAF(TW, "dt_pk", tafelCode, tempC, druck, xGehalt, tSatt, pSatt, spezVolumen, vDampfTafel, vFluessTafel, enthalpie, enthalpieDampf, enthalpieFluess, zustand, fehler)
                    If fehler > 0 Then
                        Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                        GoTo 99999
                    End If
                    ' Because pberechnen changes here, both relieving pressures are recomputed
                    ' with the same formula as at the start, but without rounding to two decimals.
                    pberechnen = pSatt
                    'pansprechwirk muss ebenfalls angepasst werden.
                    pansprechrech = ((100 + overpressure) / 100 * (pberechnen - 1)) + 1
                    pansprechwirk = ((100 + overpressure) / 100 * (pberechnen - 1)) + 1
                Else
                    ' Any other rechen_art_ad_was value under rule sets 4 or 5 is reported as
                    ' error 3019.
                    fehler = 3019
                    Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                    GoTo 99999
                End If
            End If
            ' Table code 4 returns the state of the water at pberechnen and te in zustand. Only
            ' states 4 and 2 let the calculation continue.
            druck = pberechnen
            tempC = te - 273.15
            tafelCode = 4
            Call IADAMTAF(TW, "dt_medium_art", tafelCode, tempC, druck, xGehalt, tSatt, pSatt, spezVolumen, vDampfTafel, vFluessTafel, enthalpie, enthalpieDampf, enthalpieFluess, zustand, fehler)
            If fehler > 0 Then
                Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                GoTo 99999
            End If

            ' For any other state the saturation temperature at pberechnen is looked up and passed
            ' to A_MELD as the value of message 3025 before the routine ends.
            If (zustand <> 4) And (zustand <> 2) Then 'Flüssig oder Wasser-Dampf-Gemisch
                druck = pberechnen
                tafelCode = 2
                xGehalt = 0
                Call IADAMTAF(TW, "dt_tk", tafelCode, tempC, druck, xGehalt, tSatt, pSatt, spezVolumen, vDampfTafel, vFluessTafel, enthalpie, enthalpieDampf, enthalpieFluess, zustand, fehler)
                If fehler > 0 Then
                    Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                    GoTo 99999
                End If
                meldWert1 = tSatt
                fehler = 3025
                Call A_MELD(TW, fehler, meldWert1, MDEF, MDEF, "")
                GoTo 99999
            End If

            '--------------------------------------------------------------

            druck = pberechnen
            ' Liquid density is the reciprocal of the specific volume read with x = 0 at
            ' pberechnen and te.
            tempC = te - 273.15
            xGehalt = 0
            tafelCode = 8

            Call IADAMTAF(TW, "dt_v", tafelCode, tempC, druck, xGehalt, tSatt, pSatt, spezVolumen, vDampfTafel, vFluessTafel, enthalpie, enthalpieDampf, enthalpieFluess, zustand, fehler)
            If fehler > 0 Then
                Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                GoTo 99999
            End If
            rho_fluess = 1 / spezVolumen


            '--------------------------------------------------------------
            tempC = te - 273.15
            ' The saturation pressure at te replaces pv, so the shifted pv input is overwritten
            ' for water with flashing.
            tafelCode = 1
            Call IADAMTAF(TW, "dt_pk", tafelCode, tempC, druck, xGehalt, tSatt, pSatt, spezVolumen, vDampfTafel, vFluessTafel, enthalpie, enthalpieDampf, enthalpieFluess, zustand, fehler)
            If fehler > 0 Then
                Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                GoTo 99999
            End If
            pv = pSatt

            '--------------------------------------------------------------
            druck = pv
            ' At pv with x = 1, the table call returns both the vapour and the liquid specific
            ' volume, which become v_dampf and v_fluess.
            tempC = te - 273.15
            xGehalt = 1
            tafelCode = 8
            '
            Call IADAMTAF(TW, "dt_vg|dt_vf", tafelCode, tempC, druck, xGehalt, tSatt, pSatt, spezVolumen, vDampfTafel, vFluessTafel, enthalpie, enthalpieDampf, enthalpieFluess, zustand, fehler)
            If fehler > 0 Then
                Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                GoTo 99999
            End If
            v_dampf = vDampfTafel
            v_fluess = vFluessTafel
            '--------------------------------------------------------------
            '-- Real Gas Faktor (f15.20)
            RealGasFaktor = v_dampf * molmasse * pberechnen * 100000.0 / (8314.3 * te)

            '--------------------------------------------------------------
            isexDruck = pv
            ' The real gas factor above uses pberechnen even though the volumes come from pv. The
            ' isentropic exponent here is taken at pv.
            isexTemp = te - 273.15
            isexFaktor = 1.0
            Call IAISEX(TW, isexDruck, isexTemp, isexFaktor, isexWert, fehler)
            If fehler > 0 Then
                Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                GoTo 99999
            End If
            isex = isexWert


            ' A_DAMPFANTEIL receives method 1 for all three rule sets 3, 4 and 5; any other
            ' rechen_art_ad value is passed as it stands.
            daArt = rechen_art_ad
            daDruck = pberechnen
            daGegendruck = pgegen
            tempWert = te
            daIsex = isex
            If (rechen_art_ad = 3) Then daArt = 1
            If (rechen_art_ad = 4) Then daArt = 1
            If (rechen_art_ad = 5) Then daArt = 1

            ' Passing copies keeps pberechnen, pgegen, te and isex out of reach of the call, while
            ' pv is passed itself and so may be changed by it.
            Call A_DAMPFANTEIL( _
               TW, _
               daArt, _
               daDruck, _
               daGegendruck, _
               tempWert, _
               daIsex, _
               daAnteil, _
               pv, _
               fehler)
            If fehler > 0 Then
                Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                GoTo 99999
            End If
            ' dampfanteil is a fraction, which is why the log multiplies it by 100 to show
            ' percent.
            dampfanteil = daAnteil
            Utility.UTILITYDebugAusgabe(TW, "dampfanteil in %    : " & Utility.UTILITYMyFormat(dampfanteil * 100, 20) & " |", 3, 3, 0)
            If (rechen_art_ad = 3) Then
                '--------------------------------------------------------------
                '-- reduzierte Temperatur und reduzierter Druck
                tr = te / 647.3
                ' The reduced temperature and pressure use the critical point of water, 647.3 K
                ' and 221.2 bar, with absolute pressure. Formula D.8 is chosen when either value
                ' is low, otherwise D.9.
                pr = pberechnen / 221.2 'absolute Druecke
                If (tr <= 0.9 Or pr <= 0.5) Then
                    cpDruck = pberechnen
                    cpTemp = te - 273.15
                    Call IACP(TW, cpDruck, cpTemp, cpWert)
                    cpFluess = cpWert 'Spez. cp

                    druck = pv
                    tempC = te - 273.15
                    xGehalt = 1
                    tafelCode = 512

                    Call IADAMTAF(TW, "dt_hg|dt_hf", tafelCode, tempC, druck, xGehalt, tSatt, pSatt, spezVolumen, vDampfTafel, vFluessTafel, enthalpie, enthalpieDampf, enthalpieFluess, zustand, fehler)
                    If fehler > 0 Then
                        Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                        GoTo 99999
                    End If

                    hDampf = enthalpieDampf
                    hFluess = enthalpieFluess
                    ' The constant factors convert SI values into the units of formula D.8. The
                    ' temperature becomes degrees Rankine: for example, 100 C gives 100 * 1.8 + 32
                    ' + 460 = 672.
                    rhoFluessLbFt3 = rho_fluess * 0.06242795644724209
                    tempWert = (te - 273.15) * 1.8 + 32 + 460
                    ' D.8 scales 0.185 by liquid density, liquid cp, temperature and pv,
                    ' multiplied by the square of the specific volume change over the enthalpy of
                    ' vaporisation, both taken at pv.
                    omegas = 0.185 * rhoFluessLbFt3 * cpFluess * 0.23884587906023735 * tempWert * pv * 14.503774389728312 * Math.Pow((v_dampf - v_fluess) * 16.018464433400133 / ((hDampf - hFluess) * 0.4299225823084272), 2)
                    ' f650_formel89 is module state that records which formula, D.8 or D.9,
                    ' produced omegas.
                    f650_formel89 = "D.8"
                    Utility.UTILITYDebugAusgabe(TW, "'-- " & _
                                "Abschnitt D.2.2.1 Formel (D.8) Seite 72  , " & _
                                "API Recommended Practice 520 " & _
                                "Seventh Edition January 2000", 3, 3, 0)
                    Utility.UTILITYDebugAusgabe(TW, "omegas          [-      ] : " & Utility.UTILITYMyFormat(omegas, 20) & " |If tr <= 0.9 Or pr <= 0.5 Then ... (Formel D.8)", 3, 3, 0)

                Else
                    ' D.9 first reads the enthalpy at pberechnen with table code 512, then reads
                    ' temperature and volume at 90 percent of pv with that enthalpy.
                    druck = pberechnen
                    tempC = te - 273.15
                    xGehalt = 1
                    tafelCode = 512
                    Call IADAMTAF(TW, "dt_h", tafelCode, tempC, druck, xGehalt, tSatt, pSatt, spezVolumen, vDampfTafel, vFluessTafel, enthalpie, enthalpieDampf, enthalpieFluess, zustand, fehler)
                    If fehler > 0 Then
                        Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                        GoTo 99999
                    End If

                    enthalpie = enthalpie
                    druck = 0.9 * pv
                    tafelCode = 1024
                    Call IADAMTAF(TW, "dt_t", tafelCode, tempC, druck, xGehalt, tSatt, pSatt, spezVolumen, vDampfTafel, vFluessTafel, enthalpie, enthalpieDampf, enthalpieFluess, zustand, fehler)
                    If fehler > 0 Then
                        Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                        GoTo 99999
                    End If

                    ' tempC and xGehalt pass on whatever the preceding "dt_t" call left in them.
                    druck = 0.9 * pv
                    tempC = tempC
                    xGehalt = xGehalt
                    tafelCode = 8

                    Call IADAMTAF(TW, "dt_v", tafelCode, tempC, druck, xGehalt, tSatt, pSatt, spezVolumen, vDampfTafel, vFluessTafel, enthalpie, enthalpieDampf, enthalpieFluess, zustand, fehler)
                    If fehler > 0 Then
                        Call A_MELD(TW, fehler, MDEF, MDEF, MDEF, "")
                        GoTo 99999
                    End If

                    rhoDampf = 1 / spezVolumen
                    ' omegas is nine times the density ratio minus one, clamped at zero. For
                    ' example, rho_fluess 900 and rhoDampf 300 give 9 * (3 - 1) = 18, and a vapour
                    ' density at or above the liquid density gives 0.
                    omegas = Math.Max(0.0, 9 * (rho_fluess / rhoDampf - 1))
                    f650_formel89 = "D.9"
                    Utility.UTILITYDebugAusgabe(TW, "'-- " & _
                                "Abschnitt D.2.2.1 Formel (D.9) Seite 72   , " & _
                                "API Recommended Practice 520 " & _
                                "Seventh Edition January 2000", 3, 3, 0)
                    Utility.UTILITYDebugAusgabe(TW, "omegas          [-      ] : " & Utility.UTILITYMyFormat(omegas, 20) & " |(Formel D.9)", 3, 3, 0)

                End If
            End If
            If (rechen_art_ad = 4) Then 'VDTUEV
                ' VdTUEV accepts pberechnen only from 0.4 to 150 bar in its shifted form; outside
                ' that range, error 3021 carries both limits.
                If pberechnen < 0.4 Or pberechnen > 150 Then
                    meldWert1 = 0.4
                    meldWert2 = 150
                    fehler = 3021
                    Call A_MELD(TW, fehler, meldWert1, meldWert2, MDEF, "")
                    GoTo 99999
                End If
            ElseIf (rechen_art_ad = 5) Then 'ASME
                ' The ASME check fails only when pberechnen is below 1, that is, when a negative
                ' pressure was entered. For example, -0.5 becomes 0.5 and gives -0.5 * 14.5 < 0,
                ' so error 3022 is raised.
                If (pberechnen - 1) * 14.503774389728312 < 0 Then
                    meldWert1 = 1
                    fehler = 3022
                    Call A_MELD(TW, fehler, meldWert1, MDEF, MDEF, "")
                    GoTo 99999
                End If
            End If

            '--------------------------------------------------------------

            rhoWasser = 998
            g_fluess = rho_fluess / rhoWasser
            '
            If qmerf > 0 Then qverf = qmerf / rho_fluess
            ' Specific gravity is re-derived from the table density and flows are recomputed with
            ' mass flow taking priority; the viscosity is then set to zero for water.
            If qverf > 0 Then qmerf = qverf * rho_fluess
            '
            '--------------------------------------------------------------
            visko = 0.0
            '

        End If
        '
        '--------------------------------------------------------------
        '-- verschiedene Einheitenumrechnungen
        '--
        drohr_e = drohr_e * 1000 'abmessungen immer mm
        ' Both pipe diameters are multiplied by 1000 so that dimensions are in mm from here on,
        ' while the pipe lengths are left unchanged.
        drohr_a = drohr_a * 1000 'abmessungen immer mm
        lrohr_e = lrohr_e
        lrohr_a = lrohr_a
        '
        '--------------------------------------------------------------
        '-- Einheitenumrechnung der Viskositaet
        If medium_art = 4 Then
            ' Viscosity conversion applies to liquids only. NS/M2 is multiplied by 1000; M2/S is
            ' multiplied by density and 1000; CST and MM2/S are first divided by 1e6. For example,
            ' 1 cSt at 1000 kg/m3 gives 1e-6 * 1000 * 1000 = 1. The tests compare prefixes, so
            ' "MM2/S" never matches the four-character "M2/S" test.
            If Mid(visko_einheit, 1, 2) = "CP   " Then visko = visko
            '
            If Mid(visko_einheit, 1, 5) = "NS/M2" Then visko = visko * 1000

            '
            If Mid(visko_einheit, 1, 4) = "M2/S" Then visko = visko * rho_fluess * 1000
            '
            If Mid(visko_einheit, 1, 3) = "CST" Then visko = visko / 1000000 * rho_fluess * 1000
            '
            If Mid(visko_einheit, 1, 5) = "MM2/S" Then visko = visko / 1000000 * rho_fluess * 1000
            '
        End If
        '--------------------------------------------------------------
        '
        '
        '--------------------------------------------------------------
        '-- Ende der Subroutine
        '--------------------------------------------------------------
        '-- inhaltlicher Ende der Schnittstelle:  Ausgabewerte
        '--
        '-- Name        out    Info
        '-- fehler      E
        '-- pansprech   E
        '-- pgegen      E
        '-- v_pgegen    E     Ermittlung Druckverluust auf Gegendruck in %
        '-- pberechnen  E
        '-- pv          E
        '--------------------------------------------------------------
        '
        '--------------------------------------------------------------
        '-- Mark Position for Errorhandler
        '--------------------------------------------------------------
99999:
        ' Label 99999 is reached both after a normal run and after every reported error jump.
        ' ErrPos is then set to "99:" to mark that A_CAL1 has finished.
        Utility.UTILITYDebugAusgabe(TW, "Ende " & "A_CAL1", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "----------", 1, 1, 0)
        Utility.Utility_ErrPos = "99:" & "A_CAL1"
        '--------------------------------------------------------------

    End Sub

End Module
