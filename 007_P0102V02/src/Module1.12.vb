Option Strict Off
Option Explicit On

Partial Module Module1

    ''' <summary>
    ''' Fills the left-side weld-end text placeholders in the Word document held in DOCVentil, in
    ''' two independent blocks gated by form2_iausleg(0) and form2_iausleg(1). Both blocks can run
    ''' in one call. Each block writes WORDUtility_Bild, WORDUtility_SWert3 and WORDUtility_SWert4,
    ''' so after the call these hold the values of the last block that ran.
    ''' </summary>
    Public Sub Ausgabe_schweissendenormtextL(ByVal DOCVentil As Object)
        Dim pfad As String
        Dim snorm As String
        ' Runs only when entry 0 of form2_iausleg is -1 (True in VB). Each block clears the
        ' WORDUtility_ values first, so no text or picture name is carried over from an earlier
        ' call.
        If GlobalBufferV2.bau.form2_iausleg(0) = -1 Then
            ' pfad starts as "~" so that "#etext3#" is still replaced when the value is missing.
            ' snorm starts empty, so no unit text is appended in that case.
            pfad = "~"
            snorm = ""
            WORDUtility_Bild = ""
            WORDUtility_SWert3 = ""
            WORDUtility_SWert4 = ""
            ' UNITGruppe, UNITEinheit, UNITEinheitNeu and UNITWert are module-level and are set
            ' here before the unit calls read them. The source unit is fixed at 3. The target unit
            ' is read from AusgabeUnit at the same group index and narrowed with CInt.
            UNITGruppe = 3
            UNITEinheit = 3
            UNITEinheitNeu = CInt(GlobalBufferV2.bau.AusgabeUnit(UNITGruppe))
            UNITWert = GlobalBufferV2.bau.form2_ergzylseL
            ' 3.0E+33 marks a missing value. Then no conversion is done, and the document gets
            ' only the "~" placeholder.
            If UNITWert <> 3.0E+33F Then
                ' pfad and snorm are passed so these calls can fill them. The converted value is
                ' formatted into pfad with Utility_sdecimal, and the unit text for Utility_Sprache
                ' lands in snorm, which is appended below.
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, pfad, 1)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, snorm, "")
            End If
            ' RTrim drops the trailing space when snorm is empty, e.g. "~" & " " & "" gives "~".
            pfad = RTrim(pfad & " " & snorm)
            WORDErsetzen(DOCVentil, pfad, "#etext3#", 0, 8, 0, 0, 0)
            ' The document keeps "~" where a value is missing. The stored copy in
            ' WORDUtility_SWert3 has the "~" stripped.
            UTILITYStringReplace("~", "", pfad)
            WORDUtility_SWert3 = pfad
            ' A fixed norm text with no unit conversion. It contains no "~", so the strip on the
            ' next lines leaves the stored copy equal to what was written.
            pfad = "DIN EN 12516-2"
            WORDErsetzen(DOCVentil, pfad, "#etext4#", 0, 8, 0, 0, 0)
            UTILITYStringReplace("~", "", pfad)
            WORDUtility_SWert4 = pfad
            pfad = ""
            ' Mid returns "" when form2_erganschlusskon has fewer than five characters, so no
            ' branch matches and no icon is chosen. Each branch stores the full path in pfad for
            ' insertion and only the bare file name in WORDUtility_Bild.
            If Mid(GlobalBufferV2.bau.form2_erganschlusskon, 5, 1) = "E" Then
                pfad = Utility_ProgPfadSystemBilder & "NO.BMP"
                WORDUtility_Bild = "NO.BMP"
            ElseIf Mid(GlobalBufferV2.bau.form2_erganschlusskon, 5, 1) = "O" Then
                pfad = Utility_ProgPfadSystemBilder & "OK.BMP"
                WORDUtility_Bild = "OK.BMP"
            ElseIf Mid(GlobalBufferV2.bau.form2_erganschlusskon, 5, 1) = "I" Then
                pfad = Utility_ProgPfadSystemBilder & "INFO.BMP"
                WORDUtility_Bild = "INFO.BMP"
            End If
            ' The icon is added at the document's current selection. It must therefore stay after
            ' this replacement of "&08".
            WORDErsetzen(DOCVentil, "~", "&08", 0, 8, 0, 0, 0)
            If pfad <> "" Then
                ' A nonzero WORDUtility_NurWerte skips the picture but still collects the text
                ' values.
                If WORDUtility_NurWerte = 0 Then
                    ' DOCVentil is an Object, and with Option Strict Off this call is bound at run
                    ' time. LinkToFile:=False with SaveWithDocument:=True embeds the bitmap in the
                    ' document, so it does not depend on the file after saving.
                    DOCVentil.Selection.InlineShapes.AddPicture(FileName:=pfad, LinkToFile:=False, SaveWithDocument:=True)
                End If
            End If
        End If
        ' This block does not depend on the first one. It clears the shared values again, so any
        ' values stored by the first block are lost when this one also runs.
        If GlobalBufferV2.bau.form2_iausleg(1) = -1 Then
            pfad = ""
            WORDUtility_Bild = ""
            WORDUtility_SWert3 = ""
            WORDUtility_SWert4 = ""
            ' The same status character picks the DRUCKDIALOG pair: 3/4, 5/6 or 7/8. With any
            ' other character both placeholders stay unreplaced and the stored values stay empty.
            If Mid(GlobalBufferV2.bau.form2_erganschlusskon, 5, 1) = "E" Then
                pfad = Utility_ProgPfadSystemBilder & "NO.BMP"
                WORDUtility_Bild = "NO.BMP"
                ' The DRUCKDIALOG texts are written as they are, with no "~" placeholder or
                ' stripping. The stored values therefore equal the inserted text.
                WORDErsetzen(DOCVentil, DRUCKDIALOG(3), "#eschweissendenormtext1#", 0, 8, 0, 0, 0)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(4), "#eschweissendenormtext2#", 0, 8, 0, 0, 0)
                WORDUtility_SWert3 = DRUCKDIALOG(3)
                WORDUtility_SWert4 = DRUCKDIALOG(4)
            ElseIf Mid(GlobalBufferV2.bau.form2_erganschlusskon, 5, 1) = "O" Then
                pfad = Utility_ProgPfadSystemBilder & "OK.BMP"
                WORDUtility_Bild = "OK.BMP"
                WORDErsetzen(DOCVentil, DRUCKDIALOG(5), "#eschweissendenormtext1#", 0, 8, 0, 0, 0)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(6), "#eschweissendenormtext2#", 0, 8, 0, 0, 0)
                WORDUtility_SWert3 = DRUCKDIALOG(5)
                WORDUtility_SWert4 = DRUCKDIALOG(6)
            ElseIf Mid(GlobalBufferV2.bau.form2_erganschlusskon, 5, 1) = "I" Then
                pfad = Utility_ProgPfadSystemBilder & "INFO.BMP"
                WORDUtility_Bild = "INFO.BMP"
                WORDErsetzen(DOCVentil, DRUCKDIALOG(7), "#eschweissendenormtext1#", 0, 8, 0, 0, 0)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(8), "#eschweissendenormtext2#", 0, 8, 0, 0, 0)
                WORDUtility_SWert3 = DRUCKDIALOG(7)
                WORDUtility_SWert4 = DRUCKDIALOG(8)
            End If
            ' This is the same pattern as "&08" above: replacing "&13" leaves the selection where
            ' the icon is then inserted. The replacement runs even when no icon was chosen.
            WORDErsetzen(DOCVentil, "~", "&13", 0, 8, 0, 0, 0)
            If pfad <> "" Then
                If WORDUtility_NurWerte = 0 Then
                    DOCVentil.Selection.InlineShapes.AddPicture(FileName:=pfad, LinkToFile:=False, SaveWithDocument:=True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the right-side connection text to "#asnorm#", then the outer and inner diameters to
    ''' "#asnda#" and "#asndi#". Millimetre fields are used for DIN and inch fields for ASTM. The
    ''' texts are kept in WORDUtility_SWert, WORDUtility_SWert1 and WORDUtility_SWert2.
    ''' </summary>
    Public Sub Ausgabe_schweissendenormR(ByVal DOCVentil As Object)
        Dim snorm As String
        snorm = GlobalBufferV2.bau.form2_anschlusstextR
        WORDErsetzen(DOCVentil, snorm, "#asnorm#", 0, 8, 0, 0, 0)
        WORDUtility_SWert = snorm
        ' form2_Norm is compared after trimming. If it is neither DIN nor ASTM, both diameter
        ' placeholders are left untouched and WORDUtility_SWert1/2 keep their previous contents.
        If Trim(GlobalBufferV2.bau.form2_Norm) = "DIN" Then
            ' Example: if form2_daMMR is 3.0E+33, the document gets "~" and WORDUtility_SWert1
            ' becomes "" after the strip. If it is 114.3, both get "114.30 mm".
            snorm = "~"
            ' "###0.00" always gives two decimals, e.g. 114.3 becomes "114.30 mm".
            If GlobalBufferV2.bau.form2_daMMR <> 3.0E+33F Then snorm = Trim(Format(GlobalBufferV2.bau.form2_daMMR, "###0.00")) & " mm"
            WORDErsetzen(DOCVentil, snorm, "#asnda#", 0, 8, 0, 0, 0)
            UTILITYStringReplace("~", "", snorm)
            WORDUtility_SWert1 = snorm
            snorm = "~"
            If GlobalBufferV2.bau.form2_diMMR <> 3.0E+33F Then snorm = Trim(Format(GlobalBufferV2.bau.form2_diMMR, "###0.00")) & " mm"
            WORDErsetzen(DOCVentil, snorm, "#asndi#", 0, 8, 0, 0, 0)
            UTILITYStringReplace("~", "", snorm)
            WORDUtility_SWert2 = snorm
        ElseIf Trim(GlobalBufferV2.bau.form2_Norm) = "ASTM" Then
            snorm = "~"
            ' Example: form2_daINR = 4.5 gives "4.50 in". A value below one, such as 0.75, still
            ' gets its leading zero from the "0" in the format, giving "0.75 in".
            If GlobalBufferV2.bau.form2_daINR <> 3.0E+33F Then snorm = Trim(Format(GlobalBufferV2.bau.form2_daINR, "###0.00")) & " in"
            WORDErsetzen(DOCVentil, snorm, "#asnda#", 0, 8, 0, 0, 0)
            UTILITYStringReplace("~", "", snorm)
            WORDUtility_SWert1 = snorm
            snorm = "~"
            If GlobalBufferV2.bau.form2_diINR <> 3.0E+33F Then snorm = Trim(Format(GlobalBufferV2.bau.form2_diINR, "###0.00")) & " in"
            WORDErsetzen(DOCVentil, snorm, "#asndi#", 0, 8, 0, 0, 0)
            UTILITYStringReplace("~", "", snorm)
            WORDUtility_SWert2 = snorm
        End If
        ' This placeholder always gets "~", whatever the norm.
        WORDErsetzen(DOCVentil, "~", "#afuge1#", 0, 8, 0, 0, 0)
    End Sub

    ''' <summary>
    ''' Mirrors Ausgabe_schweissendenormR but reads the left-side fields (…L) and fills the "#e…"
    ''' placeholders. It follows the same DIN/ASTM choice, the same "~" handling for 3.0E+33, and
    ''' the same rule that an unknown norm leaves the diameter placeholders and WORDUtility_SWert1/2
    ''' untouched.
    ''' </summary>
    Public Sub Ausgabe_schweissendenormL(ByVal DOCVentil As Object)
        Dim snorm As String
        snorm = GlobalBufferV2.bau.form2_anschlusstextL
        WORDErsetzen(DOCVentil, snorm, "#esnorm#", 0, 8, 0, 0, 0)
        WORDUtility_SWert = snorm
        If Trim(GlobalBufferV2.bau.form2_Norm) = "DIN" Then
            snorm = "~"
            If GlobalBufferV2.bau.form2_daMML <> 3.0E+33F Then snorm = Trim(Format(GlobalBufferV2.bau.form2_daMML, "###0.00")) & " mm"
            WORDErsetzen(DOCVentil, snorm, "#esnda#", 0, 8, 0, 0, 0)
            UTILITYStringReplace("~", "", snorm)
            WORDUtility_SWert1 = snorm
            snorm = "~"
            If GlobalBufferV2.bau.form2_diMML <> 3.0E+33F Then snorm = Trim(Format(GlobalBufferV2.bau.form2_diMML, "###0.00")) & " mm"
            WORDErsetzen(DOCVentil, snorm, "#esndi#", 0, 8, 0, 0, 0)
            UTILITYStringReplace("~", "", snorm)
            WORDUtility_SWert2 = snorm
        ElseIf Trim(GlobalBufferV2.bau.form2_Norm) = "ASTM" Then
            snorm = "~"
            If GlobalBufferV2.bau.form2_daINL <> 3.0E+33F Then snorm = Trim(Format(GlobalBufferV2.bau.form2_daINL, "###0.00")) & " in"
            WORDErsetzen(DOCVentil, snorm, "#esnda#", 0, 8, 0, 0, 0)
            UTILITYStringReplace("~", "", snorm)
            WORDUtility_SWert1 = snorm
            snorm = "~"
            If GlobalBufferV2.bau.form2_diINL <> 3.0E+33F Then snorm = Trim(Format(GlobalBufferV2.bau.form2_diINL, "###0.00")) & " in"
            WORDErsetzen(DOCVentil, snorm, "#esndi#", 0, 8, 0, 0, 0)
            UTILITYStringReplace("~", "", snorm)
            WORDUtility_SWert2 = snorm
        End If
        ' Like "#afuge1#" on the right side, this is replaced with "~" regardless of the norm.
        WORDErsetzen(DOCVentil, "~", "#efuge1#", 0, 8, 0, 0, 0)
    End Sub

    ''' <summary>
    ''' Both bodies are empty, so calling either changes neither the document nor any module state.
    ''' </summary>
    Public Sub Ausgabe_nennweitetextR(ByVal DOCVentil As Object)
    End Sub
    Public Sub Ausgabe_nennweitetextL(ByVal DOCVentil As Object)
    End Sub

    ''' <summary>
    ''' Writes the same form2_anschlusstextR text used for "#asnorm#" into "#anennweite#". It also
    ''' overwrites WORDUtility_SWert with that text.
    ''' </summary>
    Public Sub Ausgabe_nennweiteR(ByVal DOCVentil As Object)
        Dim snorm As String
        snorm = GlobalBufferV2.bau.form2_anschlusstextR
        WORDErsetzen(DOCVentil, snorm, "#anennweite#", 0, 8, 0, 0, 0)
        WORDUtility_SWert = snorm
    End Sub


    ''' <summary>
    ''' The left-side counterpart. It uses form2_anschlusstextL for "#enennweite#" and overwrites
    ''' WORDUtility_SWert the same way.
    ''' </summary>
    Public Sub Ausgabe_nennweiteL(ByVal DOCVentil As Object)
        Dim snorm As String
        snorm = GlobalBufferV2.bau.form2_anschlusstextL
        WORDErsetzen(DOCVentil, snorm, "#enennweite#", 0, 8, 0, 0, 0)
        WORDUtility_SWert = snorm
    End Sub

End Module
