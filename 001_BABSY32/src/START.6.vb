' Two routines on the START form. The first checks whether a PDF printer is installed by scanning
' the installed printers and reading its output-directory value from the registry, first for the
' current user and then for the local machine. It logs each step to FREEPDF_LB1 and to a per-user
' INI file. It returns the output directory with a trailing backslash only when the printer, a
' value and the directory all exist, and it then writes printer preferences. The second handles a
' context-menu click: it copies the selected report row's stored document to the local temp
' directory, opens PruefOptionen on that copy, then deletes the copy and reloads the data. Both
' routines set Utility_ErrPos before each stage so an error handler can report the last stage
' reached.
Partial Public Class START
    Inherits System.Windows.Forms.Form

    '###############################################################################################
    '# FreePDF überprüfen (Ausgabeverzeichnis, Dateien, Schlüssel in RegistryKey)
    '# Rückgabe = Ausgabepfad
    '###############################################################################################
    Private Function xFREEPDFVorhanden() As String
        Dim i As Integer
        Dim xName As String = ""
        Dim xCurrentUserValue As String = ""
        Dim xLocalMachineValue As String = ""
        Dim xAusgabePfad As String = ""
        ' xif1 to xif5 are found flags that use -1 (VB True) for found and 0 for not found. xif2
        ' is the printer, xif1 and xif5 are the two registry values, xif4 is a usable path and
        ' xif3 is an existing directory.
        Dim xif1 As Integer
        Dim xif2 As Integer
        Dim xif3 As Integer
        Dim xif4 As Integer
        Dim xif5 As Integer
        Dim xINIDatei As String = ""

        ' The code in Utility_ErrPos advances with each stage (01 to 07, then 99), so an error can
        ' be traced to its block.
        Utility_ErrPos = "01:FREEPDFVorhanden"

        ' An empty return value means the PDF output is not usable, and every failed check leaves
        ' it empty.
        xFREEPDFVorhanden = ""

        'Supportdaten löschen
        FREEPDF_CB1.Items.Clear()
        FREEPDF_LB1.Items.Clear()

        'Supportdaten schreiben
        If Utility_NWUserName = "-/-" Then
            ' A network user name of "-/-" means there is none, so the local user name picks the
            ' INI file. For example, user ABC gives Utility_ProgPfadDaten & "ABC.INI".
            xINIDatei = Utility_ProgPfadDaten & Utility_UserName & ".INI"
        Else
            xINIDatei = Utility_ProgPfadDaten & Utility_NWUserName & ".INI"
        End If
        ' Keys 01 to 05 are blanked so that results from an earlier run cannot remain. Only 01, 02
        ' and 03 are rewritten below, so 04 and 05 stay empty.
        Call UTILITYSchreibeINIT(xINIDatei, "FREEPDF", "01", "")
        Call UTILITYSchreibeINIT(xINIDatei, "FREEPDF", "02", "")
        Call UTILITYSchreibeINIT(xINIDatei, "FREEPDF", "03", "")
        Call UTILITYSchreibeINIT(xINIDatei, "FREEPDF", "04", "")
        Call UTILITYSchreibeINIT(xINIDatei, "FREEPDF", "05", "")


        '*******************************************************
        'Suche nach FREEPDF Printer (Druckereinträge)?
        '*******************************************************
        Utility_ErrPos = "02:FREEPDFVorhanden"
        xif2 = 0
        ' Every installed printer is added to FREEPDF_CB1 in enumeration order. The combo box was
        ' just cleared, so index i in the loop is also the item's index in the combo box.
        For i = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
            xName = System.Drawing.Printing.PrinterSettings.InstalledPrinters(i)

            FREEPDF_CB1.Items.Add(xName)

            '    'Gefunden FREEPDF
            If UCase(Trim(xName)) = "FREEPDF" Then
                ' The match ignores case and surrounding blanks, and the matching entry becomes
                ' the combo box's selection.
                xif2 = -1
                FREEPDF_CB1.SelectedIndex = i
            End If
        Next

        ' Key 01 always receives one of the two timestamped outcomes, and the same text goes to
        ' the list box.
        If xif2 = -1 Then
            FREEPDF_LB1.Items.Add("Druckereintrag FreePDF ist vorhanden (" & Now() & ")")
            Call UTILITYSchreibeINIT(xINIDatei, "FREEPDF", "01", Now() & ":Druckereintrag FreePDF ist vorhanden")
        Else
            FREEPDF_LB1.Items.Add("Druckereintrag FreePDF ist NICHT vorhanden (" & Now() & ")")
            Call UTILITYSchreibeINIT(xINIDatei, "FREEPDF", "01", Now() & ":Druckereintrag FreePDF ist NICHT vorhanden")
        End If
        FREEPDF_LB1.Items.Add("")

        '*******************************************************
        'Suche nach Schlüssel = CurrentUser (Registry)?
        '*******************************************************
        Utility_ErrPos = "03:FREEPDFVorhanden"
        xCurrentUserValue = ""
        xif1 = 0
        ' The key is opened read-only, and OpenSubKey returns Nothing when the key is absent,
        ' hence the Nothing check below.
        Dim xCurrentUserKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\SHBOX\\FREEPDF", False)
        FREEPDF_LB1.Items.Add("Lese Schlüssel  = CURRENTUSER\\SOFTWARE\\SHBOX\\FREEPDF")
        If Not xCurrentUserKey Is Nothing Then
            FREEPDF_LB1.Items.Add("Lese Wert       = FreePDFOutputdir")
            ' The default "" makes a missing value read as an empty string instead of Nothing.
            xCurrentUserValue = xCurrentUserKey.GetValue("FreePDFOutputdir", "")

            '    'Gefunden Schlüssel CurrentUser -> FreePDFOutputdir
            If Trim(xCurrentUserValue) <> "" Then
                xif1 = -1
                FREEPDF_LB1.Items.Add("Gefundener Wert = " & xCurrentUserValue)
            Else
                FREEPDF_LB1.Items.Add("Gefundener Wert = <nicht vorhanden>")
                FREEPDF_LB1.Items.Add("                  Legen Sie mit MS-WORD manuell ein PDF-Dokument an.")
                FREEPDF_LB1.Items.Add("                  Dann wird der Eintrag 'FreePDFOutputdir' automatisch ergänzt.")
            End If
        Else
            FREEPDF_LB1.Items.Add("                  -> Schlüssel nicht vorhanden")
        End If

        '*******************************************************
        'Suche nach Schlüssel = LocaleMachine (Registry)?
        '*******************************************************
        Utility_ErrPos = "04:FREEPDFVorhanden"
        xLocalMachineValue = ""
        xif5 = 0
        ' This is the same probe as for the current user, but under the local machine hive. It has
        ' no hint text when the value is empty.
        Dim xLocalMachineKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\SHBOX\\FREEPDF", False)
        FREEPDF_LB1.Items.Add("Lese Schlüssel  = LOCALMACHINE\\SOFTWARE\\SHBOX\\FREEPDF")
        If Not xLocalMachineKey Is Nothing Then
            FREEPDF_LB1.Items.Add("Lese Wert       = FreePDFOutputdir")
            xLocalMachineValue = xLocalMachineKey.GetValue("FreePDFOutputdir", "")

            '    'Gefunden Schlüssel LocalMachine -> FreePDFOutputdir
            If Trim(xLocalMachineValue) <> "" Then
                xif5 = -1
                FREEPDF_LB1.Items.Add("Gefundener Wert = " & xLocalMachineValue)
            Else
                FREEPDF_LB1.Items.Add("Gefundener Wert = <nicht vorhanden>")
            End If
        Else
            FREEPDF_LB1.Items.Add("                  -> Schlüssel nicht vorhanden")
        End If

        '*******************************************************
        'Für Test muss 1 Schlüssel vorhanden sein
        '*******************************************************
        Utility_ErrPos = "05:FREEPDFVorhanden"
        xif4 = 0
        xAusgabePfad = ""
        ' The current-user value takes precedence. For example, if the current-user value is blank
        ' and the local-machine value is "D:\PDF", the output path becomes "D:\PDF".
        If Trim(xCurrentUserValue) <> "" Then
            xAusgabePfad = Trim(xCurrentUserValue)
            xif4 = -1
        Else
            If Trim(xLocalMachineValue) <> "" Then
                xAusgabePfad = Trim(xLocalMachineValue)
                xif4 = -1
            End If
        End If

        '*******************************************************
        'Suche nach Ausgabepfad?
        '*******************************************************
        Utility_ErrPos = "06:FREEPDFVorhanden"
        xif3 = 0
        ' The directory is tested only when both the printer and a path were found. Otherwise xif3
        ' stays 0 and key 02 is not written.
        If xif2 = -1 And xif4 = -1 Then
            ' The path is upper-cased, so the returned value is upper case. Windows paths are
            ' case-insensitive, so Directory.Exists gives the same answer.
            xAusgabePfad = xAusgabePfad.ToUpper
            If System.IO.Directory.Exists(xAusgabePfad) Then
                xif3 = -1
            End If
            If xif3 = -1 Then
                FREEPDF_LB1.Items.Add("")
                FREEPDF_LB1.Items.Add("- Ausgabeverzeichnis " & xAusgabePfad & " für PDF-Dokumente ist vorhanden")
                Call UTILITYSchreibeINIT(xINIDatei, "FREEPDF", "02", "Ausgabeverzeichnis " & xAusgabePfad & " für PDF-Dokumente ist vorhanden")
            Else
                FREEPDF_LB1.Items.Add("")
                FREEPDF_LB1.Items.Add("- Ausgabeverzeichnis " & xAusgabePfad & " für PDF-Dokumente ist NICHT vorhanden")
                Call UTILITYSchreibeINIT(xINIDatei, "FREEPDF", "02", "Ausgabeverzeichnis " & xAusgabePfad & " für PDF-Dokumente ist NICHT vorhanden")
            End If
        End If

        '*******************************************************
        'FREEPDF installiert? Ausgabeverzeichnis ist Vorhanden
        '*******************************************************
        Utility_ErrPos = "07:FREEPDFVorhanden"
        ' All three checks must pass: printer present, path known, directory exists.
        If xif2 = -1 And xif4 = -1 And xif3 = -1 Then

            '***** Backslash anhängen
            If Strings.Right(xAusgabePfad, 1) <> "\" Then
                ' The trailing separator lets callers append a file name directly. For example,
                ' "C:\PDF" becomes "C:\PDF\", while "C:\PDF\" stays unchanged.
                xAusgabePfad = xAusgabePfad & "\"
            End If

            xFREEPDFVorhanden = xAusgabePfad

            Call UTILITYSchreibeINIT(xINIDatei, "FREEPDF", "03", "FREEPDF ist Installiert (Schlüssel FreePDF=2 in BABSY32.INI eintragen)")
            ' FreePDF=2 is written into the shared BABSY32.INI, in a section named after the
            ' network user name.
            Call UTILITYSchreibeINIT(Utility_ProgPfadDaten & "BABSY32.INI", Utility_NWUserName, "FreePDF", "2")

            '***************************************************************
            'Optionen in FREEPDF setzen für Babsy32
            '***************************************************************
            Dim xKey As Microsoft.Win32.RegistryKey = Nothing
            ' The key is reopened writable. Any failure, such as missing rights or a missing key,
            ' is swallowed by the empty Catch, so the function still returns the path.
            Try
                xKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\SHBOX\\FREEPDF", True)
                'Genaue Vorgehensweise: 
                '1. Der "Alle Downloads ohne Nachfrage öffnen" muss auf "Nie öffnen" gestellt werden. Somit wird verhindert, dass mehrmals das PDF angezeigt wird. 
                '2. Der Button "Alle Dateien sofort wieder löschen" muss auf "Dateien nie löschen" gestellt werden. BABSY löscht selber!
                xKey.SetValue("Openpdf", "false")           '(Alle Downloads ohne Nachfrage öffnen = Nie öffnen)
                xKey.Close()
                xKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\SHBOX\\FREEPDF", True)
                ' The key was closed after the first SetValue and is reopened writable for the
                ' second value.
                xKey.SetValue("NotKillPDF", "true")         '(Alle Dateien sofort wieder löschen Nie löschen)
                xKey.Close()
            Catch
            Finally
                ' Finally closes the key again in case an exception occurred before one of the
                ' explicit Close calls.
                If Not xKey Is Nothing Then xKey.Close()
            End Try

        End If


        '*******************************************************
        'Close
        '*******************************************************
        Utility_ErrPos = "99:FREEPDFVorhanden"
        Try
            ' This releases the two read-only keys opened during the registry probes. Errors on
            ' close are ignored.
            If Not xCurrentUserKey Is Nothing Then xCurrentUserKey.Close()
            If Not xLocalMachineKey Is Nothing Then xLocalMachineKey.Close()
        Catch
        End Try

    End Function


    ''' <summary>
    ''' This handler shows the INFO dialog, then works on the first selected row of LVReport. It
    ''' needs the document stored for that row to exist, and it opens the checking dialog on a
    ''' temporary copy of it.
    ''' </summary>
    Private Sub ContextMenu1_Geprueft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim xFile As String = ""
        Dim i As Integer
        Dim ix As Integer
        Dim xKennung As String = ""
        Dim xqFileName As String = ""
        Dim x1 As Integer
        Dim xWORDDatei As String = ""

        Utility_ErrPos = "00:ContextMenu1_Geprüft_Click"

        ' The INFO dialog is modal, so the rest of the handler runs only after it closes. It is
        ' disposed immediately afterwards.
        Dim aInfo As New INFO
        aInfo.ShowDialog()
        aInfo.Dispose()

        'Damit auf der Tabelle kein Sortierpfeil angezeigt wird.
        LVReport.Refresh()

        '**************************************************************************
        'In Listbox auf einen Eintrag klicken -> Eigene Prüfoberfläche anzeigen
        'Krefeld, Samstag, 28. März 2015
        '**************************************************************************
        Utility_ErrPos = "02:ContextMenu1_Geprüft_Click"
        ' Only the first selected row is used. ix stays -1 when nothing is selected, and the
        ' handler then leaves before any file work or reload.
        ix = -1
        For i = 0 To LVReport.Items.Count - 1
            If LVReport.Items.Item(i).Selected = True Then
                ix = i
                Exit For
            End If
        Next

        If ix = -1 Then Exit Sub

        Utility_ErrPos = "03:ContextMenu1_Geprüft_Click"
        ' Subitem 8 holds the identifier and subitem 9 the full path of the stored document. These
        ' indexes must match the list view's column layout.
        xKennung = LVReport.Items.Item(ix).SubItems(8).Text
        xqFileName = LVReport.Items.Item(ix).SubItems(9).Text      'DokumentenSpeicher

        '***********************************************************************
        'Das Worddokument darf hier nicht vorhanden sein !!! (vorher löschen!)
        '***********************************************************************
        Utility_ErrPos = "04:ContextMenu1_Geprüft_Click"
        ' If the stored document is missing, the message MDIALOG(1, 70) is shown with that path,
        ' and no copy is made.
        If UTILITYFindeDatei(xqFileName, "") = False Then
            Utility_Titel = MDIALOG(1, 0)
            Utility_Meldung = MDIALOG(1, 70) & Utility_NL
            Utility_Meldung = Utility_Meldung & xqFileName
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Else

            '************************************************************************************
            'Datei Kopieren (Dateiname für Benutzer anpassen)
            'Krefeld, 20.09.2010
            '************************************************************************************
            Utility_ErrPos = "05:ContextMenu1_Geprüft_Click"
            Try
                ' Only the part after the last backslash is kept. For example, "\\srv\docs\A1.doc"
                ' becomes Utility_Lokal_Babsy32TempDir & "A1.doc". With no backslash, x1 is -1 and
                ' the whole name is used.
                x1 = xqFileName.LastIndexOf("\")
                xWORDDatei = Utility_Lokal_Babsy32TempDir & Trim(xqFileName.Substring(x1 + 1))
                ' The copy overwrites an existing file of the same name. Setting the attributes to
                ' Normal clears flags such as read-only on the copy.
                System.IO.File.Copy(xqFileName, xWORDDatei, True)
                System.IO.File.SetAttributes(xWORDDatei, IO.FileAttributes.Normal)
            Catch
            End Try
            ' Copy errors are swallowed above, so this existence check is what detects a failed
            ' copy. It shows the same message with the temp path.
            If UTILITYFindeDatei(xWORDDatei, "") = False Then
                Utility_Titel = MDIALOG(1, 0)
                Utility_Meldung = MDIALOG(1, 70) & Utility_NL
                Utility_Meldung += xWORDDatei
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            Else

                '***********************************************************************
                'Die ausgewählte Kennung weiter im Prozess anzeigen
                '***********************************************************************
                Utility_ErrPos = "06:ContextMenu1_Geprüft_Click"

                ' The status label stays visible while the PruefOptionen dialog is open and is
                ' hidden in the cleanup block.
                LabelAllgemeineInfos.Text = MDIALOG(1, 87)
                LabelAllgemeineInfos.Visible = True
                LabelAllgemeineInfos.Refresh()

                Dim aPruefOptionen As New PruefOptionen
                ' The dialog receives the identifier, the temp copy it works on, the original path
                ' and the extended-options text from this form.
                aPruefOptionen.LabelDatendatei.Text = LVReport.Items.Item(ix).SubItems(8).Text
                aPruefOptionen.LabelWORDDatei.Text = xWORDDatei
                aPruefOptionen.LabelOriginalWORDDatei.Text = xqFileName
                aPruefOptionen.LabelErweitert.Text = Trim(LabelErweitert.Text)
                Utility_Result = aPruefOptionen.ShowDialog()
                aPruefOptionen.Dispose()
            End If
        End If

        '**************************************************************************
        'TEMP Datei LÖSCHEN
        '**************************************************************************
        Try
            ' The cleanup runs after both error messages and after the dialog closes, but not
            ' after the early exit when no row is selected.
            LabelAllgemeineInfos.Visible = False
            Me.Refresh()
            Me.TopMost = False
            ' The temp copy is deleted inside the same Try as the reload that follows, and any
            ' error here is swallowed.
            Kill(xWORDDatei)

            'ReportSTART einlesen (für Dokument)
            Call VorhandeneDaten("AKTUALISIEREN_06:ContextMenu1_Geprüft_Click", 0)

            ' The cursor is set back to the default once the reload has completed.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch
        End Try
    End Sub

End Class
