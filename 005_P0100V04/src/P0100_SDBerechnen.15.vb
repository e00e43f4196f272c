Partial Module P0100_SDBerechnen

    '----------------------------------------------------------------------------------------------
    ' SD_READ_DATEN_DIN: Ventiltabelle der DIN-Sortimente für SD_READ (P0100_SDBerechnen.8.vb).
    ' Aufbau wie SD_READ_DATEN_ANSI ohne die beiden Zoll-Spalten: Sitzkennbuchstabe | PN ein | DN ein
    ' | PN aus | DN aus | pansprech max | Baulänge a | as | b | c | Masse | Dichtungstyp | pansprech
    ' min | pansprech min B | pa max kalt | pa max Betrieb | Ausführung | Zeilennummer |.
    ' SD_P1 liest die Zeilen 1 bis max_col (2237), daher reicht die Tabelle bis 2237; nicht belegte
    ' Zeilen bleiben leer.
    ' BEISPIELDATEN: die Zeilen 1 bis 3 sind Musterzeilen, kein Katalog.
    '----------------------------------------------------------------------------------------------
    Public Sub SD_READ_DATEN_DIN()
        Utility_ErrPos = "01:SD_READ_DATEN_DIN"

        Dim texte(0 To 2237) As String
        Dim i As Integer
        For i = 0 To UBound(texte)
            texte(i) = ""
        Next i
        texte(1) = "D |040|025|016|040|40.00  |100.00 |9999.00|95.00  |9999.00|4.50   |040|0.50   |1.50   |16.00  |16.00  |       | 1     |"
        texte(2) = "E |040|025|016|040|40.00  |100.00 |9999.00|95.00  |9999.00|4.60   |040|0.50   |1.50   |16.00  |16.00  |       | 2     |"
        texte(3) = "F |040|032|016|050|40.00  |110.00 |9999.00|105.00 |9999.00|6.20   |040|0.50   |1.50   |16.00  |16.00  |       | 3     |"

        Utility_ErrPos = "02:SD_READ_DATEN_DIN"
        SD_DIN_Tabelle = texte
    End Sub

End Module
