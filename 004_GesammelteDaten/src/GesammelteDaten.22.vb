' Rebuilds a valve-database text file for one pneumatic actuator series from data held entirely in
' code. The single method fills two local string arrays: a semicolon-separated actuator table and
' a pipe-separated table of accessory sets. It then opens the target path for output and writes
' three header lines, every line of the first array up to its end marker, and every line of the
' second up to its last set. Each actuator row names three set keys that also appear in the second
' table, which ties each type and stroke to its accessory variants. The caller learns of success
' or failure only through the ByRef error code, and the file is closed on both paths.
Partial Public Class GesammelteDaten

    '     ##########################################################################
    '     ##########################################################################
    '     ########   VENTILDATENBANK     VENTILDATENBANK     VENTILDATENBANK   #####
    '     ##########################################################################
    '     ##########################################################################




    Public Sub OriVendat_AntriebNIWATEC(ByVal VentilDatenbank As String, ByVal ModulVersionIntern As String, ByRef VendatErrorNIWATEC As Integer)

        ' Holds the actuator block line by line. With an upper bound of 500 it has 501 slots;
        ' indices 0 to 55 are filled and written, and the slots past EOB1 stay Nothing and are
        ' never printed.
        Dim a(500) As String
        ' Holds the accessory-set block. Indices 0 to 78 are filled and written, and the rest of
        ' its 501 slots are never printed.
        Dim b(500) As String
        ' File number used for every write and for the close. It is 0 until FreeFile assigns it
        ' further down.
        Dim FF As Integer

        ' Any runtime error from here on jumps to ErrorHandler, which records the error number and
        ' resumes at the close label. This includes an out-of-range index while filling the arrays
        ' or a failure to open the path.
        On Error GoTo ErrorHandler
        ' Reset first so the caller sees 0 after a clean run. The handler overwrites it with
        ' Err.Number on failure.
        VendatErrorNIWATEC = 0

        ' Lines starting with a semicolon form a comment banner ahead of the table. They are
        ' written verbatim like every other line.
        a(0 + 0) = ";------------------------------------------------------------------"
        a(0 + 1) = ";Baureihe NIWATEC"
        a(0 + 2) = ";"
        a(0 + 3) = ";"
        a(0 + 4) = ";"
        a(0 + 5) = ";------------------------------------------------------------------"
        a(0 + 6) = ";"
        a(0 + 7) = ";"
        a(0 + 8) = ";"
        a(0 + 9) = ";------------------------------------------------------------------"
        ' Marker line that opens the actuator table within this block. The block is closed by the
        ' EOB marker at index 55.
        a(0 + 10) = "**********STI-OH**********"
        a(0 + 11) = "STI ohne Handrad;;;;*)= 500 kPa=5 barg Druckluftversorgung;;;;;;;;;"
        a(0 + 12) = "Daten aus Katalog mit der Aufschrift PNEUMATIC ACTUATORS SC/V SERIES (pneumatic 9-04-2001 11:15 Pagina 1);;;;;;;;;;;;;"
        a(0 + 13) = "Daten der Spalten 1 bis 9 von Seite 6+7 des Katalogs;;;;;;;;;;;;;"
        a(0 + 14) = "Daten der Spalten 10 bis 11 sind Angaben von Max Beispiel;;;;;;;;;;;;;"
        a(0 + 15) = ";;;;;;;;;;;;;"
        a(0 + 16) = ";;;;;;;;;;;;;"
        a(0 + 17) = ";;;;;;;;;;;;;"
        ' Column captions: 14 semicolon-separated fields, the last labelled as end of columns.
        ' Every table row, including the blank separator rows, keeps 13 semicolons so its field
        ' positions line up with these captions.
        a(0 + 18) = "Kenner;SC/V actuator size/stroke;Max. Hub in mm;effektive Fläche in cm²;Kraft bei 5 bar g Luftdruck;minimal zulässiger Luftdruck in barg;Maximal zulässiger Luftdurck in barg;Kolben durchmesser in mm;Gewichtszuschlag für Handrad in kg;Bauhoehenzuschlag für Handrad in mm;Zubehörset schnell;Zubehörset mittel;Zubehörset langsam;Ende Der Spalten"
        ' Variable names for the same 14 columns, with the {EDS} tag in the end-of-columns
        ' position. Renaming or adding a column means changing the caption line and this line
        ' together.
        a(0 + 19) = "VARIABLEN00>>>;Typ;Hub;Flaeche;Kraft;DruckMin;DruckMax;Durchm;GewichtHR;HoeheHR;Zubehoer1;Zubehoer2;Zubehoer3;{EDS}"
        ' Second variable row, present with empty fields only.
        a(0 + 20) = "VARIABLEN01>>>;;;;;;;;;;;;;"

        ' One row per actuator type and stroke: key, type, stroke, area, force, min and max
        ' pressure, piston diameter, handwheel weight and height additions, then three set keys
        ' found in b. Force is five times area in every row, e.g. 177 × 5 = 885 here and 2104 × 5
        ' = 10520 at the end, matching the 5 bar caption. Decimal commas such as 3,5 stay inside
        ' one field because the separator is a semicolon. The trailing semicolon leaves the 14th
        ' field empty.
        a(0 + 21) = "NIWATEC;SC/V-150/40;15;177;885;3,5;10;150;15;160;Set01;Set02;Set03;"
        a(0 + 22) = "NIWATEC;SC/V-150/40;40;177;885;3,5;10;150;15;160;Set04;Set05;Set06;"
        ' Empty separator rows group the strokes of one type size. They carry 13 semicolons like
        ' the data rows.
        a(0 + 23) = ";;;;;;;;;;;;;"
        a(0 + 24) = "NIWATEC;SC/V-200/65;20;319;1595;3,5;10;200;15;160;Set07;Set08;Set09;"
        a(0 + 25) = "NIWATEC;SC/V-200/65;25;319;1595;3,5;10;200;15;160;Set10;Set11;Set12;"
        a(0 + 26) = "NIWATEC;SC/V-200/65;40;319;1595;3,5;10;200;15;160;Set13;Set14;Set15;"
        ' Same area and force as the rows above, but a different type, so the handwheel height
        ' addition changes from 160 to 190.
        a(0 + 27) = "NIWATEC;SC/V-200/100;80;319;1595;3,5;10;200;15;190;Set16;Set17;Set18;"
        a(0 + 28) = "NIWATEC;SC/V-200/150;120;319;1595;3,5;10;200;16;245;Set19;Set20;Set21;"
        a(0 + 29) = ";;;;;;;;;;;;;"
        a(0 + 30) = "NIWATEC;SC/V-250/80;40;497;2485;3,5;10;250;25;203;Set22;Set23;Set24;"
        a(0 + 31) = "NIWATEC;SC/V-250/100;80;497;2485;3,5;10;250;25;203;Set25;Set26;Set27;"
        a(0 + 32) = ";;;;;;;;;;;;;"
        a(0 + 33) = "NIWATEC;SC/V-330/100;30;845;4225;3,5;10;330;30;203;Set28;Set29;Set30;"
        a(0 + 34) = "NIWATEC;SC/V-330/100;80;845;4225;3,5;10;330;30;203;Set31;Set32;Set33;"
        a(0 + 35) = "NIWATEC;SC/V-330/100;100;845;4225;3,5;10;330;30;203;Set34;Set35;Set36;"
        a(0 + 36) = ";;;;;;;;;;;;;"
        a(0 + 37) = "NIWATEC;SC/V-390/100;30;1176;5880;3,5;10;390;50;270;Set37;Set38;Set39;"
        a(0 + 38) = "NIWATEC;SC/V-390/100;80;1176;5880;3,5;10;390;50;270;Set40;Set41;Set42;"
        a(0 + 39) = "NIWATEC;SC/V-390/100;100;1176;5880;3,5;10;390;50;270;Set43;Set44;Set45;"
        a(0 + 40) = ";;;;;;;;;;;;;"
        a(0 + 41) = "NIWATEC;SC/V-420/100;30;1366;6830;3,5;10;420;50;270;Set46;Set47;Set48;"
        a(0 + 42) = "NIWATEC;SC/V-420/100;80;1366;6830;3,5;10;420;50;270;Set49;Set50;Set51;"
        a(0 + 43) = "NIWATEC;SC/V-420/100;100;1366;6830;3,5;10;420;50;270;Set52;Set53;Set54;"
        a(0 + 44) = ";;;;;;;;;;;;;"
        a(0 + 45) = "NIWATEC;SC/V-520/100;30;2104;10520;3,5;10;520;50;270;Set55;Set56;Set57;"
        a(0 + 46) = "NIWATEC;SC/V-520/100;80;2104;10520;3,5;10;520;50;270;Set58;Set59;Set60;"
        a(0 + 47) = "NIWATEC;SC/V-520/100;100;2104;10520;3,5;10;520;50;270;Set61;Set62;Set63;"
        a(0 + 48) = ";;;;;;;;;;;;;"
        a(0 + 49) = "NIWATEC;SC/V-520/150;120;2104;10520;3,5;10;520;60;320;Set64;Set65;Set66;"
        a(0 + 50) = "NIWATEC;SC/V-520/150;150;2104;10520;3,5;10;520;60;320;Set67;Set68;Set69;"

        ' The {EDZ} tag closes the data rows; its text labels it as end of rows. New actuator rows
        ' belong above this line, and adding one shifts every index below it, including EOB1.
        a(0 + 51) = "{EDZ};Ende Der Zeilen;;;;;;;;;;;;"
        a(0 + 52) = ";;;;;;;;;;;;;"
        a(0 + 53) = ";;;;;;;;;;;;;"
        a(0 + 54) = ";;;;;;;;;;;;;"
        ' End-of-block marker. It is the last line written from a, because the first loop runs up
        ' to EOB1 inclusive.
        a(0 + 55) = "**********EOB**********"
        ' Index of the EOB line and the inclusive upper bound of the first write loop: 55 gives 56
        ' lines. If rows are added to or removed from a without updating this value, lines are
        ' dropped from the end or unfilled slots are reached.
        Dim EOB1 As Integer = 0 + 55

        ' Second block: accessory sets, pipe-separated. It is written directly after a's EOB
        ' marker and has no end marker of its own.
        b(0 + 0) = ";------------------------------------------------------------------"
        b(0 + 1) = ";STI-Zubehörsets inklusive Gewichten und Abmessungen "
        b(0 + 2) = ";"
        b(0 + 3) = ";"
        b(0 + 4) = ";"
        b(0 + 5) = ";------------------------------------------------------------------"
        b(0 + 6) = ";"
        b(0 + 7) = ";"
        ' Caption row for the set fields. It starts with a pipe, so its first field is empty, just
        ' as every data row starts with " | ". After that come 23 named fields, and each data row
        ' has 23 as well, so the set key sits under the VARIABLENSET00>>> caption and every later
        ' value under its own caption.
        b(0 + 8) = "|VARIABLENSET00>>>|Antrieb|Hub[mm]|Flaeche[mm2]|Stellzeit[s]|Schnellgang[s]|AirSet|Positioner|InputSignal|Booster|Airlock|TankvolumenDIN[l]|TankvolumenASME[G]|Gewicht[kg]|Bauhoehe[mm]|Endschalter|Hersteller|Anzahl|Contacts/Rating|SetPressure[barg]|Manometer|Standard|By-Pass"
        b(0 + 9) = ";------------------------------------------------------------------"

        '  NIWATEC STI KOLBEN Zeilen NIWATEC STI KOLBEN Zeilen NIWATEC STI KOLBEN Zeilen NIWATEC STI KOLBEN Zeilen NIWATEC STI KOLBEN Zeilen 
        '  NIWATEC STI KOLBEN Zeilen NIWATEC STI KOLBEN Zeilen NIWATEC STI KOLBEN Zeilen NIWATEC STI KOLBEN Zeilen NIWATEC STI KOLBEN Zeilen 
        '  NIWATEC STI KOLBEN Zeilen NIWATEC STI KOLBEN Zeilen NIWATEC STI KOLBEN Zeilen NIWATEC STI KOLBEN Zeilen NIWATEC STI KOLBEN Zeilen 
        '  NIWATEC STI KOLBEN Zeilen NIWATEC STI KOLBEN Zeilen NIWATEC STI KOLBEN Zeilen NIWATEC STI KOLBEN Zeilen NIWATEC STI KOLBEN Zeilen 
        '  NIWATEC STI KOLBEN Zeilen NIWATEC STI KOLBEN Zeilen NIWATEC STI KOLBEN Zeilen NIWATEC STI KOLBEN Zeilen NIWATEC STI KOLBEN Zeilen 
        b(0 + 10) = " | Set01 | SC/V150/40 | 15+3 | 177 | 3 | 1 - 2 sec. | STI 1/4'' | 1/4'' TZID-C with Hart protocol | 4-20 mA | no | AL/CC 1/4'' | 4,2 | 1 | 63 | 492 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        ' The middle set of every triple carries "ja" in the Standard field, while the other two
        ' leave it empty. The last field, By-Pass, is "nein" in all 69 sets.
        b(0 + 11) = " | Set02 | SC/V150/40 | 15+3 | 177 | 5 | 1 - 2 sec. | STI 1/4'' | 1/4'' TZID-C with Hart protocol | 4-20 mA | no | AL/CC 1/4'' | 4,2 | 1 | 63 | 492 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        b(0 + 12) = " | Set03 | SC/V150/40 | 15+3 | 177 | 10 | 1 - 2 sec. | STI 1/4'' | 1/4'' TZID-C with Hart protocol | 4-20 mA | no | AL/CC 1/4'' | 4,2 | 1 | 63 | 492 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 13) = " | Set04 | SC/V150/40 | 40+3 | 177 | 3 | 1 - 2 sec. | STI 1/4'' | STI Cv2 FT | 4-20 mA | no | AL/CC 1/4'' | 4,2 | 1 | 63 | 492 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 14) = " | Set05 | SC/V150/40 | 40+3 | 177 | 5 | 1 - 2 sec. | STI 1/4'' | 1/4'' TZID-C with Hart protocol | 4-20 mA | no | AL/CC 1/4'' | 4,2 | 1 | 63 | 492 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        b(0 + 15) = " | Set06 | SC/V150/40 | 40+3 | 177 | 10 | 1 - 2 sec. | STI 1/4'' | 1/4'' TZID-C with Hart protocol | 4-20 mA | no | AL/CC 1/4'' | 4,2 | 1 | 63 | 492 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 16) = " | Set07 | SC/V200/65 | 20+3 | 319 | 3 | 1 - 2 sec. | STI 1/4'' | STI Cv2 FT | 4-20 mA | no | AL/CC 1/4'' | 10 | 5 | 87 | 533 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 17) = " | Set08 | SC/V200/65 | 20+3 | 319 | 5 | 1 - 2 sec. | STI 1/4'' | 1/4'' TZID-C with Hart protocol | 4-20 mA | no | AL/CC 1/4'' | 10 | 5 | 87 | 533 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        b(0 + 18) = " | Set09 | SC/V200/65 | 20+3 | 319 | 10 | 1 - 2 sec. | STI 1/4'' | 1/4'' TZID-C with Hart protocol | 4-20 mA | no | AL/CC 1/4'' | 10 | 5 | 87 | 533 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 19) = " | Set10 | SC/V200/65 | 25+3 | 319 | 3 | 1 - 2 sec. | STI 1/4'' | STI Cv2 FT | 4-20 mA | no | AL/CC 1/4'' | 10 | 5 | 87 | 533 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 20) = " | Set11 | SC/V200/65 | 25+3 | 319 | 5 | 1 - 2 sec. | STI 1/4'' | 1/4'' TZID-C with Hart protocol | 4-20 mA | no | AL/CC 1/4'' | 10 | 5 | 87 | 533 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        b(0 + 21) = " | Set12 | SC/V200/65 | 25+3 | 319 | 10 | 1 - 2 sec. | STI 1/4'' | 1/4'' TZID-C with Hart protocol | 4-20 mA | no | AL/CC 1/4'' | 10 | 5 | 87 | 533 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 22) = " | Set13 | SC/V200/65 | 40+3 | 319 | 3 | 1 - 2 sec. | STI 1/4'' | STI Cv2 FT | 4-20 mA | no | AL/CC 1/4'' | 10 | 5 | 87 | 533 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 23) = " | Set14 | SC/V200/65 | 40+3 | 319 | 5 | 1 - 2 sec. | STI 1/4'' | STI Cv2 FT | 4-20 mA | no | AL/CC 1/4'' | 10 | 5 | 87 | 533 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        b(0 + 24) = " | Set15 | SC/V200/65 | 40+3 | 319 | 10 | 1 - 2 sec. | STI 1/4'' | 1/4'' TZID-C with Hart protocol | 4-20 mA | no | AL/CC 1/4'' | 10 | 5 | 87 | 533 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 25) = " | Set16 | SC/V200/100 | 80+3 | 319 | 3 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 10 | 5 | 92 | 579 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 26) = " | Set17 | SC/V200/100 | 80+3 | 319 | 5 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 10 | 5 | 92 | 579 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        b(0 + 27) = " | Set18 | SC/V200/100 | 80+3 | 319 | 10 | 1 - 2 sec. | STI 1/4'' | 1/4'' TZID-C with Hart protocol | 4-20 mA | no | AL/CA 1/2'' | 10 | 5 | 92 | 579 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        ' Stellzeit rises within each triple in the order of the quick, medium and slow set
        ' columns of a. Earlier triples use 3, 5 and 10; from here some use 3, 10 and 20.
        b(0 + 28) = " | Set19 | SC/V200/150 | 120+3 | 319 | 3 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 24 | 5 | 100 | 647 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 29) = " | Set20 | SC/V200/150 | 120+3 | 319 | 10 | 1 - 2 sec. | STI 1/4'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 24 | 5 | 100 | 647 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        b(0 + 30) = " | Set21 | SC/V200/150 | 120+3 | 319 | 20 | 1 - 2 sec. | STI 1/4'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 24 | 5 | 100 | 647 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 31) = " | Set22 | SC/V250/80 | 40+3 | 497 | 3 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 15 | 5 | 105 | 595 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 32) = " | Set23 | SC/V250/80 | 40+3 | 497 | 5 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 15 | 5 | 105 | 595 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        b(0 + 33) = " | Set24 | SC/V250/80 | 40+3 | 497 | 10 | 1 - 2 sec. | STI 1/4'' | 1/4'' TZID-C with Hart protocol | 4-20 mA | no | AL/CC 1/4'' | 15 | 5 | 105 | 595 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 34) = " | Set25 | SC/V250/100 | 80+3 | 497 | 3 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 24 | 5 | 105 | 618 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 35) = " | Set26 | SC/V250/100 | 80+3 | 497 | 10 | 1 - 2 sec. | STI 1/4'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 24 | 5 | 105 | 618 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        b(0 + 36) = " | Set27 | SC/V250/100 | 80+3 | 497 | 20 | 1 - 2 sec. | STI 1/4'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 24 | 5 | 105 | 618 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 37) = " | Set28 | SC/V330/100 | 30+3 | 845 | 3 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 15 | 5 | 145 | 607 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 38) = " | Set29 | SC/V330/100 | 30+3 | 845 | 5 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 15 | 5 | 145 | 607 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        b(0 + 39) = " | Set30 | SC/V330/100 | 30+3 | 845 | 10 | 1 - 2 sec. | STI 1/4'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 15 | 5 | 145 | 607 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 40) = " | Set31 | SC/V330/100 | 80+3 | 845 | 3 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 10 | 145 | 607 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 41) = " | Set32 | SC/V330/100 | 80+3 | 845 | 5 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 10 | 145 | 607 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        b(0 + 42) = " | Set33 | SC/V330/100 | 80+3 | 845 | 10 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 10 | 145 | 607 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 43) = " | Set34 | SC/V330/100 | 100+3 | 845 | 3 | 1 - 2 sec. | STI 1/2'' | FT+1 derivative  unit / side | 4-20 mA | no | AL/CA 1'' | 100 | 10 | 145 | 607 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 44) = " | Set35 | SC/V330/100 | 100+3 | 845 | 10 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 10 | 145 | 607 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        b(0 + 45) = " | Set36 | SC/V330/100 | 100+3 | 845 | 20 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 10 | 145 | 607 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 46) = " | Set37 | SC/V390/100 | 30+3 | 1176 | 3 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 15 | 5 | 195 | 608 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 47) = " | Set38 | SC/V390/100 | 30+3 | 1176 | 5 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 15 | 5 | 195 | 608 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        b(0 + 48) = " | Set39 | SC/V390/100 | 30+3 | 1176 | 10 | 1 - 2 sec. | STI 1/4'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1/2'' | 15 | 5 | 195 | 608 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 49) = " | Set40 | SC/V390/100 | 80+3 | 1176 | 3 | 1 - 2 sec. | STI 1/2'' | FT+1 derivative  unit / side | 4-20 mA | no | AL/CA 1'' | 100 | 15 | 195 | 608 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 50) = " | Set41 | SC/V390/100 | 80+3 | 1176 | 5 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 15 | 195 | 608 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        b(0 + 51) = " | Set42 | SC/V390/100 | 80+3 | 1176 | 10 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 15 | 195 | 608 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 52) = " | Set43 | SC/V390/100 | 100+3 | 1176 | 3 | 1 - 2 sec. | STI 1/2'' | FT+1 derivative  unit / side | 4-20 mA | no | AL/CA 1'' | 100 | 15 | 195 | 608 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 53) = " | Set44 | SC/V390/100 | 100+3 | 1176 | 10 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 15 | 195 | 608 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        b(0 + 54) = " | Set45 | SC/V390/100 | 100+3 | 1176 | 20 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 15 | 195 | 608 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 55) = " | Set46 | SC/V420/100 | 30+3 | 1366 | 3 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 24 | 5 | 230 | 603 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 56) = " | Set47 | SC/V420/100 | 30+3 | 1366 | 5 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 24 | 5 | 230 | 603 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        b(0 + 57) = " | Set48 | SC/V420/100 | 30+3 | 1366 | 10 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 24 | 5 | 230 | 603 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 58) = " | Set49 | SC/V420/100 | 80+3 | 1366 | 3 | 1 - 2 sec. | STI 1/2'' | FT+1 derivative  unit / side | 4-20 mA | no | AL/CA 1'' | 100 | 15 | 230 | 603 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 59) = " | Set50 | SC/V420/100 | 80+3 | 1366 | 5 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 15 | 230 | 603 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        b(0 + 60) = " | Set51 | SC/V420/100 | 80+3 | 1366 | 10 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 15 | 230 | 603 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 61) = " | Set52 | SC/V420/100 | 100+3 | 1366 | 3 | 1 - 2 sec. | STI 3/4'' | FT + 1'' Volume Booster BV booster per side | 4-20 mA | no | AL/CA 1'' 1/2 | 100 | 15 | 230 | 603 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 62) = " | Set53 | SC/V420/100 | 100+3 | 1366 | 10 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 15 | 230 | 603 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        b(0 + 63) = " | Set54 | SC/V420/100 | 100+3 | 1366 | 20 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 15 | 230 | 603 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 64) = " | Set55 | SC/V520/100 | 30+3 | 2104 | 3 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 10 | 280 | 606 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 65) = " | Set56 | SC/V520/100 | 30+3 | 2104 | 5 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 10 | 280 | 606 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        b(0 + 66) = " | Set57 | SC/V520/100 | 30+3 | 2104 | 10 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 10 | 280 | 606 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 67) = " | Set58 | SC/V520/100 | 80+3 | 2104 | 3 | 1 - 2 sec. | STI 3/4'' | FT + 1'' Volume Booster BV booster per side | 4-20 mA | no | AL/CA 1'' 1/2 | 100 | 20 | 280 | 606 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 68) = " | Set59 | SC/V520/100 | 80+3 | 2104 | 5 | 1 - 2 sec. | STI 1/2'' | FT+1 derivative  unit / side | 4-20 mA | no | AL/CA 1'' | 100 | 20 | 280 | 606 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        b(0 + 69) = " | Set60 | SC/V520/100 | 80+3 | 2104 | 10 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' | 100 | 20 | 280 | 606 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 70) = " | Set61 | SC/V520/100 | 100+3 | 2104 | 3 | 1 - 2 sec. | STI 3/4'' | FT + 1'' Volume Booster BV booster per side | 4-20 mA | no | AL/CA 1'' 1/2 | 100 | 30 | 280 | 606 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 71) = " | Set62 | SC/V520/100 | 100+3 | 2104 | 10 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' 1/2 | 100 | 30 | 280 | 606 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        b(0 + 72) = " | Set63 | SC/V520/100 | 100+3 | 2104 | 20 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' 1/2 | 100 | 30 | 280 | 606 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 73) = " | Set64 | SC/V520/150 | 120+3 | 2104 | 3 | 1 - 2 sec. | STI 3/4'' | FT + 1'' Volume Booster BV booster per side | 4-20 mA | no | AL/CA 1'' 1/2 | 150 | 30 | 300 | 656 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 74) = " | Set65 | SC/V520/150 | 120+3 | 2104 | 10 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' 1/2 | 150 | 30 | 300 | 656 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        b(0 + 75) = " | Set66 | SC/V520/150 | 120+3 | 2104 | 20 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' 1/2 | 150 | 30 | 300 | 656 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 76) = " | Set67 | SC/V520/150 | 150+3 | 2104 | 3 | 1 - 2 sec. | STI 3/4'' | FT + 1'' Volume Booster BV booster per side | 4-20 mA | no | AL/CA 1'' 1/2 | 200 | 60 | 300 | 656 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        b(0 + 77) = " | Set68 | SC/V520/150 | 150+3 | 2104 | 10 | 1 - 2 sec. | STI 1/2'' | FT+1 derivative  unit / side | 4-20 mA | no | AL/CA 1'' 1/2 | 200 | 60 | 300 | 656 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 | ja | nein"
        b(0 + 78) = " | Set69 | SC/V520/150 | 150+3 | 2104 | 20 | 1 - 2 sec. | STI 1/2'' | STI Cv2 FT | 4-20 mA | no | AL/CA 1'' 1/2 | 200 | 60 | 300 | 656 | Honeywell V5B010CD3D | STI Series 2130 | 2 | 250 Vac/ 16A | 10 | 3 |  | nein"
        ' Index of the last set line and the inclusive bound of the second loop: 78 gives 79
        ' lines, Set01 at index 10 through Set69 at 78. It must match the highest filled index of
        ' b.
        Dim EOB2 As Integer = 0 + 78

        ' FreeFile picks an unused file number. It is kept in FF, and every alias below copies it,
        ' so all writes and the close address this one file.
        FF = FreeFile()
        Dim LockX As Integer = FF
        ' OpenMode.Output creates the file or empties an existing one, so each call rewrites the
        ' whole database file instead of appending. OpenShare.LockWrite keeps other writers out
        ' while the file is open. A bad path or a locked file raises an error that goes to
        ' ErrorHandler.
        FileOpen(LockX, VentilDatenbank, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)

        ' Loop index shared by both write loops.
        Dim Kommentar As Integer
        ' #####################################################################################
        ' #####################################################################################
        ' #####################################################################################
        ' Dateikopf Neuerstellung
        ' #####################################################################################
        ' #####################################################################################
        ' #####################################################################################

        Dim LockP2clor1 As Integer = FF

        ' Three header lines come first: the make, then the module version and time of this
        ' rebuild, then a rule line.
        PrintLine(LockP2clor1, ";Fabrikat NIWATEC")

        Dim LockP2clor2 As Integer = FF

        ' Trim strips surrounding spaces from the passed version text. Now inserts the current
        ' local date and time, so the header differs on every run even when the tables are
        ' unchanged.
        PrintLine(LockP2clor2, ";Letzte Neuerstellung durch Modul " & Trim(ModulVersionIntern) & " : " & Now)

        Dim LockP2clor3 As Integer = FF

        PrintLine(LockP2clor3, ";----------------------------------------------------------------------------------------")


        ' #####################################################################################
        ' #####################################################################################
        ' #####################################################################################
        ' Oberer TEIL
        ' #####################################################################################
        ' #####################################################################################
        ' #####################################################################################
        For Kommentar = 0 To EOB1
            ' Each pass writes one element of a as one line. Running 0 to EOB1 inclusive puts 56
            ' lines after the three header lines.
            Dim LockP2clo As Integer = FF

            PrintLine(LockP2clo, a(Kommentar))
        Next

        ' #####################################################################################
        ' #####################################################################################
        ' #####################################################################################
        ' Unterer TEIL
        ' #####################################################################################
        ' #####################################################################################
        ' #####################################################################################
        For Kommentar = 0 To EOB2
            ' Same pattern for b: its 79 lines follow directly after a's EOB marker, so a
            ' successful run writes 3 + 56 + 79 = 138 lines.
            Dim LockP2clo As Integer = FF

            PrintLine(LockP2clo, b(Kommentar))
        Next


' Reached both by falling through after the last write and by Resume from the handler, so the file
' is closed on success and on failure.
ErrorHandloerNiwatec:
        ' FileClose takes a parameter array of file numbers; this array holds only the number
        ' opened above.
        Dim LockClo As Integer() = {FF}

        ' After an error partway through writing, the file keeps only the lines written before the
        ' error, because Output mode had already emptied it.
        FileClose(LockClo)
        ' Turns off the error trap so that any later failure in this method is not routed back
        ' into ErrorHandler.
        On Error GoTo 0

        ' Releases the actuator lines before leaving the method.
        Erase a

        ' Leaving here keeps the success path from running into the handler below.
        Exit Sub
ErrorHandler:

        ' Hands the runtime error number to the caller through the ByRef parameter. A nonzero
        ' value means the database file may be missing or incomplete.
        VendatErrorNIWATEC = Err.Number
        ' Resume clears the error state and continues at the close label, so this method reports
        ' failures only through the error code and does not raise an exception.
        Resume ErrorHandloerNiwatec

    End Sub

End Class
