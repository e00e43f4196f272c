' Turns one named quantity from the shared BAU data into a display pair: a formatted number in
' SWert and its unit text in SWert1, with both left as "~" when the quantity does not apply or is
' unset. Aufbereiten_Werte first drops keys that do not fit the medium in BAU.form2_imedium. It
' then picks a unit group, source unit, target unit and value for the key. Next it converts the
' value with UnitUmrechnen (or a viscosity or mass-flow variant), formats it with UnitAufbereiten,
' and gets the unit label from UnitBestimmenText or a fixed string. All steps run through
' non-local UNIT* variables, so each call overwrites what they held before.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.VisualBasic.ControlChars
Imports System.Math
Imports System.Windows.Forms

Partial Public Module Module1


    ''' <summary>
    ''' Key matching ignores case and surrounding blanks, so " ade " is handled as "ADE". SWert
    ''' receives the formatted number and SWert1 the unit text; an unknown key leaves both as "~".
    ''' </summary>
    Public Sub Aufbereiten_Werte(was As String, ByRef SWert As String, ByRef SWert1 As String)


        ' These locals are read only by the VISKO and MS branches. In VISKO, molmasse and
        ' molvolumen carry the liquid density and the relative liquid density, not the values
        ' their names suggest.
        Dim molmasse As Single
        Dim molvolumen As Single
        Dim bezdichte As Single
        ' Volumenstrom and VXBerechnet are never assigned here, so they reach UnitUmrechnen1 with
        ' the Single default of 0.
        Dim Volumenstrom As Single
        Dim VXBerechnet As Single

        ' Marks this routine as the current position in Utility_ErrPos before any work is done.
        Utility_ErrPos = "01:Aufbereiten_Werte"

        ' was is passed ByVal, so normalising it does not change the caller's string. A Nothing
        ' key raises an exception at ToUpper.
        was = Trim(was.ToUpper)
        ' "~" is the not-available marker. Every early exit, every MDEF value and every key that
        ' matches no branch leaves both outputs with this value.
        SWert = "~"
        SWert1 = "~"

        'Rückweg wenn es keinen sinn macht
        If BAU.form2_imedium = 1 Then
            ' For medium 1 only the liquid keys DICHTE, BDICHTE and VISKO are suppressed; every
            ' gas key still gets formatted.
            If was = "DICHTE" Then Exit Sub
            If was = "BDICHTE" Then Exit Sub
            If was = "VISKO" Then Exit Sub
        ElseIf BAU.form2_imedium = 2 Then
            ' Medium 2 drops the most keys: all gas properties, the liquid properties, TEMP and
            ' VS.
            If was = "MNV" Then Exit Sub
            If was = "MG" Then Exit Sub
            If was = "BD" Then Exit Sub
            If was = "IE" Then Exit Sub
            If was = "RGF" Then Exit Sub
            If was = "DICHTE" Then Exit Sub
            If was = "BDICHTE" Then Exit Sub
            If was = "VISKO" Then Exit Sub
            If was = "TEMP" Then Exit Sub
            If was = "VS" Then Exit Sub
        ElseIf BAU.form2_imedium = 3 Then
            ' Medium 3 drops the same set as medium 2 except TEMP, so a temperature is still
            ' shown.
            If was = "MNV" Then Exit Sub
            If was = "MG" Then Exit Sub
            If was = "BD" Then Exit Sub
            If was = "IE" Then Exit Sub
            If was = "RGF" Then Exit Sub
            If was = "DICHTE" Then Exit Sub
            If was = "BDICHTE" Then Exit Sub
            If was = "VISKO" Then Exit Sub
            If was = "VS" Then Exit Sub
        ElseIf BAU.form2_imedium = 4 Then
            ' Medium 4 drops only the five gas-property keys; the liquid keys stay available.
            ' Medium 5 drops nothing, and any medium number outside 1 to 6 drops nothing either.
            If was = "MNV" Then Exit Sub
            If was = "MG" Then Exit Sub
            If was = "BD" Then Exit Sub
            If was = "IE" Then Exit Sub
            If was = "RGF" Then Exit Sub
        ElseIf BAU.form2_imedium = 5 Then
        ElseIf BAU.form2_imedium = 6 Then
            ' Medium 6 drops the gas and liquid property keys but keeps TEMP and VS.
            If was = "MNV" Then Exit Sub
            If was = "MG" Then Exit Sub
            If was = "BD" Then Exit Sub
            If was = "IE" Then Exit Sub
            If was = "RGF" Then Exit Sub
            If was = "DICHTE" Then Exit Sub
            If was = "BDICHTE" Then Exit Sub
            If was = "VISKO" Then Exit Sub
        End If

        'Alpha
        If was = "ALPHA" Then
            ' Dimensionless values use group 21 with the same index as source and target unit. The
            ' value is therefore converted from a unit into itself and then formatted, and SWert1
            ' gets a fixed label instead of a looked-up one.
            UNITGruppe = 21
            UNITEinheit = 3
            UNITEinheitNeu = 3
            UNITWert = BAU.form2_QSAlphawert
            ' MDEF marks an unset value. Skipping the conversion here leaves SWert and SWert1 as
            ' "~".
            If UNITWert = MDEF Then
                'nichts
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                SWert1 = "-"
            End If

        ElseIf was = "MNV" Then
            ' The molar standard volume is shown only when the mass-flow input unit is 14, 15 or
            ' 16. With unit 7, for example, the else branch sets "~" even if a volume value is
            ' stored.
            Dim nmv As Boolean = False
            If BAU.form2_u_massenstrom = 14 Then nmv = True
            If BAU.form2_u_massenstrom = 15 Then nmv = True
            If BAU.form2_u_massenstrom = 16 Then nmv = True
            If nmv = True Then
                UNITGruppe = 21
                UNITEinheit = 3
                UNITEinheitNeu = 3
                UNITWert = BAU.form2_MolaresNormvolumen
                If UNITWert = MDEF Then
                    'nichts
                Else
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                    SWert1 = "m³/kmol"
                End If
            Else
                ' This repeats the defaults from the top of the routine, so the branch yields "~"
                ' no matter what happened earlier.
                SWert = "~"
                SWert1 = "~"
            End If

        ElseIf was = "MG" Then
            UNITGruppe = 21
            UNITEinheit = 3
            UNITEinheitNeu = 3
            UNITWert = BAU.form2_molmasse
            If UNITWert = MDEF Then
                'nichts
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                SWert1 = "-"
            End If

        ElseIf was = "BD" Then
            ' Relative gas density uses unit index 2 of group 21, while molar mass uses 3. Only
            ' the formatting call sees this difference, because source and target are still equal.
            UNITGruppE = 21
            UNITEinheit = 2
            UNITEinheitNeu = 2
            UNITWert = BAU.form2_bez_rho_gas
            If UNITWert = MDEF Then
                'nichts
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                SWert1 = "-"
            End If

        ElseIf was = "IE" Then
            UNITGruppE = 21
            UNITEinheit = 3
            UNITEinheitNeu = 3
            UNITWert = BAU.form2_isex
            If UNITWert = MDEF Then
                'nichts
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                SWert1 = "-"
            End If


        ElseIf was = "RGF" Then
            UNITGruppE = 21
            UNITEinheit = 2
            UNITEinheitNeu = 2
            UNITWert = BAU.form2_RealGasFaktor
            If UNITWert = MDEF Then
                'nichts
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppE, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppE, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                SWert1 = "-"
            End If

        ElseIf was = "DICHTE" Then
            ' Liquid density is converted from its own input unit (group 14) to the output unit
            ' chosen for that group in BAU.AusgabeUnit.
            UNITGruppE = 14
            UNITEinheit = BAU.form2_u_rho_fluess
            UNITEinheitNeu = CInt(BAU.AusgabeUnit(UNITGruppE))
            UNITWert = BAU.form2_rho_fluess
            If UNITWert = MDEF Then
                'nichts
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppE, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppE, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                ' The label comes from the unit table in the language set by Utility_Sprache. That
                ' makes it match the target unit and not the input unit.
                UnitBestimmenText(Utility_Sprache, UNITGruppE, UNITEinheitNeu, SWert1)
            End If

        ElseIf was = "BDICHTE" Then
            UNITGruppE = 21
            UNITEinheit = 2
            UNITEinheitNeu = 2
            UNITWert = BAU.form2_bez_rho_fluess
            If UNITWert = MDEF Then
                'nichts
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppE, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppE, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                SWert1 = "-"
            End If

        ElseIf was = "VISKO" Then

            ' The viscosity conversion needs the liquid density and relative density as extra
            ' inputs, so they are copied into the locals first.
            molmasse = BAU.form2_rho_fluess
            molvolumen = BAU.form2_bez_rho_fluess
            ' A zero density is passed on as MDEF, not as 0. For example, form2_rho_fluess = 0
            ' reaches UnitUmrechnenViskositaet as MDEF.
            If molmasse = 0.0F Then molmasse = MDEF
            If molvolumen = 0.0F Then molvolumen = MDEF

            UNITGruppE = 15
            UNITEinheit = BAU.form2_u_visco
            UNITEinheitNeu = CInt(BAU.AusgabeUnit(UNITGruppE))
            UNITWert = BAU.form2_visco
            If UNITWert = MDEF Then
                'nichts
            Else
                ' UnitUmrechnenViskositaet replaces the plain conversion here and takes the two
                ' extra values between the unit indices and the result.
                UNITRcode = UnitUmrechnenViskositaet(UNITWert, UNITEinheitNeu, UNITGruppE, UNITEinheit, molmasse, molvolumen, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppE, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppE, UNITEinheitNeu, SWert1)
            End If


        ElseIf was = "ADE" Then
            ' Inlet and outlet pressures (group 1) each convert from their own stored input unit
            ' to the shared pressure output unit.
            UNITGruppE = 1
            UNITEinheit = BAU.form2_u_ADruckEintritt
            UNITEinheitNeu = CInt(BAU.AusgabeUnit(UNITGruppE))
            UNITWert = BAU.form2_ADruckEintritt
            If UNITWert = MDEF Then
                'nichts
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppE, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppE, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppE, UNITEinheitNeu, SWert1)
            End If

        ElseIf was = "ADA" Then
            UNITGruppE = 1
            UNITEinheit = BAU.form2_u_ADruckAustritt
            UNITEinheitNeu = CInt(BAU.AusgabeUnit(UNITGruppE))
            UNITWert = BAU.form2_ADruckAustritt
            If UNITWert = MDEF Then
                'nichts
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppE, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppE, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppE, UNITEinheitNeu, SWert1)
            End If


        ElseIf was = "ATE" Then
            ' Temperatures use group 2. A single output unit from AusgabeUnit(2) applies to inlet,
            ' outlet and medium temperature alike.
            UNITGruppE = 2
            UNITEinheit = BAU.form2_u_ATempEintritt
            UNITEinheitNeu = CInt(BAU.AusgabeUnit(UNITGruppE))
            UNITWert = BAU.form2_ATempEintritt
            If UNITWert = MDEF Then
                'nichts
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppE, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppE, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppE, UNITEinheitNeu, SWert1)
            End If

        ElseIf was = "ATA" Then
            UNITGruppE = 2
            UNITEinheit = BAU.form2_u_ATempAustritt
            UNITEinheitNeu = CInt(BAU.AusgabeUnit(UNITGruppE))
            UNITWert = BAU.form2_ATempAustritt
            If UNITWert = MDEF Then
                'nichts
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppE, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppE, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppE, UNITEinheitNeu, SWert1)
            End If


        ElseIf was = "TEMP" Then
            ' The medium temperature reaches this branch only when the medium filter above did not
            ' exit for medium 2.
            UNITGruppE = 2
            UNITEinheit = BAU.form2_u_temp
            UNITEinheitNeu = CInt(BAU.AusgabeUnit(UNITGruppE))
            UNITWert = BAU.form2_temp
            If UNITWert = MDEF Then
                'nichts
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppE, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppE, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppE, UNITEinheitNeu, SWert1)
            End If

        ElseIf was = "MS" Then
            molmasse = BAU.form2_molmasse
            molvolumen = BAU.form2_MolaresNormvolumen
            bezdichte = BAU.form2_bez_rho_gas
            ' Medium 1 formats mass flow in group 16, every other medium in group 7. The output
            ' unit is read from AusgabeUnit for whichever group was chosen.
            If BAU.form2_imedium = 1 Then UNITGruppE = 16 Else UNITGruppE = 7
            UNITEinheit = BAU.form2_u_massenstrom
            UNITEinheitNeu = CInt(BAU.AusgabeUnit(UNITGruppE))
            UNITWert = BAU.form2_massenstrom
            If UNITWert = MDEF Then
                'nichts
            Else
                If BAU.form2_imedium = 1 Then
                    ' For medium 1 the conversion also gets molar mass, molar standard volume and
                    ' relative gas density. It is labelled with the text
                    ' "Module1.01:Aufbereiten_Werte" as the caller.
                    UNITRcode = UnitUmrechnen1("Module1.01:Aufbereiten_Werte", UNITWert, UNITEinheitNeu, UNITGruppE, UNITEinheit, UNITErgebnis, molmasse, molvolumen, bezdichte, Volumenstrom, VXBerechnet)
                Else
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppE, UNITEinheit, UNITErgebnis)
                End If
                UNITRcode = UnitAufbereiten(UNITGruppE, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppE, UNITEinheitNeu, SWert1)
            End If

            'RKA-Größen
        ElseIf was = "VS" Then
            ' Volume flow uses group 8 and the plain conversion for every medium that reaches it.
            UNITGruppE = 8
            UNITEinheit = BAU.form2_u_volumenstrom
            UNITEinheitNeu = CInt(BAU.AusgabeUnit(UNITGruppE))
            UNITWert = BAU.form2_volumenstrom
            If UNITWert = MDEF Then
                'nichts
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppE, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppE, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppE, UNITEinheitNeu, SWert1)
            End If

        ElseIf was = "PANSPRECH" Then   'Für Sicherheitventile
            ' The response pressure converts from its stored unit, form2_u_pansprech, to the
            ' pressure output unit.
            UNITGruppE = 1
            UNITEinheit = BAU.form2_u_pansprech
            UNITEinheitNeu = CInt(BAU.AusgabeUnit(UNITGruppE))
            UNITWert = BAU.form2_pansprech
            If UNITWert = MDEF Then
                'nichts
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppE, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppE, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppE, UNITEinheitNeu, SWert1)
            End If


        ElseIf was = "PNEUDRUCK" Then   'Ergebnisse Pneumatikregelventile
            UNITGruppE = 1
            ' The pneumatic pressure result has no unit of its own. It is read as if it were in
            ' the unit of the response pressure, so changing form2_u_pansprech changes how this
            ' value is interpreted.
            UNITEinheit = BAU.form2_u_pansprech
            UNITEinheitNeu = CInt(BAU.AusgabeUnit(UNITGruppE))
            UNITWert = BAU.EndAus_PneumatikDruck
            If UNITWert = MDEF Then
                'nichts
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppE, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppE, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppE, UNITEinheitNeu, SWert1)
            End If

        ElseIf was = "PNEUDRUCKX" Then   'Ergebnisse Pneumatikregelventile
            UNITGruppE = 1
            ' The differential pressure is always treated as group 1 unit index 1, whatever unit
            ' the user chose for input.
            UNITEinheit = 1
            UNITEinheitNeu = CInt(BAU.AusgabeUnit(UNITGruppE))
            UNITWert = BAU.EndAus_Pneumatik_DiffDruck_barg
            If UNITWert = MDEF Then
                'nichts
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppE, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppE, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppE, UNITEinheitNeu, SWert1)
            End If
            ' A zero result is rewritten after formatting. With unit text U, SWert becomes "0 U"
            ' and SWert1 becomes entry 169 of DRUCKDIALOG. The test reads the BAU field directly,
            ' so it applies even when the MDEF branch skipped formatting.
            If BAU.EndAus_Pneumatik_DiffDruck_barg = 0.0 Then SWert = "0 " & SWert1 : SWert1 = [Global].DRUCKDIALOG(169)

        ElseIf was = "PNEUPROZENT" Then   'Ergebnisse Pneumatikregelventile
            UNITGruppE = 21
            UNITEinheit = 2
            UNITEinheitNeu = 2
            ' The percentage is dimensionless (group 21, unit 2 on both sides), so its label is
            ' set to "%" directly.
            UNITWert = BAU.EndAus_PneumatikDruckProzent
            If UNITWert = MDEF Then
                'nichts
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppE, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppE, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                SWert1 = "%"
            End If
            ' The same zero rewrite as for PNEUDRUCKX, giving SWert "0 %" and the dialog text as
            ' SWert1.
            If BAU.EndAus_PneumatikDruckProzent = 0.0 Then SWert = "0 " & SWert1 : SWert1 = [Global].DRUCKDIALOG(169)

        ElseIf was = "PNEUDRUCKFO" Then   'Ergebnisse Pneumatikregelventile
            UNITGruppE = 1
            UNITEinheit = 1
            UNITEinheitNeu = CInt(BAU.AusgabeUnit(UNITGruppE))
            UNITWert = BAU.SingleDummy001
            ' Negative values are clamped before the MDEF test, so the test sees the clamped
            ' value. For example, -0.2 becomes 0 and is formatted as zero pressure in unit index
            ' 1.
            If UNITWert < 0.0 Then UNITWert = 0.0
            If UNITWert = MDEF Then
                'nichts
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppE, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppE, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppE, UNITEinheitNeu, SWert1)
            End If

        ElseIf was = "PNEUDRUCKFS" Then   'Ergebnisse Pneumatikregelventile
            UNITGruppE = 1
            UNITEinheit = 1
            UNITEinheitNeu = CInt(BAU.AusgabeUnit(UNITGruppE))
            ' The second stored pneumatic value gets the same clamping and fixed source unit as
            ' PNEUDRUCKFO.
            UNITWert = BAU.SingleDummy003
            If UNITWert < 0.0 Then UNITWert = 0.0
            If UNITWert = MDEF Then
                'nichts
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppE, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppE, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppE, UNITEinheitNeu, SWert1)
            End If


        ElseIf was = "PEIGEN" Then
            UNITGruppE = 1
            ' The back pressure converts from its own stored unit to the pressure output unit.
            UNITEinheit = BAU.form2_u_peigengegendruck
            UNITEinheitNeu = CInt(BAU.AusgabeUnit(UNITGruppE))
            UNITWert = BAU.form2_peigengegendruck
            If UNITWert = MDEF Then
                'nichts
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppE, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppE, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppE, UNITEinheitNeu, SWert1)
            End If


        ElseIf was = "PBERECHNEN" Then   'Startdruck
            UNITGruppE = 1
            ' The calculated start pressure follows the same group 1 pattern, with
            ' form2_u_pberechnen as its source unit.
            UNITEinheit = BAU.form2_u_pberechnen
            UNITEinheitNeu = CInt(BAU.AusgabeUnit(UNITGruppE))
            UNITWert = BAU.form2_pberechnen
            If UNITWert = MDEF Then
                'nichts
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppE, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppE, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppE, UNITEinheitNeu, SWert1)
            End If


        ElseIf was = "COLD" Then

            ' For response-pressure units 2, 4, 6, 14 and 16, the source unit is moved down to the
            ' odd index just below (2→1, 4→3, 6→5, 14→13, 16→15). For example, pansprech 4 with
            ' AusgabeUnit(1) = 6 converts from unit 3 to unit 5.
            If BAU.form2_u_pansprech = 2 Or BAU.form2_u_pansprech = 4 Or BAU.form2_u_pansprech = 6 Or BAU.form2_u_pansprech = 14 Or BAU.form2_u_pansprech = 16 Then
                UNITGruppE = 1
                If BAU.form2_u_pansprech = 2 Then UNITEinheit = 1
                If BAU.form2_u_pansprech = 4 Then UNITEinheit = 3
                If BAU.form2_u_pansprech = 6 Then UNITEinheit = 5
                If BAU.form2_u_pansprech = 14 Then UNITEinheit = 13
                If BAU.form2_u_pansprech = 16 Then UNITEinheit = 15
                UNITEinheitNeu = CInt(BAU.AusgabeUnit(UNITGruppE))
                ' The output unit is mapped down by the same even-to-odd rule, but only in this
                ' branch. The else branch below uses AusgabeUnit(1) unchanged, even when it is
                ' even.
                If BAU.AusgabeUnit(UNITGruppE) = 2 Then UNITEinheitNeu = 1
                If BAU.AusgabeUnit(UNITGruppE) = 4 Then UNITEinheitNeu = 3
                If BAU.AusgabeUnit(UNITGruppE) = 6 Then UNITEinheitNeu = 5
                If BAU.AusgabeUnit(UNITGruppE) = 14 Then UNITEinheitNeu = 13
                If BAU.AusgabeUnit(UNITGruppE) = 16 Then UNITEinheitNeu = 15
                UNITWert = BAU.form2_cold_diffUeberdruck
                If UNITWert = MDEF Then
                    'nichts
                Else
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppE, UNITEinheit, UNITErgebnis)
                    UNITRcode = UnitAufbereiten(UNITGruppE, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                    UnitBestimmenText(Utility_Sprache, UNITGruppE, UNITEinheitNeu, SWert1)
                End If
            Else
                ' For any other response-pressure unit, the cold differential pressure converts
                ' from form2_u_pansprech as it stands.
                UNITGruppE = 1
                UNITEinheit = BAU.form2_u_pansprech
                UNITEinheitNeu = CInt(BAU.AusgabeUnit(UNITGruppE))
                UNITWert = BAU.form2_cold_diffUeberdruck
                If UNITWert = MDEF Then
                    'nichts
                Else
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppE, UNITEinheit, UNITErgebnis)
                    UNITRcode = UnitAufbereiten(UNITGruppE, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                    UnitBestimmenText(Utility_Sprache, UNITGruppE, UNITEinheitNeu, SWert1)
                End If
            End If

        End If

        ' This second chain runs after the first has finished. Because the keys differ, at most
        ' one branch in either chain matches.
        If was = "KONDRUCK" Then
            UNITGruppE = 1
            ' Constant and variable back pressure each use their own stored input unit and convert
            ' to the pressure output unit.
            UNITEinheit = BAU.form2_u_pgegen_kon
            UNITEinheitNeu = CInt(BAU.AusgabeUnit(UNITGruppE))
            UNITWert = BAU.form2_pgegen_kon
            If UNITWert = MDEF Then
                'nichts
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppE, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppE, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppE, UNITEinheitNeu, SWert1)
            End If

        ElseIf was = "VARDRUCK" Then
            UNITGruppE = 1
            UNITEinheit = BAU.form2_u_pgegen_var
            UNITEinheitNeu = CInt(BAU.AusgabeUnit(UNITGruppE))
            UNITWert = BAU.form2_pgegen_var
            If UNITWert = MDEF Then
                'nichts
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppE, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppE, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppE, UNITEinheitNeu, SWert1)
            End If


        ElseIf was = "UDRUCK" Then
            ' Overpressure and blowdown are stored as dimensionless numbers (group 21, unit 2) and
            ' labelled "%" without a unit lookup.
            UNITGruppE = 21
            UNITEinheit = 2
            UNITEinheitNeu = 2
            UNITWert = BAU.form2_ueberdruck
            If UNITWert = MDEF Then
                'nichts
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppE, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppE, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                SWert1 = "%"
            End If

        ElseIf was = "DRUCKDIFF" Then
            UNITGruppE = 21
            UNITEinheit = 2
            UNITEinheitNeu = 2
            ' The blowdown result from EndAus_blowdown is formatted like UDRUCK but has no zero
            ' rewrite, unlike the pneumatic percentage.
            UNITWert = BAU.EndAus_blowdown
            If UNITWert = MDEF Then
                'nichts
            Else
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppE, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppE, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, SWert, 0)
                SWert1 = "%"
            End If

        Else
            'nichts
        End If


    End Sub


End Module
