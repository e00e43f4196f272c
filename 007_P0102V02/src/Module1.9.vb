' Fills text markers in a Word document, passed as the late-bound object DOCVentil, with values
' from the shared record bau: the armature type and its picture, drive and gear names with their
' special features, the gear special-feature lines, two differential pressures, a zeta value and
' two values of unit group 9. Each routine replaces its markers through WORDErsetzen and also
' leaves the same text, with "~" removed, in the shared WORDUtility_SWert… globals, so a caller
' must read those globals before calling the next routine. Numeric values pass the same chain:
' UnitUmrechnen converts into UNITErgebnis, UnitAufbereiten turns it into text, UnitBestimmenText
' gives the unit label and UTILITYFestFormat applies "F06.00". That chain works on module-level
' UNIT… variables, so each routine sets group, units and value itself just before it runs the
' chain.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices


Partial Module Module1

    '18.07.16  Sonderheit -> Null
    'Übername Sonderheit in Sonderheitgetriebe
    Public Sub Ausgabe_sonderheitgetriebe(ByVal DOCVentil As Object, ByVal C As System.Windows.Forms.ListView, ByVal LB As ListBox)
        Dim S, Tmp, suchdat As String
        Dim pruefstring, anzeigestring As String
        Dim i, j, FirstFlag, art As Integer
        Dim Antrieb, Getriebe, Getriebeart, WelvenorFile As String

        ' Utility_ErrPos names the current stage and is moved forward at each step, so it shows
        ' how far the routine got.
        Utility_ErrPos = "01:Ausgabe_sonderheitgetriebe"

        ' j starts at 1 and is passed to the data pool read. art is never assigned here, so it is
        ' passed as 0.
        j = 1
        FirstFlag = 0

        'Druck-Sprache -> Dimension
        S = "D"
        ' S starts as "D", so any print language other than 1 or 2 also uses "D".
        If Utility_DruckSprache = 1 Then S = "D"
        If Utility_DruckSprache = 2 Then S = "E"


        'Armatur-Antriebe-Get
        ArmaturAntriebGetriebe(Antrieb, Getriebeart, Getriebe)

        'Welvenor-Datei bestimmen
        Tmp = Getriebeart
        ' Any gear type other than "ST" or "KG" leaves WelvenorFile unset before it is passed on
        ' to read the data pool.
        If Tmp = "ST" Then WelvenorFile = Utility_Lokal_Babsy32TempDir & SEMPELLST
        If Tmp = "KG" Then WelvenorFile = Utility_Lokal_Babsy32TempDir & SEMPELLKG

        Utility_ErrPos = "02:Ausgabe_sonderheitgetriebe"
        'Prüfen ob die Sonderheiten des Getriebes gefunden wurden, FLAG stehen die Sonderheiten nicht zur Auswahl nur in der HS!!!!!!
        If Trim(bau.form7_getriebesonderheit) = "" Then

            ' With no gear special features, only #gzube0# to #gzube4# are set to "~". #gzube5# to
            ' #gzube9# are left untouched.
            WORDErsetzen(DOCVentil, "~", "#gzube0#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, "~", "#gzube1#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, "~", "#gzube2#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, "~", "#gzube3#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, "~", "#gzube4#", 0, 8, 0, 0, 0)

            Exit Sub
        End If

        Utility_ErrPos = "03:Ausgabe_sonderheitgetriebe"
        ' The trailing space turns each code into a word that ends at a space. For example, the
        ' entry "Z01 " does not match inside "Z010 Z011 ", so a code cannot match the start of a
        ' longer one.
        pruefstring = RTrim(bau.form7_getriebesonderheit) & " "

        'sichern der Antriebsdaten
        C.Items.Clear()

        Utility_ErrPos = "04:Ausgabe_sonderheitgetriebe"

        'ganzen Datenbestand der Armaturensonderheiten in die ListView einlesen
        DatenpoolArmaturAntriebGetriebeDATEN(j, art, WelvenorFile, C)

        Utility_ErrPos = "05:Ausgabe_sonderheitgetriebe"

        'Daten aus ListView nach S aufsplitten und in LB bereitstellen
        AusDatenpoolAntriebGetriebeSN(Tmp, S, LB, C)

        'jetzt den LB auswerten
        For i = 0 To LB.Items.Count - 1
            ' Each LB entry holds the code in its first 10 characters. The code is used only for
            ' matching, and the whole entry is what goes into the document.
            suchdat = LB.Items(i).ToString
            'Suchstring ist pur z.B. Z010
            anzeigestring = Trim(Mid(suchdat, 1, 10))
            anzeigestring = anzeigestring & " "
            ' Matches fill #gzube0# to #gzube9# in list order. An eleventh or later match still
            ' raises FirstFlag but writes nothing.
            If InStr(pruefstring, anzeigestring) > 0 Then
                'der string ist enthalten
                If FirstFlag = 0 Then
                    WORDErsetzen(DOCVentil, suchdat, "#gzube0#", 0, 8, 0, 0, 0)
                End If
                If FirstFlag = 1 Then
                    WORDErsetzen(DOCVentil, suchdat, "#gzube1#", 0, 8, 0, 0, 0)
                End If
                If FirstFlag = 2 Then
                    WORDErsetzen(DOCVentil, suchdat, "#gzube2#", 0, 8, 0, 0, 0)
                End If
                If FirstFlag = 3 Then
                    WORDErsetzen(DOCVentil, suchdat, "#gzube3#", 0, 8, 0, 0, 0)
                End If
                If FirstFlag = 4 Then
                    WORDErsetzen(DOCVentil, suchdat, "#gzube4#", 0, 8, 0, 0, 0)
                End If
                If FirstFlag = 5 Then
                    WORDErsetzen(DOCVentil, suchdat, "#gzube5#", 0, 8, 0, 0, 0)
                End If
                If FirstFlag = 6 Then
                    WORDErsetzen(DOCVentil, suchdat, "#gzube6#", 0, 8, 0, 0, 0)
                End If
                If FirstFlag = 7 Then
                    WORDErsetzen(DOCVentil, suchdat, "#gzube7#", 0, 8, 0, 0, 0)
                End If
                If FirstFlag = 8 Then
                    WORDErsetzen(DOCVentil, suchdat, "#gzube8#", 0, 8, 0, 0, 0)
                End If
                If FirstFlag = 9 Then
                    WORDErsetzen(DOCVentil, suchdat, "#gzube9#", 0, 8, 0, 0, 0)
                End If
                FirstFlag = FirstFlag + 1
            End If
        Next i

        'Markierungsfelder rauswerfen
        Utility_ErrPos = "06:Ausgabe_sonderheitgetriebe"


        'Platzhalter
        WORDErsetzen(DOCVentil, "~", "#gzube0#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, "~", "#gzube1#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, "~", "#gzube2#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, "~", "#gzube3#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, "~", "#gzube4#", 0, 8, 0, 0, 0)

    End Sub

    '2023/01 Neues Doc Format
    Public Sub Ausgabe_antriebundgetriebe(ByVal DOCVentil As Object)
        ' Builds the drive text and the gear text, each with an optional suffix made from its
        ' special features, and writes them to #GewAntrieb# and #GewGetriebe#.
        Dim werteString1, werteString2, werteString3, werteString4 As String
        Dim s As String

        ' Both globals are cleared first, so when TeilBerechnet_3 is not 2 they stay empty while
        ' the document gets "~".
        WORDUtility_SWert = ""
        WORDUtility_SWert1 = ""

        If bau.TeilBerechnet_3 = 2 Then

            ' A zero form7_Agew takes the drive text from DRUCKDIALOG(2) instead of from
            ' form7_antrieb.
            If bau.form7_Agew = 0 Then
                s = DRUCKDIALOG(2)
            Else
                s = RTrim(bau.form7_antrieb)
            End If
            werteString3 = RTrim(bau.form7_getriebe)

            ' If TeilBerechnet_4 is not 2, both suffixes are empty. If it is 2 but a special
            ' feature is blank, its suffix is never assigned and joins as an empty string.
            If bau.TeilBerechnet_4 = 2 Then

                If Trim(bau.form7_antriebsonderheit) <> "" Then
                    ' The first 10 characters of the drive special feature are a code. If that
                    ' code already appears in the drive text, only the rest (from character 11) is
                    ' kept. Otherwise the whole trimmed text is used, so the code is not printed
                    ' twice.
                    werteString1 = Trim(Mid(bau.form7_antriebsonderheit, 1, 10))
                    If InStr(s, werteString1) > 0 Then
                        werteString2 = Trim(Mid(bau.form7_antriebsonderheit, 11))
                    Else
                        werteString2 = Trim(bau.form7_antriebsonderheit)
                    End If
                    ' Runs of four, three and then two spaces are collapsed to one, and then every
                    ' space becomes "-". For example, "A  B" becomes "A B", then "A-B", and the
                    ' next line makes it "-A-B".
                    UTILITYStringReplace("    ", " ", werteString2)
                    UTILITYStringReplace("   ", " ", werteString2)
                    UTILITYStringReplace("  ", " ", werteString2)
                    UTILITYStringReplace(" ", "-", werteString2)
                    werteString2 = "-" & werteString2
                End If

                'wenn Getriebesonderheiten angegeben sind, anhängen an das Getriebe
                If Trim(bau.form7_getriebesonderheit) <> "" Then
                    ' The gear special features get the same space collapsing and "-" joining as
                    ' the drive suffix, and the result is added to the gear name.
                    werteString4 = Trim(bau.form7_getriebesonderheit)
                    UTILITYStringReplace("    ", " ", werteString4)
                    UTILITYStringReplace("   ", " ", werteString4)
                    UTILITYStringReplace("  ", " ", werteString4)
                    UTILITYStringReplace(" ", "-", werteString4)
                    werteString4 = "-" & werteString4
                End If

            Else
                werteString2 = ""
                werteString4 = ""
            End If

            ' The document markers and the globals below get the same joined strings.
            WORDErsetzen(DOCVentil, s & werteString2, "#GewAntrieb#", 0, 10, 0, 0, 0)
            WORDErsetzen(DOCVentil, werteString3 & werteString4, "#GewGetriebe#", 0, 10, 0, 0, 0)

            WORDUtility_SWert = s & werteString2
            WORDUtility_SWert1 = werteString3 & werteString4

        Else
            WORDErsetzen(DOCVentil, "~", "#GewAntrieb#", 0, 10, 0, 0, 0)
            WORDErsetzen(DOCVentil, "~", "#GewGetriebe#", 0, 10, 0, 0, 0)
        End If

    End Sub
    Public Sub Ausgabe_typ(ByVal DOCVentil As Object)
        Dim S As String

        ' The armature name and any accessory text are joined with one space. Runs of spaces are
        ' then reduced, and "X1", "X2" and "X3" are rewritten to the fixed strings shown.
        S = Trim(bau.form2_armaturgewaehlt)
        If Trim(bau.form6_zubehoer) <> "" Then S = S & " " & bau.form6_zubehoer

        'abstände rausfiltern
        UTILITYStringReplace("   ", " ", S)
        UTILITYStringReplace("  ", " ", S)
        UTILITYStringReplace("X1", "81H", S)
        UTILITYStringReplace("X2", "68H", S)
        UTILITYStringReplace("X3", "67H", S)

        WORDErsetzen(DOCVentil, S, "#GewArmatur#", 0, 10, 0, 0, 0)
        WORDUtility_SWert = S

        S = ""
        WORDUtility_Bild = ""

        ' form2_armaturwahl values 1, 2 and 3 each pick a bitmap from the local temp directory.
        ' Any other value leaves S empty, and the routine returns after the "&20" replacement
        ' without a picture.
        If bau.form2_armaturwahl = 1 Then
            S = Utility_Lokal_Babsy32TempDir & "optimal.bmp"
            WORDUtility_Bild = "optimal.bmp"
        ElseIf bau.form2_armaturwahl = 2 Then
            S = Utility_Lokal_Babsy32TempDir & "ueber.bmp"
            WORDUtility_Bild = "ueber.bmp"
        ElseIf bau.form2_armaturwahl = 3 Then
            S = Utility_Lokal_Babsy32TempDir & "unter.bmp"
            WORDUtility_Bild = "unter.bmp"
        End If

        ' "&20" is always replaced, even when no picture follows.
        WORDErsetzen(DOCVentil, "~", "&20", 0, 8, 0, 0, 0)

        If S = "" Then Exit Sub
        ' A nonzero WORDUtility_NurWerte suppresses the picture, but WORDUtility_Bild still holds
        ' its file name.
        If WORDUtility_NurWerte = 0 Then

            ' With Option Strict Off, this late-bound call inserts the picture at the document's
            ' current selection and embeds it rather than linking to the file.
            DOCVentil.Selection.InlineShapes.AddPicture(FileName:=S, LinkToFile:=False, SaveWithDocument:=True)

        End If

    End Sub

    Public Sub Ausgabe_diffdruck(ByVal DOCVentil As Object)
        ' Two blocks of the same shape follow. The flow side uses form7_werte1_4 and unit_4 and
        ' fills #dps#, #udps#, SWert and SWert1. The open position uses werte1_5 and unit_5 and
        ' fills #dpo#, #udpo#, SWert2 and SWert3. Both blocks convert within group 17 to the
        ' output unit from bau.AusgabeUnit.
        Dim werteString, uwerteString As String

        If bau.TeilBerechnet_3 = 2 Then
            '--Diff druck Durchflussseite----------------------------------------------------------------------

            werteString = "~"
            uwerteString = "~"

            UNITGruppe = 17
            UNITEinheit = bau.form7_unit_4
            UNITEinheitNeu = CType(bau.AusgabeUnit(UNITGruppe), Integer)

            UNITWert = bau.form7_werte1_4

            ' A value equal to 3.0E+33F skips conversion. Both markers then get "~", and both
            ' globals end up empty once "~" is stripped.
            If UNITWert <> 3.0E+33F Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, werteString, 1)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, uwerteString, "")
                ' Fixed formatting is applied only to the number text, not to the unit label.
                UTILITYFestFormat("F06.00", werteString)
            End If

            WORDErsetzen(DOCVentil, werteString, "#dps#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, uwerteString, "#udps#", 0, 8, 0, 0, 0)

            ' Removing "~" lets the globals hold an empty string where the document shows the "~"
            ' placeholder.
            UTILITYStringReplace("~", "", werteString)
            UTILITYStringReplace("~", "", uwerteString)
            WORDUtility_SWert = werteString
            WORDUtility_SWert1 = uwerteString


        Else
            '-------------------------------------
            werteString = "~"
            uwerteString = "~"

            WORDErsetzen(DOCVentil, werteString, "#dps#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, uwerteString, "#udps#", 0, 8, 0, 0, 0)

            UTILITYStringReplace("~", "", werteString)
            UTILITYStringReplace("~", "", uwerteString)
            WORDUtility_SWert = werteString
            WORDUtility_SWert1 = uwerteString

        End If


        ' The same TeilBerechnet_3 test is made again for the open-position pressure, so both
        ' parts are either converted or set to "~" together.
        If bau.TeilBerechnet_3 = 2 Then
            '--Diff druck Offenstellung----------------------------------------------------------------------
            werteString = "~"
            uwerteString = "~"

            UNITGruppe = 17
            UNITEinheit = bau.form7_unit_5
            UNITEinheitNeu = CType(bau.AusgabeUnit(UNITGruppe), Integer)

            UNITWert = bau.form7_werte1_5

            If UNITWert <> 3.0E+33F Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, werteString, 1)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, uwerteString, "")
                UTILITYFestFormat("F06.00", werteString)
            End If

            WORDErsetzen(DOCVentil, werteString, "#dpo#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, uwerteString, "#udpo#", 0, 8, 0, 0, 0)

            UTILITYStringReplace("~", "", werteString)
            UTILITYStringReplace("~", "", uwerteString)
            WORDUtility_SWert2 = werteString
            WORDUtility_SWert3 = uwerteString

        Else
            '-------------------------------------
            werteString = "~"
            uwerteString = "~"

            WORDErsetzen(DOCVentil, werteString, "#dpo#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, uwerteString, "#udpo#", 0, 8, 0, 0, 0)

            UTILITYStringReplace("~", "", werteString)
            UTILITYStringReplace("~", "", uwerteString)
            WORDUtility_SWert2 = werteString
            WORDUtility_SWert3 = uwerteString

        End If

    End Sub
    Public Sub Ausgabe_zetaA(ByVal DOCVentil As Object)
        Dim werteString As String

        ' Source and target unit are both 2 in group 21, so no unit changes. The value still goes
        ' through the chain to be formatted, and no unit label is looked up.
        werteString = "~"

        UNITGruppe = 21
        UNITEinheit = 2
        UNITEinheitNeu = 2

        UNITWert = bau.form2_armaturzetaA

        If UNITWert <> 3.0E+33F Then
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, werteString, 0)
            UTILITYFestFormat("F06.00", werteString)
        End If

        WORDErsetzen(DOCVentil, werteString, "#zeta#", 0, 8, 0, 0, 0)

        '****************************************************************************
        UTILITYStringReplace("~", "", werteString)
        WORDUtility_SWert = werteString
        ' zeta has no unit, so SWert1 is set to "-" instead of a unit label.
        WORDUtility_SWert1 = "-"

        ' #zetatext# and SWert2 take form2_armaturdn as it is, without trimming or "~" handling.
        werteString = bau.form2_armaturdn
        WORDErsetzen(DOCVentil, werteString, "#zetatext#", 0, 8, 0, 0, 0)
        WORDUtility_SWert2 = werteString
    End Sub
    Public Sub Ausgabe_vs(ByVal DOCVentil As Object)
        Dim werteString, uwerteString As String

        werteString = "~"
        uwerteString = "~"

        ' The stored value is taken to be in unit 1 of group 9 and is converted to the output unit
        ' that bau.AusgabeUnit sets for that group.
        UNITGruppe = 9
        UNITEinheit = 1
        UNITEinheitNeu = CType(bau.AusgabeUnit(UNITGruppe), Integer)

        UNITWert = bau.form2_armaturvs

        If UNITWert <> 3.0E+33F Then
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, werteString, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, uwerteString, "")
            UTILITYFestFormat("F06.00", werteString)
        End If

        WORDErsetzen(DOCVentil, werteString, "#vs#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, uwerteString, "#uvs#", 0, 8, 0, 0, 0)
        '****************************************************************************
        UTILITYStringReplace("~", "", werteString)
        UTILITYStringReplace("~", "", uwerteString)
        ' Ausgabe_vaR writes the same two globals, so calling it after this routine overwrites
        ' these results.
        WORDUtility_SWert = werteString
        WORDUtility_SWert1 = uwerteString

    End Sub
    Public Sub Ausgabe_vaR(ByVal DOCVentil As Object)
        Dim werteString, uwerteString As String

        werteString = "~"
        uwerteString = "~"

        ' The steps match Ausgabe_vs, differing only in the source field form2_armaturvaR and the
        ' markers #va# and #uva#.
        UNITGruppe = 9
        UNITEinheit = 1
        UNITEinheitNeu = CType(bau.AusgabeUnit(UNITGruppe), Integer)

        UNITWert = bau.form2_armaturvaR

        If UNITWert <> 3.0E+33F Then
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, werteString, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, uwerteString, "")
            UTILITYFestFormat("F06.00", werteString)
        End If

        WORDErsetzen(DOCVentil, werteString, "#va#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, uwerteString, "#uva#", 0, 8, 0, 0, 0)
        '****************************************************************************
        UTILITYStringReplace("~", "", werteString)
        UTILITYStringReplace("~", "", uwerteString)
        ' SWert and SWert1 now hold the vaR result in place of any earlier Ausgabe_vs result.
        WORDUtility_SWert = werteString
        WORDUtility_SWert1 = uwerteString

    End Sub

End Module
