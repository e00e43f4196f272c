' Converts and formats the sizing inputs held in the shared bau record into the units the
' calculation works with, and hands each result back through the ByRef parameters of
' AlleWerteAufbereiten. Every value passes through the same module-level scratch variables
' UNITWert, UNITEinheit, UNITGruppe, UNITEinheitNeu, UNITErgebnis and UNITra. UnitUmrechnen or
' UnitUmrechnen1 converts the value into a target unit, an MDEF result is replaced by a fallback,
' and UnitAufbereiten shapes the number before it is copied out. Some values skip the conversion
' and are only formatted. Because the scratch variables are shared and overwritten at every step,
' each block must set all of them before its calls, and Utility_ErrPos records the current step so
' the error dialog can name it.
Option Strict Off
Option Explicit On
Imports ADLabelEx


Partial Public Module Module1

    ''' <summary>
    ''' Fills the ByRef outputs from bau in a fixed sequence of numbered steps. Most outputs are
    ''' only written. The caller's scfm_faktor and ncmh_faktor are passed on to UnitUmrechnen1, and
    ''' bez_rho_gas, molmasse and MolaresNormvolumen are overwritten before use. An exception stops
    ''' the sequence at the failing step; it is reported in a message box and not rethrown. Outputs
    ''' from earlier steps then hold new values, while later ones keep what the caller passed in.
    ''' </summary>
    Public Sub AlleWerteAufbereiten(
        ByVal woher As String, ByRef pansprech As Single, ByRef pberechnen As Single, ByRef peigengegendruck As Single,
        ByRef pgegen_kon As Single, ByRef pgegen_var As Single, ByRef pv As Single, ByRef te As Single,
        ByRef qmerf As Single, ByRef qverf As Single, ByRef bez_rho_gas As Single, ByRef molmasse As Single, ByRef MolaresNormvolumen As Single,
        ByRef scfm_faktor As Single, ByRef ncmh_faktor As Single,
        ByRef rho_fluess As Single, ByRef bez_rho_fluess As Single, ByRef visco As Single, ByRef RealGasFaktor As Single,
        ByRef isex As Single,
                                                                                                                                                                        ByRef overpressure As Single,
    ByRef overpressurebar As Single,
                                                                                                                                                                                       ByRef drohr_e As Single, ByRef lrohr_e As Single, ByRef drohr_a As Single, ByRef lrohr_a As Single, ByRef stutzen_e As Single,
                                                                                                                                                                                       ByRef kruemmer45_e As Single, ByRef kruemmer90_e As Single, ByRef hosen_e As Single, ByRef abzweig90_e As Single,
                                                                                                                                                                                       ByRef zeta_einbauten_e As Single, ByRef kruemmer45_a As Single, ByRef kruemmer90_a As Single, ByRef hosen_a As Single,
                                                                                                                                                                                       ByRef abzweig90_a As Single, ByRef zeta_einbauten_a As Single, ByRef qmerfblock As Single, ByRef qverfblock As Single,
        ByRef te_design As Single, ByRef ta_design As Single, ByRef pe_design As Single, ByRef pa_design As Single
    )
        ' A step marker is set before each block, and the Catch puts the last one into the dialog
        ' title, so the marker names the block that was running when the exception arose.
        Utility_ErrPos = "01:AlleWerteAufbereiten"
        ' The previous cursor is kept so it can be restored after the Try. Since the Catch does
        ' not rethrow, the restore at the end runs on both success and failure.
        Dim oldCursor As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        ' Normalises the caller label to upper case without surrounding blanks; as a ByVal
        ' parameter, the caller's own string is left unchanged.
        woher = Trim(woher.ToUpper)
        Try
            Utility_ErrPos = "02:AlleWerteAufbereiten"
            ' Overpressure is taken as stored, with no unit conversion. MDEF is mapped to 0, and
            ' the value is formatted under group 21 with 2 as the second argument, the same pair
            ' used later for the reference densities and the real gas factor.
            UNITErgebnis = bau.form2_ueberdruck
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(21, 2, UNITErgebnis, Utility_sdecimal, UNITra)
            ' UNITra, filled by UnitAufbereiten, replaces the converted value, so each output
            ' receives the formatted number rather than the raw conversion result.
            UNITErgebnis = (UNITra)
            overpressure = UNITErgebnis
            'Überdruck bar
            Utility_ErrPos = "03:AlleWerteAufbereiten"
            ' Overpressure in bar is converted from the unit the user chose,
            ' form2_u_ueberdruckbar, into unit 1 of group 17.
            UNITGruppe = 17
            UNITEinheitNeu = 1
            UNITEinheit = bau.form2_u_ueberdruckbar
            UNITWert = bau.form2_ueberdruckbar
            ' UnitUmrechnen gets the value, target unit, group and source unit, and leaves its
            ' result in UNITErgebnis. UNITRcode is overwritten by the next call without being
            ' read, so only UNITErgebnis decides what follows.
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra)
            ' Looks up the unit text for group 17, unit 1 in the print language
            ' Utility_DruckSprache and leaves it in the shared UNITText.
            UnitBestimmenText(Utility_DruckSprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            UNITErgebnis = (UNITra)
            overpressurebar = UNITErgebnis
            ' Ansprechdruck Sicherheitsventil
            Utility_ErrPos = "04:AlleWerteAufbereiten"
            ' Set pressure, calculation pressure, the two backpressures and the vapour pressure
            ' all follow this pattern: group 1 is converted to unit 1, and an MDEF result becomes
            ' 0.
            UNITGruppe = 1
            UNITEinheitNeu = 1
            UNITEinheit = bau.form2_u_pansprech
            UNITWert = bau.form2_pansprech
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            pansprech = UNITErgebnis
            'pberechnen
            Utility_ErrPos = "05:AlleWerteAufbereiten"
            UNITGruppe = 1
            UNITEinheitNeu = 1
            UNITEinheit = bau.form2_u_pberechnen
            UNITWert = bau.form2_pberechnen
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            pberechnen = UNITErgebnis
            ' Eigengegendruck
            Utility_ErrPos = "06:AlleWerteAufbereiten"
            UNITGruppe = 1
            UNITEinheitNeu = 1
            UNITEinheit = bau.form2_u_peigengegendruck
            UNITWert = bau.form2_peigengegendruck
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            If UNITErgebnis = 3.0E+33 Then UNITErgebnis = 3.0E+33
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            peigengegendruck = UNITErgebnis
            'Druckeintritt
            Utility_ErrPos = "07:AlleWerteAufbereiten"
            UNITGruppe = 1
            ' Design inlet and outlet pressures differ from the other pressures in two ways. Their
            ' target is unit 2 of group 1, and an MDEF result becomes -3.0E+33 instead of 0, so a
            ' missing design value stays distinguishable from a real zero.
            UNITEinheitNeu = 2
            UNITEinheit = bau.form2_u_ADruckEintritt
            UNITWert = bau.form2_ADruckEintritt
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            ' For example, an empty inlet design pressure reaches pe_design as the formatted form
            ' of -3.0E+33, whereas an empty set pressure gives 0.
            If UNITErgebnis = MDEF Then UNITErgebnis = -3.0E+33
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            pe_design = UNITErgebnis
            'Druckaustritt
            Utility_ErrPos = "08:AlleWerteAufbereiten"
            UNITGruppe = 1
            UNITEinheitNeu = 2
            UNITEinheit = bau.form2_u_ADruckAustritt
            UNITWert = bau.form2_ADruckAustritt
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            If UNITErgebnis = MDEF Then UNITErgebnis = -3.0E+33
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            pa_design = UNITErgebnis
            'Gegendruck konstant
            Utility_ErrPos = "09:AlleWerteAufbereiten"
            UNITGruppe = 1
            UNITEinheitNeu = 1
            UNITEinheit = bau.form2_u_pgegen_kon
            UNITWert = bau.form2_pgegen_kon
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            pgegen_kon = UNITErgebnis
            ' Gegendruck variable Backpressure
            Utility_ErrPos = "10:AlleWerteAufbereiten"
            UNITGruppe = 1
            UNITEinheitNeu = 1
            UNITEinheit = bau.form2_u_pgegen_var
            UNITWert = bau.form2_pgegen_var
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            pgegen_var = UNITErgebnis
            ' Sättigungsdruck Untergrenze gilt fuer Dampf ND < pv
            Utility_ErrPos = "11:AlleWerteAufbereiten"
            UNITGruppe = 1
            UNITEinheitNeu = 1
            UNITEinheit = bau.form2_u_dampfueberdruck
            UNITWert = bau.form2_dampfueberdruck
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            pv = UNITErgebnis
            'Temperatur
            Utility_ErrPos = "12:AlleWerteAufbereiten"
            ' Temperatures use group 2, unit 1. The operating temperature falls back to 0 on MDEF,
            ' while the design temperatures below fall back to -3.0E+33, like the design
            ' pressures.
            UNITGruppe = 2
            UNITEinheitNeu = 1
            UNITEinheit = bau.form2_u_temp
            UNITWert = bau.form2_temp
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            te = UNITErgebnis
            'Temperatureintritt
            Utility_ErrPos = "13:AlleWerteAufbereiten"
            UNITGruppe = 2
            UNITEinheitNeu = 1
            UNITEinheit = bau.form2_u_ATempEintritt
            UNITWert = bau.form2_ATempEintritt
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            If UNITErgebnis = MDEF Then UNITErgebnis = -3.0E+33
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            te_design = UNITErgebnis 'temperatureintrittstrich
            'Temperaturaustritt
            Utility_ErrPos = "14:AlleWerteAufbereiten"
            UNITGruppe = 2
            UNITEinheitNeu = 1
            UNITEinheit = bau.form2_u_ATempAustritt
            UNITWert = bau.form2_ATempAustritt
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            If UNITErgebnis = MDEF Then UNITErgebnis = -3.0E+33
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            ta_design = UNITErgebnis
            'Massenstrom
            Utility_ErrPos = "15:AlleWerteAufbereiten"
            ' Unit and value are loaded before the medium branch because both branches convert the
            ' same input; only the group and the converter differ.
            UNITEinheit = bau.form2_u_massenstrom
            UNITWert = bau.form2_massenstrom
            ' The gas data are copied raw from bau here because UnitUmrechnen1 needs them for the
            ' mass flow conversion. Steps 19 to 21 later replace them with formatted values.
            bez_rho_gas = bau.form2_bez_rho_gas
            molmasse = bau.form2_molmasse
            MolaresNormvolumen = bau.form2_MolaresNormvolumen
            ' Only imedium = 1 takes the gas path. Any other value, for example 2, is converted as
            ' a liquid under group 7 with plain UnitUmrechnen.
            If bau.form2_imedium = 1 Then   'Gase
                UNITGruppe = 16
                UNITEinheitNeu = 1
                ' The string names this step for UnitUmrechnen1. scfm_faktor and ncmh_faktor are
                ' the caller's own ByRef variables, so anything UnitUmrechnen1 writes into them
                ' reaches the caller directly.
                UNITRcode = UnitUmrechnen1("Module1.15:AllewerteAufbereiten", UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis, molmasse, MolaresNormvolumen, bez_rho_gas, scfm_faktor, ncmh_faktor)
                If UNITErgebnis = MDEF Then UNITErgebnis = 0
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra)
                UNITErgebnis = (UNITra)
                qmerf = UNITErgebnis
            Else                            'Flüssigkeiten
                UNITGruppe = 7
                UNITEinheitNeu = 1
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                If UNITErgebnis = MDEF Then UNITErgebnis = 0
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra)
                UNITErgebnis = (UNITra)
                qmerf = UNITErgebnis
            End If
            'Volumenstrom
            Utility_ErrPos = "16:AlleWerteAufbereiten"
            ' Volume flow uses group 8 for every medium, so there is no branch on imedium here.
            UNITGruppe = 8
            UNITEinheitNeu = 1
            UNITEinheit = bau.form2_u_volumenstrom
            UNITWert = bau.form2_volumenstrom
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            qverf = UNITErgebnis
            ' Dichte Flüssigkeiten
            Utility_ErrPos = "17:AlleWerteAufbereiten"
            ' Liquid density is converted whatever the medium, and an empty field simply yields 0.
            UNITGruppe = 14
            UNITEinheitNeu = 1
            UNITEinheit = bau.form2_u_rho_fluess
            UNITWert = bau.form2_rho_fluess
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            rho_fluess = UNITErgebnis
            'Bezugsgrösse für Dichte Flüssigkeit
            Utility_ErrPos = "18:AlleWerteAufbereiten"
            ' Steps 18 to 21, 23 and 24 take their values from bau unconverted and only format
            ' them under group 21. The second argument is 2 for the reference densities and the
            ' real gas factor, and 3 for molar mass, molar volume and the isentropic exponent.
            UNITErgebnis = bau.form2_bez_rho_fluess
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(21, 2, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            bez_rho_fluess = UNITErgebnis
            'Bezugsgrösse für Dichte Gase
            Utility_ErrPos = "19:AlleWerteAufbereiten"
            UNITErgebnis = bau.form2_bez_rho_gas
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(21, 2, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            ' This formatted value only holds until step 31, which reloads the raw bau value into
            ' bez_rho_gas; the same happens to molmasse and MolaresNormvolumen.
            bez_rho_gas = UNITErgebnis
            'Molmasse
            Utility_ErrPos = "20:AlleWerteAufbereiten"
            UNITErgebnis = bau.form2_molmasse
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(21, 3, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            molmasse = UNITErgebnis
            'Molares Normvolumen
            Utility_ErrPos = "21:AlleWerteAufbereiten"
            UNITErgebnis = bau.form2_MolaresNormvolumen
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(21, 3, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            MolaresNormvolumen = UNITErgebnis
            ' Viskosität
            Utility_ErrPos = "22:AlleWerteAufbereiten"
            ' Viscosity is never converted: source and target unit are both form2_u_visco. It is
            ' therefore formatted in whatever unit the user entered, and UNITText receives that
            ' unit's label.
            UNITGruppe = 15
            UNITEinheitNeu = bau.form2_u_visco
            UNITEinheit = bau.form2_u_visco
            UNITErgebnis = bau.form2_visco
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra)
            UnitBestimmenText(Utility_DruckSprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            UNITErgebnis = (UNITra)
            visco = UNITErgebnis
            'Realgasfaktor
            Utility_ErrPos = "23:AlleWerteAufbereiten"
            UNITErgebnis = bau.form2_RealGasFaktor
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(21, 2, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            RealGasFaktor = UNITErgebnis
            'Isentropenexponent
            Utility_ErrPos = "24:AlleWerteAufbereiten"
            UNITErgebnis = bau.form2_isex
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(21, 3, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            isex = UNITErgebnis
            'Druckverlust Einlaufrohr
            'Rohr-Eintritt                    drohr_e (Rohrdurchmesser)   lrohr_e (Rohrlaenge)
            'Rohr-Austritt                    drohr_a (Rohrdurchmesser)   lrohr_a (Rohrlaenge)
            'Stutzen-Eintritt                 stutzen_e (Stutzen DN)
            'Krümmer 45-Eintritt              kruemmer45_e (Pipe DN)
            'Krümmer 90-Eintritt              kruemmer90_e (Pipe DN)
            'Hosen Rohr-Eintritt              hosen_e (Pipe DN)
            'Abzweig 90-Eintritt             abzweig90_e (Pipe DN)
            'Einbauten-Eintritt            zeta_einbauten_e (Widerstagsbeiwert zeta)
            'Krümmer 45-Austritt             kruemmer45_a (Pipe DN)
            'Krümmer 90-Austritt             kruemmer90_a (Pipe DN)
            'Hosen_a Rohr-Austritt           hosen_a (Pipe DN)
            'Abzweig_a 90-Austritt          abzweig90_a (Pipe DN)
            'Einbauten-Austritt           zeta_einbauten_a (Widerstagsbeiwert xi_a)

            ' Rohrdurchmesser und Länge Rohr-Eintritt
            ' Leere Rohrfelder (3.0E+33F) werden 0; der Single-Wert gleicht dem Double 3.0E+33 nie.
            Utility_ErrPos = "25:AlleWerteAufbereiten"
            ' Inlet pipe diameter and length come from slots 0 and 1 of form21_werte1, with their
            ' units from slots 0 and 1 of form21_unit, and are converted under group 3 to unit 1.
            UNITGruppe = 3
            UNITEinheitNeu = 1
            UNITEinheit = bau.form21_unit(0)
            UNITWert = bau.form21_werte1(0)
            'drohr_e defaultwert
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            drohr_e = UNITErgebnis

            Utility_ErrPos = "26:AlleWerteAufbereiten"
            UNITGruppe = 3
            UNITEinheitNeu = 1
            UNITEinheit = bau.form21_unit(1)
            UNITWert = bau.form21_werte1(1)
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            lrohr_e = UNITErgebnis

            ' Rohrdurchmesser und Länge Rohr-Austritt

            Utility_ErrPos = "27:AlleWerteAufbereiten"
            ' The outlet pipe uses unit slots 2 and 3 but value slots 7 and 8, because slots 2 to
            ' 6 of form21_werte1 hold the inlet fittings. For example, drohr_a is werte1(7) read
            ' in the unit form21_unit(2).
            UNITGruppe = 3
            UNITEinheitNeu = 1
            UNITEinheit = bau.form21_unit(2)
            UNITWert = bau.form21_werte1(7)
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            drohr_a = UNITErgebnis

            Utility_ErrPos = "28:AlleWerteAufbereiten"
            UNITGruppe = 3
            UNITEinheitNeu = 1
            UNITEinheit = bau.form21_unit(3)
            UNITWert = bau.form21_werte1(8)
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            lrohr_a = UNITErgebnis

            ' Stutzen-Eintritt
            Utility_ErrPos = "29:AlleWerteAufbereiten"
            ' The inlet nozzle comes from its own field rather than form21_werte1 and is formatted
            ' unconverted under group 21 with 9 as the second argument.
            UNITErgebnis = bau.form21_stutzeneintritt
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(21, 9, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            stutzen_e = UNITErgebnis

            ' Krümmer 45 - Eintritt
            Utility_ErrPos = "30:AlleWerteAufbereiten"
            ' Fittings and zeta values carry no unit and are only formatted with group 21 and
            ' second argument 7. The inlet side is read from slots 2 to 6 and the outlet side from
            ' slots 9 to 13.
            UNITErgebnis = bau.form21_werte1(2)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(21, 7, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            kruemmer45_e = UNITErgebnis

            ' Krümmer 90 - Eintritt
            UNITErgebnis = bau.form21_werte1(3)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(21, 7, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            kruemmer90_e = UNITErgebnis


            ' Hosen Rohr - Eintritt
            UNITErgebnis = bau.form21_werte1(4)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(21, 7, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            hosen_e = UNITErgebnis


            ' Abzweig 90 - Eintritt
            UNITErgebnis = bau.form21_werte1(5)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(21, 7, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            abzweig90_e = UNITErgebnis


            'Einbauten - Eintritt
            UNITErgebnis = bau.form21_werte1(6)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(21, 7, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            zeta_einbauten_e = UNITErgebnis


            ' Krümmer 45 - Austritt
            UNITErgebnis = bau.form21_werte1(9)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(21, 7, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            kruemmer45_a = UNITErgebnis


            ' Krümmer 90 - Austritt
            UNITErgebnis = bau.form21_werte1(10)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(21, 7, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            kruemmer90_a = UNITErgebnis


            ' Hosen Rohr - Austritt
            UNITErgebnis = bau.form21_werte1(11)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(21, 7, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            hosen_a = UNITErgebnis

            ' Abzweig 90 - Austritt
            UNITErgebnis = bau.form21_werte1(12)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(21, 7, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            abzweig90_a = UNITErgebnis


            ' Einbauten - Austritt
            UNITErgebnis = bau.form21_werte1(13)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(21, 7, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            zeta_einbauten_a = UNITErgebnis


            'Massenstrom block
            Utility_ErrPos = "31:AlleWerteAufbereiten"
            ' The block mass flow reuses the mass flow unit form2_u_massenstrom and the same
            ' medium branch as step 15, but reads its value from form27_qmerfblock.
            UNITEinheit = bau.form2_u_massenstrom
            UNITWert = bau.form27_qmerfblock
            ' The raw gas data must be reloaded here because steps 19 to 21 replaced them with
            ' formatted values. UnitUmrechnen1 therefore gets the same inputs as in step 15, and
            ' the caller ends up with these raw values in bez_rho_gas, molmasse and
            ' MolaresNormvolumen.
            bez_rho_gas = bau.form2_bez_rho_gas
            molmasse = bau.form2_molmasse
            MolaresNormvolumen = bau.form2_MolaresNormvolumen

            If bau.form2_imedium = 1 Then   'Gase
                UNITGruppe = 16
                UNITEinheitNeu = 1
                ' UnitUmrechnen1 is called a second time with the caller's scfm_faktor and
                ' ncmh_faktor, so whatever this call leaves in them is what the caller finally
                ' sees.
                UNITRcode = UnitUmrechnen1("Module1.31:AllewerteAufbereiten", UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis, molmasse, MolaresNormvolumen, bez_rho_gas, scfm_faktor, ncmh_faktor)
                If UNITErgebnis = MDEF Then UNITErgebnis = 0
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra)
                UNITErgebnis = (UNITra)
                qmerfblock = UNITErgebnis

            Else                            'Fluessigkeiten
                UNITGruppe = 7              'Gruppe
                UNITEinheitNeu = 1
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                If UNITErgebnis = MDEF Then UNITErgebnis = 0
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra)
                UNITErgebnis = (UNITra)
                qmerfblock = UNITErgebnis

            End If
            'volumenstrom block
            Utility_ErrPos = "32:AlleWerteAufbereiten"
            ' The block volume flow is converted from the same unit as the normal volume flow,
            ' form2_u_volumenstrom.
            UNITGruppe = 8
            UNITEinheitNeu = 1
            UNITEinheit = bau.form2_u_volumenstrom
            UNITWert = bau.form27_qverfblock
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra)
            UNITErgebnis = (UNITra)
            qverfblock = UNITErgebnis

        Catch ex As Exception
            ' The title combines a dialog text with the step marker in brackets; for example, a
            ' failure while converting the outlet diameter shows 27:AlleWerteAufbereiten.
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            ' Err.Number is filled by Visual Basic when the Catch is entered, and the message
            ' shows it together with its standard text from ErrorToString.
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
            ' The answer is stored, but the method goes on to restore the cursor and returns
            ' normally, so the caller is not told that a step failed.
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try
        ' Runs after both normal completion and a handled exception.
        Cursor.Current = oldCursor
    End Sub

End Module
