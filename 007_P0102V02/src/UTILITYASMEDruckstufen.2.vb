Partial Module UtilityASMEDruckstufen

    ''' <summary>
    ''' Writes the ASME B16.34-2013 rating tables into ASMEDruckstufenDatenbank in the layout that
    ''' ASMEDSBestimmen reads: the table name (ASMETabellennameBestimmen plus the type letter A/B/C) in
    ''' columns 1-5 with the temperatures [°C], one skipped index line, then one line per class with the
    ''' pressures [bar], lowest class first, and a blank line after each table.
    ''' Sample data (only the standard-class tables 1.1 and 2.2, classes 150 to 4500, 2500 and 4500 as
    ''' 5/3 and 3 times 1500), not the values of the standard.
    ''' </summary>
    Public Sub ASMEDruckstufenDaten_B1634_2013()
        Dim zeilen() As String = {
            "; ASME B16.34-2013 - Beispieldaten (sample data)",
            "1.1A   38     100    200    300    400    500",
            "; Class / bar",
            "150    19.6   17.7   13.8   10.2   6.5    2.8",
            "300    51.1   46.6   43.8   39.8   34.7   17.5",
            "600    102.1  93.2   87.6   79.6   69.4   35.0",
            "900    153.2  139.8  131.4  119.5  104.2  52.5",
            "1500   255.3  233.0  219.0  199.1  173.6  87.5",
            "2500   425.5  388.3  365.0  331.8  289.3  145.8",
            "4500   765.9  699.0  657.0  597.3  520.8  262.5",
            "",
            "2.2A   38     100    200    300    400    500",
            "; Class / bar",
            "150    19.0   16.2   13.7   10.2   6.5    2.8",
            "300    49.6   42.2   35.7   31.6   29.4   26.7",
            "600    99.3   84.4   71.3   63.2   58.7   53.3",
            "900    148.9  126.6  107.0  94.9   88.1   80.0",
            "1500   248.2  211.0  178.3  158.1  146.8  133.3",
            "2500   413.7  351.7  297.2  263.5  244.7  222.2",
            "4500   744.6  633.0  534.9  474.3  440.4  399.9",
            ""}
        System.IO.File.WriteAllLines(ASMEDruckstufenDatenbank, zeilen)
    End Sub

    ''' <summary>
    ''' Writes the ASME weld-end rows that ASME_NormSchweissende (daten1.24.vb) reads: NPS in columns
    ''' 1-10, schedule in 11-20, outer diameter [mm] in 21-30, inner diameter [mm] in 41-50.
    ''' Sample data: a few of the NPS rows that daten1 offers.
    ''' </summary>
    Public Sub ANSISE_MSchweissendenDaten()
        Dim zeilen() As String = {"1 80 33.4 24.3", "1 160 33.4 20.7", "2 40 60.3 52.5", "2 80 60.3 49.3", "2 160 60.3 42.9"}
        Dim sw() As String
        Dim FL As Integer = FreeFile()
        FileOpen(FL, ANSISE_MSchweissendenDatenbank, OpenMode.Output, OpenAccess.Write)
        For Each z As String In zeilen
            sw = Split(z, " ")
            PrintLine(FL, LSet(sw(0), 10) & LSet(sw(1), 10) & LSet(sw(2), 10) & Space(10) & LSet(sw(3), 10))
        Next z
        FileClose(FL)
    End Sub

End Module
