' Fills the #schweissende#, #fugenform#, #flansch# and drive placeholders of a Word document with
' values from the shared GlobalBufferV3.bau record. Each value is checked with Trim and swapped
' for a tilde when blank, then passed with its placeholder to WordUtility.WORDErsetzen. The drive
' values come from one of three series blocks chosen by form1_GewaehlteSerie. Each block reads a
' DRUCKDIALOG entry and a fixed-column row from a Typ80x table indexed by form1_dnpos. A closing
' pass hands a tilde to all three drive placeholders. The chosen progress bar advances between
' sections, and Utility_ErrPos is set at the start of each section.
Partial Public Module Module1

    ''' <summary>
    ''' seite picks which of the five progress bars to advance. DOCVentil is not read here; it is
    ''' only passed through to every WORDErsetzen call.
    ''' </summary>
    Private Sub Word_Dokument_Erstellen_Kopf(ByVal DOCVentil As Object, ByVal seite As Integer, ByVal PBWord1 As ProgressBar, ByVal PBWord2 As ProgressBar, ByVal PBWord3 As ProgressBar, ByVal PBWord4 As ProgressBar, ByVal PBWord5 As ProgressBar)

        Dim mitantrieb As String
        Dim S As String
        Dim antriebtyp As String
        Dim antriebluftanschluss As String

        Dim pbWord As System.Windows.Forms.ProgressBar

        ' seite must be 1 to 5. Any other value leaves pbWord Nothing, and the first PerformStep
        ' call then throws a NullReferenceException.
        If seite = 1 Then pbWord = PBWord1
        If seite = 2 Then pbWord = PBWord2
        If seite = 3 Then pbWord = PBWord3
        If seite = 4 Then pbWord = PBWord4
        If seite = 5 Then pbWord = PBWord5

        ' Utility_ErrPos is shared state that is overwritten at each section, from 800.00 to
        ' 804.00, so after an exception it holds the last section entered.
        Utility.Utility_ErrPos = "800.00:WordDokumentErstellen"

        '!!! ab V2.2.21

        pbWord.PerformStep()

        '   den Kopfbereich aufbauen

        '!!! ab V3.0.0 durch die nächste Zeile ersetzt
        S = GlobalBufferV3.bau.form1_Schweissende


        ' Trim is used only for the test. S itself is passed untrimmed, so " X " keeps its spaces
        ' in the document, while "" or "   " becomes "~".
        If Trim(S) = "" Then S = "~"

        ' The same blank-to-tilde rule comes before every replacement in this method, so
        ' WORDErsetzen never receives an empty or whitespace-only value from here.
        WordUtility.WORDErsetzen(DOCVentil, S, "#schweissende#", 0, 10, 0, 0, 0)

        '!!! ab V3.0.0 durch die nächste Zeile ersetzt
        S = GlobalBufferV3.bau.form1_Fugenform


        If Trim(S) = "" Then S = "~"

        WordUtility.WORDErsetzen(DOCVentil, S, "#fugenform#", 0, 10, 0, 0, 0)

        '!!! ab V3.0.0 durch die nächste Zeile ersetzt
        S = GlobalBufferV3.bau.form1_Flansch

        If Trim(S) = "" Then S = "~"

        WordUtility.WORDErsetzen(DOCVentil, S, "#flansch#", 0, 10, 0, 0, 0)


        '   Antriebe 
        '********************

        Utility.Utility_ErrPos = "801.00:WordDokumentErstellen"

        pbWord.PerformStep()

        ' Series 1 reads the 803neu fields and Typ803 tables. The series 4 and series 3 blocks
        ' below repeat this pattern with the 802 and 801 names. Because each block tests a
        ' different series value, at most one of them runs per call.
        If GlobalBufferV3.bau.form1_GewaehlteSerie = 1 Then

            '!!! ab V3.0.0 durch die nächste Zeile ersetzt
            mitantrieb = GlobalBufferV3.bau.form1_GewaehltMitAntrieb803neu

            ' Drive data is written only when mitantrieb is exactly "L" or "R". Any other value,
            ' including an empty string, skips to the next section.
            If mitantrieb = "L" Or mitantrieb = "R" Then

                ' The drive index 0 to 3 maps to DRUCKDIALOG entries 3 to 6 and to the table with
                ' the same numeric suffix. The four Ifs exclude each other because they test one
                ' value.
                If GlobalBufferV3.bau.form1_GewaehlterAntrieb803neu = 0 Then

                    '!!! ab V3.0.0 durch die nächsten 3 Zeilen ersetzt
                    S = DRUCKDIALOG(3)
                    ' The table row is read by fixed columns: Mid$(row, 41, 30) takes characters
                    ' 41 through 70. For example, a 50-character row yields characters 41 to 50,
                    ' and a row shorter than 41 characters yields "", which becomes "~" below.
                    antriebtyp = Trim$(Mid$(Typ803bauformenantrieb0(GlobalBufferV3.bau.form1_dnpos), 41, 30))
                    ' Mid$(row, 72, 7) takes characters 72 to 78, so character 71, between the two
                    ' fields, is never read.
                    antriebluftanschluss = Trim$(Mid$(Typ803bauformenantrieb0(GlobalBufferV3.bau.form1_dnpos), 72, 7))


                End If

                If GlobalBufferV3.bau.form1_GewaehlterAntrieb803neu = 1 Then

                    S = DRUCKDIALOG(4)
                    antriebtyp = Trim$(Mid$(Typ803bauformenantrieb1(GlobalBufferV3.bau.form1_dnpos), 41, 30))
                    antriebluftanschluss = Trim$(Mid$(Typ803bauformenantrieb1(GlobalBufferV3.bau.form1_dnpos), 72, 7))
                End If

                If GlobalBufferV3.bau.form1_GewaehlterAntrieb803neu = 2 Then

                    S = DRUCKDIALOG(5)
                    antriebtyp = Trim$(Mid$(Typ803bauformenantrieb2(GlobalBufferV3.bau.form1_dnpos), 41, 30))
                    antriebluftanschluss = Trim$(Mid$(Typ803bauformenantrieb2(GlobalBufferV3.bau.form1_dnpos), 72, 7))
                End If

                If GlobalBufferV3.bau.form1_GewaehlterAntrieb803neu = 3 Then

                    S = DRUCKDIALOG(6)
                    antriebtyp = Trim$(Mid$(Typ803bauformenantrieb3(GlobalBufferV3.bau.form1_dnpos), 41, 30))
                    antriebluftanschluss = Trim$(Mid$(Typ803bauformenantrieb3(GlobalBufferV3.bau.form1_dnpos), 72, 7))
                End If


                ' An unassigned antriebtyp or antriebluftanschluss is Nothing, and Trim of Nothing
                ' gives "", so these variables also end up as "~".
                If Trim(S) = "" Then S = "~"
                If Trim(antriebtyp) = "" Then antriebtyp = "~"
                If Trim(antriebluftanschluss) = "" Then antriebluftanschluss = "~"


                WordUtility.WORDErsetzen(DOCVentil, S, "#antriebsfabrikat#", 0, 10, 0, 0, 0)
                WordUtility.WORDErsetzen(DOCVentil, antriebtyp, "#antriebstyp#", 0, 10, 0, 0, 0)
                WordUtility.WORDErsetzen(DOCVentil, antriebluftanschluss, "#luftanschluss#", 0, 8, 0, 0, 0)


            End If


        End If

        '!!! ab V2.2.25

        '   s802

        Utility.Utility_ErrPos = "802.00:WordDokumentErstellen"

        pbWord.PerformStep()

        ' This block is labelled s802 and is selected by series value 4.
        If GlobalBufferV3.bau.form1_GewaehlteSerie = 4 Then

            '!!! ab V3.0.0 durch die nächste Zeile ersetzt
            mitantrieb = GlobalBufferV3.bau.form1_GewaehltMitAntrieb802

            If mitantrieb = "L" Or mitantrieb = "R" Then

                ' The index-to-source mapping is the same as in the series 1 block, using the 802
                ' fields and Typ802 tables.
                If GlobalBufferV3.bau.form1_GewaehlterAntrieb802 = 0 Then

                    '!!! ab V3.0.0 durch die nächsten 3 Zeilen ersetzt
                    S = DRUCKDIALOG(3)
                    antriebtyp = Trim$(Mid$(Typ802bauformenantrieb0(GlobalBufferV3.bau.form1_dnpos), 41, 30))
                    antriebluftanschluss = Trim$(Mid$(Typ802bauformenantrieb0(GlobalBufferV3.bau.form1_dnpos), 72, 7))

                End If

                If GlobalBufferV3.bau.form1_GewaehlterAntrieb802 = 1 Then

                    S = DRUCKDIALOG(4)
                    antriebtyp = Trim$(Mid$(Typ802bauformenantrieb1(GlobalBufferV3.bau.form1_dnpos), 41, 30))
                    antriebluftanschluss = Trim$(Mid$(Typ802bauformenantrieb1(GlobalBufferV3.bau.form1_dnpos), 72, 7))
                End If

                If GlobalBufferV3.bau.form1_GewaehlterAntrieb802 = 2 Then

                    S = DRUCKDIALOG(5)
                    antriebtyp = Trim$(Mid$(Typ802bauformenantrieb2(GlobalBufferV3.bau.form1_dnpos), 41, 30))
                    antriebluftanschluss = Trim$(Mid$(Typ802bauformenantrieb2(GlobalBufferV3.bau.form1_dnpos), 72, 7))
                End If

                If GlobalBufferV3.bau.form1_GewaehlterAntrieb802 = 3 Then

                    S = DRUCKDIALOG(6)
                    antriebtyp = Trim$(Mid$(Typ802bauformenantrieb3(GlobalBufferV3.bau.form1_dnpos), 41, 30))
                    antriebluftanschluss = Trim$(Mid$(Typ802bauformenantrieb3(GlobalBufferV3.bau.form1_dnpos), 72, 7))
                End If


                If Trim(S) = "" Then S = "~"
                If Trim(antriebtyp) = "" Then antriebtyp = "~"
                If Trim(antriebluftanschluss) = "" Then antriebluftanschluss = "~"


                WordUtility.WORDErsetzen(DOCVentil, S, "#antriebsfabrikat#", 0, 10, 0, 0, 0)
                WordUtility.WORDErsetzen(DOCVentil, antriebtyp, "#antriebstyp#", 0, 10, 0, 0, 0)
                WordUtility.WORDErsetzen(DOCVentil, antriebluftanschluss, "#luftanschluss#", 0, 8, 0, 0, 0)

            End If

        End If

        '   s801

        Utility.Utility_ErrPos = "803.00:WordDokumentErstellen"


        pbWord.PerformStep()

        ' This block is labelled s801, is recorded as 803.00 in Utility_ErrPos, and is selected by
        ' series value 3.
        If GlobalBufferV3.bau.form1_GewaehlteSerie = 3 Then

            '!!! ab V3.0.0 durch die nächste Zeile ersetzt
            mitantrieb = GlobalBufferV3.bau.form1_GewaehltMitAntrieb801

            If mitantrieb = "L" Or mitantrieb = "R" Then

                ' The index-to-source mapping is the same as in the series 1 block, using the 801
                ' fields and Typ801 tables.
                If GlobalBufferV3.bau.form1_GewaehlterAntrieb801 = 0 Then

                    '!!! ab V3.0.0 durch die nächsten 3 Zeilen ersetzt
                    S = DRUCKDIALOG(3)
                    antriebtyp = Trim$(Mid$(Typ801bauformenantrieb0(GlobalBufferV3.bau.form1_dnpos), 41, 30))
                    antriebluftanschluss = Trim$(Mid$(Typ801bauformenantrieb0(GlobalBufferV3.bau.form1_dnpos), 72, 7))

                End If

                If GlobalBufferV3.bau.form1_GewaehlterAntrieb801 = 1 Then

                    S = DRUCKDIALOG(4)
                    antriebtyp = Trim$(Mid$(Typ801bauformenantrieb1(GlobalBufferV3.bau.form1_dnpos), 41, 30))
                    antriebluftanschluss = Trim$(Mid$(Typ801bauformenantrieb1(GlobalBufferV3.bau.form1_dnpos), 72, 7))
                End If

                If GlobalBufferV3.bau.form1_GewaehlterAntrieb801 = 2 Then

                    S = DRUCKDIALOG(5)
                    antriebtyp = Trim$(Mid$(Typ801bauformenantrieb2(GlobalBufferV3.bau.form1_dnpos), 41, 30))
                    antriebluftanschluss = Trim$(Mid$(Typ801bauformenantrieb2(GlobalBufferV3.bau.form1_dnpos), 72, 7))
                End If

                If GlobalBufferV3.bau.form1_GewaehlterAntrieb801 = 3 Then

                    S = DRUCKDIALOG(6)
                    antriebtyp = Trim$(Mid$(Typ801bauformenantrieb3(GlobalBufferV3.bau.form1_dnpos), 41, 30))
                    antriebluftanschluss = Trim$(Mid$(Typ801bauformenantrieb3(GlobalBufferV3.bau.form1_dnpos), 72, 7))
                End If


                If Trim(S) = "" Then S = "~"
                If Trim(antriebtyp) = "" Then antriebtyp = "~"
                If Trim(antriebluftanschluss) = "" Then antriebluftanschluss = "~"


                WordUtility.WORDErsetzen(DOCVentil, S, "#antriebsfabrikat#", 0, 10, 0, 0, 0)
                WordUtility.WORDErsetzen(DOCVentil, antriebtyp, "#antriebstyp#", 0, 10, 0, 0, 0)
                WordUtility.WORDErsetzen(DOCVentil, antriebluftanschluss, "#luftanschluss#", 0, 8, 0, 0, 0)

            End If
        End If

        Utility.Utility_ErrPos = "804.00:WordDokumentErstellen"

        ' This is the fifth and last PerformStep in the method, so each call advances the chosen
        ' bar five steps in total.
        pbWord.PerformStep()

        ' This pass runs for every series and drive choice. For series 2, or when mitantrieb was
        ' neither L nor R, it is the only place the three drive placeholders are handed a value.
        ' After a series block has run, the same placeholders are passed again with "~".
        S = "~"

        WordUtility.WORDErsetzen(DOCVentil, S, "#antriebsfabrikat#", 0, 10, 0, 0, 0)
        WordUtility.WORDErsetzen(DOCVentil, S, "#antriebstyp#", 0, 10, 0, 0, 0)
        ' #luftanschluss# is passed 8 as the fifth argument, where every other call in the method
        ' passes 10.
        WordUtility.WORDErsetzen(DOCVentil, S, "#luftanschluss#", 0, 8, 0, 0, 0)


    End Sub

End Module
