' Holds calculation helpers that filter selectable list entries against the current valve series,
' check flange exclusions, set the blowdown value and load fixed lookup tables into module-level
' fields. The filter routines read the shared `bau` object: `SMAusschlussKontrolle` moves or drops
' list rows by code letters, and `SMAusschlussKontrolle1` checks the collected accessory numbers
' against the `sm_sonderheit` rows. The two data routines only fill `SM_TABLE2_1_1`,
' `SM_TABLE2_2_2`, `SM_TABLE2_2_4` and `SM_Tabelle`, so they must run before anything reads those
' fields. Each routine writes `Utility_ErrPos` as a position marker for error reporting.
Partial Module P0100_SMBerechnen

    '****************************************************************
    '* Ausschlusskontrolle bei Ventilen mit weit und spez. Flansch  *
    '****************************************************************
    Sub SMAusschlussKontrolle(ByVal was As String, ByVal RTB As RichTextBox, ByVal CO As ListBox, ByVal CO1 As ListBox)
        Dim param As String
        Dim bi As String
        Dim to_index As Integer
        Dim i As Integer

        ' Filters list CO by the selector in was. Rows that match an exclusion are moved to CO1,
        ' or for the GG/FF pass simply dropped, and each one is logged into RTB behind an info
        ' bitmap. Rows are fixed-width text: the first 80 characters are the display part and a
        ' code string starts at column 81.
        Utility_ErrPos = "01:SMAusschlussKontrolle"
        ' Uppercasing makes the selector case-insensitive, so "Zubehoer" and "ZUBEHOER" pick the
        ' same branch.
        was = UCase$(was)

        Dim suchen As String
        Dim ventilhaube As String = Trim(bau.form1_VentilHaube)
        Dim ventilds As String = Trim(bau.form1_VentilDS)
        Dim ventilskb As String = Trim(bau.form1_VentilSKB)
        Dim extrainfo As String

        Utility_ErrPos = "02:SMAusschlussKontrolle"
        If was = "EFLANSCH" Then


        End If
        Utility_ErrPos = "03:SMAusschlussKontrolle"
        If was = "ZUBEHOER" Then
' Every removal jumps back to this label, which restarts the scan at index 0. The pass ends only
' after a full scan of CO removes nothing.
LOOP_AARBEITEN1:
            Utility_ErrPos = "04:SMAusschlussKontrolle"
            '   Ventileinschränkung DIN API 
            For i = 0 To CO.Items.Count - 1
                ' Any exception for a single row is swallowed and the loop moves on. An example is
                ' an index past the current count.
                Try
                    to_index = 0
                    ' Selecting each row before reading it changes the visible selection of CO as
                    ' the scan runs.
                    CO.SelectedIndex = i
                    param = CO.SelectedItem.ToString()
                    ' bi is the uppercased code part from column 81 on. For instance, in a row
                    ' whose text from column 81 is "xxxD", Mid$(bi, 4, 1) yields "D".
                    bi = UCase$(Trim$(Mid$(param, 81)))
                    ' Characters 3 to 5 of the internal series code choose the rule: an API series
                    ' removes codes marked "D" at position 4, and a DIN series removes codes
                    ' marked "A".
                    If UCase$(Mid$(bau.form1_VentilSerieIntern, 3, 3)) = "API" Then
                        If Mid$(bi, 4, 1) = "D" Then
                            CO1.Items.Add(param)
                            CO.Items.RemoveAt(i)
                            ' to_index is an Integer, so True is stored as -1. The test below
                            ' still holds because True converts to -1 in the comparison.
                            to_index = True
                        End If
                    End If
                    If UCase$(Mid$(bau.form1_VentilSerieIntern, 3, 3)) = "DIN" Then
                        If Mid$(bi, 4, 1) = "A" Then
                            CO1.Items.Add(param)
                            CO.Items.RemoveAt(i)
                            to_index = True
                        End If
                    End If

                    ' The removed row is logged with the MDIALOG(30, 29) text as a prefix, in
                    ' black Courier New 8 so the fixed columns stay aligned, and ends with a
                    ' carriage return.
                    If to_index = True Then
                        param = MDIALOG(30, 29) + param
                        UTILITYBitmapEinfuegen(RTB, Utility_Lokal_Babsy32TempDir + "INFO.BMP")
                        RTB.SelectionColor = Color.Black
                        RTB.SelectionFont = New Font("Courier New", 8)
                        RTB.SelectedText = param & Chr(13)
                        ' The restart is needed because RemoveAt shifts the later rows down one
                        ' index. The For bound was fixed on entry, so going on would skip the next
                        ' row and run past the end.
                        GoTo LOOP_AARBEITEN1
                    End If
                Catch
                End Try
            Next i

