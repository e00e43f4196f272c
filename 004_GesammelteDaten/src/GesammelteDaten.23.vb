' Builds a fixed valve-actuator data file for one manufacturer and writes it to the path the
' caller passes. Two hard-coded text tables are filled first. The first table lists actuator rows,
' separated by semicolons, between block markers. The second lists accessory sets, separated by
' pipes, and each actuator row names three of these sets. The method writes a three-line preamble,
' then both tables in array order. It reports failure only through its ByRef error number, and the
' file is closed on both the normal and the error path.
Partial Public Class GesammelteDaten

    ''' <summary>
    ''' VentilDatenbank is the full path of the output file, which is replaced each time this runs.
    ''' ModulVersionIntern is trimmed and placed only in the preamble. VendatErrorSTI returns 0 on
    ''' success; otherwise it returns the runtime error number of the first failure, and any output
    ''' written before that failure stays in the file.
    ''' </summary>
    Public Sub OriVendat_AntriebSTI(VentilDatenbank As String, _
                                    ModulVersionIntern As String, ByRef VendatErrorSTI As Integer)
        'Make ORIVENDAT.DAT-File for Hersteller STI
        Dim STI_OH(500) As String
        ' Holds the accessory-set table. Only indices 0 to 78 are filled and written; the
        ' remaining slots of the 501-element array stay unassigned.
        Dim BOHRER(500) As String
        Dim I As Integer
        Dim FreeFileNum As Integer
        ' Last index of STI_OH that is written. The write loop includes it, so it must equal the
        ' index of the final assigned line.
        Dim ZEILEN As Integer
        ' Last index of BOHRER that is written, with the same inclusive rule as ZEILEN.
        Dim FORT As Integer

        ' Any runtime error from here on, including a failed FileOpen or PrintLine, jumps to
        ' fehler. There the error number is stored and control resumes at the close step, so
        ' nothing is thrown to the caller.
        On Error GoTo fehler
        ' Cleared first so the caller can tell success (0) from failure, even if the variable held
        ' a leftover value from an earlier call.
        VendatErrorSTI = 0
        'Header
        STI_OH(0) = ";------------------------------------------------------------------"
        ' Indices 0 to 9 all begin with a semicolon and carry only descriptive text. The table
        ' proper starts at the marker line after them.
        STI_OH(1) = ";Baureihe STI, doppelwirkende Pneumatikantriebe Ohne Handrad "
        STI_OH(2) = ";Erzeugt mit Macro 'BABSY32_STI_OH' aus STI-Antriebe doppeltwirkend.XLS"
        STI_OH(3) = ";Letzte EXCEL-Neuerstellung : 25.07.2011 07:39:51"
        STI_OH(4) = ";       EXCEL-Version       : V1.00"
        STI_OH(5) = ";------------------------------------------------------------------"
        STI_OH(6) = ";"
        STI_OH(7) = ";"
        STI_OH(8) = ";"
        STI_OH(9) = ";------------------------------------------------------------------"
        ' Opening block marker. It pairs with the EOB marker at index 55, and everything between
        ' the two belongs to this actuator block.
        STI_OH(10) = "**********STI-OH**********"
        ' Descriptive rows use the same semicolon layout as the data. The trailing runs of
        ' semicolons pad these rows out to roughly the table width.
        STI_OH(11) = "STI ohne Handrad;;;;*)= 500 kPa=5 barg Druckluftversorgung;;;;;;;;;"
        STI_OH(12) = "Daten aus Katalog mit der Aufschrift PNEUMATIC ACTUATORS SC/V SERIES (pneumatic 9-04-2001 11:15 Pagina 1);;;;;;;;;;;;;"
        STI_OH(13) = "Daten der Spalten 1 bis 9 von Seite 6+7 des Katalogs;;;;;;;;;;;;;"
        STI_OH(14) = "Daten der Spalten 10 bis 11 sind Angaben von Max Mustermann;;;;;;;;;;;;;"
        STI_OH(15) = ";;;;;;;;;;;;;"
        STI_OH(16) = ";;;;;;;;;;;;;"
        STI_OH(17) = ";;;;;;;;;;;;;"

        ' Column caption row. It has 13 semicolons and 14 fields, the last being the
        ' end-of-columns caption, and every data row below keeps this same field count.
        STI_OH(18) = "Kenner;" + _
                     "SC/V actuator size/stroke;" + _
                     "Max. Hub in mm;" + _
                     "effektive Fläche in cm²;" + _
                     "Kraft bei 5 bar g Luftdruck;" + _
                     "minimal zulässiger Luftdruck in barg;" + _
                     "Maximal zulässiger Luftdurck in barg;" + _
                     "Kolben durchmesser in mm;" + _
                     "Gewichtszuschlag für Handrad in kg;" + _
                     "Bauhoehenzuschlag für Handrad in mm;" + _
                     "Zubehörset schnell;" + _
                     "Zubehörset mittel;" + _
                     "Zubehörset langsam;" + _
                     "Ende Der Spalten"

        ' Variable-name row after the VARIABLEN00>>> marker. Each name sits at the same position
        ' as the matching value in the data rows, for example Kraft is the fifth field, and the
        ' {EDS} tag occupies the fourteenth column.
        STI_OH(19) = "VARIABLEN00>>>;" + _
                     "Typ;" + _
                     "Hub;" + _
                     "Flaeche;" + _
                     "Kraft;" + _
                     "DruckMin;" + _
                     "DruckMax;" + _
                     "Durchm;" + _
                     "GewichtHR;" + _
                     "HoeheHR;" + _
                     "Zubehoer1;" + _
                     "Zubehoer2;" + _
                     "Zubehoer3;" + _
                     "{EDS}"

        ' Second marker row. It holds only the marker and 13 empty fields, which keeps the
        ' 14-column shape without naming anything.
        STI_OH(20) = "VARIABLEN01>>>;" + _
                     ";" + _
                     ";" + _
                     ";" + _
                     ";" + _
                     ";" + _
                     ";" + _
                     ";" + _
                     ";" + _
                     ";" + _
                     ";" + _
                     ";" + _
                     ";"
        ' 150/40
        STI_OH(21) = "STI;" + _
                     "SC/V-150/40;" + _
                     "15;" + _
                     "177;" + _
                     "885;" + _
                     "3,5;" + _
                     "10;" + _
                     "150;" + _
                     "15;" + _
                     "160;" + _
                     "Set01;" + _
                     "Set02;" + _
                     "Set03;"

        ' Data row layout is Kenner, type, stroke, area, force, min pressure, max pressure,
        ' diameter, handwheel weight and height, then three accessory-set names. Each field ends
        ' with a semicolon, so the 14th field is empty. Force is always the area times five here
        ' (177 × 5 = 885), matching the 5 barg note in the caption. Pressures use a decimal comma,
        ' as in 3,5.
        STI_OH(22) = "STI;" + _
                     "SC/V-150/40;" + _
                     "40;" + _
                     "177;" + _
                     "885;" + _
                     "3,5;" + _
                     "10;" + _
                     "150;" + _
                     "15;" + _
                     "160;" + _
                     "Set04;" + _
                     "Set05;" + _
                     "Set06;"

        ' Blank separator row between actuator sizes. Its 13 semicolons give 14 empty fields, the
        ' same count as a data row.
        STI_OH(23) = ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";"
        ' 200/65
        STI_OH(24) = "STI;" + _
                     "SC/V-200/65;" + _
                     "20;" + _
                     "319;" + _
                     "1595;" + _
                     "3,5;" + _
                     "10;" + _
                     "200;" + _
                     "15;" + _
                     "160;" + _
                     "Set07;" + _
                     "Set08;" + _
                     "Set09;"

        ' Rows of the same size differ only in stroke and set names. Here strokes 20, 25 and 40
        ' all keep area 319 and force 1595 (319 × 5).
        STI_OH(25) = "STI;" + _
                     "SC/V-200/65;" + _
                     "25;" + _
                     "319;" + _
                     "1595;" + _
                     "3,5;" + _
                     "10;" + _
                     "200;" + _
                     "15;" + _
                     "160;" + _
                     "Set10;" + _
                     "Set11;" + _
                     "Set12;"

        ' Each actuator row takes the next three consecutive set numbers. For example, the sixth
        ' data row gets Set16 to Set18, because (6 − 1) × 3 + 1 = 16.
        STI_OH(26) = "STI;" + _
                     "SC/V-200/65;" + _
                     "40;" + _
                     "319;" + _
                     "1595;" + _
                     "3,5;" + _
                     "10;" + _
                     "200;" + _
                     "15;" + _
                     "160;" + _
                     "Set13;" + _
                     "Set14;" + _
                     "Set15;"
        ' 200/100
        STI_OH(27) = "STI;" + _
                     "SC/V-200/100;" + _
                     "80;" + _
                     "319;" + _
                     "1595;" + _
                     "3,5;" + _
                     "10;" + _
                     "200;" + _
                     "15;" + _
                     "190;" + _
                     "Set16;" + _
                     "Set17;" + _
                     "Set18;"
        ' 200/150
        STI_OH(28) = "STI;" + _
                     "SC/V-200/150;" + _
                     "120;" + _
                     "319;" + _
                     "1595;" + _
                     "3,5;" + _
                     "10;" + _
                     "200;" + _
                     "16;" + _
                     "245;" + _
                     "Set19;" + _
                     "Set20;" + _
                     "Set21;"

        ' Separator before the next size group; it must stay 13 semicolons wide like the others.
        STI_OH(29) = ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";"

        ' 250/80
        STI_OH(30) = "STI;" + _
                     "SC/V-250/80;" + _
                     "40;" + _
                     "497;" + _
                     "2485;" + _
                     "3,5;" + _
                     "10;" + _
                     "250;" + _
                     "25;" + _
                     "203;" + _
                     "Set22;" + _
                     "Set23;" + _
                     "Set24;"
        ' 250/100
        STI_OH(31) = "STI;" + _
                     "SC/V-250/100;" + _
                     "80;" + _
                     "497;" + _
                     "2485;" + _
                     "3,5;" + _
                     "10;" + _
                     "250;" + _
                     "25;" + _
                     "203;" + _
                     "Set25;" + _
                     "Set26;" + _
                     "Set27;"

        STI_OH(32) = ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";"

        ' 330/100
        STI_OH(33) = "STI;" + _
                     "SC/V-330/100;" + _
                     "30;" + _
                     "845;" + _
                     "4225;" + _
                     "3,5;" + _
                     "10;" + _
                     "330;" + _
                     "30;" + _
                     "203;" + _
                     "Set28;" + _
                     "Set29;" + _
                     "Set30;"

        STI_OH(34) = "STI;" + _
                     "SC/V-330/100;" + _
                     "80;" + _
                     "845;" + _
                     "4225;" + _
                     "3,5;" + _
                     "10;" + _
                     "330;" + _
                     "30;" + _
                     "203;" + _
                     "Set31;" + _
                     "Set32;" + _
                     "Set33;"

        STI_OH(35) = "STI;" + _
                     "SC/V-330/100;" + _
                     "100;" + _
                     "845;" + _
                     "4225;" + _
                     "3,5;" + _
                     "10;" + _
                     "330;" + _
                     "30;" + _
                     "203;" + _
                     "Set34;" + _
                     "Set35;" + _
                     "Set36;"

        STI_OH(36) = ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";"
        ' 390/100
        STI_OH(37) = "STI;" + _
                     "SC/V-390/100;" + _
                     "30;" + _
                     "1176;" + _
                     "5880;" + _
                     "3,5;" + _
                     "10;" + _
                     "390;" + _
                     "50;" + _
                     "270;" + _
                     "Set37;" + _
                     "Set38;" + _
                     "Set39;"

        STI_OH(38) = "STI;" + _
                     "SC/V-390/100;" + _
                     "80;" + _
                     "1176;" + _
                     "5880;" + _
                     "3,5;" + _
                     "10;" + _
                     "390;" + _
                     "50;" + _
                     "270;" + _
                     "Set40;" + _
                     "Set41;" + _
                     "Set42;"

        STI_OH(39) = "STI;" + _
                     "SC/V-390/100;" + _
                     "100;" + _
                     "1176;" + _
                     "5880;" + _
                     "3,5;" + _
                     "10;" + _
                     "390;" + _
                     "50;" + _
                     "270;" + _
                     "Set43;" + _
                     "Set44;" + _
                     "Set45;"

        STI_OH(40) = ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";"
        ' 420/100
        STI_OH(41) = "STI;" + _
                    "SC/V-420/100;" + _
                    "30;" + _
                    "1366;" + _
                    "6830;" + _
                    "3,5;" + _
                    "10;" + _
                    "420;" + _
                    "50;" + _
                    "270;" + _
                    "Set46;" + _
                    "Set47;" + _
                    "Set48;"
        STI_OH(42) = "STI;" + _
                     "SC/V-420/100;" + _
                     "80;" + _
                     "1366;" + _
                     "6830;" + _
                     "3,5;" + _
                     "10;" + _
                     "420;" + _
                     "50;" + _
                     "270;" + _
                     "Set49;" + _
                     "Set50;" + _
                     "Set51;"

        ' The force rule again: 1366 × 5 = 6830. Handwheel weight 50 and height 270 are repeated
        ' on every row of this size.
        STI_OH(43) = "STI;" + _
                     "SC/V-420/100;" + _
                     "100;" + _
                     "1366;" + _
                     "6830;" + _
                     "3,5;" + _
                     "10;" + _
                     "420;" + _
                     "50;" + _
                     "270;" + _
                     "Set52;" + _
                     "Set53;" + _
                     "Set54;"

        STI_OH(44) = ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";"
        ' 520/100
        STI_OH(45) = "STI;" + _
                     "SC/V-520/100;" + _
                     "30;" + _
                     "2104;" + _
                     "10520;" + _
                     "3,5;" + _
                     "10;" + _
                     "520;" + _
                     "50;" + _
                     "270;" + _
                     "Set55;" + _
                     "Set56;" + _
                     "Set57;"
        ' The largest area gives the largest force: 2104 × 5 = 10520.
        STI_OH(46) = "STI;" + _
                     "SC/V-520/100;" + _
                     "80;" + _
                     "2104;" + _
                     "10520;" + _
                     "3,5;" + _
                     "10;" + _
                     "520;" + _
                     "50;" + _
                     "270;" + _
                     "Set58;" + _
                     "Set59;" + _
                     "Set60;"
        STI_OH(47) = "STI;" + _
                     "SC/V-520/100;" + _
                     "100;" + _
                     "2104;" + _
                     "10520;" + _
                     "3,5;" + _
                     "10;" + _
                     "520;" + _
                     "50;" + _
                     "270;" + _
                     "Set61;" + _
                     "Set62;" + _
                     "Set63;"

        STI_OH(48) = ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";" + ";"
        ' 520/150
        STI_OH(49) = "STI;" + _
                     "SC/V-520/150;" + _
                     "120;" + _
                     "2104;" + _
                     "10520;" + _
                     "3,5;" + _
                     "10;" + _
                     "520;" + _
                     "60;" + _
                     "320;" + _
                     "Set64;" + _
                     "Set65;" + _
                     "Set66;"

        ' Last data row, using Set67 to Set69. Twenty-three actuator rows times three sets gives
        ' 69 names, which matches the 69 set lines BOHRER holds at indices 10 to 78.
        STI_OH(50) = "STI;" + _
                     "SC/V-520/150;" + _
                     "150;" + _
                     "2104;" + _
                     "10520;" + _
                     "3,5;" + _
                     "10;" + _
                     "520;" + _
                     "60;" + _
                     "320;" + _
                     "Set67;" + _
                     "Set68;" + _
                     "Set69;"

        ' End-of-rows tag. The rows after it are only padding before the closing block marker.
        STI_OH(51) = "{EDZ};Ende Der Zeilen;;;;;;;;;;;;"

        ' The three padding rows keep the same 14-field width as the table.
        STI_OH(52) = ";;;;;;;;;;;;;"
        STI_OH(53) = ";;;;;;;;;;;;;"
        STI_OH(54) = ";;;;;;;;;;;;;"

        ' Closing block marker, paired with the opening marker at index 10.
        STI_OH(55) = "**********EOB**********"
        ' Set by hand to the last assigned index. A row appended beyond 55 is not written unless
        ' this value is raised. If it is set past the last assigned slot, unassigned elements are
        ' handed to PrintLine.
        ZEILEN = 55

        'Zubehörsets
        BOHRER(0) = ";------------------------------------------------------------------"
        ' Second block: descriptive lines that begin with a semicolon, then a pipe-delimited set
        ' table.
        BOHRER(1) = ";STI-Zubehörsets inklusive Gewichten und Abmessungen "
        BOHRER(2) = ";Diese Tabelle wurde mithilfe eines Makros im Excel-Sheet 'STI-Antriebe doppeltwirkend.XLS' erzeugt."
        BOHRER(3) = ";Dies geschah am: 25.07.2011 07:39:57"
        BOHRER(4) = ";EXCEL-Version  : 1.00"
        BOHRER(5) = ";------------------------------------------------------------------"
        BOHRER(6) = ";"
        BOHRER(7) = ";"
        ' Pipe header. Its first field is empty, the second is the VARIABLENSET00>>> marker, and
        ' 22 column names follow, from Antrieb to By-Pass.
        BOHRER(8) = "|VARIABLENSET00>>>|Antrieb|Hub[mm]|Flaeche[mm2]|Stellzeit[s]|Schnellgang[s]|AirSet|Positioner|InputSignal|Booster|Airlock|TankvolumenDIN[l]|TankvolumenASME[G]|Gewicht[kg]|Bauhoehe[mm]|Endschalter|Hersteller|Anzahl|Contacts/Rating|SetPressure[barg]|Manometer|Standard|By-Pass"
        BOHRER(9) = ";------------------------------------------------------------------"
        ' Set line layout: a leading space before the first pipe, so the set name falls in the
        ' marker's column. The 22 values then follow in header order, for example 4,2 in
        ' TankvolumenDIN with a decimal comma. Some fields, such as Standard here, are empty,
        ' shown as two pipes with only spaces between.
        BOHRER(10) = " | Set01 | SC/V150/40 | 15+3 | 177 | 3 | 1 - 2 sec. | STI 1/4'' | 1/4'' TZID-C with Hart protocol | 4-20 mA | no | AL/CC 1/4'' | 4,2 | 1 | 63 | 492 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        ' Within each triple of sets, only the middle one carries ja in the Standard column. The
        ' three sets differ mainly in Stellzeit, here 3, 5 and 10.
        BOHRER(11) = " | Set02 | SC/V150/40 | 15+3 | 177 | 5 | 1 - 2 sec. | STI 1/4'' | 1/4'' TZID-C with Hart protocol | 4-20 mA | no | AL/CC 1/4'' | 4,2 | 1 | 63 | 492 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        BOHRER(12) = " | Set03 | SC/V150/40 | 15+3 | 177 | 10 | 1 - 2 sec. | STI 1/4'' | 1/4'' TZID-C with Hart protocol | 4-20 mA | no | AL/CC 1/4'' | 4,2 | 1 | 63 | 492 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(13) = " | Set04 | SC/V150/40 | 40+3 | 177 | 3 | 1 - 2 sec. | STI 1/4'' | STI Cv2 FT | 4-20 mA | no | AL/CC 1/4'' | 4,2 | 1 | 63 | 492 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(14) = " | Set05 | SC/V150/40 | 40+3 | 177 | 5 | 1 - 2 sec. | STI 1/4'' | 1/4'' TZID-C with Hart protocol | 4-20 mA | no | AL/CC 1/4'' | 4,2 | 1 | 63 | 492 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        BOHRER(15) = " | Set06 | SC/V150/40 | 40+3 | 177 | 10 | 1 - 2 sec. | STI 1/4'' | 1/4'' TZID-C with Hart protocol | 4-20 mA | no | AL/CC 1/4'' | 4,2 | 1 | 63 | 492 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        ' The type text in this table is written without the hyphen used in the actuator table
        ' (SC/V200/65 against SC/V-200/65). Only the set name appears identically in both tables.
        BOHRER(16) = " | Set07 | SC/V200/65 | 20+3 | 319 | 3 | 1 - 2 sec. | STI 1/4'' | STI Cv2 FT | 4-20 mA | no | AL/CC 1/4'' | 10 | 5 | 87 | 533 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(17) = " | Set08 | SC/V200/65 | 20+3 | 319 | 5 | 1 - 2 sec. | STI 1/4'' | 1/4'' TZID-C with Hart protocol | 4-20 mA | no | AL/CC 1/4'' | 10 | 5 | 87 | 533 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        BOHRER(18) = " | Set09 | SC/V200/65 | 20+3 | 319 | 10 | 1 - 2 sec. | STI 1/4'' | 1/4'' TZID-C with Hart protocol | 4-20 mA | no | AL/CC 1/4'' | 10 | 5 | 87 | 533 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(19) = " | Set10 | SC/V200/65 | 25+3 | 319 | 3 | 1 - 2 sec. | STI 1/4'' | STI Cv2 FT | 4-20 mA | no | AL/CC 1/4'' | 10 | 5 | 87 | 533 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(20) = " | Set11 | SC/V200/65 | 25+3 | 319 | 5 | 1 - 2 sec. | STI 1/4'' | 1/4'' TZID-C with Hart protocol | 4-20 mA | no | AL/CC 1/4'' | 10 | 5 | 87 | 533 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        BOHRER(21) = " | Set12 | SC/V200/65 | 25+3 | 319 | 10 | 1 - 2 sec. | STI 1/4'' | 1/4'' TZID-C with Hart protocol | 4-20 mA | no | AL/CC 1/4'' | 10 | 5 | 87 | 533 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(22) = " | Set13 | SC/V200/65 | 40+3 | 319 | 3 | 1 - 2 sec. | STI 1/4'' | STI Cv2 FT | 4-20 mA | no | AL/CC 1/4'' | 10 | 5 | 87 | 533 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(23) = " | Set14 | SC/V200/65 | 40+3 | 319 | 5 | 1 - 2 sec. | STI 1/4'' | STI Cv2 FT | 4-20 mA | no | AL/CC 1/4'' | 10 | 5 | 87 | 533 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        BOHRER(24) = " | Set15 | SC/V200/65 | 40+3 | 319 | 10 | 1 - 2 sec. | STI 1/4'' | 1/4'' TZID-C with Hart protocol | 4-20 mA | no | AL/CC 1/4'' | 10 | 5 | 87 | 533 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(25) = " | Set16 | SC/V200/100 | 80+3 | 319 | 3 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 10 | 5 | 92 | 579 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(26) = " | Set17 | SC/V200/100 | 80+3 | 319 | 5 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 10 | 5 | 92 | 579 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        BOHRER(27) = " | Set18 | SC/V200/100 | 80+3 | 319 | 10 | 1 - 2 sec. | STI 1/4'' | 1/4'' TZID-C with Hart protocol | 4-20 mA | no | AL/CA 1/2'' | 10 | 5 | 92 | 579 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        ' From this size on, some triples use Stellzeit 3, 10 and 20 instead of 3, 5 and 10. The
        ' middle set is still the one marked ja.
        BOHRER(28) = " | Set19 | SC/V200/150 | 120+3 | 319 | 3 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 24 | 5 | 100 | 647 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(29) = " | Set20 | SC/V200/150 | 120+3 | 319 | 10 | 1 - 2 sec. | STI 1/4'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 24 | 5 | 100 | 647 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        BOHRER(30) = " | Set21 | SC/V200/150 | 120+3 | 319 | 20 | 1 - 2 sec. | STI 1/4'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 24 | 5 | 100 | 647 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(31) = " | Set22 | SC/V250/80 | 40+3 | 497 | 3 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 15 | 5 | 105 | 595 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(32) = " | Set23 | SC/V250/80 | 40+3 | 497 | 5 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 15 | 5 | 105 | 595 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        BOHRER(33) = " | Set24 | SC/V250/80 | 40+3 | 497 | 10 | 1 - 2 sec. | STI 1/4'' | 1/4'' TZID-C with Hart protocol | 4-20 mA | no | AL/CC 1/4'' | 15 | 5 | 105 | 595 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(34) = " | Set25 | SC/V250/100 | 80+3 | 497 | 3 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 24 | 5 | 105 | 618 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(35) = " | Set26 | SC/V250/100 | 80+3 | 497 | 10 | 1 - 2 sec. | STI 1/4'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 24 | 5 | 105 | 618 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        BOHRER(36) = " | Set27 | SC/V250/100 | 80+3 | 497 | 20 | 1 - 2 sec. | STI 1/4'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 24 | 5 | 105 | 618 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(37) = " | Set28 | SC/V330/100 | 30+3 | 845 | 3 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 15 | 5 | 145 | 607 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(38) = " | Set29 | SC/V330/100 | 30+3 | 845 | 5 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 15 | 5 | 145 | 607 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        BOHRER(39) = " | Set30 | SC/V330/100 | 30+3 | 845 | 10 | 1 - 2 sec. | STI 1/4'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 15 | 5 | 145 | 607 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(40) = " | Set31 | SC/V330/100 | 80+3 | 845 | 3 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 10 | 145 | 607 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(41) = " | Set32 | SC/V330/100 | 80+3 | 845 | 5 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 10 | 145 | 607 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        BOHRER(42) = " | Set33 | SC/V330/100 | 80+3 | 845 | 10 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 10 | 145 | 607 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(43) = " | Set34 | SC/V330/100 | 100+3 | 845 | 3 | 1 - 2 sec. | STI 1/2'' | FT+1 derivative  unit / side | 4-20 mA | no | AL/CA 1'' | 100 | 10 | 145 | 607 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(44) = " | Set35 | SC/V330/100 | 100+3 | 845 | 10 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 10 | 145 | 607 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        BOHRER(45) = " | Set36 | SC/V330/100 | 100+3 | 845 | 20 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 10 | 145 | 607 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(46) = " | Set37 | SC/V390/100 | 30+3 | 1176 | 3 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 15 | 5 | 195 | 608 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(47) = " | Set38 | SC/V390/100 | 30+3 | 1176 | 5 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 15 | 5 | 195 | 608 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        BOHRER(48) = " | Set39 | SC/V390/100 | 30+3 | 1176 | 10 | 1 - 2 sec. | STI 1/4'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 15 | 5 | 195 | 608 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(49) = " | Set40 | SC/V390/100 | 80+3 | 1176 | 3 | 1 - 2 sec. | STI 1/2'' | FT+1 derivative  unit / side | 4-20 mA | no | AL/CA 1'' | 100 | 15 | 195 | 608 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(50) = " | Set41 | SC/V390/100 | 80+3 | 1176 | 5 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 15 | 195 | 608 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        BOHRER(51) = " | Set42 | SC/V390/100 | 80+3 | 1176 | 10 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 15 | 195 | 608 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(52) = " | Set43 | SC/V390/100 | 100+3 | 1176 | 3 | 1 - 2 sec. | STI 1/2'' | FT+1 derivative  unit / side | 4-20 mA | no | AL/CA 1'' | 100 | 15 | 195 | 608 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(53) = " | Set44 | SC/V390/100 | 100+3 | 1176 | 10 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 15 | 195 | 608 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        BOHRER(54) = " | Set45 | SC/V390/100 | 100+3 | 1176 | 20 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 15 | 195 | 608 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(55) = " | Set46 | SC/V420/100 | 30+3 | 1366 | 3 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 24 | 5 | 230 | 603 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(56) = " | Set47 | SC/V420/100 | 30+3 | 1366 | 5 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 24 | 5 | 230 | 603 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        BOHRER(57) = " | Set48 | SC/V420/100 | 30+3 | 1366 | 10 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 24 | 5 | 230 | 603 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(58) = " | Set49 | SC/V420/100 | 80+3 | 1366 | 3 | 1 - 2 sec. | STI 1/2'' | FT+1 derivative  unit / side | 4-20 mA | no | AL/CA 1'' | 100 | 15 | 230 | 603 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(59) = " | Set50 | SC/V420/100 | 80+3 | 1366 | 5 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 15 | 230 | 603 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        BOHRER(60) = " | Set51 | SC/V420/100 | 80+3 | 1366 | 10 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 15 | 230 | 603 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        ' When Stellzeit is 3 on the larger strokes, the AirSet, Positioner and Airlock fields
        ' change to larger sizes. That makes the first set of such a triple differ in more fields
        ' than its neighbours.
        BOHRER(61) = " | Set52 | SC/V420/100 | 100+3 | 1366 | 3 | 1 - 2 sec. | STI 3/4'' | FT + 1'' Volume Booster BV booster per side | 4-20 mA | no | AL/CA 1'' 1/2 | 100 | 15 | 230 | 603 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(62) = " | Set53 | SC/V420/100 | 100+3 | 1366 | 10 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 15 | 230 | 603 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        BOHRER(63) = " | Set54 | SC/V420/100 | 100+3 | 1366 | 20 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 15 | 230 | 603 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(64) = " | Set55 | SC/V520/100 | 30+3 | 2104 | 3 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 10 | 280 | 606 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(65) = " | Set56 | SC/V520/100 | 30+3 | 2104 | 5 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 10 | 280 | 606 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        BOHRER(66) = " | Set57 | SC/V520/100 | 30+3 | 2104 | 10 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 10 | 280 | 606 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(67) = " | Set58 | SC/V520/100 | 80+3 | 2104 | 3 | 1 - 2 sec. | STI 3/4'' | FT + 1'' Volume Booster BV booster per side | 4-20 mA | no | AL/CA 1'' 1/2 | 100 | 20 | 280 | 606 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(68) = " | Set59 | SC/V520/100 | 80+3 | 2104 | 5 | 1 - 2 sec. | STI 1/2'' | FT+1 derivative  unit / side | 4-20 mA | no | AL/CA 1'' | 100 | 20 | 280 | 606 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        BOHRER(69) = " | Set60 | SC/V520/100 | 80+3 | 2104 | 10 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 20 | 280 | 606 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(70) = " | Set61 | SC/V520/100 | 100+3 | 2104 | 3 | 1 - 2 sec. | STI 3/4'' | FT + 1'' Volume Booster BV booster per side | 4-20 mA | no | AL/CA 1'' 1/2 | 100 | 30 | 280 | 606 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(71) = " | Set62 | SC/V520/100 | 100+3 | 2104 | 10 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' 1/2 | 100 | 30 | 280 | 606 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        BOHRER(72) = " | Set63 | SC/V520/100 | 100+3 | 2104 | 20 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' 1/2 | 100 | 30 | 280 | 606 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(73) = " | Set64 | SC/V520/150 | 120+3 | 2104 | 3 | 1 - 2 sec. | STI 3/4'' | FT + 1'' Volume Booster BV booster per side | 4-20 mA | no | AL/CA 1'' 1/2 | 150 | 30 | 300 | 656 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(74) = " | Set65 | SC/V520/150 | 120+3 | 2104 | 10 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' 1/2 | 150 | 30 | 300 | 656 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        BOHRER(75) = " | Set66 | SC/V520/150 | 120+3 | 2104 | 20 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' 1/2 | 150 | 30 | 300 | 656 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(76) = " | Set67 | SC/V520/150 | 150+3 | 2104 | 3 | 1 - 2 sec. | STI 3/4'' | FT + 1'' Volume Booster BV booster per side | 4-20 mA | no | AL/CA 1'' 1/2 | 200 | 60 | 300 | 656 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        BOHRER(77) = " | Set68 | SC/V520/150 | 150+3 | 2104 | 10 | 1 - 2 sec. | STI 1/2'' | FT+1 derivative  unit / side | 4-20 mA | no | AL/CA 1'' 1/2 | 200 | 60 | 300 | 656 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        BOHRER(78) = " | Set69 | SC/V520/150 | 150+3 | 2104 | 20 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' 1/2 | 200 | 60 | 300 | 656 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        ' Last set index: the 10 header and descriptive lines occupy 0 to 9, and 69 sets follow,
        ' so 9 + 69 = 78. Raise this value when sets are appended.
        FORT = 78

        ' FreeFile returns the next unused file number. That number is used for every later write
        ' and for the close.
        FreeFileNum = FreeFile()
        ' Output mode creates the file or truncates an existing one. LockWrite keeps other
        ' processes from writing to it while it is open. An invalid or locked path raises an error
        ' that lands in fehler.
        FileOpen(FreeFileNum, VentilDatenbank, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
        ' Three preamble lines come before both tables, so the first STI_OH line is the fourth
        ' line of the file.
        PrintLine(FreeFileNum, ";Fabrikat STI")
        ' Now is converted to text with the current culture, so the timestamp format depends on
        ' the machine's settings.
        PrintLine(FreeFileNum, ";Letzte Neuerstellung durch Modul " & Trim(ModulVersionIntern) & " : " & Now)
        PrintLine(FreeFileNum, ";----------------------------------------------------------------------------------------")
        ' Inclusive loop: with ZEILEN at 55 it writes 56 lines, from index 0 to 55, each followed
        ' by a line break.
        For I = 0 To ZEILEN
            PrintLine(FreeFileNum, STI_OH(I))
        Next
        ' Writes the set table right after the EOB line, 79 lines for FORT at 78, with no
        ' separator between the two tables.
        For I = 0 To FORT
            PrintLine(FreeFileNum, BOHRER(I))
        Next
' Reached both by normal fall-through and by Resume from fehler, so the close below runs on both
' paths.
Fehlerende:
        ' Closes the file number obtained from FreeFile, which flushes the written lines and
        ' releases the write lock.
        FileClose(FreeFileNum)
        ' Turns off the local handler before leaving, so an error after this point would go to the
        ' caller instead of looping back into fehler.
        On Error GoTo 0
        ' Releases the reference to the actuator table array before returning.
        STI_OH = Nothing
        Exit Sub
fehler:
        ' Err.Number is nonzero here, so the caller sees a nonzero result whenever any step above
        ' failed.
        VendatErrorSTI = Err.Number
        ' Resume clears the error state and continues at Fehlerende, so the file is closed and the
        ' method returns normally rather than raising the error.
        Resume Fehlerende
    End Sub

End Class
