Partial Module UtilityENDruckstufen

    '----------------------------------------------------------------------------------------------
    ' P0100ENKurzzeitfaktorBestimmen: Kurzzeitfaktor für den zulässigen Austrittsdruck
    ' (pamax = pb * faktor + 1) je Werkstoffnummer und Temperatur °C. Zeile: Werkstoff | bis
    ' Temperatur °C | Faktor |; die erste Zeile des Werkstoffs mit Temperatur >= t gilt. Oberhalb
    ' der letzten Zeile oder für einen Werkstoff ohne Zeile ist der Faktor 1.
    ' BEISPIELDATEN: wenige Musterzeilen, kein Regelwerk.
    '----------------------------------------------------------------------------------------------
    Private ReadOnly P0100Kurzzeitfaktoren() As String = {
        "1.0619|300|1.5|", "1.0619|400|1.3|",
        "1.4408|300|1.5|", "1.4408|400|1.3|",
        "1.7357|400|1.5|", "1.7357|500|1.3|",
        "1.7335|400|1.5|", "1.7335|500|1.3|",
        "1.7380|450|1.5|", "1.7380|550|1.3|",
        "1.4903|500|1.5|", "1.4903|600|1.3|"}

    Public Sub P0100ENKurzzeitfaktorBestimmen(ByVal Modul As String, ByVal wstnr As String, ByVal t_GrdC As Single, ByRef faktor As Single)
        Dim i As Integer
        Dim teile() As String
        faktor = 1
        For i = 0 To UBound(P0100Kurzzeitfaktoren)
            teile = Split(P0100Kurzzeitfaktoren(i), "|")
            If teile(0) = Trim(wstnr) And t_GrdC <= Val(teile(1)) Then
                faktor = Val(teile(2))
                Exit Sub
            End If
        Next i
    End Sub

End Module
