''' <summary>
''' Fills the shared text tables that the sizing module shows on screen and prints. MDIALOG rows 0,
''' 1, 2, 7 and 23 get screen texts, and slot 74 of DRUCKDIALOG gets a print title. Dialogbelegen
''' always loads the German set and the German global data. When Utility_Sprache is 2 it then writes
''' English text into the same index set and loads the English global data. The last writer wins, so
''' callers read MDIALOG(row, column) without checking the language. Every routine runs under On
''' Error Resume Next, so a failing statement is skipped and the rest still runs.
''' </summary>
Module DiaText

    ''' <summary>
    ''' Entry point for screen texts. German is loaded before the language is checked, so the tables
    ''' are filled in every case. The English pass then overwrites the same slots. Example: with
    ''' Utility_Sprache = 2, MDIALOG(0, 10) first receives the German label and then "End module",
    ''' and the English text is what remains.
    ''' </summary>
    Sub Dialogbelegen()
        ' An error raised in this routine moves on to the next statement. The later calls,
        ' including the global data loads, are still attempted after a failure in an earlier call.
        On Error Resume Next
        Call DialogBelegenDEU()
        ' The "D" load runs whatever the language setting, so German global data is always loaded.
        ' In English mode the "E" load follows and is the last one to run.
        Call MakeDatenbelegen("D") 'Globale Daten immer belegen   D..DEU , E..ENG
        ' Only the value 2 selects English. Any other value, including 0, keeps the German texts
        ' that were already written.
        If Utility_Sprache = 2 Then 'Englisch
            ' Must come after the German fill. It writes the same MDIALOG slots and relies on
            ' being the last writer.
            Call DialogBelegenENG()
            Call MakeDatenbelegen("E") 'Globale Daten immer belegen   D..DEU , E..ENG
        End If
    End Sub

    ''' <summary>
    ''' Prepares print texts. Only DRUCKDIALOG(74) is assigned here. It uses the same pattern as
    ''' Dialogbelegen: the German value first, then the English value when Utility_Sprache is 2.
    ''' </summary>
    Sub Druckbelegen()
        On Error Resume Next
        ' The six buffers for the text reader start as empty strings, and Version starts at zero.
        ' The call below therefore starts from known values.
        Dim Dokumentenkopf1 As String = ""
        Dim Dokumentenkopf2 As String = ""
        Dim Text1 As String = ""
        Dim Text2 As String = ""
        Dim Version As Integer = 0
        Dim ModulScreen As String = ""
        ' Runs before the title assignment. Under On Error Resume Next a failed read is passed
        ' over, so DRUCKDIALOG(74) is still set afterwards.
        Call UtilityEXCELTexteLesen(Dokumentenkopf1, Dokumentenkopf2, Text1, Text2, Version, ModulScreen) 'Textbausteine aus EXCEL einlesen
        ' Slot 74 takes the first title of the P0082V01 text set, not this module's own title.
        ' German is written first, so every language setting except 2 ends with the German title
        ' here.
        DRUCKDIALOG(74) = P0082V01DeuTitel1
        ' Same language test as in Dialogbelegen: only 2 replaces the German title with the
        ' English one.
        If Utility_Sprache = 2 Then 'Englisch
            DRUCKDIALOG(74) = P0082V01EngTitel1
        End If
    End Sub

    ''' <summary>
    ''' German fill. Across both fills the highest row used is 23 and the highest column is 351.
    ''' MDIALOG must therefore allow at least those upper bounds. Under On Error Resume Next, an
    ''' index outside the bounds would be skipped silently rather than reported.
    ''' </summary>
    Public Sub DialogBelegenDEU()
        ' One failed assignment does not abort the remaining several hundred assignments.
        On Error Resume Next
        ' The module titles are shared globals, and MDIALOG(1, 1) is built from them further down.
        ' They must be set first; otherwise the header would carry whatever titles were stored
        ' before. The change is also visible to any other code that reads these globals.
        Utility_ModulTitel = P0102V02DeuTitel0
        Utility_ModulTitel1 = P0102V02DeuTitel1
        'M-DIALOG
        MDIALOG(0, 0) = "CLICK = Grössere Skizze zur besseren Lesbarkeit anzeigen"
        MDIALOG(0, 1) = "Dokument in Bearbeitung"
        MDIALOG(0, 2) = "Berechnungsstatus"
        ' The version string is joined in at fill time. The text keeps the value
        ' Utility_ModulVersionKomplett had when this routine ran, and a later change to it shows
        ' only after a new fill.
        MDIALOG(0, 3) = "Eindeutige Modulkennung , Version:" & Utility_ModulVersionKomplett
        MDIALOG(0, 4) = "T=Modul wurde verändert"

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

        MDIALOG(0, 50) = "Funktion verlassen"
        MDIALOG(0, 51) = "Armaturen auslegen"
        MDIALOG(0, 52) = "Antrieb auslegen"
        MDIALOG(0, 53) = "CLICK = Vergrössern/Verkleinern der Ergebnisbox mit den Auslegungsschritten"

        'M-DIALOG
        MDIALOG(1, 1) = Utility_ModulTitel & " [" & Utility_ModulTitel1 & "]"
        MDIALOG(1, 2) = "Bezeichnung"
        MDIALOG(1, 3) = "Zuodnungstext : z.B.: Teilbezeichnung usw..."
        MDIALOG(1, 4) = "Auslegung von Absperrventilen"
        ' The German wording spreads the series phrase over columns 4, 5 and 6. The English fill
        ' puts the series names in column 5 and sets column 6 to an empty string. Joining columns
        ' 4 to 6 therefore gives a complete phrase in either language.
        MDIALOG(1, 5) = "der Serien"
        MDIALOG(1, 6) = "VA500 und VA510"
        MDIALOG(1, 7) = "Grössenbestimmung"
        MDIALOG(1, 8) = "Antriebsbestimmung"
        MDIALOG(1, 9) = "Daten aufbereiten : "
        ' Columns 10 to 14 are space-padded so that their colons fall in the same character
        ' position when the lines are stacked in a fixed-width font. Column 9 is padded
        ' differently. The English set uses its own padding width, so the alignment holds within
        ' one language only.
        MDIALOG(1, 10) = "Armatur          : "
        MDIALOG(1, 11) = "Armaturenzubehör : "
        MDIALOG(1, 12) = "Antrieb          : "
        MDIALOG(1, 13) = "Getriebe         : "
        MDIALOG(1, 14) = "Antriebszubehör  : "
        MDIALOG(1, 15) = "Handrad"
        MDIALOG(1, 16) = "Kräfte/Momente"
        MDIALOG(1, 17) = "Optionen"
        ' Columns 18 to 33 hold the same placeholder text "FREI" in both languages. Reading one of
        ' these reserved slots returns a non-empty string rather than an unset element.
        MDIALOG(1, 18) = "FREI"
        MDIALOG(1, 19) = "FREI"
        MDIALOG(1, 20) = "FREI"
        MDIALOG(1, 21) = "FREI"
        MDIALOG(1, 22) = "FREI"
        MDIALOG(1, 23) = "FREI"
        MDIALOG(1, 24) = "FREI"
        MDIALOG(1, 25) = "FREI"
        MDIALOG(1, 26) = "FREI"
        MDIALOG(1, 27) = "FREI"
        MDIALOG(1, 28) = "FREI"
        MDIALOG(1, 29) = "FREI"
        MDIALOG(1, 30) = "FREI"
        MDIALOG(1, 31) = "FREI"
        MDIALOG(1, 32) = "FREI"
        MDIALOG(1, 33) = "FREI"
        MDIALOG(1, 34) = "Datenpool"
        MDIALOG(1, 35) = "Start"
        MDIALOG(1, 36) = "Zusätzliche Angaben"
        MDIALOG(1, 37) = "Zusätzliche Angaben zur Armatur (Ausgabe auf Blatt 1)"
        MDIALOG(1, 38) = "Bemerkungen (Ausgabe auf Blatt 1)"
        ' This message has two lines joined by Utility_NL. The English version breaks at the
        ' matching place, so the message keeps the same two-line layout.
        MDIALOG(1, 39) = "Die Eingaben dienen zur Identifizierung der Armatur und werden auch ausgedruckt." & Utility_NL & "Zum Beispiel : Komponenten-Nummer, Kunde, Anlage/Projekt, usw..."
        MDIALOG(1, 40) = "Zusätzliche Angaben zum Antrieb und Getriebe (Ausgabe auf Blatt 2)"
        MDIALOG(1, 41) = "FREI"
        MDIALOG(1, 42) = "Zuerst muß die Größenbestimmung vorgenommen werden."

        ' Columns 43 to 47 of row 1 are not written by either fill.
        MDIALOG(1, 48) = "Prüfdruckermittlung läuft !"
        ' Built from the P0082V01 titles, like DRUCKDIALOG(74). Here Utility_NL puts the bracketed
        ' subtitle on its own line, whereas column 1 keeps title and subtitle on one line.
        MDIALOG(1, 49) = P0082V01DeuTitel0 & Utility_NL & "[" & P0082V01DeuTitel1 & "]"
        ' The '#' marks where the value goes, and the unit follows it. Replacing '#' with 16 would
        ' give "Prüfdruck : 16 barg". The English text keeps '#' in the same spot before "barg".
        MDIALOG(1, 50) = "Prüfdruck : # barg"
        MDIALOG(1, 51) = "Prüfdruck konnten nicht ermittelt werden !"
        MDIALOG(1, 52) = "Temperaturabsenkung -> "

        'M-DIALOG
        MDIALOG(2, 1) = "Grössenbestimmung"       '2,1
        ' Entries 2 to 6 and entry 10 are fixed-width choice lines: a space-padded label, then '|'
        ' and a four-digit code. The code after '|' is identical in both languages, so splitting
        ' on '|' yields the same code whichever language is loaded. The codes restart per group:
        ' 0000–0002 for entries 2 to 4, and 0000–0001 for entries 5 and 6.
        MDIALOG(2, 2) = "Standard                      |0000" '2,2
        MDIALOG(2, 3) = "Special                       |0001" '2,3
        MDIALOG(2, 4) = "Limited                       |0002" '2,4
        MDIALOG(2, 5) = "Gas / Dampf                   |0000" '2,5
        MDIALOG(2, 6) = "Flüssigkeit                   |0001" '2,6
        ' The heading line and its explanation are joined with Utility_NL, so they appear as two
        ' lines.
        MDIALOG(2, 7) = "KANN-Eingabeblock : Mediendaten" & Utility_NL & "Diese Eingaben müssen nur dann gemacht werden, wenn Geschwindigkeiten, Druckverluste usw. berechnet werden sollen." '2,7
        ' Columns 8 and 9 are set to empty strings in both languages. They read as "" rather than
        ' as unset elements.
        MDIALOG(2, 8) = "" '2,8 
        MDIALOG(2, 9) = "" '2,9
        MDIALOG(2, 10) = "G      Durchgangsform                                            |0000" '2,10

        ' Columns 11 to 18 of row 2 are not written by either fill.
        MDIALOG(2, 19) = "Datenpool" '2,19
        MDIALOG(2, 20) = "Werkstoff / Auslegungsdaten / Mediumdaten" '2,20
        MDIALOG(2, 21) = "Betriebstemperatur muss eingegeben werden."
        MDIALOG(2, 22) = "Anschlussart / Konstruktion" '2,22
        MDIALOG(2, 23) = "Betriebsdruck muss eingegeben werden."
        MDIALOG(2, 24) = "Dichte aus Dampftafel" '2,24
        MDIALOG(2, 25) = "Ergebnis" '2,25
        MDIALOG(2, 26) = "DIN-Werkstoff (Gehäuse)" '2,26
        MDIALOG(2, 27) = "ASTM-Werkstoff (Gehäuse)" '2,27
        MDIALOG(2, 28) = "Begrenzung auf 100000 Stunden Lebensdauer" '2,28
        MDIALOG(2, 29) = "ANSI-Tabellentyp" '2,29
        MDIALOG(2, 30) = "Temperatur und Druck" '2,30
        MDIALOG(2, 31) = "Druckstufe oder Class" '2,31
        MDIALOG(2, 32) = "Temperatur"
        MDIALOG(2, 33) = "Druck"        '2,33
        MDIALOG(2, 34) = "Druckstufe"
        MDIALOG(2, 35) = "Class"
        MDIALOG(2, 36) = "Schweissende" '2,36
        MDIALOG(2, 37) = "Flansche" '2,37
        MDIALOG(2, 38) = "Schweissende (Norm)" '2,38
        MDIALOG(2, 39) = "Nennweite" '2,39
        MDIALOG(2, 40) = "Schweissmuffenende (SW)" '2,40
        MDIALOG(2, 41) = "Gewinde" '2,41
        MDIALOG(2, 42) = "wie Eintritt" '2,42
        MDIALOG(2, 43) = "Eintritt" '2,43
        MDIALOG(2, 44) = "Austritt" '2,44
        MDIALOG(2, 45) = "Aussendurchmesser" '2,45
        MDIALOG(2, 46) = "Innendurchmesser" '2,46
        MDIALOG(2, 47) = "Wanddicke" '2,47
        MDIALOG(2, 48) = "Medium" '2,48
        MDIALOG(2, 49) = "Mediendaten" '2,49
        MDIALOG(2, 50) = "Betriebsdaten" '2,50
        MDIALOG(2, 51) = "Dichte" '2,51
        MDIALOG(2, 52) = "Massenstrom" '2,52
        MDIALOG(2, 53) = "Temperatur"
        MDIALOG(2, 54) = "Druck" '2,54
        MDIALOG(2, 55) = "Konstruktion" '2,55
        MDIALOG(2, 56) = "Temperatur muß eingegeben werden." '2.56
        MDIALOG(2, 57) = "Druck muß eingegeben werden." '2.57
        MDIALOG(2, 58) = "Es müssen min. 2 Abmessungen eingegeben werden." '2.58
        MDIALOG(2, 59) = "Unlogische Eingaben beim Schweißende." '2.59
        MDIALOG(2, 60) = "Zulässige Geschwindigkeit bei Medium " '2.60
        MDIALOG(2, 61) = "Armaturendaten aufbereiten." '2.61
        MDIALOG(2, 62) = "Armaturen-Nr.: " '2.62
        MDIALOG(2, 63) = "Keine Absperrventile mit passenden Anschlüssen gefunden" '2,63
        MDIALOG(2, 64) = "Fertig !" '2.64
        MDIALOG(2, 65) = "Absperrventil nicht in den Armaturendaten gefunden : " '2.65
        MDIALOG(2, 66) = "Armaturentyp : " '2,66
        MDIALOG(2, 67) = "ASME-DRUCKSTUFEN " '2.67
        MDIALOG(2, 68) = "Class konnte nicht bestimmt werden." '2,68
        ' Both answers are padded to four characters: "Ja  " and "Nein" here, "Yes " and "No  " in
        ' English. A yes/no column therefore keeps the same width for either answer in either
        ' language.
        MDIALOG(2, 69) = "Ja  " '2,69
        MDIALOG(2, 70) = "Nein" '2,70
        MDIALOG(2, 71) = "Berechnungsfehler bei der Ermittlung der Erf. Zylinderwanddicke." '2,71
        MDIALOG(2, 72) = "Gewählte Anschlußart steht nicht zur Verfügung." '2,72
        MDIALOG(2, 73) = "Abbruch der Auslegung für Armaturenserie : " '2,73
        MDIALOG(2, 74) = "Abmasse für Schweissende nicht vorhanden" '2,74
        'VA? 500
        MDIALOG(2, 75) = "Absperrventiltyp" '2,75
        MDIALOG(2, 76) = "DN" '2,76
        MDIALOG(2, 77) = "PN" '2,77
        MDIALOG(2, 78) = "CLass" '2,78
        MDIALOG(2, 79) = "DS" '2,79
        MDIALOG(2, 80) = "Sitz-ø" '2,80 ev.auch Seat-ø = D
        MDIALOG(2, 81) = "A(pA)" '2,81
        MDIALOG(2, 82) = "A(Vmax)" '2,82
        MDIALOG(2, 83) = "Vmax"
        MDIALOG(2, 84) = "pV" '2,84
        MDIALOG(2, 85) = "Anschluss" '2,85
        MDIALOG(2, 86) = "Error" '2,86
        MDIALOG(2, 87) = "OK" '2,87
        MDIALOG(2, 88) = "Info" '2,88
        MDIALOG(2, 89) = "Aussen-ø= " '2,89
        MDIALOG(2, 90) = "Innen-ø = " '2,90
        MDIALOG(2, 91) = "Gewählte Anschlußart wurde festigkeitsmäßig nicht überprüft." '2,91
        ' Column 92 is set to an empty string in both languages. It sits between the "not checked"
        ' text (91) and the two "checked" texts (93, 94).
        MDIALOG(2, 92) = "" '2,92
        MDIALOG(2, 93) = "Gewählte Anschlußart wurde festigkeitsmäßig überprüft und ist zulässig." '2,93
        MDIALOG(2, 94) = "Gewählte Anschlußart wurde festigkeitsmäßig überprüft und ist NICHT zulässig." '2,94
        ' Legend block. Entries 96 to 100 pair in order with the explanations in 101 to 105. Entry
        ' 95+j goes with entry 100+j: for example, j = 1 pairs "A(pA) =" with the text about use
        ' of the allowed pressure. Entries 107 to 113 are the status explanations, each starting
        ' with "= ".
        MDIALOG(2, 95) = "Legende"
        MDIALOG(2, 96) = "A(pA) ="
        MDIALOG(2, 97) = "A(Vmax) ="
        MDIALOG(2, 98) = "Vmax ="
        MDIALOG(2, 99) = "pV ="
        MDIALOG(2, 100) = "Anschluss =" '2,100
        MDIALOG(2, 101) = "Ausnutzung des erlaubten Drucks" '2,101
        MDIALOG(2, 102) = "Ausnutzung der erlaubten Geschwindigkeit" '2,102
        MDIALOG(2, 103) = "max. Geschwindigkeit (Eintritt,Austritt und Sitz)" '2,103
        MDIALOG(2, 104) = "Druckverlust des Absperrventils" '2,104
        MDIALOG(2, 105) = "Anschlussart (Schweissende,Flansch usw.)"
        MDIALOG(2, 106) = "Status des Absperrventil"
        MDIALOG(2, 107) = "= Optimales Absperrventil" '2,107
        MDIALOG(2, 108) = "= Überdimensioniertes Absperrventil"
        MDIALOG(2, 109) = "= Unterdimensioniertes Absperrventil"
        MDIALOG(2, 110) = "Anschluss"
        MDIALOG(2, 111) = "= Ein oder mehrere Grenzwerte überschritten"
        MDIALOG(2, 112) = "= Überprüftes Absperrventil in Ordnung"
        MDIALOG(2, 113) = "= Info zum überprüften Absperrventil"

        MDIALOG(2, 114) = "Wanddicke des Schweissendes (Soll/Ist) : "
        MDIALOG(2, 115) = "Ermittlung von Werkstoffdaten : "

        MDIALOG(2, 116) = "Max. erlaubter Zetawert"
        MDIALOG(2, 117) = "Keine max. Einschränkung beim Zetawert"
        MDIALOG(2, 118) = "Nicht Bestimmbar"
        ' Columns 119 and 120 are the two alternative statements about whether inlet and outlet
        ' must share the same connection standard.
        MDIALOG(2, 119) = "Die Norm für die Anschlussart muss am Ein- und Austritt gleich sein."
        MDIALOG(2, 120) = "Die Anschlussart am Ein- und Austritt kann verschieden sein."

        MDIALOG(2, 121) = "Schnell-Ausdruck"
        MDIALOG(2, 122) = "Die Grössenbestimmung wird ohne Speichern und ohne WORD zu benutzen ausgedruckt"
        MDIALOG(2, 123) = "Achtung Anschluss"
        MDIALOG(2, 124) = "Gewählte Konstruktion NICHT einsetzbar."

        ' Columns 125, 127–131, 144–149 and 162 carry the placeholder "FREI", as in row 1.
        MDIALOG(2, 125) = "FREI"
        MDIALOG(2, 126) = "Gewählte Konstruktion einsetzbar."

        MDIALOG(2, 127) = "FREI"
        MDIALOG(2, 128) = "FREI"
        MDIALOG(2, 129) = "FREI"
        MDIALOG(2, 130) = "FREI"
        MDIALOG(2, 131) = "FREI"

        MDIALOG(2, 132) = "Keine einsetzbaren Absperrventile gefunden : "

        MDIALOG(2, 133) = "RÜCKSPRACHE MIT WELVENOR."
        MDIALOG(2, 134) = "Gewähltes Absperrventil : "

        MDIALOG(2, 135) = "Berechnete Druckstufe"
        MDIALOG(2, 136) = "Berechnete Class"
        MDIALOG(2, 137) = "Regelwerk"
        MDIALOG(2, 138) = "Tabelle ASME B16.34"
        MDIALOG(2, 139) = "Erforderliche Wanddicke"

        ' ASMEDS is kept as written in both languages. Columns 140 and 141 are the failure and
        ' success versions of the same message.
        MDIALOG(2, 140) = "Druck für Wandstärkenberechnung aus ASMEDS konnte nicht bestimmt werden"
        MDIALOG(2, 141) = "Druck für Wandstärkenberechnung aus ASMEDS : "

        MDIALOG(2, 142) = "Gewählte Class wird wie Auslegungsdruck behandelt : "
        MDIALOG(2, 143) = "Gewählte Druckstufe wird wie Auslegungsdruck behandelt : "

        MDIALOG(2, 144) = "FREI"
        MDIALOG(2, 145) = "FREI"
        MDIALOG(2, 146) = "FREI"
        MDIALOG(2, 147) = "FREI"
        MDIALOG(2, 148) = "FREI"
        MDIALOG(2, 149) = "FREI"

        MDIALOG(2, 150) = "Benötigte Werkstoffdaten nicht vorhanden"

        MDIALOG(2, 151) = "Werkstoffdatenermittling für "
        MDIALOG(2, 152) = "Fehler aus WAPRDaten : "

        MDIALOG(2, 153) = "Werkstoff veraltet"
        MDIALOG(2, 154) = "WstnrKomplett fehlt"

        MDIALOG(2, 155) = "Ausnutzung des Werkstoffs : "
        MDIALOG(2, 156) = "Druck unter- oder überschritten : "
        MDIALOG(2, 157) = "Überprüfung Druckbereich OK : "
        MDIALOG(2, 158) = "Geschwindigkeit unter- oder überschritten : "
        MDIALOG(2, 159) = "Überprüfung Geschwindigkeit OK : "

        MDIALOG(2, 160) = "Berechnete Druckstufe : "
        MDIALOG(2, 161) = "Berechnete Class und ASME-Tabellenname : "

        MDIALOG(2, 162) = "FREI"
        MDIALOG(2, 163) = "Berechnete Class am Schweissende"

        ' Columns 164 to 196 of row 2 are not written. The next block starts at 197.
        MDIALOG(2, 197) = "Überprüfung ob Armaturenserie einsetzbar ist"
        MDIALOG(2, 198) = "EN Druckstufe"
        MDIALOG(2, 199) = "Auslegung beginnt für "
        MDIALOG(2, 200) = "ASME Tabelle und Class"
        MDIALOG(2, 201) = "DIN Druckstufe"
        MDIALOG(2, 202) = "ArmaturenDaten"
        MDIALOG(2, 203) = "Armatur ist NICHT einsetzbar"

        MDIALOG(2, 204) = "Armaturen Filtern (Eintritt)"
        MDIALOG(2, 205) = "Armaturen Filtern (Austritt)"
        MDIALOG(2, 206) = "Ausnutzung des minimalen oder maximalen Drucks"
        MDIALOG(2, 207) = "Ausnutzung der minimalen oder maximalen Geschwindigkeit"
        MDIALOG(2, 208) = "Anschluss Kontrolle Eintritt/Austritt"

        MDIALOG(2, 209) = "Armaturendaten Aufbereiten : "
        MDIALOG(2, 210) = "ASME-Daten , Druck bestimmen : "

        MDIALOG(2, 211) = "Werkstoffdaten ermitteln"
        MDIALOG(2, 212) = "Zylinderwanddicke (Eintritt)"
        MDIALOG(2, 213) = "Zylinderwanddicke (Austritt)"
        MDIALOG(2, 214) = "Armatur ist einsetzbar"

        MDIALOG(2, 215) = "Werkstoffdaten ermitteln"
        MDIALOG(2, 216) = "Ausfiltern"
        MDIALOG(2, 217) = "Auswerten/Auslastung"
        MDIALOG(2, 218) = "Berechnen"

        MDIALOG(2, 219) = "ArmaturenBlockDaten"

        MDIALOG(2, 220) = "Druckstufe der Armatur wird als max. Druck behandelt : "
        MDIALOG(2, 221) = "Class der Armatur wird als max. Druck behandelt : "
        MDIALOG(2, 222) = "EN Druckstufe"

        ' Templates 223 to 226 each contain three markers, '*', '#' and '~', in the same order.
        ' The English versions keep that order, so one substitution routine fits both languages.
        ' The inlet and outlet variants differ only in the leading word.
        MDIALOG(2, 223) = "Eintritt * : Berechnete Druckstufe # <= ~ (OK)"
        MDIALOG(2, 224) = "Eintritt * : Berechnete Druckstufe # > ~ ,Es kann keine Festigkeitsüberprüfung durchgeführt"
        MDIALOG(2, 225) = "Austritt * : Berechnete Druckstufe # <= ~ (OK)"
        MDIALOG(2, 226) = "Austritt * : Berechnete Druckstufe # > ~ ,Es kann keine Festigkeitsüberprüfung durchgeführt"
        MDIALOG(2, 227) = "Kein Druckstufenvergleich möglich da keine Druckstufe berechnet werden konnte"
        MDIALOG(2, 228) = "Flansch"
        MDIALOG(2, 229) = "Normschweissende"
        MDIALOG(2, 230) = "Muffe"

        ' A three-line message joined with Utility_NL, with a '#' marker in the first line. The
        ' English version keeps '#' in its first line as well.
        MDIALOG(2, 300) = "Der vom Programm gewählte Werkstoff # ist mittlerweile veraltet." & Utility_NL & "Die Berechnung wird abgebrochen." & Utility_NL & "Bitte informieren Sie umgehend die Abteilung VTD."
        MDIALOG(2, 301) = "Einsatzgrenze des gewählten Werkstoffs ist "

        ' Columns 231–299 and 302–349 of row 2 are not written by either fill.
        MDIALOG(2, 350) = "ASME-Class am Eintritt"
        MDIALOG(2, 351) = "ASME-Class am Austritt"

        'M-DIALOG
        MDIALOG(7, 0) = "Antriebsbestimmung"
        MDIALOG(7, 1) = "Gewähltes Absperrventil : "
        MDIALOG(7, 2) = "Kräfte/Momente"
        MDIALOG(7, 3) = "Handrad"
        ' The labels in columns 4 and 5 are kept unchanged in the English fill.
        MDIALOG(7, 4) = "AUMA"
        MDIALOG(7, 5) = "EMG"
        MDIALOG(7, 6) = "Datenpool"
        MDIALOG(7, 7) = "Kräfte und Momente"
        MDIALOG(7, 8) = "Handrad und Getriebe"
        MDIALOG(7, 9) = "E-Antrieb AUMA und Getriebe"
        MDIALOG(7, 10) = "E-Antrieb EMG und Getriebe"
        MDIALOG(7, 11) = "Allgemeine Eingaben"
        MDIALOG(7, 12) = "Auslegungstemperatur"
        MDIALOG(7, 13) = "Auslegungsdruck"
        MDIALOG(7, 14) = "Betriebsdruck Schliessen"
        MDIALOG(7, 15) = "Betriebsdruck Öffnen"
        MDIALOG(7, 16) = "Differenzdruck Schliessen"
        MDIALOG(7, 17) = "Differenzdruck Öffnen"
        MDIALOG(7, 18) = "Medium"
        MDIALOG(7, 19) = "Antriebskopf"
        MDIALOG(7, 20) = "Antrieb"
        MDIALOG(7, 21) = "Max. Handradkraft"
        MDIALOG(7, 22) = "Erforderliche Stellzeit"
        MDIALOG(7, 23) = "Nennspannung"
        MDIALOG(7, 24) = "Getriebe und Optionen"
        MDIALOG(7, 25) = "Optionen bei Antrieb"
        MDIALOG(7, 26) = "Ergebnisse Handrad / Getriebe"
        MDIALOG(7, 27) = "Ergebnisse Antrieb / Getriebe"
        ' Columns 27 and 28 carry the same text. The English fill repeats the same text in both as
        ' well.
        MDIALOG(7, 28) = "Ergebnisse Antrieb / Getriebe"
        MDIALOG(7, 29) = "Handraddurchmesser"
        MDIALOG(7, 30) = "Zulässige Handradkraft"
        MDIALOG(7, 31) = "Vorhandene Handradkraft"
        MDIALOG(7, 32) = "Getriebe / Getriebetyp"
        MDIALOG(7, 33) = "Getriebeübersetzung"
        MDIALOG(7, 34) = "Drehzahl"
        MDIALOG(7, 35) = "Vorhandene Stellzeit"
        MDIALOG(7, 36) = "Einstellmoment (Schliessen)"
        MDIALOG(7, 37) = "Einstellmoment (Öffnen)"
        MDIALOG(7, 38) = "Umdrehung pro Hub"
        MDIALOG(7, 39) = "Antrieb / Antriebstyp"
        MDIALOG(7, 40) = "Getriebe / Getriebetyp"
        MDIALOG(7, 41) = "Getriebeübersetzung"
        MDIALOG(7, 42) = "Fehler bei der Antriebsauslegung."
        MDIALOG(7, 43) = "Modul zur Antriebsauslegung fehlt."
        MDIALOG(7, 44) = "Auslegungstemperatur muß eingegeben werden."
        MDIALOG(7, 45) = "Auslegungsdruck muß eingegeben werden."
        MDIALOG(7, 46) = "Betriebsdruck (Schließen) muß eingegeben werden."
        MDIALOG(7, 47) = "Betriebsdruck (Öffnen) muß eingegeben werden."
        MDIALOG(7, 48) = "Differenzdruck (Schließen) muß eingegeben werden."
        MDIALOG(7, 49) = "Differenzdruck (Öffnen) muß eingegeben werden."
        MDIALOG(7, 50) = "Max. Handradkraft muß eingegeben werden."
        MDIALOG(7, 51) = "Ergebnisse Kräfte / Momente"
        MDIALOG(7, 52) = "Erforderliche Kraft (Schliessen)"
        MDIALOG(7, 53) = "Erforderliche Kraft (Öffnen)"
        MDIALOG(7, 54) = "Erforderliches Moment (Schliessen)"
        MDIALOG(7, 55) = "Erforderliches Moment (Öffnen)"
        MDIALOG(7, 56) = "Mögliche Netzspannungen (V/Hz) D_=Drehstrom , W_=Wechselstrom"
        MDIALOG(7, 57) = "Es konnte kein Antrieb bestimmt werden."
        MDIALOG(7, 58) = "Handrad nicht ausreichend."
        MDIALOG(7, 59) = "Antriebsauslegung konnte nicht durchgeführt werden."
        MDIALOG(7, 60) = "FREI"
        ' Three lines joined by Utility_NL. The English version also has three lines, but breaks
        ' them at different words.
        MDIALOG(7, 61) = "Bei der Auswahl eines Antriebes muss zu den" & Utility_NL & "erforderlichen Kräften und Momenten eventuell" & Utility_NL & "ein Sicherheitszuschlag berücksichtigt werden."
        ' Columns 62 to 99 of row 7 are not written. A second block starts at 100.
        MDIALOG(7, 100) = "FREI"
        MDIALOG(7, 101) = "AuslegungsRoutine : "
        MDIALOG(7, 102) = "Datenpool für Antriebsauslegung nicht vollständig."
        MDIALOG(7, 103) = "Welvenor Stirnradgetriebe sollten nicht mehr für neue Auslegungen verwendet werden, sondern nur für alte Auslegungen (Nachrechnung)."
        MDIALOG(7, 104) = "FREI"
        MDIALOG(7, 105) = "Armaturenzubehör : "
        MDIALOG(7, 106) = "Antriebszubehör  : "
        MDIALOG(7, 107) = "Auslegung beginnt"

        ' Row 23 is written in two blocks, 5–11 and 16–20. Column 11 is assigned before column 10,
        ' which has no effect because they are separate slots.
        MDIALOG(23, 5) = "Grössenbestimmung : Maximal erlaubte Geschwindigkeiten"
        MDIALOG(23, 6) = "Grössenbestimmung : Zetawert am Sitz"
        MDIALOG(23, 7) = "Zulässige Geschwindigkeit bei Medium GAS (Vorgabe der Welvenor GmbH)"
        MDIALOG(23, 8) = "Zulässige Geschwindigkeit bei Medium FLÜSSIGKEIT (Vorgabe der Welvenor GmbH)"
        MDIALOG(23, 9) = "Keine Vorgabe der Welvenor GmbH"
        MDIALOG(23, 11) = "Neuer Zetawert"
        MDIALOG(23, 10) = "Neue maximal zulässige Geschwindigkeit"
        MDIALOG(23, 16) = "Anzeigebereich für ausgelegte Armaturen"
        MDIALOG(23, 17) = "Von"
        MDIALOG(23, 18) = "Bis"
        MDIALOG(23, 19) = "Anzeigebereich 'Bis' muß größer/gleich Anzeigebereich 'Von' sein."
        MDIALOG(23, 20) = "Ausnutzung des zulässigen Druck"
    End Sub

    ''' <summary>
    ''' English fill. It writes the same MDIALOG index set as the German fill and replaces the
    ''' module titles. Dialogbelegen calls it only after the German fill, so these values are the
    ''' ones left in place.
    ''' </summary>
    Public Sub DialogBelegenENG()
        On Error Resume Next
        ' As in the German fill, the titles must be assigned before MDIALOG(1, 1) is built from
        ' them.
        Utility_ModulTitel = P0102V02EngTitel0
        Utility_ModulTitel1 = P0102V02EngTitel1
        'M-DIALOG
        MDIALOG(0, 0) = "Click here to show a larger sketch for improved readability"
        MDIALOG(0, 1) = "Document"
        MDIALOG(0, 2) = "Status of calculation"
        ' The version is joined in at fill time, just as in the German text.
        MDIALOG(0, 3) = "Unique module designation , Version:" & Utility_ModulVersionKomplett
        MDIALOG(0, 4) = "T=Module was changed."

        MDIALOG(0, 10) = "End module"
        MDIALOG(0, 11) = "Load data document"
        MDIALOG(0, 12) = "Save data document"
        MDIALOG(0, 13) = "Create Microsoft WORD-document for the current data document"
        MDIALOG(0, 14) = "Basics and history of this module"
        MDIALOG(0, 15) = "Global settings, valid for all modules"
        MDIALOG(0, 16) = "Print Microsoft WORD-Document"
        MDIALOG(0, 17) = "Start calculation"
        MDIALOG(0, 18) = "Show Microsoft WORD-Document"
        MDIALOG(0, 19) = "Database: Show list of materials"
        MDIALOG(0, 20) = "Database: Show list of specifications"
        MDIALOG(0, 21) = "Create and show a temporary WORD-document (no saving)"
        MDIALOG(0, 22) = "EXCEL output, create Excel lists of all existing safety valves in the current data folder"
        MDIALOG(0, 23) = "About Welvenor GmbH"

        MDIALOG(0, 30) = "FAQ and background information (know database)"

        MDIALOG(0, 50) = "Exit function"
        MDIALOG(0, 51) = "Calculate Valve"
        MDIALOG(0, 52) = "Calculate Actuator"
        MDIALOG(0, 53) = "CLICK = Zoom in or out of the result box with the design steps"

        'M-DIALOG
        MDIALOG(1, 1) = Utility_ModulTitel & " [" & Utility_ModulTitel1 & "]"
        MDIALOG(1, 2) = "Description" '2
        MDIALOG(1, 3) = "Free text, e.g. name of some parts, ..." '3
        MDIALOG(1, 4) = "Size determination of  stop valves" '4
        ' The series names sit in column 5 and column 6 is set to an empty string. This keeps the
        ' joined columns 4 to 6 a complete phrase, matching the three-part German wording.
        MDIALOG(1, 5) = "VA500 and VA510" '5
        MDIALOG(1, 6) = "" '6
        MDIALOG(1, 7) = "Valve sizing" '7
        MDIALOG(1, 8) = "Actuator sizing" '8
        MDIALOG(1, 9) = "Prepare data          : " '9
        ' Columns 10 to 14 are padded to a wider width than the German labels, so their colons
        ' line up with each other within English output.
        MDIALOG(1, 10) = "Valve                : " '10
        MDIALOG(1, 11) = "Valve accessories    : " '11
        MDIALOG(1, 12) = "Actuator             : " '12
        MDIALOG(1, 13) = "Gears                : " '13
        MDIALOG(1, 14) = "Actuator accessories : " '14
        MDIALOG(1, 15) = "Handwheel" '15
        MDIALOG(1, 16) = "Forces/Moments" '16
        MDIALOG(1, 17) = "Options" '17
        MDIALOG(1, 18) = "FREI"
        MDIALOG(1, 19) = "FREI"
        MDIALOG(1, 20) = "FREI"
        MDIALOG(1, 21) = "FREI"
        MDIALOG(1, 22) = "FREI"
        MDIALOG(1, 23) = "FREI"
        MDIALOG(1, 24) = "FREI"
        MDIALOG(1, 25) = "FREI"
        MDIALOG(1, 26) = "FREI"
        MDIALOG(1, 27) = "FREI"
        MDIALOG(1, 28) = "FREI"
        MDIALOG(1, 29) = "FREI"
        MDIALOG(1, 30) = "FREI"
        MDIALOG(1, 31) = "FREI"
        MDIALOG(1, 32) = "FREI"
        MDIALOG(1, 33) = "FREI"
        MDIALOG(1, 34) = "Data pool" '34
        MDIALOG(1, 35) = "Start" '35
        MDIALOG(1, 36) = "Additional details"
        MDIALOG(1, 37) = "Additional details on the valve (Output on page 1)" '37
        MDIALOG(1, 38) = "Remarks (Output on page 1)" '38
        MDIALOG(1, 39) = "The entries serve the function of identifying the valve and will also be printed out." & Utility_NL & "For Example : component number, customer, plant/project, etc..." '39
        MDIALOG(1, 40) = "Additional details on the Actuator and Gear (output on Page 2)" '40
        MDIALOG(1, 41) = "FREI" '41
        MDIALOG(1, 42) = "First valve sizing is required." '42

        MDIALOG(1, 48) = "Test pressure determination is started !"
        MDIALOG(1, 49) = P0082V01EngTitel0 & Utility_NL & "[" & P0082V01EngTitel1 & "]"
        ' The '#' sits in the same position as in the German text, directly before the unit.
        MDIALOG(1, 50) = "Test pressure : # barg"
        MDIALOG(1, 51) = "Test pressure could not be determined !"
        MDIALOG(1, 52) = "Temperature Reduction -> "

        'M-DIALOG
        MDIALOG(2, 1) = "Sizing" '2,1
        ' The codes after '|' match the German entries exactly, so the parsed code does not depend
        ' on the language.
        MDIALOG(2, 2) = "Standard                      |0000" '2,2
        MDIALOG(2, 3) = "Special                       |0001" '2,3
        MDIALOG(2, 4) = "Limited                       |0002" '2,4
        MDIALOG(2, 5) = "Gas / Steam                   |0000" '2,5
        MDIALOG(2, 6) = "Liquid                        |0001" '2,6
        MDIALOG(2, 7) = "CAN input block : medium data" & Utility_NL & "This input must only be made if velocities, pressure losses etc. shall be calculated." '2,7
        ' Columns 8 and 9 stay empty strings, as in the German fill.
        MDIALOG(2, 8) = "" '2,8
        MDIALOG(2, 9) = "" '2,9
        MDIALOG(2, 10) = "G      Globe Type                                                |0000" '2,10

        MDIALOG(2, 19) = "Data pool" '2,19
        MDIALOG(2, 20) = "Material / Design datan / Fluid data" '2,20
        MDIALOG(2, 21) = "Operating Temperature must be input."
        MDIALOG(2, 22) = "Connection type / Construction" '2,22
        MDIALOG(2, 23) = "Operating Pressure must be input."
        MDIALOG(2, 24) = "Density of steam table" '2,24
        MDIALOG(2, 25) = "Result" '2,25
        MDIALOG(2, 26) = "DIN-Material (Body)" '2,26
        MDIALOG(2, 27) = "ASTM-Material (Body)" '2,27
        MDIALOG(2, 28) = "Limitation to 100000 hours operating life" '2,28
        MDIALOG(2, 29) = "ANSI-table type" '2,29
        MDIALOG(2, 30) = "Temperature and Pressure" '2,30
        MDIALOG(2, 31) = "Pressure Rating or Class" '2,31
        MDIALOG(2, 32) = "Temperature"
        MDIALOG(2, 33) = "Pressure" '2,33
        MDIALOG(2, 34) = "Pressure Rating"
        MDIALOG(2, 35) = "Class"
        MDIALOG(2, 36) = "Welding end" '2,36
        MDIALOG(2, 37) = "Flanges" '2,37
        MDIALOG(2, 38) = "Welding end (Norm)" '2,38
        MDIALOG(2, 39) = "Nominal size" '2,39
        MDIALOG(2, 40) = "Welding socket end (SW)" '2,40
        MDIALOG(2, 41) = "Thread" '2,41
        MDIALOG(2, 42) = "as Inlet" '2,42
        MDIALOG(2, 43) = "Inlet" '2,43
        MDIALOG(2, 44) = "Outlet" '2,44
        MDIALOG(2, 45) = "Outer diameter" '2,45
        MDIALOG(2, 46) = "Inner diameter" '2,46
        MDIALOG(2, 47) = "Wall thickness" '2,47
        MDIALOG(2, 48) = "Medium" '2,48
        MDIALOG(2, 49) = "Medium data" '2,49
        MDIALOG(2, 50) = "Operating data" '2,50
        MDIALOG(2, 51) = "Density" '2,51
        MDIALOG(2, 52) = "Mass flow" '2,52
        MDIALOG(2, 53) = "Temperature"
        MDIALOG(2, 54) = "Pressure" '2,54
        MDIALOG(2, 55) = "Construction" '2,55
        MDIALOG(2, 56) = "Temperature must be input." '2.56
        MDIALOG(2, 57) = "Pressure must be input." '2.57
        MDIALOG(2, 58) = "At least 2 dimensions must be input."
        MDIALOG(2, 59) = "Unlogical input for welding end."
        MDIALOG(2, 60) = "Permitted velocity for medium " '2.60
        MDIALOG(2, 61) = "Prepare valve data." '2.61
        MDIALOG(2, 62) = "Valve-Nr.: " '2.62
        MDIALOG(2, 63) = "No stop valve with suitable connections found." '2,63
        MDIALOG(2, 64) = "Ready !" '2.64
        MDIALOG(2, 65) = "Stop valve not found in valve data : " '2.65
        MDIALOG(2, 66) = "Valve type : " '2,66
        MDIALOG(2, 67) = "ASME-PRESSURE RATING " '2.67
        MDIALOG(2, 68) = "Class could not be determined." '2,68
        ' "Yes " and "No  " are both four characters, the same width as the German "Ja  " and
        ' "Nein".
        MDIALOG(2, 69) = "Yes " '2,69
        MDIALOG(2, 70) = "No  " '2,70
        MDIALOG(2, 71) = "Calculation error while calculating necessary cylinder wall thickness." '2,71
        MDIALOG(2, 72) = "Chosen connection type is not available." '2,72
        MDIALOG(2, 73) = "Design aborted for the valve series : " '2,73
        MDIALOG(2, 74) = "Deviations for the welding end not available" '2,74
        'VA? 500
        MDIALOG(2, 75) = "Stop valve type" '2,75
        MDIALOG(2, 76) = "DN" '2,76
        MDIALOG(2, 77) = "PN" '2,77
        MDIALOG(2, 78) = "CLass" '2,78
        MDIALOG(2, 79) = "DS" '2,79
        MDIALOG(2, 80) = "Seat-ø" '2,80 ev.auch Seat-ø = D
        MDIALOG(2, 81) = "A(pA)" '2,81
        MDIALOG(2, 82) = "A(Vmax)" '2,82
        MDIALOG(2, 83) = "Vmax"
        MDIALOG(2, 84) = "pV" '2,84
        MDIALOG(2, 85) = "Connection" '2,85
        MDIALOG(2, 86) = "Error" '2,86
        MDIALOG(2, 87) = "OK" '2,87
        MDIALOG(2, 88) = "Info" '2,88
        MDIALOG(2, 89) = "Outside-ø= " '2,89
        MDIALOG(2, 90) = "Inside-ø = " '2,90
        MDIALOG(2, 91) = "Chosen connection type was not strength tested." '2,91
        MDIALOG(2, 92) = "" '2,92
        MDIALOG(2, 93) = "Chosen connection type was strength tested and is permitted." '2,93
        MDIALOG(2, 94) = "Chosen connection type was strength tested and is NOT permitted." '2,94
        ' The legend headings 96 to 100 pair with explanations 101 to 105 in the same order as in
        ' German.
        MDIALOG(2, 95) = "Legend"
        MDIALOG(2, 96) = "A(pA) ="
        MDIALOG(2, 97) = "A(Vmax) ="
        MDIALOG(2, 98) = "Vmax ="
        MDIALOG(2, 99) = "pV ="
        MDIALOG(2, 100) = "Connection ="
        MDIALOG(2, 101) = "Utilization of allowed pressures"
        MDIALOG(2, 102) = "Utilization of allowed velocity"
        MDIALOG(2, 103) = "max. velocity (inlet, outlet and seat)"
        MDIALOG(2, 104) = "Pressure loss of stop valve"
        MDIALOG(2, 105) = "Connection type (welding end, flange etc.)"
        MDIALOG(2, 106) = "Status of the stop valve"
        MDIALOG(2, 107) = "= Optimum stop valve"
        MDIALOG(2, 108) = "= Oversized stop valve"
        MDIALOG(2, 109) = "= Undersized stop valve"
        MDIALOG(2, 110) = "Connection"
        MDIALOG(2, 111) = "= One or more limits exceeded"
        MDIALOG(2, 112) = "= Checked stop valve area is in order"
        MDIALOG(2, 113) = "= Info to checked stop valve area"

        MDIALOG(2, 114) = "Wall thickness of the welding end (present/is) : "
        MDIALOG(2, 115) = "Determination of material data : "

        MDIALOG(2, 116) = "Max. allowed zeta value"
        MDIALOG(2, 117) = "No max. limiting of the zeta value"
        MDIALOG(2, 118) = "Cannot be determined"
        MDIALOG(2, 119) = "The standard for the connection type must be the same for the inlet and outlet."
        MDIALOG(2, 120) = "The connection type can be different for the inlet and the outlet."

        MDIALOG(2, 121) = "Quick print"
        MDIALOG(2, 122) = "The size determination will be printed out without saving and without the use of WORD"
        MDIALOG(2, 123) = "Attention connection"
        MDIALOG(2, 124) = "Chosen construction can NOT be used."

        MDIALOG(2, 125) = "FREI"
        MDIALOG(2, 126) = "Chosen construction can be used."

        MDIALOG(2, 127) = "FREI"
        MDIALOG(2, 128) = "FREI"
        MDIALOG(2, 129) = "FREI"
        MDIALOG(2, 130) = "FREI"
        MDIALOG(2, 131) = "FREI"

        MDIALOG(2, 132) = "No applicable stop valves found : "

        MDIALOG(2, 133) = "CONSULTATION WITH WELVENOR."
        MDIALOG(2, 134) = "Chosen stop valve : "

        MDIALOG(2, 135) = "Calculated pressure rating"
        MDIALOG(2, 136) = "Calculated class"
        MDIALOG(2, 137) = "Specification"
        MDIALOG(2, 138) = "Table ASME B16.34"
        MDIALOG(2, 139) = "Necessary wall thickness"

        MDIALOG(2, 140) = "Pressure for wall thickness calculation from ASMEDS could not be determined"
        MDIALOG(2, 141) = "Pressure for wall thickness calculation from ASMEDS : "

        MDIALOG(2, 142) = "Selected class will be handled just like the design pressure : "
        MDIALOG(2, 143) = "Selected pressure class will be handled just like the design pressure : "

        MDIALOG(2, 144) = "FREI"
        MDIALOG(2, 145) = "FREI"
        MDIALOG(2, 146) = "FREI"
        MDIALOG(2, 147) = "FREI"
        MDIALOG(2, 148) = "FREI"
        MDIALOG(2, 149) = "FREI"

        MDIALOG(2, 150) = "Necessary material data is not available"

        MDIALOG(2, 151) = "Material data information for "
        MDIALOG(2, 152) = "Error from WAPRData : "

        MDIALOG(2, 153) = "Outdated material"
        MDIALOG(2, 154) = "Compelte material number is missing"

        MDIALOG(2, 155) = "Material usage : "
        MDIALOG(2, 156) = "Pressure exceeded or below accepted value : "
        MDIALOG(2, 157) = "Test of the pressure area OK : "
        MDIALOG(2, 158) = "Velocity exceeded or below accepted value : "
        MDIALOG(2, 159) = "Test of the velovity OK : "

        MDIALOG(2, 160) = "Calculated pressure class : "
        MDIALOG(2, 161) = "Calculated class and ASME-Table Name : "

        MDIALOG(2, 162) = "FREI"
        MDIALOG(2, 163) = "Calculated class at welding end"

        MDIALOG(2, 197) = "Checking if the valve series can be used"
        MDIALOG(2, 198) = "EN pressure class"
        MDIALOG(2, 199) = "Design begins for "
        MDIALOG(2, 200) = "ASME Table and Class"
        MDIALOG(2, 201) = "DIN Pressure class"
        MDIALOG(2, 202) = "Valve data"
        MDIALOG(2, 203) = "Valve cannot be used"

        MDIALOG(2, 204) = "Filter valves (Inlet)"
        MDIALOG(2, 205) = "Filter valves (Outlet)"
        MDIALOG(2, 206) = "Utilization of the minimum or maximum pressure"
        MDIALOG(2, 207) = "Utilization of the minimum or maximum velocity"
        MDIALOG(2, 208) = "Connection control inlet/outlet"

        MDIALOG(2, 209) = "Preparing valve data: "
        MDIALOG(2, 210) = "ASME-Data , determine pressure : "

        MDIALOG(2, 211) = "Determine material data"
        MDIALOG(2, 212) = "Cylinder wall thickness (inlet)"
        MDIALOG(2, 213) = "Cylinder wall thickness (outlet)"
        MDIALOG(2, 214) = "Valve can be used"

        MDIALOG(2, 215) = "Determine material data"
        MDIALOG(2, 216) = "Filter out"
        MDIALOG(2, 217) = "Evaluate/Utilized Capacity"
        MDIALOG(2, 218) = "Calculate"

        MDIALOG(2, 219) = "Valve Block Data"

        MDIALOG(2, 220) = "Pressure class of the valve will be handled as the maximum pressure : "
        MDIALOG(2, 221) = "Class of the valve will be handled as the maximum pressure : "
        MDIALOG(2, 222) = "EN Pressure Rating"

        ' "Inlet" gets two spaces before the '*' so that it takes the same six characters as
        ' "Outlet". The markers then line up when inlet and outlet lines are printed together.
        MDIALOG(2, 223) = "Inlet  * : calculated pressure class # <= ~ (OK)"
        MDIALOG(2, 224) = "Inlet  * : calculated pressure class # > ~ ,no strength test can be conducted"
        MDIALOG(2, 225) = "Outlet * : calculated pressure class # <= ~ (OK)"
        MDIALOG(2, 226) = "Outlet * : calculated pressure class # > ~ ,no strength test can be conducted"
        MDIALOG(2, 227) = "No pressure class comparison can be made because no pressure class could be calculated"
        MDIALOG(2, 228) = "Flange"
        MDIALOG(2, 229) = "Sandard welding ends"
        MDIALOG(2, 230) = "Socket"

        ' The '#' marker stays in the first of the three Utility_NL-separated lines, as in the
        ' German text.
        MDIALOG(2, 300) = "The material selected from the program # is outdated." & Utility_NL & "The calculation has been aborted." & Utility_NL & "Please inform the VTD Department immediately."
        MDIALOG(2, 301) = "Operating limits of the selected material is "

        MDIALOG(2, 350) = "ASME-Class at the Inlet"
        MDIALOG(2, 351) = "ASME-Class at the Outlet"

        'M-DIALOG
        MDIALOG(7, 0) = "Actuator determination"
        MDIALOG(7, 1) = "Chosen stop valve : "
        MDIALOG(7, 2) = "Force/Moments"
        MDIALOG(7, 3) = "Handwheel"
        MDIALOG(7, 4) = "AUMA"
        MDIALOG(7, 5) = "EMG"
        MDIALOG(7, 6) = "Data pool"
        MDIALOG(7, 7) = "Force and Moments"
        MDIALOG(7, 8) = "Handwheel and Gears"
        MDIALOG(7, 9) = "E-Actuator AUMA and Gears"
        MDIALOG(7, 10) = "E-Actuator EMG and Gears"
        MDIALOG(7, 11) = "General input"
        MDIALOG(7, 12) = "Design temperature"
        MDIALOG(7, 13) = "Design pressure"
        MDIALOG(7, 14) = "Operating pressure Close"
        MDIALOG(7, 15) = "Operating pressure Open"
        MDIALOG(7, 16) = "Differential pressure Close"
        MDIALOG(7, 17) = "Differential pressure Open"
        MDIALOG(7, 18) = "Medium"
        MDIALOG(7, 19) = "Valve yoke"
        MDIALOG(7, 20) = "Actuator"
        MDIALOG(7, 21) = "Max. handwheel force"
        MDIALOG(7, 22) = "Necessary operating time"
        MDIALOG(7, 23) = "Rated voltage"
        MDIALOG(7, 24) = "Options for gears"
        MDIALOG(7, 25) = "Options for actuator"
        MDIALOG(7, 26) = "Results Handwheel / Gears"
        MDIALOG(7, 27) = "Results Actuator / Gears"
        MDIALOG(7, 28) = "Results Actuator / Gears"
        MDIALOG(7, 29) = "Handwheel diameter"
        MDIALOG(7, 30) = "Admissible handwheel force"
        MDIALOG(7, 31) = "Existing handwheel force"
        MDIALOG(7, 32) = "Gears / Gears type"
        MDIALOG(7, 33) = "Gear ratio"
        MDIALOG(7, 34) = "Speed"
        MDIALOG(7, 35) = "Existing operating time"
        MDIALOG(7, 36) = "Tripping torque (Close)"
        MDIALOG(7, 37) = "Tripping torque (Open)"
        MDIALOG(7, 38) = "Revolutions per lift"
        MDIALOG(7, 39) = "Actuator / Actuator type"
        MDIALOG(7, 40) = "Gears / Gears type"
        MDIALOG(7, 41) = "Gear ratio"
        MDIALOG(7, 42) = "Error at actuator calculation."
        MDIALOG(7, 43) = "Modul for actuator calculation missing."
        MDIALOG(7, 44) = "Design temperature must be input."
        MDIALOG(7, 45) = "Design pressure must be input."
        MDIALOG(7, 46) = "Operating pressure (Close) must be input."
        MDIALOG(7, 47) = "Operating pressure (Open) must be input."
        MDIALOG(7, 48) = "Differential pressure (Close) must be input."
        MDIALOG(7, 49) = "Differential pressure (Open) must be input."
        MDIALOG(7, 50) = "Max. handwheel force must be input."
        MDIALOG(7, 51) = "Results Force / Moments"
        MDIALOG(7, 52) = "Required Foece (Close)"
        MDIALOG(7, 53) = "Required Force (Open)"
        MDIALOG(7, 54) = "Required Moments (Close)"
        MDIALOG(7, 55) = "Required Moments (Open)"
        MDIALOG(7, 56) = "Possible voltages (V/Hz) D_=three phase , W_=AC"
        MDIALOG(7, 57) = "It was not possible to specify an actuator."
        MDIALOG(7, 58) = "Handwheel not sufficient."
        MDIALOG(7, 59) = "Actuator calculation is not possible."
        MDIALOG(7, 60) = "FREI"
        ' Three lines joined by Utility_NL, like the German text, but broken at different words.
        MDIALOG(7, 61) = "When selecting an actuator it may be necessary" & Utility_NL & "to add a safety margin to the required forces" & Utility_NL & "and moments."
        MDIALOG(7, 100) = "FREI"
        MDIALOG(7, 101) = "Calculation Routine: "
        MDIALOG(7, 102) = "Data pool for actuator calculation not complete."
        MDIALOG(7, 103) = "Welvenor spur gears should no longer be used for new calculations, rather only for old designs (recalculations)."
        MDIALOG(7, 104) = "FREI"
        MDIALOG(7, 105) = "Valve accessory    : "
        MDIALOG(7, 106) = "Actuator accessory : "
        MDIALOG(7, 107) = "Calculation begins"

        ' Row 23 uses the same two blocks as in German, with column 11 again assigned before
        ' column 10.
        MDIALOG(23, 5) = "Size determination : maximum allowed velocities"
        MDIALOG(23, 6) = "Size determination : Zeta value at seat"
        MDIALOG(23, 7) = "Admissible velocity for medium GAS (default set from Welvenor GmbH)"
        MDIALOG(23, 8) = "Admissible velocity for medium LIQUID (default set from Welvenor GmbH)"
        MDIALOG(23, 9) = "No defaul set by Welvenor GmbH"
        MDIALOG(23, 11) = "New Zeta value"
        MDIALOG(23, 10) = "New max. admissible velocity"
        MDIALOG(23, 16) = "Indication area for calculated valves"
        MDIALOG(23, 17) = "From"
        MDIALOG(23, 18) = "To"
        MDIALOG(23, 19) = "Indication area 'to' must be greater than/equal to indication area 'from'."
        MDIALOG(23, 20) = "Utilization of admissible pressure"
    End Sub

End Module
