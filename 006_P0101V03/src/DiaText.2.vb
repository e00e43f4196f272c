' Fills the shared two-dimensional text table MDIALOG with German strings: row 0 holds captions
' common to all modules (header, buttons, messages, output sheets), row 1 holds this module's
' labels, hints, result lines and a catalogue of valve variants stored as pipe-separated records.
' The two module title fields are first copied from DiaTextGlobal into Utility, because the module
' caption later in row 1 is built from them. Most slots get a single plain assignment, but the
' catalogue rows of the 803 and 802 blocks are assigned twice: a base record first, then a second
' statement that appends further image fields to it. The texts exist in MDIALOG only once this
' method has run, and values concatenated from Utility are fixed at that moment.
Partial Module DiaText

    '****************************************************************************
    ' DEUtsch
    '****************************************************************************
    Public Sub DialogBelegenDEU()

        ' With On Error Resume Next any assignment that raises, for example an index outside
        ' MDIALOG's declared bounds, is skipped and execution continues with the next line, so a
        ' failing entry leaves that slot with its previous content instead of aborting the whole
        ' fill.
        On Error Resume Next

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''################# GLOBAL ###############################
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Utility.Utility_ModulTitel = DiaTextGlobal.P0101V03DeuTitel0
        ' Both title fields are set before any MDIALOG entry because MDIALOG(1, 1) further down
        ' concatenates them into the module caption; moving these assignments below that line
        ' would build the caption from whatever titles were set before.
        Utility.Utility_ModulTitel1 = DiaTextGlobal.P0101V03DeuTitel1

        '** MDIALOG(0,x) --> Title

        MDIALOG(0, 0) = "CLICK = Grössere Skizze zur besseren Lesbarkeit anzeigen"
        ' Slots 0 to 4 of row 0 are the header texts; each slot is independent, so the numbers
        ' only have to match the indexes the dialog code reads.
        MDIALOG(0, 1) = "Dokument in Bearbeitung"
        MDIALOG(0, 2) = "Berechnungsstatus"
        ' The version string is concatenated at the moment this method runs, so
        ' Utility.Utility_ModulVersionKomplett must already be set; a later change to it shows up
        ' in this entry only after the method is called again.
        MDIALOG(0, 3) = "Eindeutige Modulkennung , Version:" & Utility.Utility_ModulVersionKomplett
        MDIALOG(0, 4) = "T=Modul wurde verändert"

        ' PFKEY BUTTONS
        MDIALOG(0, 10) = "Modul beenden"
        ' This slot and those up to 23, plus slot 30, are the button captions, one slot per
        ' button; slots 24 to 29 are not written by this method.
        MDIALOG(0, 11) = "Datendokument laden"
        MDIALOG(0, 12) = "Datendokument speichern"
        MDIALOG(0, 13) = "WORD-Dokument zum aktuellen Datendokument anlegen"
        MDIALOG(0, 14) = "Modulgrundlagen und Modulhistorie"
        MDIALOG(0, 15) = "Globale Einstellungen, gültig für alle Module"
        MDIALOG(0, 16) = "WORD-Dokument ausdrucken"
        MDIALOG(0, 17) = "Modul Berechnen"
        MDIALOG(0, 18) = "WORD-Dokument anzeigen"
        MDIALOG(0, 19) = "Datenbank : Werkstoffliste anzeigen"
        MDIALOG(0, 20) = "Datenbank : Spezifikationsliste anzeigen"
        MDIALOG(0, 21) = "Temporäres WORD-Dokument anlegen und direkt anzeigen (Kein Speichern)"
        ' Like the other button captions this is a single-line string; its length is taken as it
        ' stands and nothing here wraps or shortens it.
        MDIALOG(0, 22) = "EXCEL-Ausgang, Anlegen von EXCEL Listen aller im aktuellen Datenordner vorhandenen Sicherheitsventilen"
        MDIALOG(0, 23) = "Informationen zur Welvenor GmbH"
        MDIALOG(0, 30) = "FAQ und Hintergrund Informationen (Wissensdatenbank)"

        ' Slots 98 and 100 hold the two failure texts, one for a calculation that could not be
        ' carried out and one for input data that could not be determined.
        MDIALOG(0, 98) = "Berechnung konnte nicht durchgeführt werden"
        MDIALOG(0, 100) = "Berechnungsdaten konnen nicht ermittelt werden."

        ' Slots 200 to 202 name the three connection kinds (weld ends, DIN flange, ANSI flange)
        ' that correspond to the letters S, D and A in field 9 of the catalogue records in row 1;
        ' slots 203 to 206 name four actuator makes in the same order as the list entries
        ' MDIALOG(1, 80) to (1, 83).
        MDIALOG(0, 200) = "Klappen mit Schweissenden"
        MDIALOG(0, 201) = "Klappen mit DIN-Flansch"
        MDIALOG(0, 202) = "Klappen mit ANSI-Flansch"
        MDIALOG(0, 203) = "Antrieb NORBRO"
        MDIALOG(0, 204) = "Antrieb ELOMatic"
        MDIALOG(0, 205) = "Antrieb FAHLKE"
        MDIALOG(0, 206) = "Antrieb BETTIS"
        ' Slot 207 closes the group of section captions that starts at 200; the next group begins
        ' at 250.
        MDIALOG(0, 207) = "Zusätzliche Berechnungsdaten"

        '' WORD-Ausgabe 
        MDIALOG(0, 250) = "WORD-Ausgabe"
        ' Slots 251 to 260 label up to ten output sheets; 251 to 254 carry specific names and 255
        ' to 260 are plain numbered labels "Blatt 5" to "Blatt 10".
        MDIALOG(0, 251) = "Datenblatt 1"
        MDIALOG(0, 252) = "Datenblatt 2"
        MDIALOG(0, 253) = "Diagramm Öffnungswinkel"
        MDIALOG(0, 254) = "Diagramm Zeta-Wert"
        MDIALOG(0, 255) = "Blatt 5"
        MDIALOG(0, 256) = "Blatt 6"
        MDIALOG(0, 257) = "Blatt 7"
        MDIALOG(0, 258) = "Blatt 8"
        MDIALOG(0, 259) = "Blatt 9"
        MDIALOG(0, 260) = "Blatt 10"
        ' The help text for the sheet selection is one string of five pieces joined with
        ' Utility.Utility_NL, so it shows as five lines with an empty third line between the
        ' description and the note on the stored setting.
        MDIALOG(0, 261) = "Die WORD-Ausgabe kann aus 3 Blatt (Default) bestehen. 'Blatt 1', 'Blatt 2' und 'Blatt 3' sind markiert. " & Utility.Utility_NL _
                        & "Je nach Markierung kann nur das 'Blatt 1', 'Blatt 2' oder das 'Blatt 3' erstellt werden." & Utility.Utility_NL _
                        & "" & Utility.Utility_NL _
                       & "Die Einstellung wird solange bentuzt bis sie geändert wird." & Utility.Utility_NL _
                       & "Die gespeicherte Einstellung wird auch bei der WORD-Ausgabe aus der Verwaltungsoberfläche (BABSY32) benutzt."


        ' Slots 262 and 263, like 306 below, are explicitly set to an empty string, so after this
        ' call they hold a defined value instead of any earlier content.
        MDIALOG(0, 262) = "" '262
        MDIALOG(0, 263) = "" '263

        '' WORD-Dokument Erstellung läuft ...
        MDIALOG(0, 300) = "WORD-Dokument Erstellung läuft ..."
        ' Slots 300 to 305 are the captions of the progress display during document creation: a
        ' title, an action label and one line per sheet, with 302 to 305 in the same order as the
        ' sheet names in 251 to 254.
        MDIALOG(0, 301) = "Aktion"
        MDIALOG(0, 302) = "Datenblatt 1"
        MDIALOG(0, 303) = "Datenblatt 2"
        MDIALOG(0, 304) = "Diagramm Öffnungswinkel"
        MDIALOG(0, 305) = "Diagramm Zets-Wert"
        MDIALOG(0, 306) = "" '306


        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''################# ENDE GLOBAL ###############################
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''


        '' LOKALE Dialoge
        ' ******************************************************************************
        ' TEXTDEFINITION fuer die MODULBEZOGENEN Texte(DIALOGETEXTE)
        ' ******************************************************************************

        '** MDIALOG(1,x) --> Lokale MODUL Texte
        MDIALOG(1, 1) = Utility.Utility_ModulTitel & " [" & Utility.Utility_ModulTitel1 & "]"
        ' The line above builds the caption in slot 1 as title followed by the subtitle in square
        ' brackets, for example title "A" and subtitle "B" give "A [B]".
        MDIALOG(1, 2) = "Bezeichnung"
        MDIALOG(1, 3) = "Zuodnungstext : z.B.: Teilbezeichnung usw..."
        MDIALOG(1, 4) = "Anlage"
        MDIALOG(1, 5) = "Ergebnis der Berechnung :"
        MDIALOG(1, 6) = "Angebotsnummer"
        MDIALOG(1, 7) = "Kommissionsnummer"
        MDIALOG(1, 8) = "Bestellnummer"
        MDIALOG(1, 9) = "Turbinennummer"
        MDIALOG(1, 10) = "Angebotsposition"
        MDIALOG(1, 11) = "Kommissionsposition"
        MDIALOG(1, 12) = "Anschlusswerkstoff"
        MDIALOG(1, 13) = "Gehäusewerkstoff"
        MDIALOG(1, 14) = "Schweissende"
        MDIALOG(1, 15) = "Fugenform"
        MDIALOG(1, 16) = "Entwässerungsstutzen [NxO]"
        MDIALOG(1, 17) = "Flansch"
        ' Slots 18 to 21 name the valve types offered; type 803 appears twice, once plain and once
        ' as the older series, and the catalogue below has 803 records at 100 to 120 and 130 to
        ' 141, 801 at 160 to 161 and 802 at 190 to 210.
        MDIALOG(1, 18) = "Typ 803"
        MDIALOG(1, 19) = "Typ 803 (Alte Serie)"
        MDIALOG(1, 20) = "Typ 801"
        MDIALOG(1, 21) = "Typ 802"
        MDIALOG(1, 22) = "Klappentyp/Projektdaten"
        MDIALOG(1, 23) = "Betriebsdaten"
        MDIALOG(1, 24) = "Abmessungen und Gewichte"
        MDIALOG(1, 25) = "Sitz-ø"
        MDIALOG(1, 26) = "Antriebsfabrikat"
        MDIALOG(1, 27) = "Eintrittsnennweite [DN]"
        MDIALOG(1, 28) = "Betriebsdruck [pb]"
        MDIALOG(1, 29) = "Betriebstemperatur [tb]"
        MDIALOG(1, 30) = "Massenstrom [qm]"
        ' Slots 31/32 and 33/34 hold the same pair of texts, so the same two labels can be read
        ' under either index pair.
        MDIALOG(1, 31) = "Auslegungsdruck [pa]"
        MDIALOG(1, 32) = "Auslegungstemperatur [ta]"
        MDIALOG(1, 33) = "Auslegungsdruck [pa]"
        MDIALOG(1, 34) = "Auslegungstemperatur [ta]"
        MDIALOG(1, 35) = "Betriebsdaten"
        ' Slots 35 to 39 are group captions for operating and design data, with long-term and
        ' short-term design data kept in separate slots 36 and 37.
        MDIALOG(1, 36) = "Auslegungsdaten (Langzeit)"
        MDIALOG(1, 37) = "Auslegungsdaten (Kurzzeit)"
        MDIALOG(1, 38) = "Mit Überlasteinleitung"
        MDIALOG(1, 39) = "Auslegungsdaten"
        MDIALOG(1, 40) = "Zusätzliche Lasten / Thermische Dehnung"
        MDIALOG(1, 41) = "Werkstoff Entwässerung"
        MDIALOG(1, 42) = "Berechnungsmethode"
        MDIALOG(1, 43) = "Cydania"
        MDIALOG(1, 44) = "Welvenor Messdaten"
        ' Slot 45 is a two-line message joined with Utility.Utility_NL; slot 53 below is built the
        ' same way.
        MDIALOG(1, 45) = "Medium ist WASSER." & Utility.Utility_NL & "Es kann keine Klappe ausgelegt werden."
        MDIALOG(1, 46) = "Bevor die Abmessungen und Gewichte geändert werden können muss zuerst eine Klappe ausgelegt werden."
        MDIALOG(1, 47) = "Typ"
        MDIALOG(1, 48) = "Antreib"
        MDIALOG(1, 49) = "Anschluss"
        MDIALOG(1, 50) = "Wegmessumformer"
        ' Slots 51 and 52 belong together: the first reports an opening angle above 60 degrees,
        ' the second states that the printout shows 60 degrees.
        MDIALOG(1, 51) = "Öffnungswinkel ist grösser als 60° (Grad)"
        MDIALOG(1, 52) = "Auf dem Ausdruck werden 60° (Grad) ausgegeben"
        MDIALOG(1, 53) = "WORD-Ausgabe für die Rückschlagklappen Typ 803 (Alte Serie) ist nicht vorgesehen." & Utility.Utility_NL & "Dieser Typ ist nur noch zur Nachberechnung vorhanden."
        MDIALOG(1, 54) = "CLICK = Aktivieren/Deaktivieren der Funktion zum ändern der Abmessungen und Gewichte"
        MDIALOG(1, 55) = "Abmessungen und Gewichte ändern"
        MDIALOG(1, 56) = "Gewicht mit Antrieb"
        MDIALOG(1, 57) = "Gewicht ohne Antrieb"
        MDIALOG(1, 58) = "Änderungen von Abmessungen und Gewichten stehen für Typ 803 (Alte Serie) nicht zur Verfügung"
        MDIALOG(1, 59) = "CLICK = Übernahme des Werkstoffs in das Eingabefeld"
        ' Slots 60 to 62 are notes on permissible operating durations; 61 holds only the short
        ' label "1000 Stunden" between the two long texts.
        MDIALOG(1, 60) = "Bei Leerlauf zulässig für max 15 Stunden pro Ereignis. Max. 80 h/Jahr und max. 10000 Stunden in der Lebenszeit der Turbine."
        MDIALOG(1, 61) = "1000 Stunden"
        MDIALOG(1, 62) = "Im Störfall bis zum Ansprechen der Sicherheitsventile zulässig bei Einzelereignissen bis 1 Min. während 1% der Lebensdauer."
        MDIALOG(1, 63) = "Klappen-DN und gewählter Antrieb nicht vorgesehen."
        MDIALOG(1, 64) = "Keine Klappe markiert."
        MDIALOG(1, 65) = "Projekt"
        MDIALOG(1, 66) = "Werkstoffe"
        MDIALOG(1, 67) = "Anschlüsse"
        MDIALOG(1, 68) = "Daten für den gewählten DN stehen noch nicht zur Verfügung"
        ' Slots 69 to 79 form a multi-line help text on editing dimensions and weights, one line
        ' per slot, with 73 and 77 left empty as blank separator lines.
        MDIALOG(1, 69) = "Hier können die Abmessungen und Gewichte der ausgelegten Klappe geändert werden."
        MDIALOG(1, 70) = "Die Original Daten werden auf dem Ausdruck dann durch die geänderten Daten ersetzt."
        MDIALOG(1, 71) = "Die geänderten Abmessungen und Gewichte werden für jede ausgelegte Klappe benutzt,"
        MDIALOG(1, 72) = "bis die Markierung der Checkbox aufgehoben wird."
        MDIALOG(1, 73) = ""
        MDIALOG(1, 74) = "Tip"
        MDIALOG(1, 75) = "Wenn immer wieder die Abmessungen und Gewichte der gleichen ausgelegten Klappe geändert"
        MDIALOG(1, 76) = "werden, sollte diese Klappe in den Datenbestand (Standard/TO-Blatt) übernommen werden."
        MDIALOG(1, 77) = ""
        MDIALOG(1, 78) = "Wenn ein Eingabefeld oder die Checkbox aktiviert/deaktiviert wird,"
        MDIALOG(1, 79) = "dann wird eine vorhandene Klappenauslegung gelöscht."
        ' Each actuator entry pads the make name with blanks, appends 100 more spaces through
        ' Space(100), then a pipe and a four-digit number; the numbers run 0000 to 0003 in the
        ' same order as the makes named in MDIALOG(0, 203) to (0, 206), so the text after the pipe
        ' distinguishes the four choices while the name stays at the front.
        MDIALOG(1, 80) = "Norbro                  " & Space(100) & "|0000"
        MDIALOG(1, 81) = "ELOmatic                " & Space(100) & "|0001"
        MDIALOG(1, 82) = "Fahlke                  " & Space(100) & "|0002"
        MDIALOG(1, 83) = "Bettis                  " & Space(100) & "|0003"
        ' Slots 93 to 99 describe the placement of drive and transducer seen toward the inlet,
        ' with 95 empty; the four drive cases in 96 to 99 (drive left, drive left with transducer
        ' right, drive right, drive right with transducer left) run in the same order as the
        ' position codes 001 to 004 in field 7 of the catalogue records.
        MDIALOG(1, 93) = "Wegmeßumformer LINKS in Richtung Eintritt gesehen"
        MDIALOG(1, 94) = "Wegmeßumformer RECHTS in Richtung Eintritt gesehen"
        MDIALOG(1, 95) = ""
        MDIALOG(1, 96) = "Antrieb LINKS in Richtung Eintritt gesehen"
        MDIALOG(1, 97) = "Antrieb LINKS und Wegmeßumformer RECHTS in Richtung Eintritt gesehen"
        MDIALOG(1, 98) = "Antrieb RECHTS in Richtung Eintritt gesehen"
        MDIALOG(1, 99) = "Antrieb RECHTS und Wegmeßumformer LINKS in Richtung Eintritt gesehen"

        ' Markierung GROSS/KLEIN (Seiten-GROSS   Bild-KLEIN)
        ' A  1. Spalte 0-keine Markierung   J-kleine Maßskizze      N-GROSSER Maßskizze
        ' B  2. Spalte 0-keine Markierung   S- Bild : SCHWEISSENDEN   D- Bild : DIN-FLANSCHE  A- Bild : ANSI-FLANSCHE
        '************************************************************************************************************************
        ' DN-Bereich
        '   Kleine Klappe bis DN300    Große Klappe  ab DN300
        ' Rest    TGS - Spalte    Abmessung - Spalte    Text
        '************************************************************************************************************************
        ' DN300
        MDIALOG(1, 100) = "J|803-330   |ohne Antrieb   |Schweißenden   |               |0001|Rückschlagklappe    |" & "000" & "|P0101V03_n803_m1.png  |S|N|N|R|P0101V03_n803_m1.png  |P0101V03_n803_m1.png  |P0101V03_n803_m1.png  "  ' Bild 0001
        ' Each catalogue record is one pipe-separated string; counting from 0 in slot 100: field 0
        ' sketch letter, 1 part number, 2 drive text, 3 connection text, 4 TGS text, 5 four-digit
        ' ordinal, 6 valve kind, 7 three-digit position code, 8 image file, 9 connection letter
        ' S/D/A, 10 drive letter N/L/R, 11 TGS letter N/L/R, 12 kind letter R/S, 13 to 15 three
        ' more image files, giving 16 fields before the append block further down.
        MDIALOG(1, 101) = "J|803-331L  |ohne Antrieb   |Schweißenden   |TGS 40, Links  |0002|Rückschlagklappe    |" & "006|P0101V03_n803_m6.png  |S|N|L|R|P0101V03_n803_m6.png  |P0101V03_n803_m6.png  |P0101V03_n803_m6.png  "  ' Bild 0006
        ' The letters mirror the text fields: here "ohne Antrieb" gives N in field 10 and "TGS 40,
        ' Rechts" gives R in field 11, while in slot 101 "TGS 40, Links" gives L; the blank TGS
        ' text in slot 100 gives N.
        MDIALOG(1, 102) = "J|803-331R  |ohne Antrieb   |Schweißenden   |TGS 40, Rechts |0003|Rückschlagklappe    |" & "005|P0101V03_n803_m3.png  |S|N|R|R|P0101V03_n803_m3.png  |P0101V03_n803_m3.png  |P0101V03_n803_m3.png  "  ' Bild 0005
        ' DIN-Flansche
        MDIALOG(1, 103) = "N|803-330   |ohne Antrieb   |DIN-Flansche   |               |0004|Rückschlagklappe    |" & "000" & "|P0101V03_n803_m1_d.png|D|N|N|R|P0101V03_n803_m1_d.png|P0101V03_n803_m1_d.png|P0101V03_n803_m1_d.png"  ' Bild 0001
        ' Field 5 counts 0001 to 0021 across slots 100 to 120, so it equals the slot minus 99;
        ' slot 104 therefore carries 0005.
        MDIALOG(1, 104) = "N|803-331L  |ohne Antrieb   |DIN-Flansche   |TGS 40, Links  |0005|Rückschlagklappe    |" & "006|P0101V03_n803_m6_d.png|D|N|L|R|P0101V03_n803_m6_d.png|P0101V03_n803_m6_d.png|P0101V03_n803_m6_d.png"  ' Bild 0006
        ' The trailing Bild remarks on these lines are source comments only and form no part of
        ' the stored strings; the concatenated "000" literal likewise ends up as plain text in
        ' field 7.
        MDIALOG(1, 105) = "N|803-331R  |ohne Antrieb   |DIN-Flansche   |TGS 40, Rechts |0006|Rückschlagklappe    |" & "005|P0101V03_n803_m3_d.png|D|N|R|R|P0101V03_n803_m3_d.png|P0101V03_n803_m3_d.png|P0101V03_n803_m3_d.png"  ' Bild 0005
        ' ANSI-Flansche
        MDIALOG(1, 106) = "N|803-330   |ohne Antrieb   |ANSI-Flansche  |               |0007|Rückschlagklappe    |" & "000" & "|P0101V03_n803_m1_a.png|A|N|N|R|P0101V03_n803_m1_a.png|P0101V03_n803_m1_a.png|P0101V03_n803_m1_a.png"  ' Bild 0001
        ' The flange records repeat the weld-end records field for field except for the connection
        ' text, the letter in field 9 and the image names, which gain a _d suffix for DIN and _a
        ' for ANSI.
        MDIALOG(1, 107) = "N|803-331L  |ohne Antrieb   |ANSI-Flansche  |TGS 40, Links  |0008|Rückschlagklappe    |" & "006|P0101V03_n803_m6_a.png|A|N|L|R|P0101V03_n803_m6_a.png|P0101V03_n803_m6_a.png|P0101V03_n803_m6_a.png"  ' Bild 0006
        MDIALOG(1, 108) = "N|803-331R  |ohne Antrieb   |ANSI-Flansche  |TGS 40, Rechts |0009|Rückschlagklappe    |" & "005|P0101V03_n803_m3_a.png|A|N|R|R|P0101V03_n803_m3_a.png|P0101V03_n803_m3_a.png|P0101V03_n803_m3_a.png"  ' Bild 0005
        ' Schweißenden
        MDIALOG(1, 109) = "J|803-332L  |Antrieb, Links |Schweißenden   |               |0010|Rückschlagklappe    |" & "001|P0101V03_n803_m2.png  |S|L|N|R|P0101V03_n803_m2.png  |P0101V03_n803_m2.png  |P0101V03_n803_m2.png  "  ' Bild 0002
        ' When the TGS text carries no side, as "TGS 40" here, field 11 takes the side opposite
        ' the drive: drive left (L in field 10) pairs with R, and in slot 116 drive right pairs
        ' with L.
        MDIALOG(1, 110) = "J|803-333LR |Antrieb, Links |Schweißenden   |TGS 40         |0011|Rückschlagklappe    |" & "002|P0101V03_n803_m4.png  |S|L|R|R|P0101V03_n803_m4.png  |P0101V03_n803_m4.png  |P0101V03_n803_m4.png  "  ' Bild 0005
        ' DIN-Flansche
        MDIALOG(1, 111) = "N|803-332L  |Antrieb, Links |DIN-Flansche   |               |0012|Rückschlagklappe    |" & "001|P0101V03_n803_m2_d.png|D|L|N|R|P0101V03_n803_m2_d.png|P0101V03_n803_m2_d.png|P0101V03_n803_m2_d.png"  ' Bild 0002
        ' Field 7 follows the drive and TGS combination throughout slots 100 to 120: 000 neither,
        ' 006 TGS left, 005 TGS right, 001 drive left, 002 drive left with TGS, 003 drive right,
        ' 004 drive right with TGS.
        MDIALOG(1, 112) = "N|803-333LR |Antrieb, Links |DIN-Flansche   |TGS 40         |0013|Rückschlagklappe    |" & "002|P0101V03_n803_m4_d.png|D|L|R|R|P0101V03_n803_m4_d.png|P0101V03_n803_m4_d.png|P0101V03_n803_m4_d.png"  ' Bild 0005
        ' ANSI-Flansche
        MDIALOG(1, 113) = "N|803-332L  |Antrieb, Links |ANSI-Flansche  |               |0014|Rückschlagklappe    |" & "001|P0101V03_n803_m2_a.png|A|L|N|R|P0101V03_n803_m2_a.png|P0101V03_n803_m2_a.png|P0101V03_n803_m2_a.png"  ' Bild 0002
        MDIALOG(1, 114) = "N|803-333LR |Antrieb, Links |ANSI-Flansche  |TGS 40         |0015|Rückschlagklappe    |" & "002|P0101V03_n803_m4_a.png|A|L|R|R|P0101V03_n803_m4_a.png|P0101V03_n803_m4_a.png|P0101V03_n803_m4_a.png"  ' Bild 0005
        ' Schweißenden
        MDIALOG(1, 115) = "J|803-332R  |Antrieb, Rechts|Schweißenden   |               |0016|Rückschlagklappe    |" & "003|P0101V03_n803_m5.png  |S|R|N|R|P0101V03_n803_m5.png  |P0101V03_n803_m5.png  |P0101V03_n803_m5.png  "  ' Bild 0003
        ' Drive-right records at 115 to 120 mirror the drive-left ones at 109 to 114, switching
        ' field 10 to R, field 11 to L and the codes to 003 and 004.
        MDIALOG(1, 116) = "J|803-333RL |Antrieb, Rechts|Schweißenden   |TGS 40         |0017|Rückschlagklappe    |" & "004|P0101V03_n803_m7.png  |S|R|L|R|P0101V03_n803_m7.png  |P0101V03_n803_m7.png  |P0101V03_n803_m7.png  "  ' Bild 0007
        ' DIN-Flansche
        MDIALOG(1, 117) = "N|803-332R  |Antrieb, Rechts|DIN-Flansche   |               |0018|Rückschlagklappe    |" & "003|P0101V03_n803_m5_d.png|D|R|N|R|P0101V03_n803_m5_d.png|P0101V03_n803_m5_d.png|P0101V03_n803_m5_d.png"  ' Bild 0003
        MDIALOG(1, 118) = "N|803-333RL |Antrieb, Rechts|DIN-Flansche   |TGS 40         |0019|Rückschlagklappe    |" & "004|P0101V03_n803_m7_d.png|D|R|L|R|P0101V03_n803_m7_d.png|P0101V03_n803_m7_d.png|P0101V03_n803_m7_d.png"  ' Bild 0007
        ' ANSI-Flansche
        MDIALOG(1, 119) = "N|803-332R  |Antrieb, Rechts|ANSI-Flansche  |               |0020|Rückschlagklappe    |" & "003|P0101V03_n803_m5_a.png|A|R|N|R|P0101V03_n803_m5_a.png|P0101V03_n803_m5_a.png|P0101V03_n803_m5_a.png"  ' Bild 0003
        MDIALOG(1, 120) = "N|803-333RL |Antrieb, Rechts|ANSI-Flansche  |TGS 40         |0021|Rückschlagklappe    |" & "004|P0101V03_n803_m7_a.png|A|R|L|R|P0101V03_n803_m7_a.png|P0101V03_n803_m7_a.png|P0101V03_n803_m7_a.png"  ' Bild 0007

        ' These appends add four image fields to each of slots 100 to 120, raising them to 20
        ' fields, so fields 16 to 19 exist only after this block; they must stay after the base
        ' assignments, because a base assignment placed after them would replace the whole string
        ' and drop these fields.
        MDIALOG(1, 100) = MDIALOG(1, 100) & "|P0101V03_n803_m11.png  |P0101V03_n803_m11.png  |P0101V03_n803_m11.png  |P0101V03_n803_m11.png  " 'Bild 0001
        ' Each appended name takes the base image of the same slot with a 1 inserted after the m:
        ' m6 becomes m16, m3 becomes m13, m1 becomes m11, and all four appended fields repeat that
        ' one name.
        MDIALOG(1, 101) = MDIALOG(1, 101) & "|P0101V03_n803_m16.png  |P0101V03_n803_m16.png  |P0101V03_n803_m16.png  |P0101V03_n803_m16.png  " 'Bild 0006
        MDIALOG(1, 102) = MDIALOG(1, 102) & "|P0101V03_n803_m13.png  |P0101V03_n803_m13.png  |P0101V03_n803_m13.png  |P0101V03_n803_m13.png  " 'Bild 0005

        ' For flange records the _d or _a suffix is kept in the appended names, so they follow the
        ' same connection letter as field 9.
        MDIALOG(1, 103) = MDIALOG(1, 103) & "|P0101V03_n803_m11_d.png|P0101V03_n803_m11_d.png|P0101V03_n803_m11_d.png|P0101V03_n803_m11_d.png" 'Bild 0001
        MDIALOG(1, 104) = MDIALOG(1, 104) & "|P0101V03_n803_m16_d.png|P0101V03_n803_m16_d.png|P0101V03_n803_m16_d.png|P0101V03_n803_m16_d.png" 'Bild 0006
        MDIALOG(1, 105) = MDIALOG(1, 105) & "|P0101V03_n803_m13_d.png|P0101V03_n803_m13_d.png|P0101V03_n803_m13_d.png|P0101V03_n803_m13_d.png" 'Bild 0005

        MDIALOG(1, 106) = MDIALOG(1, 106) & "|P0101V03_n803_m11_a.png|P0101V03_n803_m11_a.png|P0101V03_n803_m11_a.png|P0101V03_n803_m11_a.png" 'Bild 0001
        MDIALOG(1, 107) = MDIALOG(1, 107) & "|P0101V03_n803_m16_a.png|P0101V03_n803_m16_a.png|P0101V03_n803_m16_a.png|P0101V03_n803_m16_a.png" 'Bild 0006
        MDIALOG(1, 108) = MDIALOG(1, 108) & "|P0101V03_n803_m13_a.png|P0101V03_n803_m13_a.png|P0101V03_n803_m13_a.png|P0101V03_n803_m13_a.png" 'Bild 0005

        ' Weld-end image names carry two trailing blanks so each field has the width of the
        ' suffixed names, for example "P0101V03_n803_m12.png  " against "P0101V03_n803_m12_d.png"
        ' at 23 characters each; the blanks stay part of the field text.
        MDIALOG(1, 109) = MDIALOG(1, 109) & "|P0101V03_n803_m12.png  |P0101V03_n803_m12.png  |P0101V03_n803_m12.png  |P0101V03_n803_m12.png  " 'Bild 0002
        MDIALOG(1, 110) = MDIALOG(1, 110) & "|P0101V03_n803_m14.png  |P0101V03_n803_m14.png  |P0101V03_n803_m14.png  |P0101V03_n803_m14.png  " 'Bild 0005

        MDIALOG(1, 111) = MDIALOG(1, 111) & "|P0101V03_n803_m12_d.png|P0101V03_n803_m12_d.png|P0101V03_n803_m12_d.png|P0101V03_n803_m12_d.png" 'Bild 0002
        ' Drive-left records with TGS, slots 110, 112 and 114, get m14 because their base image is
        ' m4.
        MDIALOG(1, 112) = MDIALOG(1, 112) & "|P0101V03_n803_m14_d.png|P0101V03_n803_m14_d.png|P0101V03_n803_m14_d.png|P0101V03_n803_m14_d.png" 'Bild 0005

        MDIALOG(1, 113) = MDIALOG(1, 113) & "|P0101V03_n803_m12_a.png|P0101V03_n803_m12_a.png|P0101V03_n803_m12_a.png|P0101V03_n803_m12_a.png" 'Bild 0002
        MDIALOG(1, 114) = MDIALOG(1, 114) & "|P0101V03_n803_m14_a.png|P0101V03_n803_m14_a.png|P0101V03_n803_m14_a.png|P0101V03_n803_m14_a.png" 'Bild 0005

        MDIALOG(1, 115) = MDIALOG(1, 115) & "|P0101V03_n803_m15.png  |P0101V03_n803_m15.png  |P0101V03_n803_m15.png  |P0101V03_n803_m15.png  " 'Bild 0003
        ' Drive-right records get m15 from base m5 and m17 from base m7, following the same
        ' insert-a-1 rule.
        MDIALOG(1, 116) = MDIALOG(1, 116) & "|P0101V03_n803_m17.png  |P0101V03_n803_m17.png  |P0101V03_n803_m17.png  |P0101V03_n803_m17.png  " 'Bild 0007

        MDIALOG(1, 117) = MDIALOG(1, 117) & "|P0101V03_n803_m15_d.png|P0101V03_n803_m15_d.png|P0101V03_n803_m15_d.png|P0101V03_n803_m15_d.png" 'Bild 0003
        MDIALOG(1, 118) = MDIALOG(1, 118) & "|P0101V03_n803_m17_d.png|P0101V03_n803_m17_d.png|P0101V03_n803_m17_d.png|P0101V03_n803_m17_d.png" 'Bild 0007

        MDIALOG(1, 119) = MDIALOG(1, 119) & "|P0101V03_n803_m15_a.png|P0101V03_n803_m15_a.png|P0101V03_n803_m15_a.png|P0101V03_n803_m15_a.png" 'Bild 0003
        ' Slot 120 is the last record of this block to be extended; slots 130 to 141 and 160 to
        ' 161 are not appended to and keep 16 fields.
        MDIALOG(1, 120) = MDIALOG(1, 120) & "|P0101V03_n803_m17_a.png|P0101V03_n803_m17_a.png|P0101V03_n803_m17_a.png|P0101V03_n803_m17_a.png" 'Bild 0007


        '************************************************************************************************************************
        ' DN-Bereich
        '   Kleine Klappe bis DN300    Große Klappe  ab DN300
        '************************************************************************************************************************
        ' bis DN300
        MDIALOG(1, 130) = "J|803-331   |ohne Antrieb   |Schweißenden   |               |0001|Rückschlagklappe    |" & "000" & "|P0101V03_a803_bild1.png|S|N|N|R|P0101V03_a803_bild1.png|P0101V03_a803_bild1.png|P0101V03_a803_bild1.png"  ' Bild 0001
        ' Slots 130 to 141 form a second 803 block with ordinals 0001 to 0012, equal to the slot
        ' minus 129, and the same layout and field 7 codes as slots 100 to 120.
        MDIALOG(1, 131) = "J|803-331   |ohne Antrieb   |Schweißenden   |TGS 40, Rechts |0002|Rückschlagklappe    |" & "005|P0101V03_a803_bild3.png|S|N|R|R|P0101V03_a803_bild3.png|P0101V03_a803_bild3.png|P0101V03_a803_bild3.png"  ' Bild 0005

        ' In this block every record has J in field 0, flange records included, and DIN and ANSI
        ' records share their images: slots 132 and 134 both use bild5, 133 and 135 both use
        ' bild7.
        MDIALOG(1, 132) = "J|803-331   |ohne Antrieb   |DIN-Flansche   |               |0003|Rückschlagklappe    |" & "000" & "|P0101V03_a803_bild5.png|D|N|N|R|P0101V03_a803_bild5.png|P0101V03_a803_bild5.png|P0101V03_a803_bild5.png"  ' Bild 0001
        MDIALOG(1, 133) = "J|803-331   |ohne Antrieb   |DIN-Flansche   |TGS 40, Rechts |0004|Rückschlagklappe    |" & "005|P0101V03_a803_bild7.png|D|N|R|R|P0101V03_a803_bild7.png|P0101V03_a803_bild7.png|P0101V03_a803_bild7.png"  ' Bild 0005

        MDIALOG(1, 134) = "J|803-331   |ohne Antrieb   |ANSI-Flansche  |               |0005|Rückschlagklappe    |" & "000" & "|P0101V03_a803_bild5.png|A|N|N|R|P0101V03_a803_bild5.png|P0101V03_a803_bild5.png|P0101V03_a803_bild5.png"  ' Bild 0001
        MDIALOG(1, 135) = "J|803-331   |ohne Antrieb   |ANSI-Flansche  |TGS 40, Rechts |0006|Rückschlagklappe    |" & "005|P0101V03_a803_bild7.png|A|N|R|R|P0101V03_a803_bild7.png|P0101V03_a803_bild7.png|P0101V03_a803_bild7.png"  ' Bild 0005

        ' The drive records in this block are all drive-left (L in field 10) with codes 001 and
        ' 002; there are no drive-right records among slots 130 to 141.
        MDIALOG(1, 136) = "J|803-332   |Antrieb, Links |Schweißenden   |               |0007|Rückschlagklappe    |" & "001|P0101V03_a803_bild2.png|S|L|N|R|P0101V03_a803_bild2.png|P0101V03_a803_bild2.png|P0101V03_a803_bild2.png"  ' Bild 0001
        MDIALOG(1, 137) = "J|803-332   |Antrieb, Links |Schweißenden   |TGS 40         |0008|Rückschlagklappe    |" & "002|P0101V03_a803_bild4.png|S|L|R|R|P0101V03_a803_bild4.png|P0101V03_a803_bild4.png|P0101V03_a803_bild4.png"  ' Bild 0005

        MDIALOG(1, 138) = "J|803-332   |Antrieb, Links |DIN-Flansche   |               |0009|Rückschlagklappe    |" & "001|P0101V03_a803_bild6.png|D|L|N|R|P0101V03_a803_bild6.png|P0101V03_a803_bild6.png|P0101V03_a803_bild6.png"  ' Bild 0002
        MDIALOG(1, 139) = "J|803-332   |Antrieb, Links |DIN-Flansche   |TGS 40         |0010|Rückschlagklappe    |" & "002|P0101V03_a803_bild8.png|D|L|R|R|P0101V03_a803_bild8.png|P0101V03_a803_bild8.png|P0101V03_a803_bild8.png"  ' Bild 0005

        MDIALOG(1, 140) = "J|803-332   |Antrieb, Links |ANSI-Flansche  |               |0011|Rückschlagklappe    |" & "001|P0101V03_a803_bild6.png|A|L|N|R|P0101V03_a803_bild6.png|P0101V03_a803_bild6.png|P0101V03_a803_bild6.png"  ' Bild 0002
        ' Slot 141 closes this block; the next record index used is 160, so 142 to 159 are not
        ' written by this method.
        MDIALOG(1, 141) = "J|803-332   |Antrieb, Links |ANSI-Flansche  |TGS 40         |0012|Rückschlagklappe    |" & "002|P0101V03_a803_bild8.png|A|L|R|R|P0101V03_a803_bild8.png|P0101V03_a803_bild8.png|P0101V03_a803_bild8.png"  ' Bild 0005

        '************************************************************************************************************************
        ' 801
        '   Kleine Klappe bis DN500    Große Klappe  ab DN300

        '************************************************************************************************************************
        MDIALOG(1, 160) = "J|801-254   |Antrieb, Links |Schweißenden   |               |0010|Stellklappe         |" & "001|P0101V03_801_m1.png    |S|L|N|S|P0101V03_801_m1.png    |P0101V03_801_m3.png    |P0101V03_801_m3.png   "  ' Bild 0001
        ' The two 801 records reuse ordinals 0010 and 0016, as in the drive-left and drive-right
        ' weld records at slots 109 and 115, carry S in field 12 to match "Stellklappe" in field
        ' 6, and point fields 14 and 15 at a different image (m3, m4) than fields 8 and 13.
        MDIALOG(1, 161) = "J|801-255   |Antrieb, Rechts|Schweißenden   |               |0016|Stellklappe         |" & "003|P0101V03_801_m2.png    |S|R|N|S|P0101V03_801_m2.png    |P0101V03_801_m4.png    |P0101V03_801_m4.png   "  ' Bild 0003

        '************************************************************************************************************************
        ' 802
        '   Kleine Klappe bis DN300    Große Klappe  ab DN300
        ' Rest    TGS - Spalte    Abmessung - Spalte    Text

        '************************************************************************************************************************
        ' bis DN300
        MDIALOG(1, 190) = "N|802-      |ohne Antrieb   |Schweißenden   |               |0001|Rückschlagklappe    |" & "000" & "|P0101V03_802_m1.png    |S|N|N|R|P0101V03_802_m1.png    |P0101V03_802_m1.png    |P0101V03_802_m1.png    "  ' Bild 0001
        ' Slots 190 to 210 repeat for type 802 the layout, letters and field 7 codes of slots 100
        ' to 120 one for one, with ordinal equal to the slot minus 189, so slot 199 carries 0010.
        MDIALOG(1, 191) = "N|802-      |ohne Antrieb   |Schweißenden   |TGS 40, Links  |0002|Rückschlagklappe    |" & "006|P0101V03_802_m6.png    |S|N|L|R|P0101V03_802_m6.png    |P0101V03_802_m6.png    |P0101V03_802_m6.png    "  ' Bild 0005

        ' The records without drive carry only the prefix "802-" padded to field width as part
        ' number, while the drive records carry full numbers such as 802-254L.
        MDIALOG(1, 192) = "N|802-      |ohne Antrieb   |Schweißenden   |TGS 40, Rechts |0003|Rückschlagklappe    |" & "005|P0101V03_802_m3.png    |S|N|R|R|P0101V03_802_m3.png    |P0101V03_802_m3.png    |P0101V03_802_m3.png    "  ' Bild 0006

        MDIALOG(1, 193) = "N|802-      |ohne Antrieb   |DIN-Flansche   |               |0004|Rückschlagklappe    |" & "000" & "|P0101V03_802_m1_d.png  |D|N|N|R|P0101V03_802_m1_d.png  |P0101V03_802_m1_d.png  |P0101V03_802_m1_d.png  "  ' Bild 0007
        ' As in the 803 block, the DIN records take the _d image names and D in field 9; in the
        ' Links record L sits in field 11 and code 006 in field 7.
        MDIALOG(1, 194) = "N|802-      |ohne Antrieb   |DIN-Flansche   |TGS 40, Links  |0005|Rückschlagklappe    |" & "006|P0101V03_802_m6_d.png  |D|N|L|R|P0101V03_802_m6_d.png  |P0101V03_802_m6_d.png  |P0101V03_802_m6_d.png  "  ' Bild 0008

        MDIALOG(1, 195) = "N|802-      |ohne Antrieb   |DIN-Flansche   |TGS 40, Rechts |0006|Rückschlagklappe    |" & "005|P0101V03_802_m3_d.png  |D|N|R|R|P0101V03_802_m3_d.png  |P0101V03_802_m3_d.png  |P0101V03_802_m3_d.png  "  ' Bild 0009

        MDIALOG(1, 196) = "N|802-      |ohne Antrieb   |ANSI-Flansche  |               |0007|Rückschlagklappe    |" & "000" & "|P0101V03_802_m1_a.png  |A|N|N|R|P0101V03_802_m1_a.png  |P0101V03_802_m1_a.png  |P0101V03_802_m1_a.png  "  ' Bild 0007
        MDIALOG(1, 197) = "N|802-      |ohne Antrieb   |ANSI-Flansche  |TGS 40, Links  |0008|Rückschlagklappe    |" & "006|P0101V03_802_m6_a.png  |A|N|L|R|P0101V03_802_m6_a.png  |P0101V03_802_m6_a.png  |P0101V03_802_m6_a.png  "  ' Bild 0008

        MDIALOG(1, 198) = "N|802-      |ohne Antrieb   |ANSI-Flansche  |TGS 40, Rechts |0009|Rückschlagklappe    |" & "005|P0101V03_802_m3_a.png  |A|N|R|R|P0101V03_802_m3_a.png  |P0101V03_802_m3_a.png  |P0101V03_802_m3_a.png  "  ' Bild 0009

        ' Schweißenden
        MDIALOG(1, 199) = "J|802-254L  |Antrieb, Links |Schweißenden   |               |0010|Rückschlagklappe    |" & "001|P0101V03_802_m2.png    |S|L|N|R|P0101V03_802_m2.png    |P0101V03_802_m2.png    |P0101V03_802_m2.png    "  ' Bild 0002
        ' "TGS 40" without a side together with a left drive gives R in field 11, as in slot 110.
        MDIALOG(1, 200) = "J|802-254LR |Antrieb, Links |Schweißenden   |TGS 40         |0011|Rückschlagklappe    |" & "002|P0101V03_802_m4.png    |S|L|R|R|P0101V03_802_m4.png    |P0101V03_802_m4.png    |P0101V03_802_m4.png    "  ' Bild 0005

        ' DIN-Flansche
        MDIALOG(1, 201) = "N|802-254L  |Antrieb, Links |DIN-Flansche   |               |0012|Rückschlagklappe    |" & "001|P0101V03_802_m2_d.png  |D|L|N|R|P0101V03_802_m2_d.png  |P0101V03_802_m2_d.png  |P0101V03_802_m2_d.png  "  ' Bild 0002
        MDIALOG(1, 202) = "N|802-254LR |Antrieb, Links |DIN-Flansche   |TGS 40         |0013|Rückschlagklappe    |" & "002|P0101V03_802_m4_d.png  |D|L|R|R|P0101V03_802_m4_d.png  |P0101V03_802_m4_d.png  |P0101V03_802_m4_d.png  "  ' Bild 0005

        ' ANSI-Flansche
        MDIALOG(1, 203) = "N|802-254L  |Antrieb, Links |ANSI-Flansche  |               |0014|Rückschlagklappe    |" & "001|P0101V03_802_m2_a.png  |A|L|N|R|P0101V03_802_m2_a.png  |P0101V03_802_m2_a.png  |P0101V03_802_m2_a.png  "  ' Bild 0002
        MDIALOG(1, 204) = "N|802-254LR |Antrieb, Links |ANSI-Flansche  |TGS 40         |0015|Rückschlagklappe    |" & "002|P0101V03_802_m4_a.png  |A|L|R|R|P0101V03_802_m4_a.png  |P0101V03_802_m4_a.png  |P0101V03_802_m4_a.png  "  ' Bild 0005

        ' Schweißenden
        MDIALOG(1, 205) = "J|802-255R  |Antrieb, Rechts|Schweißenden   |               |0016|Rückschlagklappe    |" & "003|P0101V03_802_m5.png    |S|R|N|R|P0101V03_802_m5.png    |P0101V03_802_m5.png    |P0101V03_802_m5.png    "  ' Bild 0003
        ' With a right drive the sideless TGS gives L in field 11 and code 004, as in slot 116.
        MDIALOG(1, 206) = "J|802-255RL |Antrieb, Rechts|Schweißenden   |TGS 40         |0017|Rückschlagklappe    |" & "004|P0101V03_802_m7.png    |S|R|L|R|P0101V03_802_m7.png    |P0101V03_802_m7.png    |P0101V03_802_m7.png    "  ' Bild 0007

        ' DIN-Flansche
        MDIALOG(1, 207) = "N|802-255R  |Antrieb, Rechts|DIN-Flansche   |               |0018|Rückschlagklappe    |" & "003|P0101V03_802_m5_d.png  |D|R|N|R|P0101V03_802_m5_d.png  |P0101V03_802_m5_d.png  |P0101V03_802_m5_d.png  "  ' Bild 0003
        MDIALOG(1, 208) = "N|802-255RL |Antrieb, Rechts|DIN-Flansche   |TGS 40         |0019|Rückschlagklappe    |" & "004|P0101V03_802_m7_d.png  |D|R|L|R|P0101V03_802_m7_d.png  |P0101V03_802_m7_d.png  |P0101V03_802_m7_d.png  "  ' Bild 0007

        ' ANSI-Flansche
        MDIALOG(1, 209) = "N|802-255R  |Antrieb, Rechts|ANSI-Flansche  |               |0020|Rückschlagklappe    |" & "003|P0101V03_802_m5_a.png  |A|R|N|R|P0101V03_802_m5_a.png  |P0101V03_802_m5_a.png  |P0101V03_802_m5_a.png  "  ' Bild 0003
        MDIALOG(1, 210) = "N|802-255RL |Antrieb, Rechts|ANSI-Flansche  |TGS 40         |0021|Rückschlagklappe    |" & "004|P0101V03_802_m7_a.png  |A|R|L|R|P0101V03_802_m7_a.png  |P0101V03_802_m7_a.png  |P0101V03_802_m7_a.png  "  ' Bild 0007


        ' As for the 803 records, these appends extend every 802 record to 20 fields and must stay
        ' after the base assignments; the names follow the same rule, the base m1 of slot 190
        ' becoming m11.
        MDIALOG(1, 190) = MDIALOG(1, 190) & "|P0101V03_802_m11.png  |P0101V03_802_m11.png  |P0101V03_802_m11.png  |P0101V03_802_m11.png  " 'Bild 0005
        MDIALOG(1, 191) = MDIALOG(1, 191) & "|P0101V03_802_m16.png  |P0101V03_802_m16.png  |P0101V03_802_m16.png  |P0101V03_802_m16.png  " 'Bild 0006
        MDIALOG(1, 192) = MDIALOG(1, 192) & "|P0101V03_802_m13.png  |P0101V03_802_m13.png  |P0101V03_802_m13.png  |P0101V03_802_m13.png  " 'Bild 0005

        ' DIN records keep the _d suffix in the appended names, so 193 to 195 add m11_d, m16_d and
        ' m13_d.
        MDIALOG(1, 193) = MDIALOG(1, 193) & "|P0101V03_802_m11_d.png|P0101V03_802_m11_d.png|P0101V03_802_m11_d.png|P0101V03_802_m11_d.png" 'Bild 0005
        MDIALOG(1, 194) = MDIALOG(1, 194) & "|P0101V03_802_m16_d.png|P0101V03_802_m16_d.png|P0101V03_802_m16_d.png|P0101V03_802_m16_d.png" 'Bild 0006
        MDIALOG(1, 195) = MDIALOG(1, 195) & "|P0101V03_802_m13_d.png|P0101V03_802_m13_d.png|P0101V03_802_m13_d.png|P0101V03_802_m13_d.png" 'Bild 0005

        MDIALOG(1, 196) = MDIALOG(1, 196) & "|P0101V03_802_m11_a.png|P0101V03_802_m11_a.png|P0101V03_802_m11_a.png|P0101V03_802_m11_a.png" 'Bild 0005
        MDIALOG(1, 197) = MDIALOG(1, 197) & "|P0101V03_802_m16_a.png|P0101V03_802_m16_a.png|P0101V03_802_m16_a.png|P0101V03_802_m16_a.png" 'Bild 0006
        MDIALOG(1, 198) = MDIALOG(1, 198) & "|P0101V03_802_m13_a.png|P0101V03_802_m13_a.png|P0101V03_802_m13_a.png|P0101V03_802_m13_a.png" 'Bild 0005

        ' Drive-left records 199 and 200 get m12 and m14 from their base images m2 and m4.
        MDIALOG(1, 199) = MDIALOG(1, 199) & "|P0101V03_802_m12.png  |P0101V03_802_m12.png  |P0101V03_802_m12.png  |P0101V03_802_m12.png  " 'Bild 0005
        MDIALOG(1, 200) = MDIALOG(1, 200) & "|P0101V03_802_m14.png  |P0101V03_802_m14.png  |P0101V03_802_m14.png  |P0101V03_802_m14.png  " 'Bild 0005

        MDIALOG(1, 201) = MDIALOG(1, 201) & "|P0101V03_802_m12_d.png|P0101V03_802_m12_d.png|P0101V03_802_m12_d.png|P0101V03_802_m12_d.png" 'Bild 0005
        MDIALOG(1, 202) = MDIALOG(1, 202) & "|P0101V03_802_m14_d.png|P0101V03_802_m14_d.png|P0101V03_802_m14_d.png|P0101V03_802_m14_d.png" 'Bild 0005

        MDIALOG(1, 203) = MDIALOG(1, 203) & "|P0101V03_802_m12_a.png|P0101V03_802_m12_a.png|P0101V03_802_m12_a.png|P0101V03_802_m12_a.png" 'Bild 0005
        MDIALOG(1, 204) = MDIALOG(1, 204) & "|P0101V03_802_m14_a.png|P0101V03_802_m14_a.png|P0101V03_802_m14_a.png|P0101V03_802_m14_a.png" 'Bild 0005

        ' Drive-right records 205 and 206 get m15 and m17 from base images m5 and m7.
        MDIALOG(1, 205) = MDIALOG(1, 205) & "|P0101V03_802_m15.png  |P0101V03_802_m15.png  |P0101V03_802_m15.png  |P0101V03_802_m15.png  " 'Bild 0003
        MDIALOG(1, 206) = MDIALOG(1, 206) & "|P0101V03_802_m17.png  |P0101V03_802_m17.png  |P0101V03_802_m17.png  |P0101V03_802_m17.png  " 'Bild 0007

        MDIALOG(1, 207) = MDIALOG(1, 207) & "|P0101V03_802_m15_d.png|P0101V03_802_m15_d.png|P0101V03_802_m15_d.png|P0101V03_802_m15_d.png" 'Bild 0003
        MDIALOG(1, 208) = MDIALOG(1, 208) & "|P0101V03_802_m17_d.png|P0101V03_802_m17_d.png|P0101V03_802_m17_d.png|P0101V03_802_m17_d.png" 'Bild 0007

        MDIALOG(1, 209) = MDIALOG(1, 209) & "|P0101V03_802_m15_a.png|P0101V03_802_m15_a.png|P0101V03_802_m15_a.png|P0101V03_802_m15_a.png" 'Bild 0003
        ' Slot 210 ends the catalogue; all 21 records of the 802 block now have 20 fields,
        ' matching slots 100 to 120.
        MDIALOG(1, 210) = MDIALOG(1, 210) & "|P0101V03_802_m17_a.png|P0101V03_802_m17_a.png|P0101V03_802_m17_a.png|P0101V03_802_m17_a.png" 'Bild 0007

        ' Slot 249 is the message that no design is possible without the spreadsheet application;
        ' slots 250 to 256 are load-case captions and the two diagram labels.
        MDIALOG(1, 249) = "Ohne EXCEL ist eine Auslegung nicht möglich !"
        MDIALOG(1, 250) = "Lastfallbezeichnung"
        MDIALOG(1, 251) = "Auslegungsdaten"
        ' Slots 252 and 253 are the load-case checks: at least one load case must be active, and
        ' an active one must be complete.
        MDIALOG(1, 252) = "Sie müssen mindestens einen Lastfall aktivieren."
        MDIALOG(1, 253) = "Bitte vervollständigen Sie die Eingaben für den Lastfall X."
        MDIALOG(1, 254) = "Bezogen auf Auslegungstemperatur (Langzeit)"
        MDIALOG(1, 255) = "Diagramm Öffnungswinkel"
        MDIALOG(1, 256) = "Diagramm Zeta-Wert"
        ' Slot 297 keeps a trailing blank after the word, so any text joined to it stays
        ' separated.
        MDIALOG(1, 297) = "Lastfall "
        ' Slots 298 to 309 and 327 to 329 are result labels padded with blanks so that the colon
        ' stands in the same column in each, which keeps values printed after them aligned.
        MDIALOG(1, 298) = "DN-Eintritt                 : " ' Base
        MDIALOG(1, 299) = "DN-Sitzdurchmesser          : " ' Base
        ' Slot 328 is assigned ahead of 300 although its index is higher; each assignment fills
        ' its own slot, so the order among these plain assignments has no effect. 300 to 302 and
        ' 328 are alternative medium lines, 328 with "-/-" in place of a medium name.
        MDIALOG(1, 328) = "Medium                      : -/-"
        MDIALOG(1, 300) = "Medium                      : Sattdampf" ' Base
        MDIALOG(1, 301) = "Medium                      : Überhitzter Dampf" ' Base
        MDIALOG(1, 302) = "Medium                      : Wasser" ' Base
        MDIALOG(1, 303) = "Dichte                      : " ' Base
        MDIALOG(1, 304) = "Öffnungswinkel              : " ' Base
        MDIALOG(1, 305) = "Druckverlust                : " ' Base
        MDIALOG(1, 306) = "Geschwindigkeit am Eintritt : " ' Base
        MDIALOG(1, 307) = "Geschwindigkeit am Sitz     : " ' Base
        MDIALOG(1, 308) = "Zeta-Wert am Eintritt       : " ' Base
        MDIALOG(1, 309) = "Zeta-Wert am Sitz           : " ' Base
        MDIALOG(1, 327) = "Massenstrom bei 10° (Grad)  : " ' Base
        MDIALOG(1, 329) = "Abweichung in Prozent +/-   : " ' Base
        ' Slots 310 to 313 are two-line column headers, name on the first line and symbol with
        ' unit on the second, joined with Utility.Utility_NL.
        MDIALOG(1, 310) = "Axialkraft" & Utility.Utility_NL & "Fax [kN]"
        MDIALOG(1, 311) = "Radialkraft" & Utility.Utility_NL & "Q [kN]"
        MDIALOG(1, 312) = "Biegemoment" & Utility.Utility_NL & "Mb [Nm]"
        MDIALOG(1, 313) = "Torsionsmoment" & Utility.Utility_NL & "Md [Nm]"
        MDIALOG(1, 314) = "Zuläsige Lasten"
        ' Slots 315 to 317 use the same two-line form for the three displacement components, each
        ' with unit mm on its second line.
        MDIALOG(1, 315) = "ΔX" & Utility.Utility_NL & "[mm]"
        MDIALOG(1, 316) = "ΔY" & Utility.Utility_NL & "[mm]"
        MDIALOG(1, 317) = "ΔZ" & Utility.Utility_NL & "[mm]"
        MDIALOG(1, 318) = "Thermische Dehnung der Anschlusspunkte bezogen auf das Koordinatensystem"
        ' Slots 319 to 321 name the three connection points (inlet, outlet, drain) that the load
        ' and displacement columns refer to.
        MDIALOG(1, 319) = "Eintritt"
        MDIALOG(1, 320) = "Austritt"
        MDIALOG(1, 321) = "Entwässerung"
        ' Slots 322 to 326 form another multi-line note, one line per slot, with 324 empty as a
        ' blank separator line.
        MDIALOG(1, 322) = "Die hier gemachten Eingaben werden solange auf jedem Ausdruck angezeigt"
        MDIALOG(1, 323) = "und mit der Auslegung gespeichert, bis sie gelöscht werden."
        MDIALOG(1, 324) = ""
        MDIALOG(1, 325) = "Wenn ein Eingabefeld geändert oder gelöscht wird,"
        MDIALOG(1, 326) = "dann wird eine vorhandene Klappenauslegung gelöscht."
        ' Slots 330 to 332 are a three-line warning for a load case that yields an opening angle
        ' below 10 degrees, one sentence per slot.
        MDIALOG(1, 330) = "Der Lastfall ergibt einen Öffnungswinkel der Rückschlagklappe von kleiner als 10°."
        MDIALOG(1, 331) = "Dies kann zu Oszillationen des Öffnungswinkels (chattering) führen."
        MDIALOG(1, 332) = "Es wird empfohlen, die Prozessparameter anzupassen oder einen geringeren Sitzdurchmesser auszuwählen."
        ' Slot 340 is the last text written; it is the click hint for showing the large
        ' dimensioned sketch.
        MDIALOG(1, 340) = "CLICK = Große Skizze mit Baumassen anzeigen."
    End Sub

End Module
