' Writes a fixed valve data table to a text file, replacing whatever the file held before.
' OriVendat_Maxeb4 fills a local string array with the table rows. It then opens the path given in
' VentilDatenbank for output, writes an eight-line header stamped with the module version and the
' current time, and copies the array rows in order. Runtime errors in the body are not thrown to
' the caller: their number comes back through the ByRef VendatErrorMaxeb4 argument, which is 0 on
' success. The method keeps no state between calls, so each call rebuilds and writes the same
' rows.
Option Strict Off
Option Explicit On

Partial Public Class GesammelteDaten

    ''' <summary>
    ''' VentilDatenbank is the target file path, ModulVersionIntern is printed into the header, and
    ''' VendatErrorMaxeb4 reports the outcome; callers must test it for a nonzero value, because
    ''' errors raised while building or writing are caught here instead of propagating.
    ''' </summary>
    Public Sub OriVendat_Maxeb4(ByVal VentilDatenbank As String, ByVal ModulVersionIntern As String, ByRef VendatErrorMaxeb4 As Integer)

        ' Bound 500 gives indexes 0 to 500, but only 0 through 92 are filled; the spare slots
        ' leave room to add rows, and only the range up to MaxZ is ever written.
        Dim Vendat(500) As String

        ' The handler is armed before the result is reset and before the file is touched, so a
        ' failure in FileOpen or in any PrintLine lands in Schreibfehler.
        On Error GoTo Schreibfehler
        ' Reset first so a successful run reports 0 even when the caller passed in a leftover
        ' error code.
        VendatErrorMaxeb4 = 0

        '--- Diese Datei wird immer mit dem aktuellen Datenstand überschrieben ---
        Vendat(0) = "AD=VA500-Ventile mit ASTM-Werkstoffen"
        ' The AD line and this AE line carry the same table title, German then English; the BD/BE
        ' pair below follows the same pattern for the column headers.
        Vendat(1) = "AE=VA500-Globe Valves with ASTM-Materials"
        Vendat(2) = ";--------------------------------------------------------------------------------"
        Vendat(3) = ";Daten aus BTP"
        Vendat(4) = ";--------------------------------------------------------------------------------"
        ' Ruler line for the header rows: its digit runs mark fixed widths, 13 columns for the row
        ' key and then 19 per component column, so padding spaces inside the data strings are
        ' significant and must stay aligned with it.
        Vendat(5) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        ' The body (Gehäuse) is the first component column, as the header rule written later
        ' demands; four more components follow, and the remaining slots of the 13 in the ruler
        ' carry no name here.
        Vendat(6) = "BD=Material  Gehäuse            Knebelkerbst.      Stopfb.-Schraube   Stopfb.-Brille     Schaft"
        Vendat(7) = "BE=Material  Body               Pin                Gland Stud         Gland flange       Shaft"
        ' Finer ruler for the material rows: each 19-wide component slot splits into widths of 10,
        ' 3 and 6, giving three sub-fields per component; thirteen slots match the body plus the
        ' twelve further parts the file header allows.
        Vendat(8) = ";234567890123|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        ' Each material row starts with a key made of the series prefix, a size and a two-digit
        ' suffix, and the same five suffixes repeat for every size; unused component slots are
        ' filled with a zero and asterisks rather than left blank, so every row keeps the full
        ' width.
        Vendat(9) = "VA500-- 10-51  A-105    0 ******  A4       0 SS80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(10) = "VA500-- 10-60  F12      0 ******  A4       0 SS80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(11) = "VA500-- 10-63  F22      0 ******  A4       0 SS80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(12) = "VA500-- 10-80  F91      0 ******  A4       0 SS80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(13) = "VA500-- 10-84  F92      0 ******  A4       0 SS80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(14) = ";234567890123|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        Vendat(15) = "VA500-- 15-51  A-105    0 ******  A4       0 SS80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(16) = "VA500-- 15-60  F12      0 ******  A4       0 SS80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(17) = "VA500-- 15-63  F22      0 ******  A4       0 SS80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(18) = "VA500-- 15-80  F91      0 ******  A4       0 SS80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(19) = "VA500-- 15-84  F92      0 ******  A4       0 SS80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(20) = ";234567890123|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        Vendat(21) = "VA500-- 25-51  A-105    0 ******  A4       0 SS80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(22) = "VA500-- 25-60  F12      0 ******  A4       0 SS80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(23) = "VA500-- 25-63  F22      0 ******  A4       0 SS80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(24) = "VA500-- 25-80  F91      0 ******  A4       0 SS80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(25) = "VA500-- 25-84  F92      0 ******  A4       0 SS80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(26) = ";234567890123|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        ' From size 40 on, the third component column carries a different material value than for
        ' sizes 10 to 25; every other column matches the smaller sizes.
        Vendat(27) = "VA500-- 40-51  A-105    0 ******  A4       0 SS80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(28) = "VA500-- 40-60  F12      0 ******  A4       0 SS80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(29) = "VA500-- 40-63  F22      0 ******  A4       0 SS80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(30) = "VA500-- 40-80  F91      0 ******  A4       0 SS80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(31) = "VA500-- 40-84  F92      0 ******  A4       0 SS80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(32) = ";234567890123|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        Vendat(33) = "VA500-- 50-51  A-105    0 ******  A4       0 SS80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(34) = "VA500-- 50-60  F12      0 ******  A4       0 SS80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(35) = "VA500-- 50-63  F22      0 ******  A4       0 SS80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(36) = "VA500-- 50-80  F91      0 ******  A4       0 SS80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(37) = "VA500-- 50-84  F92      0 ******  A4       0 SS80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(38) = ";--------------------------------------------------------------------------------"
        Vendat(39) = ";pSm Verhältnis (Konstruktionsfaktor)"
        Vendat(40) = ";--------------------------------------------------------------------------------"
        ' A bare section name without the semicolon prefix opens the pSm block, whose rows are
        ' keyed by size alone, with no suffix, unlike the material block.
        Vendat(41) = "pSm"
        Vendat(42) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        ' Sizes 10 and 15 share one set of five values, and so do sizes 40 and 50; only size 25
        ' has its own values.
        Vendat(43) = "VA500-- 10      5.45              10.79               4.29               2.81               4.77"
        Vendat(44) = "VA500-- 15      5.45              10.79               4.29               2.81               4.77"
        Vendat(45) = "VA500-- 25      5.29               5.53               2.20               2.77               3.67"
        Vendat(46) = "VA500-- 40      5.19               4.16               1.78               2.82               3.44"
        Vendat(47) = "VA500-- 50      5.19               4.16               1.78               2.82               3.44"
        Vendat(48) = ";--------------------------------------------------------------------------------"
        Vendat(49) = ";ANSI-Class"
        Vendat(50) = ";--------------------------------------------------------------------------------"
        ' Each ANSI-Class row holds one number and the word LIMITED, keyed by size only; the
        ' number falls from 3146.00 at sizes 10 and 15 through 3088.00 at 25 to 2700.00 at 40 and
        ' 50.
        Vendat(51) = "ANSI-Class"
        Vendat(52) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        Vendat(53) = "VA500-- 10    3146.00           LIMITED"
        Vendat(54) = "VA500-- 15    3146.00           LIMITED"
        Vendat(55) = "VA500-- 25    3088.00           LIMITED"
        Vendat(56) = "VA500-- 40    2700.00           LIMITED"
        Vendat(57) = "VA500-- 50    2700.00           LIMITED"
        Vendat(58) = ";--------------------------------------------------------------------------------"
        Vendat(59) = ";ANSI-Class Armatur"
        Vendat(60) = ";--------------------------------------------------------------------------------"
        ' This block returns to the size-plus-suffix key, so it has one row for every key of the
        ' material block, 5 sizes times 5 suffixes = 25 rows; the semicolon line above labels its
        ' three value columns.
        Vendat(61) = "ANSI-ClassA"
        Vendat(62) = ";            Standard           Special            Limited"
        Vendat(63) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        Vendat(64) = "VA500-- 10-51  2700               2700               2700"
        Vendat(65) = "VA500-- 10-60  2700               2700               2700"
        Vendat(66) = "VA500-- 10-63  2700               2700               2700"
        Vendat(67) = "VA500-- 10-80  2700               2700               2700"
        Vendat(68) = "VA500-- 10-84  2700               2700               2700"
        Vendat(69) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        Vendat(70) = "VA500-- 15-51  2700               2700               2700"
        Vendat(71) = "VA500-- 15-60  2700               2700               2700"
        Vendat(72) = "VA500-- 15-63  2700               2700               2700"
        Vendat(73) = "VA500-- 15-80  2700               2700               2700"
        Vendat(74) = "VA500-- 15-84  2700               2700               2700"
        Vendat(75) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        Vendat(76) = "VA500-- 25-51  2700               2700               2700"
        Vendat(77) = "VA500-- 25-60  2700               2700               2700"
        Vendat(78) = "VA500-- 25-63  2700               2700               2700"
        Vendat(79) = "VA500-- 25-80  2700               2700               2700"
        Vendat(80) = "VA500-- 25-84  2700               2700               2700"
        Vendat(81) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        Vendat(82) = "VA500-- 40-51  2700               2700               2700"
        Vendat(83) = "VA500-- 40-60  2700               2700               2700"
        Vendat(84) = "VA500-- 40-63  2700               2700               2700"
        Vendat(85) = "VA500-- 40-80  2700               2700               2700"
        Vendat(86) = "VA500-- 40-84  2700               2700               2700"
        Vendat(87) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        Vendat(88) = "VA500-- 50-51  2700               2700               2700"
        Vendat(89) = "VA500-- 50-60  2700               2700               2700"
        Vendat(90) = "VA500-- 50-63  2700               2700               2700"
        Vendat(91) = "VA500-- 50-80  2700               2700               2700"
        ' Highest filled index; MaxZ below must equal it, or trailing rows are never written.
        Vendat(92) = "VA500-- 50-84  2700               2700               2700"

        Dim z As Integer
        ' MaxZ alone decides how far the loop reads: adding a row at index 93 without raising it
        ' to 93 drops that row from the file with no error.
        Dim MaxZ As Integer = 92
        ' FreeFile supplies an unused file number, so this handle does not collide with other
        ' files the program holds open.
        Dim Fnr = FreeFile()
        ' OpenMode.Output truncates an existing file, which is why the file always holds only the
        ' current data; OpenShare.LockWrite keeps other processes from writing to it while it is
        ' open but still lets them read.
        FileOpen(Fnr, VentilDatenbank, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
        ' The eight header lines go out before the table, each starting with a semicolon like the
        ' comment and ruler lines in the array.
        PrintLine(Fnr, ";--------------------------------------------------------------------------------")
        PrintLine(Fnr, ";Letzte Anpassung : 18.01.2008")
        ' Trim strips padding from the version string, and CStr(Now) formats the time with the
        ' current culture settings, so the form of the stamp can differ between machines.
        PrintLine(Fnr, ";Letzte Neuerstellung durch Modul " + Trim(ModulVersionIntern) + " : " + CStr(Now))
        PrintLine(Fnr, ";--------------------------------------------------------------------------------")
        PrintLine(Fnr, ";ACHTUNG:")
        ' This rule about component order matches the table: the body column comes first in the
        ' BD/BE headers and in every material row.
        PrintLine(Fnr, ";Das erste Bauteil in der Reihe muß das Gehäuse sein.")
        PrintLine(Fnr, ";Die Reihenfolge der anderen Bauteile (max. 12) ist beliebig.")
        PrintLine(Fnr, ";--------------------------------------------------------------------------------")
        ' Rows are written strictly in index order, so the array order is the file order; each
        ' PrintLine ends its line.
        For z = 0 To MaxZ
            PrintLine(Fnr, Vendat(z))
        Next z
' Both the normal path and the error path pass through this label, so the file number is released
' either way.
Schreibfehlerende:
        FileClose(Fnr)
        ' Disables the local handler before leaving, so the remaining statements run without it.
        On Error GoTo 0
        ' Erase sets the local array to Nothing; since the array is local, this only drops the
        ' reference slightly before the method returns.
        Erase Vendat
        ' Exit Sub keeps the success path from falling into the handler below.
        Exit Sub
Schreibfehler:
        ' Err.Number is copied before Resume clears it, so the caller receives the runtime error
        ' code, for example a nonzero value when the path cannot be opened.
        VendatErrorMaxeb4 = Err.Number
        ' Resuming at the label rather than with Resume Next stops the whole output at the first
        ' failed write instead of skipping one line and going on; the file may then hold only the
        ' header and part of the rows.
        Resume Schreibfehlerende

    End Sub

End Class
