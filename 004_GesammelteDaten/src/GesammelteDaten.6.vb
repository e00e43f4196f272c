' Writes a fixed VA510 valve data table out to a text file at the path the caller gives. The table
' rows are built in memory as string literals: a material block keyed by size and material suffix,
' a block of pSm ratios keyed by size, and a DIN-PN block keyed like the material block. A header
' goes out first, holding the trimmed module version and the current time, followed by every table
' row in array order. Any runtime error, including a failed open, is caught by one handler. The
' handler still closes the file number and returns the error code through the ByRef argument, so
' the caller must check that value rather than expect an exception.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports System.Math

#Region "Oridat"
Partial Public Class GesammelteDaten

#Region "Abbildung Material-Nummern auf Nummern 0..99"


#Region "VA510"
    ''' <summary>
    ''' Overwrites the file named by VentilDatenbank with the table below. On return
    ''' VendatErrorMaxeb5 is 0 if every line was written, or the Err.Number of the first failure.
    ''' The table itself does not depend on any argument; only the header line carrying
    ''' ModulVersionIntern and the timestamp changes between calls.
    ''' </summary>
    Sub OriVendat_Maxeb5(ByVal VentilDatenbank As String, ByVal ModulVersionIntern As String, ByRef VendatErrorMaxeb5 As Integer)
        ' Holds 501 slots (0 to 500), of which only 0 through 126 are filled. Slots past
        ' VendatZeiMax stay Nothing and are never written, so the table can grow here without
        ' resizing, up to index 500.
        Dim VendatZeile(500) As String
        Dim VendatZeiNummer As Integer
        Dim VendatZeiMax As Integer
        Dim VendatDatei As Integer
        ' The handler is armed before any file work, so an error from FileOpen, PrintLine or the
        ' loop jumps to VendatErr instead of propagating to the caller.
        On Error GoTo VendatErr
        ' Cleared first so that a call which runs to completion reports 0, whatever value the
        ' caller passed in.
        VendatErrorMaxeb5 = 0


