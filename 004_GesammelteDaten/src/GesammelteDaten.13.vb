' Writes a fixed valve database text file for one valve series in five sizes (10, 15, 25, 40, 50),
' built entirely from string literals held in this method. The single method fills five local
' string arrays with sections. Each section opens with a tag in braces and closes with {EOB}, and
' every array's content begins at index 100. It then writes a short header to the given path,
' followed by every non-empty element of the arrays, array by array in ascending index order. The
' file is overwritten on every call, and runtime errors are caught and reported through the ByRef
' error parameter instead of being thrown.
Partial Public Class GesammelteDaten

    ''' <summary>
    ''' VentilDatenbank is the path of the file that is created or overwritten, and
    ''' ModulVersionIntern is trimmed and written into the header. VendatErrorA0201 ends as 0 when
    ''' the run completes, or as the Err.Number of the error that sent control to ErrorHandler;
    ''' callers have to check it, because the method signals failure no other way.
    ''' </summary>
    Public Sub OriVendat_A0201(ByVal VentilDatenbank As String, _
                               ByVal ModulVersionIntern As String, _
                               ByRef VendatErrorA0201 As Integer)

        ' Every array has 501 slots (0 to 500). The write loops skip empty slots, so gaps between
        ' indices produce no output, but any added line must still use an index no higher than
        ' 500. VendatZH carries two sections, {ZUORDNUNG} followed by {BAUTEILE}.
        Dim VendatZH(500) As String '100 -
        ' Holds the {PSM} section: one row per size with five decimal values.
        Dim pSmStandard(500) As String '100 -
        ' Holds the {DIN-PN} section: one integer per full variant key (size plus suffix).
        Dim DIN_PN(500) As String '100 -
        ' Holds the {ANSCHLUSS} section: per size, a bracketed group of connection entries.
        Dim Anschluss(500) As String '100 -
        ' Holds the {KONSTRUKTION} section: per size, a bracketed group of dimension and
        ' drive-connection rows.
        Dim Konstruktion(500) As String '100 -

        ' From here on, any runtime error, including failures in FileOpen, PrintLine or an array
        ' index above 500, jumps to ErrorHandler instead of propagating to the caller.
        On Error GoTo ErrorHandler
        ' Reset first, so a caller that reuses its variable sees 0 unless an error actually
        ' happens during this run.
        VendatErrorA0201 = 0

        ' The {ZUORDNUNG} section maps each designation containing the '...' placeholder to a
        ' short size key. For example, 'VA500-- ...-  10' maps to 'VA500--  10', the same key that
        ' starts the size-10 row of the pSm section. The placeholder form also reappears as the
        ' bracketed group headers in the connection and construction sections.
        VendatZH(100) = "{ZUORDNUNG}"
        ' Lines starting with ';' are separator, title and ruler lines written into the file
        ' unchanged, in the same style as the header lines written before the sections.
        VendatZH(101) = ";--------------------------------------------------------------------------------"
        VendatZH(102) = ";Zuordnung der Bezeichnungen"
        VendatZH(103) = ";--------------------------------------------------------------------------------"
        ' The size is right-aligned in a fixed-width field, with two spaces before 10, 15, 25, 40
        ' and 50. Every section repeats that exact spacing, so a new size must use the same
        ' padding everywhere it appears.
        VendatZH(104) = "VA500-- ...-  10=VA500--  10"
        VendatZH(105) = "VA500-- ...-  15=VA500--  15"
        VendatZH(106) = "VA500-- ...-  25=VA500--  25"
        VendatZH(107) = "VA500-- ...-  40=VA500--  40"
        VendatZH(108) = "VA500-- ...-  50=VA500--  50"
        ' {EOB} closes the section; every section in this method ends with its own {EOB} line.
        VendatZH(109) = "{EOB}"


        VendatZH(110) = ";--------------------------------------------------------------------------------"
        ' {BAUTEILE} continues in the same array as {ZUORDNUNG}, so its indices carry on from 110
        ' instead of restarting at 100.
        VendatZH(111) = "{BAUTEILE}"
        ' AD and AE carry the same section title, first in German and then in English.
        VendatZH(112) = "AD=VA500-Ventile mit DIN-Werkstoffen"
        VendatZH(113) = "AE=VA500-Globe Valves with DIN-Materials"
        VendatZH(114) = ";--------------------------------------------------------------------------------"
        ' Column ruler for the title rows below: the first stretch is 14 characters wide including
        ' the ';', then each '|' begins a 19-character column.
        VendatZH(115) = ";2345678901234|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"

        ' BD and BE name the table columns in German and English, starting with the material
        ' column and then five parts. These match the five filled material groups in each data
        ' row.
        VendatZH(116) = "BD=Material   Gehäuse            Knebelkerbst.      Stopfb.-Schraube   Stopfb.-Brille     Schaft"
        VendatZH(117) = "BE=Material   Body               Pin                Gland Stud         Gland flange       Shaft"

        ' Ruler for the data rows: after the 14-character key, each part takes a repeating group
        ' of three fields. The fields hold a material entry, a number and a marker such as
        ' '******' or '**80**'.
        VendatZH(118) = ";2345678901234|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        ' Each row key is a size plus a two-digit suffix, so 'VA500--  10-01' is size 10, variant
        ' 01. Every size block lists the same twelve suffixes in the same order: 01, 10, 11, 13,
        ' 13, 15, 19, 30, 31, 32, 34, 35. Only five of the twelve groups per row are filled; the
        ' remaining seven hold 0 and '******'.
        VendatZH(119) = "VA500--  10-01  1.0460  52 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(120) = "VA500--  10-10  1.7335  52 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(121) = "VA500--  10-11  1.5415  52 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        ' Suffix 13 occurs twice, with body material 1.7380 here and 1.7383 on the next line. Both
        ' lines are written as they are, so the file contains two rows with the same key in every
        ' size block.
        VendatZH(122) = "VA500--  10-13  1.7380  52 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        ' The second 13 row has 0 in the number after the body material, where the first four rows
        ' of the block have a nonzero value.
        VendatZH(123) = "VA500--  10-13  1.7383   0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        ' From suffix 15 onward, the number after the body material is 0 in all five size blocks.
        VendatZH(124) = "VA500--  10-15  1.4922   0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(125) = "VA500--  10-19  1.6368   0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(126) = "VA500--  10-30  1.4903   0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(127) = "VA500--  10-31  1.4550   0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(128) = "VA500--  10-32  1.4905   0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(129) = "VA500--  10-34  1.4901   0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(130) = "VA500--  10-35  1.4910   0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"


        VendatZH(131) = ";2345678901234|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        ' The size-15 block repeats the size-10 rows exactly, apart from the size in the key.
        VendatZH(132) = "VA500--  15-01  1.0460  52 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(133) = "VA500--  15-10  1.7335  52 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(134) = "VA500--  15-11  1.5415  52 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(135) = "VA500--  15-13  1.7380  52 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(136) = "VA500--  15-13  1.7383   0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(137) = "VA500--  15-15  1.4922   0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(138) = "VA500--  15-19  1.6368   0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(139) = "VA500--  15-30  1.4903   0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(140) = "VA500--  15-31  1.4550   0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(141) = "VA500--  15-32  1.4905   0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(142) = "VA500--  15-34  1.4901   0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(143) = "VA500--  15-35  1.4910   0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"


        VendatZH(144) = ";2345678901234|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        ' The size-25 block differs from sizes 10 and 15 only in the number after the body
        ' material: 65 instead of 52 on the first four rows.
        VendatZH(145) = "VA500--  25-01  1.0460  65 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(146) = "VA500--  25-10  1.7335  65 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(147) = "VA500--  25-11  1.5415  65 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(148) = "VA500--  25-13  1.7380  65 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(149) = "VA500--  25-13  1.7383   0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(150) = "VA500--  25-15  1.4922   0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(151) = "VA500--  25-19  1.6368   0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(152) = "VA500--  25-30  1.4903   0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(153) = "VA500--  25-31  1.4550   0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(154) = "VA500--  25-32  1.4905   0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(155) = "VA500--  25-34  1.4901   0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(156) = "VA500--  25-35  1.4910   0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"


        VendatZH(157) = ";2345678901234|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        ' In sizes 40 and 50 that number is 100, which uses the full width and leaves no space
        ' before the '******' marker. The Stopfb.-Schraube material also changes from 1.7709 to
        ' 1.7225.
        VendatZH(158) = "VA500--  40-01  1.0460  100******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(159) = "VA500--  40-10  1.7335  100******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(160) = "VA500--  40-11  1.5415  100******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(161) = "VA500--  40-13  1.7380  100******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(162) = "VA500--  40-13  1.7383   0 ******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(163) = "VA500--  40-15  1.4922   0 ******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(164) = "VA500--  40-19  1.6368   0 ******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(165) = "VA500--  40-30  1.4903   0 ******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(166) = "VA500--  40-31  1.4550   0 ******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(167) = "VA500--  40-32  1.4905   0 ******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(168) = "VA500--  40-34  1.4901   0 ******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(169) = "VA500--  40-35  1.4910   0 ******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"

        VendatZH(170) = ";2345678901234|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        ' The size-50 block repeats the size-40 rows exactly, apart from the size in the key.
        VendatZH(171) = "VA500--  50-01  1.0460  100******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(172) = "VA500--  50-10  1.7335  100******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(173) = "VA500--  50-11  1.5415  100******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(174) = "VA500--  50-13  1.7380  100******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(175) = "VA500--  50-13  1.7383   0 ******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(176) = "VA500--  50-15  1.4922   0 ******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(177) = "VA500--  50-19  1.6368   0 ******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(178) = "VA500--  50-30  1.4903   0 ******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(179) = "VA500--  50-31  1.4550   0 ******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(180) = "VA500--  50-32  1.4905   0 ******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(181) = "VA500--  50-34  1.4901   0 ******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        VendatZH(182) = "VA500--  50-35  1.4910   0 ******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"

        ' This is the last used slot in VendatZH; index 183 closes the component table.
        VendatZH(183) = "{EOB}"

        '-------------------------------------------------------------------
        pSmStandard(100) = ";--------------------------------------------------------------------------------"
        ' {PSM} has one row per size key, without a variant suffix, and five decimal values placed
        ' in the 19-character columns of the ruler.
        pSmStandard(101) = "{PSM}"
        pSmStandard(102) = ";--------------------------------------------------------------------------------"
        ' The section title names the values as the pSm ratio (construction factor).
        pSmStandard(103) = ";pSm Verhältnis (Konstruktionsfaktor)"
        pSmStandard(104) = ";--------------------------------------------------------------------------------"
        pSmStandard(105) = ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        ' Sizes 10 and 15 share identical values, and so do sizes 40 and 50; size 25 has its own
        ' row.
        pSmStandard(106) = "VA500--  10     5.45              10.79               4.29               2.81               4.77"
        pSmStandard(107) = "VA500--  15     5.45              10.79               4.29               2.81               4.77"
        pSmStandard(108) = "VA500--  25     5.29               5.53               2.20               2.77               3.67"
        pSmStandard(109) = "VA500--  40     5.19               4.16               1.78               2.82               3.44"
        pSmStandard(110) = "VA500--  50     5.19               4.16               1.78               2.82               3.44"
        ' Closes the pSm section; only indices 100 to 111 of this array are used.
        pSmStandard(111) = "{EOB}"

        '-------------------------------------------------------------------
        DIN_PN(100) = ";--------------------------------------------------------------------------------"
        ' {DIN-PN} gives one integer per full variant key, in the same size and suffix order as
        ' the component table. Adding or removing a variant there means doing the same here to
        ' keep both lists aligned.
        DIN_PN(101) = "{DIN-PN}"
        DIN_PN(102) = ";--------------------------------------------------------------------------------"
        DIN_PN(103) = ";DIN-Druckstufe Armatur"
        DIN_PN(104) = ";--------------------------------------------------------------------------------"
        DIN_PN(105) = ";2345678901234|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"

        ' The first five rows of every size (suffixes 01, 10, 11 and both 13 rows) carry 400, and
        ' the remaining seven carry 0. The value is right-aligned, so '400' and '0' get different
        ' padding.
        DIN_PN(106) = "VA500--  10-01   400"
        DIN_PN(107) = "VA500--  10-10   400"
        DIN_PN(108) = "VA500--  10-11   400"
        DIN_PN(109) = "VA500--  10-13   400"
        ' This duplicates the key of the line above, mirroring the two suffix-13 rows of the
        ' component table.
        DIN_PN(110) = "VA500--  10-13   400"
        DIN_PN(111) = "VA500--  10-15     0"
        DIN_PN(112) = "VA500--  10-19     0"
        DIN_PN(113) = "VA500--  10-30     0"
        DIN_PN(114) = "VA500--  10-31     0"
        DIN_PN(115) = "VA500--  10-32     0"
        DIN_PN(116) = "VA500--  10-34     0"
        DIN_PN(117) = "VA500--  10-35     0"

        DIN_PN(118) = ";2345678901234|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        ' The size-15 block follows the same 400/0 pattern as size 10, as do all later size
        ' blocks.
        DIN_PN(119) = "VA500--  15-01   400"
        DIN_PN(120) = "VA500--  15-10   400"
        DIN_PN(121) = "VA500--  15-11   400"
        DIN_PN(122) = "VA500--  15-13   400"
        DIN_PN(123) = "VA500--  15-13   400"
        DIN_PN(124) = "VA500--  15-15     0"
        DIN_PN(125) = "VA500--  15-19     0"
        DIN_PN(126) = "VA500--  15-30     0"
        DIN_PN(127) = "VA500--  15-31     0"
        DIN_PN(128) = "VA500--  15-32     0"
        DIN_PN(129) = "VA500--  15-34     0"
        DIN_PN(130) = "VA500--  15-35     0"

        DIN_PN(131) = ";2345678901234|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        DIN_PN(132) = "VA500--  25-01   400"
        DIN_PN(133) = "VA500--  25-10   400"
        DIN_PN(134) = "VA500--  25-11   400"
        DIN_PN(135) = "VA500--  25-13   400"
        DIN_PN(136) = "VA500--  25-13   400"
        DIN_PN(137) = "VA500--  25-15     0"
        DIN_PN(138) = "VA500--  25-19     0"
        DIN_PN(139) = "VA500--  25-30     0"
        DIN_PN(140) = "VA500--  25-31     0"
        DIN_PN(141) = "VA500--  25-32     0"
        DIN_PN(142) = "VA500--  25-34     0"
        DIN_PN(143) = "VA500--  25-35     0"

        DIN_PN(144) = ";2345678901234|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        DIN_PN(145) = "VA500--  40-01   400"
        DIN_PN(146) = "VA500--  40-10   400"
        DIN_PN(147) = "VA500--  40-11   400"
        DIN_PN(148) = "VA500--  40-13   400"
        DIN_PN(149) = "VA500--  40-13   400"
        DIN_PN(150) = "VA500--  40-15     0"
        DIN_PN(151) = "VA500--  40-19     0"
        DIN_PN(152) = "VA500--  40-30     0"
        DIN_PN(153) = "VA500--  40-31     0"
        DIN_PN(154) = "VA500--  40-32     0"
        DIN_PN(155) = "VA500--  40-34     0"
        DIN_PN(156) = "VA500--  40-35     0"

        DIN_PN(157) = ";2345678901234|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        DIN_PN(158) = "VA500--  50-01   400"
        DIN_PN(159) = "VA500--  50-10   400"
        DIN_PN(160) = "VA500--  50-11   400"
        DIN_PN(161) = "VA500--  50-13   400"
        DIN_PN(162) = "VA500--  50-13   400"
        DIN_PN(163) = "VA500--  50-15     0"
        DIN_PN(164) = "VA500--  50-19     0"
        DIN_PN(165) = "VA500--  50-30     0"
        DIN_PN(166) = "VA500--  50-31     0"
        DIN_PN(167) = "VA500--  50-32     0"
        DIN_PN(168) = "VA500--  50-34     0"
        DIN_PN(169) = "VA500--  50-35     0"

        ' Closes the DIN-PN section after sixty variant rows, twelve per size.
        DIN_PN(170) = "{EOB}"

        '-------------------------------------------------------------------
        Anschluss(100) = ";--------------------------------------------------------------------------------"
        ' {ANSCHLUSS} lists the possible connections per size as bracketed groups. Each group
        ' header uses the placeholder designation from {ZUORDNUNG}, and a lone ';' line separates
        ' the groups.
        Anschluss(101) = "{ANSCHLUSS}"
        Anschluss(102) = ";--------------------------------------------------------------------------------"
        Anschluss(103) = ";Mögliche Anschlüsse"
        Anschluss(104) = ";--------------------------------------------------------------------------------"
        Anschluss(105) = ";"
        ' Every group starts with an SM line of three decimal numbers. Flange (FD), UD, SD and MD
        ' entries follow, and their text names the DN and PN values directly.
        Anschluss(106) = "[VA500-- ...-  10]"
        ' The three SM values change with size. Sizes 40 and 50 share the middle value 94.00, and
        ' size 50 also uses 94.00 as its third value.
        Anschluss(107) = "SM=6.00 38.00 13.00"
        ' EN 1092-1 flanges are listed for PN 100 to PN 400. The same five pressure stages then
        ' follow again under DIN standard numbers, so each size has this ten-entry flange pattern
        ' with only the DN changed.
        Anschluss(108) = "FD=EN 1092-1/11/xx/DN 10/PN 100"
        Anschluss(109) = "FD=EN 1092-1/11/xx/DN 10/PN 160"
        Anschluss(110) = "FD=EN 1092-1/11/xx/DN 10/PN 250"
        Anschluss(111) = "FD=EN 1092-1/11/xx/DN 10/PN 320"
        Anschluss(112) = "FD=EN 1092-1/11/xx/DN 10/PN 400"
        Anschluss(113) = "FD=DN 10 PN100 DIN 2637"
        Anschluss(114) = "FD=DN 10 PN160 DIN 2638"
        Anschluss(115) = "FD=DN 10 PN250 DIN 2628"
        Anschluss(116) = "FD=DN 10 PN320 DIN 2629"
        Anschluss(117) = "FD=DN 10 PN400 DIN 2627"
        ' The UD line names only the nominal size.
        Anschluss(118) = "UD=DN 10"
        ' Each SD line pairs a ring designation with its PN in parentheses, R3 to R7 standing here
        ' for PN100 to PN400.
        Anschluss(119) = "SD=DN 10 R3(PN100) DIN 3239/2"
        Anschluss(120) = "SD=DN 10 R4(PN160) DIN 3239/2"
        Anschluss(121) = "SD=DN 10 R5(PN250) DIN 3239/2"
        Anschluss(122) = "SD=DN 10 R6(PN320) DIN 3239/2"
        Anschluss(123) = "SD=DN 10 R7(PN400) DIN 3239/2"
        ' MD lines are listed in two forms, one under DIN 3239/2 and one under EN 12760, each for
        ' the group's DN.
        Anschluss(124) = "MD=DN 10 S4-6 DIN 3239/2"
        Anschluss(125) = "MD=(SW) EN 12760 DN 10"
        Anschluss(126) = ";"
        Anschluss(127) = "[VA500-- ...-  15]"
        ' For size 15 the first SM value is 13.01, just above size 10's third value of 13.00.
        Anschluss(128) = "SM=13.01 38.00 20.50"
        Anschluss(129) = "FD=EN 1092-1/11/xx/DN 15/PN 100"
        Anschluss(130) = "FD=EN 1092-1/11/xx/DN 15/PN 160"
        Anschluss(131) = "FD=EN 1092-1/11/xx/DN 15/PN 250"
        Anschluss(132) = "FD=EN 1092-1/11/xx/DN 15/PN 320"
        Anschluss(133) = "FD=EN 1092-1/11/xx/DN 15/PN 400"
        Anschluss(134) = "FD=DN 15 PN100 DIN 2637"
        Anschluss(135) = "FD=DN 15 PN160 DIN 2638"
        Anschluss(136) = "FD=DN 15 PN250 DIN 2628"
        Anschluss(137) = "FD=DN 15 PN320 DIN 2629"
        Anschluss(138) = "FD=DN 15 PN400 DIN 2627"
        Anschluss(139) = "UD=DN 15"
        Anschluss(140) = "SD=DN 15 R3(PN100) DIN 3239/2"
        Anschluss(141) = "SD=DN 15 R4(PN160) DIN 3239/2"
        Anschluss(142) = "SD=DN 15 R5(PN250) DIN 3239/2"
        Anschluss(143) = "SD=DN 15 R6(PN320) DIN 3239/2"
        Anschluss(144) = "SD=DN 15 R7(PN400) DIN 3239/2"
        Anschluss(145) = "MD=DN 15 S4-6 DIN 3239/2"
        Anschluss(146) = "MD=(SW) EN 12760 DN 15"
        Anschluss(147) = ";"
        Anschluss(148) = "[VA500-- ...-  25]"
        Anschluss(149) = "SM=18.00 54.00 32.50"
        Anschluss(150) = "FD=EN 1092-1/11/xx/DN 25/PN 100"
        Anschluss(151) = "FD=EN 1092-1/11/xx/DN 25/PN 160"
        Anschluss(152) = "FD=EN 1092-1/11/xx/DN 25/PN 250"
        Anschluss(153) = "FD=EN 1092-1/11/xx/DN 25/PN 320"
        Anschluss(154) = "FD=EN 1092-1/11/xx/DN 25/PN 400"
        Anschluss(155) = "FD=DN 25 PN100 DIN 2637"
        Anschluss(156) = "FD=DN 25 PN160 DIN 2638"
        Anschluss(157) = "FD=DN 25 PN250 DIN 2628"
        Anschluss(158) = "FD=DN 25 PN320 DIN 2629"
        Anschluss(159) = "FD=DN 25 PN400 DIN 2627"
        Anschluss(160) = "UD=DN 25"
        Anschluss(161) = "SD=DN 25 R3(PN100) DIN 3239/2"
        Anschluss(162) = "SD=DN 25 R4(PN160) DIN 3239/2"
        Anschluss(163) = "SD=DN 25 R5(PN250) DIN 3239/2"
        Anschluss(164) = "SD=DN 25 R6(PN320) DIN 3239/2"
        Anschluss(165) = "SD=DN 25 R7(PN400) DIN 3239/2"
        ' Unlike sizes 10, 15 and 50, sizes 25 and 40 also list MD entries for the next smaller DN
        ' (20 for size 25, 32 for size 40), so their groups are two lines longer.
        Anschluss(166) = "MD=DN 20 S4-6 DIN 3239/2"
        Anschluss(167) = "MD=DN 25 S4-6 DIN 3239/2"
        Anschluss(168) = "MD=(SW) EN 12760 DN 20"
        Anschluss(169) = "MD=(SW) EN 12760 DN 25"
        Anschluss(170) = ";"
        Anschluss(171) = "[VA500-- ...-  40]"
        Anschluss(172) = "SM=27.00 94.00 40.00"
        Anschluss(173) = "FD=EN 1092-1/11/xx/DN 40/PN 100"
        Anschluss(174) = "FD=EN 1092-1/11/xx/DN 40/PN 160"
        Anschluss(175) = "FD=EN 1092-1/11/xx/DN 40/PN 250"
        Anschluss(176) = "FD=EN 1092-1/11/xx/DN 40/PN 320"
        Anschluss(177) = "FD=EN 1092-1/11/xx/DN 40/PN 400"
        Anschluss(178) = "FD=DN 40 PN100 DIN 2637"
        Anschluss(179) = "FD=DN 40 PN160 DIN 2638"
        Anschluss(180) = "FD=DN 40 PN250 DIN 2628"
        Anschluss(181) = "FD=DN 40 PN320 DIN 2629"
        Anschluss(182) = "FD=DN 40 PN400 DIN 2627"
        Anschluss(183) = "UD=DN 40"
        Anschluss(184) = "SD=DN 40 R3(PN100) DIN 3239/2"
        Anschluss(185) = "SD=DN 40 R4(PN160) DIN 3239/2"
        Anschluss(186) = "SD=DN 40 R5(PN250) DIN 3239/2"
        Anschluss(187) = "SD=DN 40 R6(PN320) DIN 3239/2"
        Anschluss(188) = "SD=DN 40 R7(PN400) DIN 3239/2"
        Anschluss(189) = "MD=DN 32 S4-6 DIN 3239/2"
        Anschluss(190) = "MD=DN 40 S4-6 DIN 3239/2"
        Anschluss(191) = "MD=(SW) EN 12760 DN 32"
        Anschluss(192) = "MD=(SW) EN 12760 DN 40"
        Anschluss(193) = ";"
        Anschluss(194) = "[VA500-- ...-  50]"
        Anschluss(195) = "SM=40.01 94.00 94.00"
        Anschluss(196) = "FD=EN 1092-1/11/xx/DN 50/PN 100"
        Anschluss(197) = "FD=EN 1092-1/11/xx/DN 50/PN 160"
        Anschluss(198) = "FD=EN 1092-1/11/xx/DN 50/PN 250"
        Anschluss(199) = "FD=EN 1092-1/11/xx/DN 50/PN 320"
        Anschluss(200) = "FD=EN 1092-1/11/xx/DN 50/PN 400"
        Anschluss(201) = "FD=DN 50 PN100 DIN 2637"
        Anschluss(202) = "FD=DN 50 PN160 DIN 2638"
        Anschluss(203) = "FD=DN 50 PN250 DIN 2628"
        Anschluss(204) = "FD=DN 50 PN320 DIN 2629"
        Anschluss(205) = "FD=DN 50 PN400 DIN 2627"
        Anschluss(206) = "UD=DN 50"
        Anschluss(207) = "SD=DN 50 R3(PN100) DIN 3239/2"
        Anschluss(208) = "SD=DN 50 R4(PN160) DIN 3239/2"
        Anschluss(209) = "SD=DN 50 R5(PN250) DIN 3239/2"
        Anschluss(210) = "SD=DN 50 R6(PN320) DIN 3239/2"
        Anschluss(211) = "SD=DN 50 R7(PN400) DIN 3239/2"
        Anschluss(212) = "MD=DN 50 S4-6 DIN 3239/2"
        Anschluss(213) = "MD=(SW) EN 12760 DN 50"
        ' Index 214 is the highest slot used by any array in this method, well inside the 500
        ' limit.
        Anschluss(214) = "{EOB}"

        '-------------------------------------------------------------------
        Konstruktion(101) = ";--------------------------------------------------------------------------------"
        ' {KONSTRUKTION} starts at index 101, while its write loop starts at 100. Slot 100 stays
        ' empty and is skipped, so the output is the same as if it started at 100.
        Konstruktion(102) = "{KONSTRUKTION}"
        Konstruktion(103) = ";--------------------------------------------------------------------------------"
        Konstruktion(104) = ";Konstruktionsdaten"
        Konstruktion(105) = ";--------------------------------------------------------------------------------"
        ' The legend lines name the fields of the K1, B1 and B2 rows in column order. For example,
        ' the B1 legend names a thread followed by six quantities, and each B1 row below holds a
        ' thread designation plus six numbers.
        Konstruktion(106) = ";K1:dLi,dSitz ZetaSitz     ts"
        Konstruktion(107) = ";B1: Gewinde      dpi       dpa       lp        dm     AHandrad     Hub"
        Konstruktion(108) = ";B2: WSTNRS       lKo       lKu"
        ' AA and A1 rows hold a code and, further right, a second code. According to the AA
        ' legend, a trailing '-' marks the standard connection and '+' a special one.
        Konstruktion(109) = ";AA:Antriebsanschluß (-:Standard,+:Sonder) ISO 5210"
        Konstruktion(110) = ";A1:Antriebsanschluß (                   ) DIN 3358"
        ' Ten-character ruler for aligning the values in the rows below.
        Konstruktion(111) = ";  1234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890"
        Konstruktion(112) = ";"
        ' Each group header repeats the placeholder designation used in {ZUORDNUNG} and
        ' {ANSCHLUSS}, so all three sections can be matched on the same text.
        Konstruktion(113) = "[VA500-- ...-  10]"
        ' The middle K1 literal is identical for all five sizes; only the first and third K1
        ' values change with size.
        Konstruktion(114) = "K1=  13.00      3E+33      15.00"
        ' Sizes 10 and 15 share identical B1 rows. The thread grows with size (TR14x2, TR18x2,
        ' TR28x3), and so do the following numbers, with sizes 40 and 50 identical again.
        Konstruktion(115) = "B1=  TR14x2      16.00     24.00     16.00     14.00    200.00     10.00"
        ' The B2 material is the same for all sizes, and its two lengths are equal to each other
        ' within each size.
        Konstruktion(116) = "B2=  1.4122     105.00    105.00"
        ' Sizes 10, 15 and 25 have one AA row ending in '-'. Sizes 40 and 50 add a second AA row
        ' ending in '+'.
        Konstruktion(117) = "AA=F10 B1                  A1-"
        ' Sizes 10 and 15 list a single A1 row with the letter A.
        Konstruktion(118) = "A1=F10                     A"
        Konstruktion(119) = ";"
        Konstruktion(120) = "[VA500-- ...-  15]"
        Konstruktion(121) = "K1=  13.00      3E+33      15.00"
        Konstruktion(122) = "B1=  TR14x2      16.00     24.00     16.00     14.00    200.00     10.00"
        Konstruktion(123) = "B2=  1.4122     105.00    105.00"
        Konstruktion(124) = "AA=F10 B1                  A1-"
        Konstruktion(125) = "A1=F10                     A"
        Konstruktion(126) = ";"
        Konstruktion(127) = "[VA500-- ...-  25]"
        Konstruktion(128) = "K1=  20.00      3E+33      15.00"
        Konstruktion(129) = "B1=  TR18x2      20.00     32.00     24.00     21.50    225.00     15.00"
        Konstruktion(130) = "B2=  1.4122     130.00    130.00"
        Konstruktion(131) = "AA=F10 B1                  A1-"
        Konstruktion(132) = "A1=F10                     A"
        ' Size 25 lists two A1 rows, with letters A and B; sizes 40 and 50 instead list B and C.
        Konstruktion(133) = "A1=F10                     B"
        Konstruktion(134) = ";"
        Konstruktion(135) = "[VA500-- ...-  40]"
        Konstruktion(136) = "K1=  40.00      3E+33      20.00"
        Konstruktion(137) = "B1=  TR28x3      32.00     50.00     36.00     42.00    350.00     30.00"
        Konstruktion(138) = "B2=  1.4122     215.00    215.00"
        Konstruktion(139) = "AA=F10 B1                  A1-"
        Konstruktion(140) = "AA=F14 B1                  B1+"
        Konstruktion(141) = "A1=F10                     B"
        Konstruktion(142) = "A1=F10                     C"
        Konstruktion(143) = ";"
        Konstruktion(144) = "[VA500-- ...-  50]"
        Konstruktion(145) = "K1=  40.00      3E+33      20.00"
        Konstruktion(146) = "B1=  TR28x3      32.00     50.00     36.00     42.00    350.00     30.00"
        Konstruktion(147) = "B2=  1.4122     215.00    215.00"
        Konstruktion(148) = "AA=F10 B1                  A1-"
        Konstruktion(149) = "AA=F14 B1                  B1+"
        Konstruktion(150) = "A1=F10                     B"
        Konstruktion(151) = "A1=F10                     C"
        ' Closes the construction section, and with it the last content of all five arrays.
        Konstruktion(152) = "{EOB}"


        ' Loop counter reused by all five write loops, each of which sets it afresh.
        Dim J As Integer
        ' Holds the file number from FreeFile; every later file call uses it, including the close
        ' reached from the error path.
        Dim DateiNummer As Integer


        ' FreeFile returns a file number not currently in use by this process, so the open below
        ' does not collide with other files opened through the same file-number functions.
        DateiNummer = FreeFile()
        ' OpenMode.Output creates the file or truncates an existing one, so the previous content
        ' is gone as soon as this line succeeds. OpenShare.LockWrite keeps others from writing to
        ' the file while it is open.
        FileOpen(DateiNummer, VentilDatenbank, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)

        ' Four header lines precede the sections: a separator, a fixed last-change note, the
        ' trimmed module version with the current date and time, and another separator.
        PrintLine(DateiNummer, ";--------------------------------------------------------------------------------")
        PrintLine(DateiNummer, ";Letzte Anpassung : " & "08.06.2016")
        ' Now is turned into text by string concatenation, which uses the current culture's date
        ' and time format, so this line's layout can differ between machines.
        PrintLine(DateiNummer, ";Letzte Neuerstellung durch Modul " & Trim$(ModulVersionIntern) & " : " & Now)
        PrintLine(DateiNummer, ";--------------------------------------------------------------------------------")

        ' VendatZH is walked from its lower bound 0, the other arrays from 100. No array has
        ' anything assigned below 100, so both starting points produce the same output.
        For J = LBound(VendatZH) To UBound(VendatZH)
            ' Unassigned elements are Nothing, which the VB string '=' treats as equal to
            ' vbNullString. Empty and unassigned slots are therefore both skipped, and no blank
            ' lines appear in the file.
            If VendatZH(J) = vbNullString Then
            Else
                ' Lines are written in index order, so the index, not the order of the assignments
                ' in the code, decides where a line lands in the file.
                PrintLine(DateiNummer, VendatZH(J))
            End If
        Next J

        ' The sections are written in a fixed order: component data, pSm, DIN-PN, connections,
        ' construction. Moving a loop moves its section in the file.
        For J = 100 To UBound(pSmStandard)
            If pSmStandard(J) = vbNullString Then
            Else
                PrintLine(DateiNummer, pSmStandard(J))
            End If
        Next J

        ' Same skip-empty pattern for the DIN-PN section, written after {PSM}.
        For J = 100 To UBound(DIN_PN)
            If DIN_PN(J) = vbNullString Then
            Else
                PrintLine(DateiNummer, DIN_PN(J))
            End If
        Next J

        ' Same pattern for the connection groups, written after {DIN-PN}.
        For J = 100 To UBound(Anschluss)
            If Anschluss(J) = vbNullString Then
            Else
                PrintLine(DateiNummer, Anschluss(J))
            End If
        Next J


        ' Same pattern for the construction groups, the last part of the file.
        For J = 100 To UBound(Konstruktion)
            If Konstruktion(J) = vbNullString Then
            Else
                PrintLine(DateiNummer, Konstruktion(J))
            End If
        Next J


' Both the normal path and ErrorHandler, through Resume, reach this label, so the file number is
' closed in either case.
DateiSchliessen:
        FileClose(DateiNummer)
        ' Turns off the handler, so an error after this point propagates to the caller instead of
        ' jumping back to ErrorHandler.
        On Error GoTo 0


        ' Erase sets VendatZH to Nothing; the other four arrays are local and are released when
        ' the method returns.
        Erase VendatZH
        ' Exit Sub keeps normal completion out of ErrorHandler, whose Resume is valid only while
        ' an error is being handled.
        Exit Sub

ErrorHandler:
        ' The Err.Number of the failing statement becomes the result the caller sees, for example
        ' when the path cannot be opened for writing.
        VendatErrorA0201 = Err.Number
        ' Resume clears the error state and continues at the close label rather than retrying the
        ' failed statement, so the remaining sections are not written after an error.
        Resume DateiSchliessen

    End Sub

End Class
