' Builds a printable summary of the current data set in the RichTextBox RTB2, saves it as an RTF
' file in the local temp folder, and prints that file through WordPad. The fixed order of sections
' is: title, remarks, pressure values, left and right connection blocks, medium, sizes and
' characteristic values, differential pressure, drive, closing remarks and sign-off. Each value is
' produced by calling an Ausgabe_* routine, which leaves its results in the shared
' WORDUtility_SWert* and WORDUtility_Bild* fields. Those fields are read at once, padded to a
' column, joined with DRUCKDIALOG labels and passed to QuickText. Because the next Ausgabe_* call
' overwrites the shared fields, the order of calls and reads matters throughout. Option Strict Off
' lets the Object argument sspada and the Boolean/Integer conversions at the end compile without
' casts.
Option Strict Off
Option Explicit On

Imports DatenLibrary.Ini

Partial Public Class daten1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing. Its inputs are GlobalBufferV2.bau, the DRUCKDIALOG
    ''' text array and the values the Ausgabe_* routines leave behind. Its outputs are the contents
    ''' of RTB2, the saved RTF file and the printout.
    ''' </summary>
    Private Sub QuickAusdruck()
        Dim i As Integer
        Dim dateiname As String
        Dim vor As String
        Dim h As String
        Dim h1 As String
        Dim h_ASME As String
        Dim bild As String
        ' Declared as Object and never assigned in this method; the same variable is passed to
        ' every Ausgabe_* call.
        Dim sspada As Object

        '   Einstellungen
        Utility.Utility_ErrPos = "01:QuickAusdruck"

        '   Dateiname
        dateiname = UTILITYPfadUCase(Utility.Utility_Lokal_Babsy32TempDir & Utility.Utility_ProgName)
        ' The program name is upper-case (UTILITYVorbelegung), so the ".EXE" pattern matches; the
        ' folder is upper-cased only where the file system ignores case. For example, a temp dir
        ' of "C:\TEMP\" and "P0102.EXE" give "C:\TEMP\P0102_Quick.RTF".
        UTILITYStringReplace(".EXE", "_Quick.RTF", dateiname)
        ' A file left from an earlier run under the same name is deleted before the new document
        ' is written to it.
        If UTILITYFindeDatei(dateiname, "") Then Kill(dateiname)
        ' Every Ausgabe_* call below runs while this flag is -1; it is set back to 0 only after
        ' the last value has been read, just before saving.
        WORDUtility_NurWerte = -1

        RTB2.ReadOnly = False
        ' Starts from an empty document so that text from a previous printout does not remain in
        ' RTB2.
        RTB2.Clear()

        ' Replaces every "~" with a space, in place, in DRUCKDIALOG entries 12 to 100. Entries
        ' below 12, such as 7 to 10 used further down, are not touched. On a later call there is
        ' nothing left to replace, so repeating the loop changes nothing.
        For i = 12 To 100
            UTILITYStringReplace("~", " ", DRUCKDIALOG(i))
        Next
        ' These are padding sources. Mid(x & vor, 1, 30) pads or cuts x to the 30-character column
        ' ABSTANDNorm: "16 bar" (6 characters) becomes "16 bar" plus 24 spaces, and a 35-character
        ' value loses its last 5 characters. h_ASME supplies the 59-space indent
        ' ABSTANDPrueinspektion used for the ASME lines.
        vor = Space(30)
        h_ASME = Space(60)
        Dim ABSTANDNorm As Integer
        Dim ABSTANDPrueinspektion As Integer
        ABSTANDNorm = 30
        ABSTANDPrueinspektion = 59

        '   TitelText
        h = Utility_ModulTitel_Ausdruck
        ' Only the first five characters, upper-cased, choose the suffix. "va500-12" and "VA500"
        ' both add DRUCKDIALOG(9), "VA510x" adds DRUCKDIALOG(10), and any other value leaves the
        ' plain title.
        Select Case UCase(Mid(GlobalBufferV2.bau.form2_armaturintern, 1, 5))
            Case "VA500"
                h = h & " " & DRUCKDIALOG(9)
            Case "VA510"
                h = h & " " & DRUCKDIALOG(10)
        End Select
        ' The title is size 12 and passes -1, -1 in the eighth and ninth arguments, the same pair
        ' the later section headings pass; the subtitle below is size 10 with 0, 0.
        QuickText(0, "KeinBild", h, "", "Arial", 12, "", -1, -1, "", 0)
        h = Utility_ModulTitel_Ausdruck1
        QuickText(0, "KeinBild", h, "", "Arial", 10, "", 0, 0, "", 0)

        ' Vorblattdaten
        RTB2.SelectionFont = New Font("Arial", 8)
        ' Inserting vbCr at the caret with an 8-point Arial selection font produces an empty line;
        ' the same two-step pattern starts each later section.
        RTB2.SelectedText = vbCr
        h = Trim(GlobalBufferV2.bau.ModulBezeichnung)
        QuickText(0, "KeinBild", DRUCKDIALOG(12), h, "", 8, "", 0, 0, "", 0)
        '       ersetzen von r/n gegen spaces
        UTILITYUnicode_AufString(GlobalBufferV2.bau.form1_Bemerkung1_Unicode, GlobalBufferV2.bau.form1_Bemerkung1)
        h = Trim(GlobalBufferV2.bau.form1_Bemerkung1)
        QuickText(0, "KeinBild", DRUCKDIALOG(13), h, "", 8, "", 0, 0, "", 0)
        '       ersetzen von r/n gegen spaces
        UTILITYUnicode_AufString(GlobalBufferV2.bau.form1_Bemerkung2_Unicode, GlobalBufferV2.bau.form1_Bemerkung2)
        h = Trim(GlobalBufferV2.bau.form1_Bemerkung2)
        QuickText(0, "KeinBild", DRUCKDIALOG(14), h, "", 8, "", 0, 0, "", 0)
        '       ersetzen von r/n gegen spaces
        UTILITYUnicode_AufString(GlobalBufferV2.bau.form1_Bemerkung3_Unicode, GlobalBufferV2.bau.form1_Bemerkung3)
        h = Trim(GlobalBufferV2.bau.form1_Bemerkung3)
        QuickText(0, "KeinBild", DRUCKDIALOG(14), h, "", 8, "", 0, 0, "", 0)
        '       ersetzen von r/n gegen spaces
        UTILITYUnicode_AufString(GlobalBufferV2.bau.form1_Bemerkung4_Unicode, GlobalBufferV2.bau.form1_Bemerkung4)
        h = Trim(GlobalBufferV2.bau.form1_Bemerkung4)
        QuickText(0, "KeinBild", DRUCKDIALOG(14), h, "", 8, "", 0, 0, "", 0)

        ' Hydrauliksystem
        RTB2.SelectionFont = New Font("Arial", 8)
        RTB2.SelectedText = vbCr
        QuickText(0, "", DRUCKDIALOG(15), "", "Arial", 8, "", -1, -1, "", 0)

        '   normpruefdruck
        If RTrim(GlobalBufferV2.bau.form2_Norm) = "DIN" Then
            ' For norm "DIN" the material number comes from form2_wstnr(0), for "ASTM" from
            ' form2_wstnr(1); either is cut to 10 characters. Because of RTrim, trailing spaces in
            ' form2_Norm do not matter, so "DIN  " still matches.
            h = Mid(GlobalBufferV2.bau.form2_wstnr(0), 1, 10)
        ElseIf RTrim(GlobalBufferV2.bau.form2_Norm) = "ASTM" Then
            h = Mid(GlobalBufferV2.bau.form2_wstnr(1), 1, 10)
        End If
        h = Mid(h & vor, 1, ABSTANDNorm)
        h1 = GlobalBufferV2.bau.form2_spezbz
        ' Layout of the line: label 16, the material number padded to 30 characters, label 17,
        ' then form2_spezbz unpadded.
        h = DRUCKDIALOG(16) & h & DRUCKDIALOG(17) & h1
        QuickText(0, "", h, "", "", 8, "", 0, 0, "", 0)

        '   berechnungdruck - regeltabellen_ti
        If Trim(GlobalBufferV2.bau.form2_Norm) = "ASTM" Then
            h = Trim(GlobalBufferV2.bau.form2_bertabname)
            QuickText(0, "", DRUCKDIALOG(18), h, "", 8, "", 0, 0, "", 0)
        End If

        If GlobalBufferV2.bau.form2_iausleg(0) = True Then
            '       normpruefdruck,considered
            Ausgabe_temp(sspada)
            ' Ausgabe_temp's two values are joined and padded into h before Ausgabe_berechpn
            ' overwrites the shared fields. The second column is filled only if berechpn leaves a
            ' non-blank SWert; otherwise label 21 ends the line.
            h = WORDUtility_SWert & " " & WORDUtility_SWert1
            h = Mid(h & vor, 1, ABSTANDNorm)
            Ausgabe_berechpn(sspada)
            h1 = ""
            If Trim(WORDUtility_SWert) <> "" Then
                h1 = WORDUtility_SWert & " " & WORDUtility_SWert1
            End If
            h = DRUCKDIALOG(19) & h & DRUCKDIALOG(21) & h1
            QuickText(0, "", h, "", "", 8, "", 0, 0, "", 0)
        End If

        '   Einstellungen
        If GlobalBufferV2.bau.form2_iausleg(1) = True Then
        End If
        If GlobalBufferV2.bau.form2_iausleg(0) = True Then
            '       druck vorfahrtabelle
            Ausgabe_druck(sspada)
            ' The same order rule applies: Ausgabe_druck's values are stored in h before
            ' Ausgabe_maxpa runs. Here the picture name goes into h1 and maxpa's value text into
            ' bild, the reverse of how those variables are used elsewhere. QuickText receives h1
            ' as its picture argument.
            h = WORDUtility_SWert & " " & WORDUtility_SWert1
            h = Mid(h & vor, 1, ABSTANDNorm)
            Ausgabe_maxpa(sspada)
            h1 = ""
            If Trim(WORDUtility_Bild) <> "" Then
                h1 = WORDUtility_Bild
            End If
            bild = WORDUtility_SWert & " " & WORDUtility_SWert1
            h = DRUCKDIALOG(20) & h & DRUCKDIALOG(22) & bild
            QuickText(0, h1, h, "", "", 8, "", 0, 0, "", 0)

            '       prued druck
            Ausgabe_pruedr(sspada)
            ' This line has no picture and no second column; bild is reset so that nothing from
            ' the line above carries over.
            h = WORDUtility_SWert & " " & WORDUtility_SWert1
            h = Mid(h & vor, 1, ABSTANDNorm)
            bild = ""
            h = DRUCKDIALOG(73) & h & DRUCKDIALOG(74)
            QuickText(0, "", h, "", "", 8, "", 0, 0, "", 0)
        End If
        ' For form2_iausleg(1) the same druck/maxpa pair is printed with labels 23 and 24 instead
        ' of 20 and 22. If both flags are set, both lines appear, each with its own fresh pair of
        ' calls.
        If GlobalBufferV2.bau.form2_iausleg(1) = True Then
            '       druck rueckfahrtabelle
            Ausgabe_druck(sspada)
            h = WORDUtility_SWert & " " & WORDUtility_SWert1
            h = Mid(h & vor, 1, ABSTANDNorm)
            Ausgabe_maxpa(sspada)
            h1 = ""
            If Trim(WORDUtility_Bild) <> "" Then
                h1 = WORDUtility_Bild
            End If
            bild = WORDUtility_SWert & " " & WORDUtility_SWert1
            h = DRUCKDIALOG(23) & h & DRUCKDIALOG(24) & bild
            QuickText(0, h1, h, "", "", 8, "", 0, 0, "", 0)
        End If

        ' oele
        RTB2.SelectionFont = New Font("Arial", 8)
        RTB2.SelectedText = vbCr

        ' Anschluß A+B
        '--------------
        If GlobalBufferV2.bau.form2_ianschlussL(0) = True Then
            QuickText(0, "", DRUCKDIALOG(25), "", "Arial", 8, "", -1, -1, "", 0)

            '        leitungsquer/vorfahrten
            If GlobalBufferV2.bau.form2_iausleg(0) = True Then
                Ausgabe_daL(sspada)
                h = WORDUtility_SWert & " " & WORDUtility_SWert1
                h = Mid(h & vor, 1, ABSTANDNorm)
                h = DRUCKDIALOG(27) & h
                ' A -1 in the last QuickText argument appears only on lines that are followed at
                ' once by another QuickText call. Here that next call is label 30, which passes -1
                ' in the eighth argument.
                QuickText(0, "", h, "", "", 8, "", 0, 0, "", -1)
                h = DRUCKDIALOG(30)
                QuickText(0, "KeinBild", h, "", "", 8, "", -1, 0, "", 0)
                Ausgabe_diL(sspada)
                h = WORDUtility_SWert & " " & WORDUtility_SWert1
                h = Mid(h & vor, 1, ABSTANDNorm)
                Ausgabe_seerfL(sspada)
                ' The picture is taken from Ausgabe_seerfL before Ausgabe_seL overwrites the
                ' shared fields. As a result, the picture printed with the line below belongs to
                ' seerfL, while its text comes from seL.
                bild = WORDUtility_Bild
                h1 = WORDUtility_SWert & " " & WORDUtility_SWert1
                h = DRUCKDIALOG(28) & h & DRUCKDIALOG(31) & h1
                QuickText(0, "", h, "", "", 8, "", 0, 0, "", 0)
                Ausgabe_seL(sspada)
                h = WORDUtility_SWert & " " & WORDUtility_SWert1
                h = Mid(h & vor, 1, ABSTANDNorm)
                ' The third column of this line is the constant text "DIN EN 12516-2", not a
                ' computed value.
                h1 = "DIN EN 12516-2"
                h = DRUCKDIALOG(29) & h & DRUCKDIALOG(32) & h1
                QuickText(0, bild, h, "", "", 8, "", 0, 0, "", 0)

                'ASME
                If ASME_Druckstufe_SE_Eintritt <> "" Then
                    ' This part runs only when ASME_Druckstufe_SE_Eintritt is non-empty.
                    ' form2_itabtyp 0, 1 or 2 selects " STD", " SPL" or " LTD". For example, "600"
                    ' with itabtyp 1 prints 59 spaces, then label 76, then "CL 600 SPL".
                    Select Case GlobalBufferV2.bau.form2_itabtyp
                        Case 0
                            h1 = " STD"
                        Case 1
                            h1 = " SPL"
                        Case 2
                            h1 = " LTD"
                    End Select
                    h = DRUCKDIALOG(76) & "CL " & Trim(ASME_Druckstufe_SE_Eintritt)
                    h = Mid(h_ASME, 1, ABSTANDPrueinspektion) & h & h1
                    QuickText(0, "", h, "", "", 8, "", 0, 0, "", 0)
                End If
            End If

            ' rueckfahrventil
            If GlobalBufferV2.bau.form2_iausleg(1) = True Then
                ' In this branch each diameter line is followed by a size-6 note, DRUCKDIALOG(7)
                ' or (8); these entries are outside the "~" replacement range. The picture is the
                ' fixed name "INFO.BMP", not a value from Ausgabe_*.
                Ausgabe_daL(sspada)
                h = WORDUtility_SWert & " " & WORDUtility_SWert1
                h = Mid(h & vor, 1, ABSTANDNorm)
                h = DRUCKDIALOG(27) & h
                QuickText(0, "", h, "", "", 8, "", 0, 0, "", -1)
                h = DRUCKDIALOG(7)
                QuickText(0, "KeinBild", h, "", "", 6, "", 0, 0, "", 0)
                Ausgabe_diL(sspada)
                h = WORDUtility_SWert & " " & WORDUtility_SWert1
                h = Mid(h & vor, 1, ABSTANDNorm)
                h = DRUCKDIALOG(28) & h
                QuickText(0, "", h, "", "", 8, "", 0, 0, "", -1)
                h = DRUCKDIALOG(8)
                QuickText(0, "KeinBild", h, "", "", 6, "", 0, 0, "", 0)
                bild = "INFO.BMP"
                Ausgabe_seL(sspada)
                h = WORDUtility_SWert & " " & WORDUtility_SWert1
                h = Mid(h & vor, 1, ABSTANDNorm)
                h1 = ""
                h = DRUCKDIALOG(29) & h & h1
                QuickText(0, bild, h, "", "", 8, "", 0, 0, "", 0)
            End If
        End If

        If GlobalBufferV2.bau.form2_ianschlussL(1) = True Then
            '      flansch
            QuickText(0, "", DRUCKDIALOG(66), "", "Arial", 8, "", -1, -1, "", 0)
            ' Both flange routines run before anything is read. SWert fills the main line,
            ' WORDUtility_Bild is used only when non-blank, and SWert2/SWert3 form a size-6 line
            ' underneath.
            Ausgabe_flanschL(sspada)
            Ausgabe_flanschtextL(sspada)
            h = WORDUtility_SWert
            h = Mid(h & vor, 1, ABSTANDNorm)
            bild = ""
            If Trim(WORDUtility_Bild) <> "" Then
                bild = WORDUtility_Bild
            End If

            h = DRUCKDIALOG(68) & h
            QuickText(0, bild, h, "", "", 8, "", 0, 0, "", 0)
            h = WORDUtility_SWert2 & " " & WORDUtility_SWert3
            QuickText(0, "", h, "", "", 6, "", 0, 0, "", 0)
        End If
        '    oele
        If GlobalBufferV2.bau.form2_ianschlussL(2) = True Then
            QuickText(0, "", DRUCKDIALOG(66), "", "Arial", 8, "", -1, -1, "", 0)

            '        schweissender sphaerisch
            Ausgabe_schweissendenormL(sspada)
            ' One pair of calls serves both flag branches below. SWert to SWert4 are read with no
            ' further Ausgabe_* call, so iausleg(0) and iausleg(1) print the same values in
            ' different arrangements.
            Ausgabe_schweissendenormtextL(sspada)
            If GlobalBufferV2.bau.form2_iausleg(0) = True Then
                h = WORDUtility_SWert
                h = Mid(h & vor, 1, ABSTANDNorm)
                bild = ""
                If Trim(WORDUtility_Bild) <> "" Then
                    bild = WORDUtility_Bild
                End If
                h = DRUCKDIALOG(72) & h
                QuickText(0, bild, h, "", "", 8, "", 0, 0, "", -1)
                h = DRUCKDIALOG(30)
                QuickText(0, "KeinBild", h, "", "", 8, "", -1, 0, "", 0)
                h = WORDUtility_SWert1
                h = Mid(h & vor, 1, ABSTANDNorm)
                h1 = WORDUtility_SWert3
                h = DRUCKDIALOG(27) & h & DRUCKDIALOG(31) & h1
                QuickText(0, "", h, "", "", 8, "", 0, 0, "", 0)
                h = WORDUtility_SWert2
                h = Mid(h & vor, 1, ABSTANDNorm)
                h1 = WORDUtility_SWert4
                h = DRUCKDIALOG(28) & h & DRUCKDIALOG(32) & h1
                QuickText(0, "", h, "", "", 8, "", 0, 0, "", 0)
            End If
            If GlobalBufferV2.bau.form2_iausleg(1) = True Then
                h = WORDUtility_SWert
                h = Mid(h & vor, 1, ABSTANDNorm)
                bild = ""
                If Trim(WORDUtility_Bild) <> "" Then
                    bild = WORDUtility_Bild
                End If
                h = DRUCKDIALOG(72) & h
                QuickText(0, bild, h, "", "", 8, "", 0, 0, "", -1)
                h = WORDUtility_SWert3
                QuickText(0, "KeinBild", h, "", "", 6, "", 0, 0, "", 0)
                h = WORDUtility_SWert1
                h = Mid(h & vor, 1, ABSTANDNorm)
                h = DRUCKDIALOG(27) & h
                QuickText(0, "", h, "", "", 8, "", 0, 0, "", -1)
                h = WORDUtility_SWert4
                QuickText(0, "KeinBild", h, "", "", 6, "", 0, 0, "", 0)
                h = WORDUtility_SWert2
                h = Mid(h & vor, 1, ABSTANDNorm)
                h = DRUCKDIALOG(28) & h
                QuickText(0, "", h, "", "", 8, "", 0, 0, "", 0)
            End If
        End If

        If GlobalBufferV2.bau.form2_ianschlussL(3) = True Then
            '      nennweite
            QuickText(0, "", DRUCKDIALOG(66), "", "Arial", 8, "", -1, -1, "", 0)
            ' The nominal-size block always shows "INFO.BMP" and a size-6 note that joins
            ' DRUCKDIALOG(7) and (8).
            Ausgabe_nennweiteL(sspada)
            Ausgabe_nennweitetextL(sspada)
            h = WORDUtility_SWert
            h = Mid(h & vor, 1, ABSTANDNorm)
            bild = "INFO.BMP"
            h = DRUCKDIALOG(69) & h
            QuickText(0, bild, h, "", "", 8, "", 0, 0, "", 0)
            h = DRUCKDIALOG(7) & " " & DRUCKDIALOG(8)
            QuickText(0, "", h, "", "", 6, "", 0, 0, "", 0)
        End If

        If GlobalBufferV2.bau.form2_ianschlussL(4) = True Then
            '      altern muffe L
            QuickText(0, "", DRUCKDIALOG(66), "", "Arial", 8, "", -1, -1, "", 0)
            Ausgabe_muffeL(sspada)
            Ausgabe_muffetextL(sspada)
            h = WORDUtility_SWert
            h = Mid(h & vor, 1, ABSTANDNorm)
            bild = ""
            If Trim(WORDUtility_Bild) <> "" Then
                bild = WORDUtility_Bild
            End If
            h = DRUCKDIALOG(71) & h
            QuickText(0, bild, h, "", "", 8, "", 0, 0, "", 0)
            h = WORDUtility_SWert2 & " " & WORDUtility_SWert3
            QuickText(0, "", h, "", "", 6, "", 0, 0, "", 0)
        End If

        If GlobalBufferV2.bau.form2_ianschlussL(5) = True Then
            '      temp werte
        End If

        ' oele
        RTB2.SelectionFont = New Font("Arial", 8)
        RTB2.SelectedText = vbCr

        ' Anschluß A+B
        '--------------
        If GlobalBufferV2.bau.form2_ianschlussR(6) = True And GlobalBufferV2.bau.form2_ianschlussL(0) = True Or GlobalBufferV2.bau.form2_ianschlussR(0) = True Then
            QuickText(0, "", DRUCKDIALOG(26), "", "Arial", 8, "", -1, -1, "", 0)

            '        leitungsquer/vorfahrten
            If GlobalBufferV2.bau.form2_iausleg(0) = True Then
                ' This mirrors the left-side sequence, using the R routines and
                ' ASME_Druckstufe_SE_Austritt. The same rule holds: the picture comes from seerfR
                ' before seR overwrites the fields.
                Ausgabe_daR(sspada)
                h = WORDUtility_SWert & " " & WORDUtility_SWert1
                h = Mid(h & vor, 1, ABSTANDNorm)
                h = DRUCKDIALOG(27) & h
                QuickText(0, "", h, "", "", 8, "", 0, 0, "", -1)
                h = DRUCKDIALOG(30)
                QuickText(0, "KeinBild", h, "", "", 8, "", -1, 0, "", 0)
                Ausgabe_diR(sspada)
                h = WORDUtility_SWert & " " & WORDUtility_SWert1
                h = Mid(h & vor, 1, ABSTANDNorm)
                Ausgabe_seerfR(sspada)
                bild = WORDUtility_Bild
                h1 = WORDUtility_SWert & " " & WORDUtility_SWert1
                h = DRUCKDIALOG(28) & h & DRUCKDIALOG(31) & h1
                QuickText(0, "", h, "", "", 8, "", 0, 0, "", 0)
                Ausgabe_seR(sspada)
                h = WORDUtility_SWert & " " & WORDUtility_SWert1
                h = Mid(h & vor, 1, ABSTANDNorm)
                h1 = "DIN EN 12516-2"
                h = DRUCKDIALOG(29) & h & DRUCKDIALOG(32) & h1
                QuickText(0, bild, h, "", "", 8, "", 0, 0, "", 0)

                'ASME
                If ASME_Druckstufe_SE_Austritt <> "" Then
                    Select Case GlobalBufferV2.bau.form2_itabtyp
                        Case 0
                            h1 = " STD"
                        Case 1
                            h1 = " SPL"
                        Case 2
                            h1 = " LTD"
                    End Select
                    h = DRUCKDIALOG(76) & "CL " & Trim(ASME_Druckstufe_SE_Austritt)
                    h = Mid(h_ASME, 1, ABSTANDPrueinspektion) & h & h1
                    QuickText(0, "", h, "", "", 8, "", 0, 0, "", 0)
                End If
            End If

            '        rueckfahrventil
            If GlobalBufferV2.bau.form2_iausleg(1) = True Then
                Ausgabe_daR(sspada)
                h = WORDUtility_SWert & " " & WORDUtility_SWert1
                h = Mid(h & vor, 1, ABSTANDNorm)
                h = DRUCKDIALOG(27) & h
                QuickText(0, "", h, "", "", 8, "", 0, 0, "", -1)
                h = DRUCKDIALOG(7)
                QuickText(0, "KeinBild", h, "", "", 6, "", 0, 0, "", 0)
                Ausgabe_diR(sspada)
                h = WORDUtility_SWert & " " & WORDUtility_SWert1
                h = Mid(h & vor, 1, ABSTANDNorm)
                h = DRUCKDIALOG(28) & h
                QuickText(0, "", h, "", "", 8, "", 0, 0, "", -1)
                h = DRUCKDIALOG(8)
                QuickText(0, "KeinBild", h, "", "", 6, "", 0, 0, "", 0)
                bild = "INFO.BMP"
                Ausgabe_seR(sspada)
                h = WORDUtility_SWert & " " & WORDUtility_SWert1
                h = Mid(h & vor, 1, ABSTANDNorm)
                h1 = ""
                h = DRUCKDIALOG(29) & h & h1
                QuickText(0, bild, h, "", "", 8, "", 0, 0, "", 0)
            End If
        End If

        If GlobalBufferV2.bau.form2_ianschlussR(6) = True And GlobalBufferV2.bau.form2_ianschlussL(1) = True Or GlobalBufferV2.bau.form2_ianschlussR(1) = True Then
            '      flansch
            QuickText(0, "", DRUCKDIALOG(67), "", "Arial", 8, "", -1, -1, "", 0)
            Ausgabe_flanschR(sspada)
            Ausgabe_flanschtextR(sspada)
            h = WORDUtility_SWert
            h = Mid(h & vor, 1, ABSTANDNorm)
            bild = ""
            If Trim(WORDUtility_Bild) <> "" Then
                bild = WORDUtility_Bild
            End If

            h = DRUCKDIALOG(68) & h
            QuickText(0, bild, h, "", "", 8, "", 0, 0, "", 0)
            h = WORDUtility_SWert2 & " " & WORDUtility_SWert3
            QuickText(0, "", h, "", "", 6, "", 0, 0, "", 0)
        End If

        '    oele
        If GlobalBufferV2.bau.form2_ianschlussR(6) = True And GlobalBufferV2.bau.form2_ianschlussL(2) = True Or GlobalBufferV2.bau.form2_ianschlussR(2) = True Then
            ' All right-side blocks use heading 67 where the left side uses 66.
            QuickText(0, "", DRUCKDIALOG(67), "", "Arial", 8, "", -1, -1, "", 0)

            '      schweissender sphaerisch
            Ausgabe_schweissendenormR(sspada)
            Ausgabe_schweissendenormtextR(sspada)
            If GlobalBufferV2.bau.form2_iausleg(0) = True Then
                h = WORDUtility_SWert
                h = Mid(h & vor, 1, ABSTANDNorm)
                bild = ""
                If Trim(WORDUtility_Bild) <> "" Then
                    bild = WORDUtility_Bild
                End If
                h = DRUCKDIALOG(72) & h
                QuickText(0, bild, h, "", "", 8, "", 0, 0, "", -1)
                h = DRUCKDIALOG(30)
                QuickText(0, "KeinBild", h, "", "", 8, "", -1, 0, "", 0)
                h = WORDUtility_SWert1
                h = Mid(h & vor, 1, ABSTANDNorm)
                h1 = WORDUtility_SWert3
                h = DRUCKDIALOG(27) & h & DRUCKDIALOG(31) & h1
                QuickText(0, "", h, "", "", 8, "", 0, 0, "", 0)
                h = WORDUtility_SWert2
                h = Mid(h & vor, 1, ABSTANDNorm)
                h1 = WORDUtility_SWert4
                h = DRUCKDIALOG(28) & h & DRUCKDIALOG(32) & h1
                QuickText(0, "", h, "", "", 8, "", 0, 0, "", 0)
            End If
            If GlobalBufferV2.bau.form2_iausleg(1) = True Then
                ' Unlike the left side, this iausleg(1) branch prints SWert3 and SWert4 together
                ' on one 8-point line instead of as two size-6 notes, and it uses no -1
                ' continuation flags.
                h = WORDUtility_SWert
                h = Mid(h & vor, 1, ABSTANDNorm)
                bild = ""
                If Trim(WORDUtility_Bild) <> "" Then
                    bild = WORDUtility_Bild
                End If
                h = DRUCKDIALOG(72) & h
                QuickText(0, bild, h, "", "", 8, "", 0, 0, "", 0)
                h = WORDUtility_SWert3
                h1 = WORDUtility_SWert4
                h = h & " " & h1
                QuickText(0, "", h, "", "", 8, "", 0, 0, "", 0)
                h = WORDUtility_SWert1
                h = Mid(h & vor, 1, ABSTANDNorm)
                h = DRUCKDIALOG(27) & h
                QuickText(0, "", h, "", "", 8, "", 0, 0, "", 0)
                h = WORDUtility_SWert2
                h = Mid(h & vor, 1, ABSTANDNorm)
                h = DRUCKDIALOG(28) & h
                QuickText(0, "", h, "", "", 8, "", 0, 0, "", 0)
            End If
        End If

        If GlobalBufferV2.bau.form2_ianschlussR(6) = True And GlobalBufferV2.bau.form2_ianschlussL(3) = True Or GlobalBufferV2.bau.form2_ianschlussR(3) = True Then
            '      nennweite
            QuickText(0, "", DRUCKDIALOG(67), "", "Arial", 8, "", -1, -1, "", 0)
            Ausgabe_nennweiteR(sspada)
            Ausgabe_nennweitetextR(sspada)
            h = WORDUtility_SWert
            h = Mid(h & vor, 1, ABSTANDNorm)
            bild = "INFO.BMP"
            h = DRUCKDIALOG(69) & h
            QuickText(0, bild, h, "", "", 8, "", 0, 0, "", 0)
            h = DRUCKDIALOG(7) & " " & DRUCKDIALOG(8)
            QuickText(0, "", h, "", "", 6, "", 0, 0, "", 0)
        End If

        If GlobalBufferV2.bau.form2_ianschlussR(6) = True And GlobalBufferV2.bau.form2_ianschlussL(4) = True Or GlobalBufferV2.bau.form2_ianschlussR(4) = True Then
            '      altern muffe L
            QuickText(0, "", DRUCKDIALOG(67), "", "Arial", 8, "", -1, -1, "", 0)
            Ausgabe_muffeR(sspada)
            Ausgabe_muffetextR(sspada)
            h = WORDUtility_SWert
            h = Mid(h & vor, 1, ABSTANDNorm)
            bild = ""
            If Trim(WORDUtility_Bild) <> "" Then
                bild = WORDUtility_Bild
            End If
            h = DRUCKDIALOG(71) & h
            QuickText(0, bild, h, "", "", 8, "", 0, 0, "", 0)
            h = WORDUtility_SWert2 & " " & WORDUtility_SWert3
            QuickText(0, "", h, "", "", 6, "", 0, 0, "", 0)
        End If

        If GlobalBufferV2.bau.form2_ianschlussR(6) = True And GlobalBufferV2.bau.form2_ianschlussL(5) = True Or GlobalBufferV2.bau.form2_ianschlussR(5) = True Then
            '      temp werte
        End If

        ' Medium
        RTB2.SelectionFont = New Font("Arial", 8)
        RTB2.SelectedText = vbCr
        QuickText(0, "", DRUCKDIALOG(35), "", "Arial", 8, "", -1, -1, "", 0)
        ' The medium line is continued by label 39. The density is padded into h before
        ' Ausgabe_betriebsdaten overwrites the fields to supply the second column.
        Ausgabe_medium(sspada)
        h = WORDUtility_SWert
        h = Mid(h & vor, 1, ABSTANDNorm)
        h = DRUCKDIALOG(36) & h
        QuickText(0, "", h, "", "", 8, "", 0, 0, "", -1)
        h = DRUCKDIALOG(39)
        QuickText(0, "KeinBild", h, "", "", 8, "", -1, 0, "", 0)
        Ausgabe_dichte(sspada)
        h = WORDUtility_SWert & " " & WORDUtility_SWert1
        h = Mid(h & vor, 1, ABSTANDNorm)
        Ausgabe_betriebsdaten(sspada)
        h1 = WORDUtility_SWert & " " & WORDUtility_SWert1
        h = DRUCKDIALOG(37) & h & DRUCKDIALOG(40) & h1
        QuickText(0, "", h, "", "", 8, "", 0, 0, "", 0)
        ' A single call supplies both columns: SWert/SWert1 for the first and SWert2/SWert3 for
        ' the second.
        Ausgabe_massenstrom(sspada)
        h = WORDUtility_SWert & " " & WORDUtility_SWert1
        h = Mid(h & vor, 1, ABSTANDNorm)
        h1 = WORDUtility_SWert2 & " " & WORDUtility_SWert3
        h = DRUCKDIALOG(38) & h & DRUCKDIALOG(41) & h1
        QuickText(0, "", h, "", "", 8, "", 0, 0, "", 0)

        ' nennweite
        RTB2.SelectionFont = New Font("Arial", 8)
        RTB2.SelectedText = vbCr
        QuickText(0, "", DRUCKDIALOG(42), "", "Arial", 8, "", -1, -1, "", 0)
        Ausgabe_dn(sspada)
        ' A value of "50" becomes "DN 50" for DIN or "NPS 50" for ASTM before it is padded to 30
        ' characters.
        If RTrim(GlobalBufferV2.bau.form2_Norm) = "DIN" Then
            '        Nennweite DN
            h = "DN " & WORDUtility_SWert
        End If
        If RTrim(GlobalBufferV2.bau.form2_Norm) = "ASTM" Then
            '      mit einheit
            h = "NPS " & WORDUtility_SWert
        End If
        h = Mid(h & vor, 1, ABSTANDNorm)
        h = DRUCKDIALOG(43) & h
        QuickText(0, "", h, "", "", 8, "", 0, 0, "", -1)
        h = DRUCKDIALOG(44)
        QuickText(0, "KeinBild", h, "", "", 8, "", -1, 0, "", 0)
        Ausgabe_ds(sspada)
        h = WORDUtility_SWert & " " & WORDUtility_SWert1
        h = Mid(h & vor, 1, ABSTANDNorm)
        ' h already holds the Ausgabe_ds value, so only SWert2/SWert3 are taken from
        ' Ausgabe_begrenzungen_konstanten.
        Ausgabe_begrenzungen_konstanten(sspada)
        h1 = WORDUtility_SWert2 & " " & WORDUtility_SWert3
        h = DRUCKDIALOG(45) & h & DRUCKDIALOG(46) & h1
        QuickText(0, "", h, "", "", 8, "", 0, 0, "", 0)

        ' sitz
        Ausgabe_sitz(sspada)
        ' Both columns come from the same call. The seat line reads its second column from
        ' SWert4/SWert5, and the VS line below reads from SWert6/SWert7.
        h = WORDUtility_SWert & " " & WORDUtility_SWert1
        h = Mid(h & vor, 1, ABSTANDNorm)
        h1 = WORDUtility_SWert4 & " " & WORDUtility_SWert5
        h = DRUCKDIALOG(47) & h & DRUCKDIALOG(48) & h1
        QuickText(0, "", h, "", "", 8, "", 0, 0, "", 0)

        ' VS
        Ausgabe_vs(sspada)
        h = WORDUtility_SWert & " " & WORDUtility_SWert1
        h = Mid(h & vor, 1, ABSTANDNorm)
        h1 = WORDUtility_SWert6 & " " & WORDUtility_SWert7
        bild = ""
        If Trim(WORDUtility_Bild) <> "" Then
            bild = WORDUtility_Bild
        End If

        h = DRUCKDIALOG(49) & h & DRUCKDIALOG(50) & h1
        QuickText(0, bild, h, "", "", 8, "", 0, 0, "", 0)

        '   verteilanschlag
        Ausgabe_vaL(sspada)
        ' The left stop reads its picture from WORDUtility_Bild1 and the right stop from
        ' WORDUtility_Bild2, not from WORDUtility_Bild.
        h = WORDUtility_SWert & " " & WORDUtility_SWert1
        h = Mid(h & vor, 1, ABSTANDNorm)
        bild = ""
        If Trim(WORDUtility_Bild1) <> "" Then
            bild = WORDUtility_Bild1
        End If

        h = DRUCKDIALOG(51) & h
        QuickText(0, bild, h, "", "", 8, "", 0, 0, "", 0)
        Ausgabe_vaR(sspada)
        h = WORDUtility_SWert & " " & WORDUtility_SWert1
        h = Mid(h & vor, 1, ABSTANDNorm)
        bild = ""
        If Trim(WORDUtility_Bild2) <> "" Then
            bild = WORDUtility_Bild2
        End If

        h = DRUCKDIALOG(52) & h
        QuickText(0, bild, h, "", "", 8, "", 0, 0, "", 0)

        ' psv
        Ausgabe_pvs(sspada)
        h = WORDUtility_SWert & " " & WORDUtility_SWert1
        h = Mid(h & vor, 1, ABSTANDNorm)
        h = DRUCKDIALOG(53) & h
        QuickText(0, "", h, "", "", 8, "", 0, 0, "", 0)

        ' cv
        Ausgabe_cv(sspada)
        h = WORDUtility_SWert & " " & WORDUtility_SWert1
        h = Mid(h & vor, 1, ABSTANDNorm)
        h = DRUCKDIALOG(54) & h
        QuickText(0, "", h, "", "", 8, "", 0, 0, "", 0)

        '   zeta
        Ausgabe_zetaA(sspada)
        ' This line is not padded. The result has the form label 55, SWert, a space, SWert1, then
        ' " (", label 56, SWert2 and ")".
        h = WORDUtility_SWert & " " & WORDUtility_SWert1
        h1 = WORDUtility_SWert2
        h = DRUCKDIALOG(55) & h & " (" & DRUCKDIALOG(56) & h1 & ")"
        QuickText(0, "", h, "", "", 8, "", 0, 0, "", 0)

        ' differenzdruck
        RTB2.SelectionFont = New Font("Arial", 8)
        RTB2.SelectedText = vbCr
        QuickText(0, "", DRUCKDIALOG(57), "", "Arial", 8, "", -1, -1, "", 0)
        Ausgabe_diffdruck(sspada)
        ' Ausgabe_diffdruck supplies two value pairs, which are printed on two lines under labels
        ' 58 and 59.
        h = WORDUtility_SWert & " " & WORDUtility_SWert1
        h = Mid(h & vor, 1, ABSTANDNorm)
        h = DRUCKDIALOG(58) & h
        QuickText(0, "", h, "", "", 8, "", 0, 0, "", 0)
        h = WORDUtility_SWert2 & " " & WORDUtility_SWert3
        h = Mid(h & vor, 1, ABSTANDNorm)
        h = DRUCKDIALOG(59) & h
        QuickText(0, "", h, "", "", 8, "", 0, 0, "", 0)

        ' antrieb
        RTB2.SelectionFont = New Font("Arial", 8)
        RTB2.SelectedText = vbCr
        Ausgabe_typ(sspada)
        h = WORDUtility_SWert
        bild = ""
        If Trim(WORDUtility_Bild) <> "" Then
            bild = WORDUtility_Bild
        End If
        h = DRUCKDIALOG(60) & h
        ' The only call that passes "TEMP" in the tenth argument. This line and the two drive
        ' lines below pass -1 in the ninth argument.
        QuickText(0, bild, h, "", "", 8, "", 0, -1, "TEMP", 0)
        Ausgabe_antriebundgetriebe(sspada)
        h = WORDUtility_SWert
        h = DRUCKDIALOG(61) & h
        QuickText(0, "", h, "", "", 8, "", 0, -1, "", 0)
        h = WORDUtility_SWert1
        h = DRUCKDIALOG(62) & h
        QuickText(0, "", h, "", "", 8, "", 0, -1, "", 0)

        ' Bemerkungen
        RTB2.SelectionFont = New Font("Arial", 8)
        RTB2.SelectedText = vbCr

        '   ersetzen von r/n gegen spaces
        UTILITYUnicode_AufString(GlobalBufferV2.bau.form1_Bemerkung5_Unicode, GlobalBufferV2.bau.form1_Bemerkung5)
        ' Unlike remarks 1 to 4, remarks 5 to 8 are printed without Trim. Label 63 starts the
        ' group and label 64 is repeated for the rest.
        h = GlobalBufferV2.bau.form1_Bemerkung5
        QuickText(0, "KeinBild", DRUCKDIALOG(63), h, "", 8, "", 0, 0, "", 0)

        '   ersetzen von r/n gegen spaces
        UTILITYUnicode_AufString(GlobalBufferV2.bau.form1_Bemerkung6_Unicode, GlobalBufferV2.bau.form1_Bemerkung6)
        h = GlobalBufferV2.bau.form1_Bemerkung6
        QuickText(0, "KeinBild", DRUCKDIALOG(64), h, "", 8, "", 0, 0, "", 0)

        '   ersetzen von r/n gegen spaces
        UTILITYUnicode_AufString(GlobalBufferV2.bau.form1_Bemerkung7_Unicode, GlobalBufferV2.bau.form1_Bemerkung7)
        h = GlobalBufferV2.bau.form1_Bemerkung7
        QuickText(0, "KeinBild", DRUCKDIALOG(64), h, "", 8, "", 0, 0, "", 0)

        '   ersetzen von r/n gegen spaces
        UTILITYUnicode_AufString(GlobalBufferV2.bau.form1_Bemerkung8_Unicode, GlobalBufferV2.bau.form1_Bemerkung8)
        h = GlobalBufferV2.bau.form1_Bemerkung8
        QuickText(0, "KeinBild", DRUCKDIALOG(64), h, "", 8, "", 0, 0, "", 0)

        '   Freigabe
        h = "_______________________________________________________________________________________________"
        QuickText(0, "KeinBild", h, "", "", 8, "", 0, 0, "", 0)
        ' Now is formatted with the current culture's date and time format and followed by
        ' Utility_WORDFussFeld(0); the version text below is printed at size 6.
        h = Now & " " & Utility_WORDFussFeld(0)
        QuickText(0, "KeinBild", DRUCKDIALOG(65), h, "", 8, "", 0, 0, "", 0)
        h = "(" & Utility_ModulVersionIntern & ")"
        QuickText(0, "KeinBild", h, "", "", 6, "", 0, 0, "", 0)

        '   *********************
        '   * speichere in file *
        '   *********************
        WORDUtility_NurWerte = 0

        ' The document is complete at this point. SaveFile writes RTB2 as RTF, and the file must
        ' exist on disk before WordPad is started on it.
        RTB2.SaveFile(dateiname)

        '   drucken
        '----------
        Utility.Utility_ErrPos = "99:QuickAusdruck"

        Dim uitopvar As Integer
        ' Under Option Strict Off the Boolean TopMost is stored as an Integer (True gives -1,
        ' False gives 0). Assigning it back turns any non-zero value into True, so the original
        ' state is restored at the end. The form stays on top while printing.
        uitopvar = Me.TopMost
        Me.TopMost = True
        Dim oProc As New System.Diagnostics.Process()
        Dim ioshi As System.Diagnostics.ProcessStartInfo = New System.Diagnostics.ProcessStartInfo("Wordpad.exe")
        ' WordPad's /p switch prints the given file. The path is wrapped in Chr(34) quotes so that
        ' a temp folder containing spaces is still passed as one argument.
        ioshi.Arguments = "/p " & Chr(34) & dateiname & Chr(34)
        ioshi.CreateNoWindow = True
        ioshi.WindowStyle = ProcessWindowStyle.Hidden
        oProc.StartInfo = ioshi

        Call oProc.Start()
        ' WaitForExit blocks this thread until WordPad ends, so the form does not respond in the
        ' meantime. Close releases the process handle, and DoEvents processes queued messages
        ' before TopMost is restored.
        Call oProc.WaitForExit()
        oProc.Close()
        System.Windows.Forms.Application.DoEvents()
        Me.TopMost = uitopvar

    End Sub
End Class
