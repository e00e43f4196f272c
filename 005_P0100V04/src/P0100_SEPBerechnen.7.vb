' Builds six pressure-temperature rating tables, looks up an allowed gauge pressure in them by
' material group, pressure class and temperature, and turns the result into inlet and outlet
' maximum pressures. SEP_ANSI_PressureTemperatureRatingsForMaterials_DATEN must run first, because
' the lookup reads its tables back from the [Global] fields it fills. SEP_PMAX_B16_5 converts the
' Kelvin inputs to °C, calls the lookup twice with the F91 table (once for "Eintritt", once for
' "Austritt"), and adds 1 bar to each gauge result. Every path through the lookup and through
' SEP_PMAX_B16_5 ends at a label that writes trace output to the shared listener TW, so failures
' are logged rather than thrown. SEPBlowdown only sets a blowdown code from the medium type.
Partial Module P0100_SEPBerechnen

    ''' <summary>
    ''' Fills the six rating tables and publishes them to [Global]; until this has run, the [Global]
    ''' table fields the lookup reads hold no data.
    ''' </summary>
    Public Sub SEP_ANSI_PressureTemperatureRatingsForMaterials_DATEN()

        'Routine dient zur Zuweisung von Statischen Daten

        Utility.Utility_ErrPos = "01:SEP_ANSI_PressureTemperatureRatingsForMaterials_DATEN"

        ' Table layout shared by all six: row 0 is a header whose columns 1 to 7 hold the classes
        ' 150, 300, 400, 600, 900, 1500 and 2500 (column 0 is an unused 0). Each later row holds a
        ' temperature in °C in column 0, in ascending order, followed by the allowed gauge
        ' pressure for each class. This table has 16 data rows and ends at 538 °C; the lookup caps
        ' A105/WCB at 425 °C, which keeps it inside these rows.
        Dim SEP_TABLE2_1_1(,) As Single = New Single(,) {{0.00, 150.00, 300.00, 400.00, 600.00, 900.00, 1500.00, 2500.00},
                                                         {38.00, 19.60, 51.10, 68.10, 102.10, 153.20, 255.30, 425.50},
                                                         {50.00, 19.20, 50.10, 66.80, 100.20, 150.40, 250.60, 417.70},
                                                         {100.00, 17.70, 46.60, 62.10, 93.20, 139.80, 233.00, 388.30},
                                                         {150.00, 15.80, 45.10, 60.10, 90.20, 135.20, 225.40, 375.60},
                                                         {200.00, 13.80, 43.80, 58.40, 87.60, 131.40, 219.00, 365.00},
                                                         {250.00, 12.10, 41.90, 55.90, 83.90, 125.80, 209.70, 349.50},
                                                         {300.00, 10.20, 39.80, 53.10, 79.60, 119.50, 199.10, 331.80},
                                                         {325.00, 9.30, 38.70, 51.60, 77.40, 116.10, 193.60, 322.60},
                                                         {350.00, 8.40, 37.60, 50.10, 75.10, 112.70, 187.80, 313.00},
                                                         {375.00, 7.40, 36.40, 48.50, 72.70, 109.10, 181.80, 303.10},
                                                         {400.00, 6.50, 34.70, 46.30, 69.40, 104.20, 173.60, 289.30},
                                                         {425.00, 5.50, 28.80, 38.40, 57.50, 86.30, 143.80, 239.70},
                                                         {450.00, 4.60, 23.00, 30.70, 46.00, 69.00, 115.00, 191.70},
                                                         {475.00, 3.70, 17.40, 23.20, 34.90, 52.30, 87.20, 145.30},
                                                         {500.00, 2.80, 11.80, 15.70, 23.50, 35.30, 58.80, 98.90},
                                                         {538.00, 1.40, 5.90, 7.90, 11.80, 17.70, 29.50, 49.20}}

        ' Table used for F11 and WC6. It has 21 data rows up to 650 °C; class 150 drops to 0.00
        ' from 550 °C upward. The lookup caps this group at 550 °C.
        Dim SEP_TABLE2_1_9(,) As Single = New Single(,) {{0.00, 150.00, 300.00, 400.00, 600.00, 900.00, 1500.00, 2500.00},
                                                         {38.00, 19.80, 51.70, 68.90, 103.40, 155.10, 258.60, 430.90},
                                                         {50.00, 19.50, 51.70, 68.90, 103.40, 155.10, 258.60, 430.90},
                                                         {100.00, 17.70, 51.50, 68.60, 103.00, 154.40, 257.40, 429.00},
                                                         {150.00, 15.80, 49.70, 66.30, 99.50, 149.20, 248.70, 414.50},
                                                         {200.00, 13.80, 48.00, 63.90, 95.90, 143.90, 239.80, 399.60},
                                                         {250.00, 12.10, 46.30, 61.70, 92.70, 139.00, 231.80, 386.20},
                                                         {300.00, 10.20, 42.90, 57.00, 85.70, 128.60, 214.40, 357.10},
                                                         {325.00, 9.30, 41.40, 55.00, 82.60, 124.00, 206.60, 344.30},
                                                         {350.00, 8.40, 40.30, 53.60, 80.40, 120.70, 201.10, 335.30},
                                                         {375.00, 7.40, 38.90, 51.60, 77.60, 116.50, 194.10, 323.20},
                                                         {400.00, 6.50, 36.50, 48.90, 73.30, 109.80, 183.10, 304.90},
                                                         {425.00, 5.50, 35.20, 46.50, 70.00, 105.10, 175.10, 291.60},
                                                         {450.00, 4.60, 33.70, 45.10, 67.70, 101.40, 169.00, 281.80},
                                                         {475.00, 3.70, 31.70, 42.30, 63.40, 95.10, 158.20, 263.90},
                                                         {500.00, 2.80, 25.70, 34.30, 51.50, 77.20, 128.60, 214.40},
                                                         {538.00, 1.40, 14.90, 19.90, 29.80, 44.70, 74.50, 124.10},
                                                         {550.00, 0.00, 12.70, 16.90, 25.40, 38.10, 63.50, 105.90},
                                                         {575.00, 0.00, 8.80, 11.70, 17.60, 26.40, 44.00, 73.40},
                                                         {600.00, 0.00, 6.10, 8.10, 12.20, 18.30, 30.50, 50.90},
                                                         {625.00, 0.00, 4.30, 5.70, 8.50, 12.80, 21.30, 35.50},
                                                         {650.00, 0.00, 2.80, 3.80, 5.70, 8.50, 14.20, 23.60}}

        ' Table used for F22 and WC9, capped at 590 °C by the lookup. That cap falls between the
        ' 575 and 600 rows, so the value there is interpolated.
        Dim SEP_TABLE2_1_10(,) As Single = New Single(,) {{0.00, 150.00, 300.00, 400.00, 600.00, 900.00, 1500.00, 2500.00},
                                                         {38.00, 19.80, 51.70, 68.90, 103.40, 155.10, 258.60, 430.90},
                                                         {50.00, 19.50, 51.70, 68.90, 103.40, 155.10, 258.60, 430.90},
                                                         {100.00, 17.70, 51.50, 68.70, 103.00, 154.60, 257.60, 429.40},
                                                         {150.00, 15.80, 50.30, 66.80, 100.30, 150.60, 250.80, 418.20},
                                                         {200.00, 13.80, 48.60, 64.80, 97.20, 145.80, 243.40, 405.40},
                                                         {250.00, 12.10, 46.30, 61.70, 92.70, 139.00, 231.80, 386.20},
                                                         {300.00, 10.20, 42.90, 57.00, 85.70, 128.60, 214.40, 357.10},
                                                         {325.00, 9.30, 41.40, 55.00, 82.60, 124.00, 206.60, 344.30},
                                                         {350.00, 8.40, 40.30, 53.60, 80.40, 120.70, 201.10, 335.30},
                                                         {375.00, 7.40, 38.90, 51.60, 77.60, 116.50, 194.10, 323.20},
                                                         {400.00, 6.50, 36.50, 48.90, 73.30, 109.80, 183.10, 304.90},
                                                         {425.00, 5.50, 35.20, 46.50, 70.00, 105.10, 175.10, 291.60},
                                                         {450.00, 4.60, 33.70, 45.10, 67.70, 101.40, 169.00, 281.80},
                                                         {475.00, 3.70, 31.70, 42.30, 63.40, 95.10, 158.20, 263.90},
                                                         {500.00, 2.80, 28.20, 37.60, 56.50, 84.70, 140.90, 235.00},
                                                         {538.00, 1.40, 18.40, 24.60, 36.90, 55.30, 92.20, 153.70},
                                                         {550.00, 0.00, 15.60, 20.80, 31.30, 46.90, 78.20, 130.30},
                                                         {575.00, 0.00, 10.50, 14.00, 21.10, 31.60, 52.60, 87.70},
                                                         {600.00, 0.00, 6.90, 9.20, 13.80, 20.70, 34.40, 57.40},
                                                         {625.00, 0.00, 4.50, 6.00, 8.90, 13.40, 22.30, 37.20},
                                                         {650.00, 0.00, 2.80, 3.80, 5.70, 8.50, 14.20, 23.60}}

        ' Table used for F91 and C12A; it is also the table SEP_PMAX_B16_5 always asks for. The
        ' lookup caps it at 630 °C, which falls between the 625 and 650 rows.
        Dim SEP_TABLE2_1_15(,) As Single = New Single(,) {{0.00, 150.00, 300.00, 400.00, 600.00, 900.00, 1500.00, 2500.00},
                                                         {38.00, 20.00, 51.70, 68.90, 103.40, 155.10, 258.60, 430.90},
                                                         {50.00, 19.50, 51.70, 68.90, 103.40, 155.10, 258.60, 430.90},
                                                         {100.00, 17.70, 51.50, 68.70, 103.00, 154.60, 257.60, 429.40},
                                                         {150.00, 15.80, 50.30, 66.80, 100.30, 150.60, 250.80, 418.20},
                                                         {200.00, 13.80, 48.60, 64.80, 97.20, 145.80, 243.40, 405.40},
                                                         {250.00, 12.10, 46.30, 61.70, 92.70, 139.00, 231.80, 386.20},
                                                         {300.00, 10.20, 42.90, 57.00, 85.70, 128.60, 214.40, 357.10},
                                                         {325.00, 9.30, 41.40, 55.00, 82.60, 124.00, 206.60, 344.30},
                                                         {350.00, 8.40, 40.30, 53.60, 80.40, 120.70, 201.10, 335.30},
                                                         {375.00, 7.40, 38.90, 51.60, 77.60, 116.50, 194.10, 323.20},
                                                         {400.00, 6.50, 36.50, 48.90, 73.30, 109.80, 183.10, 304.90},
                                                         {425.00, 5.50, 35.20, 46.50, 70.00, 105.10, 175.10, 291.60},
                                                         {450.00, 4.60, 33.70, 45.10, 67.70, 101.40, 169.00, 281.80},
                                                         {475.00, 3.70, 31.70, 42.30, 63.40, 95.10, 158.20, 263.90},
                                                         {500.00, 2.80, 28.20, 37.60, 56.50, 84.70, 140.90, 235.00},
                                                         {538.00, 1.40, 25.20, 33.40, 50.00, 75.20, 125.50, 208.90},
                                                         {550.00, 0.00, 25.00, 33.30, 49.80, 74.80, 124.90, 208.00},
                                                         {575.00, 0.00, 24.00, 31.90, 47.90, 71.80, 119.70, 199.50},
                                                         {600.00, 0.00, 19.50, 26.00, 39.00, 58.50, 97.50, 162.50},
                                                         {625.00, 0.00, 14.60, 19.50, 29.20, 43.80, 73.00, 121.70},
                                                         {650.00, 0.00, 9.90, 13.20, 19.90, 29.80, 49.60, 82.70}}


        ' Table used for F12, capped at 550 °C. That cap is exactly the 550 row, so the rows from
        ' 575 °C upward are not reached through the lookup.
        Dim SEP_TABLE2_1_17(,) As Single = New Single(,) {{0.00, 150.00, 300.00, 400.00, 600.00, 900.00, 1500.00, 2500.00},
                                                         {38.00, 19.80, 51.70, 68.90, 103.40, 155.10, 258.60, 430.90},
                                                         {50.00, 19.50, 51.50, 68.70, 103.00, 154.50, 257.50, 429.20},
                                                         {100.00, 17.70, 50.40, 67.30, 100.90, 151.30, 252.20, 420.40},
                                                         {150.00, 15.80, 48.20, 64.20, 96.40, 144.50, 240.90, 401.50},
                                                         {200.00, 13.80, 46.30, 61.70, 92.50, 138.80, 231.30, 385.60},
                                                         {250.00, 12.10, 44.80, 59.80, 89.60, 134.50, 224.10, 373.50},
                                                         {300.00, 10.20, 42.90, 57.00, 85.70, 128.60, 214.40, 357.10},
                                                         {325.00, 9.30, 41.40, 55.00, 82.60, 124.00, 206.60, 344.30},
                                                         {350.00, 8.40, 40.30, 53.60, 80.40, 120.70, 201.10, 335.30},
                                                         {375.00, 7.40, 38.90, 51.60, 77.60, 116.50, 194.10, 323.20},
                                                         {400.00, 6.50, 36.50, 48.90, 73.30, 109.80, 183.10, 304.90},
                                                         {425.00, 5.50, 35.20, 46.50, 70.00, 105.10, 175.10, 291.60},
                                                         {450.00, 4.60, 33.70, 45.10, 67.70, 101.40, 169.00, 281.80},
                                                         {475.00, 3.70, 27.90, 37.10, 55.70, 83.60, 139.30, 232.10},
                                                         {500.00, 2.80, 21.40, 28.50, 42.80, 64.10, 106.90, 178.20},
                                                         {538.00, 1.40, 13.70, 18.30, 27.40, 41.10, 68.60, 114.30},
                                                         {550.00, 0.00, 12.00, 16.10, 24.10, 36.10, 60.20, 100.40},
                                                         {575.00, 0.00, 8.80, 11.70, 17.60, 26.40, 44.00, 73.40},
                                                         {600.00, 0.00, 6.10, 8.10, 12.10, 18.20, 30.30, 50.40},
                                                         {625.00, 0.00, 4.00, 5.30, 8.00, 12.00, 20.00, 33.30},
                                                         {650.00, 0.00, 2.40, 3.20, 4.70, 7.10, 11.80, 19.70}}
        ' Table used for F92, the only group whose cap (650 °C) equals the last row. A request at
        ' exactly 650 °C therefore takes the "equal to last row" branch of the lookup. Unlike the
        ' other 650 °C tables, class 150 stays at 1.40 above 538 °C.
        Dim SEP_TABLE2_1_18(,) As Single = New Single(,) {{0.00, 150.00, 300.00, 400.00, 600.00, 900.00, 1500.00, 2500.00},
                                                         {38.00, 20.00, 51.70, 68.90, 103.40, 155.10, 258.60, 430.90},
                                                         {50.00, 19.50, 51.70, 68.90, 103.40, 155.10, 258.60, 430.90},
                                                         {100.00, 17.70, 51.50, 68.70, 103.00, 154.60, 257.60, 429.40},
                                                         {150.00, 15.80, 50.30, 66.80, 100.30, 150.60, 250.80, 418.20},
                                                         {200.00, 13.80, 48.60, 64.80, 97.20, 145.80, 243.40, 405.40},
                                                         {250.00, 12.10, 46.30, 61.70, 92.70, 139.00, 231.80, 386.20},
                                                         {300.00, 10.20, 42.90, 57.00, 85.70, 128.60, 214.40, 357.10},
                                                         {325.00, 9.30, 41.40, 55.00, 82.60, 124.00, 206.60, 344.30},
                                                         {350.00, 8.40, 40.30, 53.60, 80.40, 120.70, 201.10, 335.30},
                                                         {375.00, 7.40, 38.90, 51.60, 77.60, 116.50, 194.10, 323.20},
                                                         {400.00, 6.50, 36.50, 48.90, 73.30, 109.80, 183.10, 304.90},
                                                         {425.00, 5.50, 35.20, 46.50, 70.00, 105.10, 175.10, 291.60},
                                                         {450.00, 4.60, 33.70, 45.10, 67.70, 101.40, 169.00, 281.80},
                                                         {475.00, 3.70, 31.70, 42.30, 63.40, 95.10, 158.20, 263.90},
                                                         {500.00, 2.80, 28.20, 37.60, 56.50, 84.70, 140.90, 235.00},
                                                         {538.00, 1.40, 25.20, 33.40, 50.00, 75.20, 125.50, 208.90},
                                                         {550.00, 1.40, 25.00, 33.30, 49.80, 74.80, 124.90, 208.00},
                                                         {575.00, 1.40, 24.00, 31.90, 47.90, 71.80, 119.70, 199.50},
                                                         {600.00, 1.40, 21.60, 28.60, 42.90, 64.20, 107.00, 178.50},
                                                         {625.00, 1.40, 18.30, 24.30, 36.60, 54.90, 91.20, 152.00},
                                                         {650.00, 1.40, 14.10, 18.90, 28.10, 42.50, 70.70, 117.70}}

        ' The error-position marker moves to step 02 before publishing, so a failure here is
        ' reported apart from the table construction above.
        Utility.Utility_ErrPos = "02:SEP_ANSI_PressureTemperatureRatingsForMaterials_DATEN"

        ' Each [Global] field is set to the reference of the local array. Changing the array later
        ' through [Global] changes the data every later lookup sees.
        [Global].SEP_TABLE2_1_1 = SEP_TABLE2_1_1
        [Global].SEP_TABLE2_1_9 = SEP_TABLE2_1_9
        [Global].SEP_TABLE2_1_10 = SEP_TABLE2_1_10
        [Global].SEP_TABLE2_1_15 = SEP_TABLE2_1_15
        [Global].SEP_TABLE2_1_17 = SEP_TABLE2_1_17
        [Global].SEP_TABLE2_1_18 = SEP_TABLE2_1_18

    End Sub

    ''' <summary>
    ''' Returns in pzul the allowed gauge pressure for a material, class and temperature, or 0 with
    ''' iKonTemp = -1 and a message in sWert when the temperature is outside the material's range.
    ''' Werkstoff and Temperatur are ByRef and come back normalized (uppercased and trimmed, rounded
    ''' to 2 decimals). Anschluss only selects the lower temperature limit, and matcode is only
    ''' written to the trace.
    ''' </summary>
    Private Sub SEP_ANSI_PressureTemperatureRatingsForMaterials(ByVal TW As System.Diagnostics.TextWriterTraceListener,
                                                                ByVal Anschluss As String,
                                                                ByRef Werkstoff As String,
                                                                ByVal matcode As String,
                                                                ByRef Temperatur As Single,
                                                                ByRef Klasse As Single,
                                                                ByRef pzul As Single,
                                                                ByRef iKonTemp As Integer,
                                                                ByRef sWert As String)

        ' Es wird eine Linear interpolierte Temperatur durchgeführt!
        ' Zurückgegeben wird: Der zulässige Druck pzul [barg].

        Dim iZ As Integer
        Dim Zeile As Integer
        Dim Spalte As Integer
        Dim param_tabelle(,) As Single ' Tabelle im Original-Anhang vom Werkstoff die zu prüfende Tabelle.

        Utility.Utility_ErrPos = "01:SEP_ANSI_PressureTemperatureRatingsForMaterials"

        ' Material names are matched in uppercase without surrounding blanks, so " f91" selects
        ' the same table as "F91".
        Werkstoff = Trim(Werkstoff.ToUpper())
        ' The status outputs are reset on every call, so values left over from an earlier call
        ' never survive into this result.
        iKonTemp = 0
        sWert = ""

        ' Rounding to 2 decimals makes the exact-match tests against table temperatures reliable,
        ' for example 649.999 becomes 650.00 and hits the last-row branch.
        Temperatur = CSng(Math.Round(Temperatur, 2))

        ' Tabelle von den Klassen 150, 300, 400, 600, 900, 1500, 2500 wird unterstützt
        If Klasse <> "150" And Klasse <> "300" And Klasse <> "400" And Klasse <> "600" And Klasse <> "900" And Klasse <> "1500" And Klasse <> "2500" Then
            ' Any class other than the seven header values ends here with pzul = 0 and a message.
            ' iKonTemp stays 0 on this path; only temperature failures set it to -1.
            pzul = 0

            sWert = "Class " & CStr(Klasse) & " nicht im Datenbestand vorhanden."
            GoTo verlassen
        End If

        Dim tempMin As Single
        ' Default lower limit of -29 °C for every material group and for any connection other than
        ' the outlet.
        tempMin = -29

        ' UCase makes the match case-insensitive, so "Austritt" from SEP_PMAX_B16_5 lowers the
        ' limit to -195 °C for the outlet side only.
        If UCase(Anschluss) = "AUSTRITT" Then
            tempMin = -195
        End If

        ' Tabelle für diesen Werkstoff vorhanden?
        If Werkstoff = "A105" Or Werkstoff = "WCB" Then
            ' Same pattern in every material block: below tempMin or above the group's cap, the
            ' routine sets iKonTemp = -1, sets pzul = 0, writes a message and skips the table
            ' lookup. Only a temperature inside the range assigns param_tabelle.
            If Temperatur < tempMin Then
                iKonTemp = -1
                pzul = 0

                sWert = "Temperatur " & CStr(Temperatur) & " °C < " & CStr(tempMin) & " °C."
                GoTo verlassen
            End If

            If Temperatur > 425 Then
                iKonTemp = -1
                pzul = 0

                sWert = "Temperatur " & CStr(Temperatur) & " °C > " & CStr(425.0F) & " °C."
                GoTo verlassen
            End If

            ' A105 and WCB (limit 425 °C) use table 2-1.1.
            param_tabelle = [Global].SEP_TABLE2_1_1
        End If

        If Werkstoff = "F11" Or Werkstoff = "WC6" Then
            If Temperatur < tempMin Then
                iKonTemp = -1
                pzul = 0

                sWert = "Temperatur " & CStr(Temperatur) & " °C < " & CStr(tempMin) & " °C."
                GoTo verlassen
            End If

            If Temperatur > 550 Then
                iKonTemp = -1
                pzul = 0

                sWert = "Temperatur " & CStr(Temperatur) & " °C > " & CStr(550.0F) & " °C."
                GoTo verlassen
            End If

            ' F11 and WC6 (limit 550 °C) use table 2-1.9.
            param_tabelle = [Global].SEP_TABLE2_1_9
        End If

        If Werkstoff = "F22" Or Werkstoff = "WC9" Then
            If Temperatur < tempMin Then
                iKonTemp = -1
                pzul = 0

                sWert = "Temperatur " & CStr(Temperatur) & " °C < " & CStr(tempMin) & " °C."
                GoTo verlassen
            End If

            If Temperatur > 590 Then
                iKonTemp = -1
                pzul = 0

                sWert = "Temperatur " & CStr(Temperatur) & " °C > " & CStr(590.0F) & " °C."
                GoTo verlassen
            End If

            ' F22 and WC9 (limit 590 °C) use table 2-1.10.
            param_tabelle = [Global].SEP_TABLE2_1_10
        End If

        If Werkstoff = "F91" Or Werkstoff = "C12A" Then
            If Temperatur < tempMin Then
                iKonTemp = -1
                pzul = 0

                sWert = "Temperatur " & CStr(Temperatur) & " °C < " & CStr(tempMin) & " °C."
                GoTo verlassen
            End If

            If Temperatur > 630 Then
                iKonTemp = -1
                pzul = 0

                sWert = "Temperatur " & CStr(Temperatur) & " °C > " & CStr(630.0F) & " °C."
                GoTo verlassen
            End If

            ' F91 and C12A (limit 630 °C) use table 2-1.15.
            param_tabelle = [Global].SEP_TABLE2_1_15
        End If

        If Werkstoff = "F12" Then
            If Temperatur < tempMin Then
                iKonTemp = -1
                pzul = 0

                sWert = "Temperatur " & CStr(Temperatur) & " °C < " & CStr(tempMin) & " °C."
                GoTo verlassen
            End If

            If Temperatur > 550 Then
                iKonTemp = -1
                pzul = 0

                sWert = "Temperatur " & CStr(Temperatur) & " °C > 550 °C."
                GoTo verlassen
            End If

            ' F12 (limit 550 °C) uses table 2-1.17.
            param_tabelle = [Global].SEP_TABLE2_1_17
        End If

        If Werkstoff = "F92" Then
            If Temperatur < tempMin Then
                iKonTemp = -1
                pzul = 0

                ' This message always names -29 °C, even when tempMin is -195 for the outlet. The
                ' comparison itself still uses tempMin.
                sWert = "Temperatur " & CStr(Temperatur) & " °C kleiner als -29 °C."
                GoTo verlassen
            End If

            If Temperatur > 650 Then
                iKonTemp = -1
                pzul = 0

                sWert = "Temperatur " & CStr(Temperatur) & " °C größer als 650 °C."
                GoTo verlassen
            End If

            ' F92 (limit 650 °C) uses table 2-1.18.
            param_tabelle = [Global].SEP_TABLE2_1_18
        End If

        ' Es wird in der aktuellen Tabelle die Spalte für die Klasse gesucht.
        For iZ = 1 To UBound(param_tabelle, 2) Step 1
            ' Klasse is compared with the header row (row 0), columns 1 to 7. The class check
            ' above guarantees a match, so Spalte is always set before it is used.
            If param_tabelle(0, iZ) = Klasse Then
                Spalte = iZ
                Exit For
            End If
        Next

        ' Every temperature from tempMin up to the first row (38 °C) gets the first-row value
        ' unchanged. For example, F91 class 300 at -100 °C on the outlet side gives 51.70.
        If (Temperatur <= param_tabelle(1, 0)) Then
            ' Temperatur kleiner als die niedrigste Tabellentemperatur
            pzul = param_tabelle(1, Spalte)

        ElseIf Temperatur = param_tabelle(UBound(param_tabelle, 1), 0) Then
            ' Temperatur gleich der größtem Tabellentemperatur
            pzul = param_tabelle(UBound(param_tabelle, 1), Spalte)
        Else
            ' Zeile suchen, wo sich die Temperatur befindet, bzw. oberhalb
            For iZ = 2 To UBound(param_tabelle, 1) Step 1
                ' Picks the first row, from row 2 on, whose temperature is at least the requested
                ' one. The interpolation below then works between that row and the one before it,
                ' so a temperature equal to an inner row gives exactly that row's value. The
                ' material caps keep every temperature at or below the last row, so a row is
                ' always found. Worked example for F91 class 300 at 560 °C: Zeile is the 575 row
                ' (24.00), the row before is 550 (25.00); (24.00 - 25.00) / (575 - 550) * (560 -
                ' 550) + 25.00 = 24.60 barg.
                If param_tabelle(iZ, 0) >= Temperatur Then
                    Zeile = iZ
                    Exit For
                End If
            Next

            ' Temperaturinterpolation 
            pzul = ((param_tabelle(Zeile, Spalte) - param_tabelle(Zeile - 1, Spalte)) / (param_tabelle(Zeile, 0) - param_tabelle(Zeile - 1, 0))) * (Temperatur - param_tabelle(Zeile - 1, 0)) + param_tabelle(Zeile - 1, Spalte)

        End If

' Every exit, successful or not, lands here. The trace shows the normalized material, the rounded
' temperature and the final pzul, plus the message when sWert is not blank.
verlassen:
        Utility.UTILITYDebugAusgabe(TW, "Ergebnisse aus SEP_ANSI_PressureTemperatureRatingsForMaterials", 2, 2, 0)
        Utility.UTILITYDebugAusgabe(TW, "Anschluss               : " & Utility.UTILITYMyFormat(Anschluss, 20) & " |", 3, 3, 0)
        Utility.UTILITYDebugAusgabe(TW, "Werkstoff               : " & Utility.UTILITYMyFormat(Werkstoff, 20) & " |" & matcode, 3, 3, 0)
        Utility.UTILITYDebugAusgabe(TW, "Klasse                  : " & Utility.UTILITYMyFormat(Klasse, 20) & " |", 3, 3, 0)
        Utility.UTILITYDebugAusgabe(TW, "Temperatur  [°C        ]: " & Utility.UTILITYMyFormat(Temperatur, 20) & " |", 3, 3, 0)
        Utility.UTILITYDebugAusgabe(TW, "pzul        [barg      ]: " & Utility.UTILITYMyFormat(pzul, 20) & " |" & "Ergebnis", 3, 3, 0)

        If Trim(sWert) <> "" Then
            Utility.UTILITYDebugAusgabe(TW, "Fehler                  : " & sWert, 3, 3, 0)
        End If

    End Sub

    ''' <summary>
    ''' Computes the inlet and outlet maximum absolute pressures from the F91/C12A table (2-1.15).
    ''' The inlet pressure is te with class_e, and the outlet pressure is the global outlet
    ''' temperature with class_a, scaled by a short-term factor. It also returns the Kelvin limits
    ''' used for te and the descriptive texts for both sides.
    ''' </summary>
    Private Sub SEP_PMAX_B16_5(ByVal TW As System.Diagnostics.TextWriterTraceListener,
                               ByVal AusfuehrungMitSE As String,
                               ByVal te_GrdK As Single, ByVal class_e As Single, ByVal class_a As Single,
                               ByVal te_design_GrdC As Single, ByVal ta_design_GrdC As Single,
                               ByRef pemax_bara As Single, ByRef pamax_bara As Single,
                               ByRef te_min_GrdK As Single, ByRef te_max_GrdK As Single,
                               ByRef B16_5_Text_e As String, ByRef B16_5_Text_a As String)

        ' Es wird untersucht ob te und ta in den Tabellen 1.15 ASME B16.5 liegt (F91) und C12A liegen.

        ' te wird auf den Designwert eingegrenzt.
        ' ta wird auf den Designwert eingegrenzt.
        ' Es wird geprüft ob te und ta in der Tabelle liegen. 
        ' Werte aus Tabelle.
        ' -----

        Dim te_design_GrdC_Ber As Single ' übergebener oder berechneter (te_GrdK - 273,15) .
        ' Outlet temperature in °C. It is not taken from a parameter but derived from
        ' [Global].Global_Ta_GrdK, then raised to ta_design_GrdC when that is higher.
        Dim ta_design_GrdC_Ber As Single ' übergebener oder berechneter .
        Dim pb_barg As Single ' Werkstückdruck .
        ' Separate copy of the outlet table pressure, because pb_barg is reused for both calls; it
        ' keeps the outlet value for the trace lines further down.
        Dim pb_barg_a As Single ' Werkstückdruck Austritt für die Ausgabe .
        Dim Faktor As Single ' Kurzzeitfaktor Austritt
        ' Filled by the lookup: -1 when the temperature is outside the table range, otherwise 0.
        Dim iKonTemp_e As Integer ' 0 oder -1 .
        Dim iKonTemp_a As Integer ' 0 oder -1 .
        Dim sWert_e As String = "" ' Fehlertext bei te .
        Dim sWert_a As String = "" ' Fehlertext bei ta .

        ' Zeroing the outputs before any check means an early jump to the end label returns 0 for
        ' both pressures.
        Utility.Utility_ErrPos = "01:SEP_PMAX_B16_5"

        Utility.UTILITYDebugAusgabe(TW, "----------", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "Start SEP_PMAX_B16_5", 1, 1, 0)

        iKonTemp_e = 0
        iKonTemp_a = 0

        ' Rounding to 3 decimals after converting Kelvin to °C, for example 773.15 K becomes
        ' 500.000 °C.
        te_design_GrdC_Ber = CSng(Math.Round((te_GrdK - 273.15), 3)) ' GrdK auf GrdC umrechnen.
        ta_design_GrdC_Ber = [Global].Global_Ta_GrdK - 273.15 ' GrdK auf GrdC umrechnen.

        ' Each side uses at least its design temperature. For example, a computed 480 °C with a
        ' design value of 500 °C looks up 500 °C, which gives the lower of the two allowed
        ' pressures.
        te_design_GrdC_Ber = Math.Max(te_design_GrdC_Ber, te_design_GrdC)
        ta_design_GrdC_Ber = Math.Max(ta_design_GrdC_Ber, ta_design_GrdC)

        ' A second rounding to 2 decimals matches the precision the lookup rounds to internally,
        ' so the values written to VP_SEP and the texts match what is looked up.
        te_design_GrdC_Ber = CSng(Math.Round(te_design_GrdC_Ber, 2))
        ta_design_GrdC_Ber = CSng(Math.Round(ta_design_GrdC_Ber, 2))

        ' VP_SEP(1) receives the raw outlet Kelvin value and the design-adjusted outlet °C value
        ' before any range check, so these fields are set even when the routine exits early.
        [Global].VP_SEP(1).ta_grdK = [Global].Global_Ta_GrdK
        [Global].VP_SEP(1).ta_grdC = ta_design_GrdC_Ber
        [Global].VP_SEP(1).pmax_ansi_ta_GrdC = ta_design_GrdC_Ber

        pemax_bara = 0
        pamax_bara = 0

        ' Temperaturgrenzen enthalten alle möglichen Normdaten
        te_min_GrdK = CSng(273.15 - 195) '  (-195 +273,15)
        ' The limits span the widest range of the F91 table as the lookup applies it: -195 °C
        ' (78.15 K, the outlet minimum) to 630 °C (903.15 K).
        te_max_GrdK = CSng(273.15 + 630) '  (630 +273,15)

        ' Temperaturenprüfen.
        If te_GrdK < te_min_GrdK Or te_GrdK > te_max_GrdK Then
            ' This check uses the raw te_GrdK, not the design-adjusted value. When it fails, both
            ' pressures stay 0 and neither text is set.
            GoTo ws_SEP_PMAX_B16_5
        End If

        ' Step 02 marks the start of the inlet calculation for error reporting.
        Utility.Utility_ErrPos = "02:SEP_PMAX_B16_5"

        ' **********************************************************************************************
        ' ab hier Berechnungen.
        ' **********************************************************************************************
        B16_5_Text_e = "(aus SD_PMAX_B16_5 mit Table 2-1.15 , Wstnr=F91 und C12A mit te=" & CStr(te_design_GrdC_Ber) & " °C"
        ' "Eintritt" keeps the -29 °C lower limit. Because the literal "F91" is passed to a ByRef
        ' parameter, the material normalization inside has no effect outside. te_design_GrdC_Ber
        ' is also ByRef and comes back rounded to 2 decimals, which it already is.
        SEP_ANSI_PressureTemperatureRatingsForMaterials(TW, "Eintritt", "F91", "08|18|", te_design_GrdC_Ber, class_e, pb_barg, iKonTemp_e, sWert_e)
        ' A result equal to MDEF is turned into 0 before the absolute pressure is formed.
        If pb_barg = MDEF Then pb_barg = 0 'Fehlermeldung abfangen

        ' Druck im Wasserraum des Entlastungsteils.
        If iKonTemp_e = -1 Then ' Fehler aufgetreten.
            ' A temperature outside the table range gives 0, not 1, so an error never shows up as
            ' a plausible 1 bara.
            pemax_bara = 0
        Else
            ' Adding 1 bar turns the gauge value into absolute. For example, class 300 at 500 °C
            ' reads 28.20 barg from table 2-1.15, so pemax_bara = 29.2 bara.
            pemax_bara = pb_barg + 1 ' Druck im Wasserraum in bar(a) des Entlastungsteils.
        End If

        ' The inlet trace is written before the outlet call, because that call overwrites pb_barg.
        Utility.UTILITYDebugAusgabe(TW, "Tabelle                     : " & "ASME B16.5-2013 und B16.47-2011 Table 1.15 (A182 F91 , A217 C12A)", 2, 2, 0)
        Utility.UTILITYDebugAusgabe(TW, "class_e                 : " & Utility.UTILITYMyFormat(class_e, 20) & " |", 3, 3, 0)
        Utility.UTILITYDebugAusgabe(TW, "te_k        [GrdK      ]: " & Utility.UTILITYMyFormat(te_GrdK, 20) & " |", 3, 3, 0)
        Utility.UTILITYDebugAusgabe(TW, "te_c        [GrdC      ]: " & Utility.UTILITYMyFormat(te_design_GrdC_Ber, 20) & " |" & "Eingabe (te_k - 273.15)", 3, 3, 0)
        Utility.UTILITYDebugAusgabe(TW, "pb_barg     [barg      ]: " & Utility.UTILITYMyFormat(pb_barg, 20) & " |" & "SEP_ANSI_PressureTemperatureRatingsForMaterials", 3, 3, 0)
        Utility.UTILITYDebugAusgabe(TW, "pemax       [bara      ]: " & Utility.UTILITYMyFormat(pemax_bara, 20) & " |" & "pemax_bara = pb_barg + 1", 3, 3, 0)

        ' Only one of these two lines is written, because the lookup sets iKonTemp_e to either -1
        ' or 0.
        If iKonTemp_e = -1 Then Utility.UTILITYDebugAusgabe(TW, "iKonTemp_e              : " & Utility.UTILITYMyFormat("FEHLER", 20) & " |", 3, 3, 0)
        If iKonTemp_e = 0 Then Utility.UTILITYDebugAusgabe(TW, "iKonTemp_e              : " & Utility.UTILITYMyFormat("OK", 20) & " |", 3, 3, 0)

        Utility.Utility_ErrPos = "03:SEP_PMAX_B16_5"

        ' The outlet text is built from the design-adjusted outlet temperature, even when that
        ' came from the design value rather than from Global_Ta_GrdK.
        B16_5_Text_a = "(aus SD_PMAX_B16_5 mit Table 2-1.15 , Wstnr=F91 und C12A mit ta=" & CStr(ta_design_GrdC_Ber) & " °C"
        ' "Austritt" lowers the permitted minimum to -195 °C. class_a may differ from class_e, so
        ' the outlet reads its own column of table 2-1.15.
        SEP_ANSI_PressureTemperatureRatingsForMaterials(TW, "Austritt", "F91", "08|18|", ta_design_GrdC_Ber, class_a, pb_barg, iKonTemp_a, sWert_a)
        ' Same MDEF replacement as on the inlet side.
        If pb_barg = MDEF Then pb_barg = 0 'Fehlermeldung abfangen

        ' Keeps the outlet table value for the trace, apart from the scaled result.
        pb_barg_a = pb_barg
        ' The short-term factor for outlet temperature is fetched with the fixed material number
        ' "1.4903". This happens whether or not the lookup reported a temperature error.
        UtilityENDruckstufen.P0100ENKurzzeitfaktorBestimmen("P0100", "1.4903", ta_design_GrdC_Ber, Faktor) ' Austritt
        ' On an outlet temperature error pamax_bara is 0, and the factor is not applied.
        If iKonTemp_a = -1 Then ' Fehler aufgetreten.
            pamax_bara = 0
        Else
            ' The factor scales the gauge value before 1 bar is added. With 28.20 barg and a
            ' factor f, pamax_bara = 28.20 * f + 1.
            pamax_bara = pb_barg * Faktor + 1 ' Druck im Wasserraum in bar(a).
        End If

        ' The outlet trace uses pb_barg_a and Global_Ta_GrdK, so it shows the outlet inputs even
        ' though pb_barg and the inlet lines share names.
        Utility.UTILITYDebugAusgabe(TW, "Tabelle                     : " & "ASME B16.5-2013 und B16.47-2011 Table 1.15 (A182 F91 , A217 C12A)", 2, 2, 0)
        Utility.UTILITYDebugAusgabe(TW, "class_a                 : " & Utility.UTILITYMyFormat(class_a, 20) & " |", 3, 3, 0)
        Utility.UTILITYDebugAusgabe(TW, "ta_k        [GrdK      ]: " & Utility.UTILITYMyFormat([Global].Global_Ta_GrdK, 20) & " |", 3, 3, 0)
        Utility.UTILITYDebugAusgabe(TW, "ta_c        [GrdC      ]: " & Utility.UTILITYMyFormat(ta_design_GrdC_Ber, 20) & " |" & "Berechnet in A_PA", 3, 3, 0)
        Utility.UTILITYDebugAusgabe(TW, "pb_barg     [barg      ]: " & Utility.UTILITYMyFormat(pb_barg_a, 20) & " |" & "SEP_ANSI_PressureTemperatureRatingsForMaterials", 3, 3, 0)
        Utility.UTILITYDebugAusgabe(TW, "Faktor      [          ]: " & Utility.UTILITYMyFormat(Faktor, 20) & " |" & "Kurzzeitfaktor 1.4903", 3, 3, 0)
        Utility.UTILITYDebugAusgabe(TW, "pamax       [bara      ]: " & Utility.UTILITYMyFormat(pamax_bara, 20) & " |" & "pamax = (pb_barg * faktor) + 1", 3, 3, 0)

        If iKonTemp_a = -1 Then Utility.UTILITYDebugAusgabe(TW, "iKonTemp_a              : " & Utility.UTILITYMyFormat("FEHLER", 20) & " |", 3, 3, 0)
        If iKonTemp_a = 0 Then Utility.UTILITYDebugAusgabe(TW, "iKonTemp_a              : " & Utility.UTILITYMyFormat("OK", 20) & " |", 3, 3, 0)

' Both the early temperature exit and the normal path end here, so the closing trace lines are
' always written.
ws_SEP_PMAX_B16_5:

        Utility.Utility_ErrPos = "99:SEP_PMAX_B16_5"

        ' Start and end markers wrap every call, which lets the trace of one call be separated
        ' from the next.
        Utility.UTILITYDebugAusgabe(TW, "Ende SEP_PMAX_B16_5", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "----------", 1, 1, 0)

    End Sub


    ''' <summary>
    ''' Sets bau.EndAus_blowdown to 2 for medium types 2 and 3 (steam and wet steam by the inline
    ''' comments). For any other medium the field keeps whatever value it already had.
    ''' </summary>
    Public Sub SEPBlowdown()

        Utility.Utility_ErrPos = "01:SEPBlowdown"

        ' The two tests are independent Ifs. A medium code matches at most one of them, and no
        ' Else branch resets the field.
        If (bau.form2_imedium = 2) Then bau.EndAus_blowdown = 2    ' Dampf
        If (bau.form2_imedium = 3) Then bau.EndAus_blowdown = 2    ' Nassdampf

    End Sub

End Module
