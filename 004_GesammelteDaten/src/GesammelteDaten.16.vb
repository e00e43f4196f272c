' Builds a complete valve data file for one valve series and writes it to disk. The method fills
' five local string arrays with fixed text sections, then overwrites the file named by
' VentilDatenbank with a short header. After the header it writes every non-empty slot of each
' array in index order. Each section opens with a brace-enclosed name line and closes with an
' {EOB} line; semicolon lines are comments or column rulers, square-bracket lines open a per-size
' group, and KEY=value lines carry data. Errors raised while filling or writing are caught and
' reported through VendatErrorA0302 instead of propagating.
Option Strict Off
Option Explicit On

Imports System.Math

Partial Public Class GesammelteDaten


    ''' <summary>
    ''' Callers pass the target path, a version text that is stamped into the header, and an error
    ''' variable. The error variable comes back 0 on success or holds the runtime error number of
    ''' the failure. The file is recreated from scratch on every call, and apart from the timestamp
    ''' the content is identical each time.
    ''' </summary>
    Public Sub OriVendat_A0302(ByVal VentilDatenbank As String, ByVal ModulVersionIntern As String, ByRef VendatErrorA0302 As Integer)

        ' Each array has 501 slots (0 to 500), but content starts at index 100. Unassigned slots
        ' stay Nothing and are skipped by the write loops, so file order is purely index order.
        ' Indices 100 to 500 allow 401 lines per array. A duplicated index silently overwrites the
        ' earlier line, and a skipped index leaves no gap in the output.
        Dim Vendat(500) As String
        Dim ABrückleitung(500) As String
        ' Holds two sections back to back, {ANSI-Class} and then {ANSI-ClassA}, each closed by its
        ' own {EOB}.
        Dim ADruckstufe(500) As String
        Dim AAnschluss(500) As String
        Dim AKonstruktion(500) As String

        ' VERWENDETE VARIABLEN :
        ' ----------------------

        Dim iCh As Integer
        ' Number handed out by FreeFile; the same number is used by FileOpen, every PrintLine and
        ' the FileClose at LocalExit.
        Dim vFile As Integer

        '--------------------------------------------------------------------
        '                    START TRAP ERRORS                             -
        '--------------------------------------------------------------------

        On Error GoTo LocalError

        ' Reset first so the caller reads 0 unless LocalError overwrites it.
        VendatErrorA0302 = 0

        '. 345678901234567890123456789012345678901234567890123456789012345678901234567890
        '        1         2         3         4         5         6         7         8

        '------------------------------------------------------------------------------------------------------------------------------
        Vendat(100) = ";--------------------------------------------------------------------------------"
        ' Name-mapping section. The left side, with the ...- placeholder, is spelled exactly like
        ' the bracketed group headers in {ANSCHLUSS} and {KONSTRUKTION}. The right side is spelled
        ' like the row keys in {PSM} and {ANSI-Class}. Renaming a size therefore means changing it
        ' consistently in all of these places.
        Vendat(101) = "{ZUORDNUNG}"
        Vendat(102) = ";--------------------------------------------------------------------------------"
        Vendat(103) = ";Zuordnung der Bezeichnungen"
        Vendat(104) = ";--------------------------------------------------------------------------------"
        ' Sizes are padded to three characters (1/2, " 1 ", " 2 ") so every key has the same
        ' width. For example, "VA510--  1 -63" and "VA510-- 1/2-63" are both 14 characters. The
        ' trailing space in "VA510-- ...-  1 " is part of the name.
        Vendat(105) = "VA510-- ...- 1/2=VA510-- 1/2"
        Vendat(106) = "VA510-- ...-  1 =VA510--  1 "
        Vendat(107) = "VA510-- ...-  2 =VA510--  2 "
        Vendat(108) = "{EOB}"
        '------------------------------------------------------------------------------------------------------------------------------
        Vendat(109) = ";--------------------------------------------------------------------------------"
        ' Component section. AD/AE carry the same title and BD/BE the same column headings, once
        ' in German and once in English.
        Vendat(110) = "{BAUTEILE}"
        Vendat(111) = "AD=VA510-Ventile mit ASTM-Werkstoffen"
        Vendat(112) = "AE=VA510-Globe Valves with ASTM-Materials"
        Vendat(113) = ";--------------------------------------------------------------------------------"

        ' Ruler comment. The first field spans 14 characters and each bar marks the end of a
        ' following heading field, so the BD/BE headings sit on the same grid as the data columns.
        Vendat(114) = ";2345678901234|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        Vendat(115) = "BD=Material   Gehäuse            Stopfb.-Schraube   Stopfb.-Brille     Schaft"
        Vendat(116) = "BE=Material   Body               Gland Stud         Gland flange       Shaft"

        ' Ruler for the data rows. After the 14-character key, each bar-delimited group marks a
        ' column triple: a text field, a short numeric field and a six-character field. In every
        ' data row only the first four triples carry a text value, matching the four headings in
        ' BD/BE; the rest hold only 0 and asterisks.
        Vendat(117) = ";2345678901234|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        ' The key is a size block plus a suffix, exactly 14 characters (e.g. "VA510-- 1/2-63").
        ' These 27 keys (3 sizes times 9 suffixes) reappear one-for-one in {ANSI-ClassA}, even at
        ' the same array indices 118–126, 128–136 and 138–146.
        Vendat(118) = "VA510-- 1/2-63  F22      0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"

        Vendat(119) = "VA510-- 1/2-67  F321    100******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(120) = "VA510-- 1/2-X3  F321H   100******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"

        Vendat(121) = "VA510-- 1/2-68  F316    100******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(122) = "VA510-- 1/2-X2  F316H   100******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"

        Vendat(123) = "VA510-- 1/2-80  F91     100******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(124) = "VA510-- 1/2-84  F92      0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"

        Vendat(125) = "VA510-- 1/2-81  F347    100******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(126) = "VA510-- 1/2-X1  F347H   100******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"

        ' Rulers are repeated before each size block. Because they start with a semicolon, they
        ' are written to the file like any other line.
        Vendat(127) = ";2345678901234|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        Vendat(128) = "VA510--  1 -63  F22      0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"

        Vendat(129) = "VA510--  1 -67  F321    100******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(130) = "VA510--  1 -X3  F321H   100******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"

        Vendat(131) = "VA510--  1 -68  F316    100******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(132) = "VA510--  1 -X2  F316H   100******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"

        Vendat(133) = "VA510--  1 -80  F91     100******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(134) = "VA510--  1 -84  F92      0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"

        Vendat(135) = "VA510--  1 -81  F347    100******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(136) = "VA510--  1 -X1  F347H   100******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"

        Vendat(137) = ";2345678901234|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        Vendat(138) = "VA510--  2 -63  F22      0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"

        ' The 2 block repeats the smaller blocks row for row. Apart from the size in the key, the
        ' only field that differs is the number after the text value: 150 here where the 1/2 and 1
        ' blocks have 100. Rows with suffixes 63 and 84 keep 0 in every block.
        Vendat(139) = "VA510--  2 -67  F321    150******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(140) = "VA510--  2 -X3  F321H   150******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"

        Vendat(141) = "VA510--  2 -68  F316    150******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(142) = "VA510--  2 -X2  F316H   150******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"

        Vendat(143) = "VA510--  2 -80  F91     150******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(144) = "VA510--  2 -84  F92      0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"

        Vendat(145) = "VA510--  2 -81  F347    150******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        Vendat(146) = "VA510--  2 -X1  F347H   150******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"

        ' Closes {BAUTEILE}; all rulers and rows since index 110 belong to it.
        Vendat(147) = "{EOB}"
        '------------------------------------------------------------------------------------------------------------------------------
        ABrückleitung(100) = ";--------------------------------------------------------------------------------"
        ' {PSM} rows are keyed by size only ("VA510-- 1/2", 11 characters), with no suffix, unlike
        ' the {BAUTEILE} keys. Each row holds four numeric values on the 19-character grid of the
        ' ruler at 108.
        ABrückleitung(101) = "{PSM}"
        ABrückleitung(102) = ";--------------------------------------------------------------------------------"
        ' These German notes are comment lines and are written verbatim into the file, so they
        ' travel with the data.
        ABrückleitung(103) = ";pSm-Verhältnis"
        ABrückleitung(104) = "; - übernommen von VA500, außer"
        ABrückleitung(105) = ";   - Knebelkerbstift entfällt"
        ABrückleitung(106) = ";   - Stopfbuchsschraube mit Eta=1,00 anstatt 0,75"
        ABrückleitung(107) = ";--------------------------------------------------------------------------------"

        ABrückleitung(108) = ";2345678901234|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        ABrückleitung(109) = "VA510-- 1/2      5.78               5.72               2.81               4.77"
        ABrückleitung(110) = "VA510--  1       5.78               2.93               2.77               3.67"
        ABrückleitung(111) = "VA510--  2       5.78               2.37               2.82               3.44"

        ABrückleitung(112) = "{EOB}"
        '------------------------------------------------------------------------------------------------------------------------------
        ADruckstufe(100) = ";--------------------------------------------------------------------------------"
        ' {ANSI-Class} has one row per size with three values under the Standard, Special and
        ' Limited headings of the comment row at 105. All nine values here are 3600.00.
        ADruckstufe(101) = "{ANSI-Class}"
        ADruckstufe(102) = ";--------------------------------------------------------------------------------"
        ADruckstufe(103) = ";ASME-Class Gehäuse NVS 1/2 , 1 , 2"
        ADruckstufe(104) = ";--------------------------------------------------------------------------------"

        ADruckstufe(105) = ";             Standard           Special            Limited"
        ADruckstufe(106) = ";2345678901234|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"

        ADruckstufe(107) = "VA510-- 1/2     3600.00            3600.00            3600.00"
        ADruckstufe(108) = "VA510--  1      3600.00            3600.00            3600.00"
        ADruckstufe(109) = "VA510--  2      3600.00            3600.00            3600.00"

        ' Ends {ANSI-Class}. {ANSI-ClassA} continues in the same array from index 111, so the two
        ' sections are written one directly after the other.
        ADruckstufe(110) = "{EOB}"
        '------------------------------------------------------------------------------------------------------------------------------
        ADruckstufe(111) = ";--------------------------------------------------------------------------------"
        ' {ANSI-ClassA} uses the same three columns but is keyed per size and suffix, as in
        ' {BAUTEILE}. It writes integer text (3600) where {ANSI-Class} writes 3600.00, and all 27
        ' rows carry 3600 in all three columns.
        ADruckstufe(112) = "{ANSI-ClassA}"
        ADruckstufe(113) = ";--------------------------------------------------------------------------------"
        ADruckstufe(114) = ";ASME-Class Armatur"
        ADruckstufe(115) = ";--------------------------------------------------------------------------------"

        ADruckstufe(116) = ";             Standard           Special            Limited"
        ADruckstufe(117) = ";2345678901234|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"

        ADruckstufe(118) = "VA510-- 1/2-63  3600               3600               3600"
        ADruckstufe(119) = "VA510-- 1/2-67  3600               3600               3600"
        ADruckstufe(120) = "VA510-- 1/2-X3  3600               3600               3600"
        ADruckstufe(121) = "VA510-- 1/2-68  3600               3600               3600"
        ADruckstufe(122) = "VA510-- 1/2-X2  3600               3600               3600"
        ADruckstufe(123) = "VA510-- 1/2-80  3600               3600               3600"
        ADruckstufe(124) = "VA510-- 1/2-84  3600               3600               3600"
        ADruckstufe(125) = "VA510-- 1/2-81  3600               3600               3600"
        ADruckstufe(126) = "VA510-- 1/2-X1  3600               3600               3600"
        ADruckstufe(127) = ";2345678901234|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        ADruckstufe(128) = "VA510--  1 -63  3600               3600               3600"
        ADruckstufe(129) = "VA510--  1 -67  3600               3600               3600"
        ADruckstufe(130) = "VA510--  1 -X3  3600               3600               3600"
        ADruckstufe(131) = "VA510--  1 -68  3600               3600               3600"
        ADruckstufe(132) = "VA510--  1 -X2  3600               3600               3600"
        ADruckstufe(133) = "VA510--  1 -80  3600               3600               3600"
        ADruckstufe(134) = "VA510--  1 -84  3600               3600               3600"
        ADruckstufe(135) = "VA510--  1 -81  3600               3600               3600"
        ADruckstufe(136) = "VA510--  1 -X1  3600               3600               3600"
        ADruckstufe(137) = ";2345678901234|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        ADruckstufe(138) = "VA510--  2 -63  3600               3600               3600"
        ADruckstufe(139) = "VA510--  2 -67  3600               3600               3600"
        ADruckstufe(140) = "VA510--  2 -X3  3600               3600               3600"
        ADruckstufe(141) = "VA510--  2 -68  3600               3600               3600"
        ADruckstufe(142) = "VA510--  2 -X2  3600               3600               3600"
        ADruckstufe(143) = "VA510--  2 -80  3600               3600               3600"
        ADruckstufe(144) = "VA510--  2 -84  3600               3600               3600"
        ADruckstufe(145) = "VA510--  2 -81  3600               3600               3600"
        ADruckstufe(146) = "VA510--  2 -X1  3600               3600               3600"
        ADruckstufe(147) = "{EOB}"
        '------------------------------------------------------------------------------------------------------------------------------
        AAnschluss(100) = ";--------------------------------------------------------------------------------"
        ' {ANSCHLUSS} has one bracketed group per size. Each group has an SM line of three numbers
        ' followed by FA, UA, SA and MA entries in that order. These keys repeat within a group,
        ' one line per listed option.
        AAnschluss(101) = "{ANSCHLUSS}"
        AAnschluss(102) = ";--------------------------------------------------------------------------------"
        AAnschluss(103) = ";Mögliche Anschlüsse"
        AAnschluss(104) = "; - SA aus TO-Blatt"
        AAnschluss(105) = "; - UA entsprechend SA"
        ' Documentation only. The FA and SA lines below are literals, not computed from this
        ' assignment rule.
        AAnschluss(106) = "; - FA entsprechend SA sowie Zuordnung aus MSS (XXS=2500;160=900/1500;80=400/600)"
        AAnschluss(107) = ";--------------------------------------------------------------------------------"

        AAnschluss(108) = ";"
        ' This group header reuses the left-hand name from {ZUORDNUNG} character for character,
        ' including the spacing.
        AAnschluss(109) = "[VA510-- ...- 1/2]"
        AAnschluss(110) = "SM=6.00 38.00 18.00"
        AAnschluss(111) = "FA=NPS1/2 CL 600 ASME B16.5"
        AAnschluss(112) = "FA=NPS1/2 CL 900 ASME B16.5"
        AAnschluss(113) = "FA=NPS1/2 CL1500 ASME B16.5"
        AAnschluss(114) = "FA=NPS1/2 CL2500 ASME B16.5"
        AAnschluss(115) = "FA=NPS3/4 CL 900 ASME B16.5"
        AAnschluss(116) = "FA=NPS3/4 CL1500 ASME B16.5"
        AAnschluss(117) = "FA=NPS3/4 CL2500 ASME B16.5"
        AAnschluss(118) = "FA=NPS 1  CL2500 ASME B16.5"
        AAnschluss(119) = "UA=NPS3/8"
        AAnschluss(120) = "UA=NPS1/2"
        AAnschluss(121) = "UA=NPS3/4"
        AAnschluss(122) = "UA=NPS 1"
        AAnschluss(123) = "SA=NPS3/8 S 30 ASME B36.10M"
        AAnschluss(124) = "SA=NPS3/8 S 40 ASME B36.10M"
        AAnschluss(125) = "SA=NPS3/8 S 80 ASME B36.10M"
        AAnschluss(126) = "SA=NPS1/2 S 30 ASME B36.10M"
        AAnschluss(127) = "SA=NPS1/2 S 40 ASME B36.10M"
        AAnschluss(128) = "SA=NPS1/2 S 80 ASME B36.10M"
        AAnschluss(129) = "SA=NPS1/2 S160 ASME B36.10M"
        AAnschluss(130) = "SA=NPS1/2 SXXS ASME B36.10M"
        AAnschluss(131) = "SA=NPS3/4 S160 ASME B36.10M"
        AAnschluss(132) = "SA=NPS3/4 SXXS ASME B36.10M"
        AAnschluss(133) = "SA=NPS 1  SXXS ASME B36.10M"
        AAnschluss(134) = "MA=NPS3/8 ASME"
        AAnschluss(135) = "MA=NPS1/2 ASME"

        AAnschluss(136) = ";"
        AAnschluss(137) = "[VA510-- ...-  1 ]"
        AAnschluss(138) = "SM=18.01 54.00 32.49"
        AAnschluss(139) = "FA=NPS3/4 CL 600 ASME B16.5"
        AAnschluss(140) = "FA=NPS 1  CL 600 ASME B16.5"
        AAnschluss(141) = "FA=NPS 1  CL 900 ASME B16.5"
        AAnschluss(142) = "FA=NPS 1  CL1500 ASME B16.5"
        ' The ¼ and ½ characters, like the umlauts in the comment lines, are non-ASCII. The bytes
        ' written for them depend on the encoding used by the file functions, so a reader decoding
        ' with a different encoding sees different characters.
        AAnschluss(143) = "FA=NPS 1¼ CL 900 ASME B16.5"
        AAnschluss(144) = "FA=NPS 1¼ CL1500 ASME B16.5"
        AAnschluss(145) = "FA=NPS 1¼ CL2500 ASME B16.5"
        AAnschluss(146) = "FA=NPS 1½ CL2500 ASME B16.5"
        AAnschluss(147) = "UA=NPS3/4"
        AAnschluss(148) = "UA=NPS 1"
        AAnschluss(149) = "UA=NPS 1¼"
        AAnschluss(150) = "UA=NPS 1½"
        AAnschluss(151) = "SA=NPS3/4 S 30 ASME B36.10M"
        AAnschluss(152) = "SA=NPS3/4 S 40 ASME B36.10M"
        AAnschluss(153) = "SA=NPS3/4 S 80 ASME B36.10M"
        AAnschluss(154) = "SA=NPS 1  S 30 ASME B36.10M"
        AAnschluss(155) = "SA=NPS 1  S 40 ASME B36.10M"
        AAnschluss(156) = "SA=NPS 1  S 80 ASME B36.10M"
        AAnschluss(157) = "SA=NPS 1  S160 ASME B36.10M"
        AAnschluss(158) = "SA=NPS 1¼ S 80 ASME B36.10M"
        AAnschluss(159) = "SA=NPS 1¼ S160 ASME B36.10M"
        AAnschluss(160) = "SA=NPS 1¼ SXXS ASME B36.10M"
        AAnschluss(161) = "SA=NPS 1½ SXXS ASME B36.10M"
        AAnschluss(162) = "MA=NPS3/4 ASME"
        AAnschluss(163) = "MA=NPS 1  ASME"

        AAnschluss(164) = ";"
        ' Compared with the smaller groups, this one lists more FA, UA and SA options and three MA
        ' entries.
        AAnschluss(165) = "[VA510-- ...-  2 ]"
        AAnschluss(166) = "SM=32.50 94.00 94.00"
        AAnschluss(167) = "FA=NPS 1¼ CL 600 ASME B16.5"
        AAnschluss(168) = "FA=NPS 1½ CL 600 ASME B16.5"
        AAnschluss(169) = "FA=NPS 1½ CL 900 ASME B16.5"
        AAnschluss(170) = "FA=NPS 1½ CL1500 ASME B16.5"
        AAnschluss(171) = "FA=NPS 2  CL 900 ASME B16.5"
        AAnschluss(172) = "FA=NPS 2  CL1500 ASME B16.5"
        AAnschluss(173) = "FA=NPS 2  CL2500 ASME B16.5"
        AAnschluss(174) = "FA=NPS 2½ CL2500 ASME B16.5"
        AAnschluss(175) = "FA=NPS 3  CL2500 ASME B16.5"
        AAnschluss(176) = "UA=NPS 1¼"
        AAnschluss(177) = "UA=NPS 1½"
        AAnschluss(178) = "UA=NPS 2"
        AAnschluss(179) = "UA=NPS 2½"
        AAnschluss(180) = "UA=NPS 3"
        AAnschluss(181) = "SA=NPS 1¼ S 30 ASME B36.10M"
        AAnschluss(182) = "SA=NPS 1¼ S 40 ASME B36.10M"
        AAnschluss(183) = "SA=NPS 1¼ S 80 ASME B36.10M"
        AAnschluss(184) = "SA=NPS 1½ S 30 ASME B36.10M"
        AAnschluss(185) = "SA=NPS 1½ S 40 ASME B36.10M"
        AAnschluss(186) = "SA=NPS 1½ S 80 ASME B36.10M"
        AAnschluss(187) = "SA=NPS 1½ S160 ASME B36.10M"
        AAnschluss(188) = "SA=NPS 2  S 30 ASME B36.10M"
        AAnschluss(189) = "SA=NPS 2  S 40 ASME B36.10M"
        AAnschluss(190) = "SA=NPS 2  S 80 ASME B36.10M"
        AAnschluss(191) = "SA=NPS 2  S160 ASME B36.10M"
        AAnschluss(192) = "SA=NPS 2  SXXS ASME B36.10M"
        ' From NPS 2½ upward, the SA lines end in a different standard designation than the
        ' smaller pipe sizes.
        AAnschluss(193) = "SA=NPS 2½ S 40 ASME B16.25"
        AAnschluss(194) = "SA=NPS 2½ S 80 ASME B16.25"
        AAnschluss(195) = "SA=NPS 2½ S160 ASME B16.25"
        AAnschluss(196) = "SA=NPS 2½ SXXS ASME B16.25"
        AAnschluss(197) = "SA=NPS 3  S 40 ASME B16.25"
        AAnschluss(198) = "SA=NPS 3  S 80 ASME B16.25"
        AAnschluss(199) = "SA=NPS 3  S160 ASME B16.25"
        AAnschluss(200) = "SA=NPS 3  SXXS ASME B16.25"
        AAnschluss(201) = "MA=NPS 1¼ ASME"
        AAnschluss(202) = "MA=NPS 1½ ASME"
        AAnschluss(203) = "MA=NPS 2  ASME"
        AAnschluss(204) = "{EOB}"
        '------------------------------------------------------------------------------------------------------------------------------
        AKonstruktion(100) = ";--------------------------------------------------------------------------------"
        ' {KONSTRUKTION}: the semicolon legend lines name the fields of the K1, B1, B2, AA and A1
        ' lines. Each size group below supplies exactly one K1, one B1 and one B2 line, plus one
        ' or more AA and A1 lines.
        AKonstruktion(101) = "{KONSTRUKTION}"
        AKonstruktion(102) = ";--------------------------------------------------------------------------------"
        AKonstruktion(103) = ";Konstruktionsdaten"
        AKonstruktion(104) = ";--------------------------------------------------------------------------------"
        AKonstruktion(105) = ";K1:dLi,dSitz ZetaSitz     ts"
        AKonstruktion(106) = ";B1: Gewinde      dpi       dpa       lp        dm     AHandrad     Hub"
        AKonstruktion(107) = ";B2: WSTNRS       lKo       lKu"
        AKonstruktion(108) = ";AA:Antriebsanschluß (-:Standard,+:Sonder) ISO 5210"
        AKonstruktion(109) = ";A1:Antriebsanschluß (                   ) DIN 3358"

        ' Ruler on a 10-character step, used to place the values of the K1, B1 and B2 lines below.
        AKonstruktion(110) = ";  1234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890"

        AKonstruktion(111) = ";"
        AKonstruktion(112) = "[VA510-- ...- 1/2]"
        ' Fields follow the K1 legend at 105. The 1/2 and 1 groups carry identical K1, B1, B2 and
        ' AA lines and differ only in their A1 entries.
        AKonstruktion(113) = "K1=  20.00      3E+33      15.00"
        AKonstruktion(114) = "B1=  TR18x2      20.00     32.00     24.00     21.50    225.00     15.00"
        AKonstruktion(115) = "B2=  1.4122     130.00    130.00"
        AKonstruktion(116) = "AA=F10 B1                  A1-"
        AKonstruktion(117) = "A1=F10                     A"

        AKonstruktion(118) = ";"
        AKonstruktion(119) = "[VA510-- ...-  1 ]"
        AKonstruktion(120) = "K1=  20.00      3E+33      15.00"
        AKonstruktion(121) = "B1=  TR18x2      20.00     32.00     24.00     21.50    225.00     15.00"
        AKonstruktion(122) = "B2=  1.4122     130.00    130.00"
        AKonstruktion(123) = "AA=F10 B1                  A1-"
        AKonstruktion(124) = "A1=F10                     A"
        ' A group may list the same key several times: here A1 appears twice, with A and B in the
        ' last field.
        AKonstruktion(125) = "A1=F10                     B"

        AKonstruktion(126) = ";"
        AKonstruktion(127) = "[VA510-- ...-  2 ]"
        AKonstruktion(128) = "K1=  40.00      3E+33      20.00"
        AKonstruktion(129) = "B1=  TR28x3      32.00     50.00     36.00     42.00    350.00     30.00"
        AKonstruktion(130) = "B2=  1.4122     215.00    215.00"
        AKonstruktion(131) = "AA=F10 B1                  A1-"
        ' Second AA entry, ending in "+" where the first ends in "-". Per the AA legend at 108,
        ' "-" marks standard and "+" marks special.
        AKonstruktion(132) = "AA=F14 B1                  B1+"
        AKonstruktion(133) = "A1=F10                     B"
        AKonstruktion(134) = "A1=F10                     C"
        AKonstruktion(135) = "{EOB}"
        '------------------------------------------------------------------------------------------------------------------------------

        'END OF STATEMENTS ----------------------------------------------------------

        vFile = FreeFile()
        ' Output mode creates the file or truncates an existing one, so a failure after this point
        ' leaves only the lines written so far. LockWrite keeps other processes from writing to
        ' the file while it is open.
        FileOpen(vFile, VentilDatenbank, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)

        PrintLine(vFile, ";--------------------------------------------------------------------------------")
        PrintLine(vFile, ";Letzte Anpassung : 08.06.2016")
        ' Trim strips surrounding spaces from the version text. Now is concatenated as text in the
        ' current culture's date format, so this line differs between runs and between machines
        ' with different settings.
        PrintLine(vFile, ";Letzte Neuerstellung durch Modul " & Trim(ModulVersionIntern) & " : " & Now)
        PrintLine(vFile, ";--------------------------------------------------------------------------------")


        ' Starting at 0 instead of 100 changes nothing. Slots 0–99 are never assigned and stay
        ' Nothing, and VB string comparison treats Nothing as equal to "", so those slots are
        ' skipped.
        For iCh = 0 To UBound(Vendat)
            If Vendat(iCh) <> "" Then
                PrintLine(vFile, Vendat(iCh))
            End If
        Next

        ' The remaining arrays are written in a fixed order: pSm, both class tables, connections,
        ' then construction data. Reordering these loops reorders the sections in the file. The
        ' empty-string test also means a deliberately blank line can never be emitted.
        For iCh = 100 To UBound(ABrückleitung)
            If ABrückleitung(iCh) <> "" Then
                PrintLine(vFile, ABrückleitung(iCh))
            End If
        Next

        For iCh = 100 To UBound(ADruckstufe)
            If ADruckstufe(iCh) <> "" Then
                PrintLine(vFile, ADruckstufe(iCh))
            End If
        Next

        For iCh = 100 To UBound(AAnschluss)
            If AAnschluss(iCh) <> "" Then
                PrintLine(vFile, AAnschluss(iCh))
            End If
        Next

        For iCh = 100 To UBound(AKonstruktion)
            If AKonstruktion(iCh) <> "" Then
                PrintLine(vFile, AKonstruktion(iCh))
            End If
        Next
' Reached after the last loop and, through Resume, after any error, so the file number is closed
' on both paths.
LocalExit:

        'CLOSE
        FileClose(vFile)

        'END TRAP ERRORS ------------------------------------------------------------
        On Error GoTo 0
        Vendat = Nothing
        Exit Sub

LocalError:
        ' Only the error number is kept; the message is discarded. Resume clears the error state
        ' and continues at LocalExit, so the partial file is still closed before returning.
        VendatErrorA0302 = Err.Number
        Resume LocalExit

    End Sub


End Class
