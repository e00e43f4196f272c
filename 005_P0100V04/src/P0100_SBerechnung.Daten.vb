Partial Module P0100_SBerechnung

    '----------------------------------------------------------------------------------------------
    ' Tabellen der Serie SAPI, gerufen aus Main (Module1.VB). Aufbau wie bei den Schwesterserien:
    ' S_Tabelle wie SD_ANSI_Tabelle (SD_READ_DATEN_ANSI), S_TABLE2_1_1/_1_9/_2_2 wie SD_TABLE2_* und
    ' S_PMAX_T_ANSI wie SM_PMAX_T_ANSI (SM_PMAX_DATEN).
    ' BEISPIELDATEN: wenige Musterzeilen, kein Katalog.
    '----------------------------------------------------------------------------------------------

    ' Zeile: skb | class ein | DN ein mm | DN ein Zoll | class aus | DN aus mm | DN aus Zoll |
    ' pansprech max | Baumass a | as | b | c | Masse | Dichtung | pansprech min | pansprech min B |
    ' pa max kalt | pa max Betrieb | Ausführung | Zeilennummer |   (Spalten wie SD_READ liest)
    ' Drücke in psi(g) wie in SD_READ_DATEN_ANSI: S_READ rechnet sie in bar um.
    Public Sub S_READ_DATEN()
        Utility_ErrPos = "01:S_READ_DATEN"
        Dim texte(0 To 2237) As String
        For i As Integer = 0 To UBound(texte)
            texte(i) = ""
        Next
        texte(1) = "D |150|025|001|150|050|002|285.00 |4.13   |9999.00|4.50   |16.00  |14.00  |   |2.90   |7.30   |285.00 |230.00 |       | 1     |"
        texte(2) = "E |300|025|001|150|050|002|740.00 |4.13   |9999.00|4.50   |17.00  |16.00  |   |2.90   |7.30   |285.00 |230.00 |       | 2     |"
        texte(3) = "F |300|040|002|150|080|003|740.00 |4.88   |9999.00|4.75   |18.00  |20.00  |   |2.90   |7.30   |285.00 |230.00 |       | 3     |"
        Utility_ErrPos = "02:S_READ_DATEN"
        S_Tabelle = texte
    End Sub

    ' Zeile 0: 0 und die Klassen; je weitere Zeile: Temperatur °C und ein Wert (bar) je Klasse.
    Public Sub S_ANSI_PressureTemperatureRatingsForMaterials_DATEN()
        Utility_ErrPos = "01:S_ANSI_PressureTemperatureRatingsForMaterials_DATEN"
        Dim table2_1_1(,) As Single = _
        {{0, 150, 300, 400, 600, 900, 1500, 2500}, {38, 19.6, 51.1, 68.1, 102.1, 153.2, 255.3, 425.5}, _
        {100, 17.7, 46.6, 62.1, 93.2, 139.8, 233, 388.3}, {200, 13.8, 43.8, 58.4, 87.6, 131.4, 219, 365}, _
        {300, 10.2, 39.8, 53.1, 79.6, 119.5, 199.1, 331.8}, {400, 6.5, 34.7, 46.3, 69.4, 104.2, 173.6, 289.3}}
        Dim table2_2_2(,) As Single = _
        {{0, 150, 300, 400, 600, 900, 1500, 2500}, {38, 19, 49.6, 66.2, 99.3, 148.9, 248.2, 413.7}, _
        {100, 16.2, 42.2, 56.3, 84.4, 126.6, 211, 351.6}, {200, 13.7, 35.7, 47.6, 71.2, 107, 178.3, 297.2}, _
        {300, 10.2, 31.6, 42.2, 63.2, 94.9, 158.1, 263.5}}
        Dim table2_1_9(,) As Single = _
        {{0, 150, 300, 400, 600, 900, 1500, 2500}, {38, 19.8, 51.7, 68.9, 103.4, 155.1, 258.6, 430.9}, _
        {100, 17.7, 51.5, 68.6, 103, 154.4, 257.4, 429}, {200, 13.8, 48, 63.9, 95.9, 143.9, 239.8, 399.6}, _
        {300, 10.2, 42.9, 57, 85.7, 128.6, 214.4, 357.1}, {400, 6.5, 36.5, 48.9, 73.3, 109.8, 183.1, 304.9}}
        S_TABLE2_1_1 = table2_1_1
        S_TABLE2_1_9 = table2_1_9
        S_TABLE2_2_2 = table2_2_2
    End Sub

    ' S_PMAX_T_ANSI(1, k, ix, y): k = 1 Eintritt, 2 Austritt kalt, 3 Austritt Betrieb; ix =
    ' Dichtungscode 001..013; y = Temperaturspalte -450..1000 °F wie in SM_PMAX; Werte psi(g).
    Public Sub S_PMAX_DATEN()
        Dim k, y As Integer
        Utility_ErrPos = "01:S_PMAX_DATEN"
        Dim ansi150() As String = Split("0|0|0|0|0|0|0|285|285|260|230|200|185|185|170|140|125|110|95|80|80|65|50|35|20", "|")
        Dim ansi300() As String = Split("0|0|0|0|0|0|0|740|740|680|655|635|618|618|600|550|535|535|505|410|410|270|170|105|50", "|")
        For k = 1 To 3
            For y = 0 To UBound(ansi150)
                S_PMAX_T_ANSI(1, k, 1, y) = Val(ansi150(y))
                S_PMAX_T_ANSI(1, k, 2, y) = Val(ansi300(y))
            Next y
        Next k
    End Sub

End Module
