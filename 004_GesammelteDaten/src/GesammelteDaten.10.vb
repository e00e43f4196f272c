' Writes a fixed catalogue of actuator data as a semicolon-delimited text file at a path the
' caller supplies. The one method first fills a local string array with 246 hard-coded lines.
' These are grouped into sections that each start with an asterisk-framed marker: a type table,
' then SN, SF and AN code lists, then a closing EOB marker. It then opens the file for output,
' which replaces any earlier content, writes three header lines carrying the trimmed module
' version and the current time, and copies array entries 0 through 245 one per line. An
' unstructured error handler records Err.Number in the ByRef error argument and routes to the
' shared cleanup that closes the file, so callers test that argument for zero.
Option Strict Off
Option Explicit On

Partial Public Class GesammelteDaten

    ''' <summary>
    ''' Regenerates the file named by VentilDatenbank from scratch on every call; nothing is read
    ''' from it first. ModulVersionIntern only ends up in the second header line, after Trim.
    ''' VendatErrorAntriebEMG is the sole result: 0 when every line was written and the file closed,
    ''' otherwise the Err.Number of the runtime error that stopped the run, in which case the file
    ''' may hold only part of the content.
    ''' </summary>
    Public Sub OriVendat_AntriebEMG(ByVal VentilDatenbank As String, ByVal ModulVersionIntern As String, ByRef VendatErrorAntriebEMG As Int32)
        ' Declared with upper bound 500, giving 501 slots, of which indices 0 to 245 are filled.
        ' The rest stay Nothing and are never read because the loop stops at EndIndex. New lines
        ' can be appended up to index 500 without resizing, but only if EndIndex is raised to
        ' match; an index past 500 raises a runtime error before the file is opened.
        Dim OriArray(500) As String
        ' Indexes the array only in the write loop; Int32 is ample because the bound is 500.
        Dim i As Int32
        ' Marks the last array slot to write and is the only link between how many lines were
        ' filled and how many are emitted.
        Dim EndIndex As Int32
        ' Carries the runtime file number from FreeFile through FileOpen, each PrintLine and
        ' FileClose; all of them must use the same value.
        Dim FreieDatei As Int32

        ' Installed before the array is filled so that failures anywhere below, from the open to
        ' the last write, are caught and turned into the error code instead of propagating to the
        ' caller.
        On Error GoTo MyErrorHandler
        ' Reset first so a caller that reuses a variable never sees an old code after a successful
        ' run; it stays 0 only if the handler never runs.
        VendatErrorAntriebEMG = 0

        ' Indices 0 to 9 form a banner of lines beginning with a semicolon, matching the style of
        ' the three header lines written before them; they are copied verbatim and carry no table
        ' data.
        OriArray(0) = ";------------------------------------------------------------------"
        OriArray(1) = ";Baureihe EMG, E-Antriebe"
        OriArray(2) = ";Erzeugt mit Macro 'BABSY32_ANTRIEB_EMG' aus AUMA.XLS"
        OriArray(3) = ";Letzte EXCEL-Neuerstellung : 16.10.2009 14:09:08"
        OriArray(4) = ";       EXCEL-Version       : V1.00"
        OriArray(5) = ";------------------------------------------------------------------"
        OriArray(6) = ";"
        OriArray(7) = ";"
        OriArray(8) = ";"
        OriArray(9) = ";------------------------------------------------------------------"
        ' A line framed by asterisks starts each section; this one opens the type table that runs
        ' up to index 149. The SN, SF and AN markers and the final EOB marker follow the same
        ' pattern, so a new section needs its own marker line in this form.
        OriArray(10) = "**********D30-D1000**********"
        ' Indices 11 to 13 hold title and spacing rows; their runs of semicolons keep each title
        ' at a fixed column position, e.g. the note about columns 60 to 90 sits far to the right
        ' of the type title.
        OriArray(11) = "EMG;;;Technische Werte für Stellantriebe DREHMO-Standard D30 - D1000;;;;;;;DREHMO-Stellantriebe D30 - D1000 mit Kompaktstecker;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;Spalte 60 bis 90 für Zubehör Reserviert;;;;;;;;;;;;;;;;;;;;"
        OriArray(12) = ";;;Technische Daten;;Letzte Überarbeitung 12.01.2007;;;;;Dimensionen;Letzte Überarbeitung 14.11.2006;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;"
        OriArray(13) = ";;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;"
        ' Index 14 numbers the columns 1 to 80, so each row below is a position-based record whose
        ' fields are identified by their place between semicolons, not by a name.
        OriArray(14) = "1;2;3;4;5;6;7;8;9;10;11;12;13;14;15;16;17;18;19;20;21;22;23;24;25;26;27;28;29;30;31;32;33;34;35;36;37;38;39;40;41;42;43;44;45;46;47;48;49;50;51;52;53;54;55;56;57;58;59;60;61;62;63;64;65;66;67;68;69;70;71;72;73;74;75;76;77;78;79;80"
        ' Indices 15 to 18 are a four-row column heading read top to bottom per column; column 4,
        ' for example, reads Drehmoment, Bereich, min, Nm, while column 5 has only max and Nm
        ' under that shared heading. Columns 22 to 25 carry Ausgabe over Dimensionen, Technische
        ' Daten, SN and Spannung/Frequenz, the last two naming code lists further down.
        OriArray(15) = "Typ;Dreh;Selbst;Drehmoment;;Kippmoment;Bau;max. zul.;max zul. Axialkraft;Gewicht;D1;H1;H2;H3;H4;L2;L3;L5;T2;T3;T4;Ausgabe;Ausgabe;Ausgabe;Ausgabe;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;"
        OriArray(16) = ";Zahl;hemmend;Bereich;;;größe;Spindeldurchm.;bei Form A;;Handrad;max;;bei Form;;;;Griff;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;"
        OriArray(17) = ";;;min;max;;ISO 5210;bei Form A;;;durchm.;;;B1;;;;Handrad;;;;Dimensionen;Technische Daten;SN;Spannung/Frequenz;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;"
        ' Holds the unit per column (1/min for column 2, Nm for 4 to 6, mm for 8, kN for 9, kg for
        ' 10, mm for 11 to 21). It ends with 21 numbers from 10 to 73 that also appear, in the
        ' same order, as SN-Nr. values in the SN section at indices 153 to 173.
        OriArray(18) = ">>>;1/min;;Nm;Nm;Nm;;mm;kN;kg;mm;mm;mm;mm;mm;mm;mm;mm;mm;mm;mm;;;Zubehör;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;10;11;13;15;16;17;18;19;20;21;22;24;35;38;42;60;61;62;71;72;73"
        ' Each data row follows the heading: type, speed, ja or nein, torque min and max,
        ' Kippmoment, size code, spindle diameter, axial force, weight, then dimensions, two text
        ' columns and trailing sub A or sub B markers. This group is D30 with size F07, one row
        ' per speed from 5 to 160.
        OriArray(19) = "D30;5;ja;10;30;136;F07;24;30;18;160;280;150;36;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(20) = "D30;10;ja;10;30;113;F07;24;30;18;160;280;150;36;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(21) = "D30;16;ja;10;30;71;F07;24;30;18;160;280;150;36;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(22) = "D30;25;ja;10;30;46;F07;24;30;18;160;280;150;36;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(23) = "D30;32;ja;10;30;111;F07;24;30;18;160;280;150;36;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(24) = "D30;40;ja;10;30;51;F07;24;30;18;160;280;150;36;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(25) = "D30;50;ja;10;30;73;F07;24;30;18;160;280;150;36;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(26) = "D30;80;ja;10;30;45;F07;24;30;18;160;280;150;36;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        ' From speed 120 on, column 3 reads nein in every type that has those speeds, while all
        ' lower speeds read ja; the other columns of the group stay the same.
        OriArray(27) = "D30;120;nein;10;30;42;F07;24;30;18;160;280;150;36;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(28) = "D30;160;nein;10;30;76;F07;24;30;18;160;280;150;36;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        ' A row of only semicolons separates groups; the same type repeats below with another size
        ' code.
        OriArray(29) = ";;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;"
        ' Compared with the F07 group above, only columns 7 to 9 change: F07, 24, 30 becomes F10,
        ' 28, 40. Torque, weight and dimensions are identical, so a correction to one group
        ' usually needs the same edit in its twin.
        OriArray(30) = "D30;5;ja;10;30;136;F10;28;40;18;160;280;150;36;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(31) = "D30;10;ja;10;30;113;F10;28;40;18;160;280;150;36;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(32) = "D30;16;ja;10;30;71;F10;28;40;18;160;280;150;36;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(33) = "D30;25;ja;10;30;46;F10;28;40;18;160;280;150;36;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(34) = "D30;32;ja;10;30;111;F10;28;40;18;160;280;150;36;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(35) = "D30;40;ja;10;30;51;F10;28;40;18;160;280;150;36;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(36) = "D30;50;ja;10;30;73;F10;28;40;18;160;280;150;36;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(37) = "D30;80;ja;10;30;45;F10;28;40;18;160;280;150;36;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(38) = "D30;120;nein;10;30;42;F10;28;40;18;160;280;150;36;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(39) = "D30;160;nein;10;30;76;F10;28;40;18;160;280;150;36;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(40) = ";;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;"
        ' D59 groups use torque range 20 to 60 and weight 20; column 5 holds 60 rather than the
        ' number in the type name, so the maximum torque cannot be derived from the name.
        OriArray(41) = "D59;5;ja;20;60;136;F07;24;30;20;160;280;150;46;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(42) = "D59;10;ja;20;60;113;F07;24;30;20;160;280;150;46;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(43) = "D59;16;ja;20;60;124;F07;24;30;20;160;280;150;46;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(44) = "D59;25;ja;20;60;81;F07;24;30;20;160;280;150;46;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(45) = "D59;32;ja;20;60;111;F07;24;30;20;160;280;150;46;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(46) = "D59;40;ja;20;60;110;F07;24;30;20;160;280;150;46;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        ' Kippmoment in column 6 varies per speed without a steady trend (176 at speed 50 against
        ' 110 at both 40 and 80), so these values are table data, not the result of a formula.
        OriArray(47) = "D59;50;ja;20;60;176;F07;24;30;20;160;280;150;46;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(48) = "D59;80;ja;20;60;110;F07;24;30;20;160;280;150;46;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(49) = "D59;120;nein;20;60;102;F07;24;30;20;160;280;150;46;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(50) = "D59;160;nein;20;60;76;F07;24;30;20;160;280;150;46;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(51) = ";;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;"
        ' F10 twin of the D59 group; again columns 8 and 9 change from 24 and 30 to 28 and 40.
        OriArray(52) = "D59;5;ja;20;60;136;F10;28;40;20;160;280;150;46;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(53) = "D59;10;ja;20;60;113;F10;28;40;20;160;280;150;46;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(54) = "D59;16;ja;20;60;124;F10;28;40;20;160;280;150;46;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(55) = "D59;25;ja;20;60;81;F10;28;40;20;160;280;150;46;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(56) = "D59;32;ja;20;60;111;F10;28;40;20;160;280;150;46;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(57) = "D59;40;ja;20;60;110;F10;28;40;20;160;280;150;46;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(58) = "D59;50;ja;20;60;176;F10;28;40;20;160;280;150;46;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(59) = "D59;80;ja;20;60;110;F10;28;40;20;160;280;150;46;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(60) = "D59;120;nein;20;60;102;F10;28;40;20;160;280;150;46;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(61) = "D59;160;nein;20;60;76;F10;28;40;20;160;280;150;46;49;201;453;80;179;97.5;305;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(62) = ";;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;"
        ' D60 shares torque range 20 to 60 with D59 but has its own dimensions and weight 24.
        OriArray(63) = "D60;5;ja;20;60;99;F07;32;60;24;160;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(64) = "D60;10;ja;20;60;120;F07;32;60;24;160;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(65) = "D60;16;ja;20;60;147;F07;32;60;24;160;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(66) = "D60;25;ja;20;60;86;F07;32;60;24;160;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(67) = "D60;32;ja;20;60;147;F07;32;60;24;160;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(68) = "D60;40;ja;20;60;102;F07;32;60;24;160;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(69) = "D60;50;ja;20;60;116;F07;32;60;24;160;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(70) = "D60;80;ja;20;60;155;F07;32;60;24;160;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(71) = "D60;120;nein;20;60;102;F07;32;60;24;160;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(72) = "D60;160;nein;20;60;85;F07;32;60;24;160;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(73) = ";;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;"
        ' Between the D60 F07 and F10 groups only column 7 and the spindle diameter in column 8
        ' change (32 to 40), while column 9 stays 60.
        OriArray(74) = "D60;5;ja;20;60;99;F10;40;60;24;160;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(75) = "D60;10;ja;20;60;120;F10;40;60;24;160;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(76) = "D60;16;ja;20;60;147;F10;40;60;24;160;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(77) = "D60;25;ja;20;60;86;F10;40;60;24;160;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(78) = "D60;32;ja;20;60;147;F10;40;60;24;160;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(79) = "D60;40;ja;20;60;102;F10;40;60;24;160;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(80) = "D60;50;ja;20;60;116;F10;40;60;24;160;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(81) = "D60;80;ja;20;60;155;F10;40;60;24;160;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(82) = "D60;120;nein;20;60;102;F10;40;60;24;160;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(83) = "D60;160;nein;20;60;85;F10;40;60;24;160;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(84) = ";;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;"
        ' The D120 block has a single size group, F10, unlike the two-group blocks above.
        OriArray(85) = "D120;5;ja;40;120;177;F10;40;60;28;250;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(86) = "D120;10;ja;40;120;240;F10;40;60;28;250;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(87) = "D120;16;ja;40;120;306;F10;40;60;28;250;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(88) = "D120;25;ja;40;120;159;F10;40;60;28;250;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(89) = "D120;32;ja;40;120;307;F10;40;60;28;250;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(90) = "D120;40;ja;40;120;176;F10;40;60;28;250;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(91) = "D120;50;ja;40;120;242;F10;40;60;28;250;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(92) = "D120;80;ja;40;120;275;F10;40;60;28;250;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(93) = "D120;120;nein;40;120;180;F10;40;60;28;250;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(94) = "D120;160;nein;40;120;150;F10;40;60;28;250;371;168;46;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(95) = ";;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;"
        ' D249 groups stop at speed 80 with eight rows, so group length is not constant across the
        ' table. Column 5 is again 250 rather than the number in the name.
        OriArray(96) = "D249;5;ja;80;250;380;F10;40;60;28;250;371;168;70;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(97) = "D249;10;ja;80;250;389;F10;40;60;28;250;371;168;70;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(98) = "D249;16;ja;80;250;412;F10;40;60;28;250;371;168;70;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(99) = "D249;25;ja;80;250;413;F10;40;60;28;250;371;168;70;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(100) = "D249;32;ja;80;250;363;F10;40;60;28;250;371;168;70;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(101) = "D249;40;ja;80;250;357;F10;40;60;28;250;371;168;70;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(102) = "D249;50;ja;80;250;413;F10;40;60;28;250;371;168;70;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(103) = "D249;80;ja;80;250;349;F10;40;60;28;250;371;168;70;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(104) = ";;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;"
        ' Second D249 group, F14, repeats the F10 group with only column 7 changed, since columns
        ' 8 and 9 are 40 and 60 in both.
        OriArray(105) = "D249;5;ja;80;250;380;F14;40;60;28;250;371;168;70;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(106) = "D249;10;ja;80;250;389;F14;40;60;28;250;371;168;70;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(107) = "D249;16;ja;80;250;412;F14;40;60;28;250;371;168;70;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(108) = "D249;25;ja;80;250;413;F14;40;60;28;250;371;168;70;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(109) = "D249;32;ja;80;250;363;F14;40;60;28;250;371;168;70;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(110) = "D249;40;ja;80;250;357;F14;40;60;28;250;371;168;70;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(111) = "D249;50;ja;80;250;413;F14;40;60;28;250;371;168;70;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(112) = "D249;80;ja;80;250;349;F14;40;60;28;250;371;168;70;54;244;506;80;205;107;334;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(113) = ";;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;"
        ' D250 has the same torque range as D249 (80 to 250) but larger dimensions, weight 64, and
        ' again ten speeds with nein from 120.
        OriArray(114) = "D250;5;ja;80;250;508;F14;52;120;64;250;656;217;66;69;262;547;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(115) = "D250;10;ja;80;250;448;F14;52;120;64;250;656;217;66;69;262;547;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(116) = "D250;16;ja;80;250;514;F14;52;120;64;250;656;217;66;69;262;547;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(117) = "D250;25;ja;80;250;333;F14;52;120;64;250;656;217;66;69;262;547;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(118) = "D250;32;ja;80;250;544;F14;52;120;64;250;656;217;66;69;262;547;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(119) = "D250;40;ja;80;250;466;F14;52;120;64;250;656;217;66;69;262;547;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(120) = "D250;50;ja;80;250;381;F14;52;120;64;250;656;217;66;69;262;547;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(121) = "D250;80;ja;80;250;356;F14;52;120;64;250;656;217;66;69;262;547;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(122) = "D250;120;nein;80;250;494;F14;52;120;64;250;656;217;66;69;262;547;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(123) = "D250;160;nein;80;250;370;F14;52;120;64;250;656;217;66;69;262;547;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(124) = ";;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;"
        ' D500 rows show the widest spread in column 6, from 665 at speed 16 to 1421 at speed 32.
        OriArray(125) = "D500;5;ja;150;500;793;F14;52;160;75;400;656;217;66;69;309;594;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(126) = "D500;10;ja;150;500;793;F14;52;160;75;400;656;217;66;69;309;594;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(127) = "D500;16;ja;150;500;665;F14;52;160;75;400;656;217;66;69;309;594;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(128) = "D500;25;ja;150;500;725;F14;52;160;75;400;656;217;66;69;309;594;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(129) = "D500;32;ja;150;500;1421;F14;52;160;75;400;656;217;66;69;309;594;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(130) = "D500;40;ja;150;500;1083;F14;52;160;75;400;656;217;66;69;309;594;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(131) = "D500;50;ja;150;500;941;F14;52;160;75;400;656;217;66;69;309;594;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(132) = "D500;80;ja;150;500;907;F14;52;160;75;400;656;217;66;69;309;594;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(133) = "D500;120;nein;150;500;1011;F14;52;160;75;400;656;217;66;69;309;594;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(134) = "D500;160;nein;150;500;759;F14;52;160;75;400;656;217;66;69;309;594;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(135) = ";;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;"
        ' D1000 with size F16 ends at speed 80 like D249; it is the last type and the only F16
        ' group, matching the F16 codes in the AN section.
        OriArray(136) = "D1000;5;ja;300;1000;1388;F16;65;190;85;500;656;217;81;69;309;594;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(137) = "D1000;10;ja;300;1000;1388;F16;65;190;85;500;656;217;81;69;309;594;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(138) = "D1000;16;ja;300;1000;1623;F16;65;190;85;500;656;217;81;69;309;594;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(139) = "D1000;25;ja;300;1000;1926;F16;65;190;85;500;656;217;81;69;309;594;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(140) = "D1000;32;ja;300;1000;1411;F16;65;190;85;500;656;217;81;69;309;594;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(141) = "D1000;40;ja;300;1000;1497;F16;65;190;85;500;656;217;81;69;309;594;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(142) = "D1000;50;ja;300;1000;1254;F16;65;190;85;500;656;217;81;69;309;594;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(143) = "D1000;80;ja;300;1000;1238;F16;65;190;85;500;656;217;81;69;309;594;102;214;135;378;Letzte Überarbeitung 14.11.2006;Letzte Überarbeitung 12.01.2007;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;sub B;sub B;;;;sub B;sub B;sub B;sub B;;;;;sub A;;;;"
        OriArray(144) = ";;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;"
        ' Indices 144 to 149 are empty semicolon rows padding the type table before the SN marker
        ' at 150; they are written like any other line.
        OriArray(145) = ";;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;"
        OriArray(146) = ";;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;"
        OriArray(147) = ";;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;"
        OriArray(148) = ";;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;"
        OriArray(149) = ";;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;"
        ' The SN section lists one entry per line as Kenner, SN-Nr., German text and English text,
        ' with indices 151 and 152 as its heading rows.
        OriArray(150) = "**********SN**********"
        OriArray(151) = ";Referenz;;"
        OriArray(152) = "Kenner;SN-Nr.;SN-Text , Deutsch;SN-Text , Englisch"
        ' Every entry here has Kenner ok, and the SN-Nr. values are the same 21 numbers that end
        ' heading row 18. Some texts are identical in both language columns and two entries carry
        ' ??? as text; all are written exactly as stored.
        OriArray(153) = "ok;10;Drehmo-Schalter als Tandemschalter;Torque switch (tandem)"
        OriArray(154) = "ok;11;???;???"
        OriArray(155) = "ok;13;2 Wegschalter über Zählwerk;2 Limit switch over counter"
        OriArray(156) = "ok;15;2 zus. Wegschalter über Nockenschaltwerk;2 zus. Wegschalter über Nockenschaltwerk"
        OriArray(157) = "ok;16;2 zus. Wegschalter über Nockenschaltwerk als Tandemschalter;2 zus. Wegschalter über Nockenschaltwerk als Tandemschalter"
        OriArray(158) = "ok;17;???;???"
        OriArray(159) = "ok;18;vergoldete Kontakte je Einfachschalter;vergoldete Kontakte je Einfachschalter"
        OriArray(160) = "ok;19;vergoldete Kontakte je Tandemschalter;vergoldete Kontakte je Tandemschalter"
        OriArray(161) = "ok;20;mechanische Stellungsanzeige;Mechanical position indicator"
        OriArray(162) = "ok;21;Einfach-Widerstandsferngeber 220 Ohm;Einfach-Widerstandsferngeber 220 Ohm"
        OriArray(163) = "ok;22;Doppel-Widerstandsferngeber 2 x 220 Ohm;Doppel-Widerstandsferngeber 2 x 220 Ohm"
        OriArray(164) = "ok;24;Elektronischer Stellungsgeber;Electronic position transducer"
        OriArray(165) = "ok;35;Goldauflage für Steuerstecker;Control plug with gold plating"
        OriArray(166) = "ok;38;Parksteckdose für Kompaktstecker;Parksteckdose für Kompaktstecker"
        OriArray(167) = "ok;42;Wahlschalter ORT-O-FERN abschließbar und Steuerschalter AUF-STOP-ZU;Wahlschalter ORT-O-FERN abschließbar und Steuerschalter AUF-STOP-ZU"
        OriArray(168) = "ok;60;Spindelschutzhaube ab H6 > 500 mm;Protection tube for rising valve stem, H6 > 500 mm"
        OriArray(169) = "ok;61;Untersetzungsgetriebe;Step-down gear"
        OriArray(170) = "ok;62;Heizung im Schalterraum 5/6 W, bei IP68 10W;Heater in control-switch-box 5/6 W, by IP68 10W"
        OriArray(171) = "ok;71;Korrosionsschutz K2 (empfohlen für Außenaufstellung);Rust protection K2 (empfohlen für Außenaufstellung)"
        OriArray(172) = "ok;72;Korrosionsschutz K3 für chemisch saure/alkalische Atmosphäre;Rust protection K3 für chemisch saure/alkalische Atmosphäre"
        OriArray(173) = "ok;73;Korrosionsschutz K4 für chemisch saure/alkalische Atmosphäre incl. Schutzart IP68;Rust protection K4 für chemisch saure/alkalische Atmosphäre incl. Schutzart IP68"
        ' Indices 174 to 176 are truly empty strings, written as blank lines with no semicolons,
        ' unlike the semicolon-only separator rows in the type table.
        OriArray(174) = ""
        OriArray(175) = ""
        OriArray(176) = ""
        ' The SUB A block runs to the END SUB line at index 184; its lines pair 61 marked false
        ' with 15, 16, 20, 21, 22 and 24, each also marked false. Its name matches the sub A
        ' marker in the trailing columns of the type rows.
        OriArray(177) = "SUB A;;;"
        OriArray(178) = "61;= false;15 = false;"
        OriArray(179) = "61;= false;16 = false;"
        OriArray(180) = "61;= false;20 = false;"
        OriArray(181) = "61;= false;21 = false;"
        OriArray(182) = "61;= false;22 = false;"
        OriArray(183) = "61;= false;24 = false"
        ' Closes SUB A with the same END SUB framing that SUB B uses; these blocks are delimited
        ' only by such text lines.
        OriArray(184) = "END SUB;;"
        ' Separator line between the two blocks.
        OriArray(185) = ";;"
        ' SUB B mirrors SUB A: each of 15, 16, 20, 21, 22 and 24 is marked true together with 61
        ' true; the type rows carry sub B in several trailing columns.
        OriArray(186) = "SUB B;;"
        OriArray(187) = "15;= true;61 = true"
        OriArray(188) = "16;= true;61 = true"
        OriArray(189) = "20;= true;61 = true"
        OriArray(190) = "21;= true;61 = true"
        OriArray(191) = "22;= true;61 = true"
        OriArray(192) = "24;= true;61 = true"
        OriArray(193) = "END SUB;;"
        ' The SF section holds seven codes under two heading rows; each line gives Kenner, an S/F
        ' code of the form D_ followed by numbers, e.g. D_400/50, and German and English text.
        OriArray(194) = "**********SF**********"
        OriArray(195) = ";Referenz;;"
        OriArray(196) = "Kenner;S/F;S/F-Text , Deutsch;S/F-Text , Englisch"
        ' Each SF line follows the same four-field shape as the SN entries, so both lists can be
        ' split the same way by semicolons.
        OriArray(197) = "ok;D_220/50;Standard Spannung/Frequenz (Drehstrom);Standard voltage and frequency (3 ph AC)"
        OriArray(198) = "ok;D_230/50;Standard Spannung/Frequenz (Drehstrom);Standard voltage and frequency (3 ph AC)"
        OriArray(199) = "ok;D_380/50;Standard Spannung/Frequenz (Drehstrom);Standard voltage and frequency (3 ph AC)"
        OriArray(200) = "ok;D_400/50;Standard Spannung/Frequenz (Drehstrom);Standard voltage and frequency (3 ph AC)"
        OriArray(201) = "ok;D_440/60;Standard Spannung/Frequenz (Drehstrom);Standard voltage and frequency (3 ph AC)"
        OriArray(202) = "ok;D_460/60;Standard Spannung/Frequenz (Drehstrom);Standard voltage and frequency (3 ph AC)"
        OriArray(203) = "ok;D_500/50;Standard Spannung/Frequenz (Drehstrom);Standard voltage and frequency (3 ph AC)"
        ' The AN section has one heading row, no Referenz row, then four groups of nine codes for
        ' F07, F10, F14 and F16, separated by rows of the form ';;   ;'. The prefixes match the
        ' size codes in column 7 of the type rows, and each group uses the same nine suffixes A1,
        ' A2, B1, B2, B3, B4, DO, DOU and B3DO.
        OriArray(204) = "**********AN**********"
        OriArray(205) = "Kenner;Anschluss;Text , Deutsch;Text , Englisch"
        ' Within each group the A codes read Gewindebuchse, B1 and B2 Steckbuchse, B3 and B4
        ' Bohrung, and DOU and B3DO name Wellenende variants, with the English column in parallel.
        OriArray(206) = "ok;F07_A1;Gewindebuchse (unge.- bzw. vorgebohrt);Stem nut (unbore etc. pre-bore)"
        OriArray(207) = "ok;F07_A2;Gewindebuchse (mit Gewinde);Stem nut (with thread)"
        OriArray(208) = "ok;F07_B1;Steckbuchse (Bohrung ISO 5210 / DIN 3210);Plug sleeve (bore ISO 5210 / DIN 3210)"
        OriArray(209) = "ok;F07_B2;Steckbuchse (Sonderbohrung, kl. als Standard);Plug sleeve (special bore, < Standard)"
        OriArray(210) = "ok;F07_B3;Bohrung (nach ISO 5210 / DIN 3210);Bore (acc.to ISO 5210 / DIN 3210)"
        OriArray(211) = "ok;F07_B4;Bohrung (mit Sonderbohrung);Bore (with special bore)"
        OriArray(212) = "ok;F07_DO;Bohrung (mit Sonderbohrung);Bore (with special bore)"
        OriArray(213) = "ok;F07_DOU;Wellenende oben, unten;Shaft coupling up, down"
        OriArray(214) = "ok;F07_B3DO;Bohrung unten , Wellenende oben;Bore down , Shaft coupling up"
        OriArray(215) = ";;   ;"
        OriArray(216) = "ok;F10_A1;Gewindebuchse (unge.- bzw. vorgebohrt);Stem nut (unbore etc. pre-bore))"
        OriArray(217) = "ok;F10_A2;Gewindebuchse (mit Gewinde);Stem nut (with thread)"
        OriArray(218) = "ok;F10_B1;Steckbuchse (Bohrung ISO 5210 / DIN 3210);Plug sleeve (bore ISO 5210 / DIN 3210)"
        OriArray(219) = "ok;F10_B2;Steckbuchse (Sonderbohrung, kl. als Standard);Plug sleeve (special bore, < Standard)"
        OriArray(220) = "ok;F10_B3;Bohrung (nach ISO 5210 / DIN 3210);Bore (acc.to ISO 5210 / DIN 3210)"
        OriArray(221) = "ok;F10_B4;Bohrung (mit Sonderbohrung);Bore (with special bore)"
        OriArray(222) = "ok;F10_DO;Bohrung (mit Sonderbohrung);Bore (with special bore)"
        OriArray(223) = "ok;F10_DOU;Wellenende oben, unten;Shaft coupling up, down"
        OriArray(224) = "ok;F10_B3DO;Bohrung unten , Wellenende oben;Bore down , Shaft coupling up"
        ' Separator rows between AN groups contain spaces in the third field and are written as
        ' stored.
        OriArray(225) = ";;   ;"
        OriArray(226) = "ok;F14_A1;Gewindebuchse (unge.- bzw. vorgebohrt);Stem nut (unbore etc. pre-bore)"
        OriArray(227) = "ok;F14_A2;Gewindebuchse (mit Gewinde);Stem nut (with thread)"
        OriArray(228) = "ok;F14_B1;Steckbuchse (Bohrung ISO 5210 / DIN 3210);Plug sleeve (bore ISO 5210 / DIN 3210)"
        OriArray(229) = "ok;F14_B2;Steckbuchse (Sonderbohrung, kl. als Standard);Plug sleeve (special bore, < Standard)"
        OriArray(230) = "ok;F14_B3;Bohrung (nach ISO 5210 / DIN 3210);Bore (acc.to ISO 5210 / DIN 3210)"
        OriArray(231) = "ok;F14_B4 ;Bohrung (mit Sonderbohrung);Bore (with special bore)"
        OriArray(232) = "ok;F14_DO;Wellenende oben;Shaft coupling up"
        OriArray(233) = "ok;F14_DOU;Wellenende oben, unten;Shaft coupling up, down"
        OriArray(234) = "ok;F14_B3DO;Bohrung unten , Wellenende oben;Bore down , Shaft coupling up"
        OriArray(235) = ";;   ;"
        OriArray(236) = "ok;F16_A1;Gewindebuchse (unge.- bzw. vorgebohrt);Stem nut (unbore etc. pre-bore)"
        OriArray(237) = "ok;F16_A2;Gewindebuchse (mit Gewinde);Stem nut (with thread)"
        OriArray(238) = "ok;F16_B1;Steckbuchse (Bohrung ISO 5210 / DIN 3210);Plug sleeve (bore ISO 5210 / DIN 3210)"
        OriArray(239) = "ok;F16_B2;Steckbuchse (Sonderbohrung, kl. als Standard);Plug sleeve (special bore, < Standard)"
        OriArray(240) = "ok;F16_B3;Bohrung (nach ISO 5210 / DIN 3210);Bore (acc.to ISO 5210 / DIN 3210)"
        OriArray(241) = "ok;F16_B4 ;Bohrung (mit Sonderbohrung);Bore (with special bore)"
        OriArray(242) = "ok;F16_DO;Wellenende oben;Shaft coupling up"
        OriArray(243) = "ok;F16_DOU;Wellenende oben, unten;Shaft coupling up, down"
        OriArray(244) = "ok;F16_B3DO;Bohrung unten , Wellenende oben;Bore down , Shaft coupling up"
        ' The EOB marker is the last line of the data and sits at index 245, the value EndIndex
        ' must equal.
        OriArray(245) = "**********EOB**********"

        ' Set by hand, not computed: adding a line at index 246 without raising it leaves that
        ' line out of the file, and lowering it drops the EOB marker and any lines above the new
        ' bound. With 245 the loop writes 246 array lines, and with the 3 header lines the file
        ' has 249 lines.
        EndIndex = 245
        ' FreeFile returns a file number not currently in use, so this file does not collide with
        ' others opened through the same runtime file-number functions.
        FreieDatei = FreeFile()
        ' OpenMode.Output creates the file or truncates an existing one, so the old content is
        ' gone as soon as this succeeds; OpenShare.LockWrite lets others read but not write while
        ' it is open. A bad path, missing folder or denied access raises a runtime error here,
        ' before any line is written.
        FileOpen(FreieDatei, VentilDatenbank, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)

        ' The three header lines start with a semicolon like the banner. The second joins the
        ' trimmed version with Now, whose text form follows the machine's regional date and time
        ' settings, so the header differs between runs and machines even when the data does not.
        PrintLine(FreieDatei, ";Fabrikat EMG")
        PrintLine(FreieDatei, ";Letzte Neuerstellung durch Modul " & Trim(ModulVersionIntern) & " : " & Now)
        PrintLine(FreieDatei, ";----------------------------------------------------------------------------------------")
        ' PrintLine writes each entry followed by a line terminator, in array order; empty entries
        ' produce blank lines, so the order in the array is exactly the order in the file.
        For i = 0 To EndIndex
            PrintLine(FreieDatei, OriArray(i))
        Next

' Both the normal path and the error handler arrive here, so the file number is released whether
' or not the writes succeeded.
MyErrorHandlerContinue:
        FileClose(FreieDatei)
        ' Switches the handler off before leaving, then Erase drops the array; both steps run on
        ' either path.
        On Error GoTo 0
        Erase OriArray
        ' Stops the normal path from falling into the handler below, which would otherwise
        ' overwrite the error code with 0 and execute Resume with no active error.
        Exit Sub

' Reached from any failing statement once the handler is installed.
MyErrorHandler:
        ' If the open itself fails, the old file is untouched; if a later write fails, the file
        ' holds the header and the lines written so far, and the caller sees the nonzero number.
        VendatErrorAntriebEMG = Err.Number
        ' Resume to the label clears the error and continues with the cleanup rather than retrying
        ' the failed statement.
        Resume MyErrorHandlerContinue
    End Sub

End Class
