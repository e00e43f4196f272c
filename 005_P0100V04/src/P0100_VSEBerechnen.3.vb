' Builds the module-level lookup tables: a grid of material designations in v_wcode, one-line
' material entries in v_mat and v_material, two data strings in v_material_faltenbalg, and a list
' of special options in v_sonderheitALLE and v_sonderheit. VSEMakeDatenbelegen runs from top to
' bottom. It first fills the tables that do not depend on language, then the rows chosen by
' sprache, where 1 picks the German texts and 2 the English ones. The option list is then filtered
' by its flag column into the compact array v_sonderheit. A last pass stores the texts of options
' 150.0 and 123.0 in their own variables. Every value goes to shared module state, so a second
' call with the same sprache rebuilds the same tables, but v_sonderheit slots beyond the filtered
' count keep whatever they held before.
Option Strict Off
Option Explicit On

Imports ADLabelEx
Imports System.Drawing.Printing

Partial Module P0100_VSEBerechnen


    ''' <summary>
    ''' sprache 1 copies the German material rows into v_material and keeps the German option texts.
    ''' sprache 2 copies the English material rows and also overwrites the option texts with their
    ''' English versions. Any other value leaves v_material as it was and keeps the German option
    ''' texts. The tables that do not depend on sprache are filled in every case.
    ''' </summary>
    Public Sub VSEMakeDatenbelegen(sprache As Integer)

        ' z walks the material and option arrays, z_letzter counts the kept options, and zm is
        ' used only by the placeholder loop. i and k hold the 1-based position of the first '|' in
        ' an option line.
        Dim z, z_letzter, zm, i, k As Integer
        ' Reused by both option loops: it holds the flag part of a line during filtering and the
        ' text part during the last pass.
        Dim v_sonderheit_puffer As String = ""

        ' Heading text kept beside the v_wcode grid; it is the same for every value of sprache.
        v_wcode_special = "Special requirements"
        v_wcode(12, 0) = "1.0619 (WCB)"
        v_wcode(12, 1) = ""
        v_wcode(12, 2) = ""
        v_wcode(12, 3) = "1.0460 (A105)"
        v_wcode(12, 4) = ""
        v_wcode(12, 5) = ""
        v_wcode(12, 6) = "1.0460 (A105) / 1.0619 (WCB)"
        v_wcode(12, 7) = "1.4980 (660A)"
        v_wcode(12, 8) = ""
        v_wcode(12, 9) = "1.8159 (6150)"

        ' Row 13 differs from row 12 only in columns 0 and 3; columns 6, 7 and 9 repeat the same
        ' designations.
        v_wcode(13, 0) = "1.7357 (WC6)"
        v_wcode(13, 1) = ""
        v_wcode(13, 2) = ""
        v_wcode(13, 3) = "1.7335 (F12)"
        v_wcode(13, 4) = ""
        v_wcode(13, 5) = ""
        v_wcode(13, 6) = "1.0460 (A105) / 1.0619 (WCB)"
        v_wcode(13, 7) = "1.4980 (660A)"
        v_wcode(13, 8) = ""
        v_wcode(13, 9) = "1.8159 (6150)"

        ' Rows 16 and 17 are the only rows that fill columns 1 and 5, and the only ones that leave
        ' column 3 empty.
        v_wcode(16, 0) = "1.4301 (304)"
        v_wcode(16, 1) = "1.4301 (304)"
        v_wcode(16, 2) = ""
        v_wcode(16, 3) = ""
        v_wcode(16, 4) = ""
        v_wcode(16, 5) = "1.4301 (304)"
        v_wcode(16, 6) = "1.4404 (CF8M)"
        v_wcode(16, 7) = "1.4541 (321)"
        v_wcode(16, 8) = ""
        v_wcode(16, 9) = "1.4310 (302)"

        ' Row 17 keeps columns 0, 7 and 9 of row 16 but uses other designations in columns 1, 5
        ' and 6.
        v_wcode(17, 0) = "1.4301 (304)"
        v_wcode(17, 1) = "1.0460 (A105)"
        v_wcode(17, 2) = ""
        v_wcode(17, 3) = ""
        v_wcode(17, 4) = ""
        v_wcode(17, 5) = "1.0460 (A105)"
        v_wcode(17, 6) = "1.0619 (WCB)"
        v_wcode(17, 7) = "1.4541 (321)"
        v_wcode(17, 8) = ""
        v_wcode(17, 9) = "1.4310 (302)"

        ' Row 22 equals row 12 except in column 7, where it holds 1.4122 (440A) instead of 1.4980
        ' (660A); rows 23 and 29 use 440A there as well.
        v_wcode(22, 0) = "1.0619 (WCB)"
        v_wcode(22, 1) = ""
        v_wcode(22, 2) = ""
        v_wcode(22, 3) = "1.0460 (A105)"
        v_wcode(22, 4) = ""
        v_wcode(22, 5) = ""
        v_wcode(22, 6) = "1.0460 (A105) / 1.0619 (WCB)"
        v_wcode(22, 7) = "1.4122 (440A)"
        v_wcode(22, 8) = ""
        v_wcode(22, 9) = "1.8159 (6150)"

        v_wcode(23, 0) = "1.7357 (WC6)"
        v_wcode(23, 1) = ""
        v_wcode(23, 2) = ""
        v_wcode(23, 3) = "1.7335 (F12)"
        v_wcode(23, 4) = ""
        v_wcode(23, 5) = ""
        v_wcode(23, 6) = "1.4021 (420A) / 1.4008 (CA15)"
        v_wcode(23, 7) = "1.4122 (440A)"
        v_wcode(23, 8) = ""
        v_wcode(23, 9) = "1.8159 (6150)"

        ' Rows 26 and 27 share columns 3, 7 and 9. Column 6 can hold two designations in one
        ' string, separated by ' / '.
        v_wcode(26, 0) = "1.4308 (CF8)"
        v_wcode(26, 1) = ""
        v_wcode(26, 2) = ""
        v_wcode(26, 3) = "1.4571 (316Ti)"
        v_wcode(26, 4) = ""
        v_wcode(26, 5) = ""
        v_wcode(26, 6) = "1.4541 (321) / 1.4552 (CF8C)"
        v_wcode(26, 7) = "1.4980 (660A)"
        v_wcode(26, 8) = ""
        v_wcode(26, 9) = "1.8159 (6150)"

        v_wcode(27, 0) = "1.0619 (WCB)"
        v_wcode(27, 1) = ""
        v_wcode(27, 2) = ""
        v_wcode(27, 3) = "1.4571 (316Ti)"
        v_wcode(27, 4) = ""
        v_wcode(27, 5) = ""
        v_wcode(27, 6) = "1.0460 (A105) / 1.0619 (WCB)"
        v_wcode(27, 7) = "1.4980 (660A)"
        v_wcode(27, 8) = ""
        v_wcode(27, 9) = "1.8159 (6150)"

        ' Row 29 holds the same ten values as row 22.
        v_wcode(29, 0) = "1.0619 (WCB)"
        v_wcode(29, 1) = ""
        v_wcode(29, 2) = ""
        v_wcode(29, 3) = "1.0460 (A105)"
        v_wcode(29, 4) = ""
        v_wcode(29, 5) = ""
        v_wcode(29, 6) = "1.0460 (A105) / 1.0619 (WCB)"
        v_wcode(29, 7) = "1.4122 (440A)"
        v_wcode(29, 8) = ""
        v_wcode(29, 9) = "1.8159 (6150)"

        ' From row 52 on, column 8 is filled as well, always with the same pair of designations,
        ' while rows 12 to 29 leave it empty. Apart from column 8, row 52 equals row 22.
        v_wcode(52, 0) = "1.0619 (WCB)"
        v_wcode(52, 1) = ""
        v_wcode(52, 2) = ""
        v_wcode(52, 3) = "1.0460 (A105)"
        v_wcode(52, 4) = ""
        v_wcode(52, 5) = ""
        v_wcode(52, 6) = "1.0460 (A105) / 1.0619 (WCB)"
        v_wcode(52, 7) = "1.4122 (440A)"
        v_wcode(52, 8) = "1.4541 (321) / 1.4571 (316Ti)"
        v_wcode(52, 9) = "1.8159 (6150)"

        v_wcode(53, 0) = "1.7357 (WC6)"
        v_wcode(53, 1) = ""
        v_wcode(53, 2) = ""
        v_wcode(53, 3) = "1.7335 (F12)"
        v_wcode(53, 4) = ""
        v_wcode(53, 5) = ""
        v_wcode(53, 6) = "1.0460 (A105) / 1.0619 (WCB)"
        v_wcode(53, 7) = "1.4122 (440A)"
        v_wcode(53, 8) = "1.4541 (321) / 1.4571 (316Ti)"
        v_wcode(53, 9) = "1.8159 (6150)"

        v_wcode(56, 0) = "1.4308 (CF8)"
        v_wcode(56, 1) = ""
        v_wcode(56, 2) = ""
        v_wcode(56, 3) = "1.4571 (316Ti)"
        v_wcode(56, 4) = ""
        v_wcode(56, 5) = ""
        v_wcode(56, 6) = "1.0460 (A105) / 1.0619 (WCB)"
        v_wcode(56, 7) = "1.4980 (660A)"
        v_wcode(56, 8) = "1.4541 (321) / 1.4571 (316Ti)"
        v_wcode(56, 9) = "1.8159 (6150)"

        v_wcode(57, 0) = "1.0619 (WCB)"
        v_wcode(57, 1) = ""
        v_wcode(57, 2) = ""
        v_wcode(57, 3) = "1.4571 (316Ti)"
        v_wcode(57, 4) = ""
        v_wcode(57, 5) = ""
        v_wcode(57, 6) = "1.0460 (A105) / 1.0619 (WCB)"
        v_wcode(57, 7) = "1.4980 (660A)"
        v_wcode(57, 8) = "1.4541 (321) / 1.4571 (316Ti)"
        v_wcode(57, 9) = "1.8159 (6150)"

        ' Row 59 holds the same ten values as row 52.
        v_wcode(59, 0) = "1.0619 (WCB)"
        v_wcode(59, 1) = ""
        v_wcode(59, 2) = ""
        v_wcode(59, 3) = "1.0460 (A105)"
        v_wcode(59, 4) = ""
        v_wcode(59, 5) = ""
        v_wcode(59, 6) = "1.0460 (A105) / 1.0619 (WCB)"
        v_wcode(59, 7) = "1.4122 (440A)"
        v_wcode(59, 8) = "1.4541 (321) / 1.4571 (316Ti)"
        v_wcode(59, 9) = "1.8159 (6150)"

        ' Rows 60 and 61 give column 0 as a bare number without a bracketed name.
        v_wcode(60, 0) = "1.4581"
        v_wcode(60, 1) = ""
        v_wcode(60, 2) = ""
        v_wcode(60, 3) = "1.4404 (316L)"
        v_wcode(60, 4) = ""
        v_wcode(60, 5) = ""
        v_wcode(60, 6) = "1.0460 (A105) / 1.0619 (WCB)"
        v_wcode(60, 7) = "1.4980 (660A)"
        v_wcode(60, 8) = "1.4541 (321) / 1.4571 (316Ti)"
        v_wcode(60, 9) = "1.8159 (6150)"

        v_wcode(61, 0) = "1.4581"
        v_wcode(61, 1) = ""
        v_wcode(61, 2) = ""
        v_wcode(61, 3) = "1.4571 (316Ti)"
        v_wcode(61, 4) = ""
        v_wcode(61, 5) = ""
        v_wcode(61, 6) = "1.0460 (A105) /  1.0619 (WCB)"
        v_wcode(61, 7) = "1.4980 (660A)"
        v_wcode(61, 8) = "1.4541 (321) / 1.4571 (316Ti)"
        v_wcode(61, 9) = "1.8159 (6150)"

        ' Fills both language rows of v_mat, for every column from 1 up to the upper bound of the
        ' second dimension, with a placeholder of spaces ending in six dashes. Columns above 16
        ' that get no text below therefore still hold a defined string. Index 0 is left out of
        ' this loop and set explicitly below.
        For zm = 1 To UBound(v_mat, 2) Step 1
            v_mat(1, zm) = "                                                            ------"
            v_mat(2, zm) = "                                                            ------"
        Next

        ' Every material line has the same layout: an optional two-digit number and a description
        ' padded with spaces, then '|' in one shared column, then six mask characters. Each mask
        ' position holds either its own digit from '012458', as row 0 shows with all six, or a
        ' dash. For example, row 1 ('12 ...') has '-1---8', so only the positions for 1 and 8 are
        ' set.
        v_mat(1, 0) = "   -- Keine Angabe --                                       |012458"
        v_mat(1, 1) = "12  -10 °C bis +400 (460) °C                                |-1---8"
        v_mat(1, 2) = "13 +400 °C bis +550 °C                                      |-1---8"
        ' Rows 3 and 4 (numbers 16 and 17) are the only numbered rows whose mask sets the 0
        ' position.
        v_mat(1, 3) = "16 -196 °C bis +200 °C                                      |0-----"
        v_mat(1, 4) = "17  -10 °C bis +200 °C                                      |0-----"
        ' Rows 5 to 9 set positions 2 and 4, and rows 10 to 16 set only position 5. Together with
        ' rows 1 to 4, every numbered row falls into exactly one of four mask groups.
        v_mat(1, 5) = "22  -10 °C bis +400 (460) °C                                |--24--"
        v_mat(1, 6) = "23 +400 °C bis +550 °C                                      |--24--"
        v_mat(1, 7) = "26 -195 °C bis +300 °C                                      |--24--"
        v_mat(1, 8) = "27  -60 °C bis +400 °C                                      |--24--"
        v_mat(1, 9) = "29  -10 °C bis +400 (460) °C                                |--24--"
        v_mat(1, 10) = "52  -10 °C bis +400 (460) °C                                |----5-"
        v_mat(1, 11) = "53 +400 °C bis +550 °C                                      |----5-"
        v_mat(1, 12) = "56 -195 °C bis +300 °C , {für Sauerstoff und Sauergas}      |----5-"
        v_mat(1, 13) = "57  -60 °C bis +400 °C                                      |----5-"
        v_mat(1, 14) = "59  -10 °C bis +400 (460) °C , {Buntmetallfrei}             |----5-"
        v_mat(1, 15) = "60  -60 °C bis +400 °C , {für Harnstoff}                    |----5-"
        v_mat(1, 16) = "61  -60 °C bis +400 °C                                      |----5-"
        ' The English rows repeat, index for index, the numbers and masks of the German rows, with
        ' the range given in °F instead of °C. Only the description differs between v_mat(1, z)
        ' and v_mat(2, z).
        v_mat(2, 0) = "   -- no item --                                            |012458"
        v_mat(2, 1) = "12   +14 °F to  +752 (860) °F                               |-1---8"
        v_mat(2, 2) = "13  +752 °F to +1022 °F                                     |-1---8"
        v_mat(2, 3) = "16 -321 °F to +392 °F                                       |0-----"
        v_mat(2, 4) = "17  +14 °F to +392 °F                                       |0-----"
        v_mat(2, 5) = "22   +14 °F to  +752 (860) °F                               |--24--"
        v_mat(2, 6) = "23  +752 °F to +1022 °F                                     |--24--"
        v_mat(2, 7) = "26  -320 °F to  +572 °F                                     |--24--"
        v_mat(2, 8) = "27   -76 °F to  +752 °F                                     |--24--"
        v_mat(2, 9) = "29   +14 °F to  +752 (860) °F                               |--24--"
        v_mat(2, 10) = "52   +14 °F to  +752 (860) °F                               |----5-"
        v_mat(2, 11) = "53  +752 °F to +1022 °F                                     |----5-"
        v_mat(2, 12) = "56  -320 °F to  +572 °F , {suitable for oxygen and sourgas} |----5-"
        v_mat(2, 13) = "57   -76 °F to  +752 °F                                     |----5-"
        v_mat(2, 14) = "59   +14 °F to  +752 (860) °F , {nonferrous free}           |----5-"
        v_mat(2, 15) = "60   -76 °F to  +752 °F , {suitable for urea}               |----5-"
        v_mat(2, 16) = "61   -76 °F to  +752 °F                                     |----5-"

        ' Copies one language row of v_mat into the one-dimensional v_material, index for index,
        ' including the placeholders above column 16. v_material must reach at least UBound(v_mat,
        ' 2), or the assignment throws IndexOutOfRangeException.
        For z = 0 To UBound(v_mat, 2) Step 1
            ' With sprache = 1, v_material(5) becomes the '22  -10 °C bis +400 (460) °C ...
            ' |--24--' line; with sprache = 2, the same index gets the matching °F line. Any other
            ' value writes nothing.
            If sprache = 1 Then
                v_material(z) = v_mat(1, z)
            ElseIf sprache = 2 Then
                v_material(z) = v_mat(2, z)
            End If
        Next

        ' A filled entry is a name, then '|', then two comma-separated lists joined by '~'; the
        ' second list starts 0, 20, 100. Both lists have 14 items here and pair up by position.
        ' For example, the seventh value 0.66 stands beside 300, and the ninth value 0.61 beside
        ' 400.
        v_material_faltenbalg(0) = "1.4541 | 0, 1.00, 0.86, 0.81, 0.76, 0.71, 0.66, 0.64, 0.61, 0.44, 0.43, 0.27, 0.20, 0.10~" &
                                   "0, 20, 100, 150, 200, 250, 300, 350, 400, 450, 500, 550, 600, 650"
        ' Entry 1 has 13 items in each list and ends at 600. Its value 1.00 sits at the third
        ' position, beside 100, whereas entry 0 has 1.00 beside 20.
        v_material_faltenbalg(1) = "2.4858 | 0, 1.17, 1.00, 0.93, 0.88, 0.86, 0.83, 0.81, 0.79, 0.70, 0.65, 0.60, 0.50~" &
                                   "0, 20, 100, 150, 200, 250, 300, 350, 400, 450, 500, 550, 600"
        ' Entries 2 to 10 carry the placeholder '-/-' in both the name part and the list part.
        ' They keep the '|' and '~' separators, so each string has the same three-part shape as
        ' the filled entries.
        v_material_faltenbalg(2) = "-/-|~-/-"
        v_material_faltenbalg(3) = "-/-|~-/-"
        v_material_faltenbalg(4) = "-/-|~-/-"
        v_material_faltenbalg(5) = "-/-|~-/-"
        v_material_faltenbalg(6) = "-/-|~-/-"
        v_material_faltenbalg(7) = "-/-|~-/-"
        v_material_faltenbalg(8) = "-/-|~-/-"
        v_material_faltenbalg(9) = "-/-|~-/-"
        v_material_faltenbalg(10) = "-/-|~-/-"


        ' Each option line holds a five-character, right-aligned code with one decimal, a
        ' description padded with spaces, and a seven-character flag field between two '|' signs.
        ' The first flag character is 'J' on every entry. The second is 'A' on entries 38 (123.0)
        ' and 54 (150.0) and a space on all others, and the filter below uses it. In flange groups
        ' the flag reads 'J DF** ' for the x.0 code, 'J DF*  ' for x.1 and 'J DF * ' for x.2.
        v_sonderheitALLE(0) = " 25.0 Buntmetallfrei                                                            |J      |"
        v_sonderheitALLE(1) = " 80.0 Einschweißenden                                                           |J      |"
        v_sonderheitALLE(2) = " 80.1 Eintritt mit Schweissende                                                 |J      |"
        v_sonderheitALLE(3) = " 80.2 Austritt mit Schweissende                                                 |J      |"
        v_sonderheitALLE(4) = " 81.0 Ein- und Austrittsflansch mit Nut nach DIN 2512                           |J DF** |"
        v_sonderheitALLE(5) = " 81.1 Eintritt-Flansch mit Nut nach DIN 2512                                    |J DF*  |"
        v_sonderheitALLE(6) = " 81.2 Austritt-Flansch mit Nut nach DIN 2512                                    |J DF * |"
        v_sonderheitALLE(7) = " 83.0 Flansche mit Rücksprung nach DIN 2513                                     |J DF** |"
        v_sonderheitALLE(8) = " 83.1 Eintritt-Flansch mit Rücksprung nach DIN 2513                             |J DF*  |"
        v_sonderheitALLE(9) = " 83.2 Austritt-Flansch mit Rücksprung nach DIN 2513                             |J DF * |"
        v_sonderheitALLE(10) = " 86.0 Ein- und Austrittsflansch nach Kundenvorgabe                              |J DF** |"
        v_sonderheitALLE(11) = " 86.1 Eintrittsflansch in Ausführung nach Kundenzeichnung                       |J DF*  |"
        v_sonderheitALLE(12) = " 86.2 Austrittsflansch in Ausführung nach Kundenzeichnung                       |J DF * |"
        v_sonderheitALLE(13) = " 87.0 Flansche mit Eindrehung f.Linsendichtung n.DIN 2696                       |J DF** |"
        v_sonderheitALLE(14) = " 87.1 Eintrittsflansch mit Eindrehung f.Linsendichtung n.DIN 2696               |J DF*  |"
        v_sonderheitALLE(15) = " 87.2 Austrittsflansch mit Eindrehung f.Linsendichtung n.DIN 2696               |J DF * |"
        v_sonderheitALLE(16) = " 88.0 Flansche mit Arbeitsleiste nach DIN 2526 Form D                           |J DF** |"
        v_sonderheitALLE(17) = " 88.1 Eintritt-Flansch mit Arbeitsleiste nach DIN 2526 Form D                   |J DF*  |"
        v_sonderheitALLE(18) = " 88.2 Austrittsflansch mit Arbeitsleiste nach DIN 2526 Form D                   |J DF * |"
        v_sonderheitALLE(19) = " 89.0 Flansche mit Arbeitsleiste nach DIN 2526 Form E                           |J DF** |"
        v_sonderheitALLE(20) = " 89.1 Eintritt-Flansch mit Arbeitsleiste nach DIN 2526 Form E                   |J DF*  |"
        v_sonderheitALLE(21) = " 89.2 Austritt-Flansch mit Arbeitsleiste nach DIN 2526 Form E                   |J DF * |"
        v_sonderheitALLE(22) = "100.0 Zusätzliche Kappe mit Blockiereinrichtung                                 |J      |"
        v_sonderheitALLE(23) = "101.0 Kappe ohne Verschlusschraube                                              |J      |"
        v_sonderheitALLE(24) = "102.0 Kappe ohne Entlastungsvorrichtung                                         |J      |"
        v_sonderheitALLE(25) = "103.0 Glatte Kappe ohne Anlüftehebel                                            |J      |"
        v_sonderheitALLE(26) = "104.0 Kappe mit Blockierschraube für Druckprüfung                               |J      |"
        v_sonderheitALLE(27) = "105.0 Anlüfthebel mit Ausgleichsgewicht                                         |J      |"
        v_sonderheitALLE(28) = "106.0 Verlängerter Anlüfthebel mit Ausgleichsgewicht                            |J      |"
        v_sonderheitALLE(29) = "107.0 Stellungsanzeige                                                          |J      |"
        v_sonderheitALLE(30) = "108.0 Heizmantel für Eintrittsstutzen , Schweißende                             |J      |"
        v_sonderheitALLE(31) = "108.1 Heizmantel für Eintrittsstutzen , Flansch                                 |J      |"
        v_sonderheitALLE(32) = "109.0 Heizmantel für Gehäuse , Schweißende                                      |J      |"
        v_sonderheitALLE(33) = "109.1 Heizmantel für Gehäuse , Flansch                                          |J      |"
        v_sonderheitALLE(34) = "110.0 Zwischenlaterne                                                           |J      |"
        v_sonderheitALLE(35) = "111.0 Zusatzbelastung durch Gleichstrom-Spreitzmagnet                           |J      |"
        v_sonderheitALLE(36) = "112.0 Elektrische Stellungsanzeige AUF                                          |J      |"
        v_sonderheitALLE(37) = "122.0 Kegel aus 1.4980 (660A) für Wasserdampf                                   |J      |"
        ' 'JA' in the flag field: this entry and entry 54 are the only two that the filter below
        ' leaves out of v_sonderheit.
        v_sonderheitALLE(38) = "123.0 Sitz für Flüssigkeit                                                      |JA     |"
        v_sonderheitALLE(39) = "124.0 Elastische Sitz Dichtung                                                  |J      |"
        v_sonderheitALLE(40) = "125.0 Drossel                                                                   |J      |"
        v_sonderheitALLE(41) = "126.0 Kegel aus Monel und Eintritt mit Monel ausgekleidet                       |J      |"
        ' Entries 42 to 45 and 47 to 50 carry '*' in the last flag position; all other entries
        ' have a space there.
        v_sonderheitALLE(42) = "128.0 Verstärker Austenit-Faltenbalg                                            |J     *|"
        v_sonderheitALLE(43) = "129.0 Faltenbalg aus Monel                                                      |J     *|"
        v_sonderheitALLE(44) = "131.0 Hastelloy-Faltenbalg                                                      |J     *|"
        v_sonderheitALLE(45) = "132.0 Sonder-Faltenbalg aus Hastelloy  HC 276 , DIN 2.4819                      |J     *|"
        v_sonderheitALLE(46) = "136.0 mit Vakuumschließfeder                                                    |J      |"
        v_sonderheitALLE(47) = "138.0 Faltenbalg aus V4                                                         |J     *|"
        v_sonderheitALLE(48) = "139.0 Verstärkter Balgeinsatz aus V4                                            |J     *|"
        v_sonderheitALLE(49) = "140.0 Faltenbalg aus Incoloy 825 / 1.4541                                       |J     *|"
        v_sonderheitALLE(50) = "141.0 Verstärkter Faltenbalg aus Incoloy 825/V2                                 |J     *|"
        v_sonderheitALLE(51) = "142.0 Schutzanstrich für Feder und Federinnenraum                               |J      |"
        v_sonderheitALLE(52) = "144.0 Ausgleichskolben                                                          |J      |"
        v_sonderheitALLE(53) = "148.0 Kegel mit O-Ringdichtung aus Viton                                        |J      |"
        v_sonderheitALLE(54) = "150.0 Hubblockierung                                                            |JA     |"
        v_sonderheitALLE(55) = "153.1 einwandiger Schwingungsdämpfer                                            |J      |"
        v_sonderheitALLE(56) = "160.0 Pneumatikantrieb                                                          |J      |"
        v_sonderheitALLE(57) = "171.0 mit Sicherung nach Stoomwezen Vorschriften                                |J      |"
        v_sonderheitALLE(58) = "171.2 mit ungeteilter Sperrhülse                                                |J      |"
        v_sonderheitALLE(59) = "174.0 Öl- und Fettfrei                                                          |J      |"
        v_sonderheitALLE(60) = "174.3 Reinigung nach Linde Vorschrift LS 141-74                                 |J      |"
        v_sonderheitALLE(61) = "175.0 Anschlußteile zum Aufbau eines Pneumatikkolbens                           |J      |"

        ' Entries 62 to 79 use three-digit codes. Entries 74 to 76 have ' F' where the other
        ' flange entries have 'DF'.
        v_sonderheitALLE(62) = "812.0 Ein- und Austrittsflansch mit breiter Nut                                 |J DF** |"
        v_sonderheitALLE(63) = "812.1 Eintrittsflansch mit breiter Nut                                          |J DF*  |"
        v_sonderheitALLE(64) = "812.2 Austrittsflansch mit breiter Nut                                          |J DF * |"
        v_sonderheitALLE(65) = "832.0 Flansche mit breitem Rücksprung                                           |J DF** |"
        v_sonderheitALLE(66) = "832.1 Eintrittsflansch mit breitem Rücksprung                                   |J DF*  |"
        v_sonderheitALLE(67) = "832.2 Austrittsflansch mit breitem Rücksprung                                   |J DF * |"
        v_sonderheitALLE(68) = "901.0 Ein- und Austrittsflansch mit Feder nach DIN 2512                         |J DF** |"
        v_sonderheitALLE(69) = "901.1 Eintrittsflansch mit Feder DIN 2512                                       |J DF*  |"
        v_sonderheitALLE(70) = "901.2 Austrittsflansch mit Feder DIN 2512                                       |J DF * |"
        v_sonderheitALLE(71) = "902.0 Ein- und Austrittsflansch mit Vorsprung nach DIN 2513                     |J DF** |"
        v_sonderheitALLE(72) = "902.1 Eintrittsflansch mit Vorsprung nach DIN 2513                              |J DF*  |"
        v_sonderheitALLE(73) = "902.2 Austrittsflansch mit Vorsprung nach DIN 2513                              |J DF * |"
        v_sonderheitALLE(74) = "907.0 Ein- und Austrittflansch mit Arbeitsleiste RA 3,2 - 6,3                   |J  F** |"
        v_sonderheitALLE(75) = "907.1 Eintrittsflansch smooth finish,AARH 125 - 250                             |J  F*  |"
        v_sonderheitALLE(76) = "907.2 Austrittsflansch smooth finish,AARH 125 - 250                             |J  F * |"
        v_sonderheitALLE(77) = "911.0 Flansche mit Arbeitsleiste Form C nach DIN 2526                           |J DF** |"
        v_sonderheitALLE(78) = "911.1 Eintrittsflansch mit Arbeitsleiste Form C nach DIN 2526                   |J DF*  |"
        v_sonderheitALLE(79) = "911.2 Austrittsflansch mit Arbeitsleiste Form C , DIN 2526                      |J DF * |"


        ' For sprache = 2, all 80 entries are written again, most with English text. Several stay
        ' German, for example 86.0, 101.0, 107.0, 132.0 and the 901.0 to 911.2 group. The flag
        ' fields equal the German ones index for index, so the filter below keeps the same indices
        ' in both languages.
        If sprache = 2 Then

            v_sonderheitALLE(0) = " 25.0 copper free materials                                                     |J      |"
            v_sonderheitALLE(1) = " 80.0 Welding ends                                                              |J      |"
            v_sonderheitALLE(2) = " 80.1 Inlet with welding end                                                    |J      |"
            v_sonderheitALLE(3) = " 80.2 Outlet with welding end                                                   |J      |"
            v_sonderheitALLE(4) = " 81.0 In- and outlet-flange with groove face (DIN 2512)                         |J DF** |"
            v_sonderheitALLE(5) = " 81.1 Inlet flange with groove face (DIN 2512)                                  |J DF*  |"
            v_sonderheitALLE(6) = " 81.2 outlet-flange with groove face (DIN 2512)                                 |J DF * |"
            v_sonderheitALLE(7) = " 83.0 Flanges with female face (DIN 2513)                                       |J DF** |"
            v_sonderheitALLE(8) = " 83.1 Inlet-flange with female face (DIN 2513)                                  |J DF*  |"
            v_sonderheitALLE(9) = " 83.2 Outlet-flange with female face (DIN 2513)                                 |J DF * |"
            v_sonderheitALLE(10) = " 86.0 Ein- und Austrittsflansch nach Kundenvorgabe                              |J DF** |"
            v_sonderheitALLE(11) = " 86.1 Inlet flange acc. to customer drawing                                     |J DF*  |"
            v_sonderheitALLE(12) = " 86.2 Outlet flange acc. to customer drawing                                    |J DF * |"
            v_sonderheitALLE(13) = " 87.0 Flanges with convex seal acc. DIN 2696                                    |J DF** |"
            v_sonderheitALLE(14) = " 87.1 Inlet flange with convex seal acc. DIN 2696                               |J DF*  |"
            v_sonderheitALLE(15) = " 87.2 Outlet flange with convex seal acc. DIN 2696                              |J DF * |"
            v_sonderheitALLE(16) = " 88.0 Flanges with raised face to DIN 2526 Form D                               |J DF** |"
            v_sonderheitALLE(17) = " 88.1 Inlet flange with facing acc. to DIN 2526 Form D                          |J DF*  |"
            v_sonderheitALLE(18) = " 88.2 Outlet flange with facing acc. to DIN 2526 Form D                         |J DF * |"
            v_sonderheitALLE(19) = " 89.0 Flanges with raised face form E (DIN 2526)                                |J DF** |"
            v_sonderheitALLE(20) = " 89.1 Inlet-flange with raised face form E (DIN 2526)                           |J DF*  |"
            v_sonderheitALLE(21) = " 89.2 Outlet-flange with raised face form E (DIN 2526)                          |J DF * |"
            v_sonderheitALLE(22) = "100.0 Additional cap with gag                                                   |J      |"
            v_sonderheitALLE(23) = "101.0 Kappe ohne Verschlusschraube                                              |J      |"
            v_sonderheitALLE(24) = "102.0 Cap without easing gear                                                   |J      |"
            v_sonderheitALLE(25) = "103.0 Cap without lifting lever                                                 |J      |"
            v_sonderheitALLE(26) = "104.0 Cap gagged for hydrostatic pressure testing                               |J      |"
            v_sonderheitALLE(27) = "105.0 Counterbalanced easing lever                                              |J      |"
            v_sonderheitALLE(28) = "106.0 Extended counterbalanced easing lever                                     |J      |"
            v_sonderheitALLE(29) = "107.0 Stellungsanzeige                                                          |J      |"
            v_sonderheitALLE(30) = "108.0 Steam jacket for inlet nozzle , weld end                                  |J      |"
            v_sonderheitALLE(31) = "108.1 Steam jacket for inlet nozzle , flange                                    |J      |"
            v_sonderheitALLE(32) = "109.0 Steam jacket for body , weld end                                          |J      |"
            v_sonderheitALLE(33) = "109.1 Stean jacket for body , flange                                            |J      |"
            v_sonderheitALLE(34) = "110.0 Cooling spacer                                                            |J      |"
            v_sonderheitALLE(35) = "111.0 Supplementary loading device by DC solenoid                               |J      |"
            v_sonderheitALLE(36) = "112.0 Electrical position indicator OPEN                                        |J      |"
            v_sonderheitALLE(37) = "122.0 Disc 1.4980 (660A) for steam                                              |J      |"
            v_sonderheitALLE(38) = "123.0 Seating for liquids                                                       |JA     |"
            v_sonderheitALLE(39) = "124.0 Elastic seat seals                                                        |J      |"
            v_sonderheitALLE(40) = "125.0 Throttle                                                                  |J      |"
            v_sonderheitALLE(41) = "126.0 Disc from Monel and inlet from Monel coated                               |J      |"
            v_sonderheitALLE(42) = "128.0 Reinforced austenite-balanced bellows                                     |J     *|"
            v_sonderheitALLE(43) = "129.0 Bellows from Monel                                                        |J     *|"
            v_sonderheitALLE(44) = "131.0 Balanced bellows from hastelloy                                           |J     *|"
            v_sonderheitALLE(45) = "132.0 Sonder-Faltenbalg aus Hastelloy  HC 276 , DIN 2.4819                      |J     *|"
            v_sonderheitALLE(46) = "136.0 With vacuum closing spring                                                |J      |"
            v_sonderheitALLE(47) = "138.0 Balanced bellows from V4                                                  |J     *|"
            v_sonderheitALLE(48) = "139.0 Reinforced V4 - balanced bellows                                          |J     *|"
            v_sonderheitALLE(49) = "140.0 Bellow made out Incoloy 825 / 1.4541                                      |J     *|"
            v_sonderheitALLE(50) = "141.0 Reinforced incoloy 825/V2 - balanced bellows                              |J     *|"
            v_sonderheitALLE(51) = "142.0 Protective coating for spring and spring chamber                          |J      |"
            v_sonderheitALLE(52) = "144.0 Compensating piston                                                       |J      |"
            v_sonderheitALLE(53) = "148.0 Kegel mit O-Ringdichtung aus Viton                                        |J      |"
            v_sonderheitALLE(54) = "150.0 Lift limitation                                                           |JA     |"
            v_sonderheitALLE(55) = "153.1 Einwandiger Schwingungsdämpfer                                            |J      |"
            v_sonderheitALLE(56) = "160.0 Pneumatic actuator                                                        |J      |"
            v_sonderheitALLE(57) = "171.0 Protection against adjustment - Stoomwezen design                         |J      |"
            v_sonderheitALLE(58) = "171.2 Mit ungeteilter Sperrhülse                                                |J      |"
            v_sonderheitALLE(59) = "174.0 Free of Oil and grease                                                    |J      |"
            v_sonderheitALLE(60) = "174.3 Cleanliness Class LS 141-74                                               |J      |"
            v_sonderheitALLE(61) = "175.0 Connection parts for the assembly of a pneumatic actuator                 |J      |"

            v_sonderheitALLE(62) = "812.0 Flanges with large groove                                                 |J DF** |"
            v_sonderheitALLE(63) = "812.1 Inlet flange with large groove                                            |J DF*  |"
            v_sonderheitALLE(64) = "812.2 Outlet flange with large groove                                           |J DF * |"
            v_sonderheitALLE(65) = "832.0 Flanges with large groove                                                 |J DF** |"
            v_sonderheitALLE(66) = "832.1 Inlet flange with large groove                                            |J DF*  |"
            v_sonderheitALLE(67) = "832.2 Outlet flange with large groove                                           |J DF * |"
            v_sonderheitALLE(68) = "901.0 Flansche mit Feder nach DIN 2512                                          |J DF** |"
            v_sonderheitALLE(69) = "901.1 Eintrittsflansch mit Feder DIN 2512                                       |J DF*  |"
            v_sonderheitALLE(70) = "901.2 Austrittsflansch mit Feder DIN 2512                                       |J DF * |"
            v_sonderheitALLE(71) = "902.0 Ein- und Austrittsflansch mit Vorsprung nach DIN 2513                     |J DF** |"
            v_sonderheitALLE(72) = "902.1 Eintrittsflansch mit Vorsprung nach DIN 2513                              |J DF*  |"
            v_sonderheitALLE(73) = "902.2 Austrittsflansch mit Vorsprung nach DIN 2513                              |J DF * |"
            v_sonderheitALLE(74) = "907.0 Flanges smooth finish RA 3,2 - 6,3                                        |J  F** |"
            v_sonderheitALLE(75) = "907.1 Inlet flange smooth finish,AARH 125 - 250                                 |J  F*  |"
            v_sonderheitALLE(76) = "907.2 Outlet flange smooth finish,AARH 125 - 250                                |J  F * |"
            v_sonderheitALLE(77) = "911.0 Flansche mit Arbeitsleiste Form C nach DIN 2526                           |J DF** |"
            v_sonderheitALLE(78) = "911.1 Eintrittsflansch mit Arbeitsleiste Form C nach DIN 2526                   |J DF*  |"
            v_sonderheitALLE(79) = "911.2 Austrittsflansch mit Arbeitsleiste Form C , DIN 2526                      |J DF * |"

        End If

        ' z_letzter is the index of the last filled slot of v_sonderheit; starting at -1 makes the
        ' first kept option land in slot 0.
        z_letzter = -1

        ' Appends to v_sonderheit only the entries whose flag field starts with 'J' followed by a
        ' space. With the 80 entries set above and no further non-blank entries, 38 and 54 are
        ' skipped and 78 lines fill slots 0 to 77. Later entries shift down, so entry 39 (124.0)
        ' lands in slot 38 and entry 55 (153.1) in slot 53. Slots after the last kept one are not
        ' written here.
        For z = 0 To UBound(v_sonderheitALLE) Step 1

            ' Blank or all-space entries are skipped without moving z_letzter; Trim also turns a
            ' Nothing entry into an empty string, so unset slots are skipped as well.
            If Trim(v_sonderheitALLE(z)) <> "" Then
                ' InStr is 1-based and finds the first '|', the one opening the flag field, since
                ' the descriptions contain none. A line with no '|' would give 0, and Mid throws
                ' for a start below 1.
                i = InStr(v_sonderheitALLE(z), "|")
                ' Keeps the line from the '|' to its end, for example '|J DF** |' for entry 4.
                ' Position 1 of the buffer is therefore '|', and the flag characters start at
                ' position 2.
                v_sonderheit_puffer = Mid(v_sonderheitALLE(z), i)
                If Mid(v_sonderheit_puffer, 2, 1) = "J" Then
                    ' Position 3 is the second flag character: a space passes and 'A' fails, so
                    ' the 'JA' entries never reach v_sonderheit.
                    If Mid(v_sonderheit_puffer, 3, 1) = " " Then
                        z_letzter = z_letzter + 1
                        ' Rebuilds the line as exactly 80 characters from the start of the entry,
                        ' padded with spaces when the entry is shorter, followed by the buffer
                        ' starting at '|'. An entry whose '|' is at position 81 comes out
                        ' unchanged. A longer description is cut at 80 characters, so its '|'
                        ' still lands at position 81.
                        v_sonderheit_puffer = Mid(v_sonderheitALLE(z) + Space(80), 1, 80) + v_sonderheit_puffer
                        ' z_letzter was raised just before, so kept entries fill consecutive slots
                        ' with no gaps.
                        v_sonderheit(z_letzter) = v_sonderheit_puffer
                    End If
                End If
            End If

        Next z

        ' Looks for the codes 150.0 and 123.0 and stores their text in v_sonderheit_150 and
        ' v_sonderheit_123. The text is read from v_sonderheitALLE at the same index z; only the
        ' cut position k comes from v_sonderheit(z).
        For z = 0 To UBound(v_sonderheit) Step 1
            ' Only indices where v_sonderheit holds a non-blank line are examined. The range read
            ' from v_sonderheitALLE therefore depends on how many options were kept: 78 with the
            ' entries above, which covers indices 38 and 54.
            If Trim(v_sonderheit(z)) <> "" Then
                ' For a line rebuilt above with its '|' at position 81, k is 81, so the first 80
                ' characters form the text part.
                k = InStr(v_sonderheit(z), "|")
                ' Takes the code and description of v_sonderheitALLE(z) without the flag field;
                ' the trailing padding is removed by Trim when the value is stored.
                v_sonderheit_puffer = Mid(v_sonderheitALLE(z), 1, k - 1)
                ' The first five characters are the right-aligned code, so '150.0' and '123.0'
                ' compare exactly; codes below 100 start with a space, as in ' 25.0'.
                If Mid(v_sonderheit_puffer, 1, 5) = "150.0" Then
                    ' At z = 54 the entry is the 150.0 line, so v_sonderheit_150 becomes '150.0
                    ' Hubblockierung' in German or '150.0 Lift limitation' with sprache = 2. If no
                    ' index matches, the variable keeps its previous value.
                    v_sonderheit_150 = Trim(v_sonderheit_puffer)
                ElseIf Mid(v_sonderheit_puffer, 1, 5) = "123.0" Then
                    ' At z = 38 the same steps give '123.0 Sitz für Flüssigkeit' or '123.0 Seating
                    ' for liquids'. These are the two 'JA' entries that v_sonderheit itself does
                    ' not contain.
                    v_sonderheit_123 = Trim(v_sonderheit_puffer)
                End If
            End If

        Next z

    End Sub

End Module
