' Generates one valve-data text file from a table that is built entirely in code: the method
' collects each table line in a local string array, then opens the target path, writes a short
' comment header and the collected lines in order, and closes the file. The table has five
' sections, each opened by a marker line: a component/material table, then the pSm, ANSI-Class and
' ANSI-ClassA tables. Lines beginning with ";" are written to the file as comment and ruler lines
' between the data rows. Any runtime error is caught and handed back through the ByRef error code
' instead of being thrown.
Imports VB = Microsoft.VisualBasic
Imports System.Math

Partial Public Class GesammelteDaten


#Region "Ori_Vendat_Maxeb6"
    ''' <summary>
    ''' VentilDatenbank is the output path, and ModulVersionIntern only appears in the header text.
    ''' The caller must read VendatErrorMaxeb6 afterwards: 0 means the whole file was written, and
    ''' any other value is the Err.Number that stopped it.
    ''' </summary>
    Public Sub OriVendat_Maxeb6(ByVal VentilDatenbank As String, ByVal ModulVersionIntern As String, ByRef VendatErrorMaxeb6 As Integer)
        ' The buffer has 501 slots (indices 0 to 500), and the table below uses 78 of them
        ' (indices 0 to 77). Adding rows past index 500 raises an error that ends in the handler,
        ' so the file is never opened.
        Dim Datei(0 To 500) As String : Dim i As Integer
        Dim j As Integer : Dim Anzahl As Integer
        Dim DateiNr As Integer

        ' The handler is set up before any array or file work, so every failure below it,
        ' including an overflowing buffer index or an unwritable path, goes to Fehlermeldung.
        On Error GoTo Fehlermeldung
        ' The code is reset at the start, so a value left over from an earlier call cannot pass
        ' for a failure after a successful run.
        VendatErrorMaxeb6 = 0

        ' Anzahl always holds the index of the last line stored. Starting at -1 makes the first
        ' "Anzahl + 1" land on slot 0. After the final row it is 77, which is the upper bound of
        ' the write loop.
        Anzahl = -1

        ' The AD/AE pair gives the same title in German and in English, so the two lines stay next
        ' to each other.
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "AD=VA510-Ventile mit ASTM-Werkstoffen"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "AE=VA510-Globe Valves with ASTM-Materials"

        ' Lines that begin with ";" are still written to the file word for word. They act as
        ' comments between the data lines and are not skipped here.
        Anzahl = Anzahl + 1 : Datei(Anzahl) = ";--------------------------------------------------------------------------------"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = ";übernommen von VA500, außer"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "; - Gehäusewerkstoffe"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "; - Knebelkerbstift entfällt"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "; - Stopfbuchsschraube immer 1.4923"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "; - Stopfbuchsschraube mit 80% Temperatur"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "; - Stopfbuchsschraube mit Eta=1,00 anstatt 0,75"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = ";--------------------------------------------------------------------------------"
        ' The ruler shows the fixed column layout. The first field, including the ";", is 13
        ' characters wide, and it is followed by thirteen 19-character blocks. Data and header
        ' rows must keep these widths exactly, because the columns are placed by character
        ' position and not by separators.
        Anzahl = Anzahl + 1 : Datei(Anzahl) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        ' The header pairs follow the same layout. "BD=Material  " fills the 13-character key
        ' field, and each component name is padded to 19 characters. The body (Gehäuse) is in the
        ' first block, as the file header requires.
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "BD=Material  Gehäuse            Stopfb.-Schraube   Stopfb.-Brille     Schaft"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "BE=Material  Body               Gland Stud         Gland flange       Shaft"
        ' This ruler splits each 19-character block into sub-fields 10, 3 and 6 characters wide.
        ' The data rows below must line up with these sub-fields.
        Anzahl = Anzahl + 1 : Datei(Anzahl) = ";234567890123|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        ' Each row has a 13-character key, a body block and three named component blocks. After
        ' these come nine blocks with no heading, each filled with "0" and asterisks, so the row
        ' still has thirteen blocks. That is one body plus the twelve other components the header
        ' allows.
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 10-68  F316    100******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 10-80  F91      0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 10-84  F92      0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        ' The sub-ruler is repeated before each group of three rows that share the same second
        ' number in the key (10, 15, 25, 40, 50). Here the key has a dash suffix after that
        ' number, and the pSm and ANSI-Class sections below drop it.
        Anzahl = Anzahl + 1 : Datei(Anzahl) = ";234567890123|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 15-68  F316    100******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 15-80  F91      0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 15-84  F92      0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = ";234567890123|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 25-68  F316    100******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 25-80  F91      0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 25-84  F92      0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = ";234567890123|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        ' From this number on, the body block's 3-character field holds 150 instead of 100 for the
        ' F316 rows. The other rows still show 0.
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 40-68  F316    150******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 40-80  F91      0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 40-84  F92      0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = ";234567890123|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 50-68  F316    150******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 50-80  F91      0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 50-84  F92      0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"

        Anzahl = Anzahl + 1 : Datei(Anzahl) = ";--------------------------------------------------------------------------------"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = ";pSm Verhältnis (Konstruktionsfaktor)"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = ";--------------------------------------------------------------------------------"
        ' The bare word "pSm" is the uncommented marker line where this section's data starts. The
        ' ANSI-Class and ANSI-ClassA sections each have a marker line in the same way.
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "pSm"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        ' There is one row per key number, with no suffix. The four values sit in the first four
        ' 19-character blocks, so they line up under the four components named in the BD/BE
        ' header.
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 10      5.78               5.72               2.81               4.77"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 15      5.78               5.72               2.81               4.77"
        ' From this key on, the second, third and fourth values differ from the 10 and 15 rows,
        ' while the first value stays the same for all five keys.
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 25      5.78               2.93               2.77               3.67"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 40      5.78               2.37               2.82               3.44"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 50      5.78               2.37               2.82               3.44"

        Anzahl = Anzahl + 1 : Datei(Anzahl) = ";--------------------------------------------------------------------------------"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = ";ANSI-Class"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = ";--------------------------------------------------------------------------------"
        ' This marker and "ANSI-ClassA" further down differ only by the final letter. They must be
        ' spelled exactly so that the two sections can be told apart.
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "ANSI-Class"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        ' Each row has a numeric value in the first block and the word LIMITED in the second
        ' block. The same values repeat for all five keys.
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 10    3600.00           LIMITED"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 15    3600.00           LIMITED"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 25    3600.00           LIMITED"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 40    3600.00           LIMITED"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 50    3600.00           LIMITED"

        Anzahl = Anzahl + 1 : Datei(Anzahl) = ";--------------------------------------------------------------------------------"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = ";ANSI-Class Armatur"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = ";--------------------------------------------------------------------------------"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "ANSI-ClassA"
        ' This comment line names the three columns of the ANSI-ClassA rows: Standard, Special and
        ' Limited.
        Anzahl = Anzahl + 1 : Datei(Anzahl) = ";            Standard           Special            Limited"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        ' The keys use the same suffixed form as the component table, so each key there has a
        ' matching row here. All three columns hold the same value in every row.
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 10-68  3600               3600               3600"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 10-80  3600               3600               3600"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 10-84  3600               3600               3600"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 15-68  3600               3600               3600"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 15-80  3600               3600               3600"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 15-84  3600               3600               3600"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 25-68  3600               3600               3600"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 25-80  3600               3600               3600"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 25-84  3600               3600               3600"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 40-68  3600               3600               3600"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 40-80  3600               3600               3600"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 40-84  3600               3600               3600"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 50-68  3600               3600               3600"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 50-80  3600               3600               3600"
        Anzahl = Anzahl + 1 : Datei(Anzahl) = "VA510-- 50-84  3600               3600               3600"

        ' FreeFile supplies a file number that is not in use, so this output does not clash with
        ' other files the program has open.
        DateiNr = FreeFile()
        ' OpenMode.Output creates the file, or empties it if it already exists.
        ' OpenShare.LockWrite keeps other processes from writing to it while it is open. Opening
        ' only happens after the whole buffer is filled, so a failure while building the table
        ' leaves an existing file untouched.
        FileOpen(DateiNr, VentilDatenbank, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)

        ' The comment header is written before the buffered table, so every generated file starts
        ' with the same explanatory block.
        PrintLine(DateiNr, ";--------------------------------------------------------------------------------")
        PrintLine(DateiNr, ";Letzte Anpassung : 18.01.2008")
        ' Trim removes padding from the module identifier. Now adds the current date and time, so
        ' each time the file is regenerated it can be identified.
        PrintLine(DateiNr, ";Letzte Neuerstellung durch Modul " & VB.Trim(ModulVersionIntern) & " : " & Now)
        PrintLine(DateiNr, ";--------------------------------------------------------------------------------")
        PrintLine(DateiNr, ";ACHTUNG:")
        PrintLine(DateiNr, ";Das erste Bauteil in der Reihe muß das Gehäuse sein.")
        PrintLine(DateiNr, ";Die Reihenfolge der anderen Bauteile (max. 12) ist beliebig.")
        PrintLine(DateiNr, ";--------------------------------------------------------------------------------")
        ' The loop runs from 0 to Anzahl inclusive and writes the buffered lines in the order they
        ' were added. Each section's marker line therefore comes before its data rows.
        For j = 0 To Anzahl
            PrintLine(DateiNr, Datei(j))
        Next
Ende:
        ' Both normal completion and the error path go through this label, so the file number is
        ' released on either path.
        FileClose(DateiNr)
        ' The handler is switched off again before leaving the method.
        On Error GoTo 0
        ' Setting the array to Nothing drops the local reference to the 501-slot buffer before the
        ' method returns.
        Datei = Nothing
        Exit Sub

Fehlermeldung:
        ' The error number is copied into the ByRef result, which is the only way the caller
        ' learns of the failure, because the error is not raised again.
        VendatErrorMaxeb6 = Err.Number
        ' Resume Ende clears the error state and jumps back to the cleanup code, so the file is
        ' closed before the method exits.
        Resume Ende
    End Sub
#End Region


End Class
