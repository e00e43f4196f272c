' Writes a fixed valve data file for one valve series. A method of the partial class
' GesammelteDaten fills five local string arrays with the text of the file's sections, then writes
' them out in order. Control runs straight through: build the arrays, open the target path, write
' a short header, write each array's non-empty entries by ascending index, and close the file.
' Nothing is read from or stored in the class; the inputs are only the file path and a module
' label for the header. Any runtime error skips the remaining writes, closes the file and reports
' Err.Number through the by-reference error code.
Option Strict Off
Option Explicit On

Imports System
Imports Microsoft.VisualBasic

Partial Public Class GesammelteDaten

    ''' <summary>
    ''' VentilDatenbank is used directly as the output path, and any existing content there is
    ''' replaced. ModulVersionIntern is trimmed and used only in the third header line.
    ''' VendatErrorA0202 is reset to 0 first, so the caller can treat 0 as success. Any other value
    ''' is the Err.Number that sent control to the error label. In that case the file holds only the
    ''' lines written before that point.
    ''' </summary>
    Public Sub OriVendat_A0202(ByVal VentilDatenbank As String, _
                                                 ByVal ModulVersionIntern As String, _
                                                 ByRef VendatErrorA0202 As Integer)

        '****************************************************************************************************************************
        'Beschreibung:
        '   Speichern der Vendat-Daten (Ori)
        '****************************************************************************************************************************
        'Parameter
        '   VendatErrorA0202
        '       siehe Übergabeparameter von "VENDAT_A0200"
        '****************************************************************************************************************************

        '****************************************************************************************************************************
        'Variablendeklaration
        '****************************************************************************************************************************
        'Interne Variablen
        Dim CountLine As Integer                                'dient als Zählvariable für Zeilen
        Dim i As Integer                                        'dient als Zählvariable
        ' Holds the number returned by FreeFile. FileOpen, every PrintLine and FileClose share it,
        ' so all writes go to the one handle opened below.
        Dim VendatAusgabeDatei As Integer                       'dient als Ausgabestream
        ' Each array is declared with upper bound 500, so it has 501 entries (0 to 500) that start
        ' as Nothing. Only indexes 100 and up are filled; the largest index used is 204, in
        ' DatenSatz4. Index order is output order, so a new line must take an index between its
        ' neighbours, and unassigned gaps are simply not written.
        Dim DatenSatz1(500) As String
        Dim DatenSatz2(500) As String
        Dim DatenSatz3(500) As String
        Dim DatenSatz4(500) As String
        Dim DatenSatz5(500) As String

        '****************************************************************************************************************************
        'Kopfdaten
        '****************************************************************************************************************************
        On Error GoTo LabelVendatError

        'Initialisierung von Variablen
        VendatErrorA0202 = 0

        '****************************************************************************************************************************
        '{Zuordnung}
        '****************************************************************************************************************************
        DatenSatz1(100) = "{ZUORDNUNG}"
        ' Lines starting with a semicolon hold descriptive text, separators and rulers rather than
        ' values. The data lines start with a key, a bracketed section name or a '{' block tag.
        DatenSatz1(101) = ";---------------------------------------------------------------------------------"
        DatenSatz1(102) = ";Zuordnung der Bezeichnungen"
        DatenSatz1(103) = ";---------------------------------------------------------------------------------"
        ' The left side of each mapping, with '...-', is the same text used as the bracketed
        ' section names in the ANSCHLUSS and KONSTRUKTION blocks. The right side is the size key
        ' used in the PSM and ANSI-Class rows. The three sizes 1/2, 1 and 2 recur in every later
        ' block, and the padding (' 1/2', '  1 ', '  2 ') keeps every key the same width.
        DatenSatz1(104) = "VA500-- ...- 1/2=VA500-- 1/2"
        DatenSatz1(105) = "VA500-- ...-  1 =VA500--  1 "
        DatenSatz1(106) = "VA500-- ...-  2 =VA500--  2 "
        ' {EOB} closes a block. Every block opened with a '{' tag in this method ends with one.
        DatenSatz1(107) = "{EOB}"

        '****************************************************************************************************************************
        '{Bauteile}
        '****************************************************************************************************************************
        DatenSatz1(108) = ";---------------------------------------------------------------------------------"
        ' Unlike ZUORDNUNG, whose tag is the first line written after the header, this block
        ' places a separator line before its tag.
        DatenSatz1(109) = "{BAUTEILE}"
        DatenSatz1(110) = ";--------------------------------------------------------------------------------"
        ' AD and AE hold the same title in German and English, just as BD and BE do for the column
        ' headings below.
        DatenSatz1(111) = "AD=VA500-Ventile mit ASTM-Werkstoffen"
        DatenSatz1(112) = "AE=VA500-Globe Valves with ASTM-Materials"
        DatenSatz1(113) = ";--------------------------------------------------------------------------------"
        ' The '|' marks of a ruler line show where each fixed-width field ends. Data lines are
        ' aligned by spaces alone, so an edited value must keep the width of the text it replaces
        ' or the following fields shift.
        DatenSatz1(114) = ";2345678901234|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        DatenSatz1(115) = "BD=Material   Gehäuse            Knebelkerbst.      Stopfb.-Schraube   Stopfb.-Brille     Schaft"
        DatenSatz1(116) = "BE=Material   Body               Pin                Gland Stud         Gland flange       Shaft"
        ' After the key, each parts row has twelve groups following the '234567890|23|23456|'
        ' segments of this ruler: a material, a short number and a six-character code. Only the
        ' first five groups carry entries and have headings in BD and BE. The remaining seven are
        ' blank apart from 0 and ******.
        DatenSatz1(117) = ";2345678901234|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        ' Rows are keyed by size plus a two-character suffix (51, 60, 63, 80, 84, 81, X1). The
        ' same seven suffixes, in the same order, key the ANSI-ClassA rows for every size.
        DatenSatz1(118) = "VA500-- 1/2-51  A-105    0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        DatenSatz1(119) = "VA500-- 1/2-60  F12      0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        DatenSatz1(120) = "VA500-- 1/2-63  F22      0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        ' Only the F91, F347 and F347H rows have a non-zero number after the body material. It is
        ' 100 for sizes 1/2 and 1 and 150 for size 2, as in the size-2 F91 row. Apart from the 30
        ' in the fourth group of every row, all other number fields here are 0.
        DatenSatz1(121) = "VA500-- 1/2-80  F91     100******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        DatenSatz1(122) = "VA500-- 1/2-84  F92      0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        DatenSatz1(123) = "VA500-- 1/2-81  F347    100******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        DatenSatz1(124) = "VA500-- 1/2-X1  F347H   100******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        DatenSatz1(125) = ";2345678901234|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        DatenSatz1(126) = "VA500--  1 -51  A-105    0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        DatenSatz1(127) = "VA500--  1 -60  F12      0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        DatenSatz1(128) = "VA500--  1 -63  F22      0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        DatenSatz1(129) = "VA500--  1 -80  F91     100******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        DatenSatz1(130) = "VA500--  1 -84  F92      0 ******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        DatenSatz1(131) = "VA500--  1 -81  F347    100******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        DatenSatz1(132) = "VA500--  1 -X1  F347H   100******  A4       0 **80**  1.7709   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        DatenSatz1(133) = ";2345678901234|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        ' Besides the larger number for F91, F347 and F347H, the size-2 rows differ from the
        ' smaller sizes only in the third group's material: 1.7225 instead of 1.7709.
        DatenSatz1(134) = "VA500--  2 -51  A-105    0 ******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        DatenSatz1(135) = "VA500--  2 -60  F12      0 ******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        DatenSatz1(136) = "VA500--  2 -63  F22      0 ******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        DatenSatz1(137) = "VA500--  2 -80  F91     150******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        DatenSatz1(138) = "VA500--  2 -84  F92      0 ******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        DatenSatz1(139) = "VA500--  2 -81  F347    150******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        DatenSatz1(140) = "VA500--  2 -X1  F347H   150******  A4       0 **80**  1.7225   0 SS50**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        DatenSatz1(141) = "{EOB}"

        '****************************************************************************************************************************
        '{pSm}
        '****************************************************************************************************************************
        DatenSatz2(100) = ";--------------------------------------------------------------------------------"
        ' Each PSM row has the size key followed by five decimal values, one row per size in the
        ' ZUORDNUNG order. These values are string literals, so they keep a point as the decimal
        ' mark whatever the machine's culture settings are.
        DatenSatz2(101) = "{PSM}"
        DatenSatz2(102) = ";--------------------------------------------------------------------------------"
        DatenSatz2(103) = ";pSm-Verhältnis"
        DatenSatz2(104) = "; - Daten aus BTP"
        DatenSatz2(105) = ";--------------------------------------------------------------------------------"
        DatenSatz2(106) = ";2345678901234|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        DatenSatz2(107) = "VA500-- 1/2      5.45              10.79               4.29               2.81               4.77"
        DatenSatz2(108) = "VA500--  1       5.29               5.53               2.20               2.77               3.67"
        DatenSatz2(109) = "VA500--  2       5.19               4.16               1.78               2.82               3.44"
        DatenSatz2(110) = "{EOB}"

        '****************************************************************************************************************************
        '{ANSI-Class}
        '****************************************************************************************************************************
        DatenSatz3(100) = ";--------------------------------------------------------------------------------"
        ' ANSI-Class rows give one value per size under each of the legend's three columns:
        ' Standard, Special and Limited. All three columns hold the same value for a given size,
        ' for example 3146.00 for size 1/2 and 2700.00 for size 2.
        DatenSatz3(101) = "{ANSI-Class}"
        DatenSatz3(102) = ";--------------------------------------------------------------------------------"
        DatenSatz3(103) = ";ASME-Class Gehäuse NVS 1/2 , 1 , 2"
        DatenSatz3(104) = ";--------------------------------------------------------------------------------"
        DatenSatz3(105) = ";             Standard           Special            Limited"
        DatenSatz3(106) = ";2345678901234|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        DatenSatz3(107) = "VA500-- 1/2     3146.00            3146.00            3146.00"
        DatenSatz3(108) = "VA500--  1      3088.00            3088.00            3088.00"
        DatenSatz3(109) = "VA500--  2      2700.00            2700.00            2700.00"
        DatenSatz3(110) = "{EOB}"

        '****************************************************************************************************************************
        '{ANSI-ClassA}
        '****************************************************************************************************************************
        DatenSatz3(111) = ";--------------------------------------------------------------------------------"
        ' ANSI-ClassA is keyed by size and suffix, like the parts table. Every cell holds 2700,
        ' written without decimals, unlike the ANSI-Class block. Its tag differs from the previous
        ' block's tag only by the trailing A.
        DatenSatz3(112) = "{ANSI-ClassA}"
        DatenSatz3(113) = ";--------------------------------------------------------------------------------"
        DatenSatz3(114) = ";ASME-Class Armatur"
        DatenSatz3(115) = ";--------------------------------------------------------------------------------"
        DatenSatz3(116) = ";             Standard           Special            Limited"
        DatenSatz3(117) = ";2345678901234|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        DatenSatz3(118) = "VA500-- 1/2-51  2700               2700               2700"
        DatenSatz3(119) = "VA500-- 1/2-60  2700               2700               2700"
        DatenSatz3(120) = "VA500-- 1/2-63  2700               2700               2700"
        DatenSatz3(121) = "VA500-- 1/2-80  2700               2700               2700"
        DatenSatz3(122) = "VA500-- 1/2-84  2700               2700               2700"
        DatenSatz3(123) = "VA500-- 1/2-81  2700               2700               2700"
        DatenSatz3(124) = "VA500-- 1/2-X1  2700               2700               2700"
        DatenSatz3(125) = ";2345678901234|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        DatenSatz3(126) = "VA500--  1 -51  2700               2700               2700"
        DatenSatz3(127) = "VA500--  1 -60  2700               2700               2700"
        DatenSatz3(128) = "VA500--  1 -63  2700               2700               2700"
        DatenSatz3(129) = "VA500--  1 -80  2700               2700               2700"
        DatenSatz3(130) = "VA500--  1 -84  2700               2700               2700"
        DatenSatz3(131) = "VA500--  1 -81  2700               2700               2700"
        DatenSatz3(132) = "VA500--  1 -X1  2700               2700               2700"
        DatenSatz3(133) = ";2345678901234|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        DatenSatz3(134) = "VA500--  2 -51  2700               2700               2700"
        DatenSatz3(135) = "VA500--  2 -60  2700               2700               2700"
        DatenSatz3(136) = "VA500--  2 -63  2700               2700               2700"
        DatenSatz3(137) = "VA500--  2 -80  2700               2700               2700"
        DatenSatz3(138) = "VA500--  2 -84  2700               2700               2700"
        DatenSatz3(139) = "VA500--  2 -81  2700               2700               2700"
        DatenSatz3(140) = "VA500--  2 -X1  2700               2700               2700"
        DatenSatz3(141) = "{EOB}"

        '****************************************************************************************************************************
        '{Anschluss}
        '****************************************************************************************************************************
        DatenSatz4(100) = ";--------------------------------------------------------------------------------"
        ' The block is split into one section per size. Each section is preceded by a lone ';'
        ' line and opened by a bracketed name from the ZUORDNUNG left side. Inside a section, SM
        ' comes first, then the FA, UA, SA and MA entries, with each key repeated once per listed
        ' connection.
        DatenSatz4(101) = "{ANSCHLUSS}"
        DatenSatz4(102) = ";--------------------------------------------------------------------------------"
        DatenSatz4(103) = ";Mögliche Anschlüsse"
        DatenSatz4(104) = "; - SA aus TO-Blatt"
        DatenSatz4(105) = "; - UA entsprechend SA"
        ' By this legend, pipe schedules in SA correspond to flange classes in FA. For size 1/2,
        ' SA lists NPS1/2 SXXS and FA lists NPS1/2 CL2500 (XXS=2500). SA's NPS3/4 S160 goes with
        ' FA's NPS3/4 CL 900 and CL1500 (160=900/1500).
        DatenSatz4(106) = "; - FA entsprechend SA sowie Zuordnung aus MSS (XXS=2500;160=900/1500;80=400/600)"
        DatenSatz4(107) = ";--------------------------------------------------------------------------------"
        DatenSatz4(108) = ";"
        DatenSatz4(109) = "[VA500-- ...- 1/2]"
        ' SM holds three numbers per size. The first SM value of sizes 1 and 2 (18.01, 32.50) lies
        ' 0.01 above the last value of the preceding size (18.00, 32.49).
        DatenSatz4(110) = "SM=6.00 38.00 18.00"
        DatenSatz4(111) = "FA=NPS1/2 CL 600 ASME B16.5"
        DatenSatz4(112) = "FA=NPS1/2 CL 900 ASME B16.5"
        DatenSatz4(113) = "FA=NPS1/2 CL1500 ASME B16.5"
        DatenSatz4(114) = "FA=NPS1/2 CL2500 ASME B16.5"
        DatenSatz4(115) = "FA=NPS3/4 CL 900 ASME B16.5"
        DatenSatz4(116) = "FA=NPS3/4 CL1500 ASME B16.5"
        DatenSatz4(117) = "FA=NPS3/4 CL2500 ASME B16.5"
        DatenSatz4(118) = "FA=NPS 1  CL2500 ASME B16.5"
        DatenSatz4(119) = "UA=NPS3/8"
        DatenSatz4(120) = "UA=NPS1/2"
        DatenSatz4(121) = "UA=NPS3/4"
        DatenSatz4(122) = "UA=NPS 1"
        DatenSatz4(123) = "SA=NPS3/8 S 30 ASME B36.10M"
        DatenSatz4(124) = "SA=NPS3/8 S 40 ASME B36.10M"
        DatenSatz4(125) = "SA=NPS3/8 S 80 ASME B36.10M"
        DatenSatz4(126) = "SA=NPS1/2 S 30 ASME B36.10M"
        DatenSatz4(127) = "SA=NPS1/2 S 40 ASME B36.10M"
        DatenSatz4(128) = "SA=NPS1/2 S 80 ASME B36.10M"
        DatenSatz4(129) = "SA=NPS1/2 S160 ASME B36.10M"
        DatenSatz4(130) = "SA=NPS1/2 SXXS ASME B36.10M"
        DatenSatz4(131) = "SA=NPS3/4 S160 ASME B36.10M"
        DatenSatz4(132) = "SA=NPS3/4 SXXS ASME B36.10M"
        DatenSatz4(133) = "SA=NPS 1  SXXS ASME B36.10M"
        DatenSatz4(134) = "MA=NPS3/8 ASME"
        DatenSatz4(135) = "MA=NPS1/2 ASME"
        DatenSatz4(136) = ";"
        DatenSatz4(137) = "[VA500-- ...-  1 ]"
        DatenSatz4(138) = "SM=18.01 54.00 32.49"
        DatenSatz4(139) = "FA=NPS3/4 CL 600 ASME B16.5"
        DatenSatz4(140) = "FA=NPS 1  CL 600 ASME B16.5"
        DatenSatz4(141) = "FA=NPS 1  CL 900 ASME B16.5"
        DatenSatz4(142) = "FA=NPS 1  CL1500 ASME B16.5"
        ' The ¼ and ½ characters make names such as ' 1¼' three characters wide, the same as '3/4'
        ' and the padded ' 1 '. This keeps the class and schedule fields in the same column across
        ' all lines.
        DatenSatz4(143) = "FA=NPS 1¼ CL 900 ASME B16.5"
        DatenSatz4(144) = "FA=NPS 1¼ CL1500 ASME B16.5"
        DatenSatz4(145) = "FA=NPS 1¼ CL2500 ASME B16.5"
        DatenSatz4(146) = "FA=NPS 1½ CL2500 ASME B16.5"
        DatenSatz4(147) = "UA=NPS3/4"
        DatenSatz4(148) = "UA=NPS 1"
        DatenSatz4(149) = "UA=NPS 1¼"
        DatenSatz4(150) = "UA=NPS 1½"
        DatenSatz4(151) = "SA=NPS3/4 S 30 ASME B36.10M"
        DatenSatz4(152) = "SA=NPS3/4 S 40 ASME B36.10M"
        DatenSatz4(153) = "SA=NPS3/4 S 80 ASME B36.10M"
        DatenSatz4(154) = "SA=NPS 1  S 30 ASME B36.10M"
        DatenSatz4(155) = "SA=NPS 1  S 40 ASME B36.10M"
        DatenSatz4(156) = "SA=NPS 1  S 80 ASME B36.10M"
        DatenSatz4(157) = "SA=NPS 1  S160 ASME B36.10M"
        DatenSatz4(158) = "SA=NPS 1¼ S 80 ASME B36.10M"
        DatenSatz4(159) = "SA=NPS 1¼ S160 ASME B36.10M"
        DatenSatz4(160) = "SA=NPS 1¼ SXXS ASME B36.10M"
        DatenSatz4(161) = "SA=NPS 1½ SXXS ASME B36.10M"
        DatenSatz4(162) = "MA=NPS3/4 ASME"
        DatenSatz4(163) = "MA=NPS 1  ASME"
        DatenSatz4(164) = ";"
        DatenSatz4(165) = "[VA500-- ...-  2 ]"
        DatenSatz4(166) = "SM=32.50 94.00 94.00"
        DatenSatz4(167) = "FA=NPS 1¼ CL 600 ASME B16.5"
        DatenSatz4(168) = "FA=NPS 1½ CL 600 ASME B16.5"
        DatenSatz4(169) = "FA=NPS 1½ CL 900 ASME B16.5"
        DatenSatz4(170) = "FA=NPS 1½ CL1500 ASME B16.5"
        DatenSatz4(171) = "FA=NPS 2  CL 900 ASME B16.5"
        DatenSatz4(172) = "FA=NPS 2  CL1500 ASME B16.5"
        DatenSatz4(173) = "FA=NPS 2  CL2500 ASME B16.5"
        DatenSatz4(174) = "FA=NPS 2½ CL2500 ASME B16.5"
        DatenSatz4(175) = "FA=NPS 3  CL2500 ASME B16.5"
        DatenSatz4(176) = "UA=NPS 1¼"
        DatenSatz4(177) = "UA=NPS 1½"
        DatenSatz4(178) = "UA=NPS 2"
        DatenSatz4(179) = "UA=NPS 2½"
        DatenSatz4(180) = "UA=NPS 3"
        DatenSatz4(181) = "SA=NPS 1¼ S 30 ASME B36.10M"
        DatenSatz4(182) = "SA=NPS 1¼ S 40 ASME B36.10M"
        DatenSatz4(183) = "SA=NPS 1¼ S 80 ASME B36.10M"
        DatenSatz4(184) = "SA=NPS 1½ S 30 ASME B36.10M"
        DatenSatz4(185) = "SA=NPS 1½ S 40 ASME B36.10M"
        DatenSatz4(186) = "SA=NPS 1½ S 80 ASME B36.10M"
        DatenSatz4(187) = "SA=NPS 1½ S160 ASME B36.10M"
        DatenSatz4(188) = "SA=NPS 2  S 30 ASME B36.10M"
        DatenSatz4(189) = "SA=NPS 2  S 40 ASME B36.10M"
        DatenSatz4(190) = "SA=NPS 2  S 80 ASME B36.10M"
        DatenSatz4(191) = "SA=NPS 2  S160 ASME B36.10M"
        DatenSatz4(192) = "SA=NPS 2  SXXS ASME B36.10M"
        ' From NPS 2½ upward, the SA entries name ASME B16.25 instead of B36.10M. The size 1/2 and
        ' size 1 sections use B36.10M throughout.
        DatenSatz4(193) = "SA=NPS 2½ S 40 ASME B16.25"
        DatenSatz4(194) = "SA=NPS 2½ S 80 ASME B16.25"
        DatenSatz4(195) = "SA=NPS 2½ S160 ASME B16.25"
        DatenSatz4(196) = "SA=NPS 2½ SXXS ASME B16.25"
        DatenSatz4(197) = "SA=NPS 3  S 40 ASME B16.25"
        DatenSatz4(198) = "SA=NPS 3  S 80 ASME B16.25"
        DatenSatz4(199) = "SA=NPS 3  S160 ASME B16.25"
        DatenSatz4(200) = "SA=NPS 3  SXXS ASME B16.25"
        DatenSatz4(201) = "MA=NPS 1¼ ASME"
        DatenSatz4(202) = "MA=NPS 1½ ASME"
        DatenSatz4(203) = "MA=NPS 2  ASME"
        DatenSatz4(204) = "{EOB}"

        '****************************************************************************************************************************
        '{Konstruktion}
        '****************************************************************************************************************************
        DatenSatz5(100) = ";--------------------------------------------------------------------------------"
        ' This block repeats the per-size sections of ANSCHLUSS. Each section holds K1, B1 and B2
        ' lines followed by the AA and A1 lines, whose field meanings are given by the legend
        ' lines below.
        DatenSatz5(101) = "{KONSTRUKTION}"
        DatenSatz5(102) = ";--------------------------------------------------------------------------------"
        DatenSatz5(103) = ";Konstruktionsdaten"
        DatenSatz5(104) = ";--------------------------------------------------------------------------------"
        DatenSatz5(105) = ";K1:dLi,dSitz ZetaSitz     ts"
        DatenSatz5(106) = ";B1: Gewinde      dpi       dpa       lp        dm     AHandrad     Hub"
        DatenSatz5(107) = ";B2: WSTNRS       lKo       lKu"
        DatenSatz5(108) = ";AA:Antriebsanschluß (-:Standard,+:Sonder) ISO 5210"
        DatenSatz5(109) = ";A1:Antriebsanschluß (                   ) DIN 3358"
        ' The K1, B1 and B2 values below are spaced to the 10-character fields marked by this
        ' ruler.
        DatenSatz5(110) = ";  1234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890"
        DatenSatz5(111) = ";"
        DatenSatz5(112) = "[VA500-- ...- 1/2]"
        ' K1 holds three values per size in the order of the K1 legend. The middle value is
        ' identical in all three sizes.
        DatenSatz5(113) = "K1=  13.00      3E+33      15.00"
        ' B1 starts with the thread designation under the Gewinde heading (TR14x2, TR18x2,
        ' TR28x3), followed by six decimals in the legend's order.
        DatenSatz5(114) = "B1=  TR14x2      16.00     24.00     16.00     14.00    200.00     10.00"
        DatenSatz5(115) = "B2=  1.4122     105.00    105.00"
        ' Each AA entry ends with a code plus '-' or '+'. By the AA legend, this marks a standard
        ' or special drive connection. Only the size-2 F14 entry carries '+'.
        DatenSatz5(116) = "AA=F10 B1                  A1-"
        DatenSatz5(117) = "A1=F10                     A"
        DatenSatz5(118) = ";"
        DatenSatz5(119) = "[VA500-- ...-  1 ]"
        DatenSatz5(120) = "K1=  20.00      3E+33      15.00"
        DatenSatz5(121) = "B1=  TR18x2      20.00     32.00     24.00     21.50    225.00     15.00"
        DatenSatz5(122) = "B2=  1.4122     130.00    130.00"
        DatenSatz5(123) = "AA=F10 B1                  A1-"
        DatenSatz5(124) = "A1=F10                     A"
        ' Keys may repeat within one section: size 1 has two A1 lines, and size 2 has two AA and
        ' two A1 lines. Each is written as a separate line in index order.
        DatenSatz5(125) = "A1=F10                     B"
        DatenSatz5(126) = ";"
        DatenSatz5(127) = "[VA500-- ...-  2 ]"
        DatenSatz5(128) = "K1=  40.00      3E+33      20.00"
        DatenSatz5(129) = "B1=  TR28x3      32.00     50.00     36.00     42.00    350.00     30.00"
        DatenSatz5(130) = "B2=  1.4122     215.00    215.00"
        DatenSatz5(131) = "AA=F10 B1                  A1-"
        DatenSatz5(132) = "AA=F14 B1                  B1+"
        DatenSatz5(133) = "A1=F10                     B"
        DatenSatz5(134) = "A1=F10                     C"
        DatenSatz5(135) = "{EOB}"

        '****************************************************************************************************************************
        'Initialisierung des Ausgabestreams und der Ausgabedatei
        VendatAusgabeDatei = FreeFile()
        ' FreeFile returns a file number not currently in use, so this handle cannot clash with
        ' other open VB file numbers. OpenMode.Output creates the file or empties an existing one.
        ' OpenShare.LockWrite stops other processes from writing to it while it is open. If the
        ' path is invalid or already locked, FileOpen raises an error and control goes to the
        ' error label before any line is written.
        FileOpen(VendatAusgabeDatei, VentilDatenbank, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)

        '****************************************************************************************************************************
        'Schreiben der Headerdaten
        '****************************************************************************************************************************
        PrintLine(VendatAusgabeDatei, ";--------------------------------------------------------------------------------")
        ' This line is a fixed text literal; unlike the next line, nothing in it is computed when
        ' the file is written.
        PrintLine(VendatAusgabeDatei, ";Letzte Anpassung : 08.06.2016")
        ' The module label is trimmed of outer spaces. Now is converted to text by '&', so the
        ' timestamp format follows the current culture settings.
        PrintLine(VendatAusgabeDatei, ";Letzte Neuerstellung durch Modul " & Trim(ModulVersionIntern) & " : " & Now)
        PrintLine(VendatAusgabeDatei, ";--------------------------------------------------------------------------------")

        '****************************************************************************************************************************
        'Schreiben der Daten aus Datensatz1
        'Befehl:  PrintLine(Filenummer, Text)
        '****************************************************************************************************************************
        For CountLine = 0 To UBound(DatenSatz1)
            ' This test skips unassigned entries, because VB string comparison treats Nothing as
            ' an empty string, so Nothing <> "" is False. Starting at 0 here gives the same output
            ' as starting at 100 in the loops below, since indexes 0 to 99 are never set. UBound
            ' returns 500, so each loop visits 501 entries.
            If DatenSatz1(CountLine) <> "" Then PrintLine(VendatAusgabeDatei, DatenSatz1(CountLine))
        Next

        '****************************************************************************************************************************
        'Schreiben der Daten aus Datensatz2
        'Befehl:  PrintLine(Filenummer, Text)
        '****************************************************************************************************************************
        For CountLine = 100 To UBound(DatenSatz2)
            ' The arrays are written one after another with nothing between them, so the blocks
            ' appear in the file in the order DatenSatz1 to DatenSatz5. The boundaries come from
            ' each block's own separator and {EOB} lines.
            If DatenSatz2(CountLine) <> "" Then PrintLine(VendatAusgabeDatei, DatenSatz2(CountLine))
        Next

        '****************************************************************************************************************************
        'Schreiben der Daten aus Datensatz3
        'Befehl:  PrintLine(Filenummer, Text)
        '****************************************************************************************************************************
        For CountLine = 100 To UBound(DatenSatz3)
            If DatenSatz3(CountLine) <> "" Then PrintLine(VendatAusgabeDatei, DatenSatz3(CountLine))
        Next

        '****************************************************************************************************************************
        'Schreiben der Daten aus Datensatz4
        'Befehl:  PrintLine(Filenummer, Text)
        '****************************************************************************************************************************
        For CountLine = 100 To UBound(DatenSatz4)
            If DatenSatz4(CountLine) <> "" Then PrintLine(VendatAusgabeDatei, DatenSatz4(CountLine))
        Next

        '****************************************************************************************************************************
        'Schreiben der Daten aus Datensatz5
        'Befehl:  PrintLine(Filenummer, Text)
        '****************************************************************************************************************************
        For CountLine = 100 To UBound(DatenSatz5)
            If DatenSatz5(CountLine) <> "" Then PrintLine(VendatAusgabeDatei, DatenSatz5(CountLine))
        Next

        '****************************************************************************************************************************
        'Schliessen der Ausgabedatei
        '****************************************************************************************************************************
LabelANFwriteGlobeOri:
        ' Control reaches this label both after the last write and through Resume from the error
        ' handler. The file is therefore closed on both paths, and the lines already printed are
        ' kept.
        FileClose(VendatAusgabeDatei)

        'Befehl: Reset On Error
        '****************************************************************************************************************************
        On Error GoTo 0

        '****************************************************************************************************************************
        DatenSatz1 = Nothing
        ' Exit Sub keeps the normal path from falling into the handler below. Without an active
        ' error, the handler's Resume would raise a new runtime error.
        Exit Sub

        '****************************************************************************************************************************
LabelVendatError:
        '****************************************************************************************************************************
        VendatErrorA0202 = Err.Number
        ' Resume clears the error state and jumps back to the close label, so the method then
        ' returns normally. The caller learns of the failure only through VendatErrorA0202, not
        ' through an exception.
        Resume LabelANFwriteGlobeOri

    End Sub

End Class
