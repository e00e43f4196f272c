' Turns one value, picked by a key string, into a display text in SWert and a unit label in
' SWert1, both returned through ByRef. Each branch reads a value from bau, converts it with
' UnitUmrechnen from a source unit (UNITEinheit) to a target unit (UNITEinheitNeu) within a unit
' group, and formats the result with UnitAufbereiten. It then sets SWert1 either to "-" or to the
' label from UnitBestimmenText. All the UNIT* variables are shared module-level state, so every
' call overwrites them. Conversion has to run before formatting because UnitAufbereiten reads
' UNITErgebnis, which UnitUmrechnen fills.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module Module1

    ''' <summary>
    ''' The key is matched against a fixed set of strings, and the first match exits. An unknown
    ''' key, or a selected value equal to MDEF, leaves both outputs at "~". Because was is ByVal,
    ''' trimming and upper-casing it does not change the caller's string.
    ''' </summary>
    Public Sub Aufbereiten_Zeta(ByVal was As String, ByRef SWert As String, ByRef SWert1 As String)


        ' Stores this routine's name in the shared Utility_ErrPos before any other work.
        Utility_ErrPos = "01:Aufbereiten_Zeta"

        ' Matching ignores case and outer spaces, so " maxle/de " selects the "MAXLE/DE" branch. A
        ' was of Nothing throws here, since ToUpper is called on it as an instance member.
        was = Trim(was.ToUpper)
        ' "~" is the result the caller sees when no branch fills the outputs, either because the
        ' key is unknown or because the value equals MDEF.
        SWert = "~"
        SWert1 = "~"
        If was = "MAXZETA" Then

            ' Source and target unit are both 2, so no change of unit is requested. The value
            ' still passes through UnitUmrechnen so that UNITErgebnis is set for the formatting
            ' call.
            UNITGruppe = 21
            UNITEinheit = 2
            UNITEinheitNeu = 2
            UNITWert = bau.Ergebnis_max_zeta_eintritt
            ' The MDEF check runs after the value is loaded and before any conversion, so a value
            ' equal to MDEF leaves SWert and SWert1 at "~".
            If UNITWert = MDEF Then Exit Sub
            ' UNITErgebnis must be filled here before UnitAufbereiten reads it on the next line.
            ' Swapping the two calls would format a stale result left over from an earlier call.
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            ' Values in this branch get the fixed label "-" instead of a unit text looked up by
            ' language.
            SWert1 = "-"

            Exit Sub
        End If

        ' Follows the same path as MAXZETA, but reads the computed Ergebnis_max_le_de_eintritt
        ' instead.
        If was = "MAXLE/DE" Then
            UNITGruppe = 21
            UNITEinheit = 2
            UNITEinheitNeu = 2
            UNITWert = bau.Ergebnis_max_le_de_eintritt
            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            SWert1 = "-"

            Exit Sub
        End If

        If was = "MAXLE" Then
            ' Group 3 converts from the fixed source unit 1 to the output unit stored in
            ' bau.AusgabeUnit(3). SWert1 then receives that unit's label in the current
            ' Utility_Sprache.
            UNITGruppe = 3
            UNITEinheit = 1
            UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
            UNITWert = bau.Ergebnis_max_le_eintritt
            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1, "")
            Exit Sub
        End If

        If was = "ROHR_DURCHMESSER_EINTRITT" Then
            UNITGruppe = 3
            ' A zero in form21_werte1(0) makes the code fall back to the computed
            ' Ergebnis_drohr_eintritt with source unit 3. For example, an entered 0 shows the
            ' computed diameter converted from unit 3 to AusgabeUnit(3), so an entered zero can
            ' never be displayed as it stands.
            UNITWert = bau.form21_werte1(0)
            If UNITWert = 0 Then
                UNITWert = bau.Ergebnis_drohr_eintritt
                UNITEinheit = 3
                UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
            Else
                UNITEinheit = bau.form21_unit(0)
                UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
            End If
            ' This MDEF check applies to whichever value was chosen above, whether the entered one
            ' or the computed fallback.
            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1, "")

            Exit Sub
        End If

        If was = "ROHR_DURCHMESSER_AUSTRITT" Then
            ' Mirrors the entry-side branch. Exit-side entries in form21_werte1 sit 7 places after
            ' their entry-side counterparts (0→7), and their units sit 2 places after in
            ' form21_unit (0→2).
            UNITWert = bau.form21_werte1(7)
            UNITGruppe = 3
            If UNITWert = 0 Then
                UNITWert = bau.Ergebnis_drohr_austritt
                UNITEinheit = 3
                UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
            Else
                UNITEinheit = bau.form21_unit(2)
                UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
            End If

            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1, "")
            Exit Sub
        End If

        ' Unlike the diameter, the length has no fallback for zero. form21_werte1(1) is converted
        ' from its own unit form21_unit(1).
        If was = "LAENGE_ROHR_EINTRITT" Then
            UNITGruppe = 3
            UNITEinheit = bau.form21_unit(1)
            UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
            UNITWert = bau.form21_werte1(1)
            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1, "")
            Exit Sub
        End If

        ' Exit-side length: value index 8 (1+7) and unit index 3 (1+2), following the same offsets
        ' as the diameter.
        If was = "LAENGE_ROHR_AUSTRITT" Then
            UNITGruppe = 3
            UNITEinheit = bau.form21_unit(3)
            UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
            UNITWert = bau.form21_werte1(8)
            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1, "")

            Exit Sub
        End If

        ' Reads form21_werte1(6), the last entry-side slot. Its exit-side counterpart below uses
        ' 13, keeping the offset of 7.
        If was = "ZETAEINBAU_EINTRITT" Then
            UNITGruppe = 21
            UNITEinheit = 2
            UNITEinheitNeu = 2
            UNITWert = bau.form21_werte1(6)
            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            SWert1 = "-"
            Exit Sub
        End If

        If was = "ZETAEINBAU_AUSTRITT" Then
            UNITGruppe = 21
            UNITEinheit = 2
            UNITEinheitNeu = 2
            UNITWert = bau.form21_werte1(13)
            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            SWert1 = "-"
            Exit Sub
        End If

        ' Shows the computed Ergebnis_zeta_eintritt instead of an entered value, with the same
        ' unit 2 handling and "-" label as the other zeta branches.
        If was = "ZETAWERT_EINTRITT" Then
            UNITGruppe = 21
            UNITEinheit = 2
            UNITEinheitNeu = 2
            UNITWert = bau.Ergebnis_zeta_eintritt
            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            SWert1 = "-"
            Exit Sub
        End If

        ' Exit-side counterpart of the computed zeta value, read from Ergebnis_zeta_austritt.
        If was = "ZETAWERT_AUSTRITT" Then
            UNITGruppe = 21
            UNITEinheit = 2
            UNITEinheitNeu = 2
            UNITWert = bau.Ergebnis_zeta_austritt
            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            SWert1 = "-"
            Exit Sub
        End If

        ' Source and target unit are both 9 here. Unlike the unit-2 branches, these branches ask
        ' UnitBestimmenText for a label instead of writing "-". Entry indices run 2 to 5, and the
        ' matching exit indices run 9 to 12.
        If was = "KRUEMMER45_EINTRITT" Then
            UNITGruppe = 21
            UNITEinheit = 9
            UNITEinheitNeu = 9
            UNITWert = bau.form21_werte1(2)
            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1, "")
            Exit Sub
        End If

        ' Reads slot 9, which is 2 plus the offset of 7.
        If was = "KRUEMMER45_AUSTRITT" Then
            UNITGruppe = 21
            UNITEinheit = 9
            UNITEinheitNeu = 9
            UNITWert = bau.form21_werte1(9)
            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1, "")
            Exit Sub
        End If

        ' Reads entry slot 3. The exit branch that follows uses 10.
        If was = "KRUEMMER90_EINTRITT" Then
            UNITGruppe = 21
            UNITEinheit = 9
            UNITEinheitNeu = 9
            UNITWert = bau.form21_werte1(3)
            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1, "")
            Exit Sub
        End If

        If was = "KRUEMMER90_AUSTRITT" Then
            UNITGruppe = 21
            UNITEinheit = 9
            UNITEinheitNeu = 9
            UNITWert = bau.form21_werte1(10)
            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1, "")
            Exit Sub
        End If

        ' Reads entry slot 4. The exit branch that follows uses 11.
        If was = "HOSENSTUECK_EINTRITT" Then
            UNITGruppe = 21
            UNITEinheit = 9
            UNITEinheitNeu = 9
            UNITWert = bau.form21_werte1(4)
            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1, "")
            Exit Sub
        End If

        If was = "HOSENSTUECK_AUSTRITT" Then
            UNITGruppe = 21
            UNITEinheit = 9
            UNITEinheitNeu = 9
            UNITWert = bau.form21_werte1(11)
            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1, "")
            Exit Sub
        End If

        ' Reads entry slot 5, the last of the unit-9 entries. The exit branch that follows uses
        ' 12.
        If was = "ABZWEIG90_EINTRITT" Then
            UNITGruppe = 21
            UNITEinheit = 9
            UNITEinheitNeu = 9
            UNITWert = bau.form21_werte1(5)
            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1, "")
            Exit Sub
        End If

        If was = "ABZWEIG90_AUSTRITT" Then
            UNITGruppe = 21
            UNITEinheit = 9
            UNITEinheitNeu = 9
            UNITWert = bau.form21_werte1(12)
            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1, "")
            Exit Sub
        End If

        ' Uses unit 2 like the zeta branches but fetches a label from UnitBestimmenText instead of
        ' "-". No exit-side pressure-loss key exists, so any such key falls past this last test
        ' and leaves both outputs at "~".
        If was = "DRUCKVERLUST_EINTRITT" Then
            UNITGruppe = 21
            UNITEinheit = 2
            UNITEinheitNeu = 2
            UNITWert = bau.Ergebnis_druckverl_eintritt_p
            If UNITWert = MDEF Then Exit Sub
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1, "")
            Exit Sub
        End If
    End Sub

End Module
