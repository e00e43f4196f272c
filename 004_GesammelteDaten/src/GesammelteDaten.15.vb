Partial Public Class GesammelteDaten

    ''' <summary>
    ''' Writes the complete data file for the VA510-- globe valve series to VentilDatenbank.
    ''' VendatErrorA0301 is 0 on success and holds the runtime error number otherwise.
    ''' </summary>
    Sub OriVendat_A0301(ByVal VentilDatenbank As String, ByVal ModulVersionIntern As String, ByRef VendatErrorA0301 As Integer)

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Stand 08.06.2016
        ' Originaldatensatz der Datenbank ORI_VENDAT wird erzeugt
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' A0301 Datenbehandlung VA510-..- Ventile GLOBE VALVES
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim strBau(500), strPSM(500), strDIN(500), strAnschluss(500), strKonst(500) As String
        ' Shared counter for all five write loops. Each For statement sets it afresh, so no value
        ' carries over from one section's loop into the next, and the loops can be reordered
        ' without touching it.
        Dim IndexA As Integer
        ' Holds the file number taken from FreeFile just before the file is opened. Every
        ' PrintLine and the FileClose in the cleanup block reach the output file through this
        ' number, so it has to keep the same value from FileOpen until FileClose.
        Dim DateiNr As Integer

        ' From here on, a runtime error at any step jumps to ERR_OriVendat_A0301 instead of
        ' propagating to the caller.
        On Error GoTo ERR_OriVendat_A0301
        ' Reset first, so a caller reusing the same variable does not see an error number from an
        ' earlier call.
        VendatErrorA0301 = 0
        '--------------------------------------------------------------------V
        ' Vendat.Dat V4.5
        '--------------------------------------------------------------------V
        ' NEU FÜR V160522 - neue Bezeichnung VA510-- statt VA510

        ' Zuordnung
        strBau(100) = ";--------------------------------------------------------------------------------"
        ' Every section opens with a braced name and closes with "{EOB}". Lines starting with ";"
        ' carry titles and rulers rather than data.
        strBau(101) = "{ZUORDNUNG}"
        ' ZUORDNUNG has a ruler, the braced name, a ruler, a title line and another ruler before
        ' its data. PSM, DIN-PN, ANSCHLUSS and KONSTRUKTION open in the same way, with one or more
        ' title lines.
        strBau(102) = ";--------------------------------------------------------------------------------"
        strBau(103) = ";Zuordnung der Bezeichnungen"
        strBau(104) = ";--------------------------------------------------------------------------------"
        ' The left-hand names are the same strings used as bracketed block names in the ANSCHLUSS
        ' and KONSTRUKTION sections, so change them together.
        strBau(105) = "VA510-- ...-  10=VA510--  10"
        ' There is one key=value line per size. The value side, such as "VA510--  15", is
        ' "VA510--" followed by two spaces and the two-digit size. That same string begins the
        ' rows of the BAUTEILE, PSM and DIN-PN tables for that size.
        strBau(106) = "VA510-- ...-  15=VA510--  15"
        strBau(107) = "VA510-- ...-  25=VA510--  25"
        strBau(108) = "VA510-- ...-  40=VA510--  40"
        strBau(109) = "VA510-- ...-  50=VA510--  50"
        ' Five sizes appear here: 10, 15, 25, 40 and 50. Every later section repeats exactly this
        ' set of sizes in this order, so adding or dropping a size means editing all six sections.
        strBau(110) = "{EOB}"

        ' Bauteile
        strBau(111) = ";--------------------------------------------------------------------------------"
        ' Unlike the other sections, BAUTEILE has no ";" title line after its name. The AD and AE
        ' lines follow the ruler directly, giving a German and an English heading as two-letter
        ' keys.
        strBau(112) = "{BAUTEILE}"
        strBau(113) = ";--------------------------------------------------------------------------------"
        ' Paired keys run the same way throughout this section: the key ending in D holds German
        ' text and the key ending in E holds English text, both for AD/AE and for BD/BE below.
        strBau(114) = "AD=VA510-Ventile mit DIN-Werkstoffen"
        strBau(115) = "AE=VA510-Globe Valves with DIN-Materials"
        strBau(116) = ";--------------------------------------------------------------------------------"
        ' Ruler line: the digits count character positions and each "|" marks the end of a
        ' fixed-width column, so the rows below depend on exact spacing. The type column is 14
        ' characters wide, and each component column is 19.
        strBau(117) = ";2345678901234|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        ' BD and BE label only the first four component columns. In both lines each heading starts
        ' at a "|" position of the ruler above, at the same positions in German and English, so
        ' translated names must be padded to keep that alignment.
        strBau(118) = "BD=Material   Gehäuse            Stopfb.-Schraube   Stopfb.-Brille     Schaft"
        strBau(119) = "BE=Material   Body               Gland Stud         Gland flange       Shaft"
        ' Each 19-character component column splits into sub-fields of 9, 2 and 5 characters, each
        ' followed by one separator position.
        strBau(120) = ";2345678901234|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        ' Rows are keyed by size and a two-digit suffix. Within a size, only the body material
        ' changes with the suffix; the other three components carry the same values in every row.
        ' Each of the five sizes has the same ten suffixes, giving 5 × 10 = 50 rows.
        strBau(121) = "VA510--  10-13  1.7383   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(122) = "VA510--  10-15  1.4922   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(123) = "VA510--  10-17  1.4541   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(124) = "VA510--  10-18  1.4571   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(125) = "VA510--  10-19  1.6368   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(126) = "VA510--  10-30  1.4903   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(127) = "VA510--  10-31  1.4550   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(128) = "VA510--  10-32  1.4905   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(129) = "VA510--  10-34  1.4901   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(130) = "VA510--  10-35  1.4910   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        ' Before each size group from 15 onwards, the sub-field ruler is repeated. These lines
        ' start with ";" like every other ruler, and they separate the groups visually without
        ' adding data rows.
        strBau(131) = ";2345678901234|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        ' Every size uses the same ten suffixes in the same order: 13, 15, 17, 18, 19, 30, 31, 32,
        ' 34 and 35. Each suffix pairs with the same body material in all five sizes. For example,
        ' suffix 13 carries 1.7383 and suffix 35 carries 1.4910 whether the size is 10 or 50.
        strBau(132) = "VA510--  15-13  1.7383   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(133) = "VA510--  15-15  1.4922   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(134) = "VA510--  15-17  1.4541   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(135) = "VA510--  15-18  1.4571   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(136) = "VA510--  15-19  1.6368   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(137) = "VA510--  15-30  1.4903   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(138) = "VA510--  15-31  1.4550   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(139) = "VA510--  15-32  1.4905   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(140) = "VA510--  15-34  1.4901   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(141) = "VA510--  15-35  1.4910   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(142) = ";2345678901234|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        strBau(143) = "VA510--  25-13  1.7383   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(144) = "VA510--  25-15  1.4922   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(145) = "VA510--  25-17  1.4541   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(146) = "VA510--  25-18  1.4571   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(147) = "VA510--  25-19  1.6368   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(148) = "VA510--  25-30  1.4903   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(149) = "VA510--  25-31  1.4550   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(150) = "VA510--  25-32  1.4905   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(151) = "VA510--  25-34  1.4901   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(152) = "VA510--  25-35  1.4910   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(153) = ";2345678901234|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        strBau(154) = "VA510--  40-13  1.7383   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(155) = "VA510--  40-15  1.4922   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(156) = "VA510--  40-17  1.4541   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(157) = "VA510--  40-18  1.4571   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(158) = "VA510--  40-19  1.6368   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(159) = "VA510--  40-30  1.4903   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(160) = "VA510--  40-31  1.4550   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(161) = "VA510--  40-32  1.4905   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(162) = "VA510--  40-34  1.4901   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(163) = "VA510--  40-35  1.4910   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(164) = ";2345678901234|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|"
        strBau(165) = "VA510--  50-13  1.7383   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(166) = "VA510--  50-15  1.4922   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(167) = "VA510--  50-17  1.4541   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(168) = "VA510--  50-18  1.4571   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(169) = "VA510--  50-19  1.6368   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(170) = "VA510--  50-30  1.4903   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(171) = "VA510--  50-31  1.4550   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(172) = "VA510--  50-32  1.4905   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(173) = "VA510--  50-34  1.4901   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        strBau(174) = "VA510--  50-35  1.4910   0 ******  1.4923   0 SS80**  1.4313  30 **50**  1.4027   0 **60**           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******"
        ' strBau ends here at index 175. The write loop for strBau runs from 0 to 500, so it also
        ' passes over the unassigned slots 0 to 99 and 176 to 500.
        strBau(175) = "{EOB}"

        ' pSm-Verhältnis
        strPSM(100) = ";--------------------------------------------------------------------------------"
        ' PSM, DIN-PN, ANSCHLUSS and KONSTRUKTION each have their own array numbered from 100.
        ' Their index ranges may therefore overlap without conflict, and only the order of the
        ' write loops decides where each section lands in the file.
        strPSM(101) = "{PSM}"
        strPSM(102) = ";--------------------------------------------------------------------------------"
        ' ZUORDNUNG and BAUTEILE share strBau. Their index ranges must not overlap, or lines of
        ' the first block are overwritten.
        strPSM(103) = ";pSm-Verhältnis"
        strPSM(104) = "; - übernommen von VA500, außer"
        strPSM(105) = ";   - Knebelkerbstift entfällt"
        strPSM(106) = ";   - Stopfbuchsschraube mit Eta=1,00 anstatt 0,75"
        strPSM(107) = ";--------------------------------------------------------------------------------"
        strPSM(108) = ";2345678901234|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        ' One row per size, not per material. Sizes 10 and 15 share the same four values, as do 40
        ' and 50.
        strPSM(109) = "VA510--  10      5.78               5.72               2.81               4.77"
        strPSM(110) = "VA510--  15      5.78               5.72               2.81               4.77"
        ' Size 25 has its own second and fourth values, 2.93 and 3.67. The first value is 5.78 for
        ' all five sizes.
        strPSM(111) = "VA510--  25      5.78               2.93               2.77               3.67"
        strPSM(112) = "VA510--  40      5.78               2.37               2.82               3.44"
        strPSM(113) = "VA510--  50      5.78               2.37               2.82               3.44"
        strPSM(114) = "{EOB}"

        ' DIN-Druckstufe
        strDIN(100) = ";--------------------------------------------------------------------------------"
        strDIN(101) = "{DIN-PN}"
        strDIN(102) = ";--------------------------------------------------------------------------------"
        strDIN(103) = ";DIN-Druckstufe Armatur"
        strDIN(104) = ";--------------------------------------------------------------------------------"
        ' This ruler is the same as in BAUTEILE, yet each DIN-PN row holds only the 14-character
        ' key followed by a single value. That value ends within the first 19-character column.
        strDIN(105) = ";2345678901234|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        ' Every row in this section carries 0.
        strDIN(106) = "VA510--  10-13     0"
        strDIN(107) = "VA510--  10-15     0"
        strDIN(108) = "VA510--  10-17     0"
        strDIN(109) = "VA510--  10-18     0"
        strDIN(110) = "VA510--  10-19     0"
        strDIN(111) = "VA510--  10-30     0"
        strDIN(112) = "VA510--  10-31     0"
        strDIN(113) = "VA510--  10-32     0"
        strDIN(114) = "VA510--  10-34     0"
        strDIN(115) = "VA510--  10-35     0"
        ' The rulers between size groups follow the same layout as in BAUTEILE. The keys in each
        ' group repeat the same ten suffixes, so a suffix added in BAUTEILE needs a matching row
        ' here as well.
        strDIN(116) = ";2345678901234|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        strDIN(117) = "VA510--  15-13     0"
        strDIN(118) = "VA510--  15-15     0"
        strDIN(119) = "VA510--  15-17     0"
        strDIN(120) = "VA510--  15-18     0"
        strDIN(121) = "VA510--  15-19     0"
        strDIN(122) = "VA510--  15-30     0"
        strDIN(123) = "VA510--  15-31     0"
        strDIN(124) = "VA510--  15-32     0"
        strDIN(125) = "VA510--  15-34     0"
        strDIN(126) = "VA510--  15-35     0"
        strDIN(127) = ";2345678901234|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        strDIN(128) = "VA510--  25-13     0"
        strDIN(129) = "VA510--  25-15     0"
        strDIN(130) = "VA510--  25-17     0"
        strDIN(131) = "VA510--  25-18     0"
        strDIN(132) = "VA510--  25-19     0"
        strDIN(133) = "VA510--  25-30     0"
        strDIN(134) = "VA510--  25-31     0"
        strDIN(135) = "VA510--  25-32     0"
        strDIN(136) = "VA510--  25-34     0"
        strDIN(137) = "VA510--  25-35     0"
        strDIN(138) = ";2345678901234|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        strDIN(139) = "VA510--  40-13     0"
        strDIN(140) = "VA510--  40-15     0"
        strDIN(141) = "VA510--  40-17     0"
        strDIN(142) = "VA510--  40-18     0"
        strDIN(143) = "VA510--  40-19     0"
        strDIN(144) = "VA510--  40-30     0"
        strDIN(145) = "VA510--  40-31     0"
        strDIN(146) = "VA510--  40-32     0"
        strDIN(147) = "VA510--  40-34     0"
        strDIN(148) = "VA510--  40-35     0"
        strDIN(149) = ";2345678901234|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|234567890123456789|"
        strDIN(150) = "VA510--  50-13     0"
        strDIN(151) = "VA510--  50-15     0"
        strDIN(152) = "VA510--  50-17     0"
        strDIN(153) = "VA510--  50-18     0"
        strDIN(154) = "VA510--  50-19     0"
        strDIN(155) = "VA510--  50-30     0"
        strDIN(156) = "VA510--  50-31     0"
        strDIN(157) = "VA510--  50-32     0"
        strDIN(158) = "VA510--  50-34     0"
        strDIN(159) = "VA510--  50-35     0"
        strDIN(160) = "{EOB}"

        ' Anschlüsse
        strAnschluss(100) = ";--------------------------------------------------------------------------------"
        strAnschluss(101) = "{ANSCHLUSS}"
        strAnschluss(102) = ";--------------------------------------------------------------------------------"
        strAnschluss(103) = ";Mögliche Anschlüsse"
        strAnschluss(104) = ";--------------------------------------------------------------------------------"
        ' A lone ";" line shows up as a visible separator, while an unassigned slot would be
        ' skipped. One such line precedes every block, and the last block runs straight into {EOB}
        ' without a closing ";".
        strAnschluss(105) = ";"
        strAnschluss(106) = "[VA510-- ...-  10]"
        ' Each block starts with one SM line of three numbers, followed by the connection entries
        ' for that size.
        strAnschluss(107) = "SM=6.00 38.00 13.00"
        ' The same key appears on several lines in a block, one line per listed option.
        strAnschluss(108) = "FD=DN 10 PN100 DIN 2637"
        ' Two FD lines carry PN 100, one given with a DIN number and one in EN 1092-1 notation.
        ' The remaining four FD lines cover PN160, PN250, PN320 and PN400, one line each, giving
        ' six FD lines per block.
        strAnschluss(109) = "FD=EN 1092-1/11 xx/DN 10/PN 100"
        strAnschluss(110) = "FD=DN 10 PN160 DIN 2638"
        strAnschluss(111) = "FD=DN 10 PN250 DIN 2628"
        strAnschluss(112) = "FD=DN 10 PN320 DIN 2629"
        strAnschluss(113) = "FD=DN 10 PN400 DIN 2627"
        strAnschluss(114) = "UD=DN 10"
        ' The SD lines follow the same pressure series as the FD lines. R3 to R7 pair in order
        ' with PN100, PN160, PN250, PN320 and PN400. The single UD line just above carries only
        ' the nominal size.
        strAnschluss(115) = "SD=DN 10 R3(PN100) DIN 3239/2"
        strAnschluss(116) = "SD=DN 10 R4(PN160) DIN 3239/2"
        strAnschluss(117) = "SD=DN 10 R5(PN250) DIN 3239/2"
        strAnschluss(118) = "SD=DN 10 R6(PN320) DIN 3239/2"
        strAnschluss(119) = "SD=DN 10 R7(PN400) DIN 3239/2"
        strAnschluss(120) = "MD=DN 10 S4-6 DIN 3239/2"
        strAnschluss(121) = "MD=(SW) EN 12760 DN 10"
        strAnschluss(122) = ";"
        strAnschluss(123) = "[VA510-- ...-  15]"
        ' SM values change per size. Size 10 has 6.00 38.00 13.00 and size 15 has 13.01 38.00
        ' 20.50, so the second value is shared by these two sizes while the first and third
        ' differ. Sizes 40 and 50 likewise share a second value of 94.00.
        strAnschluss(124) = "SM=13.01 38.00 20.50"
        strAnschluss(125) = "FD=DN 15 PN100 DIN 2637"
        strAnschluss(126) = "FD=EN 1092-1/11 xx/DN 15/PN 100"
        strAnschluss(127) = "FD=DN 15 PN160 DIN 2638"
        strAnschluss(128) = "FD=DN 15 PN250 DIN 2628"
        strAnschluss(129) = "FD=DN 15 PN320 DIN 2629"
        strAnschluss(130) = "FD=DN 15 PN400 DIN 2627"
        strAnschluss(131) = "UD=DN 15"
        strAnschluss(132) = "SD=DN 15 R3(PN100) DIN 3239/2"
        strAnschluss(133) = "SD=DN 15 R4(PN160) DIN 3239/2"
        strAnschluss(134) = "SD=DN 15 R5(PN250) DIN 3239/2"
        strAnschluss(135) = "SD=DN 15 R6(PN320) DIN 3239/2"
        strAnschluss(136) = "SD=DN 15 R7(PN400) DIN 3239/2"
        strAnschluss(137) = "MD=DN 15 S4-6 DIN 3239/2"
        strAnschluss(138) = "MD=(SW) EN 12760 DN 15"
        strAnschluss(139) = ";"
        strAnschluss(140) = "[VA510-- ...-  25]"
        strAnschluss(141) = "SM=18.00 54.00 32.50"
        strAnschluss(142) = "FD=DN 25 PN100 DIN 2637"
        strAnschluss(143) = "FD=EN 1092-1/11 xx/DN 25/PN 100"
        strAnschluss(144) = "FD=DN 25 PN160 DIN 2638"
        strAnschluss(145) = "FD=DN 25 PN250 DIN 2628"
        strAnschluss(146) = "FD=DN 25 PN320 DIN 2629"
        strAnschluss(147) = "FD=DN 25 PN400 DIN 2627"
        strAnschluss(148) = "UD=DN 25"
        strAnschluss(149) = "SD=DN 25 R3(PN100) DIN 3239/2"
        strAnschluss(150) = "SD=DN 25 R4(PN160) DIN 3239/2"
        strAnschluss(151) = "SD=DN 25 R5(PN250) DIN 3239/2"
        strAnschluss(152) = "SD=DN 25 R6(PN320) DIN 3239/2"
        strAnschluss(153) = "SD=DN 25 R7(PN400) DIN 3239/2"
        ' For sizes 25 and 40 the MD entries list the next smaller nominal size as well as the
        ' valve's own size.
        strAnschluss(154) = "MD=DN 20 S4-6 DIN 3239/2"
        strAnschluss(155) = "MD=DN 25 S4-6 DIN 3239/2"
        strAnschluss(156) = "MD=(SW) EN 12760 DN 20"
        strAnschluss(157) = "MD=(SW) EN 12760 DN 25"
        strAnschluss(158) = ";"
        strAnschluss(159) = "[VA510-- ...-  40]"
        strAnschluss(160) = "SM=27.00 94.00 40.00"
        strAnschluss(161) = "FD=DN 40 PN100 DIN 2637"
        strAnschluss(162) = "FD=EN 1092-1/11 xx/DN 40/PN 100"
        strAnschluss(163) = "FD=DN 40 PN160 DIN 2638"
        strAnschluss(164) = "FD=DN 40 PN250 DIN 2628"
        strAnschluss(165) = "FD=DN 40 PN320 DIN 2629"
        strAnschluss(166) = "FD=DN 40 PN400 DIN 2627"
        strAnschluss(167) = "UD=DN 40"
        strAnschluss(168) = "SD=DN 40 R3(PN100) DIN 3239/2"
        strAnschluss(169) = "SD=DN 40 R4(PN160) DIN 3239/2"
        strAnschluss(170) = "SD=DN 40 R5(PN250) DIN 3239/2"
        strAnschluss(171) = "SD=DN 40 R6(PN320) DIN 3239/2"
        strAnschluss(172) = "SD=DN 40 R7(PN400) DIN 3239/2"
        ' Size 40 pairs DN 32 with DN 40, in the same way that size 25 pairs DN 20 with DN 25.
        ' That gives these two blocks four MD lines each, while sizes 10, 15 and 50 have two.
        strAnschluss(173) = "MD=DN 32 S4-6 DIN 3239/2"
        strAnschluss(174) = "MD=DN 40 S4-6 DIN 3239/2"
        strAnschluss(175) = "MD=(SW) EN 12760 DN 32"
        strAnschluss(176) = "MD=(SW) EN 12760 DN 40"
        strAnschluss(177) = ";"
        strAnschluss(178) = "[VA510-- ...-  50]"
        strAnschluss(179) = "SM=40.01 94.00 94.00"
        strAnschluss(180) = "FD=DN 50 PN100 DIN 2637"
        strAnschluss(181) = "FD=EN 1092-1/11 xx/DN 50/PN 100"
        strAnschluss(182) = "FD=DN 50 PN160 DIN 2638"
        strAnschluss(183) = "FD=DN 50 PN250 DIN 2628"
        strAnschluss(184) = "FD=DN 50 PN320 DIN 2629"
        strAnschluss(185) = "FD=DN 50 PN400 DIN 2627"
        strAnschluss(186) = "UD=DN 50"
        strAnschluss(187) = "SD=DN 50 R3(PN100) DIN 3239/2"
        strAnschluss(188) = "SD=DN 50 R4(PN160) DIN 3239/2"
        strAnschluss(189) = "SD=DN 50 R5(PN250) DIN 3239/2"
        strAnschluss(190) = "SD=DN 50 R6(PN320) DIN 3239/2"
        strAnschluss(191) = "SD=DN 50 R7(PN400) DIN 3239/2"
        strAnschluss(192) = "MD=DN 50 S4-6 DIN 3239/2"
        strAnschluss(193) = "MD=(SW) EN 12760 DN 50"
        strAnschluss(194) = "{EOB}"

        ' Konstruktion
        strKonst(100) = ";--------------------------------------------------------------------------------"
        strKonst(101) = "{KONSTRUKTION}"
        strKonst(102) = ";--------------------------------------------------------------------------------"
        strKonst(103) = ";Konstruktionsdaten"
        strKonst(104) = ";--------------------------------------------------------------------------------"
        ' The header lines name the fields of each key in order. B1 lists seven names, from
        ' Gewinde to Hub, and every B1 data line holds a thread designation plus six numbers, one
        ' per name. B2 lists three names and each B2 line holds three values.
        strKonst(105) = ";K1:dLi,dSitz ZetaSitz     ts"
        strKonst(106) = ";B1: Gewinde      dpi       dpa       lp        dm     AHandrad     Hub"
        strKonst(107) = ";B2: WSTNRS       lKo       lKu"
        strKonst(108) = ";AA:Antriebsanschluß (-:Standard,+:Sonder) ISO 5210"
        strKonst(109) = ";A1:Antriebsanschluß (                   ) DIN 3358"
        ' This ruler marks 10-character columns that start at the fourth position, after a key and
        ' its "=". The earlier sections use 19-character rulers instead, so this spacing applies
        ' to this section only.
        strKonst(110) = ";  1234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890"
        strKonst(111) = ";"
        strKonst(112) = "[VA510-- ...-  10]"
        ' Sizes 10, 15 and 25 carry identical K1, B1 and B2 data; sizes 40 and 50 share a second
        ' set.
        strKonst(113) = "K1=  20.00      3E+33      15.00"
        strKonst(114) = "B1=  TR18x2      20.00     32.00     24.00     21.50    225.00     15.00"
        strKonst(115) = "B2=  1.4122     130.00    130.00"
        ' Each AA line ends in a code whose trailing sign follows the convention in the AA header,
        ' "-" for standard and "+" for special. "A1-" is the standard entry in every block, and
        ' "B1+" appears only for sizes 40 and 50.
        strKonst(116) = "AA=F10 B1                  A1-"
        ' Each A1 line closes with a single letter. Sizes 10 and 15 list only A, size 25 lists A
        ' and B, and sizes 40 and 50 list B and C.
        strKonst(117) = "A1=F10                     A"
        strKonst(118) = ";"
        strKonst(119) = "[VA510-- ...-  15]"
        strKonst(120) = "K1=  20.00      3E+33      15.00"
        strKonst(121) = "B1=  TR18x2      20.00     32.00     24.00     21.50    225.00     15.00"
        strKonst(122) = "B2=  1.4122     130.00    130.00"
        strKonst(123) = "AA=F10 B1                  A1-"
        strKonst(124) = "A1=F10                     A"
        strKonst(125) = ";"
        strKonst(126) = "[VA510-- ...-  25]"
        strKonst(127) = "K1=  20.00      3E+33      15.00"
        strKonst(128) = "B1=  TR18x2      20.00     32.00     24.00     21.50    225.00     15.00"
        strKonst(129) = "B2=  1.4122     130.00    130.00"
        strKonst(130) = "AA=F10 B1                  A1-"
        strKonst(131) = "A1=F10                     A"
        ' AA and A1 lines may repeat within a block. Size 25 lists two A1 entries, and sizes 40
        ' and 50 list two of each.
        strKonst(132) = "A1=F10                     B"
        strKonst(133) = ";"
        strKonst(134) = "[VA510-- ...-  40]"
        ' The middle K1 value, 3E+33, is identical in every block. The other two K1 values are
        ' 20.00 and 15.00 for the first three sizes, and 40.00 and 20.00 for the last two.
        strKonst(135) = "K1=  40.00      3E+33      20.00"
        strKonst(136) = "B1=  TR28x3      32.00     50.00     36.00     42.00    350.00     30.00"
        strKonst(137) = "B2=  1.4122     215.00    215.00"
        strKonst(138) = "AA=F10 B1                  A1-"
        strKonst(139) = "AA=F14 B1                  B1+"
        strKonst(140) = "A1=F10                     B"
        strKonst(141) = "A1=F10                     C"
        strKonst(142) = ";"
        strKonst(143) = "[VA510-- ...-  50]"
        strKonst(144) = "K1=  40.00      3E+33      20.00"
        strKonst(145) = "B1=  TR28x3      32.00     50.00     36.00     42.00    350.00     30.00"
        strKonst(146) = "B2=  1.4122     215.00    215.00"
        strKonst(147) = "AA=F10 B1                  A1-"
        strKonst(148) = "AA=F14 B1                  B1+"
        strKonst(149) = "A1=F10                     B"
        strKonst(150) = "A1=F10                     C"
        ' strKonst ends at index 151. Its write loop still runs up to 500 and skips the unassigned
        ' remainder.
        strKonst(151) = "{EOB}"


        ' FreeFile returns the next file number not currently open. It is taken directly before
        ' FileOpen, which then claims it.
        DateiNr = FreeFile()
        ' Output mode creates the file or truncates an existing one, so every run replaces the
        ' whole file. LockWrite keeps other processes from writing to it while it is open.
        FileOpen(DateiNr, VentilDatenbank, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
        ' Kopfzeilen
        PrintLine(DateiNr, ";--------------------------------------------------------------------------------")
        ' This text is fixed and not derived from the tables below; it only changes when edited by
        ' hand.
        PrintLine(DateiNr, ";Letzte Anpassung : 08.06.2016")
        ' Now() is formatted with the current culture, so this header line depends on the
        ' machine's regional settings. Trim$ drops leading and trailing spaces from the module
        ' version.
        PrintLine(DateiNr, ";Letzte Neuerstellung durch Modul " & Trim$(ModulVersionIntern) & " : " & Now())
        ' This ruler ends the four header lines. From here the sections follow in the order of the
        ' loops below: strBau, then strPSM, strDIN, strAnschluss and strKonst.
        PrintLine(DateiNr, ";--------------------------------------------------------------------------------")
        ' Zeilenweise Schreiben
        For IndexA = 0 To UBound(strBau, 1)
            ' Unassigned slots are skipped, so gaps in the index leave no blank lines. A visible
            ' separator has to be an explicit ";" line, as in the connection section.
            If strBau(IndexA) <> "" Then PrintLine(DateiNr, strBau(IndexA))
        Next IndexA
        ' This loop starts at 100 because every section in these arrays is numbered from 100. A
        ' line stored below 100 in strPSM, strDIN, strAnschluss or strKonst would never be
        ' written, whereas the strBau loop starts at 0.
        For IndexA = 100 To UBound(strPSM, 1)
            If strPSM(IndexA) <> "" Then PrintLine(DateiNr, strPSM(IndexA))
        Next IndexA
        ' DIN-PN is written right after PSM. The order of sections in the file comes from the
        ' order of these loops, not from the section names or array indices.
        For IndexA = 100 To UBound(strDIN, 1)
            If strDIN(IndexA) <> "" Then PrintLine(DateiNr, strDIN(IndexA))
        Next IndexA
        ' This loop writes ANSCHLUSS, including its lone ";" separator lines. Those lines are
        ' non-empty and are therefore printed.
        For IndexA = 100 To UBound(strAnschluss, 1)
            If strAnschluss(IndexA) <> "" Then PrintLine(DateiNr, strAnschluss(IndexA))
        Next IndexA
        ' KONSTRUKTION is written last, so on success its {EOB} at index 151 is the final line of
        ' the file.
        For IndexA = 100 To UBound(strKonst, 1)
            If strKonst(IndexA) <> "" Then PrintLine(DateiNr, strKonst(IndexA))
        Next IndexA

' This label is the target of the Resume in the error handler as well as the end of the normal
' path. Any code placed between the last loop and this label would run on success only.
OriVendat_Ende:
        ' Reached both on success and, through Resume, after an error, so the file number is
        ' released on either path.
        FileClose(DateiNr)
        ' From here on, a runtime error is no longer caught. It would propagate to the caller
        ' instead of being reported through VendatErrorA0301.
        On Error GoTo 0 ' Deaktivierung der Fehlerbehandlung
        ' Only strBau is erased; the other arrays are local and are released when the method
        ' returns.
        Erase strBau
        ' This ends the normal path before the handler label. Without it, control would fall into
        ' the handler, where Resume with no active error raises a runtime error of its own.
        Exit Sub

' Control reaches this label only through the On Error jump, because the normal path leaves
' through Exit Sub above. All table assignments run before FileOpen, so an error raised while
' filling them, such as an index above 500, arrives here before the file is touched.
ERR_OriVendat_A0301:
        ' Any runtime error after On Error lands here. The caller gets a non-zero number, but the
        ' file may already be truncated and hold only the lines written so far.
        VendatErrorA0301 = Err.Number
        ' Resume clears the error state and continues at the cleanup label, so the file is closed
        ' before the method returns.
        Resume OriVendat_Ende
    End Sub

End Class
