' Fills placeholders in a Word document with values taken from the bau object: density, operating
' temperature and pressure, the medium, and the R and L safety-device results. Each numeric
' routine follows the same order. It loads the shared UNIT fields (the group, the source unit, the
' target unit from bau.AusgabeUnit, and the value), then calls UnitUmrechnen, then UnitAufbereiten
' on UNITErgebnis, and last UnitBestimmenText for the unit label. The formatted strings also go
' into shared fields such as WORDUtility_SWert and WORDUtility_Bild, and the next routine
' overwrites them. Option Strict Off lets DOCVentil, typed as Object, be late-bound for the
' Selection.InlineShapes.AddPicture calls.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Module Module1
    '*******************************************************************************
    '* Procedure:  Ausgabe_dichte
    '* Modul:      Drucken
    '*
    '* Beschreibung:
    '*             Ausgeben: Dichte des Behälters
    '*
    '* Parameter:  DOCVentil - Zeiger auf Word-Dokument
    '*******************************************************************************
    Public Sub Ausgabe_dichte(ByVal DOCVentil As Object)
        Dim sergebnis As String
        Dim stext As String

        ' Both strings start as "~", so a skipped value still replaces the #d# and #ud# markers,
        ' with "~" and not an empty string.
        sergebnis = "~" : stext = "~"
        UNITGruppe = 14
        ' Group 14 takes its source unit from the form value form2_uDichte and its target unit
        ' from the output setting for that group.
        UNITEinheit = bau.form2_uDichte
        UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
        UNITWert = bau.form2_Dichte
        ' A value equal to 3.0E+33F skips conversion and formatting and leaves both strings at
        ' their initial "~".
        If UNITWert <> 3.0E+33F Then
            ' UnitUmrechnen is given the value, the target unit, the group and the source unit
            ' together with UNITErgebnis, which UnitAufbereiten then formats into sergebnis using
            ' the decimal setting Utility_sdecimal.
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, sergebnis, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, _
            stext, "")
            UTILITYFestFormat("F06.00", sergebnis)
        End If

        WORDErsetzen(DOCVentil, sergebnis, "#d#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, stext, "#ud#", 0, 8, 0, 0, 0)

        ' The tilde replacement runs only after WORDErsetzen, so the document receives the string
        ' as built, while the shared WORDUtility fields get the replaced copies.
        UTILITYStringReplace("~", "", sergebnis)
        UTILITYStringReplace("~", "", stext)
        WORDUtility_SWert = sergebnis
        WORDUtility_SWert1 = stext

    End Sub


    '*******************************************************************************
    '* Procedure:  Ausgabe_betriebsdaten
    '* Modul:      Drucken
    '*
    '* Beschreibung:
    '*             Ausgeben: Betriebstemperatur, Betriebsdruck
    '*
    '* Parameter:  DOCVentil - Zeiger auf Word-Dokument
    '*******************************************************************************
    Public Sub Ausgabe_betriebsdaten(ByVal DOCVentil As Object)

        '
        ' Temperatur
        '
        Dim sergebnis As String
        Dim stext As String

        ' stext starts empty here, unlike in Ausgabe_dichte, so the unit can be appended directly
        ' to the number.
        sergebnis = "~" : stext = ""
        UNITGruppe = 2
        UNITEinheit = bau.form2_uBetriebstemp
        UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
        UNITWert = bau.form2_Betriebstemp
        If UNITWert <> 3.0E+33F Then
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, sergebnis, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, _
                stext, "")
            UTILITYFestFormat("I05.00", sergebnis)
        End If
        ' Example: "12.50" and "bar" give "12.50 bar". A skipped value gives "~ ", which RTrim
        ' cuts to "~".
        sergebnis = RTrim(sergebnis & " " & stext)
        WORDErsetzen(DOCVentil, sergebnis, "#tb#", 0, 8, 0, 0, 0)

        UTILITYStringReplace("~", "", sergebnis)
        UTILITYStringReplace("~", "", stext)
        WORDUtility_SWert = sergebnis
        ' The unit is already inside sergebnis, so the separate unit slot is cleared.
        WORDUtility_SWert1 = ""
        ' 
        ' Druck
        '
        sergebnis = "~" : stext = ""
        ' Pressure repeats the temperature steps with group 1 and F06.00 formatting and fills the
        ' #pb# marker.
        UNITGruppe = 1
        UNITEinheit = bau.form2_uBetriebsdruck
        UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
        UNITWert = bau.form2_Betriebsdruck
        If UNITWert <> 3.0E+33F Then
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, sergebnis, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, _
                stext, "")
            UTILITYFestFormat("F06.00", sergebnis)
        End If
        sergebnis = RTrim(sergebnis & " " & stext)
        WORDErsetzen(DOCVentil, sergebnis, "#pb#", 0, 8, 0, 0, 0)

        UTILITYStringReplace("~", "", sergebnis)
        UTILITYStringReplace("~", "", stext)
        ' The pressure result goes into SWert2 and SWert3, so the temperature values left in SWert
        ' and SWert1 by the first half survive.
        WORDUtility_SWert2 = sergebnis
        WORDUtility_SWert3 = ""

    End Sub


    '*******************************************************************************
    '* Procedure:  Ausgabe_medium
    '* Modul:      Drucken
    '*
    '* Beschreibung:
    '*             Ausgeben: medium
    '*
    '* Parameter:  DOCVentil - Zeiger auf Word-Dokument
    '*******************************************************************************
    Public Sub Ausgabe_medium(ByVal DOCVentil As Object)
        Dim Smedium As String

        ' form2_imedium values 0 and 1 select DRUCKDIALOG entries 0 and 1 as the medium text for
        ' #medium#.
        If bau.form2_imedium = 0 Then
            Smedium = DRUCKDIALOG(0)          'Luft
        ElseIf bau.form2_imedium = 1 Then
            Smedium = DRUCKDIALOG(1)
        End If

        WORDErsetzen(DOCVentil, Smedium, "#medium#", 0, 8, 0, 0, 0)
        WORDUtility_SWert = Smedium

    End Sub

    '*******************************************************************************
    '* Procedure:  Ausgabe_seerfR
    '* Modul:      Drucken
    '*
    '* Beschreibung:
    '*             Ausgeben: Sicherheitseinrichtung R
    '*
    '* Parameter:  DOCVentil - Zeiger auf Word-Dokument
    '*******************************************************************************
    Public Sub Ausgabe_seerfR(ByVal DOCVentil As Object)
        Dim sergebnis As String
        Dim stext As String

        ' The block runs only when form2_iausleg(0) is -1, the numeric value of True in Visual
        ' Basic.
        If bau.form2_iausleg(0) = -1 Then
            sergebnis = "~" : stext = ""
            ' The source unit is fixed at 3 within group 3 and is not read from bau. The last
            ' argument to UnitAufbereiten is 1 here, where the operating-data routines pass 0.
            UNITGruppe = 3 : UNITEinheit = 3
            UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
            UNITWert = bau.form2_ergzylseR
            If UNITWert <> 3.0E+33F Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, sergebnis, 1)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, _
                                stext, "")
            End If
            ' The shared fields receive the value and the unit separately, before they are joined,
            ' and without the tilde replacement used in the other routines.
            WORDUtility_SWert = sergebnis
            WORDUtility_SWert1 = stext
            sergebnis = RTrim(sergebnis & " " & stext)
            WORDErsetzen(DOCVentil, sergebnis, "#atext1#", 0, 8, 0, 0, 0)

            ' The second marker always receives the same norm reference.
            sergebnis = "DIN EN 12516-2"
            WORDErsetzen(DOCVentil, sergebnis, "#atext2#", 0, 8, 0, 0, 0)
            sergebnis = ""
            WORDUtility_Bild = ""
            ' The second character of form2_erganschlusskon chooses the R-side symbol. For "OE",
            ' "E" selects NO.BMP, while the L routine reads the first character "O" and selects
            ' OK.BMP. Any other character inserts no picture.
            If Mid(bau.form2_erganschlusskon, 2, 1) = "E" Then
                sergebnis = Utility_ProgPfadSystemBilder & "NO.BMP"
                WORDUtility_Bild = "NO.BMP"
            ElseIf Mid(bau.form2_erganschlusskon, 2, 1) = "O" Then
                sergebnis = Utility_ProgPfadSystemBilder & "OK.BMP"
                WORDUtility_Bild = "OK.BMP"
            End If

            ' AddPicture inserts at the current Word selection, so it runs right after the &03
            ' marker has been replaced.
            WORDErsetzen(DOCVentil, "~", "&03", 0, 8, 0, 0, 0)
            If sergebnis <> "" Then
                ' When WORDUtility_NurWerte is not 0, the picture is not inserted, but
                ' WORDUtility_Bild still names it.
                If WORDUtility_NurWerte = 0 Then '--------------------- nicht nur geänderte Werte
                    DOCVentil.Selection.InlineShapes.AddPicture(FileName:=sergebnis, LinkToFile:=False, SaveWithDocument:=True)
                End If
            End If

        End If

        'Anhang=Null überschreiben
        If bau.form2_iausleg(1) = -1 Then
            ' When form2_iausleg(1) is -1, the picture name and both values are cleared, even if
            ' the block above has just set them.
            WORDUtility_Bild = "" : WORDUtility_SWert = "" : WORDUtility_SWert1 = ""
        End If

    End Sub

    '*******************************************************************************
    '* Procedure:  Ausgabe_seerfL
    '* Modul:      Drucken
    '*
    '* Beschreibung:
    '*             Ausgeben: Sicherheitseinrichtung L
    '*
    '* Parameter:  DOCVentil - Zeiger auf Word-Dokument
    '*******************************************************************************
    Public Sub Ausgabe_seerfL(ByVal DOCVentil As Object)
        Dim sergebnis As String
        Dim stext As String

        ' Mirrors Ausgabe_seerfR for the L side. It uses form2_ergzylseL, the #etext1# and
        ' #etext2# markers, the first character of form2_erganschlusskon, and the &02 marker.
        If bau.form2_iausleg(0) = -1 Then
            sergebnis = "~" : stext = ""
            UNITGruppe = 3 : UNITEinheit = 3
            UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
            UNITWert = bau.form2_ergzylseL
            If UNITWert <> 3.0E+33F Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, sergebnis, 1)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, _
                                stext, "")
            End If
            WORDUtility_SWert = sergebnis
            WORDUtility_SWert1 = stext
            sergebnis = RTrim(sergebnis & " " & stext)
            WORDErsetzen(DOCVentil, sergebnis, "#etext1#", 0, 8, 0, 0, 0)

            sergebnis = "DIN EN 12516-2"
            WORDErsetzen(DOCVentil, sergebnis, "#etext2#", 0, 8, 0, 0, 0)

            sergebnis = ""
            WORDUtility_Bild = ""
            If Mid(bau.form2_erganschlusskon, 1, 1) = "E" Then
                sergebnis = Utility_ProgPfadSystemBilder & "NO.BMP"
                WORDUtility_Bild = "NO.BMP"
            ElseIf Mid(bau.form2_erganschlusskon, 1, 1) = "O" Then
                sergebnis = Utility_ProgPfadSystemBilder & "OK.BMP"
                WORDUtility_Bild = "OK.BMP"
            End If

            ' The picture goes wherever the selection is after the &02 replacement.
            WORDErsetzen(DOCVentil, "~", "&02", 0, 8, 0, 0, 0)
            If sergebnis <> "" Then
                If WORDUtility_NurWerte = 0 Then '--------------------- nicht nur geänderte Werte
                    DOCVentil.Selection.InlineShapes.AddPicture(FileName:=sergebnis, LinkToFile:=False, SaveWithDocument:=True)
                End If
            End If

        End If

        'Anhang=Null überschreiben
        If bau.form2_iausleg(1) = -1 Then
            ' As on the R side, form2_iausleg(1) = -1 empties the three shared fields after any
            ' values written above.
            WORDUtility_Bild = "" : WORDUtility_SWert = "" : WORDUtility_SWert1 = ""
        End If

    End Sub


    ''' <summary>
    ''' Writes the R-side weld-end norm text to #atext3# and #atext4# when form2_iausleg(0) is -1,
    ''' and to #aschweissendenormtext1# and #aschweissendenormtext2# when form2_iausleg(1) is -1.
    ''' The symbol comes from the sixth character of form2_erganschlusskon, which here also accepts
    ''' "I" for INFO.BMP. When both flags are -1, a picture can be inserted twice, once at &amp;09
    ''' and once at &amp;14.
    ''' </summary>
    Public Sub Ausgabe_schweissendenormtextR(ByVal DOCVentil As Object)
        Dim sergebnis As String
        Dim stext As String

        ' Sicherheitseinrichtung R................DIN EN 12516-2
        If bau.form2_iausleg(0) = -1 Then

            sergebnis = "~" : stext = ""
            ' These shared fields are reset first, so a skipped or unmatched case leaves them
            ' empty and not holding an earlier routine's result.
            WORDUtility_Bild = ""
            WORDUtility_SWert3 = ""
            WORDUtility_SWert4 = ""
            UNITGruppe = 3 : UNITEinheit = 3
            UNITEinheitNeu = bau.AusgabeUnit(UNITGruppe)
            UNITWert = bau.form2_ergzylseR
            If UNITWert <> 3.0E+33F Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, sergebnis, 1)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, _
                                stext, "")
            End If
            sergebnis = RTrim(sergebnis & " " & stext)
            WORDErsetzen(DOCVentil, sergebnis, "#atext3#", 0, 8, 0, 0, 0)

            ' The document gets the untreated string, and only the stored copy goes through the
            ' tilde replacement.
            UTILITYStringReplace("~", "", sergebnis)
            WORDUtility_SWert3 = sergebnis

            sergebnis = "DIN EN 12516-2"
            WORDErsetzen(DOCVentil, sergebnis, "#atext4#", 0, 8, 0, 0, 0)
            UTILITYStringReplace("~", "", sergebnis)
            WORDUtility_SWert4 = sergebnis

            sergebnis = ""
            ' The sixth character maps "E", "O" and "I" to NO.BMP, OK.BMP and INFO.BMP. Any other
            ' character leaves sergebnis empty, so no picture is added.
            If Mid(bau.form2_erganschlusskon, 6, 1) = "E" Then
                sergebnis = Utility_ProgPfadSystemBilder & "NO.BMP"
                WORDUtility_Bild = "NO.BMP"
            ElseIf Mid(bau.form2_erganschlusskon, 6, 1) = "O" Then
                sergebnis = Utility_ProgPfadSystemBilder & "OK.BMP"
                WORDUtility_Bild = "OK.BMP"
            ElseIf Mid(bau.form2_erganschlusskon, 6, 1) = "I" Then
                sergebnis = Utility_ProgPfadSystemBilder & "INFO.BMP"
                WORDUtility_Bild = "INFO.BMP"
            End If

            ' The picture insertion follows the &09 replacement, so the image lands at the Word
            ' selection from that step.
            WORDErsetzen(DOCVentil, "~", "&09", 0, 8, 0, 0, 0)
            If sergebnis <> "" Then
                If WORDUtility_NurWerte = 0 Then '--------------------- nicht nur geänderte Werte
                    DOCVentil.Selection.InlineShapes.AddPicture(FileName:=sergebnis, LinkToFile:=False, SaveWithDocument:=True)
                End If
            End If
        End If

        'Anhang=Null überschreiben

        If bau.form2_iausleg(1) = -1 Then
                ' This block runs on its own flag, whatever form2_iausleg(0) is, and first clears
                ' the picture name and both stored texts.
                sergebnis = "" : WORDUtility_Bild = "" : WORDUtility_SWert3 = "" : WORDUtility_SWert4 = ""
            If Mid(bau.form2_erganschlusskon, 6, 1) = "E" Then
                sergebnis = Utility_ProgPfadSystemBilder & "NO.BMP"
                WORDUtility_Bild = "NO.BMP"
                ' Each symbol pairs with two DRUCKDIALOG texts: "E" uses entries 3 and 4, "O" uses
                ' 5 and 6, and "I" uses 7 and 8. The same texts are stored in SWert3 and SWert4.
                WORDErsetzen(DOCVentil, DRUCKDIALOG(3), "#aschweissendenormtext1#", 0, 8, 0, 0, 0)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(4), "#aschweissendenormtext2#", 0, 8, 0, 0, 0)
                WORDUtility_SWert3 = DRUCKDIALOG(3)
                WORDUtility_SWert4 = DRUCKDIALOG(4)
            ElseIf Mid(bau.form2_erganschlusskon, 6, 1) = "O" Then
                sergebnis = Utility_ProgPfadSystemBilder & "OK.BMP"
                WORDUtility_Bild = "OK.BMP"
                WORDErsetzen(DOCVentil, DRUCKDIALOG(5), "#aschweissendenormtext1#", 0, 8, 0, 0, 0)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(6), "#aschweissendenormtext2#", 0, 8, 0, 0, 0)
                WORDUtility_SWert3 = DRUCKDIALOG(5)
                WORDUtility_SWert4 = DRUCKDIALOG(6)
            ElseIf Mid(bau.form2_erganschlusskon, 6, 1) = "I" Then
                sergebnis = Utility_ProgPfadSystemBilder & "INFO.BMP"
                WORDUtility_Bild = "INFO.BMP"
                WORDErsetzen(DOCVentil, DRUCKDIALOG(7), "#aschweissendenormtext1#", 0, 8, 0, 0, 0)
                WORDErsetzen(DOCVentil, DRUCKDIALOG(8), "#aschweissendenormtext2#", 0, 8, 0, 0, 0)
                WORDUtility_SWert3 = DRUCKDIALOG(7)
                WORDUtility_SWert4 = DRUCKDIALOG(8)
            End If
            ' The &14 marker is replaced regardless of the character, but a picture follows only
            ' when one of the three symbols matched and NurWerte is 0.
            WORDErsetzen(DOCVentil, "~", "&14", 0, 8, 0, 0, 0)
            If sergebnis <> "" Then
                If WORDUtility_NurWerte = 0 Then '--------------------- nicht nur geänderte Werte
                    DOCVentil.Selection.InlineShapes.AddPicture(FileName:=sergebnis, LinkToFile:=False, SaveWithDocument:=True)
                End If
            End If
        End If

    End Sub

End Module
