' Turns calculation results held in bau into report strings: each Aufbereiten_ routine takes a
' selector was and returns a value text in SWert and a unit or label text in SWert1. Both outputs
' are preset to "~", so a caller gets "~" when the selector is unknown, the result equals MDEF or
' a precondition fails. The routines share the module-level UNIT variables as scratch. A group and
' source unit are set, and the target unit comes from bau.AusgabeUnit for that group.
' UnitUmrechnen then converts UNITWert into UNITErgebnis, UnitAufbereiten formats it with
' Utility_sdecimal into SWert, and UnitBestimmenText writes the unit name for Utility_Sprache into
' SWert1. Because every call overwrites that scratch state, callers should read only the ByRef
' outputs.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.FileIO


Partial Module Module1
    ''' <summary>
    ''' Selector EINTRITT or AUSTRITT formats a group 10 result stored in source unit 1, and
    ''' AUSTRITT_TEMP formats bau.Ergebnis_ta in group 2. Each is converted to the output unit
    ''' chosen by bau.AusgabeUnit, and any other selector leaves both outputs at "~".
    ''' </summary>
    Public Sub Aufbereiten_RKraft(ByVal was As String, ByRef SWert As String, ByRef SWert1 As String)
        ' Records which routine is running, so the error position names this formatter.
        Utility_ErrPos = "01:Aufbereiten_RKraft"

        ' Upper-casing and trimming lets " austritt " match "AUSTRITT". was must not be Nothing,
        ' since calling ToUpper on Nothing throws.
        was = Trim(was.ToUpper)         'wichtig!
        ' "~" is the no-result marker every exit path falls back to.
        SWert = "~"
        SWert1 = "~"


        If was = "EINTRITT" Then
            UNITGruppe = 10
            UNITEinheit = 1
            ' The target unit is read per group, so each group follows its own configured output
            ' unit.
            UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
            UNITWert = bau.Ergebnis_reaktionsk_eintritt
            ' MDEF marks a result that was not calculated; SWert and SWert1 then stay "~" rather
            ' than showing a converted placeholder.
            If Not UNITWert = MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
                ' Fills SWert1 with the name of the same unit the number was converted into, so
                ' the value and label always agree.
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1, "")
            End If
            Exit Sub
        End If

        If was = "AUSTRITT" Then
            UNITGruppe = 10
            UNITEinheit = 1
            UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
            UNITWert = bau.Ergebnis_reaktionsk_austritt
            If Not UNITWert = MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1, "")
            End If
            Exit Sub
        End If


        If was = "AUSTRITT_TEMP" Then
            UNITGruppe = 2
            UNITEinheit = 1
            UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
            UNITWert = bau.Ergebnis_ta
            If Not UNITWert = MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1, "")
            End If
            Exit Sub
        End If

        Exit Sub

    End Sub


    ''' <summary>
    ''' Same pattern as Aufbereiten_RKraft, for group 1 results stored in source unit 1. It handles
    ''' only EINTRITT and AUSTRITT; other selectors return "~" in both outputs.
    ''' </summary>
    Public Sub Aufbereiten_UDruck(ByVal was As String, ByRef SWert As String, ByRef SWert1 As String)
        Utility_ErrPos = "01:Aufbereiten_UDruck"
        was = Trim(was.ToUpper)         'wichtig!
        SWert = "~"
        SWert1 = "~"

        If was = "EINTRITT" Then
            UNITGruppe = 1
            UNITEinheit = 1
            UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
            UNITWert = bau.Ergebnis_ueberdruck_eintritt
            If Not UNITWert = MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1, "")
            End If


            Exit Sub
        End If

        If was = "AUSTRITT" Then
            UNITGruppe = 1
            UNITEinheit = 1
            UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
            UNITWert = bau.Ergebnis_ueberdruck_austritt
            If Not UNITWert = MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1, "")
            End If

            Exit Sub
        End If

    End Sub


    ''' <summary>
    ''' The selector plays no part in choosing the output here; the result depends only on bau
    ''' settings. Output is produced only when form2_iregelwerk is 3 or 8 and
    ''' form2_Ueberkritisch_Dampf_ASME is not 1. It uses fixed unit labels instead of the conversion
    ''' routines.
    ''' </summary>
    Private Sub Aufbereiten_TSchild(ByVal was As String, ByRef SWert As String, ByRef SWert1 As String)

        Dim s2, s4, s As String
        Dim IVergleich As Integer
        s2 = ""
        s4 = ""
        s = ""
        Utility_ErrPos = "01:Aufbereiten_TSchild"
        was = Trim(was.ToUpper)         'wichtig!
        SWert = "~"
        SWert1 = "~"

        IVergleich = 0
        ' IVergleich acts as a flag: -1 means one of the two supported settings is active, and 0
        ' leaves both outputs at "~".
        If bau.form2_iregelwerk = 3 Then IVergleich = -1
        If bau.form2_iregelwerk = 8 Then IVergleich = -1
        If IVergleich = 0 Then Exit Sub
        If bau.form2_Ueberkritisch_Dampf_ASME = 1 Then
            SWert = "~"
            SWert1 = "~"
            Exit Sub
        End If


        ' The number inserted into the label depends on the setting: form2_iregelwerk 3 puts "10"
        ' into the template and 8 puts "3".
        If bau.form2_iregelwerk = 3 Then s2 = Format(10, "###")
        If bau.form2_iregelwerk = 8 Then s2 = Format(3, "###")
        s4 = "  " & DRUCKDIALOG(61)
        ' Replaces "#" in the DRUCKDIALOG(61) text with s2, building the suffix that follows the
        ' unit label in SWert1.
        UTILITYStringReplace("#", s2, s4)


        If bau.form2_imedium = 1 Then
            UNITWert = bau.Ergebnis_rechn_massenstrom_norm
            If Not UNITWert = MDEF Then
                ' Whole numbers are the default, with more decimals for small values. For example,
                ' 7.456 becomes "7.46" and 42.37 becomes "42.4". 250.6 rounds to "251", and
                ' exactly 10 fails both tests and keeps the whole-number format "10".
                UNITra = Format(UNITWert, "##########")
                If UNITWert > 0.0# And UNITWert < 10 Then UNITra = Format(UNITWert, "#.00")
                If UNITWert > 10 And UNITWert < 100 Then UNITra = Format(UNITWert, "##.0")
                SWert = UNITra
                s = "SCFM"
                ' The label is built from the fixed unit, the setting suffix and DRUCKDIALOG(18)
                ' in parentheses. Only media 1 to 3 carry that parenthesised part.
                SWert1 = s & s4 & " " & "(" & DRUCKDIALOG(18) & ")"
            End If


        ElseIf bau.form2_imedium = 2 Then
            UNITWert = bau.Ergebnis_rechn_massenstrom_norm
            If Not UNITWert = MDEF Then
                UNITra = Format(UNITWert, "##########")
                If UNITWert > 0.0# And UNITWert < 10 Then UNITra = Format(UNITWert, "#.00")
                If UNITWert > 10 And UNITWert < 100 Then UNITra = Format(UNITWert, "##.0")
                SWert = UNITra
                s = "lbs/h"
                SWert1 = s & s4 & " " & "(" & DRUCKDIALOG(18) & ")"
            End If


        ElseIf bau.form2_imedium = 3 Then
            UNITWert = bau.Ergebnis_rechn_massenstrom_norm
            If Not UNITWert = MDEF Then
                UNITra = Format(UNITWert, "##########")
                If UNITWert > 0.0# And UNITWert < 10 Then UNITra = Format(UNITWert, "#.00")
                If UNITWert > 10 And UNITWert < 100 Then UNITra = Format(UNITWert, "##.0")
                SWert = UNITra
                s = "lbs/h"
                SWert1 = s & s4 & " " & "(" & DRUCKDIALOG(18) & ")"

                ' Medium 3 also checks the value of form2_pansprech after converting it from its
                ' entered unit to unit 1 of group 1. This reuses the shared UNIT variables, so
                ' UNITWert no longer holds the flow value afterwards.
                UNITGruppe = 1
                UNITEinheit = bau.form2_u_pansprech
                UNITEinheitNeu = 1
                UNITWert = bau.form2_pansprech
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                ' Above 221 in that unit, the number is replaced by "***" while SWert1 keeps its
                ' label.
                If (UNITErgebnis > 221) Then SWert = "***"
            End If


        ElseIf bau.form2_imedium = 4 Or bau.form2_imedium = 5 Or bau.form2_imedium = 6 Then
            ' Media 4, 5 and 6 use the volume flow result instead of the mass flow one, formatted
            ' by the same three rules.
            UNITWert = bau.Ergebnis_rechn_volumenstrom_norm
            If Not UNITWert = MDEF Then
                UNITra = Format(UNITWert, "##########")
                If UNITWert > 0.0# And UNITWert < 10 Then UNITra = Format(UNITWert, "#.00")
                If UNITWert > 10 And UNITWert < 100 Then UNITra = Format(UNITWert, "##.0")
                SWert = UNITra
                s = "US G/min"
                SWert1 = s & s4
            End If


        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Formats a set of group 21 results that are kept in unit 9 on both sides. SIEDEDRUCK instead
    ''' builds a sentence from a pressure value, and any other selector returns "~" in both outputs.
    ''' </summary>
    Private Sub Aufbereiten_Schall(ByVal was As String, ByRef SWert As String, ByRef SWert1 As String)
        Dim st1, st2 As String

        Utility_ErrPos = "01:Aufbereiten_Schall"

        was = Trim(was.ToUpper)         'wichtig!
        SWert = "~"
        SWert1 = "~"
        '_____________________________________
        If was = "SIEDEDRUCK" Then
            ' SIEDEDRUCK yields output only for media 4 and 5; otherwise both outputs stay "~".
            If bau.form2_imedium = 4 Or bau.form2_imedium = 5 Then
                UNITGruppe = 1
                ' The source unit is the one entered with the value rather than a fixed unit, so
                ' conversion to the group 1 output unit handles any entered unit.
                UNITEinheit = bau.form2_u_dampfueberdruck
                UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
                UNITWert = bau.form2_dampfueberdruck
                If Not UNITWert = MDEF Then
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
                    UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, SWert1, "")

                    st1 = DRUCKDIALOG(64)
                    ' The number and unit are joined, e.g. "2.5" and "bar" become "2.5 bar". That
                    ' text is put into the DRUCKDIALOG(64) template at "#", and the result becomes
                    ' SWert. SWert1 still holds the unit name.
                    st2 = (SWert & " " & SWert1)
                    UTILITYStringReplace("#", st2, st1)
                    SWert = st1
                End If
            End If
        '_____________________________________
        ElseIf was = "LWAA" Then
            ' Source and target unit are both 9, but the value still goes through UnitUmrechnen so
            ' UNITErgebnis is filled for UnitAufbereiten. Only SWert is set, and SWert1 stays "~".
            UNITGruppe = 21
            UNITEinheit = 9
            UNITEinheitNeu = 9
            UNITWert = bau.Ergebnis_lwaa
            If Not UNITWert = MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            End If

        ElseIf was = "LWAA500" Then
            UNITGruppe = 21
            UNITEinheit = 9
            UNITEinheitNeu = 9
            UNITWert = bau.Ergebnis_lwaa500
            If Not UNITWert = MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            End If


        ElseIf was = "LWAA1000" Then
            UNITGruppe = 21
            UNITEinheit = 9
            UNITEinheitNeu = 9
            UNITWert = bau.Ergebnis_lwaa1000
            If Not UNITWert = MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            End If

        ElseIf was = "LWAA2000" Then
            UNITGruppe = 21
            UNITEinheit = 9
            UNITEinheitNeu = 9
            UNITWert = bau.Ergebnis_lwaa2000
            If Not UNITWert = MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            End If

        ElseIf was = "LWAA4000" Then
            UNITGruppe = 21
            UNITEinheit = 9
            UNITEinheitNeu = 9
            UNITWert = bau.Ergebnis_lwaa4000
            If Not UNITWert = MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            End If


        ElseIf was = "LWAA8000" Then
            UNITGruppe = 21
            UNITEinheit = 9
            UNITEinheitNeu = 9
            UNITWert = bau.Ergebnis_lwaa8000
            If Not UNITWert = MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            End If

        '_____________________________________
        ElseIf was = "LPAA" Then
            UNITGruppe = 21
            UNITEinheit = 9
            UNITEinheitNeu = 9
            UNITWert = bau.Ergebnis_lpaa
            If Not UNITWert = MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            End If

        ElseIf was = "LP30" Then
            UNITGruppe = 21
            UNITEinheit = 9
            UNITEinheitNeu = 9
            UNITWert = bau.Ergebnis_lp30
            If Not UNITWert = MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            End If
            ' LP30 fills both outputs: SWert from Ergebnis_lp30 and SWert1 from Ergebnis_lp30At.
            ' Each is checked against MDEF separately, so either may stay "~" on its own.
            UNITWert = bau.Ergebnis_lp30At
            If Not UNITWert = MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert1, 0)
            End If
        ElseIf was = "LP1" Then
            UNITGruppe = 21
            UNITEinheit = 9
            UNITEinheitNeu = 9
            UNITWert = bau.Ergebnis_lp1
            If Not UNITWert = MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            End If
            ' Same pairing as LP30: SWert comes from Ergebnis_lp1 and SWert1 from Ergebnis_lp1At.
            UNITWert = bau.Ergebnis_lp1At
            If Not UNITWert = MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert1, 0)
            End If
        '_____________________________________
        ElseIf was = "PWL" Then
            ' PWL and PSLR follow the single-value pattern, so SWert1 stays "~".
            UNITGruppe = 21
            UNITEinheit = 9
            UNITEinheitNeu = 9
            UNITWert = bau.Ergebnis_pwl
            If Not UNITWert = MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            End If
        ElseIf was = "PSLR" Then
            UNITGruppe = 21
            UNITEinheit = 9
            UNITEinheitNeu = 9
            UNITWert = bau.Ergebnis_pslr
            If Not UNITWert = MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, SWert, 0)
            End If

        End If

        Exit Sub

    End Sub

End Module
