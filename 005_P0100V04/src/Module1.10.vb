' Fills a Word-style valve document by replacing placeholder tokens with formatted formula results
' and explanatory texts, and by placing dimension drawings on it. All four routines read shared
' state from bau or GlobalBufferV4.bau and texts from the DRUCKDIALOG table, and write through
' WORDErsetzen, WORDGrafikBoxBild and WORDTextBox. Ausgabe_fk_650_651_652 ends each of its
' branches by calling Ausgabe_info_zur_formel, so the formula values and the method texts #i1# to
' #i5# are filled in together. The two drawing routines first pick an image file under
' Utility_ProgPfadSystemBilder, then return early when druopt_sonderdruck0 is -1, and insert the
' picture only if that file exists. Each routine first sets Utility.Utility_ErrPos to its own tag.
Imports System
Imports System.Resources
Imports System.Type
Imports System.Reflection
Imports System.Windows.Forms

Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports Microsoft.Office.Interop

Imports ADLabelEx

Partial Public Module Module1


    '****************************************************************************************************************************************
    '****************************************************************************************************************************************
    Private Sub Ausgabe_fk_650_651_652(ByVal DOCVentil As Object)
        Dim wordrange As Object
        Dim DOKCaption As String
        Dim DOKCaption_ As String
        Dim DOKCaption1 As String
        Dim FehrCode As Integer

        '************************************************************************************
        'fuehre Dokumentation aus (Aenderungen im Doku-Pfad und in den anderen Ausgabe-Modulen vorbehalten !)
        'Formel
        DOKCaption_ = "#i_null#"
        '
        Utility.Utility_ErrPos = "01:Ausgabe_fk_650_651_652"
        ' The three If blocks test the same value against 650, 651 and 652, so at most one runs;
        ' any other formula number leaves every placeholder of this routine untouched.
        If bau.Ergebnis_formel = 650 Then
            wordrange = DOCVentil
            ' Entry 67 of DRUCKDIALOG is shared by all three formulas as the #formelinfo1# text.
            DOKCaption = DRUCKDIALOG(67)

            ' This call passes 7 where every value replacement below passes 8; that argument is
            ' the only one that differs between the two kinds of call.
            DOKCaption1 = "#formelinfo1#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 7, 0, 0, FehrCode)

            ' UNITra is not declared here, so it is a variable shared with the rest of the module,
            ' and it is overwritten before each replacement. With "######0.00", a result of
            ' 3.14159 becomes "3.14" and 0.5 becomes "0.50": # adds digits only when needed, while
            ' 0 always prints one.
            UNITra = Format(bau.Ergebnis_f01, "######0.00")
            DOKCaption1 = "#fk01#" : WORDErsetzen(wordrange, UNITra, DOKCaption1, 0, 8, 0, 0, FehrCode)
            ' #O# and #bereich# are the only tokens in this routine filled from text fields; they
            ' are trimmed, not number-formatted.
            UNITra = Trim(bau.Ergebnis_f650_formel89)
            DOKCaption1 = "#O#" : WORDErsetzen(wordrange, UNITra, DOKCaption1, 0, 8, 0, 0, FehrCode)
            UNITra = Format(bau.Ergebnis_f02, "#####0.000")   'alt - wenn der Anschlussdruck geaendert aktiviert wird
            DOKCaption1 = "#fk02#" : WORDErsetzen(wordrange, UNITra, DOKCaption1, 0, 8, 0, 0, FehrCode)
            UNITra = Trim(bau.Ergebnis_f650_bereich)
            DOKCaption1 = "#bereich#" : WORDErsetzen(wordrange, UNITra, DOKCaption1, 0, 8, 0, 0, FehrCode)
            ' Three decimals are kept here: 0.1234 becomes "0.123" and 12 becomes "12.000".
            UNITra = Format(bau.Ergebnis_f03, "#####0.000")
            DOKCaption1 = "#fk03#" : WORDErsetzen(wordrange, UNITra, DOKCaption1, 0, 8, 0, 0, FehrCode)
            UNITra = Format(bau.Ergebnis_f04, "#####0.000")
            DOKCaption1 = "#fk04#" : WORDErsetzen(wordrange, UNITra, DOKCaption1, 0, 8, 0, 0, FehrCode)
            ' Placeholders #fk01# to #fk08# are filled in that order for formula 650, eight values
            ' in all, each with its own fixed number of decimals.
            UNITra = Format(bau.Ergebnis_f05, "######0.00")
            DOKCaption1 = "#fk05#" : WORDErsetzen(wordrange, UNITra, DOKCaption1, 0, 8, 0, 0, FehrCode)
            UNITra = Format(bau.Ergebnis_f06, "#####0.000")
            DOKCaption1 = "#fk06#" : WORDErsetzen(wordrange, UNITra, DOKCaption1, 0, 8, 0, 0, FehrCode)
            UNITra = Format(bau.Ergebnis_f07, "#####0.000")
            DOKCaption1 = "#fk07#" : WORDErsetzen(wordrange, UNITra, DOKCaption1, 0, 8, 0, 0, FehrCode)
            UNITra = Format(bau.Ergebnis_f08, "#####0.000")
            DOKCaption1 = "#fk08#" : WORDErsetzen(wordrange, UNITra, DOKCaption1, 0, 8, 0, 0, FehrCode)

            '*******************************************************************************************************************************
            'Anpassung der Texte vorher - siehe bitte dort - so auch zu die Formel Doku
            'Liste der vorher angepassten Texte:
            'Einleitung: Versorgungsdruck / Betriebsdruck
            Module1.Ausgabe_info_zur_formel(DOCVentil)
        End If
        '

        If bau.Ergebnis_formel = 651 Then
            ' Formula 651 fills only #fk01# to #fk05#, so any #fk06# to #fk08# tokens in the
            ' document are not replaced by this branch.
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(67)
            DOKCaption1 = "#formelinfo1#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 7, 0, 0, FehrCode)
            UNITra = Format(bau.Ergebnis_f01, "######0.00")
            DOKCaption1 = "#fk01#" : WORDErsetzen(wordrange, UNITra, DOKCaption1, 0, 8, 0, 0, FehrCode)
            UNITra = Format(bau.Ergebnis_f02, "######0.00")
            DOKCaption1 = "#fk02#" : WORDErsetzen(wordrange, UNITra, DOKCaption1, 0, 8, 0, 0, FehrCode)
            ' One decimal for f03 under formula 651: 1234.56 becomes "1234.6"; under formula 650
            ' the same field gets three decimals.
            UNITra = Format(bau.Ergebnis_f03, "#######0.0")
            DOKCaption1 = "#fk03#" : WORDErsetzen(wordrange, UNITra, DOKCaption1, 0, 8, 0, 0, FehrCode)
            UNITra = Format(bau.Ergebnis_f04, "#####0.000")
            DOKCaption1 = "#fk04#" : WORDErsetzen(wordrange, UNITra, DOKCaption1, 0, 8, 0, 0, FehrCode)
            UNITra = Format(bau.Ergebnis_f05, "######0.00")
            DOKCaption1 = "#fk05#" : WORDErsetzen(wordrange, UNITra, DOKCaption1, 0, 8, 0, 0, FehrCode)
            Module1.Ausgabe_info_zur_formel(DOCVentil)
        End If

        ' Formula 652 fills #fk01# to #fk07#, with four decimals on f02 and f07 and one on f03.
        If bau.Ergebnis_formel = 652 Then
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(67)
            DOKCaption1 = "#formelinfo1#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 7, 0, 0, FehrCode)
            UNITra = Format(bau.Ergebnis_f01, "######0.00")
            DOKCaption1 = "#fk01#" : WORDErsetzen(wordrange, UNITra, DOKCaption1, 0, 8, 0, 0, FehrCode)
            ' "####0.0000" pads to four decimals, so 0.5 becomes "0.5000".
            UNITra = Format(bau.Ergebnis_f02, "####0.0000")
            DOKCaption1 = "#fk02#" : WORDErsetzen(wordrange, UNITra, DOKCaption1, 0, 8, 0, 0, FehrCode)
            UNITra = Format(bau.Ergebnis_f03, "#######0.0")
            DOKCaption1 = "#fk03#" : WORDErsetzen(wordrange, UNITra, DOKCaption1, 0, 8, 0, 0, FehrCode)
            UNITra = Format(bau.Ergebnis_f04, "#####0.000")
            DOKCaption1 = "#fk04#" : WORDErsetzen(wordrange, UNITra, DOKCaption1, 0, 8, 0, 0, FehrCode)
            UNITra = Format(bau.Ergebnis_f05, "#####0.000")
            DOKCaption1 = "#fk05#" : WORDErsetzen(wordrange, UNITra, DOKCaption1, 0, 8, 0, 0, FehrCode)
            UNITra = Format(bau.Ergebnis_f06, "#####0.000")
            DOKCaption1 = "#fk06#" : WORDErsetzen(wordrange, UNITra, DOKCaption1, 0, 8, 0, 0, FehrCode)
            UNITra = Format(bau.Ergebnis_f07, "####0.0000")
            DOKCaption1 = "#fk07#" : WORDErsetzen(wordrange, UNITra, DOKCaption1, 0, 8, 0, 0, FehrCode)
            ' The method texts are added last, after the numeric placeholders, exactly as in the
            ' two branches above.
            Module1.Ausgabe_info_zur_formel(DOCVentil)
        End If

    End Sub

    '****************************************************************************************************************************************
    '****************************************************************************************************************************************
    Private Sub Ausgabe_info_zur_formel(ByVal DOCVentil As Object)
        Dim wordrange As Object
        Dim DOKCaption As String
        Dim DOKCaption_ As String
        Dim DOKCaption1 As String
        Dim FehrCode As Integer

        '************************************************************************************
        'fuehre Dokumentation aus (Aenderungen im Doku-Pfad und in den anderen Ausgabe-Modulen vorbehalten !)
        'Formel
        DOKCaption_ = "#i_null#"
        '
        Utility.Utility_ErrPos = "01:Ausgabe_info_zur_formel"
        ' Each method value from 1 to 5 selects five consecutive DRUCKDIALOG entries for #i1# to
        ' #i5#. The index is 70 + 5 × (method − 1) + (k − 1) for token #ik#; for example, method 3
        ' and #i4# give 70 + 10 + 3 = 83.
        If bau.form28_bmethode = 1 Then
            ' wordrange is reset to the passed document object before every call, so each
            ' replacement is handed the same starting object whatever WORDErsetzen does with its
            ' first argument.
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(70)
            DOKCaption1 = "#i1#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 8, 0, 0, FehrCode)
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(71)
            DOKCaption1 = "#i2#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 8, 0, 0, FehrCode)
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(72)
            DOKCaption1 = "#i3#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 8, 0, 0, FehrCode)
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(73)
            DOKCaption1 = "#i4#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 8, 0, 0, FehrCode)
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(74)
            DOKCaption1 = "#i5#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 8, 0, 0, FehrCode)
        ElseIf bau.form28_bmethode = 2 Then
            ' Method 2 uses entries 75 to 79, in the same token order as method 1.
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(75)
            DOKCaption1 = "#i1#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 8, 0, 0, FehrCode)
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(76)
            DOKCaption1 = "#i2#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 8, 0, 0, FehrCode)
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(77)
            DOKCaption1 = "#i3#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 8, 0, 0, FehrCode)
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(78)
            DOKCaption1 = "#i4#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 8, 0, 0, FehrCode)
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(79)
            DOKCaption1 = "#i5#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 8, 0, 0, FehrCode)
        ElseIf bau.form28_bmethode = 3 Then
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(80)
            DOKCaption1 = "#i1#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 8, 0, 0, FehrCode)
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(81)
            DOKCaption1 = "#i2#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 8, 0, 0, FehrCode)
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(82)
            DOKCaption1 = "#i3#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 8, 0, 0, FehrCode)
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(83)
            DOKCaption1 = "#i4#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 8, 0, 0, FehrCode)
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(84)
            DOKCaption1 = "#i5#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 8, 0, 0, FehrCode)
        ElseIf bau.form28_bmethode = 4 Then
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(85)
            DOKCaption1 = "#i1#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 8, 0, 0, FehrCode)
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(86)
            DOKCaption1 = "#i2#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 8, 0, 0, FehrCode)
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(87)
            DOKCaption1 = "#i3#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 8, 0, 0, FehrCode)
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(88)
            DOKCaption1 = "#i4#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 8, 0, 0, FehrCode)
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(89)
            DOKCaption1 = "#i5#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 8, 0, 0, FehrCode)
        ElseIf bau.form28_bmethode = 5 Then
            ' Method 5 uses entries 90 to 94. A value outside 1 to 5 matches no branch, and #i1#
            ' to #i5# stay in the document as they are.
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(90)
            DOKCaption1 = "#i1#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 8, 0, 0, FehrCode)
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(91)
            DOKCaption1 = "#i2#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 8, 0, 0, FehrCode)
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(92)
            DOKCaption1 = "#i3#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 8, 0, 0, FehrCode)
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(93)
            DOKCaption1 = "#i4#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 8, 0, 0, FehrCode)
            wordrange = DOCVentil
            DOKCaption = DRUCKDIALOG(94)
            DOKCaption1 = "#i5#" : WORDErsetzen(wordrange, DOKCaption, DOKCaption1, 0, 8, 0, 0, FehrCode)
        End If

        '

    End Sub

    '****************************************************************************************************************************************
    '****************************************************************************************************************************************
    Private Sub Ausgabe_SM_Massbild(ByVal DOCVentil As Object)
        Dim wordrange As Object
        Dim DOKCaption As String
        Dim DOKCaption_ As String
        Dim DOKCaption1 As String
        Dim DOKType As String = ""
        Dim DokData As String = ""
        ' b0 to b8 and DokData only receive outputs from Aufbereiten_SM_Materialcode; of its
        ' results, only DOKType is read afterwards.
        Dim b0 As String = ""
        Dim b1 As String = ""
        Dim b2 As String = ""
        Dim b3 As String = ""
        Dim b4 As String = ""
        Dim b5 As String = ""
        Dim b6 As String = ""
        Dim b7 As String = ""
        Dim b8 As String = ""
        Dim b9 As String = ""
        Dim b10 As String = ""
        Dim b11 As String = ""
        Dim b12 As String = ""
        Dim bNr As String = ""
        Dim FehrCode As Integer
        '
        Dim BildName As String = ""

        ' Placement values in the units WORDGrafikBoxBild and WORDTextBox expect; they are set
        ' just before each call.
        Dim einbgx As Single
        Dim einbgy As Single
        Dim einbgh As Single
        Dim einbgb As Single
        '
        Dim i0 As Integer


        '************************************************************************************
        'fuehre Dokumentation aus (Aenderungen im Doku-Pfad und in den anderen Ausgabe-Modulen vorbehalten !)
        'SM-Massbild
        DOKCaption_ = "#i_null#"
        '
        Utility.Utility_ErrPos = "01:Ausgabe_SM_Massbild"

        '*************************************************************************************************
        i0 = GlobalBufferV4.bau.EndAus_SpezialVentilAktiviert

        ' BILD5 is the default picture, kept when the series code matches none of the cases below.
        BildName = Utility_ProgPfadSystemBilder & "P0100_BILD5_DRUCKER.PNG"
        ' Mid takes characters 6 and 7 of the internal series string, uppercased, so "abcdeff…"
        ' yields "FF". A string shorter than 6 characters yields "", and the default picture
        ' stays.
        If UCase(Mid(GlobalBufferV4.bau.form1_VentilSerieIntern, 6, 2)) = "FF" Then
            BildName = Utility_ProgPfadSystemBilder & "P0100_BILD5_DRUCKER.PNG" '
            ' Only the FF series asks for the connection material code; the picture changes only
            ' when the returned DOKType is exactly "FESTFLANSCH".
            Aufbereiten_SM_Materialcode("ANSCHLUSS", "", DOKType, b0, DokData, b1, b2, b3, b4, b5, b6, b7, b8)
            If DOKType = "FESTFLANSCH" Then BildName = Utility_ProgPfadSystemBilder & "P0100_BILD9_DRUCKER.PNG" '
        ElseIf UCase(Mid(GlobalBufferV4.bau.form1_VentilSerieIntern, 6, 2)) = "GG" Then
            ' GG series picture.
            BildName = Utility_ProgPfadSystemBilder & "P0100_BILD6_DRUCKER.PNG" '
        End If

        ' -1 is the Visual Basic value of True. When the special valve flag is set, a matching
        ' SP_Massbild code overrides the picture chosen from the series. That comparison is
        ' case-sensitive, unlike the series test, and an unmatched code keeps the earlier choice.
        If i0 = -1 Then
            If GlobalBufferV4.bau.SP_Massbild = "FF" Then
                BildName = Utility_ProgPfadSystemBilder & "P0100_BILD5_DRUCKER.PNG" '
            ElseIf GlobalBufferV4.bau.SP_Massbild = "GG" Then
                BildName = Utility_ProgPfadSystemBilder & "P0100_BILD6_DRUCKER.PNG" '
            ElseIf GlobalBufferV4.bau.SP_Massbild = "FG" Then
                BildName = Utility_ProgPfadSystemBilder & "P0100_BILD7_DRUCKER.PNG" '
            ElseIf GlobalBufferV4.bau.SP_Massbild = "GF" Then
                BildName = Utility_ProgPfadSystemBilder & "P0100_BILD8_DRUCKER.PNG" '
            ElseIf GlobalBufferV4.bau.SP_Massbild = "XF" Then
                ' XF selects BILD9, the same picture the FESTFLANSCH case picks for an FF series.
                BildName = Utility_ProgPfadSystemBilder & "P0100_BILD9_DRUCKER.PNG" '
            ElseIf GlobalBufferV4.bau.SP_Massbild = "XG" Then
                BildName = Utility_ProgPfadSystemBilder & "P0100_BILD10_DRUCKER.PNG" '
            End If
        End If

        ' The picture is chosen and the material code is queried even when this flag ends the
        ' routine here, so nothing is placed in the document in that case.
        If bau.druopt_sonderdruck0 = -1 Then Exit Sub '******************************************************************************************

        ' When the file is not found, neither the picture nor its caption text box is added.
        If UTILITYFindeDatei(BildName, "") = True Then
            ' These are the same picture coordinates that Ausgabe_S_Massbild uses, so both drawing
            ' types land at the same spot.
            einbgx = 160 : einbgy = 196 : einbgh = 30 : einbgb = 38
            ' ScreenUpdating on the passed object is switched off while the picture and text box
            ' are inserted, and switched back on after both.
            DOCVentil.ScreenUpdating = False
            'Grafik - SM - Massbild
            WORDGrafikBoxBild(DOCVentil, BildName, einbgx, einbgy, einbgh, einbgb, 0)
            'zum SM-Massbild gehoerender text in der GRAFIK BOX
            DOKCaption = DRUCKDIALOG(97) & Utility_NL & DRUCKDIALOG(98)
            ' The caption joins DRUCKDIALOG entries 97 and 98 with Utility_NL. It goes into an
            ' Arial text box at its own position, left of the picture and starting slightly lower.
            einbgx = 120 : einbgy = 200 : einbgh = 30 : einbgb = 6
            WORDTextBox(DOCVentil, einbgx, einbgy, einbgh, einbgb, DOKCaption, "Arial", 0, 7, 0, 0, "")
            ' Screen updating is restored only inside this If, matching the only place where it
            ' was switched off.
            DOCVentil.ScreenUpdating = True
        End If


        '************************************************************************************
    End Sub

    '****************************************************************************************************************************************
    '****************************************************************************************************************************************
    Private Sub Ausgabe_S_Massbild(ByVal DOCVentil As Object)
        Dim wordrange As Object
        Dim DOKCaption As String
        Dim DOKCaption_ As String
        Dim DOKCaption0 As String
        Dim DOKCaption1 As String
        Dim DOKType As String
        Dim BildName As String
        Dim FehrCode As Integer
        Dim i0 As Integer
        Dim einbgx As Single
        Dim einbgy As Single
        Dim einbgh As Single
        Dim einbgb As Single
        '
        'Bilder
        DOKCaption0 = ""
        DOKCaption_ = "#i_null#"
        '
        Utility.Utility_ErrPos = "01:Ausgabe_S_Massbild"
        'Bilddarstellung Schweissmanschette / Standart- bzw. besondere Massbilder

        '*************************************************************************************************
        i0 = GlobalBufferV4.bau.EndAus_SpezialVentilAktiviert

        ' Kontrolle_S_ZubehoerAufSchweissende writes a two-character code into DOKCaption0, which
        ' is cleared first so that no code leaves the default picture.
        Kontrolle_S_ZubehoerAufSchweissende(DOKCaption0)
        'heraussuchen Bilddateinamen
        'Masse: Breite B, Laenge L1 (14X ), Gewindelaenge (L2) und (L3), Baulaenge (L4), Nippel : Laenge (L5)
        'BAULAENGE L4 RADIAL : L4 = L1 + L2.

        BildName = Utility_ProgPfadSystemBilder & "P0100_BILD1_DRUCKER.PNG"
        ' "++" selects BILD2, "-+" selects BILD3 and "+-" selects BILD4. Any other code, including
        ' "" or "--", keeps BILD1.
        If DOKCaption0 = "++" Then BildName = Utility_ProgPfadSystemBilder & "P0100_BILD2_DRUCKER.PNG"
        If DOKCaption0 = "-+" Then BildName = Utility_ProgPfadSystemBilder & "P0100_BILD3_DRUCKER.PNG"
        If DOKCaption0 = "+-" Then BildName = Utility_ProgPfadSystemBilder & "P0100_BILD4_DRUCKER.PNG"
        '

        If i0 = -1 Then
            'Besonderes Massbild
        End If


        ' As in the SM routine, this flag ends the routine after the picture choice, before
        ' anything is placed.
        If bau.druopt_sonderdruck0 = -1 Then Exit Sub '******************************************************************************************

        'Grafik
        If UTILITYFindeDatei(BildName, "") = True Then
            ' Same placement as the SM drawing, but no caption text box is added for this picture.
            einbgx = 160 : einbgy = 196 : einbgh = 30 : einbgb = 38
            DOCVentil.ScreenUpdating = False
            'S - Massbild
            WORDGrafikBoxBild(DOCVentil, BildName, einbgx, einbgy, einbgh, einbgb, 0)
            ' Screen updating is switched back on right after the single picture insert.
            DOCVentil.ScreenUpdating = True
            '
        End If
        'Falls die Grafik nicht gefunden wird, mache nichts
        '
    End Sub

End Module