' Rows are written verbatim, so whatever text and spacing appear here is exactly what lands in the
' file. The AD/AE pair carries the German and English titles, as the BD/BE pair further down does
' for column headings.
VendatZeile(0) = "AD=VA510-Ventile mit DIN-Werkstoffen"
VendatZeile(1) = "AE=VA510-Globe Valves with DIN-Materials"
' Rows starting with ';' hold notes and rulers, the same prefix the header lines at the top of the
' file use. This note block lists how VA510 differs from VA500 and is descriptive only; the code
' does not enforce it.
VendatZeile(2) = ";--------------------------------------------------------------------------------"
VendatZeile(3) = ";übernommen von VA500, außer"
VendatZeile(4) = "; - Gehäusewerkstoffe"
VendatZeile(5) = "; - Knebelkerbstift entfällt"
VendatZeile(6) = "; - Stopfbuchsschraube immer 1.4923"
VendatZeile(7) = "; - Stopfbuchsschraube mit 80% Temperatur"
VendatZeile(8) = "; - Stopfbuchsschraube mit Eta=1,00 anstatt 0,75"
VendatZeile(9) = ";--------------------------------------------------------------------------------"
' Digit ruler rows mark column positions for the fixed-width rows under them. Editing a data row
' means keeping its spacing in line with the ruler, because nothing here reformats or validates
' it.
VendatZeile(10) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
' Column headings in German (BD) and English (BE) for the first four component groups: body, gland
' stud, gland flange and shaft. The trailing empty groups in the data rows carry no heading.
VendatZeile(11) = "BD=Material  Gehäuse            Stopfb.-Schraube   Stopfb.-Brille     Schaft"
VendatZeile(12) = "BE=Material  Body               Gland Stud         Gland flange       Shaft"
VendatZeile(13) = ";234567890123|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
' Each data row starts with a key made of the type, a nominal size (10, 15, 25, 40 or 50) and a
' two-digit suffix. After the key come repeated groups of material number, integer and
' six-character code, with the body group first. The suffix picks the body material the same way
' in every size block. For example, suffix 19 always gives 1.6368, so "VA510-- 40-19" and "VA510--
' 10-19" differ only in size. In all 45 rows the second group is 1.4923 with code SS80**, matching
' the note above that the gland stud is always 1.4923.
VendatZeile(14) = "VA510-- 10-15  1.4922   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(15) = "VA510-- 10-17  1.4541   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(16) = "VA510-- 10-18  1.4571   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(17) = "VA510-- 10-19  1.6368   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(18) = "VA510-- 10-30  1.4903   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(19) = "VA510-- 10-31  1.4550   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(20) = "VA510-- 10-32  1.4905   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(21) = "VA510-- 10-34  1.4901   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(22) = "VA510-- 10-35  1.4910   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
' Each size block is nine rows, one per body-material suffix (15, 17, 18, 19, 30, 31, 32, 34, 35),
' and a ruler row separates it from the next. A new material must be added to every size block to
' keep the blocks parallel, and to the DIN-PN block below.
VendatZeile(23) = ";234567890123|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
VendatZeile(24) = "VA510-- 15-15  1.4922   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(25) = "VA510-- 15-17  1.4541   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(26) = "VA510-- 15-18  1.4571   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(27) = "VA510-- 15-19  1.6368   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(28) = "VA510-- 15-30  1.4903   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(29) = "VA510-- 15-31  1.4550   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(30) = "VA510-- 15-32  1.4905   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(31) = "VA510-- 15-34  1.4901   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(32) = "VA510-- 15-35  1.4910   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(33) = ";234567890123|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
VendatZeile(34) = "VA510-- 25-15  1.4922   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(35) = "VA510-- 25-17  1.4541   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(36) = "VA510-- 25-18  1.4571   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(37) = "VA510-- 25-19  1.6368   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(38) = "VA510-- 25-30  1.4903   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(39) = "VA510-- 25-31  1.4550   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(40) = "VA510-- 25-32  1.4905   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(41) = "VA510-- 25-34  1.4901   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(42) = "VA510-- 25-35  1.4910   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(43) = ";234567890123|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
VendatZeile(44) = "VA510-- 40-15  1.4922   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(45) = "VA510-- 40-17  1.4541   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(46) = "VA510-- 40-18  1.4571   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(47) = "VA510-- 40-19  1.6368   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(48) = "VA510-- 40-30  1.4903   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(49) = "VA510-- 40-31  1.4550   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(50) = "VA510-- 40-32  1.4905   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(51) = "VA510-- 40-34  1.4901   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(52) = "VA510-- 40-35  1.4910   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(53) = ";234567890123|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
VendatZeile(54) = "VA510-- 50-15  1.4922   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(55) = "VA510-- 50-17  1.4541   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(56) = "VA510-- 50-18  1.4571   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(57) = "VA510-- 50-19  1.6368   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(58) = "VA510-- 50-30  1.4903   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(59) = "VA510-- 50-31  1.4550   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(60) = "VA510-- 50-32  1.4905   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(61) = "VA510-- 50-34  1.4901   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(62) = "VA510-- 50-35  1.4910   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
VendatZeile(63) = ";--------------------------------------------------------------------------------"
VendatZeile(64) = ";pSm Verhältnis (Konstruktionsfaktor)"
VendatZeile(65) = ";--------------------------------------------------------------------------------"
' Bare keyword row that starts the pSm section. Unlike the material block, these rows are keyed by
' size alone, with no suffix.
VendatZeile(66) = "pSm"
VendatZeile(67) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
' Each pSm row holds four values, one per named component column. A lookup for "VA510-- 25-31"
' would find body material 1.4550 above and the ratios 5.78, 2.93, 2.77 and 3.67 on the "VA510--
' 25" row. Sizes 40 and 50 carry identical values, and the body value is 5.78 in every size.
VendatZeile(68) = "VA510-- 10      5.78               5.72               2.81               4.77"
VendatZeile(69) = "VA510-- 15      5.78               5.72               2.81               4.77"
VendatZeile(70) = "VA510-- 25      5.78               2.93               2.77               3.67"
VendatZeile(71) = "VA510-- 40      5.78               2.37               2.82               3.44"
VendatZeile(72) = "VA510-- 50      5.78               2.37               2.82               3.44"
VendatZeile(73) = ";--------------------------------------------------------------------------------"
VendatZeile(74) = ";DIN-Druckstufe Armatur"
VendatZeile(75) = ";--------------------------------------------------------------------------------"
' Bare keyword row that starts the DIN pressure-stage section. Its keys repeat the full
' size-and-suffix keys of the material block, nine per size.
VendatZeile(76) = "DIN-PN"
VendatZeile(77) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
' Every one of the 45 DIN-PN rows carries 400, so a new key added to the material block needs a
' matching row here if this section is expected to cover it.
VendatZeile(78) = "VA510-- 10-15   400"
VendatZeile(79) = "VA510-- 10-17   400"
VendatZeile(80) = "VA510-- 10-18   400"
VendatZeile(81) = "VA510-- 10-19   400"
VendatZeile(82) = "VA510-- 10-30   400"
VendatZeile(83) = "VA510-- 10-31   400"
VendatZeile(84) = "VA510-- 10-32   400"
VendatZeile(85) = "VA510-- 10-34   400"
VendatZeile(86) = "VA510-- 10-35   400"
VendatZeile(87) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
VendatZeile(88) = "VA510-- 15-15   400"
VendatZeile(89) = "VA510-- 15-17   400"
VendatZeile(90) = "VA510-- 15-18   400"
VendatZeile(91) = "VA510-- 15-19   400"
VendatZeile(92) = "VA510-- 15-30   400"
VendatZeile(93) = "VA510-- 15-31   400"
VendatZeile(94) = "VA510-- 15-32   400"
VendatZeile(95) = "VA510-- 15-34   400"
VendatZeile(96) = "VA510-- 15-35   400"
VendatZeile(97) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
VendatZeile(98) = "VA510-- 25-15   400"
VendatZeile(99) = "VA510-- 25-17   400"
VendatZeile(100) = "VA510-- 25-18   400"
VendatZeile(101) = "VA510-- 25-19   400"
VendatZeile(102) = "VA510-- 25-30   400"
VendatZeile(103) = "VA510-- 25-31   400"
VendatZeile(104) = "VA510-- 25-32   400"
VendatZeile(105) = "VA510-- 25-34   400"
VendatZeile(106) = "VA510-- 25-35   400"
VendatZeile(107) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
VendatZeile(108) = "VA510-- 40-15   400"
VendatZeile(109) = "VA510-- 40-17   400"
VendatZeile(110) = "VA510-- 40-18   400"
VendatZeile(111) = "VA510-- 40-19   400"
VendatZeile(112) = "VA510-- 40-30   400"
VendatZeile(113) = "VA510-- 40-31   400"
VendatZeile(114) = "VA510-- 40-32   400"
VendatZeile(115) = "VA510-- 40-34   400"
VendatZeile(116) = "VA510-- 40-35   400"
VendatZeile(117) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
VendatZeile(118) = "VA510-- 50-15   400"
VendatZeile(119) = "VA510-- 50-17   400"
VendatZeile(120) = "VA510-- 50-18   400"
VendatZeile(121) = "VA510-- 50-19   400"
VendatZeile(122) = "VA510-- 50-30   400"
VendatZeile(123) = "VA510-- 50-31   400"
VendatZeile(124) = "VA510-- 50-32   400"
VendatZeile(125) = "VA510-- 50-34   400"
VendatZeile(126) = "VA510-- 50-35   400"

