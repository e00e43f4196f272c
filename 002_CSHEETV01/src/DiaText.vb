Option Explicit On

''' <summary>
''' Texte des Deckblatt-Moduls (MDIALOG), geschrieben aus den Platzhaltern und Tooltips des
''' Formulars. UTILITYVorbelegung ruft Dialogbelegen und Druckbelegen.
''' </summary>
Module DiaText

    ''' <summary>
    ''' The result does not depend on what MDIALOG held before. The German pass writes every slot
    ''' that either language sets, so the English pass only has to overwrite them.
    ''' </summary>
    Public Sub Dialogbelegen()
        ' Any error raised during the fill is swallowed and execution continues with the next
        ' statement, so the caller never sees a failure here.
        On Error Resume Next

        ' Deutsch zuerst, Englisch darüber nur bei Utility_Sprache = 2.
        DialogBelegenDEU()
        ' The English pass does not set MDIALOG(0, 19) or MDIALOG(0, 20), so they keep the empty
        ' strings from the German pass. Every value of Utility_Sprache other than 2 leaves all
        ' texts German.
        If Utility_Sprache = 2 Then DialogBelegenENG()

    End Sub

    ''' <summary>
    ''' Drucktexte (DRUCKDIALOG, #MODUL#, #MODUL1#) aus der Textetabelle des Moduls.
    ''' </summary>
    Public Sub Druckbelegen()
        On Error Resume Next

        ' The print texts come entirely from UTILITYEXCELTexteLesen. With Resume Next above, an
        ' error in that read does not reach the caller.
        UTILITYEXCELTexteLesen()

    End Sub

    ''' <summary>
    ''' This pass must run before DialogBelegenENG, which overwrites only part of what this sub
    ''' sets.
    ''' </summary>
    Public Sub DialogBelegenDEU()
        On Error Resume Next

        ' The titles are assigned first because MDIALOG(1, 1) below is built from them.
        Utility_ModulTitel = DiaTextGlobal.CSHEETV01DeuTitel0
        Utility_ModulTitel1 = DiaTextGlobal.CSHEETV01DeuTitel1

        'Statusleiste, Werkzeugleiste
        MDIALOG(0, 1) = "Dokument in Bearbeitung"
        MDIALOG(0, 2) = "Berechnungsstatus"
        ' The version string is copied in at fill time. If Utility_ModulVersionKomplett changes
        ' later, this text stays stale until Dialogbelegen runs again.
        MDIALOG(0, 3) = "Eindeutige Modulkennung , Version:" & Utility_ModulVersionKomplett
        MDIALOG(0, 4) = "T=Modul wurde verändert"

        ' Row 0 slots 5 to 9 and row 1 slots 4, 6, 16, 17, 30 and 31 are never assigned here, so
        ' they keep whatever value they already had.
        MDIALOG(0, 10) = "Modul beenden"
        MDIALOG(0, 11) = "Datendokument laden"
        MDIALOG(0, 12) = "Datendokument speichern"
        MDIALOG(0, 13) = "WORD-Dokument zum aktuellen Datendokument anlegen"
        MDIALOG(0, 14) = "Modulgrundlagen und Modulhistorie"
        MDIALOG(0, 15) = "Globale Einstellungen, gültig für alle Module"
        MDIALOG(0, 16) = "WORD-Dokument ausdrucken"
        MDIALOG(0, 17) = "Modul Berechnen"
        MDIALOG(0, 18) = "WORD-Dokument anzeigen"
        ' These two slots are cleared explicitly, since the English pass leaves them untouched.
        MDIALOG(0, 19) = ""
        MDIALOG(0, 20) = ""

        'Formular
        MDIALOG(1, 1) = Utility_ModulTitel & " [" & Utility_ModulTitel1 & "]"
        MDIALOG(1, 2) = "Bezeichnung"
        MDIALOG(1, 3) = "Zuordnungstext : z.B.: Teilbezeichnung usw..."
        MDIALOG(1, 5) = "Deckblattvorlagen"
        MDIALOG(1, 7) = "Angebot/Kommission"
        MDIALOG(1, 8) = "Doku-Nummer"
        MDIALOG(1, 9) = "Revisionen"
        MDIALOG(1, 10) = "Fusszeilen im Deckblatt"
        MDIALOG(1, 11) = "Erstellt"
        MDIALOG(1, 12) = "Geprüft"
        MDIALOG(1, 13) = "Eingaben für das Deckblatt (Angaben werden für die Suchfunktion in BABSY32 verwendet)"
        MDIALOG(1, 14) = "Zeige Vorlagen"
        MDIALOG(1, 15) = "Titel"
        MDIALOG(1, 18) = "Anlage/Projekt"
        MDIALOG(1, 19) = "Kunde"
        MDIALOG(1, 20) = "Bestellnummer"
        MDIALOG(1, 21) = "Auslegungsdaten"
        MDIALOG(1, 22) = "Anlagenkennzeichen"
        MDIALOG(1, 23) = "Spezifikation"
        MDIALOG(1, 24) = "Kommission"
        MDIALOG(1, 25) = "Welvenor-Typ"
        MDIALOG(1, 26) = "Index"
        MDIALOG(1, 27) = "Kommentare"
        MDIALOG(1, 28) = "Platzhalter im Deckblatt: #T1#..#T6# Text, #W1#..#W6# Wert"
        MDIALOG(1, 29) = "Index und Kommentar je Revision"
        MDIALOG(1, 32) = "Kommission im Deckblatt (#kommission#)"
        MDIALOG(1, 33) = "Angebot/Kommission in der Fusszeile (#angebot#)"
        MDIALOG(1, 34) = "Neue Zeile mit STRG-RETURN"
        MDIALOG(1, 35) = "Doku-Nummer im DocMan prüfen"

    End Sub

    ''' <summary>
    ''' This pass overwrites only the slots listed below. It relies on DialogBelegenDEU having
    ''' filled the rest first.
    ''' </summary>
    Public Sub DialogBelegenENG()
        On Error Resume Next

        ' The English titles must be set before MDIALOG(1, 1) is rebuilt from them further down.
        Utility_ModulTitel = DiaTextGlobal.CSHEETV01EngTitel0
        Utility_ModulTitel1 = DiaTextGlobal.CSHEETV01EngTitel1

        MDIALOG(0, 1) = "Document"
        MDIALOG(0, 2) = "Status of calculation"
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

        ' The caption is rebuilt here because MDIALOG(1, 1) still holds the German titles from the
        ' first pass.
        MDIALOG(1, 1) = Utility_ModulTitel & " [" & Utility_ModulTitel1 & "]"
        MDIALOG(1, 2) = "Designation"
        MDIALOG(1, 3) = "Assignment text : e.g.: part designation etc..."
        MDIALOG(1, 5) = "Cover sheet templates"
        MDIALOG(1, 7) = "Offer/Commission"
        MDIALOG(1, 8) = "Document number"
        MDIALOG(1, 9) = "Revisions"
        MDIALOG(1, 10) = "Footer of the cover sheet"
        MDIALOG(1, 11) = "Created"
        MDIALOG(1, 12) = "Checked"
        MDIALOG(1, 13) = "Cover sheet entries (used by the search function of BABSY32)"
        MDIALOG(1, 14) = "Show templates"
        MDIALOG(1, 15) = "Title"
        MDIALOG(1, 18) = "Plant/Project"
        MDIALOG(1, 19) = "Customer"
        MDIALOG(1, 20) = "Order number"
        MDIALOG(1, 21) = "Design data"
        MDIALOG(1, 22) = "Plant identification"
        MDIALOG(1, 23) = "Specification"
        MDIALOG(1, 24) = "Commission"
        MDIALOG(1, 25) = "Welvenor type"
        MDIALOG(1, 26) = "Index"
        MDIALOG(1, 27) = "Comments"
        MDIALOG(1, 28) = "Placeholders in the cover sheet: #T1#..#T6# text, #W1#..#W6# value"
        MDIALOG(1, 29) = "Index and comment per revision"
        MDIALOG(1, 32) = "Commission on the cover sheet (#kommission#)"
        MDIALOG(1, 33) = "Offer/commission in the footer (#angebot#)"
        MDIALOG(1, 34) = "New line with CTRL-RETURN"
        MDIALOG(1, 35) = "Check the document number in DocMan"

    End Sub

End Module
