Option Strict On
Option Explicit On
Partial Module DiaText

    ''' <summary>
    ''' Fills the German texts into the shared tables MDIALOG, BDIALOG, IDIALOG and info28dialog,
    ''' which the user interface reads. The routine only assigns and never clears a table first. Any
    ''' index it does not name keeps whatever text an earlier fill left there. Running it again
    ''' rewrites the same slots with the same texts.
    ''' </summary>
    Public Sub DialogBelegenDEU()

        ' With On Error Resume Next, a failing assignment is skipped without any message and the
        ' next line runs. An index outside an array's bounds therefore leaves that slot unset
        ' instead of stopping the fill. The arrays must reach at least first index 39 by second
        ' index 315 for MDIALOG, 139 for BDIALOG, 2 by 1 for IDIALOG and 5 by 4 for info28dialog.
        On Error Resume Next

        ' The two title fields must be set before MDIALOG(1, 1), which joins them into one text
        ' further down. Moving these lines below that point would build the heading from stale
        ' titles.
        Utility_ModulTitel = DiaTextGlobal.P0100V04DeuTitel0
        ' If this assignment raises an error, On Error Resume Next skips it and the field keeps
        ' its value from before the call. MDIALOG(1, 1) then shows that older second title inside
        ' its square brackets.
        Utility_ModulTitel1 = DiaTextGlobal.P0100V04DeuTitel1
        ' Only the exact value "[SEP]" switches to the second pair of titles. Any other value,
        ' including an empty one, keeps the pair set just above.
        If (Utility_Diverses = "[SEP]") Then
            ' If Utility_Diverses is Nothing, the VB = operator compares it as an empty string, so
            ' no exception occurs and the branch is not taken. When the branch runs, both titles
            ' are replaced one after the other from the second source.
            Utility_ModulTitel = DiaTextGlobal.P0109V04DeuTitel0
            Utility_ModulTitel1 = DiaTextGlobal.P0109V04DeuTitel1
        End If

        '14 Kopfdialog
        MDIALOG(0, 0) = "CLICK = Grössere Skizze zur besseren Lesbarkeit anzeigen"
        ' Row 0 of MDIALOG is filled in separate blocks of its second index: 0 to 4, 10 to 23, 30,
        ' 50 to 52, 250 to 264 and 300 to 306. The gaps between the blocks are never assigned
        ' here, so they keep whatever they held before the call.
        MDIALOG(0, 1) = "Dokument in Bearbeitung"
        MDIALOG(0, 2) = "Berechnungsstatus"
        ' The version is joined into the text at fill time. If Utility_ModulVersionKomplett
        ' changes later, this entry shows the old version until the routine runs again.
        MDIALOG(0, 3) = "Eindeutige Modulkennung , Version:" & Utility_ModulVersionKomplett
        ' Like the H= and T= entries at MDIALOG(8, 102) and (8, 103), this text starts with a
        ' one-letter code and an equals sign, so the letter and its meaning travel together in one
        ' string.
        MDIALOG(0, 4) = "T=Modul wurde verändert"

        ' Indices 10 to 23 are filled in one unbroken run, one text per command. Index 30 stands
        ' apart after the six slots 24 to 29, which this routine never touches.
        MDIALOG(0, 10) = "Modul beenden"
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
        MDIALOG(0, 22) = "EXCEL-Ausgang, Anlegen von EXCEL Listen aller im aktuellen Datenordner vorhandenen Sicherheitsventilen"
        MDIALOG(0, 23) = "Informationen zur Welvenor GmbH"

        MDIALOG(0, 30) = "FAQ und Hintergrund Informationen (Wissensdatenbank)"

        ' Entries 50 to 52 are the three step controls: leave, one step back and one step forward.
        ' The back and forward texts differ only in their last word, which is in capitals in both.
        MDIALOG(0, 50) = "Funktion verlassen"
        MDIALOG(0, 51) = "Ein Auslegungsschritt ZURÜCK"
        MDIALOG(0, 52) = "Ein Auslegungsschritt VORWÄRTS"

        ' Index 250 heads the output block. The sheet labels follow from 251, the explanation of
        ' the sheet choice is at 261, and two emptied slots and the cross-section label fill 262
        ' to 264.
        MDIALOG(0, 250) = "WORD-Ausgabe"
        ' The sheet number is the index minus 250. For example, 251 is sheet 1 and 260 is sheet
        ' 10.
        MDIALOG(0, 251) = "Datenblatt 1"
        ' Only 251 and 252 use the word Datenblatt. From 253 onward the label is the shorter
        ' Blatt, so the ten sheet labels do not share one prefix and only their index ties them
        ' together.
        MDIALOG(0, 252) = "Datenblatt 2"
        MDIALOG(0, 253) = "Blatt 3"
        MDIALOG(0, 254) = "Blatt 4"
        MDIALOG(0, 255) = "Blatt 5"
        MDIALOG(0, 256) = "Blatt 6"
        MDIALOG(0, 257) = "Blatt 7"
        MDIALOG(0, 258) = "Blatt 8"
        MDIALOG(0, 259) = "Blatt 9"
        MDIALOG(0, 260) = "Blatt 10"
        ' The statement runs over four source lines, with implicit continuation after each &. The
        ' double Utility_NL in the middle leaves an empty line, so the user sees two paragraphs of
        ' two lines each: the sheet choice first, then how long the setting is kept.
        MDIALOG(0, 261) = "Die WORD-Ausgabe kann aus 2 Blatt (Default) bestehen. 'Blatt 1' und 'Blatt 2' sind markiert. " & Utility_NL &
                    "Je nach Markierung kann nur das 'Blatt 1' oder das 'Blatt 2' erstellt werden." & Utility_NL &
            Utility_NL & "Die Einstellung wird solange bentuzt bis sie geändert wird." & Utility_NL &
                    "Die gespeicherte Einstellung wird auch bei der WORD-Ausgabe aus der Verwaltungsoberfläche (BABSY32) benutzt."
        ' An empty string is still an assignment. Unlike skipping the index, it wipes text an
        ' earlier fill may have left in this slot.
        MDIALOG(0, 262) = ""
        MDIALOG(0, 263) = ""
        ' The same word labels the cross-section form option at MDIALOG(13, 6). With a sheet
        ' number added, it is also the progress entry at 304.
        MDIALOG(0, 264) = "Querschnittsberechnung"

        ' Entries 302 to 304 repeat the sheet names of 251, 252 and 264, the last one with a sheet
        ' suffix, and 305 and 306 are emptied like 262 and 263. Both lists therefore have the same
        ' shape: two data sheets, one cross-section sheet, then two empty slots.
        MDIALOG(0, 300) = "WORD-Dokument Erstellung läuft ..."
        MDIALOG(0, 301) = "Aktion"
        MDIALOG(0, 302) = "Datenblatt 1"
        MDIALOG(0, 303) = "Datenblatt 2"
        MDIALOG(0, 304) = "Querschnittsberechnung Blatt 1"
        MDIALOG(0, 305) = ""
        MDIALOG(0, 306) = ""

        '15 Warn/Fehler Memory
        ' Ändern beachten die Datenbank 15
        BDIALOG(1) = "Zeta-Wert Eintritt darf maximal 100 betragen                     "
        ' BDIALOG has a single index. Entries 1 to 30 are padded with trailing blanks to 65
        ' characters. For example, the 44 characters of entry 1 are followed by 21 blanks, while
        ' entry 21, which already has 65 characters, gets none.
        BDIALOG(2) = "Zeta-Wert Austritt darf maximal 100 betragen                     "
        BDIALOG(3) = "Ventil nicht einsetzbar (Medium,Gegendruck/Temperatur)           "
        ' The bracketed fields [W1 ...] and [W2 ...] are kept in the text exactly as written.
        ' Altering their spelling or brackets changes what a search for them finds, so leave them
        ' intact when rewording.
        BDIALOG(4) = "Ansprechdruck [W1 BAR] zu niedrig, mindestens [W2 BAR]           "
        BDIALOG(5) = "Ansprechdruck [W1 BAR] zu hoch, maximal [W2 BAR]                 "
        ' Entries 6 and 7 differ only in the side they name, inlet or outlet, and state the same
        ' 90 % limit for both.
        BDIALOG(6) = "Rohr Eintritt kleiner als 90 % des Ventileintritts               "
        BDIALOG(7) = "Rohr Austritt kleiner als 90 % des Ventilaustritts               "
        BDIALOG(8) = "Austrittsdruck zu gross (15% ohne,50% mit Faltenbalg)            "
        BDIALOG(9) = "Austrittsdruck [W1 BAR] zu hoch                                  "
        BDIALOG(10) = "Kein einsetzbares Ventil gefunden , Rücksprache Welvenor          "
        BDIALOG(11) = "Diagrammgrenzen für KSH-Wert nach ASME überschritten             "
        ' Entries 12 and 15 carry the same text, so only their index tells the two cases apart.
        BDIALOG(12) = "Für überhitzten Dampf Druck und/oder Temperatur falsch           "
        ' Entries 13 and 98 both report a failed iteration. 13 has the padded short form, and 98
        ' has a Math.Fehler prefix and no padding.
        BDIALOG(13) = "Keine Lösung der Iteration                                       "
        BDIALOG(14) = "Diagrammgrenzen für x-Wert überschritten                         "
        BDIALOG(15) = "Für überhitzten Dampf Druck und/oder Temperatur falsch           "

        ' Entries 16 and 17 give a lower and an upper bound for one component test, each with one
        ' [W1 BAR] field. Entries 26 and 27 repeat the pair for a second test number, and 28 says
        ' the first test does not exist.
        BDIALOG(16) = "Bauteilprüfung nach VDTÜV 966 besteht erst ab [W1 BAR]           "
        BDIALOG(17) = "Bauteilprüfung nach VDTÜV 966 besteht nur bis [W1 BAR]           "
        BDIALOG(18) = "Fehler aus Dampftafel-Programm                                   "
        BDIALOG(19) = "Nur Druck oder Temperatur möglich                                "
        ' The text after W1 inside each bracket names the unit: BAR, bar, °C or %. Entries 21 and
        ' 23 use lower-case bar and the others upper case, so a search for a field has to use the
        ' exact case of the entry it targets.
        BDIALOG(20) = "Durchsatzunterschreitung von [W1 %] wurde toleriert              "
        ' This entry fills the full width with no padding. It needs both [W1 ...] and [W2 ...]
        ' fields because it states a range rather than one limit.
        BDIALOG(21) = "Ansprechdruck außerhalb Bereich VdTÜV 100/2 [W1 bar] bis [W2 BAR]"
        BDIALOG(22) = "Ansprechdruck unterhalb Bereich ASME VIII. Mindestens [W1 BAR]   "

        ' Entries 23 and 24 each take one limit, a pressure and a temperature, whereas entry 21
        ' takes a range with two fields.
        BDIALOG(23) = "Der maximale Druck beträgt [W1 bar]                              "
        BDIALOG(24) = "Die maximale Temperatur beträgt [W1 °C]                          "
        ' This is the only entry in the block with blanks inside its bracketed field. Leave them
        ' as they are so the entry keeps the shared width.
        BDIALOG(25) = "Druck und/oder Temperatur falsch, Siedetemperatur [W1 °C  ]      "
        BDIALOG(26) = "Bauteilprüfung nach VDTÜV 972 besteht erst ab [W1 BAR]           "
        BDIALOG(27) = "Bauteilprüfung nach VDTÜV 972 besteht nur bis [W1 BAR]           "
        BDIALOG(28) = "Keine Bauteilprüfung nach VDTÜV 966 vorhanden                    "

        ' Entries 11 and 30 differ only in the coefficient letter they name, KSH against KSC, and
        ' keep the same padding. Entries 14 and 29 name two more diagram limits.
        BDIALOG(29) = "Diagrammgrenzen EN ISO 4126 überschritten                        "
        BDIALOG(30) = "Diagrammgrenzen für KSC-Wert nach ASME überschritten             "

        '100.Wichtige Meldungen für keine Eingabe oder Wert außerhalb der  Liste
        BDIALOG(96) = "Math.Fehler : Keine Lösung möglich (Ursache: Berechnete Massenströme)"
        ' From here on, # stands where a value goes and ~ where the value it is compared with
        ' goes. The note "(pawirk > pamax)" in entry 132 shows this order. Keep both marks and the
        ' sign between them when editing.
        BDIALOG(97) = "Druckverlust am Eintritt zu gross   : # > ~"
        ' From entry 96 on, the texts carry no trailing blanks, so the 65-character width of
        ' entries 1 to 30 no longer holds. Indices 31 to 95 are not assigned at all and keep any
        ' earlier text.
        BDIALOG(98) = "Math.Fehler : Keine Lösung der Iteration möglich"
        BDIALOG(99) = "Materialcode nicht einsetzbar (Drücke und/oder Temperaturen)"
        BDIALOG(100) = "Konstruktion (Federhaube) bei gewähltem Medium nicht einsetzbar"
        'Fehlermeldungen
        BDIALOG(101) = "Ansprechdruck zu klein :  # < ~"
        ' Where an entry has a colon, it stands in column 37 for entries 102 to 116 and in column
        ' 24 for entry 101 and entries 121 to 139. The blanks before the colon set these two
        ' columns, so keep the label lengths when rewording.
        BDIALOG(102) = "Ansprechdruck nach API 526 zu gross :  # > ~"
        BDIALOG(103) = "Gegendruck nach API 526 zu hoch     :  # > ~"
        BDIALOG(104) = "Gegendruck nach API 526 zu hoch     :  # > ~"
        BDIALOG(105) = "Gegendruck nach API 526 zu hoch     :  # > ~"
        BDIALOG(106) = "Anschlussleitung am Eintritt ist kleiner als 90 % des Ventileintritts"
        BDIALOG(107) = "Anschlussleitung am Eintritt ist kleiner als 90 % des Ventileintritts"
        ' Entries 108, 111 and 112 carry no marks and only report that a kind of back pressure is
        ' present. 111 and 112 hold the same text.
        BDIALOG(108) = "Konstanter Gegendruck vorhanden"
        BDIALOG(109) = "Konstanter Gegendruck zu hoch       :  # > ~"
        BDIALOG(110) = "Konstanter Gegendruck zu hoch       :  # > ~"
        BDIALOG(111) = "Variabler Gegendruck vorhanden"
        BDIALOG(112) = "Variabler Gegendruck vorhanden"
        BDIALOG(113) = "Variabler Gegendruck zu hoch        :  # > ~"
        BDIALOG(114) = "Errechneter Gegendruck zu hoch      :  # > ~"
        BDIALOG(115) = "Errechneter Gegendruck zu hoch      :  # > ~"
        BDIALOG(116) = "Errechneter Gegendruck zu hoch      :  # > ~"
        ' Entries 117 to 120 report a value missing from a table rather than a value out of range.
        ' 118 to 120 share one text, so only their index separates them.
        BDIALOG(117) = "Ansprechdruck nicht in API 526 vorhanden"
        BDIALOG(118) = "Gegendruck nicht in API 526 vorhanden"
        BDIALOG(119) = "Gegendruck nicht in API 526 vorhanden"
        BDIALOG(120) = "Gegendruck nicht in API 526 vorhanden"
        BDIALOG(121) = "Temperatur zu niedrig  :  # < ~"
        BDIALOG(122) = "Temperatur zu hoch     :  # > ~"
        BDIALOG(123) = "Ansprechdruck zu gross :  # > ~"
        BDIALOG(124) = "Ansprechdruck zu gross :  # > ~"
        BDIALOG(125) = "Ansprechdruck nicht in Datenbank vorhanden"
        ' From 126 to 137 the entries come in pairs: an even index holds a limit comparison with #
        ' and ~, and the odd index after it holds the matching not-found text. For example, 128
        ' and 129 form one pair.
        BDIALOG(126) = "Gegendruck zu hoch     :  # > ~"
        BDIALOG(127) = "Gegendruck nicht in Datenbank vorhanden"
        BDIALOG(128) = "Gegendruck zu hoch     :  # > ~"
        BDIALOG(129) = "Gegendruck nicht in Datenbank vorhanden"
        BDIALOG(130) = "Gegendruck zu hoch     :  # > ~"
        BDIALOG(131) = "Gegendruck nicht in Datenbank vorhanden"
        ' The bracket note is plain text that stays in the message. Only 132, 134 and 136 carry
        ' it; the other limit texts of this run, 126, 128 and 130, end after the ~ mark.
        BDIALOG(132) = "Gegendruck zu hoch     :  # > ~ (pawirk > pamax)"
        BDIALOG(133) = "Gegendruck nicht in Datenbank vorhanden"
        BDIALOG(134) = "Gegendruck zu hoch     :  # > ~ (pawirk > pamax)"
        BDIALOG(135) = "Gegendruck nicht in Datenbank vorhanden"
        BDIALOG(136) = "Gegendruck zu hoch     :  # > ~ (pawirk > pamax)"
        BDIALOG(137) = "Gegendruck nicht in Datenbank vorhanden"
        ' Entry 139 is the highest BDIALOG index filled here, and 138 and 139 hold the same text.
        BDIALOG(138) = "Temperatur zu hoch     :  # > ~"
        BDIALOG(139) = "Temperatur zu hoch     :  # > ~"


        'Infomeldungen
        IDIALOG(0, 0) = "Medium ist NICHT Überhitzter Dampf."
        ' The first index of IDIALOG picks the message and the second the line within it. (0, 0)
        ' and (0, 1) together are one two-line message.
        IDIALOG(0, 1) = "Es wird auf Sattdampf umgestellt."
        IDIALOG(1, 0) = "Die gemachte Eingabe bei Volumenstrom bezieht sich NICHT auf Normbedingungen sondern auf Betriebsbedingungen."
        IDIALOG(2, 0) = "Wenn der Eigengegendruck grösser als 15 % des Ansprechdrucks wird muss überprüft werden ob das für die Armatur zulässig ist."
        ' Ende IDIALOG


        'Start 1.UniversalDialog/Beta Version (Nur Einmaliger Hinweis)
        'Hauptfenster bei Diagnose und Eingebnisausgabe()
        MDIALOG(1, 0) = "Beta-Version V4.xx" & Utility_NL &
                    "Das Modul befindet sich noch in der Entwicklung." & Utility_NL &
                    "Alle Ergebnisse müssen bis zur Freigabe" & Utility_NL &
                    "kontrolliert werden." & Utility_NL &
                    Utility_NL & "Entdeckte Fehler an die" & Utility_NL &
                    "Welvenor GmbH , Abteilung TRD melden."
        ' Built from the titles chosen at the top of this routine, so it follows the "[SEP]"
        ' switch made there.
        MDIALOG(1, 1) = Utility_ModulTitel & " [" & Utility_ModulTitel1 & "]"
        ' Entry 2 is a short field label and entry 3 the hint for the same field, which gives a
        ' part description as its example.
        MDIALOG(1, 2) = "Bezeichnung"
        MDIALOG(1, 3) = "Zuodnungstext : z.B.: Teilbezeichnung usw..."
        ' FREI marks a slot that is still assigned a fixed text, so the index keeps a defined
        ' value and the numbering after it does not shift.
        MDIALOG(1, 4) = "FREI"
        MDIALOG(1, 5) = "FREI"
        MDIALOG(1, 6) = "FREI"

        ' Entries 7 to 14 are short step labels, and 15 to 22 are longer texts for the same steps;
        ' for example, 7 and 16 name the same choices, and 10 and 19 are both Auslegungsdaten.
        ' Labels 7 and 14 contain Utility_NL, so each shows on two lines.
        MDIALOG(1, 7) = "Sortiment , Berechnungsmethode," & Utility_NL & "Regelwerk , ..."
        MDIALOG(1, 8) = "Rohrleitungswiderstände"
        MDIALOG(1, 9) = "FREI"
        MDIALOG(1, 10) = "Auslegungsdaten"
        MDIALOG(1, 11) = "Ventil wählen"
        MDIALOG(1, 12) = "Hubblockierung"
        MDIALOG(1, 13) = "Ventil Endauslegung"

        MDIALOG(1, 14) = "Ausgabeeinstellungen" & Utility_NL & "(Ventilauslegung Fertig)"
        MDIALOG(1, 15) = "Endauslegung, Ventilbezeichnung ergänzen, Zubehöre usw..."


        MDIALOG(1, 16) = "Sortiment,Berechnungsmethode, Regelwerk, Medium, Schallberechnung und Zusätzliche Angaben"
        MDIALOG(1, 17) = "Rohrleitungswiderstände"
        ' Entry 18 is not a step text. It falls where the long-text run would match the
        ' placeholder slot 9, and it holds a notice about permissions instead.
        MDIALOG(1, 18) = "Wegen Berechtigungsproblemen wird die aktuelle Auslegung aufgehoben."
        MDIALOG(1, 19) = "Auslegungsdaten"
        MDIALOG(1, 20) = "Auswahl des gewünschten Ventils"
        MDIALOG(1, 21) = "Hubblockierung"
        MDIALOG(1, 22) = "Auswahl des Formulars für das WORD-Dokument usw..."

        MDIALOG(1, 23) = "Schallberechnung ist aktiviert, es wurde aber keine Berechnungsmethode gewählt."
        'Dialog2
        MDIALOG(1, 24) = "Wollen Sie weiter machen ?"
        MDIALOG(1, 25) = "Neues leeres Modul erstellen"
        ' Entries 26 to 28 read as one message in three parts. Entry 28 repeats the question of
        ' 24, so this message and the one ending at 24 close with the same question.
        MDIALOG(1, 26) = "Es ist noch ein Datensatz aktiv."
        MDIALOG(1, 27) = "Bitte Speichern sonst gehen alle Daten verloren."
        MDIALOG(1, 28) = "Wollen Sie weiter machen ?"
        ' Same # and ~ marks as in the BDIALOG messages. Here # sits before the percent sign and ~
        ' marks the alternative minimum.
        MDIALOG(1, 29) = "Überdruck für gewähltes Regelwerk sollte # % oder mindestens ~ sein"

        ' Entry 30 reports that data has been entered, and 31 to 36 each name one design step
        ' still missing. These are not in the order of the step labels 7 to 13.
        MDIALOG(1, 30) = "Es wurden Daten ins Modul eingetragen."
        MDIALOG(1, 31) = "Querschnittberechnug muss durchgeführt werden."
        MDIALOG(1, 32) = "Es wurde noch kein Ventil gewählt."
        MDIALOG(1, 33) = "Rohrleitungswiderstände sind noch nicht komplett."
        MDIALOG(1, 34) = "Auslegungsdaten sind noch nicht komplett."
        MDIALOG(1, 35) = "Hubblockierung ist noch nicht komplett."
        MDIALOG(1, 36) = "Endauslegung des gewählten Ventils wurde noch nicht durchgeführt."
        MDIALOG(1, 37) = "Lesen und Auswerten der Ventil Datenbank ..."
        ' Utility_NL splits this notice into two lines: the change to the template, then the
        ' reminder to create the document again.
        MDIALOG(1, 38) = "Sie haben Ihre WORD-Vorlage geändert." & Utility_NL &
                   "Denken Sie daran Ihr eventuell vorhandenes WORD-Dokument mit den Änderungen neu anzulegen."
        ' Entries 39 to 44 are the project header labels. MDIALOG(35, 205) to (35, 210) hold the
        ' same six labels with the first three in reverse order and slightly different spacing,
        ' and 45 matches MDIALOG(35, 11).
        MDIALOG(1, 39) = "Kunde"
        MDIALOG(1, 40) = "Anlage / Projekt"
        MDIALOG(1, 41) = "Angebot / Kommission"
        MDIALOG(1, 42) = "Anfrage / Bestell-Nr."
        MDIALOG(1, 43) = "Abnahme"
        MDIALOG(1, 44) = "Auslieferungstermin"
        MDIALOG(1, 45) = "Komponentennummer"
        ' Index 74 follows a gap. Entries 46 to 73 are not assigned here and keep any earlier
        ' text.
        MDIALOG(1, 74) = "Die von Ihnen gewählte Datendatei ist mit einen neueren Auslegungsmodul als diesem gespeichert worden." & Utility_NL &
                     "Bitte verwenden Sie das neuere Auslegungsmodul."
        ' Entry 98 ends in a blank, unlike the plain Stück labels in other rows such as MDIALOG(7,
        ' 7). Entry 99 holds # for a count inside parentheses.
        MDIALOG(1, 98) = "Stück "
        MDIALOG(1, 99) = "(# Ventile)"
        ' The labels are padded so all colons fall in one column. # marks where the value goes and
        ' * where a unit or note goes. The same marks appear in entries 151 to 153.
        MDIALOG(1, 100) = "Erforderlicher Stömungsquerschnitt : # *"
        ' The longest label, entry 100, sets the width: 34 characters and one blank, so every
        ' colon in 100 to 107 stands in column 36. For example, the 31 characters of entry 101 are
        ' followed by four blanks. Entries 102 and 107 hold the same text.
        MDIALOG(1, 101) = "Vorhandener Stömungsquerschnitt    : # *"
        MDIALOG(1, 102) = "Zugehörige Ausflussziffer          : # *"
        MDIALOG(1, 103) = "Rechnerischer Massenstrom          : # *"
        MDIALOG(1, 104) = "Wirklicher Massenstrom             : # *"
        MDIALOG(1, 105) = "Rechnerischer Volumenstrom         : # *"
        MDIALOG(1, 106) = "Wirklicher Volumenstrom            : # *"
        MDIALOG(1, 107) = "Zugehörige Ausflussziffer          : # *"
        ' Entries 151 to 153 put on one line each the short names and explanations that the input
        ' dialogs keep apart, at indices 50 to 52 and 53 to 55.
        MDIALOG(1, 150) = "Ergebnis der Querschnittberechnung"
        ' Labels padded to one width so the colons line up, as in entries 100 to 107.
        MDIALOG(1, 151) = "A  eff. (ohne Kenngrössen)               : # *"
        MDIALOG(1, 152) = "Ao erf. (A eff. / Ausflussziffer)        : # *"
        MDIALOG(1, 153) = "Do erf. (Durchmesser aus Fläche Ao erf.) : # *"
        ' Both labels are padded so the colon stands in column 16: "Typbezeichnung" is 14
        ' characters plus one blank, and "Fabrikat" is 8 plus seven. The same words without colon
        ' are MDIALOG(3, 59) and (3, 60).
        MDIALOG(1, 154) = "Typbezeichnung : "
        MDIALOG(1, 155) = "Fabrikat       : "

        'Ende 1.UniversalDialog

        'Start MDIALOG 2.UniversalDialog
        'Hauptfenster bei Diagnose und Zusatzangaben()
        MDIALOG(2, 1) = "Sortiment, Berechnungsmethode, Regelwerk, Medium, Schallberechnung und Zusätzliche Angaben"
        ' Entry 1 of this row repeats MDIALOG(1, 16) word for word, except for one blank after the
        ' first comma. Entry 2 is a placeholder.
        MDIALOG(2, 2) = "FREI"
        ' Entries 3 to 6 are the group labels of this dialog. 7 to 9 concern the two stamp marks,
        ' and 10 says that several choices are allowed.
        MDIALOG(2, 3) = "Regelwerk"
        MDIALOG(2, 4) = "Medium"
        MDIALOG(2, 5) = "Überdruck"
        MDIALOG(2, 6) = "Sortiment"
        MDIALOG(2, 7) = "V-stamp"
        MDIALOG(2, 8) = "UV-Stamp"
        MDIALOG(2, 9) = "Ausgabe des UV-Stempel auf dem Ausdruck"
        MDIALOG(2, 10) = "Mehrfach Wahl möglich"
        MDIALOG(2, 11) = "Schallpegel"
        ' Entry 12 continues a sentence after an overpressure percentage, in the same way as the
        ' "oder mindestens" part of MDIALOG(1, 29).
        MDIALOG(2, 12) = "oder mindestens"
        MDIALOG(2, 13) = "FREI"

        'Dialog2
        '.......12345678901234567890123456789012345678901234567890
        MDIALOG(2, 14) = "API 520         -> 12.2008                        01"
        ' The two-digit code at the end of each rule-set row equals the index minus 13. For
        ' example, 14 carries 01, 20 carries 07 and 21 carries 08, so the rows from 14 to 21 run
        ' 01 to 08.
        MDIALOG(2, 15) = "API 520,FIRE    -> 12.2008                        02"
        MDIALOG(2, 16) = "ASME VIII       ->                                03"
        MDIALOG(2, 17) = "AD2000-A2       -> 09.2010                        04"
        MDIALOG(2, 18) = "TRD 421         -> 12.1998                        05"
        MDIALOG(2, 19) = "BS 6759         -> 1984                           06"
        MDIALOG(2, 20) = "EN ISO 4126     -> 07.2013                        07"
        MDIALOG(2, 21) = "ASME I          ->                                08"
        ' Entries 22 to 25 keep defined placeholder texts after the eight rule sets, so the list
        ' has twelve slots, from 14 to 25.
        MDIALOG(2, 22) = "FREI"
        MDIALOG(2, 23) = "FREI"
        MDIALOG(2, 24) = "FREI"
        MDIALOG(2, 25) = "FREi"

        '.......12345678901234567890123456789012345678901234567890
        MDIALOG(2, 30) = "GAS                                               01"
        ' Unlike the rule-set rows, the medium codes do not follow the index. GAS at 30 is 01, but
        ' 31 carries 04 and 33 carries 02, so the code has to be read from the text. The medium
        ' titles at index 12 of dialogs 3, 4, 5 and 6 follow codes 01 to 04.
        MDIALOG(2, 31) = "FLÜSSIGKEIT (nicht für ausdampfende Medien)       04"
        MDIALOG(2, 32) = "ZWEI PHASEN                                       05"
        MDIALOG(2, 33) = "SATTDAMPF                                         02"
        MDIALOG(2, 34) = "ÜBERHITZTER DAMPF                                 03"
        MDIALOG(2, 35) = "WASSER (mit Ausdampfung)                          06"
        ' Index 36 is skipped between the medium rows and these labels. Entry 39 is split over two
        ' lines by Utility_NL.
        MDIALOG(2, 37) = "Zusätzliche Angaben"
        MDIALOG(2, 38) = "Bemerkungen"
        MDIALOG(2, 39) = "Die Eingabe bei 'Zusätzlichen Angaben' dient zur Identifizierung des Ventils," & Utility_NL &
           "werden aber NICHT ausgedruckt."

        ' Entries 40 to 42 are three reference texts with no code column, unlike the rule-set and
        ' medium rows above.
        MDIALOG(2, 40) = "VDMA 24422 , 01.89"
        MDIALOG(2, 41) = "API  521   , 01.07"
        MDIALOG(2, 42) = "ISO  4126-9:2008(E)"
        '.......12345678901234567890123456789012345678901234567890
        MDIALOG(2, 300) = "Nicht Zertifiziert                    | ANSI-Anschluß | API 526 vom 02.1984      |07"
        ' Every row from 300 to 315 contains exactly three '|' characters, so splitting on '|'
        ' gives four fields. For example, row 313 gives a name, an empty connection field, an
        ' empty standard field and "06".
        MDIALOG(2, 301) = "Nicht Zertifiziert                    | ANSI-Anschluß | API 526 vom 04.2009      |08"
        MDIALOG(2, 302) = "Nicht Zertifiziert                    | DIN -Anschluß |                          |09"
        MDIALOG(2, 303) = "Nicht Zertifiziert                    | ANSI-Anschluß |                          |14"

        ' The codes are not in index order: 300 to 303 carry 07, 08, 09 and 14, 304 to 308 carry
        ' 01 to 05, and 313 carries 06. Across the sixteen rows, each code from 01 to 16 appears
        ' exactly once.
        MDIALOG(2, 304) = "National Board Zertifikat             | ANSI-Anschluß | API 526 vom 02.1984      |01"
        MDIALOG(2, 305) = "National Board Zertifikat             | ANSI-Anschluß | API 526 vom 04.2009      |02"
        MDIALOG(2, 306) = "VdTÜV Bauteilprüfung                  | ANSI-Anschluß | API 526 vom 02.1984      |03"
        MDIALOG(2, 307) = "VdTÜV Bauteilprüfung                  | ANSI-Anschluß | API 526 vom 04.2009      |04"
        MDIALOG(2, 308) = "VdTÜV Bauteilprüfung                  | DIN -Anschluß |                          |05"
        MDIALOG(2, 309) = "VdTÜV Bauteilprüfung                  | ANSI-Anschluß |                          |13"
        MDIALOG(2, 310) = "Britisch Standard BS 6759             | ANSI-Anschluß | API 526 vom 02.1984      |10"
        MDIALOG(2, 311) = "Britisch Standard BS 6759             | ANSI-Anschluß | API 526 vom 04.2009      |11"
        MDIALOG(2, 312) = "Britisch Standard BS 6759             | DIN -Anschluß |                          |12"
        MDIALOG(2, 313) = "QUERSCHNITT Berechnung                |               |                          |06"
        MDIALOG(2, 314) = "Abblaseventil SEP                      | ANSI-connection |                        |15"
        MDIALOG(2, 315) = "Abblaseventil SEP (ASME I zertifiziert)| ANSI-connection |                        |16"
        'Ende MDIALOG 2.UniversalDialog

        'Start 3.UniversalDialog

        '=======================UniversalDialog 3==========================
        '......12345678901234567890123456789012345678901234567890123456789012
        MDIALOG(3, 1) = "Auslegungsdaten"
        ' Indices 1 to 4 hold the same four texts in all five medium forms, rows 3, 4, 5, 6 and
        ' 28.
        MDIALOG(3, 2) = "Ansprechdruck"
        MDIALOG(3, 3) = "Konstanter Fremdgegendruck"
        MDIALOG(3, 4) = "Variabler Fremdgegendruck"
        MDIALOG(3, 5) = "Temperatur"
        MDIALOG(3, 6) = "Massenstrom"
        MDIALOG(3, 7) = "Volumenstrom"
        ' Entries 8 to 11 are the gas property labels. MDIALOG(35, 21) to (35, 24) repeat them in
        ' the same order, thirteen indices higher.
        MDIALOG(3, 8) = "Molekulargewicht"
        MDIALOG(3, 9) = "Bezogene Dichte"
        MDIALOG(3, 10) = "Isentropenexponent"
        MDIALOG(3, 11) = "Realgasfaktor"
        MDIALOG(3, 12) = "Medium : GAS"
        MDIALOG(3, 13) = "Mediumbenennung"

        MDIALOG(3, 14) = "Stoffwerte"
        ' Entry 16 offers reading property values from the database. Row 10 further down labels
        ' the same kinds of property, such as the isentropic exponent and the real gas factor.
        MDIALOG(3, 15) = "Mediumbenennung , Wahlfreier Text oder wählen aus Datenbank"
        MDIALOG(3, 16) = "Stoffwerte aus Datenbank lesen"
        '....,....1....,....2....,....3....,....4....,....5....,....6....,....7....,....8....,....9....,....0....,....1....,....2
        MDIALOG(3, 17) = "Bezugsdruck zur Berechnung"
        ' The text states that the reference pressure must be at least the set pressure. With a
        ' set pressure of 10 and a reference pressure of 9 the message fits; with 10 and 10 it
        ' does not.
        MDIALOG(3, 18) = "'Bezugsdruck zur Berechnung' darf nicht kleiner als der 'Ansprechdruck' sein."
        MDIALOG(3, 19) = "Eigengegendruck"
        MDIALOG(3, 20) = "Molares Normvolumen"
        MDIALOG(3, 21) = "FREI"
        ' This message ties the constant back pressure to the chosen pressure unit: for that unit,
        ' a value of 0 is not accepted.
        MDIALOG(3, 22) = "Bei der gewählten Eingabeeinheit für Drücke muss der Konstante Gegendruck grösser als 0 (Null) sein."
        ' Entries 23 to 26 pair pressure and temperature, first for the inlet and then for the
        ' outlet. MDIALOG(35, 29) to (35, 32) use the same order, six indices higher, without the
        ' word "am".
        MDIALOG(3, 23) = "Auslegungsdruck am Eintritt"
        MDIALOG(3, 24) = "Auslegungstemperatur am Eintritt"
        MDIALOG(3, 25) = "Auslegungsdruck am Austritt"
        MDIALOG(3, 26) = "Auslegungstemperatur am Austritt"
        MDIALOG(3, 27) = "Auslegungsdaten zur Berechnung der Festigkeit am Ein- und Austritt"
        MDIALOG(3, 28) = "Auslegungsdaten"

        MDIALOG(3, 29) = "Mediumdaten"

        ' Indices 50 to 62 hold the same thirteen texts in dialogs 3, 4, 5, 6 and 28, so a wording
        ' change here has to be repeated in the other four.
        MDIALOG(3, 50) = "A eff."
        MDIALOG(3, 51) = "Ao erf."
        MDIALOG(3, 52) = "Do erf."
        ' Entries 53 to 55 explain 50 to 52 in the same order, and each starts with "= ". A name
        ' followed by its explanation therefore reads "A eff. = ohne Kenngrössen wie Kb,
        ' Eigengegendruck ...".
        MDIALOG(3, 53) = "= ohne Kenngrössen wie Kb, Eigengegendruck ..."
        MDIALOG(3, 54) = "= A eff. / Ausflussziffer"
        MDIALOG(3, 55) = "= Durchmesser aus Fläche Ao erf."
        MDIALOG(3, 56) = "Ausflussziffer"
        ' Entries 57 and 58 head the input part and the result part of the cross-section
        ' calculation. 61 is the short button text and 62 the longer form of the same action.
        MDIALOG(3, 57) = "Querschnittsberechnung (Eingaben)"
        MDIALOG(3, 58) = "Querschnittsberechnung (Ergebnisse)"
        MDIALOG(3, 59) = "Typbezeichnung"
        MDIALOG(3, 60) = "Fabrikat"
        MDIALOG(3, 61) = "Berechnen"
        MDIALOG(3, 62) = "Querschnittsberechnen durchführen"


        '====================DIALOG 4.Eingabe================

        '......12345678901234567890123456789012345678901234567890123456789012
        MDIALOG(4, 1) = "Auslegungsdaten"
        ' Dialog 4 shares indices 1 to 4, 6, 17 to 19 and 23 to 26 with dialog 3. It holds FREI
        ' where dialog 3 lists the gas properties.
        MDIALOG(4, 2) = "Ansprechdruck"
        MDIALOG(4, 3) = "Konstanter Fremdgegendruck"
        MDIALOG(4, 4) = "Variabler Fremdgegendruck"
        ' Index 5 holds FREI here, where the gas, superheated steam, liquid and water forms hold
        ' Temperatur.
        MDIALOG(4, 5) = "FREI"
        MDIALOG(4, 6) = "Massenstrom"
        ' Dialogs 4 and 5 put the two design-data headings at 7 and 8. Dialogs 3 and 6 put them at
        ' 27 and 28, and dialog 28 at 30 and 31.
        MDIALOG(4, 7) = "Auslegungsdaten zur Berechnung der Festigkeit am Ein- und Austritt"
        MDIALOG(4, 8) = "Auslegungsdaten"
        MDIALOG(4, 9) = "FREI"
        MDIALOG(4, 10) = "FREI"
        MDIALOG(4, 11) = "FREI"
        ' Index 12 carries the medium title in every medium form: rows 3, 4, 5, 6 and 28.
        MDIALOG(4, 12) = "Medium : SATTDAMPF"
        MDIALOG(4, 13) = "FREI"
        '.......12345678901234567890123456789012345678901234567890123456789012
        MDIALOG(4, 14) = "FREI"
        MDIALOG(4, 15) = "FREI"
        MDIALOG(4, 16) = "FREI"
        '.......12345678901234567890123456789012345678901234567890123456789012
        MDIALOG(4, 17) = "Bezugsdruck zur Berechnung"
        ' Indices 17, 18 and 23 to 26 use the same texts in dialogs 3, 4, 5, 6 and 28, while the
        ' slots between them differ per medium.
        MDIALOG(4, 18) = "'Bezugsdruck zur Berechnung' darf nicht kleiner als der 'Ansprechdruck' sein."
        ' Eigengegendruck is at 19 in rows 3, 4, 5 and 28. Row 6 moves it to 30, because its 19
        ' holds the density rule.
        MDIALOG(4, 19) = "Eigengegendruck"
        MDIALOG(4, 20) = "FREI"
        MDIALOG(4, 21) = "FREI"
        MDIALOG(4, 22) = "FREI"
        MDIALOG(4, 23) = "Auslegungsdruck am Eintritt"
        MDIALOG(4, 24) = "Auslegungstemperatur am Eintritt"
        MDIALOG(4, 25) = "Auslegungsdruck am Austritt"
        MDIALOG(4, 26) = "Auslegungstemperatur am Austritt"

        '.....12345678901234567890123456789012345678901234567890123456789012
        MDIALOG(4, 50) = "A eff."
        MDIALOG(4, 51) = "Ao erf."
        MDIALOG(4, 52) = "Do erf."
        MDIALOG(4, 53) = "= ohne Kenngrössen wie Kb, Eigengegendruck ..."
        MDIALOG(4, 54) = "= A eff. / Ausflussziffer"
        MDIALOG(4, 55) = "= Durchmesser aus Fläche Ao erf."
        MDIALOG(4, 56) = "Ausflussziffer"
        MDIALOG(4, 57) = "Querschnittsberechnung (Eingaben)"
        MDIALOG(4, 58) = "Querschnittsberechnung (Ergebnisse)"
        MDIALOG(4, 59) = "Typbezeichnung"
        MDIALOG(4, 60) = "Fabrikat"
        MDIALOG(4, 61) = "Berechnen"
        MDIALOG(4, 62) = "Querschnittsberechnen durchführen"

        '======================================================================
        '================================DialogNr 5======================

        MDIALOG(5, 1) = "Auslegungsdaten"
        ' Dialog 5 matches dialog 4 index by index, except index 5, which is Temperatur here, and
        ' the medium title at 12.
        MDIALOG(5, 2) = "Ansprechdruck"
        MDIALOG(5, 3) = "Konstanter Fremdgegendruck"
        MDIALOG(5, 4) = "Variabler Fremdgegendruck"
        MDIALOG(5, 5) = "Temperatur"
        MDIALOG(5, 6) = "Massenstrom"
        MDIALOG(5, 7) = "Auslegungsdaten zur Berechnung der Festigkeit am Ein- und Austritt"
        MDIALOG(5, 8) = "Auslegungsdaten"
        MDIALOG(5, 9) = "FREI"
        MDIALOG(5, 10) = "FREI"
        MDIALOG(5, 11) = "FREI"
        MDIALOG(5, 12) = "Medium : ÜBERHITZTER DAMPF"
        MDIALOG(5, 13) = "FREI"
        '.......12345678901234567890123456789012345678901234567890123456789012
        MDIALOG(5, 14) = "FREI"
        MDIALOG(5, 15) = "FREI"
        MDIALOG(5, 16) = "FREI"
        '.......12345678901234567890123456789012345678901234567890123456789012

        MDIALOG(5, 17) = "Bezugsdruck zur Berechnung"
        MDIALOG(5, 18) = "'Bezugsdruck zur Berechnung' darf nicht kleiner als der 'Ansprechdruck' sein."
        MDIALOG(5, 19) = "Eigengegendruck"
        MDIALOG(5, 20) = "FREI"
        MDIALOG(5, 21) = "FREI"
        MDIALOG(5, 22) = "FREI"
        MDIALOG(5, 23) = "Auslegungsdruck am Eintritt"
        MDIALOG(5, 24) = "Auslegungstemperatur am Eintritt"
        MDIALOG(5, 25) = "Auslegungsdruck am Austritt"
        MDIALOG(5, 26) = "Auslegungstemperatur am Austritt"

        MDIALOG(5, 50) = "A eff."
        MDIALOG(5, 51) = "Ao erf."
        MDIALOG(5, 52) = "Do erf."
        MDIALOG(5, 53) = "= ohne Kenngrössen wie Kb, Eigengegendruck ..."
        MDIALOG(5, 54) = "= A eff. / Ausflussziffer"
        MDIALOG(5, 55) = "= Durchmesser aus Fläche Ao erf."
        MDIALOG(5, 56) = "Ausflussziffer"
        MDIALOG(5, 57) = "Querschnittsberechnung (Eingaben)"
        MDIALOG(5, 58) = "Querschnittsberechnung (Ergebnisse)"
        MDIALOG(5, 59) = "Typbezeichnung"
        MDIALOG(5, 60) = "Fabrikat"
        MDIALOG(5, 61) = "Berechnen"
        MDIALOG(5, 62) = "Querschnittsberechnen durchführen"
        '==================================MENUE DIALOG 6================================
        '............................................6789012345678901234567890123456789012
        MDIALOG(6, 1) = "Auslegungsdaten"
        ' Dialog 6 shares indices 1 to 7 with dialog 3 but fills 8 to 11 with liquid properties:
        ' density, relative density, viscosity and vapour pressure.
        MDIALOG(6, 2) = "Ansprechdruck"
        MDIALOG(6, 3) = "Konstanter Fremdgegendruck"
        MDIALOG(6, 4) = "Variabler Fremdgegendruck"
        MDIALOG(6, 5) = "Temperatur"
        MDIALOG(6, 6) = "Massenstrom"
        MDIALOG(6, 7) = "Volumenstrom"
        MDIALOG(6, 8) = "Dichte"
        MDIALOG(6, 9) = "Bezogene Dichte"
        MDIALOG(6, 10) = "Viskosität"
        ' Entry 11 names a vapour pressure used for the sound level. It exists only in the liquid
        ' form; the gas form holds Realgasfaktor at this index.
        MDIALOG(6, 11) = "Dampfüberdruck (Schallpegel)"
        MDIALOG(6, 12) = "Medium : FLÜSSIGKEIT (nicht für ausdampfende Medien)"

        '8.TextBoxTextLinksOberhalb    
        MDIALOG(6, 13) = "Mediumbenennung"

        ' Entry 14 is a shortened form of 13, where the gas form holds Stoffwerte at this index.
        ' Entry 16 likewise differs in wording from MDIALOG(3, 16).
        MDIALOG(6, 14) = "Mediumben."
        MDIALOG(6, 15) = "Mediumbenennung , Wahlfreier Text oder wählen aus Datenbank"
        MDIALOG(6, 16) = "Mediumbenennung aus Datenbank lesen"
        '.......12345678901234567890123456789012345678901234567890123456789012
        MDIALOG(6, 17) = "Bezugsdruck zur Berechnung"
        MDIALOG(6, 18) = "'Bezugsdruck zur Berechnung' darf nicht kleiner als der 'Ansprechdruck' sein."
        ' Entries 19 and 20 state one either-or rule twice, each time naming the other field
        ' first. Entries 21 and 22 do the same for mass and volume flow.
        MDIALOG(6, 19) = "Dichte oder Bezogene Dichte muß eingegeben werden"
        MDIALOG(6, 20) = "Bezogene Dichte oder Dichte muß eingegeben werden"
        MDIALOG(6, 21) = "Massenstrom oder Volumenstrom muß eingegeben werden (0.0=Thermal-Expansionsventil)"
        MDIALOG(6, 22) = "Volumenstrom oder Massenstrom muß eingegeben werden (0.0=Thermal-Expansionsventil)"
        MDIALOG(6, 23) = "Auslegungsdruck am Eintritt"
        MDIALOG(6, 24) = "Auslegungstemperatur am Eintritt"
        MDIALOG(6, 25) = "Auslegungsdruck am Austritt"
        MDIALOG(6, 26) = "Auslegungstemperatur am Austritt"
        MDIALOG(6, 27) = "Auslegungsdaten zur Berechnung der Festigkeit am Ein- und Austritt"
        MDIALOG(6, 28) = "Auslegungsdaten"
        MDIALOG(6, 29) = "Mediumdaten"
        ' This index holds the label that the other medium forms keep at 19.
        MDIALOG(6, 30) = "Eigengegendruck"
        '==================DIALOG 6 Ausgabe================================
        ''0123456789012345678901234567890123456789
        MDIALOG(6, 50) = "A eff."
        MDIALOG(6, 51) = "Ao erf."

        MDIALOG(6, 52) = "Do erf."
        MDIALOG(6, 53) = "= ohne Kenngrössen wie Kb, Eigengegendruck ..."
        MDIALOG(6, 54) = "= A eff. / Ausflussziffer"
        MDIALOG(6, 55) = "= Durchmesser aus Fläche Ao erf."
        MDIALOG(6, 56) = "Ausflussziffer"
        MDIALOG(6, 57) = "Querschnittsberechnung (Eingaben)"
        MDIALOG(6, 58) = "Querschnittsberechnung (Ergebnisse)"
        MDIALOG(6, 59) = "Typbezeichnung"
        MDIALOG(6, 60) = "Fabrikat"
        MDIALOG(6, 61) = "Berechnen"
        MDIALOG(6, 62) = "Querschnittsberechnen durchführen"

        '==================================MENUE DIALOG 7================================
        '......12345678901234567890123456789012345678901234567890123456789012
        MDIALOG(7, 0) = "S-API Spezialprodukt"
        ' The three special-product names sit at 0, 1 and 49, not side by side. Entry 49 is the
        ' last one before the size tables.
        MDIALOG(7, 1) = "SM (Mini-S) Spezialprodukt"

        ' Entry 2 labels the manual input choice and sits between the special-product names at 0
        ' and 1 and the valve labels from 3.
        MDIALOG(7, 2) = "Manuelle Eingabe"

        ' Several labels in 3 to 24 appear twice under different indices: Eintritt at 13 and 15,
        ' Austritt at 12 and 16, and Sitzkennbuchstabe at 11 and 21. In the first pair Austritt
        ' comes before Eintritt, so pick these by index, not by text.
        MDIALOG(7, 3) = "Gewähltes Ventil"
        MDIALOG(7, 4) = "Abmasse und Gewicht"
        MDIALOG(7, 5) = "Anschluss"
        MDIALOG(7, 6) = "Konstruktion"
        MDIALOG(7, 7) = "Stück"
        MDIALOG(7, 8) = "Armaturentyp"
        MDIALOG(7, 9) = "Ausführung"
        MDIALOG(7, 10) = "Druckstufe"
        MDIALOG(7, 11) = "Sitzkennbuchstabe"
        MDIALOG(7, 12) = "Austritt"
        MDIALOG(7, 13) = "Eintritt"
        MDIALOG(7, 14) = "Gewicht"
        MDIALOG(7, 15) = "Eintritt"
        MDIALOG(7, 16) = "Austritt"
        MDIALOG(7, 17) = "Anschlussart"
        MDIALOG(7, 18) = "Nennweite"
        MDIALOG(7, 19) = "Class / Flansch PN"
        MDIALOG(7, 20) = "Flanschausführung"
        MDIALOG(7, 21) = "Sitzkennbuchstabe"
        MDIALOG(7, 22) = "Faltenbalg"
        MDIALOG(7, 23) = "Kappe"
        MDIALOG(7, 24) = "Sitz"

        ' The '|' sits in column 31 in every connection row, and the two letters after it are the
        ' code. For example, "LosFlansch / Flansch" is 20 characters plus 10 blanks before "|FF".
        ' Rows 38 and 39 further down keep the same column.
        MDIALOG(7, 25) = "LosFlansch / Flansch          |FF"
        ' The two code letters follow the two sides named before the '|', in the same order: F for
        ' Flansch, G for Gewinde, and X for FestFlansch in rows 38 and 39. For example, "Gewinde /
        ' Flansch" carries GF.
        MDIALOG(7, 26) = "Gewinde / Gewinde             |GG"
        MDIALOG(7, 27) = "LosFlansch / Gewinde          |FG"
        MDIALOG(7, 28) = "Gewinde / Flansch             |GF"

        ' Entry 29 heads the connection list and names the two sides in the same order as the code
        ' letters, inlet first.
        MDIALOG(7, 29) = "Ausführung Massbild : Eintritt / Austritt"

        ' Entry 30 names the reset action. Entry 31 is the matching notice that all changes were
        ' set back to the results of the chosen valve.
        MDIALOG(7, 30) = "Alle gemachten Änderungen zurücksetzen"
        MDIALOG(7, 31) = "Alle gemachten Änderungen wurden auf die Ergebnisse des gewählten Ventils gesetzt."

        ' 32-
        MDIALOG(7, 32) = "Informationstext zum gewähltem Gewinde"
        ' Entries 32 and 33 both refer to the thread information: 32 as a heading, 33 with the
        ' note that it applies only when a thread was chosen.
        MDIALOG(7, 33) = "Information zum Gewinde (falls gewählt)"
        '.......12345678901234567890123456789012345678901234567890123456789012
        MDIALOG(7, 34) = "Stellring"
        MDIALOG(7, 35) = "Sitz"
        MDIALOG(7, 36) = "Kappe "
        MDIALOG(7, 37) = "Eintrittsflansch"

        ' These two rows continue the connection-code list of entries 25 to 28. They keep the '|'
        ' in column 31 so they line up with those rows.
        MDIALOG(7, 38) = "FestFlansch / Flansch         |XF"
        MDIALOG(7, 39) = "FestFlansch / Gewinde         |XG"
        '.......12345678901234567890123456789012345678901234567890123456789012
        MDIALOG(7, 40) = "FREI"
        MDIALOG(7, 41) = "FREI"
        MDIALOG(7, 42) = "FREI"
        MDIALOG(7, 43) = "FREI"
        MDIALOG(7, 44) = "FREI"
        MDIALOG(7, 45) = "FREI"
        MDIALOG(7, 46) = "FREI"

        ' Entries 47 and 48 split the combined label of entry 19 into its two halves.
        MDIALOG(7, 47) = "Class"
        MDIALOG(7, 48) = "Flansch PN"
        '.......12345678901234567890123456789012345678901234567890123456789012
        MDIALOG(7, 49) = "S-DIN Spezialprodukt"


        ' Interne Nummern
        MDIALOG(7, 110) = " 25"
        ' Entries 110 to 125 and 126 to 141 hold the same sixteen nominal sizes in the same order.
        ' Every value is exactly three characters, with a leading blank for the two-digit sizes
        ' such as " 25". Keep that width when adding sizes.
        MDIALOG(7, 111) = " 40"
        MDIALOG(7, 112) = " 50"
        MDIALOG(7, 113) = " 65"
        MDIALOG(7, 114) = " 80"
        ' From 100 upward, the size fills all three characters with no leading blank.
        MDIALOG(7, 115) = "100"
        MDIALOG(7, 116) = "150"
        MDIALOG(7, 117) = "200"
        MDIALOG(7, 118) = "250"
        MDIALOG(7, 119) = "300"
        MDIALOG(7, 120) = "350"
        MDIALOG(7, 121) = "400"
        MDIALOG(7, 122) = "500"
        MDIALOG(7, 123) = "600"
        MDIALOG(7, 124) = "700"
        MDIALOG(7, 125) = "800"
        ' Second copy of the size list. Entry N here holds the same value as entry N minus 16
        ' above; for example, 126 matches 110.
        MDIALOG(7, 126) = " 25"
        MDIALOG(7, 127) = " 40"
        MDIALOG(7, 128) = " 50"
        MDIALOG(7, 129) = " 65"
        MDIALOG(7, 130) = " 80"
        MDIALOG(7, 131) = "100"
        MDIALOG(7, 132) = "150"
        MDIALOG(7, 133) = "200"
        MDIALOG(7, 134) = "250"
        MDIALOG(7, 135) = "300"
        MDIALOG(7, 136) = "350"
        MDIALOG(7, 137) = "400"
        MDIALOG(7, 138) = "500"
        MDIALOG(7, 139) = "600"
        MDIALOG(7, 140) = "700"
        MDIALOG(7, 141) = "800"


        'Tabelle für Gewinde
        MDIALOG(7, 150) = " 10"
        ' Entries 150 to 157 hold eight thread sizes, each three characters wide. Entries 158 to
        ' 165 are three blanks, not an empty string, so they keep the same width.
        MDIALOG(7, 151) = " 12"
        MDIALOG(7, 152) = " 14"
        MDIALOG(7, 153) = " 16"
        MDIALOG(7, 154) = " 20"
        MDIALOG(7, 155) = " 24"
        MDIALOG(7, 156) = " 28"
        MDIALOG(7, 157) = " 32"
        ' Eight sizes and eight blank slots make sixteen entries, the same count as each
        ' nominal-size table, 110 to 125.
        MDIALOG(7, 158) = "   "
        MDIALOG(7, 159) = "   "
        MDIALOG(7, 160) = "   "
        MDIALOG(7, 161) = "   "
        MDIALOG(7, 162) = "   "
        MDIALOG(7, 163) = "   "
        MDIALOG(7, 164) = "   "
        MDIALOG(7, 165) = "   "

        ' Same thread list again: entry N here equals entry N minus 20 above; for example, 170
        ' matches 150.
        MDIALOG(7, 170) = " 10"
        ' With this table, row 7 holds four tables of sixteen entries each, starting at 110, 126,
        ' 150 and 170. The first two hold nominal sizes and the last two thread sizes.
        MDIALOG(7, 171) = " 12"
        MDIALOG(7, 172) = " 14"
        MDIALOG(7, 173) = " 16"
        MDIALOG(7, 174) = " 20"
        MDIALOG(7, 175) = " 24"
        MDIALOG(7, 176) = " 28"
        MDIALOG(7, 177) = " 32"
        MDIALOG(7, 178) = "   "
        MDIALOG(7, 179) = "   "
        MDIALOG(7, 180) = "   "
        MDIALOG(7, 181) = "   "
        MDIALOG(7, 182) = "   "
        MDIALOG(7, 183) = "   "
        MDIALOG(7, 184) = "   "
        MDIALOG(7, 185) = "   "

        '==================================MENUE DIALOG 8================================
        '......12345678901234567890123456789012345678901234567890123456789012
        MDIALOG(8, 1) = "Ventilauswahl"
        ' The series names in row 8 are scattered: 2, 3, 14, 15 and 20. Entry 3 combines the names
        ' of 2 and 20.
        MDIALOG(8, 2) = "S-Serie"
        MDIALOG(8, 3) = "S-Serie + Maxi-S-Serie"
        ' Entries 4 to 6 define the letters O, C and B. Entries 93 to 95 give the same three
        ' meanings as " = " suffixes without the letter, and 54 to 56 keep the same order.
        MDIALOG(8, 4) = "O = Offen Federhaube"
        MDIALOG(8, 5) = "C = Geschlossene Federhaube"
        MDIALOG(8, 6) = "B = Faltenbalg"
        ' Entries 7 to 13 are column headings. 155 to 159 repeat 7 to 11, each 148 indices higher,
        ' and 160 repeats the short Optimum of 13.
        MDIALOG(8, 7) = "Ventil"
        MDIALOG(8, 8) = "Stück"
        MDIALOG(8, 9) = "Position"
        MDIALOG(8, 10) = "Rechn.Massenstrom"
        MDIALOG(8, 11) = "Ausnutzung"
        MDIALOG(8, 12) = "Optimum <- Vom Programm vorgeschlagen"
        MDIALOG(8, 13) = "Optimum"
        MDIALOG(8, 14) = "Mini-S-Serie (SM)"
        MDIALOG(8, 15) = "VSE/VSR-Serie"
        MDIALOG(8, 16) = "Informationen zur Auslegung aller Ventilserien"
        MDIALOG(8, 17) = "Ausgelegtes Ventil enthält ERROR's"
        MDIALOG(8, 18) = " (Ausgelegte Ventilbezeichnung)"
        MDIALOG(8, 19) = " (SP-Ventilbezeichnung)"
        MDIALOG(8, 20) = "Maxi-S-Serie"
        MDIALOG(8, 21) = "Einstellungen"
        ' Entries 22 to 25 name four groups, from usable to not usable. The single-valve notices
        ' 46 to 48 and 60 to 62 describe the same outcomes for a chosen valve.
        MDIALOG(8, 22) = "Einsetzbare Ventile"
        MDIALOG(8, 23) = "Bedingt Einsetzbare Ventile"
        MDIALOG(8, 24) = "Ventile mit Warnungen"
        MDIALOG(8, 25) = "NICHT Einsetzbare Ventile"


        ' A single text split over two source lines. Utility_NL inserts the line break the user
        ' sees, while the underscore only continues the statement.
        MDIALOG(8, 26) = "Der Benutzer hat schon ein Ventil gewählt." & Utility_NL & _
               "Dieses wird zur Zeit nicht in den Listen angezeigt (Ändern Sie Die Einstellung)."

        MDIALOG(8, 27) = "Datenordner nicht vorhanden"
        MDIALOG(8, 39) = "SEP-Serie -> "
        ' Entries 40 and 46 are the two states of the user's own choice: no valve chosen yet, and
        ' this valve chosen. Entry 26 covers a chosen valve that the lists do not show at the
        ' moment.
        MDIALOG(8, 40) = "Der Benutzer hat noch kein Ventil gewählt."
        ' Entries 41 and 42 hold the same text, as do 104 and 105, so each pair uses two indices
        ' for one wording.
        MDIALOG(8, 41) = "(ANSI B16.5)"
        MDIALOG(8, 42) = "(ANSI B16.5)"
        ' Entries 43 to 45 cover the three cases of the adjusting ring: possible with or without
        ' it, only with it, and only without it.
        MDIALOG(8, 43) = "Ventil MIT und OHNE Stellring möglich"
        MDIALOG(8, 44) = "Ventil nur MIT Stellring möglich"
        MDIALOG(8, 45) = "Ventil nur OHNE Stellring möglich"
        MDIALOG(8, 46) = "Der Benutzer hat dieses Ventil gewählt."
        MDIALOG(8, 47) = "Gewähltes Ventil zeigt Warnungen an, wird aber übernommen."
        ' Entries 48 and 60 describe opposite outcomes for a chosen valve that shows errors:
        ' rejected in 48, accepted in 60.
        MDIALOG(8, 48) = "Gewähltes Ventil zeigt Fehler an und wird deshalb nicht übernommen."
        MDIALOG(8, 49) = "Auslegung wurde mit Rohrleitungswiderständen vorgenommen"
        ' Each prefix ends in " -> " so the series name and what follows stay separated. Entry 39
        ' above has the same ending.
        MDIALOG(8, 50) = "S-Serie (API) -> "
        MDIALOG(8, 51) = "S-Serie (DIN) -> "
        MDIALOG(8, 52) = "VSE/VSR-Serie -> "
        MDIALOG(8, 53) = "SM-Serie (Mini-S) -> "
        ' One message per construction, in the O, C, B order of entries 4 to 6.
        MDIALOG(8, 54) = "Offene Federhaube : Programm konnte kein einsetzbares Ventil ermitteln"
        MDIALOG(8, 55) = "Geschlossene Federhaube : Programm konnte kein einsetzbares Ventil ermitteln"
        MDIALOG(8, 56) = "Faltenbalg : Programm konnte kein einsetzbares Ventil ermitteln"
        MDIALOG(8, 57) = "Ausgelegtes Ventil enthält Warnungen"
        ' Entries 58 and 59 report an empty result for a whole series: either no valves exist for
        ' the chosen range, or the series could not be calculated at all.
        MDIALOG(8, 58) = "Zum gewähltem Sortiment gibt es keine Ventile aus dieser Serie"
        MDIALOG(8, 59) = "Komplette Ventilserie konnte nicht berechnet werden (Tip : Siehe Auslegungsdaten)"
        MDIALOG(8, 60) = "Gewähltes Ventil zeigt Fehler, wird aber übernommen."
        MDIALOG(8, 61) = "Ausgelegtes Ventil ist bedingt einsetzbar"
        MDIALOG(8, 62) = "Gewähltes Ventil ist bedingt einsetzbar, wird aber übernommen."
        '---
        MDIALOG(8, 90) = "FREI"
        ' Each suffix begins with " = " so it reads correctly when placed straight after a code or
        ' a value.
        MDIALOG(8, 91) = " = PN "
        ' Entries 91 and 92 end in a blank, so a rating placed after them stays separated. With 40
        ' appended, 91 reads " = PN 40".
        MDIALOG(8, 92) = " = Class "
        MDIALOG(8, 93) = " = Offene Federhaube"
        MDIALOG(8, 94) = " = Geschlossene Federhaube"
        MDIALOG(8, 95) = " = Faltenbalg"
        ' The labels are padded to 15 characters so the text after each colon starts in the same
        ' column. Keep that width when rewording; "Konstruktion : " and "Druckstufe   : " are both
        ' 15.
        MDIALOG(8, 96) = "Konstruktion : "
        MDIALOG(8, 97) = "Druckstufe   : "
        ' Each label is 15 characters long. For example, "DN-Eintritt" has 11 characters, followed
        ' by two blanks, the colon and one blank.
        MDIALOG(8, 98) = "DN-Eintritt  : "
        MDIALOG(8, 99) = "DN-Austritt  : "
        MDIALOG(8, 100) = "PN-Eintritt  : "
        MDIALOG(8, 101) = "PN-Austritt  : "

        ' Entries 102 and 103 follow the same letter-equals-meaning form as entries 4 to 6.
        MDIALOG(8, 102) = "H=Hochdruck"
        MDIALOG(8, 103) = "T=Tellerfeder"
        MDIALOG(8, 104) = "(ANSI B16.47)"
        MDIALOG(8, 105) = "(ANSI B16.47)"
        '.......12345678901234567890123456789012345678901234567890123456789012
        MDIALOG(8, 106) = "S-Serie"
        MDIALOG(8, 107) = "Typ"
        MDIALOG(8, 108) = "Abblaseventil SEP"
        MDIALOG(8, 109) = "Die vorhandene Berechnung muss aufgehoben werden." & Utility_NL &
              "Grund: Die Datenbank mit den Ventildaten wurde überarbeitet."
        ' Entries 18, 19 and 110 begin with a blank and are wrapped in parentheses, so each can be
        ' appended directly to a name.
        MDIALOG(8, 110) = " (Schweissende)"

        ' The leading digit is the construction number: 0, 1, 2, 4 and 5, with no 3. Entries 161
        ' to 165 and 166 to 170 follow the same five constructions in the same order. Keep all
        ' three blocks in step.
        MDIALOG(8, 150) = "0 = Geschlossene Federhaube"
        MDIALOG(8, 151) = "1 = Offnene Federhaube"
        MDIALOG(8, 152) = "2 = Geschlossene Federhaube"
        MDIALOG(8, 153) = "4 = Geschlossene Federhaube (Gewichtsbelastet)"
        MDIALOG(8, 154) = "5 = Faltenbalg"
        ' Entries 155 to 160 repeat the column headings 7 to 11 and 13 for the construction list
        ' that starts at 150.
        MDIALOG(8, 155) = "Ventil"
        MDIALOG(8, 156) = "Stück"
        MDIALOG(8, 157) = "Position"
        MDIALOG(8, 158) = "Rechn.Massenstrom"
        MDIALOG(8, 159) = "Ausnutzung"
        MDIALOG(8, 160) = "Optimum"
        ' One "no usable valve" message per construction, in the order of entries 150 to 154.
        MDIALOG(8, 161) = "VSE0 Geschlossene Federhaube : Programm konnte kein einsetzbares Ventil ermitteln"
        ' Each message starts with the series letters and the same construction digit as its
        ' partner in 150 to 154. For example, 161 pairs with digit 0 and 164 with digit 4.
        MDIALOG(8, 162) = "VSE1/VSR1 Offnen Federhaube : Programm konnte kein einsetzbares Ventil ermitteln"
        MDIALOG(8, 163) = "VSE2/VSR2 Geschlossene Federhaube : Programm konnte kein einsetzbares Ventil ermitteln"
        MDIALOG(8, 164) = "VSE4 Geschlossene Federhaube : Programm konnte kein einsetzbares Ventil ermitteln"
        MDIALOG(8, 165) = "VSE5/VSR5 Geschlossene Federhaube (Faltenbalg) : Programm konnte kein einsetzbares Ventil ermitteln"
        ' Suffixes for the constructions of entries 150 to 154, in the same order. Each begins
        ' with " = " so it can follow a code directly.
        MDIALOG(8, 166) = " = Geschlossene Federhaube (federbelastet)"
        MDIALOG(8, 167) = " = Offene Federhaube (federbelastet)"
        MDIALOG(8, 168) = " = Geschlossene Federhaube (federbelastet)"
        MDIALOG(8, 169) = " = Geschlossene Federhaube (gewichtsbelastet)"
        MDIALOG(8, 170) = " = Geschlossene Federhaube(Faltenbalg , federbelastet)"
        ' Same 15-character label width as entries 96 to 101.
        MDIALOG(8, 171) = "Konstruktion : "
        ' Baureihe is padded to the same 15 characters as 171: eight letters, five blanks, the
        ' colon and one blank.
        MDIALOG(8, 172) = "Baureihe     : "
        '==================================MENUE DIALOG 9================================
        '......12345678901234567890123456789012345678901234567890123456789012
        MDIALOG(9, 1) = "S-Serie (API)"
        ' The series dialogs 9, 30, 33, 34 and 39 all hold the series name at 1 and Stück at 2.
        MDIALOG(9, 2) = "Stück"
        ' Texts ending in ": " are padded so their colons share one column. Entries 4, 25, 26 and
        ' 29 use the same column, so an item placed after any of them starts in the same place.
        MDIALOG(9, 3) = "Sitz nicht möglich, Temperatur zu gross oder zu klein   : "
        ' Entry 3 is repeated word for word at MDIALOG(30, 3) and (34, 3). Entry 4 has no
        ' counterpart in those two rows, which skip index 4.
        MDIALOG(9, 4) = "Eintrittsflansch für gewählte Druckstufe nicht zulässig : "

        ' XX% is kept literally in the text, as are the # marks elsewhere. Do not replace it with
        ' a number here.
        MDIALOG(9, 5) = "Schließdruckdifferenz bis XX% einstellbar"
        ' The closing-pressure text of entry 6 appears unchanged at index 6 of dialogs 33, 34 and
        ' 39.
        MDIALOG(9, 6) = "Schließdruckdifferenz <= XX%"
        MDIALOG(9, 7) = "Ventil MIT Stellring"
        MDIALOG(9, 8) = "Ventil OHNE Stellring"
        ' Entries 9, 12, 13, 17 and 18 end in " = ", so a value appended to them reads as an
        ' assignment. For example, "Druckstufe = " is followed by the rating.
        MDIALOG(9, 9) = "Sitzkennbuchstabe = "
        MDIALOG(9, 10) = "Gewähltes Ventil"
        MDIALOG(9, 11) = "Nennweite Eintritt / Austritt"
        MDIALOG(9, 12) = "Kontruktion = "
        MDIALOG(9, 13) = "Querschnitt = "
        MDIALOG(9, 14) = "Sitz"
        MDIALOG(9, 15) = "Kappe"
        MDIALOG(9, 16) = "Eintrittsflansch"
        MDIALOG(9, 17) = "Druckstufe = "
        MDIALOG(9, 18) = "Ventilserie = "
        MDIALOG(9, 19) = "Bezeichner für Stellring (L=Ventil ohne Stellring)"
        MDIALOG(9, 20) = "Materialcode"
        MDIALOG(9, 21) = "Zubehör"

        ' Entries 22 to 24 are a progress text, a notice that no material code is chosen, and the
        ' usual follow-up question.
        MDIALOG(9, 22) = "Stammdaten werden gelesen und ausgewertet"
        MDIALOG(9, 23) = "Es wurde kein Materialcode gewählt."
        MDIALOG(9, 24) = "Wollen Sie weiter machen ?"

        MDIALOG(9, 25) = "Materialcode passt nicht zur Konstruktion (Federhaube)  : "
        MDIALOG(9, 26) = "Materialcode wurde überprüft und ist nicht einsetzbar   : "
        MDIALOG(9, 27) = "Info schliessen"
        MDIALOG(9, 28) = "Anzeigen von Informationen"
        MDIALOG(9, 29) = "Zubehör ist nicht einsetzbar                            : "
        '16
        MDIALOG(9, 30) = "Gewähltes Zubehör und Ausführung Eintrittsflansch nicht kombinierbar."

        ' Entries 31 and 44 describe the right-click on a list: 31 copies materials into the input
        ' fields, and 44 copies an accessory into a free field. Both repeat word for word in
        ' dialogs 30, 33, 34 and 39.
        MDIALOG(9, 31) = "CLICK mit rechter Maustaste = Werkstoffe werden in die Eingabefelder übernommen und können dort geändert werden"
        MDIALOG(9, 32) = "Eingegebene Werkstoffe verwenden"
        MDIALOG(9, 33) = "Es wurde kein Materialcode eingegeben."
        MDIALOG(9, 34) = "Materialcode"
        ' Entries 35 to 40 name the six parts. MDIALOG(35, 99) to (35, 104) list them in the same
        ' order, 64 indices higher.
        MDIALOG(9, 35) = "Gehäuse"
        MDIALOG(9, 36) = "Federhaube"
        MDIALOG(9, 37) = "Eintrittsstutzen"
        MDIALOG(9, 38) = "Kegel"
        MDIALOG(9, 39) = "Faltenbalg"
        MDIALOG(9, 40) = "Feder"
        MDIALOG(9, 41) = "Marker für Materialcode"
        MDIALOG(9, 42) = "Endauslegung konnte nicht durchgeführt werden."
        ' The # stands for the accessory number the user entered.
        MDIALOG(9, 43) = "Eingegebene Zubehörnummer # ist schon als Standard-Zubehörnummer vergeben."

        MDIALOG(9, 44) = "CLICK mit rechter Maustaste = Zubehör wird in ein freies Eingabefeld übernommen und kann dort geändert werden"
        MDIALOG(9, 45) = "FREI"
        MDIALOG(9, 46) = "FREI"
        MDIALOG(9, 47) = "FREI"
        MDIALOG(9, 48) = "FREI"
        ' Entries 49 and 64 are the two "accepted anyway" texts for a special product, one for the
        ' accessory and one for the material code. Both end in ": " so the item can follow.
        MDIALOG(9, 49) = "SpezialProdukt, Zubehör ist nicht einsetzbar, wird aber übernommen : "
        MDIALOG(9, 50) = "SpezialProdukt"
        MDIALOG(9, 51) = "Faltenbalg in Sonderausführung nötig."
        MDIALOG(9, 52) = "Spezialprodukt :"
        MDIALOG(9, 53) = "Es werden alle Daten als erlaubt und wählbar angezeigt."
        MDIALOG(9, 54) = "Materialcode, Zubehör, Sitze, Kappen und Flansche."
        ' Entries 55 to 58 are one message split over four lines, and 59 and 60 are a second one.
        ' Editing one line alone breaks the sentence.
        MDIALOG(9, 55) = "Es wurden mauelle Änderungen an der Ventilbezeichnung oder an den Abmessungen"
        MDIALOG(9, 56) = "oder am Anschluss oder an der Konstruktion vorgenommen."
        MDIALOG(9, 57) = "Wenn Sie Änderungen vorgenommen haben die Einfluss auf die Materialien haben"
        MDIALOG(9, 58) = "dann müssen Sie die Materialbelegung manuell neu vornehmen."
        MDIALOG(9, 59) = "Bevor die Funktion Spezialprodukt aktiviert wird, muss das Zubehör schon gewählt sein."
        MDIALOG(9, 60) = "Nach der Aktivierung des Spezialprodukts ist dies nicht mehr möglich."
        MDIALOG(9, 61) = ""
        ' Entries 62 and 63 are a warning heading and its text. Dialog 33 holds FREI at these two
        ' indices.
        MDIALOG(9, 62) = "WARNUNG"
        MDIALOG(9, 63) = "Für einen Druck oberhalb 150 bar kann der O-Ring nach einer Ventilbetätigung zerstört sein."
        MDIALOG(9, 64) = "SpezialProdukt, Materialcode ist nicht einsetzbar, wird aber übernommen : "
        MDIALOG(9, 65) = "SpezialProdukt = Ausgelegtes Ventil manuell nachbearbeiten"

        ' Entry 66 heads the list 67 to 69, and each item begins with "- ".
        MDIALOG(9, 66) = "SpezialProdukt, Folgende Logikkontrollen werden nicht durchgeführt :"
        MDIALOG(9, 67) = "- Ist Eintrittsflansch mit gewähltem Zubehör kombinierbar"
        MDIALOG(9, 68) = "- Ist Austrittsflansch mit gewähltem Zubehör kombinierbar"
        MDIALOG(9, 69) = "- Druckbereich für Sitz"
        ' Entries 70 to 73 are emptied in this dialog. Dialog 30 uses the same indices for a
        ' warning about changed connection types.
        MDIALOG(9, 70) = ""
        MDIALOG(9, 71) = ""
        MDIALOG(9, 72) = ""
        MDIALOG(9, 73) = ""

        ' The # stands for the bellows material name. Entries 100 and 101 repeat in dialogs 30, 34
        ' and 39.
        MDIALOG(9, 100) = "Druckabminderungsfaktoren für Faltenbalgmaterial # nicht vorhanden."
        MDIALOG(9, 101) = "Bei manueller Materialeingabe wird keine Faltenbalgabminderung durchgeführt"

        '==================================MENUE DIALOG 10================================
        '......12345678901234567890123456789012345678901234567890123456789012
        MDIALOG(10, 1) = "Stoffdaten"
        ' Entries 2 to 7 are the property labels of the substance view. 8 and 9 describe taking
        ' the values over into the design-data form.
        MDIALOG(10, 2) = "Mediumbenennung"
        MDIALOG(10, 3) = "Chemische Formel"
        MDIALOG(10, 4) = "Molare Masse"
        MDIALOG(10, 5) = "Isentropenexponent"
        MDIALOG(10, 6) = "Realgasfaktor"
        MDIALOG(10, 7) = "Normbedingungen"
        MDIALOG(10, 8) = "Übernahme der Mediumdaten in das Eingabefomular für die Auslegungsdaten"
        ' Entry 9 is entry 8 with a "DBLCLICK = " prefix, in the same form as the "CLICK = " text
        ' of MDIALOG(0, 0).
        MDIALOG(10, 9) = "DBLCLICK = Übernahme der Mediumdaten in das Eingabefomular für die Auslegungsdaten"
        '********************************************************Ausgabeformular()
        '==================================MENUE DIALOG 13================================
        '......12345678901234567890123456789012345678901234567890123456789012
        MDIALOG(13, 1) = "Armaturenauslegung FERTIG (Ausgabeoptionen, Bemerkungen, usw...)"

        ' Entries 2 to 8 are the output groups and form choices. 7 and 8 are placeholders.
        MDIALOG(13, 2) = "Ausgabesprachen"
        MDIALOG(13, 3) = "Ausgabeformular"
        MDIALOG(13, 4) = "Standard"
        MDIALOG(13, 5) = "Spezifikationssheet"
        MDIALOG(13, 6) = "Querschnittsberechnung"
        MDIALOG(13, 7) = "FREI"
        MDIALOG(13, 8) = "FREI"
        MDIALOG(13, 9) = "Sonstige Ausgabeoptionen"
        ' Entries 10 and 11 are two output switches, each leaving out one part of the output: the
        ' dimensions or the material details.
        MDIALOG(13, 10) = "Ohne Abmessungen"
        MDIALOG(13, 11) = "Ohne Werkstoffangaben"
        MDIALOG(13, 12) = "Zurück zur Startseite"
        MDIALOG(13, 13) = "Bemerkungen"
        MDIALOG(13, 14) = ""
        MDIALOG(13, 15) = ""
        ' Entry 16 heads the three unit choices 17 to 19.
        MDIALOG(13, 16) = "Ausgabeeinheit für Strömungsquerschnitte"
        MDIALOG(13, 17) = "mm²"
        MDIALOG(13, 18) = "in²"
        MDIALOG(13, 19) = "Automatisch"
        ' The help texts 20, 21 and 22 belong to the options 19, 18 and 17, in that order, which
        ' is the reverse of their labels.
        MDIALOG(13, 20) = "Bei Regelwerk ASME und API wird die Ausgabe in in² vorgenommen. Ansonsten in den berechneten Einheiten."
        MDIALOG(13, 21) = "Die berechneten Einheiten werden in in² umgerechnet und ausgegeben."
        MDIALOG(13, 22) = "Die Ausgabe wird in den berechneten Einheiten ausgegeben"

        ' Entries 100 to 102 form one three-line message. 103 to 110 are emptied, so nothing left
        ' from an earlier fill follows it.
        MDIALOG(13, 100) = "Ventil ist komplett ausgelegt."
        MDIALOG(13, 101) = "Gehen sie zur Startseite zurück um die Auslegung zu speichern"
        MDIALOG(13, 102) = "oder ein WORD Dokument anzulegen."
        MDIALOG(13, 103) = ""
        MDIALOG(13, 104) = ""
        MDIALOG(13, 105) = ""
        MDIALOG(13, 106) = ""
        MDIALOG(13, 107) = ""
        MDIALOG(13, 108) = ""
        MDIALOG(13, 109) = ""
        MDIALOG(13, 110) = ""
        '********************************************************
        'Start 21. Rohrleitungswiderstände Eingabe Funktion()
        '......12345678901234567890123456789012345678901234567890123456789012
        MDIALOG(21, 1) = "Rohrleitungswiderstände"
        ' Entries 1 and 2 hold the same title.
        MDIALOG(21, 2) = "Rohrleitungswiderstände"
        ' Entries 3 and 4 are the two column headings, and 5 to 12 the row labels that apply to
        ' both columns. MDIALOG(35, 64) to (35, 70) repeat rows 6 to 12 for the inlet, 58 higher,
        ' and 71 to 77 for the outlet, 65 higher.
        MDIALOG(21, 3) = "Eintritt"
        MDIALOG(21, 4) = "Austritt"
        MDIALOG(21, 5) = "Rohrdurchmesser"
        MDIALOG(21, 6) = "Länge gerades Rohr"
        MDIALOG(21, 7) = "Behälterstutzen"

        MDIALOG(21, 8) = "Anzahl Krümmer 45°"
        MDIALOG(21, 9) = "Anzahl Krümmer 90°"
        MDIALOG(21, 10) = "Anzahl Hosenstücke"
        MDIALOG(21, 11) = "Anzahl Abzweige 90°"
        MDIALOG(21, 12) = "Zetawert Einbauten"
        ' The three lines of entry 20 are joined with Utility_NL. Indices 13 to 19 of this row are
        ' not assigned here.
        MDIALOG(21, 20) = "Eingabe 0 (Null) bei den Rohrdurchmessern." & Utility_NL &
                   "Dies bewirkt das bei der Bestimmung der einsetzbaren Ventile (4.Auslegungsschritt)" & Utility_NL &
                   "die Rohrdurchmesser auf das DN des gerade überprüften Ventils gesetzt werden."

        '50. Einlaufform=51-53
        MDIALOG(21, 50) = "- NEIN -"
        ' Index 50 is the "none" choice and is kept in front of the three inlet shapes.
        MDIALOG(21, 51) = "abgerundet"
        MDIALOG(21, 52) = "gebrochen"
        MDIALOG(21, 53) = "scharfkantig"

        '********************************************************
        'Start 27. Hubblockierung()
        '......12345678901234567890123456789012345678901234567890123456789012
        MDIALOG(27, 1) = "Hubblockierung"
        ' The mass- and volume-flow texts of this row come in pairs: 3 and 5, 4 and 6, 9 and 10,
        ' 15 and 16, 17 and 18, and 24 and 25.
        MDIALOG(27, 2) = "Hubblockierung"
        MDIALOG(27, 3) = "Erforderlicher Massenstrom"
        MDIALOG(27, 4) = "Rechnerischer Gesamt-Massenstrom (unblockiert)"
        MDIALOG(27, 5) = "Erforderlicher Volumenstrom"

        MDIALOG(27, 6) = "Rechnerischer Gesamt-Volumenstrom (unblockiert)"
        MDIALOG(27, 7) = "Berechnungsinformationen"
        MDIALOG(27, 8) = "Eingaben zur Berechnung der Hubblockierung"
        MDIALOG(27, 9) = "Massenstrom"
        MDIALOG(27, 10) = "Volumenstrom"
        MDIALOG(27, 11) = "Eingabe muss gemacht werden."
        MDIALOG(27, 12) = "Berechnen"
        MDIALOG(27, 13) = "Stück"
        MDIALOG(27, 14) = "Vorgegebene Hubblockierung"
        MDIALOG(27, 15) = "Massenstrom oder Hub muss eingegeben werden"
        MDIALOG(27, 16) = "Volumenstrom oder Hub muss eingegeben werden"
        MDIALOG(27, 17) = "Eingegebener Massenstrom, siehe Auslegungsdaten"
        MDIALOG(27, 18) = "Eingegebener Volumenstrom, siehe Auslegungsdaten"
        MDIALOG(27, 19) = ""
        ' Entries 20 and 22 to 25 each take one value at #. 22 and 23 place it after a colon, the
        ' others at the end of a sentence.
        MDIALOG(27, 20) = "Berechnete Hubblockierung ist # mm"
        ' Entries 21 and 26 both state a fixed limit of 1 mm. 21 writes it as 1.00.
        MDIALOG(27, 21) = "Minimal berechnete Hubblockierung ist nicht kleiner als 1.00 mm"
        MDIALOG(27, 22) = "Minimal einstellbare Hubblockierung : # mm"
        MDIALOG(27, 23) = "Maximal einstellbare Hubblockierung : # mm"
        MDIALOG(27, 24) = "Berechneter Massenstrom ist #"
        MDIALOG(27, 25) = "Berechneter Volumenstrom ist #"
        MDIALOG(27, 26) = "Hubblockierung wurde nach Regelwerk auf 1 mm gesetzt."

        MDIALOG(27, 27) = "FREI"
        MDIALOG(27, 28) = "FREI"

        ' The text refers to the fourth line of the remarks, which a system message replaces.
        MDIALOG(27, 29) = "Ihre Eingabe in der 4 Zeile bei den Bermerkungen wird durch eine Systeminformation überschrieben."
        MDIALOG(27, 30) = "Hubblockierung sollte nach Regelwerk nicht auf eine Wert von"
        ' Continues the sentence begun in entry 30. The # inside the brackets is a value mark like
        ' the others.
        MDIALOG(27, 31) = "kleiner als 30% des nominellen Hubs erfolgen (# mm)."
        '********************************************************

        '............................................123456789012345678901234567890123456789012
        MDIALOG(28, 1) = "Auslegungsdaten"
        MDIALOG(28, 2) = "Ansprechdruck"
        MDIALOG(28, 3) = "Konstanter Fremdgegendruck"
        MDIALOG(28, 4) = "Variabler Fremdgegendruck"
        MDIALOG(28, 5) = "Temperatur"
        MDIALOG(28, 6) = "Massenstrom"
        MDIALOG(28, 7) = "Volumenstrom"
        ' Entry 8 labels the choice of evaporation method, whose options are the rows 20 to 24. 9
        ' and 10 label pressures and temperature.
        MDIALOG(28, 8) = "Berechnungsmethode Ausdampfung"
        MDIALOG(28, 9) = "Drücke"
        MDIALOG(28, 10) = "Temperatur"
        MDIALOG(28, 11) = "FREI"
        MDIALOG(28, 12) = "Medium : WASSER mit Ausdampfung"
        ' In this dialog, the four design-condition labels sit at 13 to 16, and the two headings
        ' that go with them at 30 and 31.
        MDIALOG(28, 13) = "Auslegungsdruck am Eintritt"
        MDIALOG(28, 14) = "Auslegungstemperatur am Eintritt"
        MDIALOG(28, 15) = "Auslegungsdruck am Austritt"
        MDIALOG(28, 16) = "Auslegungstemperatur am Austritt"
        ' Entries 17 to 19 hold the same texts under the same indices as in dialogs 3, 4 and 5.
        MDIALOG(28, 17) = "Bezugsdruck zur Berechnung"
        MDIALOG(28, 18) = "'Bezugsdruck zur Berechnung' darf nicht kleiner als der 'Ansprechdruck' sein."
        MDIALOG(28, 19) = "Eigengegendruck"
        ' The two-digit code at the end of each calculation-method line runs 01 to 05 in index
        ' order. The rows of info28dialog at the end of this routine are numbered 1 to 5 in the
        ' same way.
        MDIALOG(28, 20) = "SVDB 602 01.1982                                            01"
        ' The code equals the index minus 19. For example, 20 carries 01 and 24 carries 05.
        MDIALOG(28, 21) = "API 520 03.1993                                             02"
        MDIALOG(28, 22) = "API 520 01.2000                                             03"
        MDIALOG(28, 23) = "VdTÜV 100/2 07.1998                                         04"
        MDIALOG(28, 24) = "ASME VIII Appendix 11                                       05"
        ' Entries 30 and 31 are the two design-data headings that dialogs 3 and 6 keep at 27 and
        ' 28.
        MDIALOG(28, 30) = "Auslegungsdaten zur Berechnung der Festigkeit am Ein- und Austritt"
        MDIALOG(28, 31) = "Auslegungsdaten"
        MDIALOG(28, 50) = "A eff."
        MDIALOG(28, 51) = "Ao erf."
        MDIALOG(28, 52) = "Do erf."
        MDIALOG(28, 53) = "= ohne Kenngrössen wie Kb, Eigengegendruck ..."
        MDIALOG(28, 54) = "= A eff. / Ausflussziffer"
        MDIALOG(28, 55) = "= Durchmesser aus Fläche Ao erf."
        MDIALOG(28, 56) = "Ausflussziffer"
        MDIALOG(28, 57) = "Querschnittsberechnung (Eingaben)"
        MDIALOG(28, 58) = "Querschnittsberechnung (Ergebnisse)"
        MDIALOG(28, 59) = "Typbezeichnung"
        MDIALOG(28, 60) = "Fabrikat"
        MDIALOG(28, 61) = "Berechnen"
        MDIALOG(28, 62) = "Querschnittsberechnen durchführen"

        '==================================MENUE DIALOG 30================================
        '21.09.2015
        '......12345678901234567890123456789012345678901234567890123456789012

        MDIALOG(30, 1) = "SM-Serie (Mini-S)"
        MDIALOG(30, 2) = "Stück"
        ' Entry 3 matches MDIALOG(9, 3). Index 4 is skipped in this row, so it keeps any earlier
        ' text.
        MDIALOG(30, 3) = "Sitz nicht möglich, Temperatur zu gross oder zu klein   : "
        ' Entries 5 to 8 are placeholders here, where dialog 9 holds the closing-pressure and
        ' adjusting-ring texts.
        MDIALOG(30, 5) = "FREI"
        MDIALOG(30, 6) = "FREI"
        MDIALOG(30, 7) = "FREI"
        MDIALOG(30, 8) = "FREI"
        MDIALOG(30, 9) = "Sitzkennbuchstabe = "
        MDIALOG(30, 10) = "Gewähltes Ventil"
        ' Entry 11 is a placeholder here. Dialog 9 holds a nominal-size label at this index.
        MDIALOG(30, 11) = "FREI"
        MDIALOG(30, 12) = "Kontruktion = "
        MDIALOG(30, 13) = "Querschnitt = "
        MDIALOG(30, 14) = "Sitz"
        MDIALOG(30, 15) = "Kappe"
        MDIALOG(30, 16) = "Eintrittsflansch"
        MDIALOG(30, 17) = "Druckstufe = "
        MDIALOG(30, 18) = "Ventilserie = "
        MDIALOG(30, 19) = "FREI"

        MDIALOG(30, 20) = "Materialcode"
        MDIALOG(30, 21) = "Zubehör"

        ' Indices 22 to 101 carry the same texts under the same numbers in dialogs 9, 30, 33, 34
        ' and 39. A wording change made in one dialog has to be repeated in the others to keep
        ' them alike.
        MDIALOG(30, 22) = "Stammdaten werden gelesen und ausgewertet"
        MDIALOG(30, 23) = "Es wurde kein Materialcode gewählt."
        MDIALOG(30, 24) = "Wollen Sie weiter machen ?"

        MDIALOG(30, 25) = "Materialcode passt nicht zur Konstruktion (Federhaube)  : "
        MDIALOG(30, 26) = "Materialcode wurde überprüft und ist nicht einsetzbar   : "
        MDIALOG(30, 27) = "Info schliessen"
        MDIALOG(30, 28) = "Anzeigen von Informationen"
        MDIALOG(30, 29) = "Zubehör ist nicht einsetzbar                            : "
        '16
        MDIALOG(30, 30) = "Gewähltes Zubehör und Ausführung Eintrittsflansch nicht kombinierbar."

        MDIALOG(30, 31) = "CLICK mit rechter Maustaste = Werkstoffe werden in die Eingabefelder übernommen und können dort geändert werden"
        MDIALOG(30, 32) = "Eingegebene Werkstoffe verwenden"
        MDIALOG(30, 33) = "Es wurde kein Materialcode eingegeben."
        MDIALOG(30, 34) = "Materialcode"
        MDIALOG(30, 35) = "Gehäuse"
        MDIALOG(30, 36) = "Federhaube"
        MDIALOG(30, 37) = "Eintrittsstutzen"
        MDIALOG(30, 38) = "Kegel"
        MDIALOG(30, 39) = "Faltenbalg"
        MDIALOG(30, 40) = "Feder"
        MDIALOG(30, 41) = "Marker für Materialcode"
        MDIALOG(30, 42) = "Endauslegung konnte nicht durchgeführt werden."
        MDIALOG(30, 43) = "Eingegebene Zubehörnummer # ist schon als Standard-Zubehörnummer vergeben."

        MDIALOG(30, 44) = "CLICK mit rechter Maustaste = Zubehör wird in ein freies Eingabefeld übernommen und kann dort geändert werden"
        ' Dialog 30 uses 45 to 48 for flange and screw-fitting labels, where dialog 9 holds FREI.
        ' These indices therefore do not mean the same thing in every series dialog.
        MDIALOG(30, 45) = "Eintrittsflansch"
        MDIALOG(30, 46) = "Eintrittssverschr."
        MDIALOG(30, 47) = "Austrittsflansch"
        MDIALOG(30, 48) = "Austrittsverschr."
        MDIALOG(30, 49) = "SpezialProdukt, Zubehör ist nicht einsetzbar, wird aber übernommen : "
        MDIALOG(30, 50) = "SpezialProdukt"
        MDIALOG(30, 51) = "Faltenbalg in Sonderausführung nötig."
        MDIALOG(30, 52) = "Spezialprodukt :"
        MDIALOG(30, 53) = "Es werden alle Daten als erlaubt und wählbar angezeigt."
        MDIALOG(30, 54) = "Materialcode, Zubehör, Sitze, Kappen und Flansche."
        MDIALOG(30, 55) = "Es wurden mauelle Änderungen an der Ventilbezeichnung oder an den Abmessungen"
        MDIALOG(30, 56) = "oder am Anschluss oder an der Konstruktion vorgenommen."
        MDIALOG(30, 57) = "Wenn Sie Änderungen vorgenommen haben die Einfluss auf die Materialien haben"
        MDIALOG(30, 58) = "dann müssen Sie die Materialbelegung manuell neu vornehmen."
        MDIALOG(30, 59) = "Bevor die Funktion Spezialprodukt aktiviert wird, muss das Zubehör schon gewählt sein."
        MDIALOG(30, 60) = "Nach der Aktivierung des Spezialprodukts ist dies nicht mehr möglich."
        MDIALOG(30, 61) = ""
        MDIALOG(30, 62) = "WARNUNG"
        MDIALOG(30, 63) = "Für einen Druck oberhalb 150 bar kann der O-Ring nach einer Ventilbetätigung zerstört sein."
        MDIALOG(30, 64) = "SpezialProdukt, Materialcode ist nicht einsetzbar, wird aber übernommen : "
        MDIALOG(30, 65) = "SpezialProdukt = Ausgelegtes Ventil manuell nachbearbeiten"

        MDIALOG(30, 66) = "SpezialProdukt, Folgende Logikkontrollen werden nicht durchgeführt :"
        MDIALOG(30, 67) = "- Ist Eintrittsflansch mit gewähltem Zubehör kombinierbar"
        MDIALOG(30, 68) = "- Ist Austrittsflansch mit gewähltem Zubehör kombinierbar"
        MDIALOG(30, 69) = "- Druckbereich für Sitz"
        ' Entries 70 to 72 form one warning, a heading and two lines. Dialogs 9, 33 and 34 empty
        ' these indices.
        MDIALOG(30, 70) = "ACHTUNG"
        MDIALOG(30, 71) = "Sie haben eine oder beide Abschlussformen von Flansch auf Gewinde oder umgekehrt geändert."
        MDIALOG(30, 72) = "Die Neubelegung der Materialien kann nicht automatisch erfolgen und muss manuell nachbearbeitet werden."
        MDIALOG(30, 73) = ""
        ' Entry 80 has the same word as MDIALOG(35, 109).
        MDIALOG(30, 80) = "Hubhilfe"

        MDIALOG(30, 100) = "Druckabminderungsfaktoren für Faltenbalgmaterial # nicht vorhanden."
        MDIALOG(30, 101) = "Bei manueller Materialeingabe wird keine Faltenbalgabminderung durchgeführt"


        '********************************************************
        MDIALOG(25, 1) = "Hubblockierung"
        ' Dialog 25 repeats the texts of dialog 27 under the same indices, 1 to 31. A change to
        ' one should be made to both.
        MDIALOG(25, 2) = "Hubblockierung"
        MDIALOG(25, 3) = "Erforderlicher Massenstrom"
        MDIALOG(25, 4) = "Rechnerischer Gesamt-Massenstrom (unblockiert)"
        MDIALOG(25, 5) = "Erforderlicher Volumenstrom"

        MDIALOG(25, 6) = "Rechnerischer Gesamt-Volumenstrom (unblockiert)"
        MDIALOG(25, 7) = "Berechnungsinformationen"
        MDIALOG(25, 8) = "Eingaben zur Berechnung der Hubblockierung"
        MDIALOG(25, 9) = "Massenstrom"
        MDIALOG(25, 10) = "Volumenstrom"
        MDIALOG(25, 11) = "Eingabe muss gemacht werden."
        MDIALOG(25, 12) = "Berechnen"
        MDIALOG(25, 13) = "Stück"
        MDIALOG(25, 14) = "Vorgegebene Hubblockierung"
        MDIALOG(25, 15) = "Massenstrom oder Hub muss eingegeben werden"
        MDIALOG(25, 16) = "Volumenstrom oder Hub muss eingegeben werden"
        MDIALOG(25, 17) = "Eingegebener Massenstrom, siehe Auslegungsdaten"
        MDIALOG(25, 18) = "Eingegebener Volumenstrom, siehe Auslegungsdaten"
        MDIALOG(25, 19) = ""
        MDIALOG(25, 20) = "Berechnete Hubblockierung ist # mm"
        MDIALOG(25, 21) = "Minimal berechnete Hubblockierung ist nicht kleiner als 1.00 mm"
        MDIALOG(25, 22) = "Minimal einstellbare Hubblockierung : # mm"
        MDIALOG(25, 23) = "Maximal einstellbare Hubblockierung : # mm"
        MDIALOG(25, 24) = "Berechneter Massenstrom ist #"
        MDIALOG(25, 25) = "Berechneter Volumenstrom ist #"
        MDIALOG(25, 26) = "Hubblockierung wurde nach Regelwerk auf 1 mm gesetzt."

        MDIALOG(25, 27) = "FREI"
        MDIALOG(25, 28) = "FREI"

        MDIALOG(25, 29) = "Ihre Eingabe in der 4 Zeile bei den Bermerkungen wird durch eine Systeminformation überschrieben."
        MDIALOG(25, 30) = "Hubblockierung sollte nach Regelwerk nicht auf eine Wert von"
        MDIALOG(25, 31) = "kleiner als 30% des nominellen Hubs erfolgen (# mm)."

        '==================================MENUE DIALOG 33================================
        '01.02.2019
        '......12345678901234567890123456789012345678901234567890123456789012
        MDIALOG(33, 1) = "Abblaseventil Serie SEP"
        ' Dialog 33 keeps the index layout of dialog 9 but holds FREI or an empty string at many
        ' of its slots, such as 3 to 5, 7, 8, 11, 12, 17 and 19.
        MDIALOG(33, 2) = "Stück"

        MDIALOG(33, 3) = "FREI"
        MDIALOG(33, 4) = "FREI"

        MDIALOG(33, 5) = "FREI"
        MDIALOG(33, 6) = "Schließdruckdifferenz <= XX%"
        MDIALOG(33, 7) = "FREI"
        MDIALOG(33, 8) = "FREI"
        MDIALOG(33, 9) = "Sitzkennbuchstabe = "
        MDIALOG(33, 10) = "Gewähltes Ventil"
        MDIALOG(33, 11) = "FREI"
        MDIALOG(33, 12) = "FREI"
        MDIALOG(33, 13) = "Querschnitt = "
        MDIALOG(33, 14) = "Sitz"
        ' Entry 15 is an empty string rather than FREI, where the other series dialogs hold Kappe.
        MDIALOG(33, 15) = ""
        MDIALOG(33, 16) = "Eintrittsflansch"
        MDIALOG(33, 17) = "FREI"
        MDIALOG(33, 18) = "Ventilserie = "
        MDIALOG(33, 19) = "FREI"

        MDIALOG(33, 20) = "Materialcode"
        ' Entry 21 widens the accessory label of the other series dialogs to valve design and
        ' accessory.
        MDIALOG(33, 21) = "Ventilausführung / Zubehör"

        MDIALOG(33, 22) = "Stammdaten werden gelesen und ausgewertet"
        MDIALOG(33, 23) = "Es wurde kein Materialcode gewählt."
        MDIALOG(33, 24) = "Wollen Sie weiter machen ?"

        MDIALOG(33, 25) = "Materialcode passt nicht zur Konstruktion (Federhaube)  : "
        MDIALOG(33, 26) = "Materialcode wurde überprüft und ist nicht einsetzbar   : "
        MDIALOG(33, 27) = "Info schliessen"
        MDIALOG(33, 28) = "Anzeigen von Informationen"
        MDIALOG(33, 29) = "Zubehör ist nicht einsetzbar                            : "
        '16

        MDIALOG(33, 30) = "FREI"

        MDIALOG(33, 31) = "CLICK mit rechter Maustaste = Werkstoffe werden in die Eingabefelder übernommen und können dort geändert werden"
        MDIALOG(33, 32) = "Eingegebene Werkstoffe verwenden"
        MDIALOG(33, 33) = "Es wurde kein Materialcode eingegeben."
        MDIALOG(33, 34) = "Materialcode"
        MDIALOG(33, 35) = "Gehäuse"
        MDIALOG(33, 36) = "Federhaube"
        MDIALOG(33, 37) = "Eintrittsstutzen"
        ' Entries 38 to 40 are emptied here, where the other series dialogs name the cone, the
        ' bellows and the spring.
        MDIALOG(33, 38) = ""
        MDIALOG(33, 39) = ""
        MDIALOG(33, 40) = ""
        MDIALOG(33, 41) = "Marker für Materialcode"
        MDIALOG(33, 42) = "Endauslegung konnte nicht durchgeführt werden."
        MDIALOG(33, 43) = "Eingegebene Zubehörnummer # ist schon als Standard-Zubehörnummer vergeben."

        MDIALOG(33, 44) = "CLICK mit rechter Maustaste = Zubehör wird in ein freies Eingabefeld übernommen und kann dort geändert werden"
        MDIALOG(33, 45) = "FREI"
        MDIALOG(33, 46) = "FREI"
        MDIALOG(33, 47) = "FREI"
        MDIALOG(33, 48) = "FREI"
        MDIALOG(33, 49) = "SpezialProdukt, Zubehör ist nicht einsetzbar, wird aber übernommen : "
        MDIALOG(33, 50) = "SpezialProdukt"
        MDIALOG(33, 51) = "FREI"
        MDIALOG(33, 52) = "Spezialprodukt :"
        MDIALOG(33, 53) = "Es werden alle Daten als erlaubt und wählbar angezeigt."
        MDIALOG(33, 54) = "Materialcode, Zubehör, Sitze, Kappen und Flansche."
        MDIALOG(33, 55) = "Es wurden mauelle Änderungen an der Ventilbezeichnung oder an den Abmessungen"
        MDIALOG(33, 56) = "oder am Anschluss oder an der Konstruktion vorgenommen."
        MDIALOG(33, 57) = "Wenn Sie Änderungen vorgenommen haben die Einfluss auf die Materialien haben"
        MDIALOG(33, 58) = "dann müssen Sie die Materialbelegung manuell neu vornehmen."
        MDIALOG(33, 59) = "Bevor die Funktion Spezialprodukt aktiviert wird, muss das Zubehör schon gewählt sein."
        MDIALOG(33, 60) = "Nach der Aktivierung des Spezialprodukts ist dies nicht mehr möglich."
        MDIALOG(33, 61) = ""
        MDIALOG(33, 62) = "FREI"
        MDIALOG(33, 63) = "FREI"
        MDIALOG(33, 64) = "SpezialProdukt, Materialcode ist nicht einsetzbar, wird aber übernommen : "
        MDIALOG(33, 65) = "SpezialProdukt = Ausgelegtes Ventil manuell nachbearbeiten"

        MDIALOG(33, 66) = "SpezialProdukt, Folgende Logikkontrollen werden nicht durchgeführt :"
        MDIALOG(33, 67) = "- Ist Eintrittsflansch mit gewähltem Zubehör kombinierbar"
        MDIALOG(33, 68) = "- Ist Austrittsflansch mit gewähltem Zubehör kombinierbar"
        MDIALOG(33, 69) = "- Druckbereich für Sitz"
        MDIALOG(33, 70) = ""
        MDIALOG(33, 71) = ""
        MDIALOG(33, 72) = ""
        MDIALOG(33, 73) = ""
        'Ventilserie Spezifisch:--------------------------------------------
        MDIALOG(33, 100) = "FREI"
        ' Entries 100 and 101 are placeholders in this dialog, where dialogs 9, 30, 34 and 39 hold
        ' the bellows messages.
        MDIALOG(33, 101) = "FREI"

        ' Entries 102 to 106 are used only by this series dialog.
        MDIALOG(33, 102) = "Fail Safe Status"
        MDIALOG(33, 103) = "Pneumatik"
        MDIALOG(33, 104) = "Druckluft Versorgung"
        MDIALOG(33, 105) = "Anheben über Ansprechduck"
        ' Entry 106 states the fallback when no pneumatic unit is found: the largest one in the
        ' list is taken.
        MDIALOG(33, 106) = "Es konnte keine Pneumatik gefunden/berechnet werden. Deshalb wird die grösste aus der Liste gewählt."

        '==================================MENUE DIALOG 34================================
        '......12345678901234567890123456789012345678901234567890123456789012
        MDIALOG(34, 1) = "S-Serie (DIN)"
        ' Dialog 34 follows dialog 9 except at 4 and 30, which are skipped, and at 11 and 19,
        ' which hold other texts.
        MDIALOG(34, 2) = "Stück"
        MDIALOG(34, 3) = "Sitz nicht möglich, Temperatur zu gross oder zu klein   : "
        MDIALOG(34, 5) = "Schließdruckdifferenz bis XX% einstellbar"
        MDIALOG(34, 6) = "Schließdruckdifferenz <= XX%"
        MDIALOG(34, 7) = "Ventil MIT Stellring"
        MDIALOG(34, 8) = "Ventil OHNE Stellring"
        MDIALOG(34, 9) = "Sitzkennbuchstabe = "
        MDIALOG(34, 10) = "Gewähltes Ventil"
        ' This slot holds a mixed-language text in the German table as well, so a search for it
        ' finds the same wording here.
        MDIALOG(34, 11) = "noch festzulegen/to define"
        MDIALOG(34, 12) = "Kontruktion = "
        MDIALOG(34, 13) = "Querschnitt = "
        MDIALOG(34, 14) = "Sitz"
        MDIALOG(34, 15) = "Kappe"
        MDIALOG(34, 16) = "Eintrittsflansch"
        MDIALOG(34, 17) = "Druckstufe = "
        MDIALOG(34, 18) = "Ventilserie = "
        MDIALOG(34, 19) = "Bezeichner für Stellring (R=Ventil mit Stellring)"
        MDIALOG(34, 20) = "Materialcode"
        MDIALOG(34, 21) = "Zubehör"

        MDIALOG(34, 22) = "Stammdaten werden gelesen und ausgewertet"
        MDIALOG(34, 23) = "Es wurde kein Materialcode gewählt."
        MDIALOG(34, 24) = "Wollen Sie weiter machen ?"

        MDIALOG(34, 25) = "Materialcode passt nicht zur Konstruktion (Federhaube)  : "
        MDIALOG(34, 26) = "Materialcode wurde überprüft und ist nicht einsetzbar   : "
        MDIALOG(34, 27) = "Info schliessen"
        MDIALOG(34, 28) = "Anzeigen von Informationen"
        MDIALOG(34, 29) = "Zubehör ist nicht einsetzbar                            : "

        ' Index 30 is skipped in this row, so it keeps any earlier text.
        MDIALOG(34, 31) = "CLICK mit rechter Maustaste = Werkstoffe werden in die Eingabefelder übernommen und können dort geändert werden"
        MDIALOG(34, 32) = "Eingegebene Werkstoffe verwenden"
        MDIALOG(34, 33) = "Es wurde kein Materialcode eingegeben."
        MDIALOG(34, 34) = "Materialcode"
        MDIALOG(34, 35) = "Gehäuse"
        MDIALOG(34, 36) = "Federhaube"
        MDIALOG(34, 37) = "Eintrittsstutzen"
        MDIALOG(34, 38) = "Kegel"
        MDIALOG(34, 39) = "Faltenbalg"
        MDIALOG(34, 40) = "Feder"
        MDIALOG(34, 41) = "Marker für Materialcode"
        MDIALOG(34, 42) = "Endauslegung konnte nicht durchgeführt werden."
        MDIALOG(34, 43) = "Eingegebene Zubehörnummer # ist schon als Standard-Zubehörnummer vergeben."

        MDIALOG(34, 44) = "CLICK mit rechter Maustaste = Zubehör wird in ein freies Eingabefeld übernommen und kann dort geändert werden"
        MDIALOG(34, 45) = "FREI"
        MDIALOG(34, 46) = "FREI"
        MDIALOG(34, 47) = "FREI"
        MDIALOG(34, 48) = "FREI"
        MDIALOG(34, 49) = "SpezialProdukt, Zubehör ist nicht einsetzbar, wird aber übernommen : "
        MDIALOG(34, 50) = "SpezialProdukt"
        MDIALOG(34, 51) = "Faltenbalg in Sonderausführung nötig."
        MDIALOG(34, 52) = "Spezialprodukt :"
        MDIALOG(34, 53) = "Es werden alle Daten als erlaubt und wählbar angezeigt."
        MDIALOG(34, 54) = "Materialcode, Zubehör, Sitze, Kappen und Flansche."
        MDIALOG(34, 55) = "Es wurden mauelle Änderungen an der Ventilbezeichnung oder an den Abmessungen"
        MDIALOG(34, 56) = "oder am Anschluss oder an der Konstruktion vorgenommen."
        MDIALOG(34, 57) = "Wenn Sie Änderungen vorgenommen haben die Einfluss auf die Materialien haben"
        MDIALOG(34, 58) = "dann müssen Sie die Materialbelegung manuell neu vornehmen."
        MDIALOG(34, 59) = "Bevor die Funktion Spezialprodukt aktiviert wird, muss das Zubehör schon gewählt sein."
        MDIALOG(34, 60) = "Nach der Aktivierung des Spezialprodukts ist dies nicht mehr möglich."
        MDIALOG(34, 61) = ""
        MDIALOG(34, 62) = "WARNUNG"
        MDIALOG(34, 63) = "Für einen Druck oberhalb 150 bar kann der O-Ring nach einer Ventilbetätigung zerstört sein."
        MDIALOG(34, 64) = "SpezialProdukt, Materialcode ist nicht einsetzbar, wird aber übernommen : "
        MDIALOG(34, 65) = "SpezialProdukt = Ausgelegtes Ventil manuell nachbearbeiten"

        MDIALOG(34, 66) = "SpezialProdukt, Folgende Logikkontrollen werden nicht durchgeführt :"
        MDIALOG(34, 67) = "- Ist Eintrittsflansch mit gewähltem Zubehör kombinierbar"
        MDIALOG(34, 68) = "- Ist Austrittsflansch mit gewähltem Zubehör kombinierbar"
        MDIALOG(34, 69) = "- Druckbereich für Sitz"
        MDIALOG(34, 70) = ""
        MDIALOG(34, 71) = ""
        MDIALOG(34, 72) = ""
        MDIALOG(34, 73) = ""

        MDIALOG(34, 100) = "Druckabminderungsfaktoren für Faltenbalgmaterial # nicht vorhanden."
        MDIALOG(34, 101) = "Bei manueller Materialeingabe wird keine Faltenbalgabminderung durchgeführt"

        '.......12345678901234567890123456789012345678901234567890123456789012
        '35.EXCEL-Ausgabe für alle Sicherheitsventile in eine EXCEL-Tabelle
        MDIALOG(35, 1) = "EXCEL-Ausgang , BABSY32 Sicherheitsventile"
        ' Entries 2 to 9 are the messages of the list output: an error heading, the yes and no
        ' answers, and notices about missing marks, a missing template and success.
        MDIALOG(35, 2) = "Es ist folgender Fehler aufgetreten."
        MDIALOG(35, 3) = "Fehler"
        ' Entries 4 and 5 hold the two answer labels of a yes-or-no question.
        MDIALOG(35, 4) = "Ja"
        MDIALOG(35, 5) = "Nein"

        MDIALOG(35, 6) = "Zur Listenerstellung müssen Module markiert werden."
        MDIALOG(35, 7) = "EXCEL-Vorlage ist NICHT vorhanden."
        MDIALOG(35, 8) = "INFO"
        MDIALOG(35, 9) = "EXCEL Ergebnislisten wurden erfolgreich erstellt."

        ' Entries 10 to 19 are the first column headings. 11 matches MDIALOG(1, 45).
        MDIALOG(35, 10) = "Datendatei"
        MDIALOG(35, 11) = "Komponentennummer"
        MDIALOG(35, 12) = "Modulbezeichnung"
        MDIALOG(35, 13) = "VentilBezeichnung"
        MDIALOG(35, 14) = "Stück"
        MDIALOG(35, 15) = "Regelwerk"
        MDIALOG(35, 16) = "Code"
        MDIALOG(35, 17) = "Anschluss"
        MDIALOG(35, 18) = "Haube/Stellring"
        MDIALOG(35, 19) = "Medium"

        MDIALOG(35, 20) = "Aggregatzustand"
        ' Entries 21 to 24 repeat the gas labels of MDIALOG(3, 8) to (3, 11), 13 higher. Entries
        ' 26 to 28 repeat the liquid labels of MDIALOG(6, 8) to (6, 10), 18 higher. This is why
        ' Bezogene Dichte appears at both 22 and 27.
        MDIALOG(35, 21) = "Molekulargewicht"
        MDIALOG(35, 22) = "Bezogene Dichte"
        MDIALOG(35, 23) = "Isentropenexponent"
        MDIALOG(35, 24) = "Realgasfaktor"
        MDIALOG(35, 25) = "Dampfanteil"
        MDIALOG(35, 26) = "Dichte"
        MDIALOG(35, 27) = "Bezogene Dichte"
        MDIALOG(35, 28) = "Viskosität"
        ' Entries 29 to 32 repeat the design-condition labels of MDIALOG(3, 23) to (3, 26), six
        ' indices higher, without "am".
        MDIALOG(35, 29) = "Auslegungsdruck Eintritt"
        MDIALOG(35, 30) = "Auslegungstemperatur Eintritt"
        MDIALOG(35, 31) = "Auslegungsdruck Austritt"
        MDIALOG(35, 32) = "Auslegungstemperatur Austritt"

        ' Entry 36 repeats MDIALOG(3, 2), and 38 and 39 shorten (3, 3) and (3, 4).
        MDIALOG(35, 33) = "Temperatur"
        MDIALOG(35, 34) = "Erforderlicher Massenstrom"
        MDIALOG(35, 35) = "Erforderlicher Volumenstrom"
        MDIALOG(35, 36) = "Ansprechdruck"
        MDIALOG(35, 37) = "Diff. Test Druck (Kalt)"
        MDIALOG(35, 38) = "Kon. Fremdgegendruck"

        MDIALOG(35, 39) = "Var. Fremdgegendruck"
        MDIALOG(35, 40) = "Überdruck"
        MDIALOG(35, 41) = "Schliessdruckdifferenz"
        MDIALOG(35, 42) = "Ausflussziffer"
        ' Entries 43 to 50 repeat, without the colons and partly shortened, the result labels of
        ' MDIALOG(1, 100) to (1, 107), which are 57 indices higher.
        MDIALOG(35, 43) = "Erf. Strömungsquerschnitt"
        MDIALOG(35, 44) = "Vorh. Strömungsquerschnitt"
        MDIALOG(35, 45) = "Zugehörige Ausflussziffer"
        MDIALOG(35, 46) = "Rechn. Massenstrom"
        'bis zur 50

        MDIALOG(35, 47) = "Wirk. Massenstrom"
        MDIALOG(35, 48) = "Rechn. Volumenstrom"
        MDIALOG(35, 49) = "Wirk. Volumenstrom"
        MDIALOG(35, 50) = "Zugehörige Ausflussziffer"

        MDIALOG(35, 51) = "Bei % Überdruck"
        ' The same heading text also appears at entry 80, so a heading does not identify a single
        ' entry by text alone.
        MDIALOG(35, 52) = "Max. Zetawert am Eintritt"
        ' Entry 53 heads the lift-block value, and 54 to 57 follow.
        MDIALOG(35, 53) = "Hubblockierung auf"

        ' Entries 54 to 57 repeat MDIALOG(7, 21) to (7, 24) in the same order, 33 higher.
        MDIALOG(35, 54) = "Sitzkennbuchstabe"
        MDIALOG(35, 55) = "Faltenbalg"
        MDIALOG(35, 56) = "Kappe"
        MDIALOG(35, 57) = "Sitz"

        ' Entry 58 repeats MDIALOG(2, 6) and is repeated again at 122. Entry 59 repeats MDIALOG(7,
        ' 8).
        MDIALOG(35, 58) = "Sortiment"
        MDIALOG(35, 59) = "Armaturentyp"

        ' Entries 60 to 63 give diameter and zeta value for each side. 64 to 77 follow with the
        ' pipe rows of row 21.
        MDIALOG(35, 60) = "Rohrdurchmesser Eintritt"
        MDIALOG(35, 61) = "Rohrdurchmesser Austritt"
        MDIALOG(35, 62) = "Zetawert Eintritt"
        MDIALOG(35, 63) = "Zetawert Austritt"
        MDIALOG(35, 64) = "Länge gerades Rohr Eintritt"
        MDIALOG(35, 65) = "Behälterstutzen Eintritt"
        MDIALOG(35, 66) = "45° Krümmer Eintritt"
        MDIALOG(35, 67) = "90° Krümmer Eintritt"
        MDIALOG(35, 68) = "Hosenstücke Eintritt"
        MDIALOG(35, 69) = "90° Abzweige Eintritt"
        MDIALOG(35, 70) = "Zetawert Einbauten Eintritt"
        MDIALOG(35, 71) = "Länge gerades Rohr Austritt"
        MDIALOG(35, 72) = "Behälterstutzen Austritt"
        MDIALOG(35, 73) = "45° Krümmer Austritt"
        MDIALOG(35, 74) = "90° Krümmer Austritt"
        MDIALOG(35, 75) = "Hosenstücke Austritt"
        MDIALOG(35, 76) = "90° Abzweige Austritt"
        MDIALOG(35, 77) = "Zetawert Einbauten Austritt"
        ' Entries 78 to 83 cover the inlet pressure loss. Each result is followed by a matching
        ' info column, as with 78 and 79 and with 80 and 81.
        MDIALOG(35, 78) = "Druckverlust am Eintritt"
        MDIALOG(35, 79) = "Info zum Druckverlust"
        MDIALOG(35, 80) = "Max. Zetawert am Eintritt"
        MDIALOG(35, 81) = "Info zum Max.Zetawert"
        MDIALOG(35, 82) = "Max LE/DE am Eintritt"
        MDIALOG(35, 83) = "Max. LE am Eintritt"


        'bis zur 89.
        MDIALOG(35, 84) = "Überdruck am Eintritt"
        ' Entries 84 to 87 pair inlet and outlet for two results, overpressure and reaction force.
        MDIALOG(35, 85) = "Überdruck am Austritt"
        MDIALOG(35, 86) = "Reaktionskraft am Eintritt"
        MDIALOG(35, 87) = "Reaktionskraft am Austritt"
        ' Entries 88 to 91 repeat the connection labels MDIALOG(7, 17) to (7, 20) for the inlet,
        ' with Class taken from the first half of (7, 19). 92 to 95 do the same for the outlet.
        MDIALOG(35, 88) = "Anschlussart Eintritt"
        MDIALOG(35, 89) = "Nennweite Eintritt"
        MDIALOG(35, 90) = "Class Eintritt"
        MDIALOG(35, 91) = "Flanschausführung Eintritt"
        MDIALOG(35, 92) = "Anschlussart Austritt"
        MDIALOG(35, 93) = "Nennweite Austritt"
        MDIALOG(35, 94) = "Class Austritt"
        MDIALOG(35, 95) = "Flanschausführung Austritt"
        ' Entries 96 and 97 give the thread columns for the two sides.
        MDIALOG(35, 96) = "Gewinde Eintritt"
        MDIALOG(35, 97) = "Gewinde Austritt"
        ' Entry 98 is the material-number column, followed by the six parts at 99 to 104.
        MDIALOG(35, 98) = "Werkstoffnummer"
        MDIALOG(35, 99) = "Gehäuse"

        MDIALOG(35, 100) = "Federhaube"
        MDIALOG(35, 101) = "Eintrittstutzen"
        MDIALOG(35, 102) = "Kegel"
        MDIALOG(35, 103) = "Faltenbalg"
        MDIALOG(35, 104) = "Feder"
        ' Entries 105 to 108 hold the four flange and fitting columns in the order of MDIALOG(30,
        ' 45) to (30, 48), 60 higher. 109 matches MDIALOG(30, 80).
        MDIALOG(35, 105) = "Eintrittsflansch"
        MDIALOG(35, 106) = "Eintrittsverschr."
        MDIALOG(35, 107) = "Austrittsflansch"
        MDIALOG(35, 108) = "Austrittsverschr."
        MDIALOG(35, 109) = "Hubhilfe"
        ' In 110 to 119, each even index holds the inch or lbs column and the odd index after it
        ' the mm or kg column of the same size. For example, 114 is Mass C inch and 115 Mass C mm.
        MDIALOG(35, 110) = "Mass A inch"
        MDIALOG(35, 111) = "Mass A mm"
        MDIALOG(35, 112) = "Mass B inch"
        MDIALOG(35, 113) = "Mass B mm"
        MDIALOG(35, 114) = "Mass C inch"
        MDIALOG(35, 115) = "Mass C mm"
        MDIALOG(35, 116) = "Mass S inch"
        MDIALOG(35, 117) = "Mass S mm"
        MDIALOG(35, 118) = "Gewicht lbs"
        MDIALOG(35, 119) = "Gewicht kg"
        ' Entry 120 is the only size column without a unit and without a partner.
        MDIALOG(35, 120) = "Mass H1"
        '.......12345678901234567890123456789012345678901234567890123456789012
        '126. ist bei den Meldungen von 115-125 reserviert
        MDIALOG(35, 121) = "Berechnet"
        ' Entry 122 repeats the heading text of entry 58, and entries 123 to 125 repeat, in longer
        ' form, the result names used as A eff., Ao erf. and Do erf. in the dialogs.
        MDIALOG(35, 122) = "Sortiment"
        MDIALOG(35, 123) = "A effiktiv"
        MDIALOG(35, 124) = "Ao erforderlich"
        MDIALOG(35, 125) = "Do erforderlich"

        ' Each entry here holds, as text, its own index minus 11. For example, entry 126 holds
        ' "115" and entry 131 holds "120".
        MDIALOG(35, 126) = "115"
        MDIALOG(35, 127) = "116"
        MDIALOG(35, 128) = "117"
        MDIALOG(35, 129) = "118"
        MDIALOG(35, 130) = "119"
        MDIALOG(35, 131) = "120"

        ' Entries 200 to 202 are the three list commands: mark all, clear all and create.
        MDIALOG(35, 200) = "Alle Markieren"
        MDIALOG(35, 201) = "Alle Löschen"
        MDIALOG(35, 202) = "Ergebnislisten Erstellen"
        ' Entries 203 and 204 end in ": ", so a series or valve name can follow.
        MDIALOG(35, 203) = "Alle Daten für Ventilserie : "
        MDIALOG(35, 204) = "Aufbereiten des berechneten Ventils : "
        MDIALOG(35, 205) = "Angebot/Kommission"
        MDIALOG(35, 206) = "Anlage/Projekt"
        MDIALOG(35, 207) = "Kunde"
        MDIALOG(35, 208) = "Anfrage / Bestell.Nr."
        MDIALOG(35, 209) = "Abnahme"
        MDIALOG(35, 210) = "Auslieferungstermin"
        ' Entries 211 to 219 are emptied on every fill.
        MDIALOG(35, 211) = ""
        MDIALOG(35, 212) = ""
        MDIALOG(35, 213) = ""
        MDIALOG(35, 214) = ""
        MDIALOG(35, 215) = ""
        MDIALOG(35, 216) = ""
        MDIALOG(35, 217) = ""
        MDIALOG(35, 218) = ""
        MDIALOG(35, 219) = ""

        '220-var. Festspeicher für Text
        MDIALOG(35, 220) = ""
        ' Like 220, every slot up to 245 is set to an empty string on each fill. Any text placed
        ' there between fills is therefore lost when the routine runs again.
        MDIALOG(35, 221) = ""
        MDIALOG(35, 222) = ""
        MDIALOG(35, 223) = ""
        MDIALOG(35, 224) = ""
        MDIALOG(35, 225) = ""
        MDIALOG(35, 226) = ""
        MDIALOG(35, 227) = ""
        MDIALOG(35, 228) = ""
        MDIALOG(35, 229) = ""

        MDIALOG(35, 230) = ""
        MDIALOG(35, 231) = ""
        MDIALOG(35, 232) = ""
        MDIALOG(35, 233) = ""
        MDIALOG(35, 234) = ""
        MDIALOG(35, 235) = ""
        MDIALOG(35, 236) = ""
        MDIALOG(35, 237) = ""
        MDIALOG(35, 238) = ""
        MDIALOG(35, 239) = ""

        MDIALOG(35, 240) = ""
        MDIALOG(35, 241) = ""
        MDIALOG(35, 242) = ""
        MDIALOG(35, 243) = ""
        MDIALOG(35, 244) = ""
        MDIALOG(35, 245) = ""
        'Ende EXCEL-Ausgabe

        '==================================MENUE DIALOG 39================================
        '......12345678901234567890123456789012345678901234567890123456789012
        '39. VSE-Serie 01.06.2017
        MDIALOG(39, 1) = "VSE/VSR-Serie"
        ' Row 39 leaves indices 0, 3, 4, 14 to 16, 29, 30, 52 to 63 and 66 to 99 unassigned, so
        ' they keep whatever they held before the call.
        MDIALOG(39, 2) = "Stück"
        '6-
        MDIALOG(39, 5) = "Schließdruckdifferenz bis XX% einstellbar"
        MDIALOG(39, 6) = "Schließdruckdifferenz <= XX%"
        MDIALOG(39, 7) = "Ventil MIT Stellring"
        MDIALOG(39, 8) = "Ventil OHNE Stellring"
        MDIALOG(39, 9) = "Sitzkennbuchstabe = "
        MDIALOG(39, 10) = "Gewähltes Ventil"
        ' Dialog 39 uses entry 11 for a material-code notice, where dialogs 9 and 34 hold a
        ' nominal-size label, so the index meanings differ here.
        MDIALOG(39, 11) = "Gewählter Materialcode wurde rechnerisch nicht überprüft : "
        MDIALOG(39, 12) = "Kontruktion = "
        MDIALOG(39, 13) = "Querschnitt = "
        '14-
        '15-
        MDIALOG(39, 17) = "Druckstufe am Eintritt"
        MDIALOG(39, 18) = "Ventilserie (Intern) = "
        ' The stellring letters named here differ by series: dialog 9 names L, dialog 34 names R,
        ' and this dialog names E and R.
        MDIALOG(39, 19) = "Bezeichner für Stellring (E=Ventil ohne Stellring , R=Ventil mit Stellring)"
        MDIALOG(39, 20) = "Materialcode"
        MDIALOG(39, 21) = "Zubehör"

        MDIALOG(39, 22) = "Stammdaten werden gelesen und ausgewertet"
        MDIALOG(39, 23) = "Es wurde kein Materialcode gewählt."
        MDIALOG(39, 24) = "Wollen Sie weiter machen ?"

        MDIALOG(39, 25) = "Materialcode passt nicht zur Konstruktion (Federhaube)  : "
        MDIALOG(39, 26) = "Materialcode wurde überprüft und ist nicht einsetzbar   : "
        MDIALOG(39, 27) = "Info schliessen"
        MDIALOG(39, 28) = "Anzeigen von Informationen"
        '29-
        '30-
        MDIALOG(39, 31) = "CLICK mit rechter Maustaste = Werkstoffe werden in die Eingabefelder übernommen und können dort geändert werden"
        MDIALOG(39, 32) = "Eingegebene Werkstoffe verwenden"
        MDIALOG(39, 33) = "Es wurde kein Materialcode eingegeben."
        MDIALOG(39, 34) = "Materialcode"
        MDIALOG(39, 35) = "Gehäuse"
        MDIALOG(39, 36) = "Federhaube"
        MDIALOG(39, 37) = "Eintrittsstutzen"
        MDIALOG(39, 38) = "Kegel"
        MDIALOG(39, 39) = "Faltenbalg"
        MDIALOG(39, 40) = "Feder"
        MDIALOG(39, 41) = "Marker für Materialcode"
        MDIALOG(39, 42) = "Endauslegung konnte nicht durchgeführt werden."
        MDIALOG(39, 43) = "Eingegebene Zubehörnummer # ist schon als Standard-Zubehörnummer vergeben."

        MDIALOG(39, 44) = "CLICK mit rechter Maustaste = Zubehör wird in ein freies Eingabefeld übernommen und kann dort geändert werden"
        ' Entries 45 to 48 hold the same four flange and fitting labels as dialog 30.
        MDIALOG(39, 45) = "Eintrittsflansch"
        MDIALOG(39, 46) = "Eintrittssverschr."
        MDIALOG(39, 47) = "Austrittsflansch"
        MDIALOG(39, 48) = "Austrittsverschr."
        MDIALOG(39, 49) = "SpezialProdukt, Zubehör ist nicht einsetzbar, wird aber übernommen : "
        MDIALOG(39, 50) = "SpezialProdukt"
        MDIALOG(39, 51) = "Faltenbalg in Sonderausführung nötig."
        '52
        '53
        '54
        '55
        '56
        '57
        '58
        '59
        '60
        '61
        '62
        '63
        MDIALOG(39, 64) = "SpezialProdukt, Materialcode ist nicht einsetzbar, wird aber übernommen : "
        ' Entries 64 and 65 match the other series dialogs, even though 52 to 63 are skipped in
        ' this row.
        MDIALOG(39, 65) = "SpezialProdukt = Ausgelegtes Ventil manuell nachbearbeiten"

        '70-73

        MDIALOG(39, 100) = "Druckabminderungsfaktoren für Faltenbalgmaterial # nicht vorhanden."
        ' Entries 100 and 101 close row 39, and the info texts follow.
        MDIALOG(39, 101) = "Bei manueller Materialeingabe wird keine Faltenbalgabminderung durchgeführt"

        '********************************************************Info-Dialoge()

        '=====================================================Info-Dialoge()

        'Nr.28-Datendatei
        info28dialog(1, 0) = "Berechnungsverfahren gemäß 'Schweizer Verein für Druckbehälterüberwachung'."
        ' info28dialog holds one row per calculation method, numbered like the codes of
        ' MDIALOG(28, 20) to MDIALOG(28, 24). The second index holds up to five lines, 0 to 4.
        ' Unused lines are set to an empty string so that no earlier text stays behind.
        info28dialog(1, 1) = "(SVDB) Vorschrift 602 Rev. 01.1982 Kapitel 14.3.3.2"
        ' Row 0 of info28dialog is never written here, so it keeps whatever it held. Row 1 uses
        ' two text lines, 0 and 1.
        info28dialog(1, 2) = ""
        info28dialog(1, 3) = ""
        info28dialog(1, 4) = ""

        info28dialog(2, 0) = "API 520 vom 03.1993"

        info28dialog(2, 1) = ""
        info28dialog(2, 2) = ""
        info28dialog(2, 3) = ""
        info28dialog(2, 4) = ""

        info28dialog(3, 0) = "Berechnungsverfahren gemäß 'API Standard 520'."
        ' Row 3 uses three text lines, 0 to 2.
        info28dialog(3, 1) = "(API 520)Seventh Edition January 2000 Kapitel D.2.2"
        info28dialog(3, 2) = "Auch bekannt als Omega-Verfahren."
        info28dialog(3, 3) = ""
        info28dialog(3, 4) = ""

        info28dialog(4, 0) = "Berechnungsverfahren gemäß 'Verband der Technischen Überwachungs-Vereine'."
        info28dialog(4, 1) = "(VdTÜV) Merkblatt 100/2 07.1998"
        info28dialog(4, 2) = "Verfahren gilt nur für Sättigungsbereich."
        ' Row 4 is the only row that fills four lines. Its last text line gives the set-pressure
        ' range in which the method applies, 4 to 150 bar absolute.
        info28dialog(4, 3) = "Gültig für Ansprechdruck 4 bis 150 bar abs."
        info28dialog(4, 4) = ""

        info28dialog(5, 0) = "Berechnungsverfahren gemäß 'The American Society of Mechanical Engineers'."
        info28dialog(5, 1) = "(ASME) Section VIII Appendix 11"
        info28dialog(5, 2) = "Verfahren gilt nur für Sattwasser."
        ' Row 5 clears its last two lines, 3 and 4, so nothing from an earlier fill stays in them.
        info28dialog(5, 3) = ""

        info28dialog(5, 4) = ""

        'Ende Info-Dialoge()
        '********************************************************Info-Dialoge()
        '=====================================================Info-Dialoge()


    End Sub

End Module