' The second pass uses the same restart scheme, now for the casing rule.
LOOP_AARBEITEN2:
            Utility_ErrPos = "05:SMAusschlussKontrolle"
            '   Ventileinschränkung gg - ff
            For i = 0 To CO.Items.Count - 1
                Try
                    to_index = 0
                    CO.SelectedIndex = i
                    param = CO.SelectedItem.ToString()
                    bi = UCase$(Trim$(Mid$(param, 81)))
                    ' Characters 6 and 7 of the series code choose the rule: GG removes codes with
                    ' "F" at position 5, and FF removes codes with "G" at position 5.
                    If UCase$(Mid$(bau.form1_VentilSerieIntern, 6, 2)) = "GG" Then
                        If Mid$(bi, 5, 1) = "F" Then
                            ' In this pass the rows are only removed, not copied to CO1, but they
                            ' are still logged.
                            CO.Items.RemoveAt(i)
                            to_index = True
                        End If
                    End If
                    If UCase$(Mid$(bau.form1_VentilSerieIntern, 6, 2)) = "FF" Then
                        If Mid$(bi, 5, 1) = "G" Then
                            CO.Items.RemoveAt(i)
                            to_index = True
                        End If
                    End If
                    If to_index = True Then
                        param = MDIALOG(30, 29) + param
                        UTILITYBitmapEinfuegen(RTB, Utility_Lokal_Babsy32TempDir + "INFO.BMP")
                        RTB.SelectionColor = Color.Black
                        RTB.SelectionFont = New Font("Courier New", 8)
                        RTB.SelectedText = param & Chr(13)
                        GoTo LOOP_AARBEITEN2
                    End If
                Catch
                End Try
            Next i
        End If

        Utility_ErrPos = "06:SMAusschlussKontrolle"
        If was = "FALTENBALG" Then
