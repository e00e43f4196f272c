' Builds a report document in two phases on this form, with LB1 and the temp folder as the state
' shared between them. WORDDokumentVorbereiten saves the data and logs the settings to RTB1. It
' then copies each component file named in sub-item 9 of LVReport into the local temp folder,
' lists every successful copy in LB1, and copies a contents template once per contents page; it
' returns -1 on success. WORDDokumentAnlegen relies on that preparation: it takes the first LB1
' entry through WORDVorlage as the base file, copies it beside the data file, passes it to
' Word_Dokument_Erstellen, and stamps both files with one time. Every path through it ends by
' deleting the temp copies. START_KeyDown maps a few shortcut keys to dialogs and to
' Schaltknoepfe.
Imports System.Threading

Partial Public Class START
    Inherits System.Windows.Forms.Form

    '
    ' Word
    '
    Private Function WORDDokumentVorbereiten() As Integer
        '
        Dim POS As Integer
        ' ADS holds each log line before it is written to RTB1.
        Dim ADS As String
        '
        Utility_ErrPos = "01:WORDDokumentVorbereiten"
        '
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        '
        WORDDokumentVorbereiten = 0
        '
        RTB1.ReadOnly = False
        ' The result is -1 once the contents template has been found and copied and 0 on every early exit.
        ' The log view stays editable during the build and is set read-only at the end of
        ' WORDDokumentAnlegen.
        RTB1.Clear()
        ' LB1 must start empty on each run: it collects the temp paths of copied components,
        ' WORDVorlage reads its first entry, and WORDDokumentAnlegen deletes every file it lists.
        LB1.Items.Clear()
        '
        RTB1.Focus()
        '
        Utility_ErrPos = "02:WORDDokumentVorbereiten"
        ' Berechnet = 2 is the value WORDDokumentAnlegen requires before it builds. It is set
        ' here, before the save and before the data-file check, and set again after that check.
        bau.Berechnet = 2
        UTILITYDatenSpeichern(Me, StatusBarPanelSpeicherstatus, StatusBarPanelDateinamen, "REPORT")
        '
        Refresh()

        '
        If Utility_AktuelleDatendatei = "" Then
            ' Without a current data file, a stop message is shown and the function returns 0, so
            ' nothing is copied.
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 34)
            Utility_Result = MessageBox.Show(Me, Utility_Meldung, _
                             Utility_Titel, _
                             MessageBoxButtons.OK, MessageBoxIcon.Stop)
            GoTo WORDDokumentVorbereiten_Ende
        End If

        bau.Berechnet = 2
        bau.BerechnetOK = ""
        StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 19)
        '
        Utility_ErrPos = "03:WORDDokumentVorbereiten"
        '
        Dim SN As String
        If Utility_WelvenorNetz = True Then
            ' The header written to RTB1 records the network flag, the creator, the network
            ' creator and the creator date as "key=value" lines.
            SN = "SN=True"
        Else
            SN = "SN=False"
        End If
        Dim USER As String = "User=" & bau.form1_Ersteller
        Dim NWUSER As String = "NWUser=" & bau.form1_NWErsteller
        Dim DATUM As String = "Datum=" & bau.form1_ErstellerDatum
        '
        RTB1.SelectionColor = System.Drawing.Color.Blue
        ' Each write to RTB1 first sets SelectionColor and SelectionFont and then assigns
        ' SelectedText, which inserts at the caret with that formatting. Assigning the text first
        ' would give it the previous formatting.
        RTB1.SelectionFont = New System.Drawing.Font("Arial", 10, FontStyle.Underline)
        RTB1.SelectedText = MDIALOG(1, 25) & vbCr
        RTB1.SelectionColor = System.Drawing.Color.Black
        RTB1.SelectionFont = New System.Drawing.Font("Arial", 8)
        RTB1.SelectedText = SN & vbCr
        RTB1.SelectedText = USER & vbCr
        RTB1.SelectedText = NWUSER & vbCr
        RTB1.SelectedText = DATUM & vbCr
        '
        RTB1.Refresh()
        '
        Utility_ErrPos = "04:WORDDokumentVorbereiten"
        '
        RTB1.SelectionColor = System.Drawing.Color.Blue
        RTB1.SelectionFont = New System.Drawing.Font("Arial", 10, FontStyle.Underline)
        RTB1.SelectedText = MDIALOG(1, 14) & vbCr
        '
        Dim DATEI As String
        Dim DATEIFROM As String
        Dim DATEITO As String
        Dim X As Integer
        ' A row is copied only when its file exists. A missing file, a failed copy or any other
        ' error, such as a row with too few sub-items, is logged in red with the NO bitmap, and
        ' the loop goes on. Only successful copies enter LB1, so LB1 keeps the list view's row
        ' order minus the failures.
        For X = 0 To LVReport.Items.Count - 1
            Try
                DATEIFROM = LVReport.Items(X).SubItems(9).Text
                POS = DATEIFROM.LastIndexOfAny("\/".ToCharArray)
                ' With no "\" or "/", LastIndexOfAny gives -1 and Substring(0) keeps the whole text.
                ' For "C:\P\A.DOC", POS is 4 and the target is the temp folder plus "A.DOC". The
                ' folder path must end with a separator because it is joined by plain
                ' concatenation. Sources with the same file name land on the same target, and the
                ' later one overwrites the earlier.
                DATEITO = Utility_Lokal_Babsy32TempDir & Trim(DATEIFROM.Substring(POS + 1))

                If UTILITYFindeDatei(DATEIFROM, "") = True Then
                    Try
                        System.IO.File.Copy(DATEIFROM, DATEITO, True)
                        ' Resetting the attributes to Normal keeps a read-only source from leaving
                        ' a read-only copy, which a later overwrite with File.Copy would fail on.
                        System.IO.File.SetAttributes(DATEITO, System.IO.FileAttributes.Normal)
                        ADS = MDIALOG(1, 11) & DATEITO
                        UTILITYBitmapEinfuegen(RTB1, Utility_ProgPfadSystemBilder & "OK.BMP")
                        RTB1.SelectionColor = System.Drawing.Color.Black
                        RTB1.SelectionFont = New System.Drawing.Font("Courier New", 8)
                        RTB1.SelectedText = ADS & vbCr
                        RTB1.Refresh()
                        LB1.Items.Add(DATEITO)
                    Catch ex As Exception
                        ADS = MDIALOG(1, 12) & DATEIFROM & " -> " & DATEITO
                        UTILITYBitmapEinfuegen(RTB1, Utility_ProgPfadSystemBilder & "NO.BMP")
                        RTB1.SelectionColor = System.Drawing.Color.Red
                        RTB1.SelectionFont = New System.Drawing.Font("Courier New", 8)
                        RTB1.SelectedText = ADS & vbCr
                        RTB1.Refresh()
                    End Try
                Else
                    ADS = MDIALOG(1, 10) & DATEIFROM
                    UTILITYBitmapEinfuegen(RTB1, Utility_ProgPfadSystemBilder & "NO.BMP")
                    RTB1.SelectionColor = System.Drawing.Color.Red
                    RTB1.SelectionFont = New System.Drawing.Font("Courier New", 8)
                    RTB1.SelectedText = ADS & vbCr
                    RTB1.Refresh()
                End If
            Catch ex As Exception
                ADS = MDIALOG(1, 12) & DATEIFROM & " -> " & DATEITO
                UTILITYBitmapEinfuegen(RTB1, Utility_ProgPfadSystemBilder & "NO.BMP")
                RTB1.SelectionColor = System.Drawing.Color.Red
                RTB1.SelectionFont = New System.Drawing.Font("Courier New", 8)
                RTB1.SelectedText = ADS & vbCr
                RTB1.Refresh()
            End Try
        Next X
        '
        RTB1.ScrollToCaret()
        '
        Utility_ErrPos = "05:WORDDokumentVorbereiten"
        '
        DATEI = Utility_ProgPfadSystemVorlagen & "VorlageInhalt_s?.doc"
        ' The "?" placeholder is filled with the print language as two digits, so language 3 gives
        ' "VorlageInhalt_s03.doc".
        UTILITYStringReplace("?", Format(Utility_DruckSprache, "00"), DATEI)
        '
        If UTILITYFindeDatei(DATEI, "") = False Then
            ' When the template for the print language is missing, the 01 template is tried
            ' instead and a red note is logged. Whether that fallback exists is checked below.
            DATEI = Utility_ProgPfadSystemVorlagen & "VorlageInhalt_s?.doc"
            UTILITYStringReplace("?", Format(1, "00"), DATEI)
            RTB1.SelectedText = vbCr
            RTB1.SelectionColor = System.Drawing.Color.Red
            RTB1.SelectionFont = New System.Drawing.Font("Arial", 10)
            RTB1.SelectedText = MDIALOG(1, 28) & vbCr
            RTB1.SelectedText = vbCr
        End If
        '
        Dim Z As Integer = LB1.Items.Count - 1
        '
        If Z > 0 And Z <= 25 Then Global_AnzahlInhaltsverzeichnisSeiten = 1
        ' Z is the index of the last LB1 entry, one less than the number of copies, and each page
        ' covers 25 entries. For example, 26 copies give Z = 25 and one page, and 27 copies give Z
        ' = 26 and two pages. For Z of 0 or less, or above 250, no case matches and the page count
        ' keeps its previous value.
        If Z > 25 And Z <= 50 Then Global_AnzahlInhaltsverzeichnisSeiten = 2
        If Z > 50 And Z <= 75 Then Global_AnzahlInhaltsverzeichnisSeiten = 3
        If Z > 75 And Z <= 100 Then Global_AnzahlInhaltsverzeichnisSeiten = 4
        If Z > 100 And Z <= 125 Then Global_AnzahlInhaltsverzeichnisSeiten = 5
        If Z > 125 And Z <= 150 Then Global_AnzahlInhaltsverzeichnisSeiten = 6
        If Z > 150 And Z <= 175 Then Global_AnzahlInhaltsverzeichnisSeiten = 7
        If Z > 175 And Z <= 200 Then Global_AnzahlInhaltsverzeichnisSeiten = 8
        If Z > 200 And Z <= 225 Then Global_AnzahlInhaltsverzeichnisSeiten = 9
        If Z > 225 And Z <= 250 Then Global_AnzahlInhaltsverzeichnisSeiten = 10
        '
        If UTILITYFindeDatei(DATEI, "") Then
            Try
                Dim Y As Integer
                ' One copy of the template is made per page: TempInhalt01.doc, TempInhalt02.doc
                ' and so on in the temp folder. WORDDokumentAnlegen removes them with a
                ' "TempInhalt*.doc" wildcard. Any copy failure is logged and the function returns
                ' 0.
                For Y = 1 To Global_AnzahlInhaltsverzeichnisSeiten
                    DATEITO = Utility_Lokal_Babsy32TempDir & "TempInhalt?.doc"
                    UTILITYStringReplace("?", Format(Y, "00"), DATEITO)
                    System.IO.File.Copy(DATEI, DATEITO, True)
                    System.IO.File.SetAttributes(DATEITO, System.IO.FileAttributes.Normal)
                Next Y
            Catch ex As Exception
                ADS = MDIALOG(1, 12) & DATEI & " -> " & DATEITO
                UTILITYBitmapEinfuegen(RTB1, Utility_ProgPfadSystemBilder & "NO.BMP")
                RTB1.SelectionColor = System.Drawing.Color.Red
                RTB1.SelectionFont = New System.Drawing.Font("Courier New", 8)
                RTB1.SelectedText = ADS & vbCr
                RTB1.Refresh()
                GoTo WORDDokumentVorbereiten_Ende
            End Try
        Else
            ' When neither template exists, the message names the path tried last, which is the 01
            ' fallback, and the function returns 0.
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = MDIALOG(1, 17) & Utility_NL
            Utility_Meldung = Utility_Meldung & DATEI
            Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            '
            GoTo WORDDokumentVorbereiten_Ende
        End If
        '
        Utility_ErrPos = "99:WORDDokumentVorbereiten"
        '
        WORDDokumentVorbereiten = -1
        '
