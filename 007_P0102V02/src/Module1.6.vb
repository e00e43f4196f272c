' Fills the placeholders of a Word valve document with result values taken from bau's form7
' fields. Each value is converted to an output unit, formatted, and written into a #tag#
' placeholder, with its unit label going into the matching #utag#. Branches on bau.form7_Agew,
' bau.form7_Ggew and bau.form7_getriebevorhanden decide which pairs get real values and which get
' "~". The conversion steps pass their data through the module-level UNIT* variables, so each
' block sets all of them before converting.
Option Strict Off
Option Explicit On


Partial Module Module1
#Region "Wordausgabe Ventil"
    ''' <summary>
    ''' DOCVentil is typed Object, and with Option Strict Off it is handled late-bound by
    ''' WORDErsetzen. On every path through this sub, each placeholder pair is written exactly once,
    ''' so no raw #tag# text stays in the document. For example, Agew=0 fills #hd#, #fhzul# and
    ''' #fhvorh# and blanks the others. Agew=5 fills the four *erf pairs. Any other Agew fills
    ''' #msein# through #uph# and blanks both the #hd# group and the *erf group.
    ''' </summary>
    Public Sub Ausgabe_antrergebnisse(ByVal DOCVentil As Object)
        Dim Inhalt As String
        Dim inhalt1 As String
        '******* Ergebnisse *************

        If bau.form7_Agew = 0 Or bau.form7_Agew = 5 Then
            Inhalt = "~"
            inhalt1 = "~"
            WORDErsetzen(DOCVentil, Inhalt, "#msein#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, inhalt1, "#umsein#", 0, 8, 0, 0, 0)
        Else
            ' Both texts are reset to "~" at the start of each block. If the conversion below is
            ' skipped, the placeholder then gets "~" instead of text left over from an earlier
            ' block.
            Inhalt = "~"
            inhalt1 = "~"
            UNITGruppe = 11
            UNITEinheit = 1
            ' The double parentheses pass UNITGruppe by value, so AusgabeUnit cannot change the
            ' group even if its parameter is ByRef. The returned target unit depends on bau, while
            ' UNITEinheit fixes the unit in which form7_msein is held.
            UNITEinheitNeu = bau.AusgabeUnit((UNITGruppe))
            UNITWert = bau.form7_msein
            ' 3.0E+33F is treated as a marker value. When the field holds it, no conversion or
            ' label lookup happens, and both placeholders receive "~".
            If UNITWert <> 3.0E+33F Then
                ' UnitUmrechnen leaves its result in UNITErgebnis. UnitAufbereiten then turns that
                ' result into the text in Inhalt using the Utility_sdecimal setting.
                ' UnitBestimmenText writes the unit label for the target unit into inhalt1 using
                ' Utility_Sprache. This order matters, because each step reads what the step
                ' before it wrote.
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, Inhalt, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, inhalt1, "")
            End If
            ' The format is applied even when Inhalt is still "~", so the marker case also passes
            ' through UTILITYFestFormat.
            UTILITYFestFormat("I05.00", Inhalt)
            WORDErsetzen(DOCVentil, Inhalt, "#msein#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, inhalt1, "#umsein#", 0, 8, 0, 0, 0)
        End If

        ' This is the same pattern as the block above, using form7_moein in group 11.
        If bau.form7_Agew = 0 Or bau.form7_Agew = 5 Then
            Inhalt = "~"
            inhalt1 = "~"
            WORDErsetzen(DOCVentil, Inhalt, "#moein#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, inhalt1, "#umoein#", 0, 8, 0, 0, 0)
        Else
            Inhalt = "~"
            inhalt1 = "~"
            UNITGruppe = 11
            UNITEinheit = 1
            UNITEinheitNeu = bau.AusgabeUnit((UNITGruppe))
            UNITWert = bau.form7_moein
            If UNITWert <> 3.0E+33F Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, Inhalt, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, inhalt1, "")
            End If
            UTILITYFestFormat("I05.00", Inhalt)
            WORDErsetzen(DOCVentil, Inhalt, "#moein#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, inhalt1, "#umoein#", 0, 8, 0, 0, 0)
        End If

        If bau.form7_Agew = 0 Or bau.form7_Agew = 5 Then
            Inhalt = "~"
            inhalt1 = "~"
            WORDErsetzen(DOCVentil, Inhalt, "#dzahl#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, inhalt1, "#udzahl#", 0, 8, 0, 0, 0)
        Else
            Inhalt = "~"
            inhalt1 = "~"
            ' In group 21 the source and target unit are both set to 1, so the conversion has no
            ' unit change to make. The label is a literal instead of coming from
            ' UnitBestimmenText. If the value equals the marker, inhalt1 stays "~" rather than
            ' "1/min".
            UNITGruppe = 21
            UNITEinheit = 1
            UNITEinheitNeu = 1
            UNITWert = bau.form7_drehzahl
            If UNITWert <> 3.0E+33F Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, Inhalt, 0)
                inhalt1 = "1/min"
            End If
            ' This group uses the "F06.00" format code, while the group 11 and group 10 blocks use
            ' "I05.00".
            UTILITYFestFormat("F06.00", Inhalt)
            WORDErsetzen(DOCVentil, Inhalt, "#dzahl#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, inhalt1, "#udzahl#", 0, 8, 0, 0, 0)
        End If

        If bau.form7_Agew = 0 Or bau.form7_Agew = 5 Then
            Inhalt = "~"
            inhalt1 = "~"
            WORDErsetzen(DOCVentil, Inhalt, "#tsvorh#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, inhalt1, "#utsvorh#", 0, 8, 0, 0, 0)
        Else
            Inhalt = "~"
            inhalt1 = "~"
            UNITGruppe = 21
            UNITEinheit = 1
            UNITEinheitNeu = 1
            ' This repeats the group 21 pattern for form7_tsvorh, with the literal label "s".
            UNITWert = bau.form7_tsvorh
            If UNITWert <> 3.0E+33F Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, Inhalt, 0)
                inhalt1 = "s"
            End If
            UTILITYFestFormat("F06.00", Inhalt)
            WORDErsetzen(DOCVentil, Inhalt, "#tsvorh#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, inhalt1, "#utsvorh#", 0, 8, 0, 0, 0)
        End If

        If bau.form7_Agew = 0 Or bau.form7_Agew = 5 Then
            Inhalt = "~"
            inhalt1 = "~"
            WORDErsetzen(DOCVentil, Inhalt, "#uph#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, inhalt1, "#uuph#", 0, 8, 0, 0, 0)
        Else
            Inhalt = "~"
            inhalt1 = "~"
            UNITGruppe = 21
            ' Here the source and target unit are both 9 rather than 1. The label is still the
            ' literal "s" and is not looked up for unit 9.
            UNITEinheit = 9
            UNITEinheitNeu = 9
            UNITWert = bau.form7_UHub
            If UNITWert <> 3.0E+33F Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, Inhalt, 0)
                inhalt1 = "s"
            End If
            UTILITYFestFormat("F06.00", Inhalt)
            WORDErsetzen(DOCVentil, Inhalt, "#uph#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, inhalt1, "#uuph#", 0, 8, 0, 0, 0)
        End If

        ' This test checks only Agew=0, unlike the earlier blocks, which also treat 5 as the blank
        ' case. So #hd# gets a value only when Agew is 0.
        If bau.form7_Agew = 0 Then
            Inhalt = "~"
            inhalt1 = "~"
            UNITGruppe = 3
            ' Source unit 3 in group 3 is converted to whatever unit AusgabeUnit returns for group
            ' 3. The label is looked up, so it follows the chosen output unit.
            UNITEinheit = 3
            UNITEinheitNeu = bau.AusgabeUnit((UNITGruppe))
            UNITWert = bau.form7_dhandrad
            If UNITWert <> 3.0E+33F Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, Inhalt, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, inhalt1, "")
            End If
            UTILITYFestFormat("F06.00", Inhalt)
            WORDErsetzen(DOCVentil, Inhalt, "#hd#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, inhalt1, "#uhd#", 0, 8, 0, 0, 0)
        Else
            Inhalt = "~"
            inhalt1 = "~"
            WORDErsetzen(DOCVentil, Inhalt, "#hd#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, inhalt1, "#uhd#", 0, 8, 0, 0, 0)
        End If

        ' #fhzul# and #fhvorh# are filled only for Agew=0. Both use group 10 with source unit 2.
        If bau.form7_Agew = 0 Then
            Inhalt = "~"
            inhalt1 = "~"
            UNITGruppe = 10
            UNITEinheit = 2
            UNITEinheitNeu = bau.AusgabeUnit((UNITGruppe))
            UNITWert = bau.form7_fhzul
            If UNITWert <> 3.0E+33F Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, Inhalt, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, inhalt1, "")
            End If
            UTILITYFestFormat("I05.00", Inhalt)
            WORDErsetzen(DOCVentil, Inhalt, "#fhzul#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, inhalt1, "#ufhzul#", 0, 8, 0, 0, 0)
        Else
            Inhalt = "~"
            inhalt1 = "~"
            WORDErsetzen(DOCVentil, Inhalt, "#fhzul#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, inhalt1, "#ufhzul#", 0, 8, 0, 0, 0)
        End If

        If bau.form7_Agew = 0 Then
            Inhalt = "~"
            inhalt1 = "~"
            UNITGruppe = 10
            UNITEinheit = 2
            UNITEinheitNeu = bau.AusgabeUnit((UNITGruppe))
            ' This is identical in structure to the #fhzul# block. Only the source field and the
            ' placeholder names differ.
            UNITWert = bau.form7_fhvorh
            If UNITWert <> 3.0E+33F Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, Inhalt, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, inhalt1, "")
            End If
            UTILITYFestFormat("I05.00", Inhalt)
            WORDErsetzen(DOCVentil, Inhalt, "#fhvorh#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, inhalt1, "#ufhvorh#", 0, 8, 0, 0, 0)
        Else
            Inhalt = "~"
            inhalt1 = "~"
            WORDErsetzen(DOCVentil, Inhalt, "#fhvorh#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, inhalt1, "#ufhvorh#", 0, 8, 0, 0, 0)
        End If

        ' #gu# is filled only when both form7_Ggew and form7_getriebevorhanden are nonzero. For
        ' example, Ggew=1 with getriebevorhanden=0 reaches the inner branch and still writes "~".
        If bau.form7_Ggew = 0 Then
            Inhalt = "~"
            inhalt1 = "~"
            WORDErsetzen(DOCVentil, Inhalt, "#gu#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, inhalt1, "#ugu#", 0, 8, 0, 0, 0)
        Else
            If bau.form7_getriebevorhanden = 0 Then
                Inhalt = "~"
                inhalt1 = "~"
                WORDErsetzen(DOCVentil, Inhalt, "#gu#", 0, 8, 0, 0, 0)
                WORDErsetzen(DOCVentil, inhalt1, "#ugu#", 0, 8, 0, 0, 0)
            Else
                Inhalt = "~"
                inhalt1 = "~"
                UNITGruppe = 21
                UNITEinheit = 1
                UNITEinheitNeu = 1
                ' form7_uebersetzung goes through group 21 with no unit change. Its label is the
                ' literal "-".
                UNITWert = bau.form7_uebersetzung
                If UNITWert <> 3.0E+33F Then
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, Inhalt, 0)
                    inhalt1 = "-"
                End If
                UTILITYFestFormat("F06.00", Inhalt)
                WORDErsetzen(DOCVentil, Inhalt, "#gu#", 0, 8, 0, 0, 0)
                WORDErsetzen(DOCVentil, inhalt1, "#ugu#", 0, 8, 0, 0, 0)
            End If
        End If

        ' The four *erf pairs are filled only for Agew=5, which is exactly the case where the
        ' first five pairs were blanked.
        If bau.form7_Agew = 5 Then
            Inhalt = "~"
            inhalt1 = "~"
            UNITGruppe = 10
            UNITEinheit = 2
            UNITEinheitNeu = bau.AusgabeUnit((UNITGruppe))
            ' Each of the four value blocks in this branch resets Inhalt, inhalt1 and all UNIT*
            ' inputs. A marker value in one field therefore does not affect the next field.
            UNITWert = bau.form7_fserf
            If UNITWert <> 3.0E+33F Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, Inhalt, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, inhalt1, "")
            End If
            UTILITYFestFormat("I05.00", Inhalt)
            WORDErsetzen(DOCVentil, Inhalt, "#fserf#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, inhalt1, "#ufserf#", 0, 8, 0, 0, 0)

            Inhalt = "~"
            inhalt1 = "~"
            UNITGruppe = 10
            UNITEinheit = 2
            UNITEinheitNeu = bau.AusgabeUnit((UNITGruppe))
            UNITWert = bau.form7_foerf
            If UNITWert <> 3.0E+33F Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, Inhalt, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, inhalt1, "")
            End If
            UTILITYFestFormat("I05.00", Inhalt)
            WORDErsetzen(DOCVentil, Inhalt, "#foerf#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, inhalt1, "#ufoerf#", 0, 8, 0, 0, 0)

            Inhalt = "~"
            inhalt1 = "~"
            ' mserf and moerf switch to group 11 with source unit 1, the same setup as #msein# and
            ' #moein#. The target unit is fetched again for that group.
            UNITGruppe = 11
            UNITEinheit = 1
            UNITEinheitNeu = bau.AusgabeUnit((UNITGruppe))
            UNITWert = bau.form7_mserf
            If UNITWert <> 3.0E+33F Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, Inhalt, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, inhalt1, "")
            End If
            UTILITYFestFormat("I05.00", Inhalt)
            WORDErsetzen(DOCVentil, Inhalt, "#mserf#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, inhalt1, "#umserf#", 0, 8, 0, 0, 0)

            Inhalt = "~"
            inhalt1 = "~"
            UNITGruppe = 11
            UNITEinheit = 1
            UNITEinheitNeu = bau.AusgabeUnit((UNITGruppe))
            UNITWert = bau.form7_moerf
            If UNITWert <> 3.0E+33F Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, Inhalt, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, inhalt1, "")
            End If
            UTILITYFestFormat("I05.00", Inhalt)
            WORDErsetzen(DOCVentil, Inhalt, "#moerf#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, inhalt1, "#umoerf#", 0, 8, 0, 0, 0)
        Else
            ' For any Agew other than 5, all four *erf pairs get a literal "~" without going
            ' through the conversion or formatting steps.
            WORDErsetzen(DOCVentil, "~", "#fserf#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, "~", "#ufserf#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, "~", "#foerf#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, "~", "#ufoerf#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, "~", "#mserf#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, "~", "#umserf#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, "~", "#moerf#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, "~", "#umoerf#", 0, 8, 0, 0, 0)
        End If
    End Sub
#End Region

End Module