LOOP_AARBEITEN3:
            Utility_ErrPos = "07:SMAusschlussKontrolle"
            ' An asterisk at position 8 of the code marks a row to move into CO1. This test does
            ' not depend on the series code.
            For i = 0 To CO.Items.Count - 1
                Try
                    to_index = 0
                    CO.SelectedIndex = i
                    param = CO.SelectedItem.ToString()
                    bi = UCase$(Trim$(Mid$(param, 81)))

                    If Mid$(bi, 8, 1) = "*" Then
                        CO1.Items.Add(param)
                        CO.Items.RemoveAt(i)
                        to_index = True
                    End If

                    If to_index = True Then
                        param = MDIALOG(30, 29) + param
                        UTILITYBitmapEinfuegen(RTB, Utility_Lokal_Babsy32TempDir + "INFO.BMP")
                        RTB.SelectionColor = Color.Black
                        RTB.SelectionFont = New Font("Courier New", 8)
                        RTB.SelectedText = param & Chr(13)
                        GoTo LOOP_AARBEITEN3
                    End If
                Catch
                End Try
            Next i
        End If

    End Sub

    '****************************************************************
    '* Ausschlusskontrolle 1 bei Ventilen mit weit und spez. Flansch*
    '* Eingangsparameter : was = "EFlansch", "AFLansch" , calling   *
    '*                           GS_ZubBerechnen aus der GSMOD      *
    '****************************************************************
    Sub SMAusschlussKontrolle1(ByVal was As String, ByVal SWert As String, ByRef erg As String)
        Dim i As Integer
        Dim dex As String
        Dim foundsonder1 As String

        ' Sets erg to "TRUE" when one of the collected accessory numbers appears in an
        ' `sm_sonderheit` row that is flagged for the chosen flange side. For EFLANSCH it also
        ' shows a critical message box. For any other value of was, erg keeps the value the caller
        ' passed in.
        Utility_ErrPos = "01:SAusschlussKontrolle1"
        was = UCase(was)

        '***
        '*** EndAusgabe vorbereiten
        '***
        Dim EndAus_FlangeE As String = Trim(bau.EndAus_FlangeE)
        Dim EndAus_FlangeA As String = Trim(bau.EndAus_FlangeA)
        Dim EndAus_ZubehoerNr1 As String = Trim(bau.EndAus_ZubehoerNummer1)
        Dim EndAus_ZubehoerNr2 As String = Trim(bau.EndAus_ZubehoerNummer2)
        Dim EndAus_ZubehoerNr3 As String = Trim(bau.EndAus_ZubehoerNummer3)
        Dim EndAus_ZubehoerNr4 As String = Trim(bau.EndAus_ZubehoerNummer4)
        Dim EndAus_ZubehoerNr5 As String = Trim(bau.EndAus_ZubehoerNummer5)
        Dim EndAus_ZubehoerNr6 As String = Trim(bau.EndAus_ZubehoerNummer6)
        Dim EndAus_ZubehoerNr7 As String = Trim(bau.EndAus_ZubehoerNummer7)
        Dim EndAus_ZubehoerNr8 As String = Trim(bau.EndAus_ZubehoerNummer8)
        ' The eight accessory numbers are joined with single spaces, so an empty slot leaves two
        ' spaces in a row. The later InStr test searches this whole string.
        Dim ZNumsammeln As String = EndAus_ZubehoerNr1 + " " + EndAus_ZubehoerNr2 + " " + EndAus_ZubehoerNr3 + " " + _
                                  EndAus_ZubehoerNr4 + " " + EndAus_ZubehoerNr5 + " " + EndAus_ZubehoerNr6 + " " + _
                                  EndAus_ZubehoerNr7 + " " + EndAus_ZubehoerNr8

        ' These are one-based character positions inside each `sm_sonderheit` row: column 82 must
        ' hold "J", column 86 flags the inlet side, and column 87 flags the outlet side. The row
        ' number sits in columns 1 to 5.
        Dim kspalte As Integer = 82
        Dim fspalte As Integer = 83
        Dim aspalte As Integer = 84
        Dim endausschluss As Integer = 85
        Dim zubschluss As Integer = 86
        Dim afschluss As Integer = 87
        Dim [char] As String

        If was = "EFLANSCH" Then
            foundsonder1 = ""
            ' erg is reset to "FALSE" first, so both early exits report "no exclusion".
            erg = "FALSE"
            If EndAus_FlangeE = "" Then
                GoTo Label_beenden
            End If
            ' For the inlet flange, "0" counts the same as an empty value and skips the check.
            If EndAus_FlangeE = "0" Then
                GoTo Label_beenden
            End If

            For i = 0 To UBound(sm_sonderheit)
                ' dex is cleared for every row, so after the loop it is set only if a row passed
                ' all three tests and Exit For kept its number.
                dex = ""
                If Mid$(sm_sonderheit(i), kspalte, 1) = "J" Then
                    If Mid$(sm_sonderheit(i), zubschluss, 1) = "*" Then
                        [char] = Trim(Mid$(sm_sonderheit(i), 1, 5))
                        ' InStr matches substrings, not whole numbers. A row number "12" is found
                        ' inside a collected "123" as well.
                        If InStr(ZNumsammeln, [char]) > 0 Then
                            dex = [char]
                            Exit For
                        End If
                    End If
                End If
            Next
            '**Suchen Sonderheit Nr
            If dex <> "" Then
                Dim dex1 As String = ""
                ' The second scan takes the first row whose number equals dex and replaces dex
                ' with that row's first 80 characters as readable text. If no such row exists, dex
                ' keeps the bare number.
                For i = 0 To UBound(sm_sonderheit)
                    If Trim(Mid$(sm_sonderheit(i), 1, 5)) = dex Then
                        dex1 = Trim(Mid$(sm_sonderheit(i), 1, 80))
                        Exit For
                    End If
                Next
                If dex1 <> "" Then
                    dex = dex1
                End If
                erg = "TRUE"
                Utility_Titel = UDIALOG(0, 0)
                ' The message is the MDIALOG(30, 30) text, the row text and SWert, each on its own
                ' line.
                Utility_Meldung = MDIALOG(30, 30) + Utility_NL + dex & Utility_NL + SWert
                Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
            End If
        End If

        ' The outlet branch differs from the inlet branch in three ways: "0" is not treated as
        ' empty, column 87 is tested instead of 86, and no message box is shown.
        If was = "AFLANSCH" Then
            foundsonder1 = ""
            erg = "FALSE"
            If EndAus_FlangeA = "" Then
                GoTo Label_beenden
            End If
            For i = 0 To UBound(sm_sonderheit)
                dex = ""
                If Mid$(sm_sonderheit(i), kspalte, 1) = "J" Then
                    If Mid$(sm_sonderheit(i), afschluss, 1) = "*" Then
                        [char] = Trim(Mid$(sm_sonderheit(i), 1, 5))
                        If InStr(ZNumsammeln, [char]) > 0 Then
                            dex = [char]
                            Exit For
                        End If
                    End If
                End If
            Next
            '**Suchen Sonderheit Nr
            If dex <> "" Then
                Dim dex1 As String = ""
                For i = 0 To UBound(sm_sonderheit)
                    If Trim(Mid$(sm_sonderheit(i), 1, 5)) = dex Then
                        dex1 = Trim(Mid$(sm_sonderheit(i), 1, 80))
                        Exit For
                    End If
                Next

                If dex1 <> "" Then
                    dex = dex1
                End If
                erg = "TRUE"
            Else
            End If
        Else
        End If

