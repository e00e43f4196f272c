''' <summary>
''' Druckstufen nach DIN (PN, zulässiger Druck [bar] je Temperatur [°C]) and the DIN weld-end table.
''' DINDruckstufenDaten writes the rating tables in the layout of UtilityENDruckstufen (read by
''' DINDSBestimmen through DSTabelleBestimmen), DINSESchweissendenDaten the fixed-width weld-end rows
''' that DIN_NormSchweissende (daten1.24.vb) reads: DN in columns 1-10, PN in 11-20, outer diameter
''' [mm] in 61-70, inner diameter [mm] in 71-80.
''' </summary>
Public Module UtilityDINDruckstufen

    Public DINDruckstufenDatenbank As String = UTILITYPfadUCase(Utility_Lokal_Babsy32TempDir & Utility_ProgName_OhneEndung & "DINDS.DAT")
    Public DINSESchweissendenDatenbank As String = UTILITYPfadUCase(Utility_Lokal_Babsy32TempDir & Utility_ProgName_OhneEndung & "DINSE.DAT")

    ''' <summary>
    ''' Sample data, not the values of the standard: PS = PN x factor of the temperature column; 1.7335 up to
    ''' PN 160 (so that e.g. 100 barg at 350 °C finds a stage).
    ''' </summary>
    Public Sub DINDruckstufenDaten()
        Dim feld(30) As String
        DSBlock(feld, 0, "1.0460", "20 120 200 250 300 350 400", "1.00 0.80 0.70 0.64 0.56 0.50 0.45")
        DSBlock(feld, 8, "1.7335", "20 120 200 250 300 350 400", "1.00 0.90 0.82 0.78 0.72 0.67 0.62", 160)
        DSBlock(feld, 17, "1.4541", "20 120 200 250 300 350 400", "1.00 0.82 0.74 0.70 0.66 0.63 0.61")
        DSSchreiben(DINDruckstufenDatenbank, feld)
    End Sub

    ''' <summary>
    ''' Sample data: a few rows of the DIN 3239/2 weld ends that daten1 offers (DN 10 to DN 50, R3/PN100
    ''' and R4/PN160).
    ''' </summary>
    Public Sub DINSESchweissendenDaten()
        Dim FL As Integer = FreeFile()
        Dim zeilen() As String = {"10 100 17.2 12.5", "10 160 17.2 10.3", "15 100 21.3 16.1", "15 160 21.3 13.9",
                                  "25 100 33.7 26.6", "25 160 33.7 24.3", "40 100 48.3 39.3", "40 160 48.3 36.1",
                                  "50 100 60.3 49.3", "50 160 60.3 45.3"}
        Dim sw() As String
        FileOpen(FL, DINSESchweissendenDatenbank, OpenMode.Output, OpenAccess.Write)
        For Each z As String In zeilen
            sw = Split(z, " ")
            PrintLine(FL, LSet(sw(0), 10) & LSet(sw(1), 10) & Space(40) & LSet(sw(2), 10) & LSet(sw(3), 10))
        Next z
        FileClose(FL)
    End Sub

    ''' <summary>
    ''' As ENDSBestimmen, on the DIN tables, texts UDIALOG(24, code); no temperature limit beyond the table.
    ''' </summary>
    Public Function DINDSBestimmen(ByVal woher As String, ByVal funktion As Integer, ByVal wstnr As String,
                                   ByRef druck As Single, ByRef temp As Single,
                                   ByRef klass As String, ByRef klass_vorher As String,
                                   ByRef wert1 As Single, ByRef wert2 As Single, ByRef wert3 As Single, ByRef wert4 As Single,
                                   ByRef Meldung As String, ByRef MeldungsCode As Integer) As Integer
        DINDSBestimmen = DSTabelleBestimmen(DINDruckstufenDatenbank, 0, 0, 24, funktion, wstnr, druck, temp, 3.0E+33F, klass, klass_vorher, wert1, Meldung)
        MeldungsCode = DINDSBestimmen
    End Function

End Module
