Option Explicit On

''' <summary>
''' Texte des Report-Moduls (MDIALOG), geschrieben aus den Platzhaltern des Formulars und den
''' Meldungen der Reporterstellung. UTILITYVorbelegung ruft Dialogbelegen und Druckbelegen.
''' </summary>
Module DiaText

    Public Sub Dialogbelegen()
        ' With On Error Resume Next, a failing statement is skipped and the remaining texts are
        ' still assigned.
        On Error Resume Next

        ' The German texts are always written first, and the English set overwrites them when
        ' Utility_Sprache is 2. Indexes the English set does not assign, (0, 19) and (0, 20), keep
        ' their German values, which are empty strings.
        DialogBelegenDEU()
        If Utility_Sprache = 2 Then DialogBelegenENG()

    End Sub

    ''' <summary>
    ''' Drucktexte (DRUCKDIALOG, #MODUL#, #MODUL1#) aus der Textetabelle des Moduls.
    ''' </summary>
    Public Sub Druckbelegen()
        On Error Resume Next

        ' The print texts come from the module's text table rather than being set in code.
        UTILITYEXCELTexteLesen()

    End Sub

    Public Sub DialogBelegenDEU()
        On Error Resume Next

        ' The titles must be set first, because MDIALOG(1, 1) is built from them further down.
        Utility_ModulTitel = DiaTextGlobal.REPORTV01DeuTitel0
        Utility_ModulTitel1 = DiaTextGlobal.REPORTV01DeuTitel1

        ' Row 0 holds the status and tool-strip texts, and row 1 holds the form texts.
        MDIALOG(0, 1) = "Dokument in Bearbeitung"
        MDIALOG(0, 2) = "Berechnungsstatus"
        ' The version is appended when the text is filled, so Utility_ModulVersionKomplett must
        ' already be set before Dialogbelegen runs.
        MDIALOG(0, 3) = "Eindeutige Modulkennung , Version:" & Utility_ModulVersionKomplett
        MDIALOG(0, 4) = "T=Modul wurde verändert"

        MDIALOG(0, 10) = "Modul beenden"
        MDIALOG(0, 11) = "Datendokument laden"
        MDIALOG(0, 12) = "Datendokument speichern"
        MDIALOG(0, 13) = "WORD-Report aus den gelisteten Dokumenten anlegen"
        MDIALOG(0, 14) = "Modulgrundlagen und Modulhistorie"
        MDIALOG(0, 15) = "Globale Einstellungen, gültig für alle Module"
        MDIALOG(0, 16) = "WORD-Dokument ausdrucken"
        MDIALOG(0, 17) = "Modul Berechnen"
        MDIALOG(0, 18) = "WORD-Dokument anzeigen"
        MDIALOG(0, 19) = ""
        MDIALOG(0, 20) = ""

        MDIALOG(1, 1) = Utility_ModulTitel & " [" & Utility_ModulTitel1 & "]"
        MDIALOG(1, 2) = "Bezeichnung"
        MDIALOG(1, 3) = "Zuordnungstext : z.B.: Teilbezeichnung usw..."
        MDIALOG(1, 4) = "DatenDatei"
        MDIALOG(1, 5) = "Berechnet"
        MDIALOG(1, 6) = "Modul-Bezeichnung"
        MDIALOG(1, 7) = "Modul-Funktion"
        MDIALOG(1, 8) = "Modul-Kennung"
        MDIALOG(1, 9) = "Infos zur Reporterstellung"
        MDIALOG(1, 10) = "Datei nicht gefunden : "
        MDIALOG(1, 11) = "Kopiert : "
        MDIALOG(1, 12) = "Nicht kopiert : "
        MDIALOG(1, 14) = "Dokumente für den Report kopieren"
        MDIALOG(1, 17) = "Vorlage für das Inhaltsverzeichnis nicht gefunden :"
        MDIALOG(1, 20) = "Temporäre Dateien"
        MDIALOG(1, 21) = "Die Kopien der Dokumente werden gelöscht"
        MDIALOG(1, 24) = "Ende der Reporterstellung"
        MDIALOG(1, 25) = "Reporterstellung"
        MDIALOG(1, 26) = "Deckblatt"
        MDIALOG(1, 27) = "Ausgabesprache des Deckblatts"
        MDIALOG(1, 28) = "Kein Inhaltsverzeichnis in der Drucksprache, es wird das deutsche verwendet"

    End Sub

    Public Sub DialogBelegenENG()
        On Error Resume Next

        ' Every English entry uses the same index as its German counterpart, so callers read
        ' MDIALOG the same way for both languages.
        Utility_ModulTitel = DiaTextGlobal.REPORTV01EngTitel0
        Utility_ModulTitel1 = DiaTextGlobal.REPORTV01EngTitel1

        MDIALOG(0, 1) = "Document"
        MDIALOG(0, 2) = "Status of calculation"
        MDIALOG(0, 3) = "Unique module designation , Version:" & Utility_ModulVersionKomplett
        MDIALOG(0, 4) = "T=Module was changed."

        MDIALOG(0, 10) = "End module"
        MDIALOG(0, 11) = "Load data document"
        MDIALOG(0, 12) = "Save data document"
        MDIALOG(0, 13) = "Create the WORD report from the listed documents"
        MDIALOG(0, 14) = "Basics and history of this module"
        MDIALOG(0, 15) = "Global settings, valid for all modules"
        MDIALOG(0, 16) = "Print Microsoft WORD-Document"
        MDIALOG(0, 17) = "Start calculation"
        MDIALOG(0, 18) = "Show Microsoft WORD-Document"

        ' As in the German set, this title depends on the two title variables assigned just above.
        MDIALOG(1, 1) = Utility_ModulTitel & " [" & Utility_ModulTitel1 & "]"
        MDIALOG(1, 2) = "Designation"
        MDIALOG(1, 3) = "Assignment text : e.g.: part designation etc..."
        MDIALOG(1, 4) = "Data file"
        MDIALOG(1, 5) = "Calculated"
        MDIALOG(1, 6) = "Module designation"
        MDIALOG(1, 7) = "Module function"
        MDIALOG(1, 8) = "Module identifier"
        MDIALOG(1, 9) = "Report information"
        MDIALOG(1, 10) = "File not found : "
        MDIALOG(1, 11) = "Copied : "
        MDIALOG(1, 12) = "Not copied : "
        MDIALOG(1, 14) = "Copy the documents for the report"
        MDIALOG(1, 17) = "Template for the table of contents not found :"
        MDIALOG(1, 20) = "Temporary files"
        MDIALOG(1, 21) = "The copies of the documents are deleted"
        MDIALOG(1, 24) = "End of report creation"
        MDIALOG(1, 25) = "Report creation"
        MDIALOG(1, 26) = "Cover sheet"
        MDIALOG(1, 27) = "Output language of the cover sheet"
        MDIALOG(1, 28) = "No table of contents in the print language, the German one is used"

    End Sub

End Module
