' Formats result values held on bau into two display strings: SWert for the number and SWert1 for
' the unit, chosen by a short code in was. Each branch loads the shared module-level UNIT*
' variables (group, source unit, target unit, value). It converts with UnitUmrechnen, or with
' UnitUmrechnen1 for medium 1. It formats with UnitAufbereiten using Utility_sdecimal and, in most
' branches, gets the unit label in Utility_Sprache from UnitBestimmenText. Both outputs start as
' "~" and stay that way for an unknown code or a value equal to MDEF. Every call overwrites the
' UNIT* globals and Utility_ErrPos, so after a call they hold only that call's last values.
Partial Public Module Module1


    ''' <summary>
    ''' Handles codes WAW (alpha value), WMS (mass flow) and WVS (volume flow) from the real (wirkl)
    ''' results. WHS and any other code return both outputs as "~".
    ''' </summary>
    Public Sub Aufbereiten_WStrom(ByVal was As String, ByRef SWert As String, ByRef SWert1 As String)
        'Aufbereiten Wärmestrom
        Utility_ErrPos = "01:Aufbereiten_WStrom"
        ' was is passed ByVal, so trimming and upper-casing here does not change the caller's
        ' string. It lets " wms" match "WMS".
        was = Trim(was.ToUpper)
        ' "~" is the placeholder the caller receives whenever nothing gets formatted, including
        ' each early Exit Sub on MDEF.
        SWert = "~"
        SWert1 = "~" 'Einheit


        ' VI and ML are only passed as the last two arguments of UnitUmrechnen1 in the WMS branch
        ' and are not read again here.
        Dim VI As Single 'Volumenstrom Formel 4.3
        Dim ML As Single 'Massenstrom Formel 4.3

        ' Source and target unit are both 3 in group 21, so the conversion keeps the unit. The
        ' unit text is the fixed "-" rather than a label from UnitBestimmenText.
        If was = "WAW" Then 'Alphawert Formel 4.3
            UNITGruppe = 21
            UNITEinheit = 3
            UNITEinheitNeu = 3
            UNITWert = bau.Ergebnis_wirkl_alphawert

            ' MDEF marks an undefined result. Leaving before the conversion keeps SWert and SWert1
            ' at "~".
            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert)
            SWert1 = "-"
        ElseIf was = "WMS" Then 'Massenstrom Formel 4.3
            Dim molmasse As Single
            Dim MolaresNormvolumen As Single
            Dim bez_rho_gas As Single
            molmasse = bau.form2_molmasse
            MolaresNormvolumen = bau.form2_MolaresNormvolumen
            bez_rho_gas = bau.form2_bez_rho_gas

            ' The group must be chosen before AusgabeUnit is read, because the target unit is
            ' looked up per group. Medium 1 uses group 16, every other medium uses group 7.
            If bau.form2_imedium = 1 Then
                UNITGruppe = 16
            Else
                UNITGruppe = 7
            End If
            ' Source unit 1 is the unit the stored result is kept in. The target is the output
            ' unit set for the group.
            UNITEinheit = 1
            UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)

            UNITWert = bau.Ergebnis_wirkl_massenstrom

            If UNITWert = MDEF Then Exit Sub
            ' The same imedium test as above keeps group and converter paired. Group 16 needs
            ' UnitUmrechnen1 with molar mass, molar norm volume and relative gas density, while
            ' group 7 uses the plain conversion.
            If bau.form2_imedium = 1 Then
                UNITRcode = UnitUmrechnen1("Module1.01:Aufbereiten_WStrom", UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis, molmasse, MolaresNormvolumen, bez_rho_gas, VI, ML)
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            End If

            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert)
            ' The unit label comes from the unit tables in the current language rather than a
            ' fixed string.
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1)
        ElseIf was = "WVS" Then 'Volumenstrom Formel 4.3
            ' Volume flow uses group 8, converted from unit 1 to the group's output unit.
            UNITGruppe = 8
            UNITEinheit = 1
            UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)

            UNITWert = bau.Ergebnis_wirkl_volumenstrom
            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1)
        ElseIf was = "WHS" Then

        Else



        End If
    End Sub
    ''' <summary>
    ''' Mirrors Aufbereiten_WStrom for the calculated (rechn) values. ZAWX and ZAW both format an
    ''' alpha value, and RMS and RVS work like WMS and WVS.
    ''' </summary>
    Public Sub Aufbereiten_RStrom(ByVal was As String, ByRef SWert As String, ByRef SWert1 As String)
        'Aufbereiten Rechenstrom
        Utility_ErrPos = "01:Aufbereiten_RStrom"
        was = Trim(was.ToUpper)
        SWert = "~"
        SWert1 = "~" 'Einheit


        ' r_ppum and r_hpum are only filled as the last two arguments of UnitUmrechnen1 in the RMS
        ' branch.
        Dim r_ppum As Single 'Massenstrom Formel 4.3
        Dim r_hpum As Single 'Massenstrom Formel 4.3

        ' ZAWX reads the alpha value from form9 input, while ZAW further down reads the result
        ' alpha value. Otherwise the two branches are identical.
        If was = "ZAWX" Then 'Alphawert Formel 4.3
            UNITGruppe = 21
            UNITEinheit = 3
            UNITEinheitNeu = 3
            UNITWert = bau.form9_rechn_alphawert
            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert)
            SWert1 = "-"
        ElseIf was = "ZAW" Then 'Alphawert Formel 4.3
            UNITGruppe = 21
            UNITEinheit = 3
            UNITEinheitNeu = 3
            UNITWert = bau.Ergebnis_rechn_alphawert
            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert)
            SWert1 = "-"
        ElseIf was = "RMS" Then 'Massenstrom Formel 4.3
            Dim molmasse As Single
            Dim MolaresNormvolumen As Single
            Dim bez_rho_gas As Single
            molmasse = bau.form2_molmasse
            MolaresNormvolumen = bau.form2_MolaresNormvolumen
            bez_rho_gas = bau.form2_bez_rho_gas


            ' Same group choice as in WMS: group 16 with the gas-data conversion for medium 1,
            ' group 7 otherwise.
            If bau.form2_imedium = 1 Then
                UNITGruppe = 16
            Else
                UNITGruppe = 7
            End If
            UNITEinheit = 1
            UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)

            UNITWert = bau.Ergebnis_rechn_massenstrom
            If UNITWert = MDEF Then Exit Sub
            If bau.form2_imedium = 1 Then
                UNITRcode = UnitUmrechnen1("Module1.01:Aufbereiten_RStrom", UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis, molmasse, MolaresNormvolumen, bez_rho_gas, r_ppum, r_hpum)
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            End If
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1)
        ElseIf was = "RVS" Then 'Volumenstrom
            ' Group 8, from unit 1 to the output unit, as in WVS.
            UNITGruppe = 8
            UNITEinheit = 1
            UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)

            UNITWert = bau.Ergebnis_rechn_volumenstrom
            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1)
        ElseIf was = "WHS" Then

        Else

        End If
    End Sub
    ''' <summary>
    ''' Handles AEFF, AOERF and DOERF. Each one keeps group 21 unit 2 unchanged and sets a fixed
    ''' unit text that does not depend on Utility_Sprache.
    ''' </summary>
    Public Sub Aufbereiten_QS(ByVal was As String, ByRef SWert As String, ByRef SWert1 As String)
        Utility_ErrPos = "01:Aufbereiten_QS"
        was = Trim(was.ToUpper)
        SWert = "~"
        SWert1 = "~" 'Einheit

        If was = "AEFF" Then
            UNITGruppe = 21
            UNITEinheit = 2
            UNITEinheitNeu = 2
            UNITWert = bau.form2_QS_a0eff_mm2
            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert)
            SWert1 = "mm²"

        ElseIf was = "AOERF" Then
            UNITGruppe = 21
            UNITEinheit = 2
            UNITEinheitNeu = 2
            UNITWert = bau.form2_QS_a0erf_mm2
            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert)
            SWert1 = "mm²"

        ElseIf was = "DOERF" Then
            UNITGruppe = 21
            UNITEinheit = 2
            UNITEinheitNeu = 2
            ' DOERF reads a diameter, so its label is "mm" where the two area codes use "mm²".
            UNITWert = bau.form2_QS_d0erf_mm
            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert)
            SWert1 = "mm"
        Else

        End If
    End Sub

    ''' <summary>
    ''' EQ and VQ format the required or present flow cross-section in group 4's output unit. EQZ
    ''' and VQZ give either a formatted inch-unit value (unit 4) or the bare marker "MM" or "ZOLL",
    ''' depending on the formula number and druopt_AusgabeStroemungsquerschnitt.
    ''' </summary>
    Public Sub Aufbereiten_Querschnitt(ByVal was As String, ByRef SWert As String, ByRef SWert1 As String)


        Utility_ErrPos = "01:Aufbereiten_Querschnitt"
        was = Trim(was.ToUpper)
        SWert = "~"
        SWert1 = "~" 'Einheit

        ' a0erf is a local Single and starts at 0 on each call. A path that never assigns it
        ' therefore reaches the zero tests below.
        Dim a0erf As Single

        If was = "EQ" Then 'erf. Querschnitt
            UNITGruppe = 4
            UNITEinheit = 1
            UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)

            UNITWert = bau.Ergebnis_erf_querschnitt
            If UNITWert = MDEF Then Exit Sub

            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1)
            ' A zero cross-section is still converted, but the formatted text is replaced by "~"
            ' so zero shows as the placeholder.
            If UNITWert = 0 Then SWert = "~"
        ElseIf was = "EQZ" Then 'erf. Querschnitt zoll
            ' Maps the formula number to a marker; numbers not listed leave SWert at "~". For
            ' example, formula 402 gives "MM", 601 gives "ZOLL" and 500 stays "~". The marker only
            ' decides the result in option 2 below.
            If bau.Ergebnis_formel = 102 Then SWert = "MM"
            If bau.Ergebnis_formel = 202 Then SWert = "MM"
            If bau.Ergebnis_formel = 402 Then SWert = "MM"
            If bau.Ergebnis_formel = 602 Then SWert = "MM"
            If bau.Ergebnis_formel = 651 Then SWert = "MM"

            If bau.Ergebnis_formel = 112 Then SWert = "MM"
            If bau.Ergebnis_formel = 212 Then SWert = "MM"
            If bau.Ergebnis_formel = 412 Then SWert = "MM"
            If bau.Ergebnis_formel = 612 Then SWert = "MM"

            If bau.Ergebnis_formel = 101 Then SWert = "ZOLL"
            If bau.Ergebnis_formel = 201 Then SWert = "ZOLL"
            If bau.Ergebnis_formel = 401 Then SWert = "ZOLL"
            If bau.Ergebnis_formel = 601 Then SWert = "ZOLL"

            If bau.Ergebnis_formel = 650 Then SWert = "ZOLL"
            If bau.Ergebnis_formel = 652 Then SWert = "ZOLL"

            ' Option 0 always returns "MM", whatever the formula marker says.
            If bau.druopt_AusgabeStroemungsquerschnitt = 0 Then
                SWert = "MM" : Exit Sub
            ElseIf bau.druopt_AusgabeStroemungsquerschnitt = 1 Then

                ' Option 1 ignores the formula marker. It converts the required cross-section from
                ' unit 1 to unit 4, and an undefined or zero area yields "MM".
                a0erf = bau.Ergebnis_erf_querschnitt
                If (a0erf = MDEF) Or (a0erf = 0) Then SWert = "MM" : Exit Sub

                UNITGruppe = 4
                UNITEinheit = 1
                UNITEinheitNeu = 4
                UNITWert = a0erf
                If UNITWert = MDEF Then Exit Sub
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1)
                ' The "▪" appended to the unit label sets this inch-unit output apart from the
                ' plain EQ and VQ labels.
                SWert1 = SWert1 + "▪"
                If UNITWert = 0 Then SWert = "~"
                Exit Sub

            ElseIf bau.druopt_AusgabeStroemungsquerschnitt = 2 Then
                ' Option 2 reads Ergebnis_f01, which is already in unit 4, so source and target
                ' unit are equal.
                a0erf = bau.Ergebnis_f01
                ' This test must come after the formula mapping. For example, formula 102 ends
                ' here with "MM", while formula 101 goes on to format Ergebnis_f01.
                If SWert = "MM" Then Exit Sub
                If (a0erf = MDEF) Or (a0erf = 0) Then SWert = "MM" : Exit Sub

                UNITGruppe = 4
                UNITEinheit = 4
                UNITEinheitNeu = 4
                UNITWert = a0erf
                If UNITWert = MDEF Then Exit Sub
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1)
                SWert1 = SWert1 + "▪"
                If UNITWert = 0 Then SWert = "~"
                Exit Sub

            End If

        ElseIf was = "VQ" Then 'vorh. Querschnitt
            ' Same as EQ but for the present cross-section.
            UNITGruppe = 4
            UNITEinheit = 1
            UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)

            UNITWert = bau.Ergebnis_vorh_querschnitt 'Criptnadeln
            If UNITWert = MDEF Then Exit Sub

            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1)
            If UNITWert = 0 Then SWert = "~"
        ElseIf was = "VQZ" Then 'vorh. zu zoll

            ' Same formula-to-marker mapping as in EQZ.
            If bau.Ergebnis_formel = 102 Then SWert = "MM"
            If bau.Ergebnis_formel = 202 Then SWert = "MM"
            If bau.Ergebnis_formel = 402 Then SWert = "MM"
            If bau.Ergebnis_formel = 602 Then SWert = "MM"
            If bau.Ergebnis_formel = 651 Then SWert = "MM"

            If bau.Ergebnis_formel = 112 Then SWert = "MM"
            If bau.Ergebnis_formel = 212 Then SWert = "MM"
            If bau.Ergebnis_formel = 412 Then SWert = "MM"
            If bau.Ergebnis_formel = 612 Then SWert = "MM"

            If bau.Ergebnis_formel = 101 Then SWert = "ZOLL"
            If bau.Ergebnis_formel = 201 Then SWert = "ZOLL"
            If bau.Ergebnis_formel = 401 Then SWert = "ZOLL"
            If bau.Ergebnis_formel = 601 Then SWert = "ZOLL"

            If bau.Ergebnis_formel = 650 Then SWert = "ZOLL"
            If bau.Ergebnis_formel = 652 Then SWert = "ZOLL"

            If bau.druopt_AusgabeStroemungsquerschnitt = 0 Then
                SWert = "MM" : Exit Sub
            ElseIf bau.druopt_AusgabeStroemungsquerschnitt = 1 Then


                ' Rule sets 1 and 2 take the API inch area, and 3 to 8 take the ist inch area,
                ' both in unit 4. Any other value leaves a0erf at 0, which sends it to the
                ' fallback below.
                If bau.form2_iregelwerk = 1 Then
                    a0erf = bau.Ergebnis_vorh_querschnitt_a0api_zoll
                    UNITEinheit = 4
                ElseIf bau.form2_iregelwerk = 2 Then
                    a0erf = bau.Ergebnis_vorh_querschnitt_a0api_zoll
                    UNITEinheit = 4
                ElseIf bau.form2_iregelwerk = 3 Then
                    a0erf = bau.Ergebnis_vorh_querschnitt_a0ist_zoll
                    UNITEinheit = 4
                ElseIf bau.form2_iregelwerk = 4 Then
                    a0erf = bau.Ergebnis_vorh_querschnitt_a0ist_zoll
                    UNITEinheit = 4
                ElseIf bau.form2_iregelwerk = 5 Then
                    a0erf = bau.Ergebnis_vorh_querschnitt_a0ist_zoll
                    UNITEinheit = 4
                ElseIf bau.form2_iregelwerk = 6 Then
                    a0erf = bau.Ergebnis_vorh_querschnitt_a0ist_zoll
                    UNITEinheit = 4
                ElseIf bau.form2_iregelwerk = 7 Then
                    a0erf = bau.Ergebnis_vorh_querschnitt_a0ist_zoll
                    UNITEinheit = 4
                ElseIf bau.form2_iregelwerk = 8 Then
                    a0erf = bau.Ergebnis_vorh_querschnitt_a0ist_zoll
                    UNITEinheit = 4
                End If

                ' The fallback switches to the present cross-section and resets the source unit to
                ' 1. That way the conversion to unit 4 starts from the base unit.
                If (a0erf = MDEF) Or (a0erf = 0) Then 'Nie erfolgen oder wegen Pulsationsnadeln oder API521 nimmt man (immer den vorh, da DROPS auf den vorh. ausgerichtet ist)
                    a0erf = bau.Ergebnis_vorh_querschnitt : UNITEinheit = 1
                End If
                ' If the fallback is also undefined or zero, the caller gets the "MM" marker
                ' instead of a number.
                If (a0erf = MDEF) Or (a0erf = 0) Then SWert = "MM" : Exit Sub

                UNITGruppe = 4
                UNITEinheitNeu = 4
                UNITWert = a0erf
                If UNITWert = MDEF Then Exit Sub
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1)
                SWert1 = SWert1 + "▪"
                If UNITWert = 0 Then SWert = "~"
                Exit Sub

            ElseIf bau.druopt_AusgabeStroemungsquerschnitt = 2 Then
                ' Same rule-set selection as in option 1, but without the fallback, and the source
                ' unit stays fixed at 4. A rule set outside 1 to 8 therefore ends in "MM".
                If bau.form2_iregelwerk = 1 Then
                    a0erf = bau.Ergebnis_vorh_querschnitt_a0api_zoll
                ElseIf bau.form2_iregelwerk = 2 Then
                    a0erf = bau.Ergebnis_vorh_querschnitt_a0api_zoll
                ElseIf bau.form2_iregelwerk = 3 Then
                    a0erf = bau.Ergebnis_vorh_querschnitt_a0ist_zoll
                ElseIf bau.form2_iregelwerk = 4 Then
                    a0erf = bau.Ergebnis_vorh_querschnitt_a0ist_zoll
                ElseIf bau.form2_iregelwerk = 5 Then
                    a0erf = bau.Ergebnis_vorh_querschnitt_a0ist_zoll
                ElseIf bau.form2_iregelwerk = 6 Then
                    a0erf = bau.Ergebnis_vorh_querschnitt_a0ist_zoll
                ElseIf bau.form2_iregelwerk = 7 Then
                    a0erf = bau.Ergebnis_vorh_querschnitt_a0ist_zoll
                ElseIf bau.form2_iregelwerk = 8 Then
                    a0erf = bau.Ergebnis_vorh_querschnitt_a0ist_zoll
                End If

                ' A formula marked "MM" stops here before the area is even checked, just as in the
                ' EQZ option 2 path.
                If SWert = "MM" Then Exit Sub
                If (a0erf = MDEF) Or (a0erf = 0) Then SWert = "MM" : Exit Sub

                UNITGruppe = 4
                UNITEinheit = 4
                UNITEinheitNeu = 4
                UNITWert = a0erf
                If UNITWert = MDEF Then Exit Sub
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1)
                SWert1 = SWert1 + "▪"
                If UNITWert = 0 Then SWert = "~"
                Exit Sub

            End If
        End If
    End Sub

End Module
