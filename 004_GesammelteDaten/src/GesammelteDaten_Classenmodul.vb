' Regenerates a fixed-column text data file from a table that is hard-coded in the method below,
' overwriting whatever the target file held. The method fills a local string array with the table,
' writes an eight-line header, then prints each filled array entry as one line, in index order.
' Errors are not raised to the caller. Instead the runtime error number comes back through a ByRef
' integer, and zero means success. Nothing is shared beyond the file itself, and each call
' rebuilds the whole file.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System
Imports VB = Microsoft.VisualBasic

Partial Public Class GesammelteDaten
	
    ''' <summary>
    ''' VentilDatenbank is the full path of the file to create or overwrite. ModulVersionIntern is
    ''' only trimmed and copied into the header stamp. VendatErrorMaxeb10 receives 0 on success or
    ''' the Err.Number of the first failure.
    ''' </summary>
    Public Sub OriVendat_Maxeb10(ByVal VentilDatenbank As String, ByVal ModulVersionIntern As String, ByRef VendatErrorMaxeb10 As Integer)
        ' Room for 501 lines (indexes 0 to 500). Only 0 through ZeilenMaximumIn are filled and
        ' written, so the table can grow up to index 500 without resizing.
        Dim TextArray(500) As String
        Dim ZeilenMaximumIn As Integer
        Dim AZ As Integer
        ' File number obtained from FreeFile and used by every PrintLine and by FileClose in the
        ' shared cleanup path.
        Dim Datei As Integer

        ' Any runtime error from here on, including a failed FileOpen or PrintLine, jumps to
        ' VendatEnde instead of propagating to the caller.
        On Error GoTo VendatEnde
        ' Reset first because the argument is ByRef and may still hold a code from an earlier
        ' call. Only the error handler sets it to anything else.
        VendatErrorMaxeb10 = 0


        ' In the written file, lines starting with two letters and "=" carry titles in two
        ' languages (AD/AE here, BD/BE for the column headings). Lines starting with ";" are
        ' comments or column rulers.
        TextArray(0) = "AD=VR540-Ventile mit ASTM-Werkstoffen"
        TextArray(1) = "AE=VR540-Globe Valves with ASTM-Materials"
        TextArray(2) = ";--------------------------------------------------------------------------------"
        TextArray(3) = ";Übernommen von VR500 außer"
        TextArray(4) = "; - keine Austenite"
        TextArray(5) = "; - pSm Schraube nur 75% (eine Schraube für Spindelkraft)"
        TextArray(6) = "; - Stopfbuchsschraube und Brille übernommen von VA500"
        TextArray(7) = "; - Stopfbuchsschraube mit Eta=1,00 anstatt 0,75"
        TextArray(8) = ";--------------------------------------------------------------------------------"
        'Trennzeile --------------------------------------
        TextArray(9) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        ' The heading row names the housing first and then six more parts. The header written
        ' below states that the housing must be the first component and that the order of the
        ' others, at most 12, is free.
        TextArray(10) = "BD=Material  Gehäuse            Schraube           Deckel             Kegel              Stopfb.-Schraube   Stopfb.-Brille     Schaft"
        TextArray(11) = "BE=Material  Body               Bolt               Cover              Disc               Gland Stud         Gland flange       Shaft"
        'Trennzeile --------------------------------------
        TextArray(12) = ";234567890123|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        ' Each data row starts with a 13-character key (prefix, a number and a suffix such as
        ' "10-51"), followed by 12 component groups aligned to the ruler above. Each group is a
        ' material field, a two-character number and a six-character code field. Here group 1 is
        ' "A-105", "0", "******", group 6 is "1.4313", "30", "**50**", and groups 8 to 12 are
        ' blank with 0 and "******".
        TextArray(13) = "VR540-- 10-51  A-105    0 ******  1.7709   0 DS**15  F22      0 ******  1.4122   0 ******  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******"
        ' Across the four suffixes 51, 60, 63 and 80, only the first three material fields change.
        ' All later groups are identical in every row.
        TextArray(14) = "VR540-- 10-60  F12      0 ******  1.7709   0 DS**15  F22      0 ******  1.4122   0 ******  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******"
        TextArray(15) = "VR540-- 10-63  F22      0 ******  1.4923   0 DS**15  F22      0 ******  1.4122   0 ******  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******"
        TextArray(16) = "VR540-- 10-80  F91      0 ******  1.4923   0 DS**15  F91      0 ******  1.4122   0 ******  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******"
        'Trennzeile --------------------------------------
        TextArray(17) = ";234567890123|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        ' Each ruler-separated block repeats the same four suffixes for the next key number (10,
        ' 15, 25, 40, 50). Adding a number therefore needs a ruler line plus four rows, and it
        ' shifts every later index.
        TextArray(18) = "VR540-- 15-51  A-105    0 ******  1.7709   0 DS**15  F22      0 ******  1.4122   0 ******  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******"
        TextArray(19) = "VR540-- 15-60  F12      0 ******  1.7709   0 DS**15  F22      0 ******  1.4122   0 ******  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******"
        TextArray(20) = "VR540-- 15-63  F22      0 ******  1.4923   0 DS**15  F22      0 ******  1.4122   0 ******  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******"
        TextArray(21) = "VR540-- 15-80  F91      0 ******  1.4923   0 DS**15  F91      0 ******  1.4122   0 ******  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******"
        'Trennzeile --------------------------------------
        TextArray(22) = ";234567890123|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        TextArray(23) = "VR540-- 25-51  A-105    0 ******  1.7709   0 DS**15  F22      0 ******  1.4122   0 ******  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******"
        TextArray(24) = "VR540-- 25-60  F12      0 ******  1.7709   0 DS**15  F22      0 ******  1.4122   0 ******  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******"
        TextArray(25) = "VR540-- 25-63  F22      0 ******  1.4923   0 DS**15  F22      0 ******  1.4122   0 ******  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******"
        TextArray(26) = "VR540-- 25-80  F91      0 ******  1.4923   0 DS**15  F91      0 ******  1.4122   0 ******  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******"
        'Trennzeile --------------------------------------
        TextArray(27) = ";234567890123|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        TextArray(28) = "VR540-- 40-51  A-105    0 ******  1.7709   0 DS**15  F22      0 ******  1.4122   0 ******  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******"
        TextArray(29) = "VR540-- 40-60  F12      0 ******  1.7709   0 DS**15  F22      0 ******  1.4122   0 ******  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******"
        TextArray(30) = "VR540-- 40-63  F22      0 ******  1.4923   0 DS**15  F22      0 ******  1.4122   0 ******  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******"
        TextArray(31) = "VR540-- 40-80  F91      0 ******  1.4923   0 DS**15  F91      0 ******  1.4122   0 ******  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******"
        'Trennzeile --------------------------------------
        TextArray(32) = ";234567890123|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        TextArray(33) = "VR540-- 50-51  A-105    0 ******  1.7709   0 DS**15  F22      0 ******  1.4122   0 ******  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******"
        TextArray(34) = "VR540-- 50-60  F12      0 ******  1.7709   0 DS**15  F22      0 ******  1.4122   0 ******  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******"
        TextArray(35) = "VR540-- 50-63  F22      0 ******  1.4923   0 DS**15  F22      0 ******  1.4122   0 ******  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******"
        TextArray(36) = "VR540-- 50-80  F91      0 ******  1.4923   0 DS**15  F91      0 ******  1.4122   0 ******  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******"
        TextArray(37) = ";--------------------------------------------------------------------------------"
        TextArray(38) = ";pSm Verhältnis (Konstruktionsfaktor)"
        TextArray(39) = ";--------------------------------------------------------------------------------"
        ' A bare "pSm" line starts a section keyed by the number only, without suffix. Each row
        ' holds seven values in 19-character columns, one per part named in the heading row, in
        ' that order. Keys 10 to 25 share one set of values, and 40 and 50 share another.
        TextArray(40) = "pSm"
        TextArray(41) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        TextArray(42) = "VR540-- 10      5.33               2.39               7.69               7.00               2.93               2.77               3.67"
        TextArray(43) = "VR540-- 15      5.33               2.39               7.69               7.00               2.93               2.77               3.67"
        TextArray(44) = "VR540-- 25      5.33               2.39               7.69               7.00               2.93               2.77               3.67"
        TextArray(45) = "VR540-- 40      5.77               2.33               7.79               5.75               2.37               2.82               3.44"
        TextArray(46) = "VR540-- 50      5.77               2.33               7.79               5.75               2.37               2.82               3.44"
        TextArray(47) = ";--------------------------------------------------------------------------------"
        TextArray(48) = ";ANSI-Class"
        TextArray(49) = ";--------------------------------------------------------------------------------"
        ' Section keyed by number only, with one value and the word "LIMITED" per row. Values are
        ' 3746.00 for 10 and 15, 3565.00 for 25, and 2700.00 for 40 and 50.
        TextArray(50) = "ANSI-Class"
        TextArray(51) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        TextArray(52) = "VR540-- 10    3746.00           LIMITED"
        TextArray(53) = "VR540-- 15    3746.00           LIMITED"
        TextArray(54) = "VR540-- 25    3565.00           LIMITED"
        TextArray(55) = "VR540-- 40    2700.00           LIMITED"
        TextArray(56) = "VR540-- 50    2700.00           LIMITED"
        TextArray(57) = ";--------------------------------------------------------------------------------"
        TextArray(58) = ";ANSI-Class Armatur"
        TextArray(59) = ";--------------------------------------------------------------------------------"
        ' Section keyed like the material table (number plus suffix), with three columns named by
        ' the comment line below: Standard, Special and Limited. All twenty rows carry the same
        ' value in each column.
        TextArray(60) = "ANSI-ClassA"
        TextArray(61) = ";            Standard           Special            Limited"
        TextArray(62) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        TextArray(63) = "VR540-- 10-51  2700               2700               2700"
        TextArray(64) = "VR540-- 10-60  2700               2700               2700"
        TextArray(65) = "VR540-- 10-63  2700               2700               2700"
        TextArray(66) = "VR540-- 10-80  2700               2700               2700"
        TextArray(67) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        TextArray(68) = "VR540-- 15-51  2700               2700               2700"
        TextArray(69) = "VR540-- 15-60  2700               2700               2700"
        TextArray(70) = "VR540-- 15-63  2700               2700               2700"
        TextArray(71) = "VR540-- 15-80  2700               2700               2700"
        TextArray(72) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        TextArray(73) = "VR540-- 25-51  2700               2700               2700"
        TextArray(74) = "VR540-- 25-60  2700               2700               2700"
        TextArray(75) = "VR540-- 25-63  2700               2700               2700"
        TextArray(76) = "VR540-- 25-80  2700               2700               2700"
        TextArray(77) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        TextArray(78) = "VR540-- 40-51  2700               2700               2700"
        TextArray(79) = "VR540-- 40-60  2700               2700               2700"
        TextArray(80) = "VR540-- 40-63  2700               2700               2700"
        TextArray(81) = "VR540-- 40-80  2700               2700               2700"
        TextArray(82) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        TextArray(83) = "VR540-- 50-51  2700               2700               2700"
        TextArray(84) = "VR540-- 50-60  2700               2700               2700"
        TextArray(85) = "VR540-- 50-63  2700               2700               2700"
        TextArray(86) = "VR540-- 50-80  2700               2700               2700"
        ' Must equal the highest index filled above. A smaller value silently drops trailing rows,
        ' and a larger one writes slots that were never assigned. Here 86 means 87 table lines
        ' after the header.
        ZeilenMaximumIn = 86
        'Schreibe Array in die Ventildatenbank
        Datei = FreeFile()
        ' Datei zum Schreiben öffnen.
        FileOpen(Datei, VentilDatenbank, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
        'Kopfdaten schreiben
        PrintLine(Datei, ";--------------------------------------------------------------------------------")
        ' Fixed revision stamp that changes only when this literal is edited, unlike the
        ' generation stamp on the next line.
        PrintLine(Datei, ";Letzte Anpassung : 18.01.2008")
        ' Records the trimmed module version text and the current local date and time, so each
        ' regeneration produces a different header even when the table data is unchanged.
        PrintLine(Datei, ";Letzte Neuerstellung durch Modul " & Trim(ModulVersionIntern) & " : " & Now)
        PrintLine(Datei, ";--------------------------------------------------------------------------------")
        ' Written into the file for whoever edits it by hand: the housing column must stay first,
        ' as in the heading rows.
        PrintLine(Datei, ";ACHTUNG:")
        PrintLine(Datei, ";Das erste Bauteil in der Reihe muß das Gehäuse sein.")
        PrintLine(Datei, ";Die Reihenfolge der anderen Bauteile (max. 12) ist beliebig.")
        PrintLine(Datei, ";--------------------------------------------------------------------------------")
        'Teile Schreiben
        For AZ = 0 To ZeilenMaximumIn
            ' Lines are written in array order, so section markers, rulers and rows appear in the
            ' file exactly as indexed, with no trimming or reformatting.
            PrintLine(Datei, TextArray(AZ))
        Next AZ
VendatEndeExit:
        ' Reached both by falling through after the loop and by Resume from the handler, so the
        ' file number is released on success and on failure. After a failure partway through the
        ' loop, the file keeps only the lines written so far, because Output mode truncated it on
        ' open.
        FileClose(Datei)
        ' Switches the local handler off so that nothing after this point jumps back to
        ' VendatEnde.
        On Error GoTo 0 'Normale Fehlerbehandlung einsetzen
        Erase TextArray
        Exit Sub

VendatEnde:
        ' Err.Number is nonzero for any runtime error, so the caller can treat any value other
        ' than 0 as failure.
        VendatErrorMaxeb10 = Err.Number
        ' Resume clears the pending error and continues at the cleanup label rather than retrying
        ' the failing statement.
        Resume VendatEndeExit
    End Sub
End Class
