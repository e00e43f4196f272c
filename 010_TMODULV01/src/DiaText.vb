Option Explicit On

''' <summary>
''' Texte des Textmoduls (MDIALOG), geschrieben aus den Platzhaltern des Formulars.
''' UTILITYVorbelegung ruft Dialogbelegen und Druckbelegen.
''' </summary>
Module DiaText

    ''' <summary>
    ''' Fills MDIALOG with the German texts first and overwrites them with the English set only when
    ''' Utility_Sprache is 2. Any index the English set does not write, such as MDIALOG(0, 19) and
    ''' MDIALOG(0, 20), keeps its German assignment. The fill must run before
    ''' START.FormBeschriftung, which reads these slots into captions and tooltips.
    ''' </summary>
    Public Sub Dialogbelegen()
        ' An error raised in either fill is skipped, so a failing assignment leaves that slot as
        ' it was instead of stopping the module start.
        On Error Resume Next

        DialogBelegenDEU()
        If Utility_Sprache = 2 Then DialogBelegenENG()

    End Sub

    ''' <summary>
    ''' Drucktexte (DRUCKDIALOG, #MODUL#, #MODUL1#) aus der Textetabelle des Moduls.
    ''' </summary>
    Public Sub Druckbelegen()
        On Error Resume Next

        ' The whole job is handed to UTILITYEXCELTexteLesen. Because of Resume Next, an error
        ' there leaves the print texts as they were and does not stop the caller.
        UTILITYEXCELTexteLesen()

    End Sub

    Public Sub DialogBelegenDEU()
        On Error Resume Next

        ' The titles are set before MDIALOG(1, 1), which is built from them further down. If they
        ' were assigned after it, the window caption would show the previous titles.
        Utility_ModulTitel = DiaTextGlobal.TMODULV01DeuTitel0
        Utility_ModulTitel1 = DiaTextGlobal.TMODULV01DeuTitel1

        MDIALOG(0, 1) = "Dokument in Bearbeitung"
        MDIALOG(0, 2) = "Berechnungsstatus"
        ' The version is joined in at fill time, so Utility_ModulVersionKomplett must already hold
        ' its value when Dialogbelegen runs. A later change does not reach this tooltip.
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
        MDIALOG(0, 19) = ""
        MDIALOG(0, 20) = ""

        ' Window caption in the form "Titel0 [Titel1]", used as Me.Text in FormBeschriftung.
        MDIALOG(1, 1) = Utility_ModulTitel & " [" & Utility_ModulTitel1 & "]"
        MDIALOG(1, 2) = "Bezeichnung"
        MDIALOG(1, 3) = "Zuordnungstext : z.B.: Teilbezeichnung usw..."
        MDIALOG(1, 5) = "Textmodul-Vorlagen"
        MDIALOG(1, 11) = "Titel 1"
        MDIALOG(1, 12) = "Titel 2"
        MDIALOG(1, 13) = "Eingaben für das Textmodul"
        MDIALOG(1, 14) = "Zeige Vorlagen"
        ' One tooltip text shared by all placeholder labels Label1_2 through Label1_32.
        MDIALOG(1, 28) = "Platzhalter in der Textmodul-Vorlage"

    End Sub

    Public Sub DialogBelegenENG()
        On Error Resume Next

        ' Same order rule as in the German set: the titles come first because MDIALOG(1, 1) below
        ' is built from them.
        Utility_ModulTitel = DiaTextGlobal.TMODULV01EngTitel0
        Utility_ModulTitel1 = DiaTextGlobal.TMODULV01EngTitel1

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

        ' Rebuilt from the English titles just assigned, so it replaces the German caption.
        MDIALOG(1, 1) = Utility_ModulTitel & " [" & Utility_ModulTitel1 & "]"
        MDIALOG(1, 2) = "Designation"
        MDIALOG(1, 3) = "Assignment text : e.g.: part designation etc..."
        MDIALOG(1, 5) = "Text module templates"
        MDIALOG(1, 11) = "Title 1"
        MDIALOG(1, 12) = "Title 2"
        MDIALOG(1, 13) = "Text module entries"
        MDIALOG(1, 14) = "Show templates"
        MDIALOG(1, 28) = "Placeholder in the text module template"

    End Sub

End Module
