' Fills text markers in the document passed as DOCVentil with formatted values from
' GlobalBufferV2.bau: inner and outer diameters, pressures, temperature, pressure ratings, a table
' name, specification text and a material number. Each numeric routine follows the same chain. It
' loads the shared Einheiten.UNIT fields (group, source unit, target unit taken from AusgabeUnit,
' and the value). It then converts with UnitUmrechnen, formats with UnitAufbereiten and gets the
' unit label from UnitBestimmenText, and writes value and label into their markers through
' WORDErsetzen. Because those UNIT fields are module-wide state, each routine sets every one of
' them before converting rather than relying on what an earlier call left behind. Most routines
' also leave their texts in WORDUtility_SWert and WORDUtility_SWert1, so a caller can read the
' last output after the call. The form2_iausleg(0) and form2_iausleg(1) flags choose between
' converting design values and printing ratings by form2_Norm.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Partial Module Module1
    ''' <summary>
    ''' Writes the inner diameter and its unit label into the #adi# and #audi# markers.
    ''' </summary>
    Public Sub Ausgabe_diR(ByVal DOCVentil As Object)
        Dim stest As String
        Dim stest1 As String

        ' Both texts start as "~", so a value equal to 3.0E+33F skips the conversion and the
        ' markers still receive "~".
        stest = "~"
        stest1 = "~"

        Einheiten.UNITGruppe = 3 ' dimension überprüfen
        Einheiten.UNITEinheit = GlobalBufferV2.bau.form2_uAInnenD

        Einheiten.UNITEinheitNeu = CInt(GlobalBufferV2.bau.AusgabeUnit(Einheiten.UNITGruppe))
        Einheiten.UNITWert = GlobalBufferV2.bau.form2_AInnenD ' von Baugruppe nach Var2

        ' When form2_ianschlussR(6) is -1, the E-side inner diameter replaces the A-side value,
        ' while UNITEinheit keeps the unit read above.
        If GlobalBufferV2.bau.form2_ianschlussR(6) = -1 Then
            Einheiten.UNITWert = GlobalBufferV2.bau.form2_EInnenD
        End If

        ' UnitUmrechnen has to run before UnitAufbereiten, because the formatter reads the
        ' converted number from UNITErgebnis.
        If Einheiten.UNITWert <> 3.0E+33F Then
            Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility.Utility_sdecimal, stest, 0)
            Einheiten.UnitBestimmenText(Utility.Utility_Sprache, Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, stest1, "")
        End If

        ' The fixed format is applied even when stest is still "~".
        Utility.UTILITYFestFormat("F06.00", stest)

        ' The value marker and the unit marker are replaced separately, so a template can place
        ' the unit apart from the number.
        WordUtility.WORDErsetzen(DOCVentil, stest, "#adi#", 0, 8, 0, 0, 0)
        WordUtility.WORDErsetzen(DOCVentil, stest1, "#audi#", 0, 8, 0, 0, 0)

        ' The texts are also left in the shared fields for whoever called this routine.
        WordUtility.WORDUtility_SWert = stest
        WordUtility.WORDUtility_SWert1 = stest1

    End Sub

    ''' <summary>
    ''' Same chain as Ausgabe_diR for the E-side inner diameter, without the form2_ianschlussR
    ''' switch, and writes into #edi# and #eudi#.
    ''' </summary>
    Public Sub Ausgabe_diL(ByVal DOCVentil As Object)
        Dim stest As String
        Dim stest1 As String

        stest = "~"
        stest1 = "~"

        Einheiten.UNITGruppe = 3 ' dimension überprüfen
        Einheiten.UNITEinheit = GlobalBufferV2.bau.form2_uEInnenD

        Einheiten.UNITEinheitNeu = CInt(GlobalBufferV2.bau.AusgabeUnit(Einheiten.UNITGruppe))
        Einheiten.UNITWert = GlobalBufferV2.bau.form2_EInnenD ' von Baugruppe

        If Einheiten.UNITWert <> 3.0E+33F Then
            Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility.Utility_sdecimal, stest, 0)
            Einheiten.UnitBestimmenText(Utility.Utility_Sprache, Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, stest1, "")
        End If

        Utility.UTILITYFestFormat("F06.00", stest)

        WordUtility.WORDErsetzen(DOCVentil, stest, "#edi#", 0, 8, 0, 0, 0)
        WordUtility.WORDErsetzen(DOCVentil, stest1, "#eudi#", 0, 8, 0, 0, 0)

        WordUtility.WORDUtility_SWert = stest
        WordUtility.WORDUtility_SWert1 = stest1

    End Sub

    ''' <summary>
    ''' Outer-diameter counterpart of Ausgabe_diR, writing into #ada# and #auda#;
    ''' form2_ianschlussR(6) = -1 switches to the E-side value in the same way.
    ''' </summary>
    Public Sub Ausgabe_daR(ByVal DOCVentil As Object)
        Dim stest As String
        Dim stest1 As String

        stest = "~"
        stest1 = "~"

        Einheiten.UNITGruppe = 3 ' dimension überprüfen
        Einheiten.UNITEinheit = GlobalBufferV2.bau.form2_uAAussenD

        Einheiten.UNITEinheitNeu = CInt(GlobalBufferV2.bau.AusgabeUnit(Einheiten.UNITGruppe))
        Einheiten.UNITWert = GlobalBufferV2.bau.form2_AAussenD ' von Baugruppe nach Var2

        If GlobalBufferV2.bau.form2_ianschlussR(6) = -1 Then
            Einheiten.UNITWert = GlobalBufferV2.bau.form2_EAussenD
        End If

        If Einheiten.UNITWert <> 3.0E+33F Then
            Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility.Utility_sdecimal, stest, 0)
            Einheiten.UnitBestimmenText(Utility.Utility_Sprache, Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, stest1, "")
        End If

        Utility.UTILITYFestFormat("F06.00", stest)

        WordUtility.WORDErsetzen(DOCVentil, stest, "#ada#", 0, 8, 0, 0, 0)
        WordUtility.WORDErsetzen(DOCVentil, stest1, "#auda#", 0, 8, 0, 0, 0)

        WordUtility.WORDUtility_SWert = stest
        WordUtility.WORDUtility_SWert1 = stest1

    End Sub

    ''' <summary>
    ''' Outer-diameter counterpart of Ausgabe_diL, writing into #eda# and #euda#.
    ''' </summary>
    Public Sub Ausgabe_daL(ByVal DOCVentil As Object)
        Dim stest As String
        Dim stest1 As String

        stest = "~"
        stest1 = "~"

        Einheiten.UNITGruppe = 3 ' dimension überprüfen
        Einheiten.UNITEinheit = GlobalBufferV2.bau.form2_uEAussenD

        Einheiten.UNITEinheitNeu = CInt(GlobalBufferV2.bau.AusgabeUnit(Einheiten.UNITGruppe))
        Einheiten.UNITWert = GlobalBufferV2.bau.form2_EAussenD ' von Baugruppe

        If Einheiten.UNITWert <> 3.0E+33F Then
            Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility.Utility_sdecimal, stest, 0)
            Einheiten.UnitBestimmenText(Utility.Utility_Sprache, Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, stest1, "")
        End If

        Utility.UTILITYFestFormat("F06.00", stest)

        WordUtility.WORDErsetzen(DOCVentil, stest, "#eda#", 0, 8, 0, 0, 0)
        WordUtility.WORDErsetzen(DOCVentil, stest1, "#euda#", 0, 8, 0, 0, 0)

        WordUtility.WORDUtility_SWert = stest
        WordUtility.WORDUtility_SWert1 = stest1

    End Sub

    ''' <summary>
    ''' Checks the allowed pressure of the fitting against the required pressure and puts an OK or
    ''' NO picture at the &amp;01 marker. The design-value branch and the rating branch are
    ''' independent, so both run when both flags are -1.
    ''' </summary>
    Public Sub Ausgabe_maxpa(ByVal DOCVentil As Object)
        Dim stest As String
        Dim hinweis As String
        Dim maxpa As Single
        Dim druck As Single

        'maxpa ist druckanforderung an armatur
        '  jede variable einzeln vorbelegen

        If GlobalBufferV2.bau.form2_iausleg(0) = -1 Then 'variante Hersteller
            ' 3.0E+33F is the starting value, so the comparison further down runs only when both
            ' conversions actually produced a number.
            maxpa = 3.0E+33F 'maxpa ist interne variable, maxzul ist ausgabe zuläzulpa
            stest = "~"
            hinweis = ""

            Einheiten.UNITGruppe = 1
            ' The source unit is fixed at 1 here, while druck below uses form2_udruck; both are
            ' converted to the same AusgabeUnit(1), so the two numbers are compared in one unit.
            Einheiten.UNITEinheit = 1
            Einheiten.UNITEinheitNeu = CInt(GlobalBufferV2.bau.AusgabeUnit(Einheiten.UNITGruppe))
            Einheiten.UNITWert = GlobalBufferV2.bau.form2_armaturpa 'maximal zulässiger druck an armatur herstellerangabe ' von Baugruppe nach Var2
            If Einheiten.UNITWert <> 3.0E+33F Then
                Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
                Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility.Utility_sdecimal, stest, 0)
                Einheiten.UnitBestimmenText(Utility.Utility_Sprache, Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, hinweis, "")
                ' maxpa is read from UNITErgebnis after the conversion and formatting calls.
                maxpa = Einheiten.UNITErgebnis
            End If
            WordUtility.WORDUtility_SWert = stest
            WordUtility.WORDUtility_SWert1 = hinweis
            ' The value and its label go into one marker; RTrim drops the trailing blank when the
            ' label is empty.
            stest = Microsoft.VisualBasic.RTrim(stest & " " & hinweis)

            WordUtility.WORDErsetzen(DOCVentil, stest, "#zulpa#", 0, 8, 0, 0, 0)
            ' Only the conversion is needed for druck, because it is compared and never printed
            ' here.
            druck = 3.0E+33F
            Einheiten.UNITGruppe = 1
            Einheiten.UNITEinheit = GlobalBufferV2.bau.form2_udruck
            Einheiten.UNITEinheitNeu = CInt(GlobalBufferV2.bau.AusgabeUnit(Einheiten.UNITGruppe))
            Einheiten.UNITWert = GlobalBufferV2.bau.form2_druck  ' von Baugruppe nach var2
            If Einheiten.UNITWert <> 3.0E+33F Then
                Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
                druck = Einheiten.UNITErgebnis
            End If

            If maxpa <> 3.0E+33F And druck <> 3.0E+33F Then 'ausgabe in WordUtility_Bild 'maxpa ist variable des hersteller
                ' Only a strictly smaller allowed pressure gives NO; for example maxpa 40 and
                ' druck 40 give OK, and maxpa 25 against druck 40 gives NO.
                If maxpa < druck Then
                    stest = Utility.Utility_ProgPfadSystemBilder & "NO.BMP"
                    WordUtility.WORDUtility_Bild = "NO.BMP"
                Else
                    stest = Utility.Utility_ProgPfadSystemBilder & "OK.BMP"
                    WordUtility.WORDUtility_Bild = "OK.BMP"
                End If

                ' The picture is inserted at the current Selection right after &01 is replaced, so
                ' keep these two steps together and in this order.
                WordUtility.WORDErsetzen(DOCVentil, "~", "&01", 0, 8, 0, 0, 0)
                If WordUtility.WORDUtility_NurWerte = 0 Then
                    ' With WORDUtility_NurWerte not 0, only the picture name is recorded in
                    ' WORDUtility_Bild and nothing is inserted.
                    DOCVentil.Selection.InlineShapes.AddPicture(FileName:=stest, LinkToFile:=False, SaveWithDocument:=True)
                End If
            Else
                WordUtility.WORDErsetzen(DOCVentil, "~", "&01", 0, 8, 0, 0, 0)
                WordUtility.WORDUtility_Bild = ""
            End If
        End If
        ' In the rating branch no units are converted: the raw form2_armaturpa is printed with a
        ' "PN " prefix (DIN) or a "CL " prefix (ASTM) and compared with the raw rating.
        If GlobalBufferV2.bau.form2_iausleg(1) = -1 Then 'variante Norm
            maxpa = 3.0E+33F

            Einheiten.UNITWert = GlobalBufferV2.bau.form2_armaturpa 'maximal zulässiger druck an armatur herstellerangabe ' von Baugruppe nach Var2
            If Einheiten.UNITWert <> 3.0E+33F Then
                ' For example, armaturpa 16 under DIN writes "PN 16" into #zulDS#.
                maxpa = Einheiten.UNITWert
                stest = CStr(Einheiten.UNITWert)
                If Trim(GlobalBufferV2.bau.form2_Norm) = "DIN" Then
                    WordUtility.WORDUtility_SWert = "PN " & stest
                    WordUtility.WORDErsetzen(DOCVentil, "PN " & stest, "#zulDS#", 0, 8, 0, 0, 0)
                ElseIf Trim(GlobalBufferV2.bau.form2_Norm) = "ASTM" Then
                    WordUtility.WORDUtility_SWert = "CL " & stest
                    WordUtility.WORDErsetzen(DOCVentil, "CL " & stest, "#zulDS#", 0, 8, 0, 0, 0)
                End If
            End If

            ' druck takes form2_ds_druckstufe for DIN and form2_ds_class for ASTM, which is the
            ' same choice Ausgabe_druck makes.
            druck = 3.0E+33F
            If Trim(GlobalBufferV2.bau.form2_Norm) = "DIN" Then
                Einheiten.UNITWert = GlobalBufferV2.bau.form2_ds_druckstufe
            ElseIf Trim(GlobalBufferV2.bau.form2_Norm) = "ASTM" Then
                Einheiten.UNITWert = GlobalBufferV2.bau.form2_ds_class
            End If
            If Einheiten.UNITWert <> 3.0E+33F Then druck = Einheiten.UNITWert

            ' Unlike the design-value branch, no else case clears &01 or WORDUtility_Bild here
            ' when a value is absent.
            If maxpa <> 3.0E+33F And druck <> 3.0E+33F Then
                If maxpa < druck Then
                    stest = Utility.Utility_ProgPfadSystemBilder & "NO.BMP"
                    WordUtility.WORDUtility_Bild = "NO.BMP"
                Else
                    stest = Utility.Utility_ProgPfadSystemBilder & "OK.BMP"
                    WordUtility.WORDUtility_Bild = "OK.BMP"
                End If

                WordUtility.WORDErsetzen(DOCVentil, "~", "&01", 0, 8, 0, 0, 0)
                If WordUtility.WORDUtility_NurWerte = 0 Then
                    DOCVentil.Selection.InlineShapes.AddPicture(FileName:=stest, LinkToFile:=False, SaveWithDocument:=True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Formats the test pressure taken from SingleDummy(0) into the shared fields only; nothing is
    ''' written into the document.
    ''' </summary>
    Public Sub Ausgabe_pruedr(ByVal DOCVentil As Object)
        Dim tfgroe As Single = GlobalBufferV2.bau.SingleDummy(0) 'prüfdruck
        Dim stest As String
        Dim stest1 As String

        stest = "~"
        stest1 = "~"

        Einheiten.UNITGruppe = 1 ' univeseller wert, immer nur einheit
        Einheiten.UNITEinheit = 1
        ' Source and target unit are the same number, so the value keeps its unit number and only
        ' goes through formatting.
        Einheiten.UNITEinheitNeu = 1
        Einheiten.UNITWert = tfgroe

        If Einheiten.UNITWert <> 3.0E+33F Then
            Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility.Utility_sdecimal, stest, 0)
            Einheiten.UnitBestimmenText(Utility.Utility_Sprache, Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, stest1, "")
            Utility.UTILITYFestFormat("F06.00", stest)
        Else
            stest = ""
            stest1 = ""
        End If

        WordUtility.WORDUtility_SWert = stest
        WordUtility.WORDUtility_SWert1 = stest1

    End Sub

    ''' <summary>
    ''' Writes the operating pressure into #pa# and #upa# in the design-value branch, and the bare
    ''' rating number into #pn# in the rating branch.
    ''' </summary>
    Public Sub Ausgabe_druck(ByVal DOCVentil As Object)
        Dim stest As String
        Dim stest1 As String

        If GlobalBufferV2.bau.form2_iausleg(0) = -1 Then 'variante Hersteller
            stest = "~"
            stest1 = "~"

            Einheiten.UNITGruppe = 1 ' dimension überprüfen
            Einheiten.UNITEinheit = GlobalBufferV2.bau.form2_udruck

            Einheiten.UNITEinheitNeu = CInt(GlobalBufferV2.bau.AusgabeUnit(Einheiten.UNITGruppe))
            Einheiten.UNITWert = GlobalBufferV2.bau.form2_druck ' von Baugruppe nach Var2

            If Einheiten.UNITWert <> 3.0E+33F Then
                Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
                Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility.Utility_sdecimal, stest, 0)
                Einheiten.UnitBestimmenText(Utility.Utility_Sprache, Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, stest1, "")
            End If

            Utility.UTILITYFestFormat("F06.00", stest)
            WordUtility.WORDErsetzen(DOCVentil, stest, "#pa#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, stest1, "#upa#", 0, 8, 0, 0, 0)

            WordUtility.WORDUtility_SWert = stest
            WordUtility.WORDUtility_SWert1 = stest1
        End If
        ' SWert1 is cleared first, so a unit text left from the design-value branch does not carry
        ' over.
        If GlobalBufferV2.bau.form2_iausleg(1) = -1 Then 'variante Norm
            WordUtility.WORDUtility_SWert1 = ""
            Dim stest2 As Single
            If Trim(GlobalBufferV2.bau.form2_Norm) = "DIN" Then
                stest2 = GlobalBufferV2.bau.form2_ds_druckstufe
                ' The shared field gets the prefixed text, such as "PN 16", while #pn# below
                ' receives only "16".
                WordUtility.WORDUtility_SWert = IIf(stest2 <> 3.0E+33F, "PN " & CStr(stest2), "")
            ElseIf Trim(GlobalBufferV2.bau.form2_Norm) = "ASTM" Then
                stest2 = GlobalBufferV2.bau.form2_ds_class
                WordUtility.WORDUtility_SWert = IIf(stest2 <> 3.0E+33F, "CL " & CStr(stest2), "")
            End If
            ' When the rating equals 3.0E+33F, #pn# is left unreplaced.
            If stest2 <> 3.0E+33F Then
                stest = CStr(stest2)
                WordUtility.WORDErsetzen(DOCVentil, stest, "#pn#", 0, 8, 0, 0, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the calculated pressure rating into #berpn#; only the design-value branch writes into
    ''' the document.
    ''' </summary>
    Public Sub Ausgabe_berechpn(ByVal DOCVentil As Object) 'wird hier druckstufe berechnet oder übergeben
        Dim stest_DN As String
        Dim Stest_SPL As String

        If GlobalBufferV2.bau.form2_iausleg(0) = -1 Then 'variante Hersteller
            If Trim(GlobalBufferV2.bau.form2_Norm) = "DIN" Then
                stest_DN = "~"
                ' A rating text containing "-" leaves "~" in the document; for example "16" gives
                ' "PN 16", while "-" gives "~".
                If InStr(GlobalBufferV2.bau.form2_druckstufe_ber, "-") = 0 Then
                    stest_DN = "PN " & Trim(GlobalBufferV2.bau.form2_druckstufe_ber)
                End If
                WordUtility.WORDErsetzen(DOCVentil, stest_DN, "#berpn#", 0, 8, 0, 0, 0)
                ' The "~" placeholder is removed before the text is stored, so in the "-" case the
                ' shared field holds an empty string.
                Utility.UTILITYStringReplace("~", "", stest_DN)
                Utility.UTILITYStringReplace("~", "", Stest_SPL)
                WordUtility.WORDUtility_SWert = stest_DN
                WordUtility.WORDUtility_SWert1 = ""

            ElseIf Trim(GlobalBufferV2.bau.form2_Norm) = "ASTM" Then
                stest_DN = "CL " & Trim(GlobalBufferV2.bau.form2_druckstufe_ber)

                ' The table type adds a suffix; for example rating "300" with form2_itabtyp 1
                ' gives "CL 300 SPL" in the document, with "CL 300" and " SPL" kept in the two
                ' shared fields.
                If GlobalBufferV2.bau.form2_itabtyp = 0 Then
                    Stest_SPL = " STD"
                ElseIf GlobalBufferV2.bau.form2_itabtyp = 1 Then
                    Stest_SPL = " SPL"
                ElseIf GlobalBufferV2.bau.form2_itabtyp = 2 Then
                    Stest_SPL = " LTD"
                End If
                WordUtility.WORDErsetzen(DOCVentil, stest_DN & Stest_SPL, "#berpn#", 0, 8, 0, 0, 0)
                Utility.UTILITYStringReplace("~", "", stest_DN)
                Utility.UTILITYStringReplace("~", "", Stest_SPL)
                WordUtility.WORDUtility_SWert = stest_DN
                WordUtility.WORDUtility_SWert1 = Stest_SPL
            End If
        End If
        ' The rating branch only clears the shared fields, so a later rating-branch call leaves
        ' them empty even if the design-value branch has just filled them.
        If GlobalBufferV2.bau.form2_iausleg(1) = -1 Then 'variante Norm
            WordUtility.WORDUtility_SWert = ""
            WordUtility.WORDUtility_SWert1 = ""
        End If

    End Sub

    ''' <summary>
    ''' Writes the temperature into #ta# and #uta#, using the same chain as the pressure but with
    ''' the integer-style format "I05.00" instead of "F06.00".
    ''' </summary>
    Public Sub Ausgabe_temp(ByVal DOCVentil As Object)
        Dim stest As String
        Dim stest1 As String

        If GlobalBufferV2.bau.form2_iausleg(0) = -1 Then 'variante Hersteller
            stest = "~"
            stest1 = "~"

            Einheiten.UNITGruppe = 2 '  überprüfen
            Einheiten.UNITEinheit = GlobalBufferV2.bau.form2_utemp

            Einheiten.UNITEinheitNeu = CInt(GlobalBufferV2.bau.AusgabeUnit(Einheiten.UNITGruppe))
            Einheiten.UNITWert = GlobalBufferV2.bau.form2_temp ' von Baugruppe nach Var2

            If Einheiten.UNITWert <> 3.0E+33F Then
                Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
                Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility.Utility_sdecimal, stest, 0)
                Einheiten.UnitBestimmenText(Utility.Utility_Sprache, Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, stest1, "")
            End If

            Utility.UTILITYFestFormat("I05.00", stest)

            WordUtility.WORDErsetzen(DOCVentil, stest, "#ta#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, stest1, "#uta#", 0, 8, 0, 0, 0)

            WordUtility.WORDUtility_SWert = stest
            WordUtility.WORDUtility_SWert1 = stest1
        End If
        If GlobalBufferV2.bau.form2_iausleg(1) = -1 Then 'variante Norm
            WordUtility.WORDUtility_SWert = ""
            WordUtility.WORDUtility_SWert1 = ""
        End If
    End Sub

    ''' <summary>
    ''' Only for ASTM is #tabelle# replaced, by the table name; for any other norm the marker stays
    ''' in the document.
    ''' </summary>
    Public Sub Ausgabe_tabelle(ByVal DOCVentil As Object)
        Dim stest As String
        stest = ""

        If Trim(GlobalBufferV2.bau.form2_Norm) = "ASTM" Then
            stest = GlobalBufferV2.bau.form2_bertabname
            WordUtility.WORDErsetzen(DOCVentil, stest, "#tabelle#", 0, 8, 0, 0, 0)
        End If

    End Sub

    ''' <summary>
    ''' The specification text goes in as stored, with no trimming or formatting.
    ''' </summary>
    Public Sub Ausgabe_spezbz(ByVal DOCVentil As Object)

        WordUtility.WORDErsetzen(DOCVentil, GlobalBufferV2.bau.form2_spezbz, "#babsyspezbz#", 0, 8, 0, 0, 0)
    End Sub

    ''' <summary>
    ''' Writes the material number into #wstnr#, cut to its first 10 characters.
    ''' </summary>
    Public Sub Ausgabe_wstnr(ByVal DOCVentil As Object)
        Dim stest As String

        ' Index 0 of form2_wstnr is used for DIN and index 1 for ASTM; RTrim, unlike the Trim used
        ' elsewhere, keeps leading blanks, so a norm text with leading blanks matches neither
        ' case.
        If RTrim(GlobalBufferV2.bau.form2_Norm) = "DIN" Then
            stest = Mid(GlobalBufferV2.bau.form2_wstnr(0), 1, 10)
        ElseIf RTrim(GlobalBufferV2.bau.form2_Norm) = "ASTM" Then
            stest = Mid(GlobalBufferV2.bau.form2_wstnr(1), 1, 10)
        End If

        WordUtility.WORDErsetzen(DOCVentil, stest, "#wstnr#", 0, 8, 0, 0, 0)
    End Sub

End Module
