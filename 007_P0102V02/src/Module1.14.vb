' Fills placeholders in a Word automation object with values read from the shared bau object, the
' DRUCKDIALOG text table and the unit conversion helpers. The R routines write the "#a…"
' placeholders and the L routines the "#e…" placeholders. Each routine writes text through
' WORDErsetzen and also leaves the chosen values in the module-wide WORDUtility_ fields. The note
' routines may insert a bitmap at the object's current Selection, so the caller must position that
' selection before calling them, and must set WORDUtility_NurWerte to a nonzero value to keep only
' the values without inserting a picture.
Imports DatenLibrary

Partial Public Module Module1

    ''' <summary>
    ''' Uses the fourth character of bau.form2_erganschlusskon to choose a picture and a pair of
    ''' DRUCKDIALOG texts. For example, "XXOE" has "E" in position 4, so it gives NO.BMP with
    ''' DRUCKDIALOG(3) and DRUCKDIALOG(4).
    ''' </summary>
    Public Sub Ausgabe_flanschtextR(ByVal DOCVentil As Object)

        Dim Bildname As String

        ' Runs only when flag 0 is -1 (True). The block for flag 1 below is identical, so when
        ' both flags are -1 the replacements repeat and, when pictures are enabled, a second
        ' picture is inserted.
        If bau.form2_iausleg(0) = -1 Then
            Bildname = ""
            WORDUtility_Bild = ""
            WORDUtility_SWert2 = ""
            WORDUtility_SWert3 = ""
            If Mid$(bau.form2_erganschlusskon, 4, 1) = "E" Then
                Bildname = Utility_ProgPfadSystemBilder & "NO.BMP"
                WORDUtility_Bild = "NO.BMP"
                WORDUtility_SWert2 = DRUCKDIALOG(3)
                WORDUtility_SWert3 = DRUCKDIALOG(4)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(3), "#aflanschtext1#", 0, 8, 0, 0, 0)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(4), "#aflanschtext2#", 0, 8, 0, 0, 0)
            ElseIf Mid$(bau.form2_erganschlusskon, 4, 1) = "O" Then
                Bildname = Utility_ProgPfadSystemBilder & "OK.BMP"
                WORDUtility_Bild = "OK.BMP"
                WORDUtility_SWert2 = DRUCKDIALOG(5)
                WORDUtility_SWert3 = DRUCKDIALOG(6)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(5), "#aflanschtext1#", 0, 8, 0, 0, 0)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(6), "#aflanschtext2#", 0, 8, 0, 0, 0)
            ElseIf Mid$(bau.form2_erganschlusskon, 4, 1) = "I" Then
                Bildname = Utility_ProgPfadSystemBilder & "INFO.BMP"
                WORDUtility_Bild = "INFO.BMP"
                WORDUtility_SWert2 = DRUCKDIALOG(7)
                WORDUtility_SWert3 = DRUCKDIALOG(8)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(7), "#aflanschtext1#", 0, 8, 0, 0, 0)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(8), "#aflanschtext2#", 0, 8, 0, 0, 0)
            End If
            ' "&05" is replaced with "~" whether or not a branch matched.
            WORDErsetzen(DOCVentil, "~", "&05", 0, 8, 0, 0, 0)

            ' Bildname is empty when no branch matched, so no picture is added. A nonzero
            ' WORDUtility_NurWerte keeps the values but suppresses the picture.
            If Bildname <> "" Then
                If WORDUtility_NurWerte = 0 Then
                    DOCVentil.Selection.InlineShapes.AddPicture(FileName:=Bildname, LinkToFile:=False, SaveWithDocument:=True)
                End If
            End If

        End If

        ' Same selection and output as above, but gated by flag 1.
        If bau.form2_iausleg(1) = -1 Then
            Bildname = ""
            WORDUtility_Bild = ""
            WORDUtility_SWert2 = ""
            WORDUtility_SWert3 = ""

            If Mid$(bau.form2_erganschlusskon, 4, 1) = "E" Then
                Bildname = Utility_ProgPfadSystemBilder & "NO.BMP"
                WORDUtility_Bild = "NO.BMP"
                WORDUtility_SWert2 = DRUCKDIALOG(3)
                WORDUtility_SWert3 = DRUCKDIALOG(4)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(3), "#aflanschtext1#", 0, 8, 0, 0, 0)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(4), "#aflanschtext2#", 0, 8, 0, 0, 0)
            ElseIf Mid$(bau.form2_erganschlusskon, 4, 1) = "O" Then
                Bildname = Utility_ProgPfadSystemBilder & "OK.BMP"
                WORDUtility_Bild = "OK.BMP"
                WORDUtility_SWert2 = DRUCKDIALOG(5)
                WORDUtility_SWert3 = DRUCKDIALOG(6)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(5), "#aflanschtext1#", 0, 8, 0, 0, 0)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(6), "#aflanschtext2#", 0, 8, 0, 0, 0)
            ElseIf Mid$(bau.form2_erganschlusskon, 4, 1) = "I" Then
                Bildname = Utility_ProgPfadSystemBilder & "INFO.BMP"
                WORDUtility_Bild = "INFO.BMP"
                WORDUtility_SWert2 = DRUCKDIALOG(7)
                WORDUtility_SWert3 = DRUCKDIALOG(8)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(7), "#aflanschtext1#", 0, 8, 0, 0, 0)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(8), "#aflanschtext2#", 0, 8, 0, 0, 0)
            End If
            WORDErsetzen(DOCVentil, "~", "&05", 0, 8, 0, 0, 0)

            If Bildname <> "" Then
                If WORDUtility_NurWerte = 0 Then
                    DOCVentil.Selection.InlineShapes.AddPicture(FileName:=Bildname, LinkToFile:=False, SaveWithDocument:=True)
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Mirrors Ausgabe_flanschtextR, but reads the third character of form2_erganschlusskon and
    ''' writes "#eflanschtext1#", "#eflanschtext2#" and "&amp;04". With "XXOE", position 3 is "O",
    ''' which gives OK.BMP with DRUCKDIALOG(5) and DRUCKDIALOG(6).
    ''' </summary>
    Public Sub Ausgabe_flanschtextL(ByVal DOCVentil As Object)

        Dim Bildname As String

        If bau.form2_iausleg(0) = -1 Then
            Bildname = ""
            WORDUtility_Bild = ""
            WORDUtility_SWert2 = ""
            WORDUtility_SWert3 = ""
            ' Mid$(…, 3, 1) returns "" for strings shorter than three characters, so no picture or
            ' texts are chosen.
            If Mid$(bau.form2_erganschlusskon, 3, 1) = "E" Then
                Bildname = Utility_ProgPfadSystemBilder & "NO.BMP"
                WORDUtility_Bild = "NO.BMP"
                WORDUtility_SWert2 = DRUCKDIALOG(3)
                WORDUtility_SWert3 = DRUCKDIALOG(4)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(3), "#eflanschtext1#", 0, 8, 0, 0, 0)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(4), "#eflanschtext2#", 0, 8, 0, 0, 0)
            ElseIf Mid$(bau.form2_erganschlusskon, 3, 1) = "O" Then
                Bildname = Utility_ProgPfadSystemBilder & "OK.BMP"
                WORDUtility_Bild = "OK.BMP"
                WORDUtility_SWert2 = DRUCKDIALOG(5)
                WORDUtility_SWert3 = DRUCKDIALOG(6)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(5), "#eflanschtext1#", 0, 8, 0, 0, 0)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(6), "#eflanschtext2#", 0, 8, 0, 0, 0)
            ElseIf Mid$(bau.form2_erganschlusskon, 3, 1) = "I" Then
                Bildname = Utility_ProgPfadSystemBilder & "INFO.BMP"
                WORDUtility_Bild = "INFO.BMP"
                WORDUtility_SWert2 = DRUCKDIALOG(7)
                WORDUtility_SWert3 = DRUCKDIALOG(8)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(7), "#eflanschtext1#", 0, 8, 0, 0, 0)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(8), "#eflanschtext2#", 0, 8, 0, 0, 0)
            End If
            ' "&04" here corresponds to "&05" in the R routine.
            WORDErsetzen(DOCVentil, "~", "&04", 0, 8, 0, 0, 0)
            If Bildname <> "" Then
                If WORDUtility_NurWerte = 0 Then
                    DOCVentil.Selection.InlineShapes.AddPicture(FileName:=Bildname, LinkToFile:=False, SaveWithDocument:=True)
                End If
            End If
        End If

        ' Flag 1 repeats the whole block, so the picture can be inserted twice when both flags are
        ' -1.
        If bau.form2_iausleg(1) = -1 Then
            Bildname = ""
            WORDUtility_Bild = ""
            WORDUtility_SWert2 = ""
            WORDUtility_SWert3 = ""

            If Mid$(bau.form2_erganschlusskon, 3, 1) = "E" Then
                Bildname = Utility_ProgPfadSystemBilder & "NO.BMP"
                WORDUtility_Bild = "NO.BMP"
                WORDUtility_SWert2 = DRUCKDIALOG(3)
                WORDUtility_SWert3 = DRUCKDIALOG(4)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(3), "#eflanschtext1#", 0, 8, 0, 0, 0)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(4), "#eflanschtext2#", 0, 8, 0, 0, 0)
            ElseIf Mid$(bau.form2_erganschlusskon, 3, 1) = "O" Then
                Bildname = Utility_ProgPfadSystemBilder & "OK.BMP"
                WORDUtility_Bild = "OK.BMP"
                WORDUtility_SWert2 = DRUCKDIALOG(5)
                WORDUtility_SWert3 = DRUCKDIALOG(6)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(5), "#eflanschtext1#", 0, 8, 0, 0, 0)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(6), "#eflanschtext2#", 0, 8, 0, 0, 0)
            ElseIf Mid$(bau.form2_erganschlusskon, 3, 1) = "I" Then
                Bildname = Utility_ProgPfadSystemBilder & "INFO.BMP"
                WORDUtility_Bild = "INFO.BMP"
                WORDUtility_SWert2 = DRUCKDIALOG(7)
                WORDUtility_SWert3 = DRUCKDIALOG(8)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(7), "#eflanschtext1#", 0, 8, 0, 0, 0)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(8), "#eflanschtext2#", 0, 8, 0, 0, 0)
            End If
            WORDErsetzen(DOCVentil, "~", "&04", 0, 8, 0, 0, 0)

            If Bildname <> "" Then
                If WORDUtility_NurWerte = 0 Then
                    DOCVentil.Selection.InlineShapes.AddPicture(FileName:=Bildname, LinkToFile:=False, SaveWithDocument:=True)
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Copies the R connection text into "#aflansch#", writes "~" into "#aarbeitsleiste#", and
    ''' keeps the text in WORDUtility_SWert.
    ''' </summary>
    Public Sub Ausgabe_flanschR(ByVal DOCVentil As Object)

        Dim WErgebnis As String
        WErgebnis = bau.form2_anschlusstextR
        WORDErsetzen(DOCVentil, WErgebnis, "#aflansch#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, "~", "#aarbeitsleiste#", 0, 8, 0, 0, 0)
        WORDUtility_SWert = WErgebnis
    End Sub
    ''' <summary>
    ''' Mirrors Ausgabe_flanschR, using form2_anschlusstextL and the "#e…" placeholders.
    ''' </summary>
    Public Sub Ausgabe_flanschL(ByVal DOCVentil As Object)

        Dim WErgebnis As String
        WErgebnis = bau.form2_anschlusstextL
        WORDErsetzen(DOCVentil, WErgebnis, "#eflansch#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, "~", "#earbeitsleiste#", 0, 8, 0, 0, 0)
        WORDUtility_SWert = WErgebnis
    End Sub
    ''' <summary>
    ''' Converts a value of unit group 3 from its stored unit into bau.AusgabeUnit(3), formats it,
    ''' and writes the number to "#ase#" and the unit text to "#ause#".
    ''' </summary>
    Public Sub Ausgabe_seR(ByVal DOCVentil As Object)

        Dim WErgebnis As String
        Dim WEinheit As String

        ' "~" stays as the output for both the number and the unit when conversion is skipped
        ' below.
        WErgebnis = "~"
        WEinheit = "~"
        ' UNITGruppe, UNITEinheit, UNITEinheitNeu and UNITWert are module-wide fields and must all
        ' be set before UnitUmrechnen reads them. Calling other unit routines in between would
        ' overwrite them.
        UNITGruppe = 3
        UNITEinheit = bau.form2_uAWandst
        UNITEinheitNeu = CInt(bau.AusgabeUnit(UNITGruppe))
        UNITWert = bau.form2_AWandst
        ' When bau.form2_ianschlussR(6) is -1, the value comes from form2_EWandst instead.
        ' UNITEinheit is then taken from form2_uEWandst.
        If bau.form2_ianschlussR(6) = -1 Then
            UNITWert = bau.form2_EWandst
            UNITEinheit = bau.form2_uEWandst
        End If

        ' A value equal to 3.0E+33F skips conversion and the unit lookup. Both placeholders then
        ' receive "~".
        If UNITWert <> 3.0E+33F Then
            ' UnitUmrechnen converts into UNITErgebnis, and UnitAufbereiten turns that into text
            ' in WErgebnis using the decimal setting Utility_sdecimal.
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, WErgebnis, 1)

            'Einheit bestimmen
            Call UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, WEinheit, "")
        End If

        ' The fixed format is applied in every case, including when WErgebnis is still "~".
        Call UTILITYFestFormat("F06.00", WErgebnis)

        WORDErsetzen(DOCVentil, WErgebnis, "#ase#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, WEinheit, "#ause#", 0, 8, 0, 0, 0)
        ' Stores the written number and unit in WORDUtility_SWert and WORDUtility_SWert1.
        WORDUtility_SWert = WErgebnis
        WORDUtility_SWert1 = WEinheit
    End Sub
    ''' <summary>
    ''' Works like Ausgabe_seR, but always uses form2_EWandst with form2_uEWandst and has no switch
    ''' to other fields. It writes "#ese#" and "#euse#".
    ''' </summary>
    Public Sub Ausgabe_seL(ByVal DOCVentil As Object)

        Dim WErgebnis As String
        Dim WEinheit As String

        WErgebnis = "~"
        WEinheit = "~"
        UNITGruppe = 3
        UNITEinheit = bau.form2_uEWandst
        UNITEinheitNeu = CInt(bau.AusgabeUnit(UNITGruppe))
        UNITWert = bau.form2_EWandst

        ' The same 3.0E+33F check applies: on a match, "~" is written for both the number and the
        ' unit.
        If UNITWert <> 3.0E+33F Then
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, WErgebnis, 1)

            'Einheit bestimmen
            Call UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, WEinheit, "")
        End If

        Call UTILITYFestFormat("F06.00", WErgebnis)

        ' Writes the formatted number and unit text, and records them in the shared fields.
        WORDErsetzen(DOCVentil, WErgebnis, "#ese#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, WEinheit, "#euse#", 0, 8, 0, 0, 0)
        WORDUtility_SWert = WErgebnis
        WORDUtility_SWert1 = WEinheit
    End Sub

End Module
