''' <summary>
''' Druckstufen nach EN 1092-1:2008-09: zulässiger Druck PS [bar] je Druckstufe PN und Temperatur [°C].
''' The loaders write the tables as a text file (ENDruckstufenDatenbank) in the layout of the ASME file that
''' ASMEDSBestimmen reads: a header line "Werkstoffnummer T1 T2 ...", then one line "PN PS(T1) PS(T2) ..."
''' per stage, lowest stage first, and a blank line after each table. ENDSBestimmen reads it back.
''' The file is linked by P0100 too and uses only the shared Utility. DINDSBestimmen (UtilityDINDruckstufen)
''' reads its own file through DSTabelleBestimmen.
''' </summary>
Public Module UtilityENDruckstufen

    Public ENDruckstufenDatenbank As String = UTILITYPfadUCase(Utility_Lokal_Babsy32TempDir & Utility_ProgName_OhneEndung & "ENDS.DAT")
    ''' <summary>
    ''' P0100 looks a material up only in these lines of the file (0-based), e.g. 10 to 40 for 1.0460;
    ''' P0100ENDruckstufenDaten_EN1092_1_2008_09 puts each table at the line P0100 names for it.
    ''' </summary>
    Public P0100ENDSDatenfeldVon As Integer = 0
    Public P0100ENDSDatenfeldBis As Integer = 0

    Private Const ENDSTemperaturen As String = "20 100 150 200 250 300 350 400"

    ''' <summary>
    ''' Writes the P0102 tables. Sample data, not the values of the standard: PS = PN x factor of the
    ''' temperature column.
    ''' </summary>
    Public Sub ENDruckstufenDaten_EN1092_1_2008_09()
        Dim feld(30) As String
        DSBlock(feld, 0, "1.0460", ENDSTemperaturen, "1.00 0.91 0.86 0.80 0.73 0.65 0.60 0.55")
        DSBlock(feld, 8, "1.7335", ENDSTemperaturen, "1.00 0.96 0.93 0.89 0.84 0.77 0.73 0.69")
        DSBlock(feld, 16, "1.4541", ENDSTemperaturen, "1.00 0.84 0.78 0.73 0.69 0.65 0.63 0.61")
        DSSchreiben(ENDruckstufenDatenbank, feld)
    End Sub

    ''' <summary>
    ''' Writes the P0100 tables, each at the first line of the range P0100 sets for its material
    ''' (P0100_SDBerechnen.5.vb). Sample data as above.
    ''' </summary>
    Public Sub P0100ENDruckstufenDaten_EN1092_1_2008_09()
        Dim feld(670) As String
        DSBlock(feld, 10, "1.0460", ENDSTemperaturen, "1.00 0.91 0.86 0.80 0.73 0.65 0.60 0.55")
        DSBlock(feld, 100, "1.0619", ENDSTemperaturen, "1.00 0.91 0.86 0.80 0.73 0.65 0.60 0.55")
        DSBlock(feld, 200, "1.7335", ENDSTemperaturen, "1.00 0.96 0.93 0.89 0.84 0.77 0.73 0.69")
        DSBlock(feld, 250, "1.7357", ENDSTemperaturen, "1.00 0.96 0.93 0.89 0.84 0.77 0.73 0.69")
        DSBlock(feld, 400, "1.4541", ENDSTemperaturen, "1.00 0.84 0.78 0.73 0.69 0.65 0.63 0.61")
        DSBlock(feld, 450, "1.4408", ENDSTemperaturen, "1.00 0.84 0.78 0.73 0.69 0.65 0.63 0.61")
        DSBlock(feld, 550, "1.4462", ENDSTemperaturen, "1.00 0.90 0.84 0.79 0.75 0.72 0.70 0.68")
        DSBlock(feld, 600, "2.4360", ENDSTemperaturen, "1.00 0.88 0.83 0.79 0.76 0.73 0.71 0.69")
        DSBlock(feld, 650, "2.4610", ENDSTemperaturen, "1.00 0.92 0.88 0.85 0.82 0.80 0.78 0.76")
        DSSchreiben(ENDruckstufenDatenbank, feld)
    End Sub

    '---- Tabelle eines Werkstoffs ab Zeile: Kopf, dann je Druckstufe PN bis hoechstePN eine Zeile PS = PN x Faktor
    Friend Sub DSBlock(ByVal feld() As String, ByVal zeile As Integer, ByVal wstnr As String, ByVal temperaturen As String, ByVal faktoren As String,
                       Optional ByVal hoechstePN As Integer = 100)
        Dim pn() As Integer = {10, 16, 25, 40, 63, 100, 160}
        Dim f() As String = Split(faktoren, " ")
        Dim i As Integer, j As Integer
        feld(zeile) = wstnr & "  " & temperaturen
        For i = 0 To UBound(pn)
            If pn(i) > hoechstePN Then Exit For
            feld(zeile + 1 + i) = Format(pn(i), "0")
            For j = 0 To UBound(f)
                feld(zeile + 1 + i) = feld(zeile + 1 + i) & "  " & Str(Math.Round(pn(i) * Val(f(j)), 1))
            Next j
        Next i
    End Sub

    Friend Sub DSSchreiben(ByVal datei As String, ByVal feld() As String)
        Dim FL As Integer = FreeFile()
        FileOpen(FL, datei, OpenMode.Output, OpenAccess.Write)
        PrintLine(FL, "; Druckstufentabellen - Beispieldaten (sample data), keine Werte der Norm")
        For i As Integer = 0 To UBound(feld)
            PrintLine(FL, feld(i))
        Next i
        FileClose(FL)
    End Sub

    ''' <summary>
    ''' funktion 2: smallest stage whose PS at temp reaches druck (klass, klass_vorher, wert1 = PS);
    ''' funktion 4: PS of stage klass at temp into druck. Codes and texts UDIALOG(21, code) as ASMEDSBestimmen.
    ''' </summary>
    Public Function ENDSBestimmen(ByVal woher As String, ByVal funktion As Integer, ByVal wstnr As String,
                                  ByRef druck As Single, ByRef temp As Single, ByVal Grenzwert As Single,
                                  ByRef klass As String, ByRef klass_vorher As String,
                                  ByRef wert1 As Single, ByRef wert2 As Single, ByRef wert3 As Single, ByRef wert4 As Single,
                                  ByRef Meldung As String, ByRef MeldungsCode As Integer) As Integer
        Dim von As Integer = 0
        Dim bis As Integer = 0
        woher = UCase(Trim(woher))
        UTILITYStringReplace(".EXE", "", woher)
        If woher = "P0100" Then
            von = P0100ENDSDatenfeldVon
            bis = P0100ENDSDatenfeldBis
        End If
        ENDSBestimmen = DSTabelleBestimmen(ENDruckstufenDatenbank, von, bis, 21, funktion, wstnr, druck, temp, Grenzwert, klass, klass_vorher, wert1, Meldung)
        MeldungsCode = ENDSBestimmen
    End Function

    ''' <summary>
    ''' Looks the table of wstnr up in lines von to bis of datei (the whole file when bis is 0) and
    ''' answers funktion 2 or 4 (see ENDSBestimmen); PS between two temperature columns is interpolated,
    ''' below the first column the first is taken. Return code, message UDIALOG(dialogZeile, code):
    ''' 0 OK, 1 material not in the table, 2 stage not in the table, 3 temperature above the table or
    ''' above Grenzwert, 4 no stage reaches druck or funktion unknown, 5 found, but druck lies at most
    ''' 10 % above the stage below, 9 file not readable, 10 file missing.
    ''' </summary>
    Friend Function DSTabelleBestimmen(ByVal datei As String, ByVal von As Integer, ByVal bis As Integer, ByVal dialogZeile As Integer,
                                       ByVal funktion As Integer, ByVal wstnr As String, ByRef druck As Single, ByVal temp As Single,
                                       ByVal Grenzwert As Single, ByRef klass As String, ByRef klass_vorher As String,
                                       ByRef wert1 As Single, ByRef Meldung As String) As Integer
        Dim zeilen() As String
        Dim kopf() As String
        Dim sw() As String
        Dim i As Integer, k As Integer, z As Integer = -1
        Dim ps As Single, ps_vorher As Single = 0, pdiff As Single
        Dim cont As String

        Utility_ErrPos = "01:DSTabelleBestimmen"
        Meldung = ""
        DSTabelleBestimmen = 0
        If funktion = 2 Then klass = "" : klass_vorher = ""
        If UTILITYFindeDatei(datei, "") = False Then
            DSTabelleBestimmen = 10
            GoTo Ende
        End If
        Try
            zeilen = System.IO.File.ReadAllLines(datei)
        Catch ex As Exception
            DSTabelleBestimmen = 9
            GoTo Ende
        End Try

        'Tabelle des Werkstoffs suchen (Zeilen wie in DSSchreiben gezählt, ohne die Kommentarzeile)
        If bis <= 0 Or bis > UBound(zeilen) - 1 Then bis = UBound(zeilen) - 1
        For i = von To bis
            sw = Split(Trim(zeilen(i + 1)))
            If sw(0) = Trim(wstnr) Then z = i + 1 : Exit For
        Next i
        If z < 0 Then
            DSTabelleBestimmen = 1
            GoTo Ende
        End If
        kopf = Trim(zeilen(z)).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

        'Temperaturspalte: k mit T(k) <= temp < T(k+1)
        If temp > Val(kopf(UBound(kopf))) Or temp > Grenzwert Then
            DSTabelleBestimmen = 3
            GoTo Ende
        End If
        k = 1
        Do While k < UBound(kopf) - 1 And temp >= Val(kopf(k + 1))
            k = k + 1
        Loop

        Utility_ErrPos = "02:DSTabelleBestimmen"
        For i = z + 1 To UBound(zeilen)
            If Trim(zeilen(i)) = "" Then Exit For
            sw = Trim(zeilen(i)).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            If temp <= Val(kopf(1)) Then
                ps = Val(sw(1))
            Else
                ps = Val(sw(k)) + (Val(sw(k + 1)) - Val(sw(k))) / (Val(kopf(k + 1)) - Val(kopf(k))) * (temp - Val(kopf(k)))
            End If
            If funktion = 4 Then
                If Val(sw(0)) = Val(klass) Then
                    druck = ps
                    wert1 = ps
                    GoTo Ende
                End If
            ElseIf funktion = 2 Then
                If ps >= druck Then
                    klass = sw(0)
                    wert1 = ps
                    ' Like ASMEDSBestimmen: a pressure at most 10 % above the stage below is reported.
                    If ps_vorher > 0 Then
                        pdiff = druck - ps_vorher
                        If (pdiff / ps_vorher) <= 0.1 Then DSTabelleBestimmen = 5
                    End If
                    GoTo Ende
                End If
                klass_vorher = sw(0)
                ps_vorher = ps
            Else
                Exit For
            End If
        Next i
        If funktion = 4 Then DSTabelleBestimmen = 2 Else DSTabelleBestimmen = 4

Ende:
        Utility_ErrPos = "99:DSTabelleBestimmen"
        If DSTabelleBestimmen > 0 Then
            cont = UDIALOG(dialogZeile, DSTabelleBestimmen)
            If DSTabelleBestimmen = 5 Then
                UNITRcode = UnitAufbereiten(21, 2, pdiff, Utility_sdecimal, UNITra, 0)
                UTILITYStringReplace("X", UNITra, cont)
                UTILITYStringReplace("#", Trim(klass_vorher), cont)
            End If
            If DSTabelleBestimmen >= 9 Then cont = cont & Utility_NL & datei
            Meldung = cont
        End If
    End Function

End Module