' Both early exits jump here, leaving erg as "FALSE".
Label_beenden:
    End Sub

    '###################################################################################
    '#  SMBlowdown
    '#
    Sub SMBlowdown()
        Utility_ErrPos = "01:SMDINBlowdown"


        ' Media codes 1 to 4 and 6 set the blowdown to 10. Code 5 and any other value leave the
        ' earlier value of `EndAus_blowdown` unchanged.
        If bau.form2_imedium = 1 Then
            bau.EndAus_blowdown = 10
        ElseIf bau.form2_imedium = 2 Then
            bau.EndAus_blowdown = 10
        ElseIf bau.form2_imedium = 3 Then
            bau.EndAus_blowdown = 10
        ElseIf bau.form2_imedium = 4 Then
            bau.EndAus_blowdown = 10
        ElseIf bau.form2_imedium = 5 Then
            'Oxygen
        ElseIf bau.form2_imedium = 6 Then
            bau.EndAus_blowdown = 10
        End If


    End Sub

    '#######################################################################################

    Sub SM_ANSI_PressureTemperatureRatingsForMaterials_DATEN()
        ' Builds three rating tables and publishes them to module fields, with no lookup done
        ' here.
        Utility_ErrPos = "01:SM_ANSI_PressureTemperatureRatingsForMaterials_DATEN"

        ' Row 0 is a header: a 0 in column 0, then the class values 150 to 2500 in columns 1 to 7.
        ' Each later row holds a temperature in column 0 followed by one value per class. For
        ' example, table2_1_1(3, 2) is 46.6, the entry for temperature 100 under class 300.
        Dim table2_1_1(,) As Single = _
        {{0, 150, 300, 400, 600, 900, 1500, 2500}, {38, 19.6, 51.1, 68.1, 102.1, 153.2, 255.3, 425.5}, _
        {50, 19.2, 50.1, 66.8, 100.2, 150.4, 250.6, 417.7}, {100, 17.7, 46.6, 62.1, 93.2, 139.8, 233, 388.3}, _
        {150, 15.8, 45.1, 60.1, 90.2, 135.2, 225.4, 375.6}, {200, 13.8, 43.8, 58.4, 87.6, 131.4, 219, 365}, _
        {250, 12.1, 41.9, 55.9, 83.9, 125.8, 209.7, 349.5}, {300, 10.2, 39.8, 53.1, 79.6, 119.5, 199.1, 331.8}, _
        {325, 9.3, 38.7, 51.6, 77.4, 116.1, 193.6, 322.6}, {350, 8.4, 37.6, 50.1, 75.1, 112.7, 187.8, 313}, _
        {375, 7.4, 36.4, 48.5, 72.7, 109.1, 181.8, 303.1}, {400, 6.5, 34.7, 46.3, 69.4, 104.2, 173.6, 289.3}, _
        {425, 5.5, 28.8, 38.4, 57.5, 86.3, 143.8, 239.7}, {450, 4.6, 23, 30.7, 46, 69, 115, 191.7}, _
        {475, 3.7, 17.4, 23.2, 34.9, 52.3, 87.2, 145.3}, {500, 2.8, 11.8, 15.7, 23.5, 35.3, 58.8, 98.9}, _
        {538, 1.4, 5.9, 7.9, 11.8, 17.7, 29.5, 49.2}}
        ' This table runs past 538 up to 816. From 550 on, column 1 (class 150) holds 0 while the
        ' other classes still carry values.
        Dim table2_2_2(,) As Single = _
        {{0, 150, 300, 400, 600, 900, 1500, 2500}, {38, 19, 49.6, 66.2, 99.3, 148.9, 248.2, 413.7}, _
        {50, 18.4, 48.1, 64.2, 96.2, 144.3, 240.6, 400.9}, {100, 16.2, 42.2, 56.3, 84.4, 126.6, 211, 351.6}, _
        {150, 14.8, 38.5, 51.3, 77, 115.5, 192.5, 320.8}, {200, 13.7, 35.7, 47.6, 71.2, 107, 178.3, 297.2}, _
        {250, 12.1, 33.4, 44.5, 66.8, 100.1, 166.9, 278.1}, {300, 10.2, 31.6, 42.2, 63.2, 94.9, 158.1, 263.5}, _
        {325, 9.3, 30.9, 41.2, 61.8, 92.7, 154.4, 257.4}, {350, 8.4, 30.3, 40.4, 60.7, 91, 151.6, 252.7}, _
        {375, 7.4, 29.9, 39.8, 59.8, 89.6, 149.4, 249}, {400, 6.5, 29.4, 39.3, 58.9, 88.3, 147.2, 245.3}, _
        {425, 5.5, 29.1, 38.9, 58.3, 87.4, 145.7, 242.9}, {450, 4.6, 28.8, 38.5, 57.7, 86.5, 144.2, 240.4}, _
        {475, 3.7, 28.7, 38.2, 57.3, 86, 143.3, 238.9}, {500, 2.8, 28.2, 37.6, 56.5, 84.7, 140.9, 235}, _
        {538, 1.4, 25.2, 33.4, 50, 75.2, 125.5, 208.9}, _
        {550, 0, 25, 33.3, 49.8, 74.8, 124.9, 208}, {575, 0, 24, 31.9, 47.9, 71.8, 119.7, 199.5}, _
        {600, 0, 19.9, 26.5, 39.8, 59.7, 99.5, 165.9}, {625, 0, 15.8, 21.1, 31.6, 47.4, 79.1, 131.8}, _
        {650, 0, 12.7, 16.9, 25.3, 38, 63.3, 105.5}, {675, 0, 10.3, 13.8, 20.6, 31, 51.6, 86}, _
        {700, 0, 8.4, 11.2, 16.8, 25.1, 41.9, 69.8}, {725, 0, 7, 9.3, 14, 21, 34.9, 58.2}, _
        {750, 0, 5.9, 7.8, 11.7, 17.6, 29.3, 48.9}, {775, 0, 4.6, 6.2, 9, 13.7, 22.8, 38}, _
        {800, 0, 3.5, 4.8, 7, 10.5, 17.4, 29.2}, {816, 0, 2.8, 3.8, 5.9, 8.6, 14.1, 23.8}}

        ' This table uses the same temperature rows as table2_2_2 but different values. At 600,
        ' class 300 is 20.3 here and 19.9 there.
        Dim table2_2_4(,) As Single = _
        {{0, 150, 300, 400, 600, 900, 1500, 2500}, {38, 19, 49.6, 66.2, 99.3, 148.9, 248.2, 413.7}, _
        {50, 18.6, 48.6, 64.7, 97.1, 145.7, 242.8, 404.6}, {100, 17, 44.2, 59, 88.5, 132.7, 221.2, 368.7}, _
        {150, 15.7, 41, 54.6, 82, 122.9, 204.9, 341.5}, {200, 13.8, 38.3, 51.1, 76.6, 114.9, 191.5, 319.1}, _
        {250, 12.1, 36, 48, 72, 108.1, 180.1, 300.2}, {300, 10.2, 34.1, 45.5, 68.3, 102.4, 170.7, 284.6}, _
        {325, 9.3, 33.3, 44.4, 66.6, 99.9, 166.5, 277.6}, {350, 8.4, 32.6, 43.5, 65.2, 97.8, 163, 271.7}, _
        {375, 7.4, 32, 42.7, 64.1, 96.1, 160.2, 266.9}, {400, 6.5, 31.6, 42.1, 63.3, 94.8, 157.9, 263.2}, _
        {425, 5.5, 31.1, 41.5, 62.3, 93.4, 155.7, 259.5}, {450, 4.6, 30.8, 41.1, 61.7, 92.5, 154.2, 256.9}, _
        {475, 3.7, 30.5, 40.7, 61.1, 91.6, 152.7, 254.4}, {500, 2.8, 28.2, 37.6, 56.5, 84.7, 140.9, 235}, _
        {538, 1.4, 25.2, 33.4, 50, 75.2, 125.5, 208.9}, _
        {550, 0, 25, 33.3, 49.8, 74.8, 124.9, 208}, {575, 0, 24, 31.9, 47.9, 71.8, 119.7, 199.5}, _
        {600, 0, 20.3, 27, 40.5, 60.8, 101.3, 168.9}, {625, 0, 15.8, 21.1, 31.6, 47.4, 79.1, 131.8}, _
        {650, 0, 12.6, 16.9, 25.3, 37.9, 63.3, 105.4}, {675, 0, 9.9, 13.2, 19.8, 29.6, 49.4, 82.3}, _
        {700, 0, 7.9, 10.5, 15.8, 23.7, 39.5, 65.9}, {725, 0, 6.3, 8.5, 12.7, 19, 31.7, 52.8}, _
        {750, 0, 5, 6.7, 10, 15, 25, 41.7}, {775, 0, 4, 5.3, 8, 11.9, 19.9, 33.2}, _
        {800, 0, 3.1, 4.2, 6.3, 9.4, 15.6, 26.1}, {816, 0, 2.6, 3.5, 5.2, 7.8, 13, 21.7}}


        Utility_ErrPos = "01:SM_ANSI_PressureTemperatureRatingsForMaterials_DATEN"

        ' Each call creates new arrays and points the module fields at them, replacing whatever
        ' those fields held before.
        SM_TABLE2_1_1 = table2_1_1
        SM_TABLE2_2_2 = table2_2_2
        SM_TABLE2_2_4 = table2_2_4
    End Sub

    Sub SM_READ_DATEN()
        Dim tlenght As Integer
        Dim tspalte As Integer
        Dim i As Integer

        Utility_ErrPos = "01:SM_READ_DATEN"

        ' The array is declared with bound 24, so it has 25 slots. Slot 0 stays empty so the
        ' records sit at positions 1 to 24.
        Dim tabelle(24) As String
        tabelle(0) = ""
        ' Records are pipe-delimited and space-padded to fixed field widths, so each field starts
        ' at the same character position in every record. The array position does not follow the
        ' three-digit field: slot 1 carries 003 and slot 2 carries 001, so a search by that number
        ' must scan the array rather than index it.
        tabelle(1) = "D1|003|150|150|1.   |1.   | 3.5/8 | 3.9/16|7.15/32|  15/16|10.1 |  92.0 |  90.6 | 190.0 |  24.2 | 4.6 | 25.4  | 25.4  | 01|"
        tabelle(2) = "D1|001|150|150| .1/2|1.   | 3.5/8 | 3.9/16|7.15/32|  25/32| 8.8 |  92.0 |  90.6 | 190.0 |  19.7 | 4.0 | 12.7  | 25.4  | 01|"
        tabelle(3) = "D1|002|150|150| .3/4|1.   | 3.5/8 | 3.9/16|7.15/32|  29/32| 9.5 |  92.0 |  90.6 | 190.0 |  22.7 | 4.3 | 19.1  | 25.4  | 01|"
        tabelle(4) = "D1|006|300|150|1.   |1.   | 3.5/8 | 3.9/16|7.15/32| 1.3/32|11.2 |  92.0 |  90.6 | 190.0 |  27.5 | 5.1 | 25.4  | 25.4  | 03|"
        tabelle(5) = "D1|004|300|150| .1/2|1.   | 3.5/8 | 3.9/16|7.15/32|  29/32| 9.9 |  92.0 |  90.6 | 190.0 |  22.7 | 4.5 | 12.7  | 25.4  | 03|"
        tabelle(6) = "D1|005|300|150| .3/4|1.   | 3.5/8 | 3.9/16|7.15/32| 1.    |10.6 |  92.0 |  90.6 | 190.0 |  25.7 | 4.6 | 19.1  | 25.4  | 03|"

        tabelle(7) = "D1|008| 25| 25|25   |25   | 3.3/4 |2.15/16|7.15/32| 1.1/4 |11.7 |  95.0 |  75.0 | 190.0 |  32.0 | 5.3 | 25.0  | 25.0  |025|"
        tabelle(8) = "D1|007| 25| 25|15   |25   |3.11/32|2.15/16|7.15/32| 1.3/32| 9.9 |  85.0 |  75.0 | 190.0 |  28.0 | 4.5 | 15.0  | 25.0  |025|"
        tabelle(9) = "D1|010| 40| 25|25   |25   | 3.3/4 |2.15/16|7.15/32| 1.1/4 |11.7 |  95.0 |  75.0 | 190.0 |  32.0 | 5.3 | 25.0  | 25.0  |040|"
        tabelle(10) = "D1|009| 40| 25|15   |25   |3.11/32|2.15/16|7.15/32| 1.3/32| 9.9 |  85.0 |  75.0 | 190.0 |  28.0 | 4.5 | 15.0  | 25.0  |040|"

        tabelle(11) = "D1|011|300|150|IN1/2|IN1  | 2.9/16|2.15/16|7.15/32|       | 5.7 |  65.0 |  75.0 | 190.0 |   0.0 | 2.6 | 12.7  | 25.4  | 00|"
        tabelle(12) = "D1|012|300|150|IN3/4|IN1  | 2.9/16|2.15/16|7.15/32|       | 5.7 |  65.0 |  75.0 | 190.0 |   0.0 | 2.6 | 19.1  | 25.4  | 00|"
        tabelle(13) = "D1|013|300|150|AN3/4|IN1  | 2.9/16|2.15/16|7.15/32|       | 5.7 |  65.0 |  75.0 | 190.0 |   0.0 | 2.6 | 19.1  | 25.4  | 00|"
        tabelle(14) = "D1|014|300|150|IR1/2|IR1  | 2.9/16|2.15/16|7.15/32|       | 5.7 |  65.0 |  75.0 | 190.0 |   0.0 | 2.6 | 12.7  | 25.4  | 00|"
        tabelle(15) = "D1|015|300|150|IR3/4|IR1  | 2.9/16|2.15/16|7.15/32|       | 5.7 |  65.0 |  75.0 | 190.0 |   0.0 | 2.6 | 19.1  | 25.4  | 00|"
        tabelle(16) = "D1|016|300|150|AR3/4|IR1  | 2.9/16|2.15/16|7.15/32|       | 5.7 |  65.0 |  75.0 | 190.0 |   0.0 | 2.6 | 19.1  | 25.4  | 00|"
        tabelle(17) = "D1|017|300|150|AR1  |IR1  | 2.9/16|2.15/16|7.15/32|       | 5.7 |  65.0 |  75.0 | 190.0 |   0.0 | 2.6 | 19.1  | 25.4  | 00|"

        tabelle(18) = "D1|018| 40| 25|AM30 |AM36 | 2.9/16|2.15/16|7.15/32|       | 5.7 |  65.0 |  75.0 | 190.0 |   0.0 | 2.6 | 15.0  | 25.0  | 00|"
        tabelle(19) = "D1|019| 40| 25|IR1/2|IR1  | 2.9/16|2.15/16|7.15/32|       | 5.7 |  65.0 |  75.0 | 190.0 |   0.0 | 2.6 | 12.7  | 25.4  | 00|"
        tabelle(20) = "D1|020| 40| 25|IR3/4|IR1  | 2.9/16|2.15/16|7.15/32|       | 5.7 |  65.0 |  75.0 | 190.0 |   0.0 | 2.6 | 19.1  | 25.4  | 00|"
        tabelle(21) = "D1|021| 40| 25|AR3/4|IR1  | 2.9/16|2.15/16|7.15/32|       | 5.7 |  65.0 |  75.0 | 190.0 |   0.0 | 2.6 | 19.1  | 25.4  | 00|"
        tabelle(22) = "D1|022| 40| 25|AG3/4|AG1  | 2.9/16|2.15/16|7.15/32|       | 5.7 |  65.0 |  75.0 | 190.0 |   0.0 | 2.6 | 19.1  | 25.4  | 00|"
        tabelle(23) = "D1|023| 40| 25|AG1  |AG1  | 2.9/16|2.15/16|7.15/32|       | 5.7 |  65.0 |  75.0 | 190.0 |   0.0 | 2.6 | 19.1  | 25.4  | 00|"
        tabelle(24) = "D1|024| 40| 25|IG3/4|IG1  | 2.9/16|2.15/16|7.15/32|       | 5.7 |  65.0 |  75.0 | 190.0 |   0.0 | 2.6 | 19.1  | 25.4  | 00|"

        ' SM_Tabelle is pointed at this freshly built array, so each call replaces the previous
        ' table.
        SM_Tabelle = tabelle
    End Sub

End Module
