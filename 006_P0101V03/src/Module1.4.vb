' Fills the placeholder tokens of a Word results document (DOCVentil) from the load-case data held
' in bau, turning each number into text through the shared unit routines before handing it to
' WordUtility.WORDErsetzen. The work runs in three stages: header unit texts, then six load cases
' whose tokens carry the row letters A to F, then the method and footnote texts. The UNIT
' variables used throughout are not declared here and keep their values between blocks, so every
' block sets group, unit and value again before its calls. Progress is shown by four steps on the
' one bar that seite selects. The angle of the last active case is written back through winkel.
Partial Public Module Module1

    ''' <summary>
    ''' Writes every result token of DOCVentil for page seite; seite must lie between 1 and 5,
    ''' because only those values assign a progress bar, and winkel returns the angle of the last
    ''' active load case, or the 3.0E+33F marker if that case has no angle, or the caller's value if
    ''' no case is active.
    ''' </summary>
    Private Sub Word_Dokument_Erstellen_Ergebnisse _
        (ByVal DOCVentil As Object, _
         ByVal seite As Integer, _
         ByRef winkel As Single, _
         ByVal PBWord1 As System.Windows.Forms.ProgressBar, _
         ByVal PBWord2 As System.Windows.Forms.ProgressBar, _
         ByVal PBWord3 As System.Windows.Forms.ProgressBar, _
         ByVal PBWord4 As System.Windows.Forms.ProgressBar, _
         ByVal PBWord5 As System.Windows.Forms.ProgressBar)

        Dim row As Integer
        Dim ttemp, t1 As String
        Dim dn1Ubergroesse As Integer
        Dim PBWord As System.Windows.Forms.ProgressBar

        '----------------------------------------------
        'Progressbar über Seite aktualisieren
        '----------------------------------------------
        If seite = 1 Then PBWord = PBWord1
        If seite = 2 Then PBWord = PBWord2
        If seite = 3 Then PBWord = PBWord3
        If seite = 4 Then PBWord = PBWord4
        If seite = 5 Then PBWord = PBWord5


        '******************************************************************************
        'Armatur
        '******************************************************************************


        UTILITY_ErrPos = "900.00:WordDokumentErstellen"

        'Progressbar aktualisieren
        '---------------------------------------------------------------------------------------------

        PBWord.PerformStep()

        '******************************************************************************
        'Datum, Bauvorhaben


        'Bauvorhaben1
        WordUtility.WORDErsetzen(DOCVentil, "~", "#ue0#", 0, 7, 0, 0, 0)

        'Bauvorhaben2
        WordUtility.WORDErsetzen(DOCVentil, "mm", "#ue1#", 0, 7, 0, 0, 0)

        'Bemerkung
        '-------------
        UNITGruppe = 9
        ' Each header unit token gets the name of the output unit that bau.AusgabeUnit picks for a
        ' unit group, filled into ttemp by UnitBestimmenText: group 9 for #ue2# and #ue3#, group 6
        ' for #ue4# and group 7 for #ue8#.
        UNITEinheit = 1
        UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
        Call UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, ttemp, "") 'UNIT für Ergebnistext
        WordUtility.WORDErsetzen(DOCVentil, ttemp, "#ue2#", 0, 7, 0, 0, 0)


        UNITGruppe = 9
        UNITEinheit = 1
        UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
        Call UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, ttemp, "") 'UNIT für Ergebnistext
        WordUtility.WORDErsetzen(DOCVentil, ttemp, "#ue3#", 0, 7, 0, 0, 0)

        UNITGruppe = 6
        UNITEinheit = 1
        UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
        Call UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, ttemp, "") 'UNIT für Ergebnistext
        WordUtility.WORDErsetzen(DOCVentil, ttemp, "#ue4#", 0, 7, 0, 0, 0)

        ' #ue5# and #ue6# get a fixed dash instead of a unit name; #ue7# is filled later, inside
        ' the row loop, from the pv unit text.
        WordUtility.WORDErsetzen(DOCVentil, "-", "#ue5#", 0, 7, 0, 0, 0)
        WordUtility.WORDErsetzen(DOCVentil, "-", "#ue6#", 0, 7, 0, 0, 0)

        UNITGruppe = 7
        UNITEinheit = 3
        UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
        Call UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, ttemp, "") 'UNIT für Ergebnistext
        WordUtility.WORDErsetzen(DOCVentil, ttemp, "#ue8#", 0, 7, 0, 0, 0)


        '******************************************************************************
        'Armaturendaten


        'Progressbar aktualisieren
        '---------------------------------------------------------------------------------------------

        UTILITY_ErrPos = "901.00:WordDokumentErstellen"
        PBWord.PerformStep()


        ' Six load cases, rows 1 to 6. Each writes #XBez# and #X0# to #X9# with X turned into the
        ' row letter, and an inactive case writes ~ into the same tokens, so every case's tokens
        ' receive a value either way.
        For row = 1 To 6

            ' A case is handled as active only when bau.form1_Lastfall holds -1, the value VB
            ' gives for True; any other value takes the Else branch at the end of the loop.
            If bau.form1_Lastfall(row) = -1 Then

                'Bezeichnung-----------------------------------------------
                ttemp = "#XBez#"
                ' Chr(row + 64) gives A for row 1 up to F for row 6, so for row 2 the token
                ' becomes #BBez#.
                UtilityStringReplace("X", Chr(row + 64), ttemp)
                t1 = bau.form1_Lastfall_Bez(row)
                ' A blank case label falls back to the row letter, so an unnamed third case is
                ' labelled C.
                If Trim(t1) = "" Then
                    t1 = "X"
                    UtilityStringReplace("X", Chr(row + 64), t1)
                End If
                If Trim(t1) = "" Then t1 = "~"
                WordUtility.WORDErsetzen(DOCVentil, t1, ttemp, 0, 8, 0, 0, 0)


                ttemp = "#X0#"
                UtilityStringReplace("X", Chr(row + 64), ttemp)
                'DN Stutzen----------------------------------------------
                UNITGruppe = 21
                ' Unlike the speed fields below, source and target unit are both fixed at 9 rather
                ' than taken from bau.AusgabeUnit.
                UNITEinheit = 9
                UNITEinheitNeu = 9
                UNITWert = bau.form1_dn
                ' Series 1, 3 and 4 pass the value to ArmaturenKonstruktionsMasseNeu,
                ' ArmaturenKonstruktionsMasse801 or ArmaturenKonstruktionsMasse802 with the DN
                ' key; series 2 or any other value calls none of them.
                If bau.form1_GewaehlteSerie = 1 Then
                    Call ArmaturenKonstruktionsMasseNeu("DN", UNITWert, t1, dn1Ubergroesse)
                ElseIf bau.form1_GewaehlteSerie = 3 Then
                    Call ArmaturenKonstruktionsMasse801("DN", UNITWert, t1, dn1Ubergroesse)
                ElseIf bau.form1_GewaehlteSerie = 4 Then
                    Call ArmaturenKonstruktionsMasse802("DN", UNITWert, t1, dn1Ubergroesse)
                End If
                ' t1 is reset after the series call, so only the formatted UNITWert reaches the
                ' document, and ~ stays when UNITWert holds the 3.0E+33F no-value marker.
                t1 = "~"
                If UNITWert <> 3.0E+33F Then
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, t1, 0)
                    UTILITYFestFormat("I05.00", t1)
                End If
                WordUtility.WORDErsetzen(DOCVentil, t1, ttemp, 0, 8, 0, 0, 0)


                ttemp = "#X1#"
                UtilityStringReplace("X", Chr(row + 64), ttemp)
                'DN1 Stutzen----------------------------------------------
                UNITGruppe = 21
                UNITEinheit = 9
                UNITEinheitNeu = 9
                UNITWert = bau.form1_d0
                If bau.form1_GewaehlteSerie = 1 Then
                    ' Same sequence as for DN, using bau.form1_d0 and the DN1 key.
                    Call ArmaturenKonstruktionsMasseNeu("DN1", UNITWert, t1, dn1Ubergroesse)
                ElseIf bau.form1_GewaehlteSerie = 3 Then
                    Call ArmaturenKonstruktionsMasse801("DN1", UNITWert, t1, dn1Ubergroesse)
                ElseIf bau.form1_GewaehlteSerie = 4 Then
                    Call ArmaturenKonstruktionsMasse802("DN1", UNITWert, t1, dn1Ubergroesse)
                End If
                t1 = "~"
                If UNITWert <> 3.0E+33F Then
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, t1, 0)
                    UTILITYFestFormat("I05.00", t1)
                End If
                WordUtility.WORDErsetzen(DOCVentil, t1, ttemp, 0, 8, 0, 0, 0)


                ttemp = "#X2#"
                UtilityStringReplace("X", Chr(row + 64), ttemp)
                '.....................................
                UNITGruppe = 9
                UNITEinheit = 1
                UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
                ' The speed on the DN side converts from group 9 unit 1 into the chosen output
                ' unit, but is then formatted with group 21 unit 1 and pattern F06.00 whatever
                ' that output unit is.
                UNITWert = bau.form1_v_dn(row)
                t1 = "~"
                If UNITWert <> 3.0E+33F Then
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                    UNITRcode = UnitAufbereiten(21, 1, UNITErgebnis, Utility_sdecimal, t1, 0)
                    UTILITYFestFormat("F06.00", t1)
                End If
                WordUtility.WORDErsetzen(DOCVentil, t1, ttemp, 0, 8, 0, 0, 0)


                ttemp = "#X3#"
                UtilityStringReplace("X", Chr(row + 64), ttemp)
                '.....................................
                UNITGruppe = 9
                UNITEinheit = 1
                UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
                ' Same handling for the speed on the d0 side.
                UNITWert = bau.form1_v_d0(row)
                t1 = "~"
                If UNITWert <> 3.0E+33F Then
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                    UNITRcode = UnitAufbereiten(21, 1, UNITErgebnis, Utility_sdecimal, t1, 0)
                    UTILITYFestFormat("F06.00", t1)
                End If
                WordUtility.WORDErsetzen(DOCVentil, t1, ttemp, 0, 8, 0, 0, 0)

                'winkel-------------------------------------------------------------
                ttemp = "#X4#"
                UtilityStringReplace("X", Chr(row + 64), ttemp)
                ' winkel starts each active case at the 3.0E+33F marker, so a case without an
                ' angle leaves it there, and since that is not below 10 the footnote logic below
                ' takes its second branch.
                winkel = 3.0E+33F

                UNITGruppe = 6
                UNITEinheit = 1
                UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
                UNITWert = bau.form1_alpha(row)
                t1 = "~"
                If UNITWert <> 3.0E+33F Then
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                    ' For series 1 and 2 the converted angle is capped at 60, and the capped value
                    ' is both printed and returned in winkel; the cap compares after conversion,
                    ' so it applies in the angle unit that bau.AusgabeUnit(6) picks. For example
                    ' 75 becomes 60, which later selects the *) markers for series 1.
                    If bau.form1_GewaehlteSerie = 1 Or bau.form1_GewaehlteSerie = 2 Then
                        If UNITErgebnis > 60.0 Then UNITErgebnis = 60.0
                    End If
                    winkel = UNITErgebnis
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, t1, 0)
                    UTILITYFestFormat("F06.00", t1)
                End If
                WordUtility.WORDErsetzen(DOCVentil, t1, ttemp, 0, 8, 0, 0, 0)


                'zeta(Dn)u. zeta(d0)-----------------------------------------------------
                ttemp = "#X5#"
                UtilityStringReplace("X", Chr(row + 64), ttemp)

                ' The zeta values go straight to UnitAufbereiten without UnitUmrechnen; group 21
                ' unit 2 only sets how they are formatted.
                UNITGruppe = 21
                UNITEinheit = 2
                UNITEinheitNeu = 2
                UNITWert = bau.form1_zeta_dn(row)
                t1 = "~"
                If UNITWert <> 3.0E+33F Then
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, t1, 0)
                    UTILITYFestFormat("F06.00", t1)
                End If
                WordUtility.WORDErsetzen(DOCVentil, t1, ttemp, 0, 8, 0, 0, 0)


                ttemp = "#X6#"
                UtilityStringReplace("X", Chr(row + 64), ttemp)

                UNITGruppe = 21
                UNITEinheit = 2
                UNITEinheitNeu = 2
                UNITWert = bau.form1_zeta_d0(row)
                t1 = "~"
                If seite = 4 Then
                    If bau.form1_alpha(row) < 10 Then
                    End If
                End If
                If UNITWert <> 3.0E+33F Then
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, t1, 0)
                    UTILITYFestFormat("F06.00", t1)
                End If
                WordUtility.WORDErsetzen(DOCVentil, t1, ttemp, 0, 8, 0, 0, 0)


                'pv-------------------------------------------------------------
                UNITGruppe = 1
                ' The pv unit text is cut to 6 characters for output unit 16 and to 3 for units 1
                ' to 6, 13 and 14, so UNITText is short even when the value is missing and #ue7#
                ' still gets it.
                UNITEinheit = 1
                UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
                UNITWert = bau.form1_pv(row)
                Call UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "") 'UNIT für Ergebnistext
                If UNITEinheitNeu = 16 Then
                    UNITText = Mid(UNITText, 1, 6)
                ElseIf (UNITEinheitNeu >= 1 And UNITEinheitNeu <= 6) Or UNITEinheitNeu = 13 Or UNITEinheitNeu = 14 Then
                    UNITText = Mid(UNITText, 1, 3)
                End If
                t1 = "~"
                If seite = 4 Then
                    If bau.form1_alpha(row) < 10 Then
                    End If
                End If
                If UNITWert <> 3.0E+33F Then
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                    ' With a value present, the unit text is looked up again and cut the same way,
                    ' alongside the per-unit offset below.
                    Call UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "") 'UNIT für Ergebnistext
                    ' Units 2, 4, 6, 14 and 16 each subtract their own constant from the converted
                    ' value before formatting; for unit 14 a converted 250 prints as 150, while
                    ' units 1, 3, 5 and 13 print the value unchanged.
                    If UNITEinheitNeu = 2 Then
                        UNITErgebnis = UNITErgebnis - 1
                        UNITText = Mid(UNITText, 1, 3)
                    ElseIf UNITEinheitNeu = 4 Then
                        UNITErgebnis = UNITErgebnis - 0.1F
                        UNITText = Mid(UNITText, 1, 3)
                    ElseIf UNITEinheitNeu = 6 Then
                        UNITErgebnis = UNITErgebnis - 0.1F
                        UNITText = Mid(UNITText, 1, 3)
                    ElseIf UNITEinheitNeu = 14 Then
                        UNITErgebnis = UNITErgebnis - 100
                        UNITText = Mid(UNITText, 1, 3)
                    ElseIf UNITEinheitNeu = 16 Then
                        UNITErgebnis = UNITErgebnis - 1.0197F
                        UNITText = Mid(UNITText, 1, 6)
                    Else
                        If UNITEinheitNeu = 1 Then UNITText = Mid(UNITText, 1, 3)
                        If UNITEinheitNeu = 3 Then UNITText = Mid(UNITText, 1, 3)
                        If UNITEinheitNeu = 5 Then UNITText = Mid(UNITText, 1, 3)
                        If UNITEinheitNeu = 13 Then UNITText = Mid(UNITText, 1, 3)
                        If UNITEinheitNeu = 16 Then UNITText = Mid(UNITText, 1, 6)
                    End If
                    ttemp = UNITText
                    ' The value is first formatted with unit 3 and F07.03; a result below 0.000999
                    ' is formatted again with unit 6 and F07.06. That covers small values such as
                    ' 0.0004 and also any negative result after the offset, for example 0.5 under
                    ' unit 2, which becomes -0.5.
                    UNITRcode = UnitAufbereiten(21, 3, UNITErgebnis, Utility_sdecimal, t1, 0)
                    UTILITYFestFormat("F07.03", t1)
                    If UNITErgebnis < 0.000999 Then
                        UNITRcode = UnitAufbereiten(21, 6, UNITErgebnis, Utility_sdecimal, t1, 0)
                        UTILITYFestFormat("F07.06", t1)
                    End If
                End If

                '********************************************************
                'Kv Wert
                '........................................................

                'Einheit-----------------------------------
                ttemp = "#X7#"
                ' t1 still holds the pv text from above, so the pv value lands in this case's #X7#
                ' token.
                UtilityStringReplace("X", Chr(row + 64), ttemp)
                WordUtility.WORDErsetzen(DOCVentil, t1, ttemp, 0, 8, 0, 0, 0)
                ' #ue7# carries no row letter and gets the unit text on every active case; all
                ' cases use the same output unit, from bau.AusgabeUnit(1).
                WordUtility.WORDErsetzen(DOCVentil, UNITText, "#ue7#", 0, 7, 0, 0, 0)

                '10 Grad Kv WERT Druckverlust---------------------
                If bau.form1_m10Grad(row) = 0 Or bau.form1_m10Grad(row) = 3.0E+33F Then
                    ' #X8# gets ~ both when the value is 0 and when it holds the 3.0E+33F marker.
                    ttemp = "#X8#"
                    UtilityStringReplace("X", Chr(row + 64), ttemp)
                    WordUtility.WORDErsetzen(DOCVentil, "~", ttemp, 0, 8, 0, 0, 0)
                Else
                    ttemp = "#X8#"
                    UtilityStringReplace("X", Chr(row + 64), ttemp)
                    ' The value is converted from group 7 unit 3 into the output unit of group 7,
                    ' the same group whose unit name went into #ue8#.
                    UNITGruppe = 7
                    UNITEinheit = 3
                    UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
                    UNITWert = bau.form1_m10Grad(row)
                    t1 = "~"
                    If UNITWert <> 3.0E+33F Then
                        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                        UNITRcode = UnitAufbereiten(21, 1, UNITErgebnis, Utility_sdecimal, t1, 0)
                        UTILITYFestFormat("F06.00", t1)
                    End If
                    WordUtility.WORDErsetzen(DOCVentil, t1, ttemp, 0, 8, 0, 0, 0)
                End If

                ttemp = "#X9#"
                UtilityStringReplace("X", Chr(row + 64), ttemp)
                UNITGruppe = 21
                UNITEinheit = 2
                UNITEinheitNeu = 2
                ' Formatted like the other zeta cells, without UnitUmrechnen.
                UNITWert = bau.form1_zeta_d0_prozent(row)
                t1 = "~"
                If seite = 4 Then
                    If bau.form1_alpha(row) < 10 Then
                    End If
                End If
                If UNITWert <> 3.0E+33F Then
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, t1, 0)
                    UTILITYFestFormat("F06.00", t1)
                End If
                WordUtility.WORDErsetzen(DOCVentil, t1, ttemp, 0, 8, 0, 0, 0)


                ' Footnotes follow this case's winkel. Below 10, *6 gets the #) marker, #info2#
                ' gets its text and *1 to *3 are cleared. Otherwise *6 is cleared and *1 to *3
                ' depend on bau.form1_NachPetkovic and the series. These tokens carry no row
                ' letter, so every active case makes these calls.
                If winkel < 10 Then

                    WordUtility.WORDErsetzen(DOCVentil, "#)", "*6", 0, 8, 0, 0, 0)

                    If seite = 4 Then
                        ' Page 4 uses dialog texts 14 to 16 and other pages use 10 to 12, joined
                        ' by Utility_NL behind the #) marker.
                        t1 = "#)" & [Global].DRUCKDIALOG(14) & Utility_NL & [Global].DRUCKDIALOG(15) & Utility_NL & [Global].DRUCKDIALOG(16)
                    Else
                        t1 = "#)" & [Global].DRUCKDIALOG(10) & Utility_NL & [Global].DRUCKDIALOG(11) & Utility_NL & [Global].DRUCKDIALOG(12)
                    End If

                    WordUtility.WORDErsetzen(DOCVentil, t1, "#info2#", 0, 8, 0, 0, 0)

                    WordUtility.WORDErsetzen(DOCVentil, "~", "*1", 0, 8, 0, 0, 0)
                    WordUtility.WORDErsetzen(DOCVentil, "~", "*2", 0, 8, 0, 0, 0)
                    WordUtility.WORDErsetzen(DOCVentil, "~", "*3", 0, 8, 0, 0, 0)

                Else

                    WordUtility.WORDErsetzen(DOCVentil, "~", "*6", 0, 8, 0, 0, 0)

                    ' A nonzero bau.form1_NachPetkovic clears *1 to *3 for any angle of 10 or
                    ' more.
                    If bau.form1_NachPetkovic <> 0 Then

                        WordUtility.WORDErsetzen(DOCVentil, "~", "*1", 0, 8, 0, 0, 0)
                        WordUtility.WORDErsetzen(DOCVentil, "~", "*2", 0, 8, 0, 0, 0)
                        WordUtility.WORDErsetzen(DOCVentil, "~", "*3", 0, 8, 0, 0, 0)

                    Else

                        ' Only series 1 with winkel exactly 60 sets *) on *1 to *3 and writes
                        ' DRUCKDIALOG(2) into #info1#; the cap above yields 60 for any larger
                        ' angle, but a converted 59.9 fails the equality and clears the markers.
                        If bau.form1_GewaehlteSerie = 1 Then
                            If winkel = 60 Then

                                WordUtility.WORDErsetzen(DOCVentil, "*)", "*1", 0, 8, 0, 0, 0)
                                WordUtility.WORDErsetzen(DOCVentil, "*)", "*2", 0, 8, 0, 0, 0)
                                WordUtility.WORDErsetzen(DOCVentil, "*)", "*3", 0, 8, 0, 0, 0)

                                WordUtility.WORDErsetzen(DOCVentil, [Global].DRUCKDIALOG(2), "#info1#", 0, 8, 0, 0, 0)

                            Else
                                WordUtility.WORDErsetzen(DOCVentil, "~", "*1", 0, 8, 0, 0, 0)
                                WordUtility.WORDErsetzen(DOCVentil, "~", "*2", 0, 8, 0, 0, 0)
                                WordUtility.WORDErsetzen(DOCVentil, "~", "*3", 0, 8, 0, 0, 0)
                            End If
                        Else
                            WordUtility.WORDErsetzen(DOCVentil, "~", "*1", 0, 8, 0, 0, 0)
                            WordUtility.WORDErsetzen(DOCVentil, "~", "*2", 0, 8, 0, 0, 0)
                            WordUtility.WORDErsetzen(DOCVentil, "~", "*3", 0, 8, 0, 0, 0)
                        End If
                    End If
                End If
            Else
                '------------------------------------------------------------
                t1 = "~"
                ' Inactive case: every token of this row letter gets ~, so for row 5 #EBez# and
                ' #E0# to #E9# are written, the shared markers *1 to *3 and *6 are cleared as
                ' well, and winkel is left as it was.
                ttemp = "#XBez#"
                UtilityStringReplace("X", Chr(row + 64), ttemp)
                WordUtility.WORDErsetzen(DOCVentil, t1, ttemp, 0, 8, 0, 0, 0)
                ttemp = "#X0#"
                UtilityStringReplace("X", Chr(row + 64), ttemp)
                WordUtility.WORDErsetzen(DOCVentil, t1, ttemp, 0, 8, 0, 0, 0)

                ttemp = "#X1#"
                UtilityStringReplace("X", Chr(row + 64), ttemp)
                WordUtility.WORDErsetzen(DOCVentil, t1, ttemp, 0, 8, 0, 0, 0)

                ttemp = "#X2#"
                UtilityStringReplace("X", Chr(row + 64), ttemp)
                WordUtility.WORDErsetzen(DOCVentil, t1, ttemp, 0, 8, 0, 0, 0)

                ttemp = "#X3#"
                UtilityStringReplace("X", Chr(row + 64), ttemp)
                WordUtility.WORDErsetzen(DOCVentil, t1, ttemp, 0, 8, 0, 0, 0)

                ttemp = "#X4#"
                UtilityStringReplace("X", Chr(row + 64), ttemp)
                WordUtility.WORDErsetzen(DOCVentil, t1, ttemp, 0, 8, 0, 0, 0)

                ttemp = "#X5#"
                UtilityStringReplace("X", Chr(row + 64), ttemp)
                WordUtility.WORDErsetzen(DOCVentil, t1, ttemp, 0, 8, 0, 0, 0)

                ttemp = "#X6#"
                UtilityStringReplace("X", Chr(row + 64), ttemp)
                WordUtility.WORDErsetzen(DOCVentil, t1, ttemp, 0, 8, 0, 0, 0)

                ttemp = "#X7#"
                UtilityStringReplace("X", Chr(row + 64), ttemp)
                WordUtility.WORDErsetzen(DOCVentil, t1, ttemp, 0, 8, 0, 0, 0)

                ttemp = "#X8#"
                UtilityStringReplace("X", Chr(row + 64), ttemp)
                WordUtility.WORDErsetzen(DOCVentil, t1, ttemp, 0, 8, 0, 0, 0)

                ttemp = "#X9#"
                UtilityStringReplace("X", Chr(row + 64), ttemp)
                WordUtility.WORDErsetzen(DOCVentil, t1, ttemp, 0, 8, 0, 0, 0)

                WordUtility.WORDErsetzen(DOCVentil, "~", "*6", 0, 8, 0, 0, 0)

                WordUtility.WORDErsetzen(DOCVentil, "~", "*1", 0, 8, 0, 0, 0)
                WordUtility.WORDErsetzen(DOCVentil, "~", "*2", 0, 8, 0, 0, 0)
                WordUtility.WORDErsetzen(DOCVentil, "~", "*3", 0, 8, 0, 0, 0)
            End If
        Next


        '***********************************************************************
        'Texte

        UTILITY_ErrPos = "902.00:WordDokumentErstellen"
        ' These steps advance the bar chosen by seite.
        PBWord.PerformStep()


        ' *4 gets DRUCKDIALOG(7) only for series 1 or 2 with bau.form1_Berechnungsmethode 1.
        ' Method 0 or any other series gets ~, and any other method value in series 1 or 2 makes
        ' no call for *4.
        If bau.form1_GewaehlteSerie = 1 Or bau.form1_GewaehlteSerie = 2 Then
            If bau.form1_Berechnungsmethode = 0 Then
                WordUtility.WORDErsetzen(DOCVentil, "~", "*4", 0, 8, 0, 0, 0)
            End If
            If bau.form1_Berechnungsmethode = 1 Then
                WordUtility.WORDErsetzen(DOCVentil, [Global].DRUCKDIALOG(7), "*4", 0, 8, 0, 0, 0)
            End If
        Else
            WordUtility.WORDErsetzen(DOCVentil, "~", "*4", 0, 8, 0, 0, 0)
        End If

        ' These calls come after the row loop, so the #info2# and #info1# texts written by the
        ' cases come first; they pass 10 where the row tokens pass 8.
        WordUtility.WORDErsetzen(DOCVentil, "~", "#info2#", 0, 10, 0, 0, 0)

        WordUtility.WORDErsetzen(DOCVentil, "~", "#info1#", 0, 10, 0, 0, 0)

        UTILITY_ErrPos = "903.00:WordDokumentErstellen"
        PBWord.PerformStep()
        ' *5 follows bau.form1_NachPetkovic: DRUCKDIALOG(8) when it is nonzero, ~ otherwise. The
        ' same flag already chose the *1 to *3 branch in each case.
        If bau.form1_NachPetkovic <> 0 Then
            WordUtility.WORDErsetzen(DOCVentil, [Global].DRUCKDIALOG(8), "*5", 0, 8, 0, 0, 0)
        Else
            WordUtility.WORDErsetzen(DOCVentil, "~", "*5", 0, 8, 0, 0, 0)
        End If


    End Sub


End Module
