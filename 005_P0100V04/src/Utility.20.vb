' Fills module-level text tables with the German or English strings that dialogs, warnings and
' actuator messages read by index, sends a mail with up to four attachments through the Notes COM
' session, and checks the registry for installed Office applications and their install folders.
' Choice-list entries all share one layout: display text, then 80 spaces, then a pipe and a
' four-digit code, so the code survives after the visible label. The fill routines write fixed row
' 0 or row 6 slots, and the German and English variants use matching indices, so a new text must
' go at the same index in both. Error positions are recorded in Utility_ErrPos before each risky
' step so that failure messages can name the stage that failed.
Option Strict Off
Option Explicit On

Imports System

Imports System.Runtime.InteropServices

Imports ADLabelEx

Imports Microsoft.Win32.RegistryKey
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.VisualBasic
Imports System.Drawing
Partial Module Utility


#Region "Const"

#End Region

#Region "Public Vars"

#End Region

#Region "UTILITY Dialogtexte"

    '****************************************************************
    'String ohne Überprüfung aus Sdialog auslesen
    '****************************************************************
    Sub UTILITYDialogSchraubentypen(ByVal Sprache As Integer)
        ' Holds the character position of the first pipe in each entry read from the workbook;
        ' zero means the entry has no pipe.
        Dim p As Integer
        Dim vor As String = ""
        Dim zahl As String = ""
        ' Declaring the array with upper bound 50 gives 51 slots, 0 to 50, so UDIALOG row 6 must
        ' accept at least that many columns.
        Dim Schrauben_Tmp(50) As String
        Dim y As Integer

        ' Clears every slot first, so an entry the reader does not fill stays empty instead of
        ' Nothing and cannot break InStr or Mid below.
        For y = 0 To UBound(Schrauben_Tmp)
            Schrauben_Tmp(y) = ""
        Next
        ' Sets the breadcrumb before the workbook read, so an error raised inside that call is
        ' reported with this position.
        Utility_ErrPos = "01:UTILITYDialogSchraubentypen"
        ' A zero result is handled as a failed read, so the whole screw list is replaced with
        ' placeholders instead of being partly filled.
        If UTILITYEXCELTexteGlobalLesen("SCHRAUBEN", Utility_DatenbankBabsy32Xls,
                                        Sprache, Schrauben_Tmp) = 0 Then '1=DEU

            For y = 0 To UBound(Schrauben_Tmp)
                ' Every one of the 51 slots gets the same placeholder with code 0000, so a
                ' selection still yields a parsable code.
                UDIALOG(6, y) = "<leer>" & Space(80) & "|0000"
            Next
        Else
            For y = 0 To UBound(Schrauben_Tmp)
                ' Only the first pipe counts; any later pipes stay inside the code part.
                p = InStr(Schrauben_Tmp(y), "|")
                If p > 0 Then
                    vor = Mid(Schrauben_Tmp(y), 1, p - 1) 'Nur textt
                    ' Mid from p keeps the pipe itself, so for an entry "M12|0012" vor is "M12"
                    ' and zahl is "|0012", and the slot becomes "M12", 80 spaces, "|0012". An
                    ' entry with no pipe, including an empty one, leaves UDIALOG(6, y) with
                    ' whatever it held before.
                    zahl = Mid(Schrauben_Tmp(y), p) 'Nur Nummer
                    UDIALOG(6, y) = vor & Space(80) & zahl
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Fills row 0 of the material, specification and gasket tables with German titles, group
    ''' choices, calculation-case choices and validation messages. With On Error Resume Next, an
    ''' assignment that fails, for example on an array too small for an index, is skipped and the
    ''' remaining ones still run.
    ''' </summary>
    Sub UTILITYDialogBelegenWAPR_SPEZBZ_DICBEZ()
        '   Werkstoffliste
        'Dialogmodul

        On Error Resume Next

        WDIALOG(0, 0) = "Werkstoff"
        WDIALOG(0, 1) = "Vergütungswandstärke"
        ' Group choices at indices 2 to 5 carry codes 0000 to 0003; the labels are space-padded to
        ' equal width before the shared 80-space gap.
        WDIALOG(0, 2) = "Alle Aktuellen           " & Space(80) & "|0000"
        WDIALOG(0, 3) = "Alle die zum Modul passen" & Space(80) & "|0001"
        WDIALOG(0, 4) = "Alle Revidierten         " & Space(80) & "|0002"
        WDIALOG(0, 5) = "Test Werkstoffe          " & Space(80) & "|0003"
        WDIALOG(0, 6) = "reserviert für weitere gruppen"
        WDIALOG(0, 7) = "reserviert für weitere gruppen"
        WDIALOG(0, 8) = "reserviert für weitere gruppen"
        WDIALOG(0, 9) = "reserviert für weitere gruppen"
        WDIALOG(0, 10) = "reserviert für weitere gruppen"
        WDIALOG(0, 11) = "reserviert für weitere gruppen"
        ' Index 12 is the empty-choice label, and the messages from 13 on are looked up by fixed
        ' position, so slots must not be renumbered.
        WDIALOG(0, 12) = "<LEER>"
        WDIALOG(0, 13) = "Vergütungswandstärke muss eingegeben werden."
        WDIALOG(0, 14) = "FREI"
        WDIALOG(0, 15) = "Werkstoffart fehlt."
        WDIALOG(0, 16) = "FREI"
        WDIALOG(0, 17) = "Werkstoff muss gewählt werden."
        WDIALOG(0, 18) = "Ausführliche Werkstoffliste anzeigen."
        WDIALOG(0, 19) = "Datenbank für gewählten Werkstoff nicht vorhanden."
        WDIALOG(0, 20) = "Kombination von Werkstoff und Spezifikation nicht möglich."

        SDIALOG(0, 0) = "Spezifikation"
        SDIALOG(0, 1) = "FREI"
        SDIALOG(0, 2) = "Alle Aktuellen           " & Space(80) & "|0000"
        SDIALOG(0, 3) = "Alle die zum Modul passen" & Space(80) & "|0001"
        SDIALOG(0, 4) = "Alle Revidierten         " & Space(80) & "|0002"
        SDIALOG(0, 5) = "reserviert für weitere gruppen"
        SDIALOG(0, 6) = "reserviert für weitere gruppen"
        SDIALOG(0, 7) = "reserviert für weitere gruppen"
        SDIALOG(0, 8) = "reserviert für weitere gruppen"
        SDIALOG(0, 9) = "reserviert für weitere gruppen"
        SDIALOG(0, 10) = "reserviert für weitere gruppen"
        SDIALOG(0, 11) = "reserviert für weitere gruppen"
        SDIALOG(0, 12) = "<LEER>"
        ' Indices 13 and 14 form one choice set with codes 0000 and 0001, and indices 24 and 25
        ' form another; the reserved slots between them keep each set at a fixed starting index.
        SDIALOG(0, 13) = "Auslegungsfall" & Space(80) & "|0000"
        SDIALOG(0, 14) = "Prüffall      " & Space(80) & "|0001"
        SDIALOG(0, 15) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 16) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 17) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 18) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 19) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 20) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 21) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 22) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 23) = "Spezifikation muss gewählt werden."
        SDIALOG(0, 24) = "Betriebsfall    " & Space(80) & "|0000"
        SDIALOG(0, 25) = "Abschaltversagen" & Space(80) & "|0001"
        SDIALOG(0, 26) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 27) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 28) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 29) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 30) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 31) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 32) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 33) = "reserviert für weitere berechnungsmethoden"

        DDIALOG(0, 0) = "Dichtung"
        DDIALOG(0, 1) = "Aussendurchmesser [da]"
        DDIALOG(0, 2) = "Innendurchmesser [di]"
        DDIALOG(0, 3) = "Aussendurchmesser muss eingegeben werden."
        DDIALOG(0, 4) = "Innendurchmesser muss eingegeben werden."
        ' Message for the rule that the inside diameter must be smaller than the outside diameter;
        ' the check itself is done elsewhere.
        DDIALOG(0, 5) = "Innendurchmesser darf nicht >= Aussendurchmesser sein."

    End Sub

    ''' <summary>
    ''' English counterpart of the German fill routine, writing the same indices of the same three
    ''' tables so callers pick a language by calling one routine or the other. The reserved slots
    ''' and the "FREI" entries keep the same German text as in the German routine.
    ''' </summary>
    Sub UTILITYDialogBelegenWAPR_SPEZBZ_DICBEZ_ENG()
        '   Werkstoffliste
        'Dialogmodul
        ' english 1

        On Error Resume Next
        WDIALOG(0, 0) = "Material"
        WDIALOG(0, 1) = "Temper Thickness"
        WDIALOG(0, 2) = "All actual Materials              " & Space(80) & "|0000"
        WDIALOG(0, 3) = "All Materials linked to the Module" & Space(80) & "|0001"
        WDIALOG(0, 4) = "All revised Materials             " & Space(80) & "|0002"
        WDIALOG(0, 5) = "Test Materials                    " & Space(80) & "|0003"
        WDIALOG(0, 6) = "reserviert für weitere gruppen"
        WDIALOG(0, 7) = "reserviert für weitere gruppen"
        WDIALOG(0, 8) = "reserviert für weitere gruppen"
        WDIALOG(0, 9) = "reserviert für weitere gruppen"
        WDIALOG(0, 10) = "reserviert für weitere gruppen"
        WDIALOG(0, 11) = "reserviert für weitere gruppen"
        WDIALOG(0, 12) = "<Empty>"
        WDIALOG(0, 13) = "Temper Thickness is required."
        WDIALOG(0, 14) = "FREI"
        WDIALOG(0, 15) = "Type of material is missing."
        WDIALOG(0, 16) = "FREI"
        WDIALOG(0, 17) = "Material is required."
        WDIALOG(0, 18) = "Show detailed material list."
        WDIALOG(0, 19) = "Database for selected material not found."
        WDIALOG(0, 20) = "Combination of materials and specifications not possible."



        ' Index 0 of each table is the dialog title, as in the German routine.
        SDIALOG(0, 0) = "Spezification"
        SDIALOG(0, 1) = "FREI"
        SDIALOG(0, 2) = "All actual Specifiction               " & Space(80) & "|0000"
        SDIALOG(0, 3) = "All Specification linked to the Module" & Space(80) & "|0001"
        SDIALOG(0, 4) = "All revised Specification             " & Space(80) & "|0002"
        SDIALOG(0, 5) = "reserviert für weitere gruppen"
        SDIALOG(0, 6) = "reserviert für weitere gruppen"
        SDIALOG(0, 7) = "reserviert für weitere gruppen"
        SDIALOG(0, 8) = "reserviert für weitere gruppen"
        SDIALOG(0, 9) = "reserviert für weitere gruppen"
        SDIALOG(0, 10) = "reserviert für weitere gruppen"
        SDIALOG(0, 11) = "reserviert für weitere gruppen"
        SDIALOG(0, 12) = "<Empty>"
        ' Code order matches the German routine, 0000 for the design case and 0001 for the test
        ' case, so a stored code means the same case in either language.
        SDIALOG(0, 13) = "Design Condition" & Space(80) & "|0000"
        SDIALOG(0, 14) = "Test Condition  " & Space(80) & "|0001"
        SDIALOG(0, 15) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 16) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 17) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 18) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 19) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 20) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 21) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 22) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 23) = "Spezification is required."
        ' Choices at 24 and 25 mirror the German pair with codes 0000 and 0001.
        SDIALOG(0, 24) = "Normal Condition " & Space(80) & "|0000"
        SDIALOG(0, 25) = "Mal Function     " & Space(80) & "|0001"
        SDIALOG(0, 26) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 27) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 28) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 29) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 30) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 31) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 32) = "reserviert für weitere berechnungsmethoden"
        SDIALOG(0, 33) = "reserviert für weitere berechnungsmethoden"

        DDIALOG(0, 0) = "Gasket"
        DDIALOG(0, 1) = "Outside diameter [da]"
        DDIALOG(0, 2) = "Inside diameter [di]"
        DDIALOG(0, 3) = "Outside diameter is required."
        DDIALOG(0, 4) = "Inside diameter is required."
        DDIALOG(0, 5) = "Inside diameter must not be >= outside diameter."

    End Sub

    ''' <summary>
    ''' Writes German construction-check warnings into row 0 of WARNDIALOG at scattered indices from
    ''' 6 to 30 and at 50. Indices it does not assign, such as 10, 12 and 21 to 25, keep whatever
    ''' they held before.
    ''' </summary>
    Sub UTILITYDialogWarnungen()
        '   Werkstoffliste
        'Dialogmodul

        On Error Resume Next
        WARNDIALOG(0, 6) = "Muttern passen nicht mehr auf den Teilkreis"
        WARNDIALOG(0, 7) = "Steckschlüssel (Nuß) DIN 3129 paßt nicht mehr auf die Mutter"
        WARNDIALOG(0, 8) = "Ringschlüssel DIN 838/3111 paßt nicht mehr auf die Mutter"
        WARNDIALOG(0, 9) = "Kein Steckschlüssel (Nuß) DIN 3129 mehr vorhanden"
        WARNDIALOG(0, 11) = "Kein Ringschlüssel DIN 838/3111 mehr vorhanden"
        WARNDIALOG(0, 13) = "Muttern berühren innenliegendes Bauteil"
        WARNDIALOG(0, 14) = "Steckschlüssel berührt innenliegendes Bauteil"
        WARNDIALOG(0, 15) = "Ringschlüssel berührt innenliegendes Bauteil"
        WARNDIALOG(0, 16) = "Zylinderköpfe passen nicht mehr auf den Teilkreis"
        WARNDIALOG(0, 17) = "Versenkte Zylinderköpfe passen nicht mehr auf den Teilkreis"
        WARNDIALOG(0, 18) = "Konstruktionskontrolle für versenkte Zylinderköpfe konnte nicht durchgeführt werden (Keine Daten)"
        WARNDIALOG(0, 19) = "Versenkte Zylinderköpfe mit Sicherungsnapf passen nicht mehr auf den Teilkreis"
        WARNDIALOG(0, 20) = "Konstruktionskontrolle für versenkte Zylinderköpfe mit Sicherungsnapf konnte nicht durchgeführt werden (Keine Daten)"
        WARNDIALOG(0, 26) = "Hülsen passen nicht mehr auf den Teilkreis"
        WARNDIALOG(0, 27) = "Steckschlüssel (Nuß) paßt nicht mehr auf die Mutter"
        WARNDIALOG(0, 28) = "Ringschlüssel paßt nicht mehr auf die Mutter"
        WARNDIALOG(0, 29) = "Kein Steckschlüssel (Nuß) mehr vorhanden"
        WARNDIALOG(0, 30) = "Kein Ringschlüssel mehr vorhanden"
        ' Index 50 holds a template with the marker characters #, * and ?, which this module does
        ' not replace.
        WARNDIALOG(0, 50) = "Schlüsselweite:# , Ringschlüssel-ø:* ,  Steckschlüssel-ø (Nuß):?"
    End Sub

    ''' <summary>
    ''' Assigns the same sparse WARNDIALOG indices as the German routine. The texts are identical
    ''' except index 50, which adds the DIN 3129 reference to the socket wrench part.
    ''' </summary>
    Sub UTILITYDialogWarnungen_ENG()
        '   Werkstoffliste
        'Dialogmodul

        On Error Resume Next
        WARNDIALOG(0, 6) = "Muttern passen nicht mehr auf den Teilkreis"
        WARNDIALOG(0, 7) = "Steckschlüssel (Nuß) DIN 3129 paßt nicht mehr auf die Mutter"
        WARNDIALOG(0, 8) = "Ringschlüssel DIN 838/3111 paßt nicht mehr auf die Mutter"
        WARNDIALOG(0, 9) = "Kein Steckschlüssel (Nuß) DIN 3129 mehr vorhanden"
        WARNDIALOG(0, 11) = "Kein Ringschlüssel DIN 838/3111 mehr vorhanden"
        WARNDIALOG(0, 13) = "Muttern berühren innenliegendes Bauteil"
        WARNDIALOG(0, 14) = "Steckschlüssel berührt innenliegendes Bauteil"
        WARNDIALOG(0, 15) = "Ringschlüssel berührt innenliegendes Bauteil"
        WARNDIALOG(0, 16) = "Zylinderköpfe passen nicht mehr auf den Teilkreis"
        WARNDIALOG(0, 17) = "Versenkte Zylinderköpfe passen nicht mehr auf den Teilkreis"
        WARNDIALOG(0, 18) = "Konstruktionskontrolle für versenkte Zylinderköpfe konnte nicht durchgeführt werden (Keine Daten)"
        WARNDIALOG(0, 19) = "Versenkte Zylinderköpfe mit Sicherungsnapf passen nicht mehr auf den Teilkreis"
        WARNDIALOG(0, 20) = "Konstruktionskontrolle für versenkte Zylinderköpfe mit Sicherungsnapf konnte nicht durchgeführt werden (Keine Daten)"
        WARNDIALOG(0, 26) = "Hülsen passen nicht mehr auf den Teilkreis"
        WARNDIALOG(0, 27) = "Steckschlüssel (Nuß) paßt nicht mehr auf die Mutter"
        WARNDIALOG(0, 28) = "Ringschlüssel paßt nicht mehr auf die Mutter"
        WARNDIALOG(0, 29) = "Kein Steckschlüssel (Nuß) mehr vorhanden"
        WARNDIALOG(0, 30) = "Kein Ringschlüssel mehr vorhanden"
        WARNDIALOG(0, 50) = "Schlüsselweite:# , Ringschlüssel-ø:* ,  Steckschlüssel-ø (Nuß) nach DIN 3129:?"
    End Sub

    ''' <summary>
    ''' Fills the paired German and English actuator message arrays in one call, at indices 1 to 10.
    ''' Index 0 is never written.
    ''' </summary>
    Sub UTILITYDialogAntriebe_DEU_ENG()
        '   Antriebsliste
        'Dialogmodul
        On Error Resume Next
        ' Each message begins with a severity word and " > ", giving Information for 1 and 3,
        ' Warning for 2 and 4, and Error for 5 and 6.
        Dantrieb(1) = "Information > Armatur mit Standardanschluss"
        Eantrieb(1) = "Information > Valve with Standard Connection"
        Dantrieb(2) = "Warnung > Armatur mit Sonderanschluss"
        Eantrieb(2) = "Warning > Valve with Special Connection"
        Dantrieb(3) = "Information > Antrieb überdimensioniert, eventuell mit Getriebe günstiger"
        Eantrieb(3) = "Information > Actuator oversized, perhaps better with Gear Box"
        Dantrieb(4) = "Warnung > Antrieb nicht selbsthemmend"
        Eantrieb(4) = "Warning > Actuator not self limited"
        Dantrieb(5) = "Error > Erforderliches Spindelmoment Schliessen zu hoch"
        Eantrieb(5) = "Error > Required Stem Torque Closing too high"
        Dantrieb(6) = "Error > Erforderliches Spindelmoment Öffnen zu hoch"
        Eantrieb(6) = "Error > Required Stem Torque Opening too high"
        ' Slots 7 and 8 are set to empty strings, which keeps them blank rather than leaving
        ' earlier content in place.
        Dantrieb(7) = ""
        Eantrieb(7) = ""
        Dantrieb(8) = ""
        Eantrieb(8) = ""
        ' The German note runs over slots 9 and 10, while the English text fits in slot 9 and slot
        ' 10 stays empty, so both languages print the same two lines.
        Dantrieb(9) = "Bei der Auswahl eines Antriebes muss zu den erforderlichen Kräften und Momenten eventuell"
        Eantrieb(9) = "When selecting an actuator it may be necessary to add a safety margin to the required forces and moments."
        Dantrieb(10) = "ein Sicherheitszuschlag berücksichtigt werden."
        Eantrieb(10) = ""

    End Sub

    ''' <summary>
    ''' Sends a Notes memo with an optional body text and up to four file attachments, then saves a
    ''' copy in the user's mail database. No return value is assigned, so callers always get 0, and
    ''' the outcome is reported only through message boxes.
    ''' </summary>
    Function UTILITYNotesMailSend(ByVal empfaenger As String, ByVal cc As String, ByVal bcc As String, _
        ByVal strBetreff As String, ByVal strText As String, _
        ByVal strFilename0 As String, _
        ByVal strFilename1 As String, ByVal strFilename2 As String, ByVal strFilename3 As String) As Integer
        Try
            Utility_ErrPos = "01:NotesMailSend"
            ' GetObject with an empty path and a class name creates a new session object; if the
            ' class cannot be created the call throws, and the Catch block handles that case.
            Dim noteSess As Object = GetObject("", "Notes.Notessession")
            ' Two empty arguments give a database object that is not yet opened; OPENMAIL below
            ' opens the current user's mail database into it.
            Dim notedb As Object = noteSess.GETDATABASE("", "")


            Utility_ErrPos = "02:NotesMailSend"
            'Mail-Speicherdatei öffnen
            notedb.OPENMAIL()

            ' If the mail database did not open, the user sees UDIALOG(0, 102) and nothing is
            ' created or sent.
            If notedb.ISOPEN = False Then
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = UDIALOG(0, 102)
                Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
            Else
                Utility_ErrPos = "03:NotesMailSend"
                Dim notedoc As Object = notedb.CREATEDOCUMENT
                notedoc.Form = "Memo"
                ' The memo is saved once before any items are added to it.
                notedoc.Save(True, False)

                ' The address items are created empty first and then set through the properties
                ' below.
                Dim empf As Object = notedoc.APPENDITEMVALUE("SendTo", "")
                Dim cc_ As Object = notedoc.APPENDITEMVALUE("CopyTo", "")
                Dim bcc_ As Object = notedoc.APPENDITEMVALUE("BlindCopyTo", "")

                notedoc.SendTo = empfaenger
                notedoc.CopyTo = cc
                notedoc.BlindCopyTo = bcc
                notedoc.Subject = strBetreff 'Betreff

                ' The body text is assigned and a new line is then appended to the Body rich text
                ' item.
                Dim richText As Object = notedoc.CREATERICHTEXTITEM("Body") ' Create a RichTextItem Item for the body
                notedoc.Body = strText
                richText.ADDNEWLINE(1)   ' Body text
                'Verzweigung,da sonst Error-Meldung"kein Dokument angegeben"
                Utility_ErrPos = "04:NotesMailSend"
                If strFilename0 <> "" Then
                    richText.EMBEDOBJECT(1454, "", strFilename0)
                End If
                ' Each extra attachment goes into its own rich text item, named Memo, Memo1 and
                ' Memo2, and each item is created only when its file name is not empty.
                Dim richText1 As Object
                If strFilename1 <> "" Then
                    richText1 = notedoc.CREATERICHTEXTITEM("Memo") ' Create a RichTextItem Item for the body
                    richText1.EMBEDOBJECT(1454, "", strFilename1)
                End If
                Dim richText2 As Object
                If strFilename2 <> "" Then
                    richText2 = notedoc.CREATERICHTEXTITEM("Memo1") ' Create a RichTextItem Item for the body
                    richText2.EMBEDOBJECT(1454, "", strFilename2)
                End If
                Dim richText3 As Object
                If strFilename3 <> "" Then
                    richText3 = notedoc.CREATERICHTEXTITEM("Memo2") ' Create a RichTextItem Item for the body
                    richText3.EMBEDOBJECT(1454, "", strFilename3)
                End If
                Utility_ErrPos = "05:NotesMailSend"
                ' Order is save, send, remove DeliveredDate, then save again, so the copy stored
                ' in the mail database does not carry that item.
                notedoc.Save(False, False)

                notedoc.SEND(False)
                notedoc.RemoveItem("DeliveredDate")
                notedoc.Save(True, False)

                Utility_ErrPos = "06:NotesMailSend"
                Utility_Titel = UDIALOG(0, 1)
                ' UDIALOG(0, 103) is shown only after SEND has returned without throwing.
                Utility_Meldung = UDIALOG(0, 103)
                Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)

                Utility_ErrPos = "07:NotesMailSend"
                ' The session is closed and the references are released only on this success path;
                ' the not-open branch and the Catch block leave them as they are.
                noteSess.Close()
                Utility_ErrPos = "08:NotesMailSend"
                notedb = Nothing
                notedoc = Nothing
                noteSess = Nothing
            End If

        Catch ex As Exception
            ' 429 is the runtime's "cannot create object" error, raised when the Notes session
            ' class is not available; it gets its own message, UDIALOG(0, 104).
            If Err.Number = 429 Then
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = UDIALOG(0, 104)
                Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
            Else
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = UDIALOG(0, 9) & Utility_NL
                ' For any other error, the message combines the generic text at UDIALOG(0, 9), the
                ' error number and its runtime description, then the exception message. The title
                ' includes the last breadcrumb, showing which stage failed.
                Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
                Utility_Meldung = Utility_Meldung & ex.Message
                Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
            End If
        End Try
    End Function


    ' The function below checks whether a certain MS Office application has been installed
    ' on the user's computer. This info is being derived from the Windows system registry.
    ' Simply invoke the function, passing the enumerated value (e.g. MSOfficeComponent.Word)
    ' as an argument; the function will return TRUE or FALSE accordingly.
    '
    '   If UTILITYOfficeAppInstalled(MSOfficeComponent.Word) Then
    '       ...shall do something...
    '   End If
    '
    Public Function UTILITYOfficeAppInstalled(ByVal nComponent As MSOfficeComponent) As Boolean
        ' Choose is 1-based, so nComponent + 1 maps the values 0 to 4 to Access, Excel, Outlook,
        ' PowerPoint and Word in that order, which relies on the enum using those values. For any
        ' value outside 0 to 4, Choose returns Nothing and OpenSubKey then throws instead of
        ' returning False.
        Dim strSubkey As String = Choose(nComponent + 1, "Access.Application", "Excel.Application", "Outlook.Application", _
                                                             "PowerPoint.Application", "Word.Application")

        Dim objRegkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot

        ' A ProgID key under HKEY_CLASSES_ROOT is taken as proof of installation. Using disposes
        ' the opened key, and a missing key gives Nothing and so False.
        Using objSubkey As RegistryKey = objRegkey.OpenSubKey(strSubkey)
            Return (Not (objSubkey Is Nothing))
        End Using
    End Function

    ' Returns the InstallRoot registry key value (Office/Common folder) for the specified Office version.
    '
    '   Dim strInstallRoot As String = UTILITYOfficeInstallPath(MSOfficeVersion.Office11)  ' e.g. C:\Program Files\Microsoft Office\OFFICE11
    '
    Public Function UTILITYOfficeInstallPath(ByVal nVersion As MSOfficeVersion) As String
        ' The enum value becomes the major version in the key path, so a value of 11 gives
        ' SOFTWARE\Microsoft\Office\11.0\Common\InstallRoot under HKEY_LOCAL_MACHINE.
        Dim strInstallRootKey = "SOFTWARE\Microsoft\Office\" & CInt(nVersion) & ".0\Common\InstallRoot"

        Dim strInstallPath As String = ""
        Dim objRegkey As RegistryKey = Registry.LocalMachine.OpenSubKey(strInstallRootKey)

        ' A missing key leaves the result as the empty string, the same result as a key with
        ' neither value.
        If (Not (objRegkey Is Nothing)) Then
            strInstallPath = CStr(objRegkey.GetValue("Path", ""))

            If (strInstallPath.Length = 0) Then
                ' Falls back to the OfficeBin value only when Path is absent or empty.
                strInstallPath = CStr(objRegkey.GetValue("OfficeBin", "")) ' requires 'Path' value under common!
            End If
            objRegkey.Close()
        End If

        Return strInstallPath
    End Function

#End Region
End Module
