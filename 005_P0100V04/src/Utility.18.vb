Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports System.Math
Imports WF = System.Windows.Forms
Imports DR = System.Drawing
Imports EO = System.StringComparison
Imports VB = Microsoft.VisualBasic

Partial Public Module Utility

    ''' <summary>
    ''' Fills UDIALOG with the German texts, addressed by dialog row and text index, and then lets
    ''' the English routine overwrite them when Sprache is 2. Any other value of Sprache, including
    ''' 0 or a number for another language, leaves the German texts in place.
    ''' </summary>
    Public Sub UTILITYDialogBelegen(ByVal Sprache As Integer)
        ' With On Error Resume Next, a failing helper call or an assignment outside UDIALOG's
        ' bounds is skipped without notice, and the remaining texts are still written. No error
        ' ever reaches the caller, so a lost text only shows up as a slot that was not updated.
        On Error Resume Next
        ' Werkstoffartenarray WAPR_SPEZBZ_DICBEZ(2,x)
        UTILITYDialogBelegenWAPR_SPEZBZ_DICBEZ()
        ' These helpers run before Sprache is looked at and take no language argument, so Sprache
        ' does not reach them from this routine.
        UTILITYDialogWarnungen()
        ' The three helper calls run before any text in rows 0 to 26 is written below, so wherever
        ' a helper and this routine fill the same slot, the German text assigned below is the one
        ' that remains. If a helper raises an error that it does not handle itself, On Error
        ' Resume Next continues with the next statement here.
        UTILITYDialogAntriebe_DEU_ENG()

        ' Row 0 holds the general messages. Several wordings appear under more than one index, for
        ' example "Fehler" at 0 and 76, "Info" at 1 and 79, and the same database message at 52
        ' and 65. Each index is its own slot, so changing one copy leaves the others unchanged.
        ' Any slot this routine does not assign keeps whatever UDIALOG held before the call.
        UDIALOG(0, 0) = "Fehler"
        ' The same word "Info" is also stored at row 1 index 16, row 8 index 19, row 15 index 0
        ' and row 18 index 2. Each of these is an independent literal, so a new wording has to be
        ' entered at every index that should show it.
        UDIALOG(0, 1) = "Info"
        UDIALOG(0, 2) = "Gesuchtes Dokument ist schon vorhanden."
        UDIALOG(0, 3) = "Bei der globalen Vorbelegung trat ein interner Fehler auf."
        UDIALOG(0, 4) = "Beim Belegen der WelvenorNetz-Verzeichnisse trat ein interner Fehler auf."
        UDIALOG(0, 5) = "Bei der Ermittelung der Freigabepfade aller Laufwerke trat ein interner Fehler auf."
        ' Indexes 6, 7 and 46 are the input-check messages of this row. None of them contains a
        ' marker, so nothing has to be substituted into them before they are shown.
        UDIALOG(0, 6) = "Eingabe muss numerisch sein."
        UDIALOG(0, 7) = "Ihre Eingabe liegt außerhalb des erlaubten Bereichs."
        ' The text stops after "(*.", so it only forms a complete label once more text is appended
        ' to it.
        UDIALOG(0, 8) = "Datendateien (*."
        ' This text ends in a colon with no trailing space, unlike 48 and 49. Any text placed
        ' after it therefore needs its own separator or line break.
        UDIALOG(0, 9) = "Es ist folgender Fehler aufgetreten:"
        UDIALOG(0, 10) = "Das WORD-Dokument kann nicht gelöscht werden."
        UDIALOG(0, 11) = "Das Dokument kann nicht überschrieben werden."
        UDIALOG(0, 12) = "Übergebenes Dokument passt nicht zu diesem Modul."
        UDIALOG(0, 13) = "Übergebenes Dokument ist nicht vorhanden."
        UDIALOG(0, 14) = "Dokument kann nicht gelesen werden."
        ' Several messages in this row come as a general and a WORD-specific variant that differ
        ' only by the word "WORD-": 15 and 16, 28 and 31, and 53 and 34. Each variant is a
        ' separate slot, so rewording one leaves its partner unchanged.
        UDIALOG(0, 15) = "Fehler beim Sperren des vorhandenen WORD-Dokuments."
        UDIALOG(0, 16) = "Fehler beim Sperren des vorhandenen Dokuments."
        UDIALOG(0, 17) = "Neu"
        ' Index 18 holds "Nein" and index 19 holds "Ja". In row 1 the same two words appear the
        ' other way round, with 251 "Ja" and 252 "Nein", so the index order of yes and no differs
        ' between the two rows.
        UDIALOG(0, 18) = "Nein"
        UDIALOG(0, 19) = "Ja"
        ' Index 20 holds only the warning and 21 only the question. A caller that wants both has
        ' to combine the two slots, whereas 22 already joins a similar warning and the question
        ' with Utility_NL.
        UDIALOG(0, 20) = "Modul wurde geändert,alle Änderungen gehen beim Verlassen verloren."
        UDIALOG(0, 21) = "Wollen Sie das Modul wirklich beenden ?"
        ' The question from index 21 is repeated inside this string after a line break, so the
        ' whole text is one message rather than two entries.
        UDIALOG(0, 22) = "Modul wurde geändert, alle Änderungen gehen beim Öffnen eines anderen Dokuments verloren." + Utility_NL + "Wollen Sie das Modul wirklich beenden ?"
        UDIALOG(0, 23) = "Gewähltes Dokument ist das aktuelle Dokument."
        UDIALOG(0, 24) = "Modulrecord konnte nicht belegt werden."
        UDIALOG(0, 25) = "WORD-Vorlage ist nicht vorhanden."
        UDIALOG(0, 26) = "WORD-Dokument ist im Zugriff."
        UDIALOG(0, 27) = "Die weitere Bearbeitung des Dokuments wird abgebrochen."
        UDIALOG(0, 28) = "Es existiert schon ein WORD-Dokument mit diesem Namen."
        ' Indexes 29 and 37 describe the two outcomes for a special printout: it is not deleted,
        ' or it is deleted if the user continues. Their meanings are opposite, so swapping the two
        ' indexes would show the wrong consequence.
        UDIALOG(0, 29) = "Dieses WORD-Dokument ist ein Sonderausdruck und wird NICHT gelöscht."
        UDIALOG(0, 30) = "Fehler beim Schreiben des Modulrecords."
        UDIALOG(0, 31) = "Es existiert schon ein Dokument mit diesem Namen."
        ' Index 32 states the consequence and 33 asks the question. Unlike 22, they are kept in
        ' two slots, so they can be shown together or on their own.
        UDIALOG(0, 32) = "Wenn Sie fortfahren, wird dieses Dokument gelöscht."
        UDIALOG(0, 33) = "Wollen sie fortfahren?"
        UDIALOG(0, 34) = "Es ist kein gespeichertes Daten-Dokument aktiv."
        UDIALOG(0, 35) = "Modul muss berechnet sein."
        UDIALOG(0, 36) = "Modul muss zuerst gespeichert werden."
        UDIALOG(0, 37) = "Dieses WORD-Dokument ist ein Sonderausdruck und wird gelöscht, wenn Sie fortfahren."
        UDIALOG(0, 38) = "Fehler beim Kopieren der WORD-Vorlage."
        UDIALOG(0, 39) = "Fehler beim Erstellen des WORD-Dokuments."
        UDIALOG(0, 40) = "WORD-Objekt konnte nicht erstellt werden."
        UDIALOG(0, 41) = "Fehler beim Synchronisieren des Daten- und WORD-Dokuments."
        UDIALOG(0, 42) = "Es sind Fehler beim Erstellen des WORD-Dokuments aufgetreten."
        UDIALOG(0, 43) = "Für weitere Information sehen Sie in der Logdatei nach."
        UDIALOG(0, 44) = "Das Erstellen des WORD-Dokuments wurde erfolgreich abgeschlossen."
        ' The "->" is plain text made of a hyphen and a greater-than sign. Because it sits inside
        ' the quotes, it is stored exactly as written.
        UDIALOG(0, 45) = "Fehler -> Skizze fehlt"
        ' The value 0 named here exists only in the wording. This routine checks no input against
        ' it.
        UDIALOG(0, 46) = "Bitte geben Sie eine Wert grösser als 0 (Null) ein."
        UDIALOG(0, 47) = "Die Update-Funktion kann nicht durchgeführt werden."
        ' These two labels end in ": " so that a folder value can follow them directly.
        UDIALOG(0, 48) = "Updateordner : "
        UDIALOG(0, 49) = "Anwendungsordner : "
        ' Index 50 follows the two folder labels 48 and 49 but has no trailing separator, so it
        ' reads as a sentence of its own.
        UDIALOG(0, 50) = "Im Updateordner liegt ein neueres Modul als im Anwendungsordner."
        UDIALOG(0, 51) = "Datenbank mit Werkstoffinformationen nicht vorhanden."
        UDIALOG(0, 52) = "Datenbank mit Spezifikationsinformationen nicht vorhanden."
        UDIALOG(0, 53) = "Es ist kein gespeichertes WORD-Dokument aktiv."
        UDIALOG(0, 54) = "Aktives WORD-Dokument ist nicht vorhanden."
        UDIALOG(0, 55) = "Fehler beim Ausdrucken des aktiven WORD-Dokuments."
        UDIALOG(0, 56) = "Fehler beim Anzeigen des aktiven WORD-Dokuments."
        UDIALOG(0, 57) = "Fehler beim Ermitteln der Werkstoffdaten."
        UDIALOG(0, 58) = "Fehler beim Berechnen."
        ' This long text contains no Utility_NL, so it remains a single line of text however long
        ' it is.
        UDIALOG(0, 59) = "Um Datenverlust in Ihren geöffneten WORD-Dokumenten zu vermeiden, MÜSSEN bei der Arbeit mit BABSY32 alle bisher geöffneten WORD-Dokumente geschlossen werden."
        UDIALOG(0, 60) = "Eine benötigte Modul-DLL ist nicht vorhanden."
        ' Indexes 61, 62 and 70 all end in three dots and name a reading step. They belong
        ' together by wording but are not consecutive, so they cannot be reached as one index
        ' range.
        UDIALOG(0, 61) = "Lese Werkstoffdaten..."
        UDIALOG(0, 62) = "Lese Spezifikationsdaten..."
        UDIALOG(0, 63) = "EXCEL-Objekt konnte nicht erstellt werden bzw. es ist nicht vorhanden."
        UDIALOG(0, 64) = "Fehler beim Arbeiten mit dem EXCEL-Objekt."
        UDIALOG(0, 65) = "Datenbank mit Spezifikationsinformationen nicht vorhanden."
        ' Texts in this table carry markers such as #, *, X and & inside the wording. When a text
        ' is edited or translated, its markers have to stay, because the surrounding words expect
        ' a value at that spot.
        UDIALOG(0, 66) = "In den Windows-Einstellungen für die Bildschirmanzeige ist die Schriftgröße nicht auf 'kleine Schriftarten' eingestellt. Dies führt in einigen Bildschirmmasken zu Darstellungsproblemen. (# %)"
        UDIALOG(0, 67) = "Benötigte Laufzeitdatei für dieses Modul fehlt."
        ' The second line of index 68 repeats the sentence of 67, but with "Laufzeitdatei(en)".
        ' The two are separate literals, so rewording 67 does not change 68.
        UDIALOG(0, 68) = "Modul kann nicht berechnet werden." + Utility_NL + "Benötigte Laufzeitdatei(en) für dieses Modul fehlt."
        UDIALOG(0, 69) = "Fehler beim Ermitteln der Gewindedaten."
        UDIALOG(0, 70) = "Lese Dichtungsdaten..."
        UDIALOG(0, 71) = "Fehler beim Ermitteln der Dichtungsdaten."
        UDIALOG(0, 72) = "Fehler bei der Neubelegung der Werkstoffe."
        UDIALOG(0, 73) = "Fehler bei der Neubelegung der Spezifikationen."
        UDIALOG(0, 74) = "Fehler bei der Neubelegung der Dichtungen."
        UDIALOG(0, 75) = "OK"
        UDIALOG(0, 76) = "Fehler"
        UDIALOG(0, 77) = "Ein so markiertes Ergebnis ist OK"
        UDIALOG(0, 78) = "Ein so markiertes Ergebnis ist fehlerhaft"
        UDIALOG(0, 79) = "Info"
        UDIALOG(0, 80) = "Information zur Berechnung"
        UDIALOG(0, 81) = "Warnung"
        UDIALOG(0, 82) = "Warnungen zur Berechnung"
        UDIALOG(0, 83) = "Das Modul kann nicht gestartet werden."
        UDIALOG(0, 84) = "Eine benötigte Datenbank ist nicht vorhanden."
        UDIALOG(0, 85) = "Datei, die umbenannt werden soll, ist nicht vorhanden."
        UDIALOG(0, 86) = "Neue Datei ist schon vorhanden."
        UDIALOG(0, 87) = "Datendateien können nur unterhalb folgender Ordnerebene gespeichert werden :"
        ' Two different markers, # and X, mark two different values in one sentence, so they must
        ' not be swapped or merged.
        UDIALOG(0, 88) = "Aktueller Datenordner # liegt nicht unterhalb folgender Ordnerebene X und wird deshalb angepasst."
        ' This text uses the same marker pair as 88. As the wording shows, # stands where the
        ' missing top folder goes and X where the folder it is set to goes.
        UDIALOG(0, 89) = "Oberster Datenordner # ist nicht vorhanden. Er wird auf X gesetzt."
        UDIALOG(0, 90) = "Microsoft WORD ist nicht vorhanden!"
        UDIALOG(0, 91) = "Das Anlegen oder Ausdrucken eines WORD-Dokuments ist nicht möglich."
        UDIALOG(0, 92) = "Ressourcendatei mit zusätzlichen Texten fehlt."
        ' The second line names the German template as the fallback. Index 110 carries the
        ' parallel wording for building-block templates, in its own literal.
        UDIALOG(0, 93) = "WORD-Vorlage ist in der gewählten Ausgabesprache nicht vorhanden." + Utility_NL + "Es wird die Deutsche WORD-Vorlage gewählt."
        UDIALOG(0, 94) = "Eine neuere Revision dieses Moduls liegt vor, bitte benutzen Sie die vorliegende Revision nicht mehr!"
        UDIALOG(0, 95) = "Das Modul ist veraltet, benutzen Sie es nur in Sonderfällen!"
        UDIALOG(0, 96) = "Die interne Dokumentenkennung entspricht nicht diesem Modul."
        ' Indexes 97 and 98 both end in " : ", so a target value and an actual value can follow
        ' them directly.
        UDIALOG(0, 97) = "Soll : "
        UDIALOG(0, 98) = "Ist : "
        UDIALOG(0, 99) = "OK"
        ' The three result-marking explanations sit at 77, 78 and 100. Because they are not
        ' contiguous, a range that starts at 77 does not reach index 100.
        UDIALOG(0, 100) = "Ein so markiertes Ergebnis ist bedingt OK"
        UDIALOG(0, 101) = "DUMMY WORD-Dokument nicht vorgesehen."
        UDIALOG(0, 102) = "Bitte melden Sie sich zunächst vollständig in Notes an."
        UDIALOG(0, 103) = "Die E-Mail wurde erfolgreich versendet."
        UDIALOG(0, 104) = "Notes konnte nicht initialisiert werden." + Utility_NL + "Wahrscheinlich ist Notes auf diesem PC nicht installiert."
        ' Two markers sit inside this sentence: # after "Sie" and * after "Eigentümer". The
        ' wording does not show what each one stands for, so a translation has to keep both of
        ' them at corresponding places.
        UDIALOG(0, 105) = "Sie # sind nicht der Eigentümer * dieses Moduls."
        UDIALOG(0, 106) = "Klicken Sie, um die Ergebnisbox zu vergrößern oder zu verkleinern (nur bei abgeschlossenener Berechnung)"
        UDIALOG(0, 107) = "Microsoft EXCEL ist nicht vorhanden!"
        UDIALOG(0, 108) = "Das Auslesen von Druckdialogen und Daten ist nicht möglich."
        UDIALOG(0, 109) = "Eine erforderliche WORD-Bausteinvorlage ist nicht vorhanden."
        UDIALOG(0, 110) = "Eine WORD-Bausteinvorlage ist in der gewählten Ausgabesprache nicht vorhanden." + Utility_NL + "Es wird stattdessen die deutsche WORD-Bausteinvorlage gewählt."
        UDIALOG(0, 111) = "Mit dieser Funktion darf kein Unterordner neu angelegt werden."
        ' This text uses both # and * and has several line breaks. The blank line comes from a
        ' single space placed between two breaks.
        UDIALOG(0, 112) = "Das eingestellte Dezimal-Trennzeichen '#' entspricht nicht dem," + Utility_NL + "das für das eingestellte Land üblich ist ('*')." + Utility_NL + " " + Utility_NL + "Kontrollieren oder Ändern Sie die Einstellung in der Systemsteuerung" + Utility_NL + "oder verwenden Sie das eingestellte Dezimal-Trennzeichen bei Ihrer Eingabe."
        ' The text ends in ": " with a trailing space, so a file or document name can follow it
        ' directly.
        UDIALOG(0, 113) = "Sonder WORD-Dokument wird zur Anzeige vorbereitet: "
        UDIALOG(0, 114) = "Fehler beim Erzeugen der globalen Ventildaten."
        ' This message is built from three literal pieces joined by two Utility_NL. It shows as
        ' three lines whose order is fixed within this one string.
        UDIALOG(0, 115) = "Das aktuelle Dokument wurde geändert. Wenn Sie ein anderes" + Utility_NL + "Dokument öffnen, gehen alle ungespeicherten Änderungen verloren." + Utility_NL + "Wollen Sie wirklich ein anderes Dokument öffnen?"
        UDIALOG(0, 116) = "Neue Verknüpfung wurde erstellt:"
        UDIALOG(0, 117) = "Das gespeicherte WORD-Dokument stimmt nicht mit der aktuellen Berechnung überein. Speichern Sie die aktuelle Berechnung und legen Sie dann ein neues WORD-Dokument an."
        ' X marks where the written file's name goes, as the words around it show.
        UDIALOG(0, 118) = "Der Datensatz wurde erfolgreich als Datei X geschrieben."
        UDIALOG(0, 119) = "Wollen Sie den Datensatz als XML-Datei schreiben?"
        ' The three sentences are joined by Utility_NL into one message of three lines, with the
        ' question on the last line.
        UDIALOG(0, 120) = "Sie sind im Begriff eine Datendatei von einer älteren Version zu öffnen." + Utility_NL + "Es werden nur die Eingabedaten geladen. Die Ergebnisse müssen neu berechnet werden." + Utility_NL + "Wollen Sie weiter machen?"
        UDIALOG(0, 121) = "Eine XML Datei kann mit diesem Modul nicht geschrieben werden."
        UDIALOG(0, 122) = "Fehler beim erstellen des Diagrams."

        ' Dialog Optionen
        UDIALOG(1, 0) = "Optionen"
        ' Row 1 holds the options and system-info texts. Language names are scattered over it (3,
        ' 4, 49 to 53, 111, 162, 250) rather than kept in one run. A new language therefore needs
        ' a free index; inserting one in between would shift the others.
        UDIALOG(1, 1) = "Allgemein"
        UDIALOG(1, 2) = "System-Info"
        UDIALOG(1, 3) = "Deutsch"
        ' Row 1 lists language names at 3 and 4 with "Englisch/USA", while row 7 has "Englisch" at
        ' index 2 and row 22 has "Englisch/USA" at index 3. The offsets and the wording differ
        ' from row to row, so a language has to be looked up with the index of the row being read.
        UDIALOG(1, 4) = "Englisch/USA"
        UDIALOG(1, 5) = "Benutzer"
        UDIALOG(1, 6) = "Sprache der Programmoberfläche"
        UDIALOG(1, 7) = "Name"
        UDIALOG(1, 8) = "Änderungen speichern und Funktion verlassen"
        UDIALOG(1, 9) = "Die Einstellungen werden erst nach einem Neustart von BABSY32 aktiv."
        ' Indexes 10, 11 and 12 place a short keyword before " : " and the explanation after it,
        ' all inside one string. Index 12 ends in "..." and is continued by the words stored at
        ' index 103.
        UDIALOG(1, 10) = "Eigentümer-Information : Dialogbox anzeigen, wenn der zu bearbeitende Datensatz nicht der eigene ist"
        UDIALOG(1, 11) = "Letzter Datenordner : Nur den zuletzt bearbeiteten Datenordner anzeigen"
        UDIALOG(1, 12) = "Modulgruppen : Nur die erste Modulgruppe aufgeklappt anzeigen ..."
        UDIALOG(1, 13) = "Ausgabesprache"
        UDIALOG(1, 14) = "Sprachen"
        UDIALOG(1, 15) = "Einstellungen"
        UDIALOG(1, 16) = "Info"
        UDIALOG(1, 17) = "Sie müssen das Modul neu starten, um die" + Utility_NL + "geänderte Sprache der Programmoberfläche zu aktivieren."
        UDIALOG(1, 18) = "Programmparameter"
        UDIALOG(1, 19) = "Führen Sie die Funktion zur Darstellung der Datenordner erneut aus, um die Änderungen zu aktivieren."
        ' The angle brackets are part of the text. Row 1 also stores "<nicht bekannt>" twice, at
        ' 47 and 60, as separate slots.
        UDIALOG(1, 20) = "<Keine>"
        UDIALOG(1, 21) = "Was"
        UDIALOG(1, 22) = "Wert"
        UDIALOG(1, 23) = "Die Ausgabesprache bezieht auf alle neu zu erstellenden WORD-Dokumente. Soll ein vorhandenes WORD-Dokument in eine andere Ausgabesprache geändert werden, muss es neu erstellt werden."
        UDIALOG(1, 24) = "WORD-Dokument, Fusszeilen"
        ' Indexes 25 to 28 are the footer field labels. Rows 8 and 10 keep their own copies at
        ' indexes 8, 9, 11 and 12, spelled "Doku-Nr." there.
        UDIALOG(1, 25) = "Erstellt"
        UDIALOG(1, 26) = "Geprüft"
        UDIALOG(1, 27) = "Angebot/Kommission"
        UDIALOG(1, 28) = "Dok-Nr."
        UDIALOG(1, 29) = "Netzwerk-Username"
        ' The checkbox name quoted in this text matches index 38 word for word. If one of them is
        ' renamed without the other, this text refers to a caption that no longer appears.
        UDIALOG(1, 30) = "Alle Eingaben werden solange auf jedem WORD-Dokument ausgeben, bis sie geändert werden oder die Markierung der" + Utility_NL + "Checkbox 'Fusszeilen im WORD-Dokument ausgeben' gelöscht wird."
        UDIALOG(1, 31) = "Die geänderte Ausgabesprache gilt ab jetzt für neu angelegte WORD-Dokumente. Bisher angelegte WORD-Dokumente bleiben unverändert."
        ' Indexes 32 and 33 differ only in the attribute name inside the quotes. They describe the
        ' two ways of dating data folders and are kept as separate slots.
        UDIALOG(1, 32) = "Auswertung erfolgt mit dem Attribut 'GetCreateTime' der Datenordner"
        UDIALOG(1, 33) = "Auswertung erfolgt mit dem Attribut 'GetLastWriteTime' der Datenordner"
        UDIALOG(1, 34) = "Neuen obersten Datenordner wählen"
        UDIALOG(1, 35) = "Darstellung/Anzeige der Datenordner (Registerkarte 'Vorhandene Daten')"
        UDIALOG(1, 36) = "Anzahl Tage"
        UDIALOG(1, 37) = "Dialog 'Fusszeilen' bei jedem Anlegen eines WORD-Dokuments anzeigen"
        UDIALOG(1, 38) = "Fusszeilen im WORD-Dokument ausgeben"
        UDIALOG(1, 39) = "Wenn markiert dann werden alle oben belegte Textfelder in jedem WORD-Dokument eingetragen"
        ' As the surrounding words show, # stands for the number of days the entry is reset to.
        UDIALOG(1, 40) = "Der Eintrag muss eine Zahl sein." + Utility_NL + "Er wird auf # Tage gesetzt."
        UDIALOG(1, 41) = "Es wird der vorherige Datenordner weiter benutzt."
        UDIALOG(1, 42) = "Login-Status"
        ' Indexes 43 to 46 list account levels from the most to the fewest rights, and 47 holds
        ' "<nicht bekannt>". Two further levels, 58 and 62, sit outside this run.
        UDIALOG(1, 43) = "Administrator"
        UDIALOG(1, 44) = "Power-User (Administrator mit leicht eingeschränkten Rechten)"
        UDIALOG(1, 45) = "User mit eingeschränkten Rechten"
        UDIALOG(1, 46) = "Gast"
        UDIALOG(1, 47) = "<nicht bekannt>"
        UDIALOG(1, 48) = "Netzwerk-Username im WelvenorNetz"
        UDIALOG(1, 49) = "Russisch"
        UDIALOG(1, 50) = "Schwedisch"
        UDIALOG(1, 51) = "Bulgarisch"
        UDIALOG(1, 52) = "Französisch"
        UDIALOG(1, 53) = "Spanisch"
        UDIALOG(1, 54) = "Datenpool"
        ' The text ends with an open "[" and "= ", so it only reads correctly once a value and the
        ' closing text follow.
        UDIALOG(1, 55) = "Daten, auf die zur Zeit zugegriffen wird [Jetzt = "
        UDIALOG(1, 56) = "Netzwerk"
        UDIALOG(1, 57) = "Benutzername im Netzwerk"
        UDIALOG(1, 58) = "Diktator (Erweiterte Privilegien)"
        UDIALOG(1, 59) = "Benutzername"
        UDIALOG(1, 60) = "<nicht bekannt>"
        UDIALOG(1, 61) = "Name der Domäne"
        UDIALOG(1, 62) = "Diktator (Temporär)"
        ' Indexes 63 and 64 differ only by the word "NICHT", so the two states of the same setting
        ' are held in two slots.
        UDIALOG(1, 63) = "Erweiterte Privilegien werden temporär abgeschaltet (für Entwicklungszwecke)"
        UDIALOG(1, 64) = "Erweiterte Privilegien werden temporär NICHT abgeschaltet (für Entwicklungszwecke)"
        UDIALOG(1, 65) = "Programmpfad"
        UDIALOG(1, 66) = "Default KomDaten"
        UDIALOG(1, 67) = "Aktuelle KomDaten"
        UDIALOG(1, 68) = "Pfad zu Systemverzeichnissen"
        UDIALOG(1, 69) = "Pfad zum Verzeichnis DATEN"
        UDIALOG(1, 70) = "Registriert am"
        UDIALOG(1, 71) = "Laufende Nummer"
        UDIALOG(1, 72) = "Ablaufdatum"
        UDIALOG(1, 73) = "Pfad zur Materialdatenbank"
        ' Both texts begin with a space and an opening parenthesis, so they can be appended
        ' directly after a value without any separator.
        UDIALOG(1, 74) = " (PC wird auch im WelvenorNetz benutzt)"
        UDIALOG(1, 75) = " (PC wird auch Lokal benutzt)"
        UDIALOG(1, 76) = "System-Datei"
        ' Indexes 77, 78 and 79 each have a mode title on the first line and the explanation after
        ' Utility_NL. The count of 20 folders in 79 is fixed in the wording.
        UDIALOG(1, 77) = "Anzeigemodus 'Alle Datenordner anzeigen (default)':" + Utility_NL + "Die Datenordner, die vor mindestens so vielen Tagen erstellt worden sind wie angegeben, werden in blauer Farbe angezeigt."
        UDIALOG(1, 78) = "Anzeigemodus 'Ausblenden von alten Datenordnern':" + Utility_NL + "Die Datenordner, die vor mindestens so vielen Tagen erstellt worden sind wie angegeben, werden ausgeblendet."
        UDIALOG(1, 79) = "Anzeigemodus 'Anzeigen der letzten 20 Datenordner':" + Utility_NL + "Es werden nur die letzten 20 Datenordner, die der Benutzer bearbeitet hat, angezeigt. Hierbei spielt die Anzahl der eingegebenen Tage keine Rolle."
        UDIALOG(1, 80) = "Dateiname"
        UDIALOG(1, 81) = "Benutzername im Netzwerk"
        UDIALOG(1, 82) = "Benutzername"
        UDIALOG(1, 83) = "Sperrdatum"
        UDIALOG(1, 84) = "MaterialPfad (Lokal)"
        ' The registry labels for installed office editions are spread over 85, 87, 92 to 95, 116,
        ' 167 and 168. They are not in release order, so the index of an edition cannot be derived
        ' from its year.
        UDIALOG(1, 85) = "Office XP installiert (Registrierungseintrag)"
        UDIALOG(1, 86) = "Ist installiert"
        UDIALOG(1, 87) = "Office 2007 Installiert (Registrierungseintrag)"
        UDIALOG(1, 88) = "Systemschriftart Normal (96Dpi)"
        UDIALOG(1, 89) = "Erforderliche Frameworkversion"
        ' The text begins with a space, so it can be appended directly after a version value.
        UDIALOG(1, 90) = " = Nicht Installiert"
        UDIALOG(1, 91) = "Vorhandene Frameworkversion"
        UDIALOG(1, 92) = "Office 95 Installiert (Registrierungseintrag)"
        UDIALOG(1, 93) = "Office 97 Installiert (Registrierungseintrag)"
        UDIALOG(1, 94) = "Office 2000 Installiert (Registrierungseintrag)"
        UDIALOG(1, 95) = "Office 2003 Installiert (Registrierungseintrag)"
        UDIALOG(1, 96) = "Erweiterte Funktionen"
        UDIALOG(1, 97) = "Updatepfad (Lokal)"
        UDIALOG(1, 98) = "Name des PCs"
        UDIALOG(1, 99) = "Betriebssystem (OSVersion)"
        UDIALOG(1, 100) = "DefaultModul"
        ' "Ja" and "Nein" are stored here a second time, apart from row 0 indexes 19 and 18. The
        ' two pairs are independent slots.
        UDIALOG(1, 101) = "Dezimal-Trennzeichen (Ist)"
        ' Index 101 "Ist" and 102 "Soll" label the current and the expected decimal separator.
        ' These are the two values that row 0 index 112 puts at # and *, as its wording shows.
        UDIALOG(1, 102) = "Dezimal-Trennzeichen (Soll)"
        UDIALOG(1, 103) = "und die zweite Modulgruppe aufgeklappt anzeigen"
        UDIALOG(1, 104) = "HomePfadInfo : Information anzeigen, wenn man NICHT auf dem eigenen Home-Datenordner ist"
        UDIALOG(1, 105) = "Zusätzlich eine Dialogbox anzeigen"
        UDIALOG(1, 106) = "Sprache Betriebssystem (UICurrentCulture)"
        UDIALOG(1, 107) = "Sprache (CurrentCulture)"
        UDIALOG(1, 108) = "Anzeige-Modus 1"
        UDIALOG(1, 109) = "Anzeige-Modus 2"
        UDIALOG(1, 110) = "Symbolgrösse (in Prozent) in der Liste auf der Registerkarte 'Module'."
        UDIALOG(1, 111) = "Tschechisch"
        UDIALOG(1, 112) = "LOG-Dateien"
        UDIALOG(1, 113) = "Arbeitsfläche in Pixel"
        UDIALOG(1, 114) = "Bildschirmauflösung in Pixel"
        UDIALOG(1, 115) = "Betriebssystem (OSFullName)"
        UDIALOG(1, 116) = "Office 2010 Installiert (Registrierungseintrag)"
        UDIALOG(1, 117) = "Geladene Frameworkversion"
        ' The "Programmpfad:" prefix with its colon is part of each of the three labels at 118 to
        ' 120.
        UDIALOG(1, 118) = "Programmpfad: Laufwerkstyp"
        UDIALOG(1, 119) = "Programmpfad: Gesamtkapazität"
        UDIALOG(1, 120) = "Programmpfad: Restkapazität"
        UDIALOG(1, 121) = "Fenster mit Modul Updateinformationen anzeigen"
        UDIALOG(1, 122) = "Startfenster von BABSY32 anzeigen"
        UDIALOG(1, 123) = "Startfenster von jedem Modul anzeigen"
        UDIALOG(1, 124) = "Betriebssystem (OSBitness)"
        UDIALOG(1, 125) = "Prozess (ProcessBitness)"
        UDIALOG(1, 126) = "Aktuelle HomeKomDaten"
        UDIALOG(1, 127) = "Gewährleistung"
        UDIALOG(1, 128) = "Updatepfad (Netz)"
        UDIALOG(1, 129) = "Automatisches Netzwerk Update"

        ' Indexes 130 to 159 are the lines of the extended network update log and its closing
        ' notice. Indexes 131, 133, 137 and 138 end in a space or ": " so that a value can follow
        ' them.
        UDIALOG(1, 130) = "Erweitertes Netz Update BABSY32-Programmpaket"
        UDIALOG(1, 131) = "Start : "
        UDIALOG(1, 132) = "----- Beginn Erweitertes Netz Update"
        UDIALOG(1, 133) = "ERROR > Datei nicht vorhanden : "
        UDIALOG(1, 134) = "ERROR > Lesen der SetupINI"
        UDIALOG(1, 135) = "ERROR Lesen [GLOBAL]"
        UDIALOG(1, 136) = "ERROR Lesen [ErlaubteModule]"
        UDIALOG(1, 137) = "ERROR Lesen "
        UDIALOG(1, 138) = "Bearbeite-Module : "
        ' The slots marked "FREI" hold a placeholder word, not an empty string. The same word
        ' appears at row 2 index 7, row 4 index 31 and row 8 index 21.
        UDIALOG(1, 139) = "FREI"
        UDIALOG(1, 140) = "FREI"
        UDIALOG(1, 141) = "FREI"
        UDIALOG(1, 142) = "FREI"
        UDIALOG(1, 143) = "----- Ende Erweitertes Netz Update"
        UDIALOG(1, 144) = "** Ende Erweitertes Netz Update"
        ' Unlike the X markers elsewhere, the 'X' here is quoted and names the button that closes
        ' the window, so it is not a place for a value.
        UDIALOG(1, 145) = "** Sie können die Maske jetzt mit 'X' schliessen"
        UDIALOG(1, 146) = "Netzwerkpfad # ist nicht oder nicht mehr vorhanden"
        ' The # marks where the date of the last network update goes, as the word "am" before it
        ' shows.
        UDIALOG(1, 147) = "Das letzte Update über das Netzwerk hat am # stattgefunden. Bitte überprüfen sie die Netzwerkverbindung und wenn die Verbindung wieder hergestellt ist starten Sie BABSY32 neu."
        UDIALOG(1, 148) = "Sie haben Zugriff auf den Fileserver von Welvenor." + Utility_NL + "Ihre Registrierung wird vorbereitet und zu einem späteren Zeitpunkt" + Utility_NL + "findet das Update von BABSY32 automatisch statt."
        ' An empty string is assigned on purpose, so the slot holds "" rather than any earlier
        ' value.
        UDIALOG(1, 149) = ""
        ' The text starts with three spaces, which indent it under the preceding log lines. It
        ' ends in a colon with no trailing space.
        UDIALOG(1, 150) = "   Datei konnte nicht gelöscht werden :"
        ' Indexes 151 and 159 are identical lines of slashes, and 152 and 158 identical lines of
        ' backslashes. Read in order from 151 to 159, they frame the notice in 153 to 157 on both
        ' sides.
        UDIALOG(1, 151) = "////////////////////////////////////////////////////////////////////////"
        ' Visual Basic string literals have no escape sequences. Every backslash here is a literal
        ' character, and the line is exactly as long as written.
        UDIALOG(1, 152) = "\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\"
        UDIALOG(1, 153) = "ACHTUNG"
        UDIALOG(1, 154) = "Es wurde ein Update von einer oder meheren Dateien durchgeführt."
        ' Indexes 155 and 156 split one sentence across two slots, so they only read correctly
        ' when kept adjacent and in this order.
        UDIALOG(1, 155) = "Nach dem vollständigen Start des Programms BABSY32 schliessen Sie"
        UDIALOG(1, 156) = "es wieder um es dann sofort wieder neu zu starten."
        UDIALOG(1, 157) = "Damit ist das Update dann abgeschlossen."
        UDIALOG(1, 158) = "\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\"
        UDIALOG(1, 159) = "////////////////////////////////////////////////////////////////////////"

        UDIALOG(1, 160) = "UserTempDir (Lokal)"
        UDIALOG(1, 161) = "Babsy32TempDir (Lokal)"
        UDIALOG(1, 162) = "Niederländisch"
        UDIALOG(1, 163) = "Bei jedem Start automatisch auf der Homepage von Welvenor nach Updates suchen"
        UDIALOG(1, 164) = "Letzte Installation (Registrierungseintrag)"
        UDIALOG(1, 165) = "Registrierungsschlüssel"

        UDIALOG(1, 166) = "ProxyAddressen"
        UDIALOG(1, 167) = "Office 2013 Installiert (Registrierungseintrag)"
        UDIALOG(1, 168) = "Office 2016 Installiert (Registrierungseintrag)"
        ' Index 169 is not assigned. Indexes 170 to 177 form a framed notice, and the X in 173
        ' marks where a value goes.
        UDIALOG(1, 170) = "#######################################################################"
        UDIALOG(1, 171) = "ACHTUNG ACHTUNG ACHTUNG ACHTUNG ACHTUNG ACHTUNG ACHTUNG ACHTUNG ACHTUNG"
        ' Indexes 172 and 175 are empty strings that give a blank line above and below the message
        ' inside the frame of 170 to 177.
        UDIALOG(1, 172) = ""
        UDIALOG(1, 173) = "Löschen der Datei X konnte nicht durchgeführt werden."
        UDIALOG(1, 174) = "Versuchen Sie die Datei manuell zu löschen."
        UDIALOG(1, 175) = ""
        UDIALOG(1, 176) = "ACHTUNG ACHTUNG ACHTUNG ACHTUNG ACHTUNG ACHTUNG ACHTUNG ACHTUNG ACHTUNG"
        UDIALOG(1, 177) = "#######################################################################"

        ' Indexes jump to 200 and then to 210. The slots in between are not set by this routine.
        UDIALOG(1, 200) = "Wenn markiert wird beim Programmstart von BABSY32 nur der zuletzt bearbeitete Datenordner ausgewertet und angezeigt." + Utility_NL + "Dadurch wird bei einem grossen Datenbestand der Programmstart enorm beschleunigt."

        UDIALOG(1, 210) = "OperationsSystem (Environment)"
        UDIALOG(1, 211) = "OperationsSystem (Computer)"
        UDIALOG(1, 212) = "HardwareId (HID)"
        UDIALOG(1, 213) = "SecurityId (SID)"
        UDIALOG(1, 214) = "OperationsSystem (Registrierungseintrag)"

        ' The trailing spaces belong to the stored text.
        UDIALOG(1, 215) = "Änderungsdatum der Programmdatei        "


        ' The text ends with "nach " and a trailing space, so it only reads as a sentence once a
        ' language name is appended.
        UDIALOG(1, 249) = "Gewählte Ausdrucksprache ist nicht vorhanden, WORD-Vorlagen müssen noch übersetzt werden." + Utility_NL + "Von Deutsch nach "
        UDIALOG(1, 250) = "Polnisch"
        ' This row stores "Ja" before "Nein", at 251 and 252.
        UDIALOG(1, 251) = "Ja"
        UDIALOG(1, 252) = "Nein"
        UDIALOG(1, 253) = "Update über Internet"
        UDIALOG(1, 254) = "Update über Welvenor-Netzwerk"
        UDIALOG(1, 255) = "Kleines Setup"
        UDIALOG(1, 256) = "Vollständiges Setup"
        UDIALOG(1, 257) = "Darf Testwerkstoff verwenden"
        UDIALOG(1, 258) = "Darf Material-DB bearbeiten"
        ' Index 259 ends with a space and 260 does not. The space belongs to the stored text and
        ' adds one character to its length.
        UDIALOG(1, 259) = "Darf erstellen "
        UDIALOG(1, 260) = "Darf prüfen"


        ' Dialog Modul-Grundlagen und Historie
        UDIALOG(2, 0) = "Modul-Grundlagen und Historie"
        ' The text ends in ": ", so the missing file's name can follow it directly.
        UDIALOG(2, 1) = "Datei nicht gefunden: "
        UDIALOG(2, 2) = "Kennung des Moduls"
        UDIALOG(2, 3) = "Titel des Moduls"
        UDIALOG(2, 4) = "Betriebssystem"
        UDIALOG(2, 5) = "Modulgrundlagen"
        UDIALOG(2, 6) = "Historie"
        UDIALOG(2, 7) = "FREI"
        ' Most dialog rows here put "Funktion verlassen" at index 1, but row 2 puts it at index 8.
        ' Which index holds the exit text therefore depends on the row.
        UDIALOG(2, 8) = "Funktion verlassen"

        ' Werkstoffliste
        UDIALOG(3, 0) = "Werkstoffliste"
        UDIALOG(3, 1) = "Funktion verlassen"
        UDIALOG(3, 2) = "Werkstoffgruppen"
        UDIALOG(3, 3) = "Werkstoff suchen"
        UDIALOG(3, 4) = "Werkstoffe zur Gruppe"
        UDIALOG(3, 5) = "Suche nach oben"
        UDIALOG(3, 6) = "Suche nach unten"
        UDIALOG(3, 7) = "CLICK = Start des Suchvorgangs"
        UDIALOG(3, 8) = "Suchbegriff muss eingegeben werden."
        UDIALOG(3, 9) = "Gesuchter Werkstoff ist nicht vorhanden."

        ' Each entry is a label padded with spaces, followed by "|" and a two-digit number. Within
        ' this row the padding puts the bar at the same position, so a changed label needs its
        ' padding adjusted to keep that alignment. The numbers are not consecutive: 12 follows 05.
        UDIALOG(3, 10) = "Alle aktuellen Werkstoffe                                                            |01"
        UDIALOG(3, 11) = "Aktuelle Werkstoffe für Gehäuse, Flansche                                            |02"
        UDIALOG(3, 12) = "Aktuelle Werkstoffe für Schrauben                                                    |03"
        UDIALOG(3, 13) = "Aktuelle Werkstoffe für Spindeln                                                     |04"
        UDIALOG(3, 14) = "Aktuelle Werkstoffe für Federn                                                       |05"
        UDIALOG(3, 15) = "Revidierte Werkstoffe                                                                |12"

        UDIALOG(3, 30) = "Suchrichtung innerhalb der Liste mit den vorhandenen Werkstoffen zur Gruppe"
        UDIALOG(3, 31) = "Erzeugnisform des markierten Werkstoffs"
        UDIALOG(3, 32) = "Vorhandene Werkstoffgruppen"
        UDIALOG(3, 33) = "Vorhandene Werkstoffe zur markierten Werkstoffgruppe"
        UDIALOG(3, 34) = "Eingabe des gesuchten Werkstoffs, auch teilweise (Matchcode) , auf Gross- und Kleinschreibung achten."
        UDIALOG(3, 35) = "Übernahme des markierten Werkstoffs"
        UDIALOG(3, 36) = "Erzeugnisform : "
        UDIALOG(3, 37) = "Bestimmung Vergütungswandstärke"

        ' The symbol in parentheses after each product form (@, -, =, # and O) is part of the
        ' text, while "Draht" at index 50 has none. The # at index 48 is one of these symbols, not
        ' a marker for a value.
        UDIALOG(3, 45) = "Gussteil (@)"
        UDIALOG(3, 46) = "Blech (-)"
        UDIALOG(3, 47) = "Rohr (=)"
        UDIALOG(3, 48) = "Schmiedeteil (#)"
        UDIALOG(3, 49) = "Stabstahl (O)"
        UDIALOG(3, 50) = "Draht"

        ' Spezifikationsliste
        UDIALOG(4, 0) = "Spezifikationsliste"
        ' Rows 3 and 4 share one index layout: 0 title, 1 exit, 2 to 9 search texts, 10 on list
        ' entries and 30 on tooltips. Only the subject changes, from material to specification.
        UDIALOG(4, 1) = "Funktion verlassen"
        UDIALOG(4, 2) = "Spezifikationsgruppen"
        UDIALOG(4, 3) = "Spezifikation suchen"
        UDIALOG(4, 4) = "Spezifikationen zur Gruppe"
        UDIALOG(4, 5) = "Suche nach oben"
        UDIALOG(4, 6) = "Suche nach unten"
        UDIALOG(4, 7) = "CLICK = Start des Suchvorgangs"
        UDIALOG(4, 8) = "Suchbegriff muss eingegeben werden."
        UDIALOG(4, 9) = "Gesuchte Spezifikation ist nicht vorhanden."

        ' This uses the same layout as row 3 but is padded to a shorter width. The numbers after
        ' the bar are 01 and 05.
        UDIALOG(4, 10) = "Alle aktuellen Spezifikationen                                  |01"
        UDIALOG(4, 11) = "Alle revidierten Spezifikationen                                |05"


        UDIALOG(4, 30) = "Suchrichtung innerhalb der Liste mit den vorhandenen Spezifikationen zur Gruppe"
        UDIALOG(4, 31) = "FREI"
        UDIALOG(4, 32) = "Vorhandene Spezifikationsgruppen"
        UDIALOG(4, 33) = "Vorhandene Spezifikationen zur markierten Spezifikationsgruppe"
        UDIALOG(4, 34) = "Eingabe der gesuchten Spezifikation, auch teilweise (Matchcode) , auf Gross- und Kleinschreibung achten."
        UDIALOG(4, 35) = "Übernahme der markierten Spezifikation"

        ' Modulwarnungen
        UDIALOG(5, 0) = "Modul-Warnungen"
        UDIALOG(5, 1) = "Funktion verlassen"
        UDIALOG(5, 2) = "Es sind folgende Modulwarnungen aufgetreten :"

        ' Dialog Ausgabesprache
        UDIALOG(7, 0) = "Ausgabesprache: "
        UDIALOG(7, 1) = "Deutsch"
        ' In row 7, index 2 holds "Englisch", which matches the value of Sprache that selects the
        ' English texts at the end of this routine. Index 1 holds "Deutsch".
        UDIALOG(7, 2) = "Englisch"
        UDIALOG(7, 3) = "Russisch"
        UDIALOG(7, 4) = "Schwedisch"
        UDIALOG(7, 5) = "Bulgarisch"
        UDIALOG(7, 6) = "Französisch"
        UDIALOG(7, 7) = "Spanisch"
        UDIALOG(7, 8) = "Tschechisch"
        UDIALOG(7, 9) = "Niederländisch"
        UDIALOG(7, 10) = "Polnisch"
        ' Index 100 stands well apart from the names at 1 to 10, so adding names up to index 99
        ' does not overwrite it.
        UDIALOG(7, 100) = "Unbekannt"
        UDIALOG(7, 101) = "Zusätzliche Modulbezeichnungen (Benutzereingabe aus Modul)"

        ' Dialog PDF-Optionen
        UDIALOG(8, 0) = "PDF-Optionen"
        UDIALOG(8, 1) = "Funktion verlassen. PDF-Erstellung wird abgebrochen."
        UDIALOG(8, 2) = "Der Report wurde noch nicht als 'Geprüft' gekennzeichnet."
        UDIALOG(8, 3) = "Der Report ist als 'Geprüft' gekennzeichnet."
        UDIALOG(8, 4) = "PDF-Report erstellen"
        ' The * in "*.DOC" is part of a file pattern within the text, not a marker for a value.
        ' The same applies to row 10 index 5.
        UDIALOG(8, 5) = "Zur Zeit hat der WORD-Report folgende Einträge (aus *.DOC) ..."
        UDIALOG(8, 6) = "Der WORD-Report wurde erstellt von (aus Datendatei) ..."
        UDIALOG(8, 7) = "Der WORD-Report wurde geprüft von (aus Datendatei) ..."
        UDIALOG(8, 8) = "Erstellt"
        UDIALOG(8, 9) = "Geprüft"
        UDIALOG(8, 10) = "Datum"
        UDIALOG(8, 11) = "Angebot/Kommission"
        UDIALOG(8, 12) = "Doku-Nr."
        UDIALOG(8, 13) = "In PDF-Report übernehmen"
        UDIALOG(8, 14) = "Als Text"
        UDIALOG(8, 15) = "Als Schriftzug"
        UDIALOG(8, 16) = "Siehe Infotext weiter unten"
        UDIALOG(8, 17) = "CLICK Rechte Maustaste = Erstellungsdatum ändern"
        UDIALOG(8, 18) = "CLICK = Alle gewählten Einstellungen werden in den temporären WORT-Report übernommen und dann wird mit der PDF-Reporterstellung begonnen"
        UDIALOG(8, 19) = "Info"
        UDIALOG(8, 20) = "Der WORD-Report ist nicht als 'Geprüft' gekennzeichnet." + Utility_NL + "Soll der PDF-Report trotzdem angelegt werden."
        UDIALOG(8, 21) = "FREI"
        UDIALOG(8, 22) = "Datum Ändern"
        ' The date format TT.MM.JJ exists only in the wording. This routine checks no entered date
        ' against it.
        UDIALOG(8, 23) = "Geben Sie ein neues Erstellungsdatum ein." + Utility_NL + "Sie müssen dazu das Format TT.MM.JJ verwenden."
        ' Indexes 24 and 25, and 26 and 27, are each a short label followed by its input prompt.
        UDIALOG(8, 24) = "Report"
        UDIALOG(8, 25) = "Geben Sie eine neue Reportbezeichnung ein."
        UDIALOG(8, 26) = "Modul"
        UDIALOG(8, 27) = "Geben Sie eine neue Modulbezeichnung ein."
        ' Indexes 50 and 60 hold the same sentence in two independent slots, and 51 is the variant
        ' for empty data. All three quote the checkbox caption of index 13 exactly.
        UDIALOG(8, 50) = "Wenn Sie die Daten in den PDF-Report übernehmen wollen, müssen Sie die Checkbox 'In PDF-Report übernehmen' aktivieren."
        UDIALOG(8, 51) = "Wenn Sie die leeren (Blanko) Daten in den PDF-Report übernehmen wollen, müssen Sie die Checkbox 'In PDF-Report übernehmen' aktivieren."
        UDIALOG(8, 60) = "Wenn Sie die Daten in den PDF-Report übernehmen wollen, müssen Sie die Checkbox 'In PDF-Report übernehmen' aktivieren."
        UDIALOG(8, 98) = "Temporärer WORD-Report : "

        ' Indexes 98 to 108 carry the same texts as the same indexes in row 10. The two rows are
        ' filled separately, so a change in wording has to be made in both.
        UDIALOG(8, 99) = "Analyse Fertig!"
        UDIALOG(8, 100) = "Analysiere WORD-Report"
        UDIALOG(8, 101) = "Textfeld 'Erstellt' gefunden"
        ' For each text field, the odd index reports that it was found and the next even index
        ' that it was not. For "Geprüft", for example, that is 103 and 104, so the "not found"
        ' text is always the "found" index plus one.
        UDIALOG(8, 102) = "Textfeld 'Erstellt' nicht gefunden"
        UDIALOG(8, 103) = "Textfeld 'Geprüft' gefunden"
        UDIALOG(8, 104) = "Textfeld 'Geprüft' nicht gefunden"
        UDIALOG(8, 105) = "Textfeld 'Angebot/Kommission' gefunden"
        UDIALOG(8, 106) = "Textfeld 'Angebot/Kommission' nicht gefunden"
        UDIALOG(8, 107) = "Textfeld 'Doku-Nr.' gefunden"
        UDIALOG(8, 108) = "Textfeld 'Doku-Nr.' nicht gefunden"

        UDIALOG(8, 148) = "Keine Aktionen gewählt"
        UDIALOG(8, 149) = "Fertig !"
        UDIALOG(8, 150) = "Bearbeite WORD-Report"

        ' Eigenschaften 
        UDIALOG(9, 0) = "Eigenschaften"
        UDIALOG(9, 1) = "Funktion verlassen"
        UDIALOG(9, 2) = "Was"
        UDIALOG(9, 3) = "Wert"
        UDIALOG(9, 4) = "Microsoft WORD ist nicht vorhanden." + Utility_NL + "Deshalb können nur die Standard-Informationen angezeigt werden."

        ' Prüf-Optionen
        UDIALOG(10, 0) = "Prüf-Optionen (werden nur bei der Erstellung eines PDF-Report benutzt)"
        UDIALOG(10, 1) = "Funktion verlassen. Eventuell Gewählte Aktionen werden nicht ausgeführt."
        UDIALOG(10, 2) = "Sie sind der Ersteller des Reports und können ihn nicht gleichzeizig als geprüft kennzeichnen."
        UDIALOG(10, 3) = "Neue Prüfdaten (werden in die Datendatei eingetragen) ..."
        UDIALOG(10, 4) = "Prüfdaten übernehmen"
        UDIALOG(10, 5) = "Zur Zeit hat der WORD-Report folgende Einträge (aus *.DOC) ..."
        UDIALOG(10, 6) = "Der WORD-Report wurde erstellt von (aus Datendatei) ..."
        UDIALOG(10, 7) = "Der WORD-Report wurde geprüft von (aus Datendatei) ..."
        UDIALOG(10, 8) = "Erstellt"
        UDIALOG(10, 9) = "Geprüft"
        UDIALOG(10, 10) = "Datum"
        UDIALOG(10, 11) = "Angebot/Kommission"
        UDIALOG(10, 12) = "Doku-Nr."
        UDIALOG(10, 13) = "Systaxfehler beim Erstellerdatum"
        UDIALOG(10, 14) = "Syntaxfehler beim Prüfdatum"
        UDIALOG(10, 15) = "Fertig!"
        UDIALOG(10, 16) = "Fehler"
        UDIALOG(10, 17) = "Report wurde erfolgreich als geprüft gekennzeichnet"
        UDIALOG(10, 18) = "<Leer>"
        UDIALOG(10, 19) = "Datum der Datendatei und des WORD-Report abgeglichen"
        UDIALOG(10, 20) = "WORD-Report ist ein Sonderausdruck und bleibt es auch"
        UDIALOG(10, 21) = "CLICK = Prüfdaten in die Datendatei des gewählten WORD-Reports eintragen"
        ' Index 96 has two spaces before the colon and 97 has one. "Datendatei" is 10 characters
        ' plus 2 spaces and "WORD-Report" is 11 plus 1, so in both texts the colon is the 13th
        ' character and the two colons line up when the labels are printed one under the other in
        ' a fixed-width font.
        UDIALOG(10, 96) = "Datendatei  : "
        UDIALOG(10, 97) = "WORD-Report : "
        UDIALOG(10, 98) = "Temporärer WORD-Report : "
        ' Row 10 index 99 has a space before the exclamation mark, while row 8 index 99 has none,
        ' so the two literals differ by that one character.
        UDIALOG(10, 99) = "Analyse Fertig !"
        UDIALOG(10, 100) = "Analysiere WORD-Report"
        UDIALOG(10, 101) = "Textfeld 'Erstellt' gefunden"
        UDIALOG(10, 102) = "Textfeld 'Erstellt' nicht gefunden"
        UDIALOG(10, 103) = "Textfeld 'Geprüft' gefunden"
        UDIALOG(10, 104) = "Textfeld 'Geprüft' nicht gefunden"
        UDIALOG(10, 105) = "Textfeld 'Angebot/Kommission' gefunden"
        UDIALOG(10, 106) = "Textfeld 'Angebot/Kommission' nicht gefunden"
        UDIALOG(10, 107) = "Textfeld 'Doku-Nr.' gefunden"
        UDIALOG(10, 108) = "Textfeld 'Doku-Nr.' nicht gefunden"

        UDIALOG(10, 150) = "ACHTUNG"
        UDIALOG(10, 151) = "Textfeld 'Erstellt' und/oder 'Geprüft' wurde nicht gefunden."
        UDIALOG(10, 152) = "Beim Erstellen des PDF-Reports können diese Felder nicht belegt werden."

        ' Modulskizze Eingabewertemaske
        UDIALOG(11, 0) = "Skizze mit Eingabewerten"
        UDIALOG(11, 1) = "Funktion verlassen"
        UDIALOG(11, 2) = "Tellerfeder-Diagramm"
        UDIALOG(11, 3) = "Strömungskennwert-Diagramm"
        UDIALOG(11, 4) = "Konischer Gehäuseausschnitt"

        ' Update-Info
        UDIALOG(12, 0) = "Update-Info"
        UDIALOG(12, 1) = "Funktion verlassen"
        UDIALOG(12, 2) = "Folgende Module wurden ersetzt oder erstmalig eingesetzt:"

        ' BABSY32 News
        UDIALOG(13, 0) = "BABSY32 News"
        UDIALOG(13, 1) = "Funktion verlassen"
        UDIALOG(13, 2) = "News-Datei ist nicht vorhanden: "
        UDIALOG(13, 3) = "Datum"
        UDIALOG(13, 4) = "Betreff"
        UDIALOG(13, 5) = "Dateiname"
        UDIALOG(13, 6) = "Zusätzliche Informationen (falls vorhanden) durch Doppelklick"
        UDIALOG(13, 7) = "ungelesene News"
        UDIALOG(13, 8) = "gelesene News"
        UDIALOG(13, 9) = "Es ist folgender Fehler aufgetreten;"
        UDIALOG(13, 10) = "Doppelklicken Sie auf die News, um zusätzliche Informationen (falls vorhanden) zu erhalten."
        UDIALOG(13, 11) = "Gleichzeitig wird durch das Doppelklicken auf die News diese als gelesen markiert."
        UDIALOG(13, 12) = "Alle als gelesen markieren"
        ' Indexes 13 to 16 are set to empty strings, so after the call these slots hold ""
        ' whatever they held before.
        UDIALOG(13, 13) = ""
        UDIALOG(13, 14) = ""
        UDIALOG(13, 15) = ""
        UDIALOG(13, 16) = ""

        ' "Registrierung"-Dialog
        UDIALOG(14, 0) = "Registrierung"
        UDIALOG(14, 1) = "Funktion verlassen"
        ' The final & "" appends an empty string, so the text ends with the Utility_NL that comes
        ' before it.
        UDIALOG(14, 2) = "Zum Registrieren oder zum erneuten Registrieren schicken Sie Bitte" + Utility_NL + "unten aufgeführten Registrierungscode per E-Mail an die Welvenor GmbH." + Utility_NL & ""
        UDIALOG(14, 3) = "Registrierungscode"
        UDIALOG(14, 4) = "Versenden des Registriercodes per E-Mail"
        ' The step numbers are part of the texts themselves. Inserting a step means renumbering
        ' the following entries by hand.
        UDIALOG(14, 5) = "1.) Markieren sie den gesamten Code"
        UDIALOG(14, 6) = "2.) Klicken sie mit der rechten Maustaste auf den markierten Text"
        UDIALOG(14, 7) = "3.) Wählen Sie aus dem aufgeklappten Menü den Punkt 'Kopieren'"
        UDIALOG(14, 8) = "4.) Wechseln Sie zu Ihrem E-Mailprogramm (z.B.: Outlook)"
        UDIALOG(14, 9) = "5.) Öffnen sie eine neue E-Mail"
        ' Indexes 10, 11 and 12 form one sentence around the subject text. 10 ends with a space
        ' and 12 starts with one, so placing the three side by side gives correctly spaced words.
        UDIALOG(14, 10) = "6.) Unter Betreff tragen Sie bitte "
        UDIALOG(14, 11) = "BABSY32-Registrierung"
        UDIALOG(14, 12) = " ein"
        UDIALOG(14, 13) = "7.) Fügen Sie den soeben kopierten Registrierungscode als Text in die neue E-Mail ein."

        UDIALOG(14, 14) = "8.) Fügen Sie der E-Mail noch Ihre Anschrift, E-Mail-Addresse, Telefonnummer usw. hinzu."
        ' Index 15 ends with a space and is completed by the slot that follows it, in the same way
        ' as 10 to 12.
        UDIALOG(14, 15) = "9.) Senden Sie die E-Mail an "
        UDIALOG(14, 16) = " babsy.registrierung@mail.example"
        UDIALOG(14, 17) = ""
        UDIALOG(14, 18) = ""
        UDIALOG(14, 19) = ""
        UDIALOG(14, 20) = "Sie erhalten so schnell wie möglich Ihren Freischaltcode per E-Mail zugesandt."
        UDIALOG(14, 21) = "Ihre persönlichen Daten dienen nur dazu, um Sie bei Neuerungen informieren zu können."
        UDIALOG(14, 22) = "Diese Daten werden NICHT an Dritte weitergegeben."

        UDIALOG(14, 25) = "BABSY32 Registrierung:"
        UDIALOG(14, 30) = "Freischaltcode"
        UDIALOG(14, 31) = "Fügen Sie den Freischaltcode, den Sie per E-Mail erhalten haben, hier ein."
        ' The numbering starts again at "1.)" in 32 to 34. These steps form a second list,
        ' separate from the steps at 5 to 14.
        UDIALOG(14, 32) = "1.) Markieren sie den gesamten Code in der E-Mail und kopieren ihn in die Zwischenablage"
        UDIALOG(14, 33) = "2.) Klicken sie mit der rechten Maustaste auf das Eingabefeld für den Freischaltcode"
        UDIALOG(14, 34) = "3.) Wählen Sie aus dem aufgeklappten Menü den Punkt 'Einfügen'"
        UDIALOG(14, 35) = ""
        UDIALOG(14, 36) = "Beim Verlassen der Lizenz-Funktion wird Ihre Kopie von BABSY32 freigeschaltet."
        UDIALOG(14, 37) = "Beim nächsten Start ist BABSY32 dann funktionsbereit."
        UDIALOG(14, 50) = "Neuregistrierung nach Ablauf"
        UDIALOG(14, 51) = "Der Nutzungszeitraum Ihrer Kopie von BABSY32 ist abgelaufen." + Utility_NL + "Bitte schicken Sie den unten angezeigten Registrierungscode" + Utility_NL + "per E-Mail an die Welvenor GmbH."

        UDIALOG(14, 100) = "Der Nutzungszeitraum Ihrer Kopie von BABSY32 ist abgelaufen." + Utility_NL + "Starten Sie das Hauptmodul BABSY32 und führen dort die Neuregistrierung durch."
        UDIALOG(14, 101) = "Die Registrierung Ihrer Kopie von BABSY32 ist fehlerhaft." + Utility_NL + "Bitte fordern Sie eine neue Registrierung bei der Welvenor GmbH an." + Utility_NL + "Starten Sie dazu die Verwaltungsoberfläche BABSY32 und wählen dort die entsprechende Funktion."
        UDIALOG(14, 102) = "Ihre Kopie von BABSY32 hat nur noch die Standard Privilegien."
        ' X marks where the expiry value goes.
        UDIALOG(14, 103) = "Ihre erweiterten Privilegien laufen am X ab. Dann haben Sie nur noch die Standard Privilegien."


        ' Infodialog
        UDIALOG(15, 0) = "Info"
        UDIALOG(15, 1) = "Funktion verlassen"
        UDIALOG(15, 2) = "Entwicklung und Fertigung von hochwertigen" + Utility_NL + "Armaturen für konventionelle und nukleare Kraftwerke." + Utility_NL + "Sicherheitsventile für Kraftwerks- und Prozessindustrie."
        UDIALOG(15, 3) = "Alle Produkte unterliegen einer ständigen Entwicklung" + Utility_NL + "und Verbesserung. Welvenor behält sich das Recht vor," + Utility_NL + "Konstruktion und Material-Spezifikationen ohne" + Utility_NL + "Vorankündigung zu ändern."
        UDIALOG(15, 4) = "Welvenor GmbH"
        UDIALOG(15, 5) = "Konstruktion"

        ' From index 10 on, row 15 holds contact blocks starting at 10, 16, 22, 28, 34, 40 and 48.
        ' Each block has a topic line, a name, a phone line and an e-mail line, followed by empty
        ' slots.
        UDIALOG(15, 10) = "Wenn sie Fragen zur Auslegung und Berechnung haben"
        UDIALOG(15, 11) = "Dipl.-Ing. Anton Berger"
        UDIALOG(15, 12) = "Telefon: +49 (0) 0000 / 000 001"
        UDIALOG(15, 13) = "E-Mail: Anton.Berger@mail.example"
        UDIALOG(15, 14) = ""
        UDIALOG(15, 15) = ""
        UDIALOG(15, 16) = "Wenn sie Fragen zur Software und Hardware haben"
        UDIALOG(15, 17) = "Bernd Caspar"
        UDIALOG(15, 18) = "Telefon: +49 (0) 0000 / 000 002"
        UDIALOG(15, 19) = "E-Mail: Bernd.Caspar@mail.example"
        UDIALOG(15, 20) = ""
        UDIALOG(15, 21) = ""

        ' This topic line repeats the one at index 10 word for word. Each contact block keeps its
        ' own copy, in the same way as 28 and 48 and as 34 and 40.
        UDIALOG(15, 22) = "Wenn sie Fragen zur Auslegung und Berechnung haben"
        UDIALOG(15, 23) = "Dipl.-Ing. Carl Dietz"
        UDIALOG(15, 24) = "Telefon: +49 (0) 0000 / 000 003"
        UDIALOG(15, 25) = "E-Mail: Carl.Dietz@mail.example"
        UDIALOG(15, 26) = ""
        UDIALOG(15, 27) = ""

        UDIALOG(15, 28) = "Wenn sie Fragen zur Auslegung und Berechnung von Sicherheitsventilen haben"
        UDIALOG(15, 29) = "Dr.-Ing. Dora Eichler"
        UDIALOG(15, 30) = "Telefon: +49 (0) 0000 / 000 004"
        UDIALOG(15, 31) = "E-Mail: Dora.Eichler@mail.example"
        UDIALOG(15, 32) = ""
        UDIALOG(15, 33) = ""

        UDIALOG(15, 34) = "Wenn sie Fragen zur Auslegung und Berechnung von Regelventilen (BABSY4CV) haben"
        UDIALOG(15, 35) = "Dr. Emil Fuchsberg"
        UDIALOG(15, 36) = "Telefon: +49 (0) 0000 / 000 005"
        UDIALOG(15, 37) = "E-Mail: Emil.Fuchsberg@mail.example"
        UDIALOG(15, 38) = ""
        UDIALOG(15, 39) = ""

        UDIALOG(15, 40) = "Wenn sie Fragen zur Auslegung und Berechnung von Regelventilen (BABSY4CV) haben"
        UDIALOG(15, 41) = "Dr. Frida Gehrke"
        UDIALOG(15, 42) = "Telefon: +49 (0) 0000 / 000 006"
        UDIALOG(15, 43) = "E-Mail: Frida.Gehrke@mail.example"
        UDIALOG(15, 44) = ""
        UDIALOG(15, 47) = ""

        UDIALOG(15, 48) = "Wenn sie Fragen zur Auslegung und Berechnung von Sicherheitsventilen haben"
        UDIALOG(15, 49) = "Dip.-Ing. Gustav Hollmer"
        UDIALOG(15, 50) = "Telefon: +49 (0) 0000 / 000 007"
        UDIALOG(15, 51) = "E-Mail: Gustav.Hollmer@mail.example"
        UDIALOG(15, 52) = ""
        UDIALOG(15, 53) = ""

        ' Einheiten im Programm
        UDIALOG(16, 0) = "Einheiten im Modul"
        UDIALOG(16, 1) = "Gewählte Einheit übernehmen und Funktion verlassen"
        UDIALOG(16, 2) = "Einheit"
        UDIALOG(16, 3) = "Bemerkung"
        UDIALOG(16, 4) = "Wert"
        UDIALOG(16, 5) = "Durch einen Doppelklick auf die gewünschte Einheit wird diese in das Modul übernommen."

        ' Schaltfläche OK - Abbrechen
        UDIALOG(17, 1) = "OK"
        UDIALOG(17, 2) = "Abbrechen"

        ' Senden
        UDIALOG(18, 0) = "Senden"
        UDIALOG(18, 1) = "Funktion verlassen"
        UDIALOG(18, 2) = "Info"
        UDIALOG(18, 3) = "Bitte geben Sie den Empfänger an."
        ' The limit of four attachments exists only in this wording; nothing in this routine
        ' enforces it.
        UDIALOG(18, 4) = "Es sind maximal 4 Dateianhänge möglich."
        UDIALOG(18, 5) = "Senden An"
        UDIALOG(18, 6) = "Betreff"
        UDIALOG(18, 7) = "Text"
        UDIALOG(18, 8) = "Anhang"
        UDIALOG(18, 9) = "Senden"
        UDIALOG(18, 10) = "Fehler"
        UDIALOG(18, 11) = "Es ist folgender Fehler aufgetreten:"
        UDIALOG(18, 12) = "E-Mail mit Lotus Notes"
        UDIALOG(18, 13) = "Netzwerk Kurznachricht"
        UDIALOG(18, 14) = "Es wurde keine Kurznachricht gesendet."
        UDIALOG(18, 15) = "Die Kurznachricht wurde erfolgreich gesendet."
        UDIALOG(18, 16) = "Absender:"
        UDIALOG(18, 17) = "2273 = Empfängername konnte nicht ermittelt werden."
        UDIALOG(18, 18) = "Empfänger erreichbar"

        ' F.A.Q.
        UDIALOG(19, 0) = "FAQ , Häufig gestellte Fragen"
        UDIALOG(19, 1) = "Funktion verlassen"
        UDIALOG(19, 2) = "Dokument"
        UDIALOG(19, 3) = "Kenner"
        UDIALOG(19, 4) = "Betreff"
        UDIALOG(19, 5) = "Das Inhaltsverzeichnis ist nicht vorhanden."
        UDIALOG(19, 6) = "Doppelklicken Sie, um mehr Informationen zu erhalten."
        UDIALOG(19, 7) = "Dokument zum gewählten Thema nicht vorhanden."
        UDIALOG(19, 8) = "Es ist folgender Fehler aufgetreten:"
        UDIALOG(19, 9) = "Wissensdatenbank"
        UDIALOG(19, 10) = "Doppelklicken Sie auf die Zeile mit dem gewünschten Betreff, um mehr Information zu erhalten."
        UDIALOG(19, 11) = ""
        UDIALOG(19, 12) = "Ordner mit Dokumenten nicht vorhanden."

        ' Row 20 has no heading, so index 0 is already a message. The limits named in these texts
        ' (0.25 to 100, 1 to 8, 20 to 600 °C, 100 to 1000000) are wording only; nothing here
        ' checks a value against them.
        UDIALOG(20, 0) = "Quotient r/te liegt außerhalb der Tabelle (0.25<=r/te<=100)."
        UDIALOG(20, 1) = "Quotient Te2/te liegt außerhalb der Tabelle (1<=Te2/te<=8)."
        UDIALOG(20, 2) = "ERROR > Zyklustemperatur außerhalb Diagramm (20 bis 600°C)"
        UDIALOG(20, 3) = "ERROR > Anriß-Lastwechselzahl und Spannungsschwingbreite = 0 !"
        UDIALOG(20, 4) = "ERROR > Anriß-Lastwechselzahl außerhalb Diagramm (100 bis 1000000)"
        UDIALOG(20, 5) = "ERROR > Spannungsschwingbreite außerhalb Diagramm !!"

        ' Modulspezifisch - Sondermodul Sicherheitsventile BABSY4SV Modul 4220
        UDIALOG(21, 1) = "E:Werkstoff nicht in EN-Druckstufentabelle vorgesehen"
        UDIALOG(21, 2) = "E:Druckstufe nicht in EN-Druckstufentabelle vorgesehen"
        UDIALOG(21, 3) = "E:Temperatur nicht in EN-Druckstufentabelle vorgesehen"
        UDIALOG(21, 4) = "E:Keine entsprechende EN-Druckstufe vorhanden"
        ' As the surrounding words show, X stands where an amount in bar goes and # where a
        ' pressure rating goes.
        UDIALOG(21, 5) = "I:Druck liegt X bar über EN-Druckstufe #"
        ' In this row index 9 follows index 5. Indexes 6 to 8 are not assigned and keep their
        ' earlier contents, which is also the case in row 24.
        UDIALOG(21, 9) = "E:Fehler bei der Bestimmung der Druckstufe"
        UDIALOG(21, 10) = "E:Datenbank ist nicht vorhanden"

        ' Langname Modulbezeichnung in allen Sprachen
        UDIALOG(22, 0) = "Modulbezeichnung in allen Sprachen"
        UDIALOG(22, 1) = "Funktion verlassen"
        ' Row 22 lists the same ten languages as row 7 in the same order, shifted up by one.
        ' Deutsch is at 2 here and at 1 there, and Polnisch is at 11 here and at 10 there.
        UDIALOG(22, 2) = "Deutsch"
        UDIALOG(22, 3) = "Englisch/USA"
        UDIALOG(22, 4) = "Russisch"
        UDIALOG(22, 5) = "Schwedisch"
        UDIALOG(22, 6) = "Bulgarisch"
        UDIALOG(22, 7) = "Französich"
        UDIALOG(22, 8) = "Spanisch"
        UDIALOG(22, 9) = "Tschechisch"
        UDIALOG(22, 10) = "Niederländisch"
        UDIALOG(22, 11) = "Polnisch"

        ' Indexes 50 and 51 form one sentence, as do 52 and 53. Each line is its own slot, so the
        ' text only reads correctly in this order.
        UDIALOG(22, 50) = "Die hier gemachten Eingaben für die Modulbezeichnungen in den verschiedenen Ausgabesprachen"
        UDIALOG(22, 51) = "werden im WORD-Ausdruck des Moduls und im Inhaltsverzeichnis (siehe Optionen) benutzt."
        UDIALOG(22, 52) = "Ist die Modulbezeichnung für die gewählte Ausgabesprache nicht vorhanden, dann wird die Eingabe"
        UDIALOG(22, 53) = "aus der Berechnungsmaske benutzt (sofern vorhanden)."
        UDIALOG(22, 54) = ""
        UDIALOG(22, 55) = ""
        UDIALOG(22, 56) = ""
        UDIALOG(22, 57) = ""
        UDIALOG(22, 58) = ""
        UDIALOG(22, 59) = ""
        UDIALOG(22, 60) = ""

        ' Modulspezifisch - Sondermodul Sicherheitsventile BABSY4SV Modul 4223
        UDIALOG(23, 1) = "E:Werkstoffgruppe nicht in ANSI-Druckstufentabelle vorgesehen"
        UDIALOG(23, 2) = "E:Class nicht in ANSI-Druckstufentabelle vorgesehen"
        UDIALOG(23, 3) = "E:Temperatur nicht in ANSI-Tabelle vorgesehen"
        UDIALOG(23, 4) = "E:Keine entsprechende ANSI-Class vorhanden"
        ' The X and # here follow the same pattern as row 21 index 5, with an ANSI class in place
        ' of the EN pressure rating.
        UDIALOG(23, 5) = "I:Druck liegt X bar über ANSI-Class #"
        UDIALOG(23, 6) = ""
        UDIALOG(23, 7) = ""
        UDIALOG(23, 9) = ""
        UDIALOG(23, 9) = "E:Fehler bei der Bestimmung der Druckstufe"
        UDIALOG(23, 10) = "E:Datenbank ist nicht vorhanden"
        UDIALOG(23, 11) = "E:Fehler in der Subroutineanden"
        UDIALOG(23, 12) = "E:Class nicht gefunden"

        ' Modulspezifisch - Sondermodul Sicherheitsventile BABSY4SV Modul 4222
        UDIALOG(24, 1) = "E:Werkstoff nicht in DIN-Druckstufentabelle vorgesehen"
        UDIALOG(24, 2) = "E:Druckstufe nicht in DIN-Druckstufentabelle vorgesehen"
        UDIALOG(24, 3) = "E:Temperatur nicht in DIN-Druckstufentabelle vorgesehen"
        UDIALOG(24, 4) = "E:Keine entsprechende DIN-Druckstufe vorhanden"
        UDIALOG(24, 5) = "I:Druck liegt X bar über DIN-Druckstufe #"
        UDIALOG(24, 9) = "E:Fehler bei der Bestimmung der Druckstufe"
        UDIALOG(24, 10) = "E:Datenbank ist nicht vorhanden"

        UDIALOG(25, 1) = "Vergütungswandstärken"
        ' The unit in square brackets is part of the column label.
        UDIALOG(25, 2) = "VGWST [mm]"
        UDIALOG(25, 3) = "Ventilart"
        UDIALOG(25, 4) = "Funktion verlassen ohne Übernahme der Vergütungswandstärke"
        UDIALOG(25, 5) = "Doppelklicken Sie auf die VGWST die ins Modul übernommen werden soll"
        UDIALOG(25, 6) = "Sonstige Information"
        UDIALOG(25, 7) = "Informationen zur Ermittlung der Vergütungswandstärke nach EN 10222-1"

        ' Download des Setuparchivs
        UDIALOG(26, 1) = "BABSY32 Download"
        UDIALOG(26, 2) = "Datei"
        UDIALOG(26, 3) = "Download"
        UDIALOG(26, 4) = "Abbruch"
        UDIALOG(26, 5) = "Netzwerkpfad # ist nicht oder nicht mehr vorhanden"
        UDIALOG(26, 6) = "Datumsvergleich mit LastInstall=# und Archiv=*"
        ' In this text & stands inside the quotes where index 6 has "LastInstall". Here it is a
        ' marker like # and *, not an operator, so the text has three separate places for values.
        UDIALOG(26, 7) = "Datumsvergleich mit &=# und Archiv=*"
        ' Here & and + are mixed. On strings both concatenate, so the two breaks in a row produce
        ' an empty line.
        UDIALOG(26, 10) = "Es liegt KEINE neue Version des Setuparchives im Internet vor." + Utility_NL + "Wenn Sie das Setuparchiv trotzdem herunter laden wollen, folgen Sie den weiteren Anweisungen." + Utility_NL & Utility_NL + "Bitte laden Sie das Setuparchiv herunter, entpacken es und starten die enthaltene SETUP.EXE." + Utility_NL + "Folgen Sie den Anweisungen auf dem Bildschirm."
        ' Index 11 has the same instructions as the last two lines of index 10, but without the
        ' opening notice and the empty line.
        UDIALOG(26, 11) = "Es liegt eine neue Version des Setuparchives im Internet vor." + Utility_NL + "Bitte laden Sie das Setuparchiv herunter, entpacken es und starten die enthaltene SETUP.EXE." + Utility_NL + "Folgen Sie den Anweisungen auf dem Bildschirm."

        ' This check must stay after every German assignment, because the English routine
        ' overwrites slots that were filled above. Any slot the English routine does not set keeps
        ' its German text.
        If Sprache = 2 Then
            UTILITYDialogBelegen_ENG()
        End If
    End Sub

End Module