' Index of the last filled row and the upper bound of the write loop. It must be updated together
' with the array: a row added at 127 without raising this value is silently left out of the file.
' The value must also stay at or below 500, the array's upper bound.
VendatZeiMax = 126

        ' FreeFile supplies a file number not currently in use, so this routine does not clash
        ' with other open files in the same program.
        VendatDatei = FreeFile()
        ' Output mode creates the file or truncates an existing one, so every call rewrites it in
        ' full. LockWrite keeps other writers out while it is open. A bad path or a file held by
        ' another process fails here, and control jumps to VendatErr with nothing written.
        FileOpen(VendatDatei, VentilDatenbank, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
        ' The header block is written before the table rows. Its second line embeds
        ' ModulVersionIntern with surrounding blanks removed, plus the value of Now, so two runs
        ' never produce identical files even though the table is constant.
        PrintLine(VendatDatei, ";--------------------------------------------------------------------------------")
        PrintLine(VendatDatei, ";Letzte Anpassung : 18.01.2008")
        PrintLine(VendatDatei, ";Letzte Neuerstellung durch Modul " & Trim(ModulVersionIntern) & " : " & Now)
        PrintLine(VendatDatei, ";--------------------------------------------------------------------------------")
        PrintLine(VendatDatei, ";ACHTUNG:")
        PrintLine(VendatDatei, ";Das erste Bauteil in der Reihe muß das Gehäuse sein.")
        PrintLine(VendatDatei, ";Die Reihenfolge der anderen Bauteile (max. 12) ist beliebig.")
        PrintLine(VendatDatei, ";--------------------------------------------------------------------------------")
        ' Writes rows 0 through VendatZeiMax in index order. With VendatZeiMax = 126 that is 127
        ' lines after the 8 header lines, giving 135 lines on a normal run.
        For VendatZeiNummer = 0 To VendatZeiMax
            PrintLine(VendatDatei, VendatZeile(VendatZeiNummer))
        Next VendatZeiNummer
' Both the normal path and the handler's Resume arrive here, so the file number is released
' whether or not an error occurred.
VendatEnd:
        FileClose(VendatDatei)
        ' Disarms the handler before leaving, so it cannot catch anything after this routine
        ' returns.
        On Error GoTo 0
        ' Drops the reference to the row array once its contents have been written.
        VendatZeile = Nothing
        Exit Sub
' Reached only through the On Error jump. The first error's number is stored for the caller, and
' Resume clears the error state and continues at VendatEnd to close the file.
VendatErr:
        VendatErrorMaxeb5 = Err.Number
        Resume VendatEnd


    End Sub

#End Region


#End Region

End Class
#End Region