WORDDokumentVorbereiten_Ende:
        ' Every exit passes here, so the wait cursor is always reset.
        System.Windows.Forms.Cursor.Current = Cursors.Default
        '
    End Function
    ''' <summary>
    ''' Three guards come before any file work: a current data file, Berechnet = 2, and no pending
    ''' module save. Every path, including each early exit, ends at the closing label. That label
    ''' logs the closing lines, deletes the temp copies and makes RTB1 read-only.
    ''' </summary>
    Private Sub WORDDokumentAnlegen()
        '
        Dim Entsperrt As Boolean
        Dim DATEI As String
        Dim DATUMGETDH As Date
        Dim DATUMWORD As Date
        Dim DATUMNOW As Date
        Dim fnr As Integer
        Dim I As Integer
        Dim Z As Integer
        Dim POS As Integer
        Dim DATEIA As String
        '
        Utility_ErrPos = "00:WORDDokumentAnlegen"
        '
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        '
        Utility_ErrPos = "02:WORDDokumentAnlegen"
        '
        If Utility_AktuelleDatendatei = "" Then
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 34)
            Utility_Result = MessageBox.Show(Me, Utility_Meldung, _
                             Utility_Titel, _
                             MessageBoxButtons.OK, MessageBoxIcon.Stop)
            GoTo WORDDokumentAnlegen_Ende
        End If
        '
        Utility_ErrPos = "03:WORDDokumentAnlegen"
        '
        If bau.Berechnet <> 2 Then
            ' Berechnet other than 2 means WORDDokumentVorbereiten has not run for the current
            ' data, so building stops with a message.
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 35)
            Utility_Result = MessageBox.Show(Me, Utility_Meldung, _
                             Utility_Titel, _
                             MessageBoxButtons.OK, MessageBoxIcon.Stop)
            GoTo WORDDokumentAnlegen_Ende
        End If
        '
        Utility_ErrPos = "04:WORDDokumentAnlegen"
        '
        If Utility_MussModulGespeichertWerden = True Then
            ' Building is refused while Utility_MussModulGespeichertWerden is True.
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 36)
            Utility_Result = MessageBox.Show(Me, Utility_Meldung, _
                             Utility_Titel, _
                             MessageBoxButtons.OK, MessageBoxIcon.Stop)
            GoTo WORDDokumentAnlegen_Ende
        End If
        '
        '
        Utility_ErrPos = "05:WORDDokumentAnlegen"
        '
        WORDVorlage(DATEIA)
        '
        If UTILITYFindeDatei(DATEIA, "") = False Then
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 25) & Utility_NL
            Utility_Meldung = Utility_Meldung & DATEIA
            Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            GoTo WORDDokumentAnlegen_Ende
        End If
        '
        Utility_ErrPos = "06:WORDDokumentAnlegen"
        '
        DATEI = Trim(UTILITYPfadUCase(Utility_AktuelleDatendatei))
        '
        POS = InStrRev(DATEI, ".")
        '
        Mid(DATEI, POS, 1) = "_"
        ' The last dot of the data file name (upper-cased on Windows) becomes an underscore and ".DOC" is
        ' appended. For example, "C:\X\PROJ.GET" gives "C:\X\PROJ_GET.DOC", so the Word file sits
        ' beside the data file.
        DATEI = DATEI & ".DOC"
        '
        Utility_ErrPos = "07:WORDDokumentAnlegen"
        '
        If UTILITYFindeDatei(DATEI, "") Then
            '
            ' JJJJMMTTHHMMSS noch aktuell?
            DATUMGETDH = System.IO.File.GetLastWriteTime(Utility_AktuelleDatendatei)
            DATUMWORD = System.IO.File.GetLastWriteTime(DATEI)
            ' An existing Word file is compared by last-write time with the data file. A
            ' successful build sets both to the same time, so a difference means one of them has
            ' changed since. Answering No keeps the file and stops; answering Yes goes on to
            ' delete and rebuild it.
            If DATUMWORD <> DATUMGETDH Then
                Utility_Titel = UDIALOG(0, 1) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = UDIALOG(0, 28) & Utility_NL
                Utility_Meldung = Utility_Meldung & UDIALOG(0, 37) & Utility_NL
                Utility_Meldung = Utility_Meldung & DATEI & Utility_NL
                Utility_Meldung = Utility_Meldung & Utility_NL & UDIALOG(0, 33)
                Utility_Result = MessageBox.Show(Me, Utility_Meldung, _
                    Utility_Titel, _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                Refresh()
                If Utility_Result = System.Windows.Forms.DialogResult.No Then
                    GoTo WORDDokumentAnlegen_Ende
                End If
            End If
            '
            Entsperrt = UTILITYDatenUndWORDDateiENTSperren("")
            '
            If UTILITYLoescheDatei(DATEI, True, False, "") = False Then
                ' When the old Word file cannot be deleted, UTILITYDatenUndWORDDateiSperren is
                ' called again with both paths, matching the ENTSperren call above, before
                ' leaving.
                Entsperrt = UTILITYDatenUndWORDDateiSperren(Utility_AktuelleDatendatei, DATEI)
                GoTo WORDDokumentAnlegen_Ende
            End If
            '
            StatusBarPanelDateinamen.Text = Trim(Utility_AktuelleDatendatei)
            ' 
        End If
        '
        Utility_ErrPos = "08:WORDDokumentAnlegen"
        '
        Try
            ' Overwriting is allowed because any earlier file at this path has either been deleted
            ' above or did not exist.
            System.IO.File.Copy(DATEIA, DATEI, True)
            System.IO.File.SetAttributes(DATEI, System.IO.FileAttributes.Normal)
        Catch
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 38) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
            Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ' DATEI is cleared before the Sperren call, so only the data file path is passed with
            ' an empty Word path.
            DATEI = ""
            Entsperrt = UTILITYDatenUndWORDDateiENTSperren("")
            Entsperrt = UTILITYDatenUndWORDDateiSperren(Utility_AktuelleDatendatei, DATEI)
            StatusBarPanelDateinamen.Text = Trim(Utility_AktuelleDatendatei)
            GoTo WORDDokumentAnlegen_Ende
        End Try
        '
        Utility_ErrPos = "09:WORDDokumentAnlegen"
        '
        Entsperrt = Word_Dokument_Erstellen(DATEI)
        ' The Boolean result of Word_Dokument_Erstellen picks the branch below. TopMost keeps the
        ' form in front until the closing label sets it back to False.
        TopMost = True
        Refresh()
        '
        If Entsperrt = False Then
            ' On failure, any partly built Word file is deleted and DATEI is cleared, so the
            ' Sperren call receives only the data file.
            If UTILITYFindeDatei(DATEI, "") Then
                UTILITYLoescheDatei(DATEI, True, False, "")
                DATEI = ""
            End If
            Entsperrt = UTILITYDatenUndWORDDateiENTSperren("")
            Entsperrt = UTILITYDatenUndWORDDateiSperren(Utility_AktuelleDatendatei, DATEI)
        Else
            Utility_ErrPos = "10:WORDDokumentAnlegen"
            '
            UTILITYDatenUndWORDDateiENTSperren("")
            '
            Utility_AktuelleWORDDatendatei = DATEI
            ' The status bar shows the data file and, in brackets, the Word file.
            StatusBarPanelDateinamen.Text = Trim(Utility_AktuelleDatendatei)
            If Utility_AktuelleWORDDatendatei <> "" Then
                StatusBarPanelDateinamen.Text = StatusBarPanelDateinamen.Text & " [" & Utility_AktuelleWORDDatendatei & "]"
            End If
            '
            ' Setzt auf beide Dateien dasselbe Datum
            Utility_ErrPos = "11:WORDDokumentAnlegen"
            ' The same DATUMNOW is written as creation, access and write time on both files, so
            ' the last-write check at step 07 finds them equal on the next run. Each failure shows
            ' a message, repeats the ENTSperren and Sperren pair, and stops.
            DATUMNOW = System.DateTime.Now
            Try
                System.IO.File.SetCreationTime(Utility_AktuelleDatendatei, DATUMNOW)
                System.IO.File.SetLastAccessTime(Utility_AktuelleDatendatei, DATUMNOW)
                System.IO.File.SetLastWriteTime(Utility_AktuelleDatendatei, DATUMNOW)
            Catch ex As Exception
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = UDIALOG(0, 41) & Utility_NL
                Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
                Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Entsperrt = UTILITYDatenUndWORDDateiENTSperren("")
                Entsperrt = UTILITYDatenUndWORDDateiSperren(Utility_AktuelleDatendatei, Utility_AktuelleWORDDatendatei)
                GoTo WORDDokumentAnlegen_Ende
            End Try
            '
            Utility_ErrPos = "12:WORDDokumentAnlegen"
            Try
                System.IO.File.SetCreationTime(Utility_AktuelleWORDDatendatei, DATUMNOW)
                System.IO.File.SetLastAccessTime(Utility_AktuelleWORDDatendatei, DATUMNOW)
                System.IO.File.SetLastWriteTime(Utility_AktuelleWORDDatendatei, DATUMNOW)
            Catch ex As Exception
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = UDIALOG(0, 41) & Utility_NL
                Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
                Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Entsperrt = UTILITYDatenUndWORDDateiENTSperren("")
                Entsperrt = UTILITYDatenUndWORDDateiSperren(Utility_AktuelleDatendatei, Utility_AktuelleWORDDatendatei)
                GoTo WORDDokumentAnlegen_Ende
            End Try
            '
            Utility_ErrPos = "13:WORDDokumentAnlegen"
            '
            Entsperrt = UTILITYDatenUndWORDDateiENTSperren("")
            ' After both files are stamped, the pair is called with the data file and the new Word
            ' file.
            Entsperrt = UTILITYDatenUndWORDDateiSperren(Utility_AktuelleDatendatei, Utility_AktuelleWORDDatendatei)
            '
            Utility_ErrPos = "14:WORDDokumentAnlegen"
            ' When Utility_WordLogDateiGeschrieben is True, the user is pointed to
            ' Utility_WordLogDatei. Otherwise the form waits three seconds, shows UDIALOG(0, 44),
            ' and appends that same text as a line to the log file.
            If Utility_WordLogDateiGeschrieben = True Then
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = UDIALOG(0, 42) & Utility_NL
                Utility_Meldung = Utility_Meldung & UDIALOG(0, 43) & Utility_NL
                Utility_Meldung = Utility_Meldung & Utility_WordLogDatei
                Utility_Result = MessageBox.Show(Me, Utility_Meldung, _
                                     Utility_Titel, _
                                     MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Refresh()
                Threading.Thread.Sleep(3000)
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = UDIALOG(0, 44)
                Utility_Result = MessageBox.Show(Me, Utility_Meldung, _
                                     Utility_Titel, _
                                     MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' FreeFile returns an unused file number. Append mode creates the file if needed
                ' and writes at its end.
                fnr = FreeFile()
                FileOpen(fnr, Utility_WordLogDatei, OpenMode.Append, OpenAccess.Write)
                PrintLine(fnr, UDIALOG(0, 44))
                FileClose(fnr)
            End If
        End If
        '
WORDDokumentAnlegen_Ende:
        ' Every path of the method reaches this label, whether it succeeded or exited early.
        RTB1.Focus()
        '
        RTB1.SelectionColor = System.Drawing.Color.Blue
        RTB1.SelectionFont = New System.Drawing.Font("Arial", 10, FontStyle.Underline)
        RTB1.SelectedText = MDIALOG(1, 20) & vbCr
        '
        UTILITYBitmapEinfuegen(RTB1, Utility_ProgPfadSystemBilder & "INFO.BMP")
        '
        RTB1.SelectionColor = System.Drawing.Color.Black
        RTB1.SelectionFont = New System.Drawing.Font("Courier New", 8)
        RTB1.SelectedText = MDIALOG(1, 21) & vbCr
        '
        RTB1.Refresh()
        '
        Z = LB1.Items.Count
        DATEIA = Utility_Lokal_Babsy32TempDir & "TempInhalt*.doc"
        Try
            ' The wildcard deletes every TempInhalt copy from the preparation. The empty Catch
            ' ignores errors such as no file matching.
            Kill(DATEIA)
        Catch

        End Try
        For I = 1 To Z
            Try
                ' Each LB1 entry is a temp copy made by WORDDokumentVorbereiten, and each is
                ' deleted if it exists. Errors are ignored so that one locked file does not stop
                ' the rest. The entries stay in LB1 while their files are gone, so running again
                ' without a new preparation stops at the template check.
                LB1.SelectedIndex = I - 1
                DATEIA = LB1.SelectedItem.ToString
                If UTILITYFindeDatei(DATEIA, "") Then
                    Kill(DATEIA)
                End If
            Catch

            End Try
        Next I
        '
        TopMost = False
        Refresh()
        '
        System.Windows.Forms.Cursor.Current = Cursors.Default
        '
        RTB1.SelectedText = vbCr
        RTB1.SelectionColor = System.Drawing.Color.DarkGreen
        RTB1.SelectionFont = New System.Drawing.Font("Arial", 16)
        ' This final line is written on every path, including early exits.
        RTB1.SelectedText = MDIALOG(1, 24) & vbCr
        RTB1.Refresh()
        '
        RTB1.ReadOnly = True
        '
    End Sub
    ''' <summary>
    ''' Returns the first entry of LB1, which is the first component copied by
    ''' WORDDokumentVorbereiten. With an empty list Vorlage stays empty, and the caller reports the
    ''' missing template.
    ''' </summary>
    Public Sub WORDVorlage(ByRef Vorlage As String)
        Try
            LB1.SelectedIndex = 0
            Vorlage = LB1.SelectedItem.ToString
        Catch

        End Try
    End Sub
    Private Sub START_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '
        Utility_ErrPos = "00:START_KeyDown"
        '
        If e.KeyCode = Keys.A AndAlso (e.Alt = True And e.Control = True And e.Shift = True) Then
            If UTILITYSchreibeBauteilbufferAlsXML("START_KeyDown", Utility_ProgName_OhneEndung, "") = -1 Then

            Else

            End If
        End If
        '
        Utility_ErrPos = "01:START_KeyDown"
        '
        ' Hilfe?
        If e.KeyCode = Keys.W And e.Modifiers = Keys.Alt Then
            ' e.Modifiers is compared for equality, so Alt+W matches only when Alt is the sole
            ' modifier.
            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = UDIALOG(0, 101)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
        End If
        '
        If e.KeyCode = Keys.F4 AndAlso e.Modifiers = Keys.Alt Then
            e.Handled = True
        End If
        ' Keys.None requires no modifier at all, so plain F4 calls Schaltknoepfe(0) and plain F5
        ' calls Schaltknoepfe(8), while Shift+F4 or Ctrl+F5 do nothing here.
        If e.KeyCode = Keys.F4 AndAlso e.Modifiers = Keys.None Then Schaltknoepfe(0)
        If e.KeyCode = Keys.F5 AndAlso e.Modifiers = Keys.None Then Schaltknoepfe(8)
    End Sub
End Class
