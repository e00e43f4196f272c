Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Math
Imports System.Drawing.Color
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports FarbeUndSchrift

Partial Public Module Utility

    ''' <summary>
    ''' Saves bau to a file the user picks under the default data path. The matching Word file is
    ''' kept, deleted or detached depending on its date. woher = "REPORT" suppresses the Word date
    ''' warning.
    ''' </summary>
    Public Sub UTILITYDatenSpeichern(ByVal F As System.Windows.Forms.Form,
                                     ByVal StatusBarPanelSpeicherstatus As System.Windows.Forms.StatusBarPanel,
                                     ByVal StatusBarPanelDateinamen As System.Windows.Forms.StatusBarPanel,
                                     Optional ByVal woher As String = "")

        Dim Dateidatum As Date
        Dim Datendatei As String = ""
        Dim WORDDatendatei As String = ""
        Dim WORD_Datei_gibts_Sicherungsdatum As Boolean
        Dim FileNummer As Integer
        Dim SperrMessage As Boolean
        Dim I As Integer
        Dim Kom As String = ""
        Dim WORD_Datei_Sicherungsdatum As Date
        Dim BabsyDaten As String = ""
        Dim BabsyWord As String = ""
        Dim AktAktuellerPfad As String = ""

        Utility_ErrPos = "01:UTILITYDatenSpeichern"
        Cursor.Current = Cursors.WaitCursor
        ' Upper-cased so that callers may pass "report" in any case.
        woher = woher.ToUpper

        Utility_ErrPos = "02:UTILITYDatenSpeichern"
        SperrMessage = False

        '**********************************************************
        '*    Neue Datei mit neuem Dateinamen soll erzeugt werden
        '*    oder Speichern unter eines bestehenden Files mit
        '*    ein und demselben Namen wie die aktuelle Datendatei
        '*    in aktuelles Bauteil laden von Datei mit gleichem Namen
        '**********************************************************
        Dim SaveFileDialog_P0100 As SaveFileDialog = New SaveFileDialog

        SaveFileDialog_P0100.OverwritePrompt = True
        SaveFileDialog_P0100.Filter = UDIALOG(0, 8) + Utility_DatenDateiEndung + ")|*." + Utility_DatenDateiEndung
        SaveFileDialog_P0100.DefaultExt = "." + Utility_DatenDateiEndung

        If Utility_AktuelleDatendatei <> "" Then
            ' Splits the current name at the last backslash to preselect folder and file. For
            ' "C:\DATEN\A.ABC", I = 8 gives "C:\DATEN\" and "A.ABC".
            I = Utility_AktuelleDatendatei.LastIndexOf("\")
            Kom = Trim(Utility_AktuelleDatendatei.Substring(0, I + 1))
            Datendatei = Trim(Utility_AktuelleDatendatei.Substring(I + 1))
            SaveFileDialog_P0100.InitialDirectory = Kom
            SaveFileDialog_P0100.FileName = Datendatei
        Else
            SaveFileDialog_P0100.InitialDirectory = Utility_KomPfadDaten
            ' With no current file and no module name, the dialog opens with an empty file name.
            If Trim(bau.ModulBezeichnung) = "" Then
                SaveFileDialog_P0100.FileName = ""
            Else

                Kom = UTILITYKontrolleTexteingabe("DateiName", bau.ModulBezeichnung)
                ' Padding to 80 spaces, cutting at 80 and trimming limits the suggested name to 80
                ' characters. Shorter names come out unchanged.
                Kom = Trim(Kom) + Space(80)
                Kom = Trim(Mid(Kom, 1, 80))

                SaveFileDialog_P0100.FileName = Kom
            End If
        End If

        Utility_ErrPos = "03:UTILITYDatenSpeichern"
        ' Locks on the current files are released while the dialog is open. They are set again
        ' right after it closes, whatever the user chose, so a cancel leaves the current files
        ' locked as before.
        UTILITYDatenUndWORDDateiENTSperren("")

        AktAktuellerPfad = Directory.GetCurrentDirectory

        '********************************************************************************
        '* Abfrage nach einem Dateinamen auch dann, wenn zu bearbeitendes Modul schon
        '* aus einer Datendatei geladen wurde - damit muß nicht Dateiname und Speicherort
        '* der gleiche sein (z.B. für Zwecke der Datensicherung kann eine Sicherung
        '* mit anderem Datum in einem Sicherungsverzeichnis angelegt werden)
        '********************************************************************************
        Utility_Result = SaveFileDialog_P0100.ShowDialog()
        SperrMessage = UTILITYDatenUndWORDDateiSperren(Utility_AktuelleDatendatei, Utility_AktuelleWORDDatendatei)

        If Utility_Result <> Windows.Forms.DialogResult.OK Then GoTo Schluß

        Utility_ErrPos = "04:UTILITYDatenSpeichern"
        ' Upper-cased (on Windows; Linux keeps the case) because the save and the dialog load store the current names in this form,
        ' so the same-file test compares like with like.
        Datendatei = UTILITYPfadUCase(SaveFileDialog_P0100.FileName)
        WORDDatendatei = Trim(Datendatei)
        I = InStrRev(WORDDatendatei, ".")
        ' Derives the Word file name by turning the last dot into an underscore and appending
        ' ".DOC", e.g. "C:\DATEN\HAUS.ABC" becomes "C:\DATEN\HAUS_ABC.DOC". The chosen name must
        ' contain a dot.
        Mid(WORDDatendatei, I, 1) = "_"
        WORDDatendatei = WORDDatendatei + ".DOC"

        Utility_ErrPos = "05:UTILITYDatenSpeichern"
        BabsyDaten = Trim(UCase(Utility_DefaultKomPfadDaten)).Replace("\"c, IO.Path.DirectorySeparatorChar)
        BabsyWord = Trim(UCase(Datendatei)).Replace("\"c, IO.Path.DirectorySeparatorChar)
        ' The save target must contain the default data path anywhere in its upper-cased path. For
        ' example, with "C:\DATEN" a save to "D:\COPY\C:\DATEN..." never occurs, but
        ' "C:\DATEN\SUB\A.ABC" passes. Otherwise the save is refused before anything is deleted.
        I = BabsyWord.IndexOf(BabsyDaten)
        If I < 0 Then
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = UDIALOG(0, 87) + Utility_NL
            Utility_Meldung = Utility_Meldung + BabsyDaten
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            GoTo Schluß
        End If

        '**********************************************************
        '* Speichern unter eines bestehenden Files mit
        '* ein und demselben Namen wie die aktuelle Datendatei
        '* in aktuelles Bauteil reladen
        '**********************************************************
        If Datendatei = Utility_AktuelleDatendatei Then

            '*************************************************************************************************
            '* es wurde ein Datendateiname gewählt, der mit Pfad und Extender
            '* dem aktuell geöffneten Dateinamen entspricht, versehen mit dem Sicherungsverzeichnis
            '*************************************************************************************************
            Utility_ErrPos = "06:UTILITYDatenSpeichern"
            Dateidatum = IO.File.GetLastWriteTime(Datendatei)
            If Utility_AktuelleWORDDatendatei <> "" Then
                WORD_Datei_Sicherungsdatum = IO.File.GetLastWriteTime(WORDDatendatei)
                ' A Word file whose last write time equals the data file's is marked, and it is
                ' deleted and detached after the data file is rewritten.
                If WORD_Datei_Sicherungsdatum = Dateidatum Then
                    WORD_Datei_gibts_Sicherungsdatum = True
                Else
                    ' Report callers are not warned. The Word file still counts as not matching,
                    ' so it is kept.
                    If woher = "REPORT" Then

                    Else
                        Utility_Titel = UDIALOG(0, 0)
                        Utility_Meldung = UDIALOG(0, 28) + Utility_NL
                        Utility_Meldung = Utility_Meldung + UDIALOG(0, 29) + Utility_NL
                        Utility_Meldung = Utility_Meldung + WORDDatendatei
                        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                    End If

                    WORD_Datei_gibts_Sicherungsdatum = False
                End If
            End If

            Utility_ErrPos = "07:UTILITYDatenSpeichern"
            ' Locks are released before the file is deleted and rewritten. They are set again on
            ' the newly saved names further down.
            UTILITYDatenUndWORDDateiENTSperren("")

            Try
                Utility_ErrPos = "08:UTILITYDatenSpeichern"
                ' The existing file is deleted before the record is written, so a failure after
                ' this point can leave no data file on disk.
                UTILITYLoescheDatei(Datendatei, True, False, "")
                ' The owner stored in the record is the current user. Loading compares it with the
                ' signed-in user to decide whether to show the owner message.
                bau.Benutzer = Utility_NWUserName
                FileNummer = FreeFile()
                FileOpen(FileNummer, Datendatei, OpenMode.Binary)
                ' FilePut writes the whole record in binary form at the start of the freshly
                ' created file.
                FilePut(FileNummer, bau)
                FileClose(FileNummer)
                ' The status panel shows "F" when nothing is left to save and "T" when changes are
                ' unsaved, mirroring this flag.
                Utility_MussModulGespeichertWerden = False
                StatusBarPanelSpeicherstatus.Text = "F"

                Utility_AktuelleDatendatei = Datendatei
                If UTILITYFindeDatei(WORDDatendatei, "") Then
                    Utility_AktuelleWORDDatendatei = WORDDatendatei
                End If

            Catch ex As Exception
                Try
                    If FileNummer <> 0 Then FileClose(FileNummer)
                Catch
                End Try
                ' The target may already be deleted, so both current names are cleared and the
                ' module is marked unsaved. The next save then takes the new-name path.
                Utility_MussModulGespeichertWerden = True
                StatusBarPanelSpeicherstatus.Text = "T"
                Utility_AktuelleDatendatei = ""
                Utility_AktuelleWORDDatendatei = ""
                Utility_Titel = UDIALOG(0, 0) + " [" + Utility_ErrPos + "]"
                Utility_Meldung = UDIALOG(0, 30) + Utility_NL
                Utility_Meldung = Utility_Meldung + "Datei : " + Datendatei + Utility_NL
                ' The message shows both the VB error number with its text and the exception
                ' message.
                Utility_Meldung = Utility_Meldung + LTrim(Str(Err.Number)) + " : " + ErrorToString(Err.Number) + Utility_NL
                Utility_Meldung = Utility_Meldung + ex.Message
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                GoTo Schluß
            End Try

            '************************************************************************************
            '* Wiederherstellen des Sicherungstands der Wordtexte bei  Programmabbruch vor Bestätigung
            '* Dann alte WORD Datei aus Sicherung holen und als aktuellen Stand speichern
            '************************************************************************************
            Utility_ErrPos = "09:UTILITYDatenSpeichern"
            ' Only a Word file marked by the date comparison is removed. Otherwise the Word file
            ' stays and remains attached.
            If WORD_Datei_gibts_Sicherungsdatum Then
                UTILITYLoescheDatei(WORDDatendatei, True, False, "")
                Utility_AktuelleWORDDatendatei = ""
            End If

            ' Splits at the last backslash. For "C:\DATEN\A.ABC" this gives folder "C:\DATEN\"
            ' (with trailing backslash) and file "A.ABC". Both are stored in the registry, and the
            ' folder becomes the next dialog start folder.
            I = Datendatei.LastIndexOf("\")
            Kom = Trim(Datendatei.Substring(0, I + 1))
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_LastDir, Kom)
            Utility_KomPfadDaten = Kom

            Kom = Trim(Datendatei.Substring(I + 1))
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_LastFile, Kom)

            Utility_ErrPos = "10:UTILITYDatenSpeichern"
            SperrMessage = UTILITYDatenUndWORDDateiSperren(Utility_AktuelleDatendatei, Utility_AktuelleWORDDatendatei)
            StatusBarPanelDateinamen.Text = Trim(Utility_AktuelleDatendatei)
            If Utility_AktuelleWORDDatendatei <> "" Then StatusBarPanelDateinamen.Text = StatusBarPanelDateinamen.Text + " [" + Utility_AktuelleWORDDatendatei + "]"

        Else

            '********************************************************************************************
            '*   Schreiben der Datei mit neuem Dateinamen gewählt
            '*   Hier Querverbindung zu den WORD Dateien beachten
            '*   Wenn die eigentliche Datei nicht gespeichert werden kann ( ITEX SPOOL )
            '*   dann WORD Datei dann auch nicht
            '*   Wenn WORD Datei nicht gespeichert werden kann,
            '*                     dann abfragen, ob SPOOL Datei dennoch gespeichert wreden soll ?
            '*
            '*   lösche bestehende Datei mit gleichem Namen vor Speicherung
            '*   wenn gewählte Datei und aktuelle Datei namensgleich
            '********************************************************************************************

            If Datendatei <> Utility_AktuelleDatendatei Then

                If UTILITYFindeDatei(Datendatei, "") Then
                    Utility_ErrPos = "11:UTILITYDatenSpeichern"

                    Dateidatum = IO.File.GetLastWriteTime(Datendatei)

                    SperrMessage = UTILITYDateiImZugriff(Datendatei, "Überschreiben")
                    If SperrMessage = True Then GoTo Schluß

                    If SaveFileDialog_P0100.OverwritePrompt = False Then
                        '***** frage hier nach überschreiben einer Datei mit Abfrage
                        Utility_Titel = UDIALOG(0, 1)
                        Utility_Meldung = UDIALOG(0, 31) + Utility_NL
                        Utility_Meldung = Utility_Meldung + UDIALOG(0, 32) + Utility_NL
                        Utility_Meldung = Utility_Meldung + Datendatei + Utility_NL
                        Utility_Meldung = Utility_Meldung + Utility_NL + UDIALOG(0, 33)
                        Utility_Result = MessageBox.Show(F, Utility_Meldung, Utility_Titel,
                                                         MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                        If Utility_Result = Windows.Forms.DialogResult.No Then GoTo Schluß
                    End If
                End If

                If UTILITYFindeDatei(WORDDatendatei, "") Then
                    Utility_ErrPos = "12:UTILITYDatenSpeichern"
                    WORD_Datei_Sicherungsdatum = IO.File.GetLastWriteTime(WORDDatendatei)

                    '********************************************************************
                    '*   gleiches Datum oder kein Path zum Sicherungsverzeichnis ?
                    '********************************************************************
                    If WORD_Datei_Sicherungsdatum = Dateidatum Then
                        '***************************************************************************
                        '*  die WORD Datei zur Datendatei in Sicherung und ihre Originaldatendatei
                        '*  haben gleiches Datendatum
                        '* das kann unter folgenden Voraussetzungen passieren :
                        '* a) Computeruhren wurden verstellt
                        '* b) die Datei wurde von Sicherungspfad in den DATENPFAD kopiert
                        '* In diesem Falle kann die WORD Datei mit der neuen Datendatei
                        '* verbunden werden, weil der DAtendateiinhalt nicht verändert wurde
                        '*  notwendig : Datumskonsistenz zwischen
                        '* der WORD Datei zur Datendatei
                        '***************************************************************************
                        SperrMessage = UTILITYDateiImZugriff(WORDDatendatei, "WORDKILL")
                        ' An in-use Word file that would be deleted after the save stops the save
                        ' before the data file is touched.
                        If SperrMessage = True Then GoTo Schluß

                        WORD_Datei_gibts_Sicherungsdatum = True
                    Else
                        Utility_ErrPos = "13:UTILITYDatenSpeichern"
                        ' If the Word file is in use, the data file is not written either. The
                        ' save stops with both files untouched.
                        SperrMessage = UTILITYDateiImZugriff(WORDDatendatei, "")
                        If SperrMessage = True Then
                            Utility_Titel = UDIALOG(0, 0)
                            Utility_Meldung = UDIALOG(0, 26) + Utility_NL
                            Utility_Meldung = Utility_Meldung + WORDDatendatei + Utility_NL
                            Utility_Meldung = Utility_Meldung + UDIALOG(0, 27) + Utility_NL
                            Utility_Meldung = Utility_Meldung + Datendatei
                            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                            GoTo Schluß
                        End If

                        ' Report callers get no warning about a Word file with a different date.
                        ' The Word file is kept and attached.
                        If woher = "REPORT" Then

                        Else
                            Utility_Titel = UDIALOG(0, 0)
                            Utility_Meldung = UDIALOG(0, 28) + Utility_NL
                            Utility_Meldung = Utility_Meldung + UDIALOG(0, 29) + Utility_NL
                            Utility_Meldung = Utility_Meldung + WORDDatendatei
                            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

                            WORD_Datei_gibts_Sicherungsdatum = False
                        End If
                    End If
                End If

                Utility_ErrPos = "14:UTILITYDatenSpeichern"
                UTILITYDatenUndWORDDateiENTSperren("")

                Try
                    Utility_ErrPos = "15:UTILITYDatenSpeichern"
                    UTILITYLoescheDatei(Datendatei, True, False, "")
                    bau.Benutzer = Utility_NWUserName
                    FileNummer = FreeFile()
                    FileOpen(FileNummer, Datendatei, OpenMode.Binary)
                    FilePut(FileNummer, bau)
                    FileClose(FileNummer)
                    Utility_MussModulGespeichertWerden = False
                    StatusBarPanelSpeicherstatus.Text = "F"

                    Utility_AktuelleDatendatei = Datendatei
                    ' Unlike the same-file save, a missing Word file clears the Word name here, so
                    ' no name from the previous file carries over.
                    If UTILITYFindeDatei(WORDDatendatei, "") Then
                        Utility_AktuelleWORDDatendatei = WORDDatendatei
                    Else
                        Utility_AktuelleWORDDatendatei = ""
                    End If

                Catch ex As Exception
                    Try
                        If FileNummer <> 0 Then FileClose(FileNummer)
                    Catch
                    End Try
                    Utility_MussModulGespeichertWerden = True
                    StatusBarPanelSpeicherstatus.Text = "T"
                    Utility_AktuelleDatendatei = ""
                    Utility_AktuelleWORDDatendatei = ""
                    Utility_Titel = UDIALOG(0, 0) + " [" + Utility_ErrPos + "]"
                    Utility_Meldung = UDIALOG(0, 30) + Utility_NL
                    Utility_Meldung = Utility_Meldung + "Datei : " + Datendatei + Utility_NL
                    Utility_Meldung = Utility_Meldung + LTrim(Str(Err.Number)) + " : " + ErrorToString(Err.Number) + Utility_NL
                    Utility_Meldung = Utility_Meldung + ex.Message
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                    GoTo Schluß
                End Try

                '************************************************************************************
                '* Wiederherstellen des Sicherungstands der Wordtexte bei  Programmabbruch vor Bestätigung
                '* Dann alte WORD Datei aus Sicherung holen und als aktuellen Stand speichern
                '************************************************************************************
                Utility_ErrPos = "16:UTILITYDatenSpeichern"
                If WORD_Datei_gibts_Sicherungsdatum Then
                    UTILITYLoescheDatei(WORDDatendatei, True, False, "")
                    Utility_AktuelleWORDDatendatei = ""
                End If

                I = Datendatei.LastIndexOf("\")
                Kom = Trim(Datendatei.Substring(0, I + 1))
                UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_LastDir, Kom)
                Utility_KomPfadDaten = Kom

                Kom = Trim(Datendatei.Substring(I + 1))
                UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_LastFile, Kom)

                '********************************************************************************************
                'Neue Bestandsaufnahmedatei wurde gespeichert
                'Ist eine Sicherungsdatei in Dateischutz gesperrt, entsperren
                '********************************************************************************************
                Utility_ErrPos = "17:UTILITYDatenSpeichern"
                SperrMessage = UTILITYDatenUndWORDDateiSperren(Utility_AktuelleDatendatei, Utility_AktuelleWORDDatendatei)
                StatusBarPanelDateinamen.Text = Trim(Utility_AktuelleDatendatei)
                If Utility_AktuelleWORDDatendatei <> "" Then StatusBarPanelDateinamen.Text = StatusBarPanelDateinamen.Text + " [" + Utility_AktuelleWORDDatendatei + "]"

            End If

        End If

Schluß:
        Try
            ' Dispose failures are ignored so the cursor is always reset.
            SaveFileDialog_P0100.Dispose()
        Catch ex As Exception
        End Try
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Loads a data file chosen in a dialog, or given in DateiDirektOpen. Returns True only when
    ''' the record was loaded. Aktion is "" unless a file with the wrong extension was chosen, in
    ''' which case it holds that name.
    ''' </summary>
    Public Function UTILITYDatenLadenX(ByVal F As Form,
                                       ByVal StatusBarPanelDateinamen As ToolStripStatusLabel,
                                       Optional ByVal DateiDirektOpen As String = "", Optional ByRef Aktion As String = "") As Boolean

        Dim DateiGeladen As Boolean
        Dim Datendatei As String = ""
        Dim WORDDatendatei As String = ""
        Dim SperrMessage As Boolean
        Dim I As Integer

        Utility_ErrPos = "01:UTILITYDatenLadenX"
        Cursor.Current = Cursors.WaitCursor
        Aktion = ""
        DateiGeladen = False

        Dim aktdatei As String = ""
        Dim aktword As String = ""

        ' Keep the previous names so their database locks can be released once the new file is
        ' loaded.
        aktdatei = Utility_AktuelleDatendatei
        aktword = Utility_AktuelleWORDDatendatei

        '**************************************************************************************************
        '*      unter Programmcode soll ein Bauteil geladen werden
        '*      unter Menue soll ein Bauteil geladen werden
        '*      ist bau ungleich ##bau, dann ist Kopfdatei bereits geladen und überprüft
        '*      die dadurch aufgerufene Datei muß geladen werden und keine Namenoder Formatprüfung
        '*      mehr durchlaufen
        '*
        '*  bearbeitet ist aktuell, dann wurde bereits eine DATEI geladen
        '*  und zur Jahrersaufnahme umgewandelt
        '*  die KOPFDATEI wurde , falls noch kein KOPFDATENFILE
        '*  verfügbar war, bereits auf der Laufwerk C: temporär gespeichert
        '*  es wird demnach als Kopfdaten die Strsaid geführt , $$ncp.exe
        '**************************************************************************************************

        Dim OpenfileDialog_P0100 As OpenFileDialog

        '**************************************************
        '*   ein File aus Navigator direktzuladen, gewählt
        '*   überspringe dazu die Saidprüfung
        '**************************************************
        If Trim(DateiDirektOpen) <> "" Then GoTo Weiter_RichtigerDateiname

        '*****************************************************
        '* wenn Modul verändert und noch nicht gespeichert
        '* wurde, abfragen, ob jetzt gespeichert werden soll
        '*****************************************************
        Utility_ErrPos = "02:UTILITYDatenLadenX"
        ' Reached only without DateiDirektOpen. A direct open skips this prompt, the dialog and
        ' the extension check.
        If Utility_MussModulGespeichertWerden = True Then

            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = UDIALOG(0, 115)

            Utility_Result = MessageBox.Show(F, Utility_Meldung, Utility_Titel,
                                             MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            ' Yes does not save here; loading continues and the unsaved record is replaced. No
            ' ends the load with False.
            If Utility_Result = Windows.Forms.DialogResult.No Then GoTo Schluß

        End If

        '*************************************************************
        '*  das wirklich zu ladende File wird per Dialog
        '*   erfragt
        '*************************************************************
        Utility_ErrPos = "03:UTILITYDatenLadenX"
        OpenfileDialog_P0100 = New OpenFileDialog

        Try
            Dim P0087P0101 As String
            P0087P0101 = Utility_DatenDateiEndung
            ' For these program prefixes the 8th character of the extension becomes "*" in the
            ' filter, so files differing only in that position are offered too. For example,
            ' "ABCDEFGH" is offered as "*.ABCDEFG*".
            If Mid(Utility_ProgName, 1, 6) = "P0087V" Then Mid(P0087P0101, 8, 1) = "*"
            If Mid(Utility_ProgName, 1, 6) = "P0100V" Then Mid(P0087P0101, 8, 1) = "*"
            If Mid(Utility_ProgName, 1, 6) = "P0101V" Then Mid(P0087P0101, 8, 1) = "*"
            If Mid(Utility_ProgName, 1, 6) = "P0102V" Then Mid(P0087P0101, 8, 1) = "*"
            If Mid(Utility_ProgName, 1, 6) = "P0104V" Then Mid(P0087P0101, 8, 1) = "*"
            If Mid(Utility_ProgName, 1, 6) = "P0107V" Then Mid(P0087P0101, 8, 1) = "*"
            If Mid(Utility_ProgName, 1, 6) = "P0109V" Then Mid(P0087P0101, 8, 1) = "*"

            OpenfileDialog_P0100.Filter = UDIALOG(0, 8) + P0087P0101 + ")|*." + P0087P0101
            OpenfileDialog_P0100.DefaultExt = "." + Utility_DatenDateiEndung
            OpenfileDialog_P0100.FileName = ""
            OpenfileDialog_P0100.InitialDirectory = Utility_KomPfadDaten
            OpenfileDialog_P0100.CheckFileExists = True
            OpenfileDialog_P0100.CheckPathExists = True

        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) + " [" + Utility_ErrPos + "]"
            Utility_Meldung = UDIALOG(0, 9) + Utility_NL
            Utility_Meldung = Utility_Meldung + ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            GoTo Schluß
        End Try

        Utility_ErrPos = "04:UTILITYDatenLadenX"

        Try
            Dim AktAktuellerPfad As String
            AktAktuellerPfad = Directory.GetCurrentDirectory

            Utility_Result = OpenfileDialog_P0100.ShowDialog()

            If Utility_Result <> Windows.Forms.DialogResult.OK Then GoTo Schluß

        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) + " [" + Utility_ErrPos + "]"
            Utility_Meldung = UDIALOG(0, 9) + Utility_NL
            Utility_Meldung = Utility_Meldung + ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            GoTo Schluß
        End Try

        '******************************************************************************
        '* eine Datei wurde ausgewählt - vor der Ladung des neuen Moduls prüfen, daß
        '* ein falsches Dateiformat ausgeschieden wird
        '******************************************************************************
        Utility_ErrPos = "05:UTILITYDatenLadenX"

        Dim IstP00xx As Integer = 0

        If Mid(Utility_ProgName, 1, 6) = "P0087V" Then IstP00xx = -1
        If Mid(Utility_ProgName, 1, 6) = "P0100V" Then IstP00xx = -1
        If Mid(Utility_ProgName, 1, 6) = "P0101V" Then IstP00xx = -1
        If Mid(Utility_ProgName, 1, 6) = "P0102V" Then IstP00xx = -1
        If Mid(Utility_ProgName, 1, 6) = "P0104V" Then IstP00xx = -1
        If Mid(Utility_ProgName, 1, 6) = "P0107V" Then IstP00xx = -1
        If Mid(Utility_ProgName, 1, 6) = "P0109V" Then IstP00xx = -1

        ' The wildcard filter lets a file with a different extension be picked. Such a file is not
        ' loaded: its name goes back to the caller in Aktion and the function returns False.
        If IstP00xx = -1 Then

            Dim ktx As String
            Datendatei = UTILITYPfadUCase(OpenfileDialog_P0100.FileName)

            ' GetExtension keeps the leading dot (".ABC"). The stored extension has none, so the
            ' dot is stripped before comparing. Datendatei is upper case here, so only an
            ' upper-case stored extension can match.
            ktx = IO.Path.GetExtension(Datendatei)
            UTILITYStringReplace(".", "", ktx)
            If Utility_DatenDateiEndung <> ktx Then

                DateiGeladen = False
                Aktion = Datendatei

                GoTo Schluß
            End If
        End If

        '******************************************************************************
        '* eine Datei wurde ausgewählt - jetzt Sperre setzen und unsichtbar anzeigen
        '******************************************************************************
        Utility_ErrPos = "06:UTILITYDatenLadenX"
        Datendatei = UTILITYPfadUCase(OpenfileDialog_P0100.FileName)

Weiter_RichtigerDateiname:

        '*********************************************************************************
        '*  laden über programmcode mit direktvorgabe - datendatei ist vorgegeben 
        '*********************************************************************************
        If Trim(DateiDirektOpen) <> "" Then Datendatei = DateiDirektOpen

        WORDDatendatei = Trim(Datendatei)
        I = InStrRev(WORDDatendatei, ".")
        ' Same derivation as in the save: "C:\DATEN\HAUS.ABC" gives "C:\DATEN\HAUS_ABC.DOC". The
        ' name must contain a dot.
        Mid(WORDDatendatei, I, 1) = "_"
        WORDDatendatei = WORDDatendatei + ".DOC"

        Utility_ErrPos = "07:UTILITYDatenLadenX"

        ' Choosing the file that is already loaded only shows a message; nothing is reloaded and
        ' the result is False.
        If Datendatei = Utility_AktuelleDatendatei Then

            '*******************************************************************************************
            '* die gewählte Datendatei ist mit der zur Zeit geladenen identisch
            '* also muß hier nichts gemacht werden
            '*******************************************************************************************
            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = UDIALOG(0, 23)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
            GoTo Schluß
        End If

        '**************************************************************************************************
        '* die Datendatei ist ausgewählt worden - jetzt prüfen, ob zu dem Datenfile ein
        '* WORD Text File existiert; wenn ja, dann  sperren                           
        '**************************************************************************************************
        Utility_ErrPos = "08:UTILITYDatenLadenX"
        ' A data file in use elsewhere ends the load before any current name changes.
        SperrMessage = UTILITYDateiImZugriff(Datendatei, "Lesen")
        If SperrMessage = True Then GoTo Schluß

        '*********************************************************************************************
        '* Neue Datendatei ist ok - jetzt Datenbank frei ( falls wegen beendigung eines vorherigen
        '* falls eine Datei geöffnet war )
        '* Originalcode sysmodac.bas Pgmversion 9.31
        '* das wird ab V6.30 gemacht, vorher vergammelte die Arbeitsdatei unsichtbar in Programm sysmodac
        '*********************************************************************************************
        Utility_AktuelleDatendatei = Datendatei

        Utility_ErrPos = "09:UTILITYDatenLadenX"

        ' Cleared first, so a data file without a Word file leaves no stale Word name.
        Utility_AktuelleWORDDatendatei = ""

        If UTILITYFindeDatei(WORDDatendatei, "") Then
            SperrMessage = UTILITYDateiImZugriff(WORDDatendatei, "")
            If SperrMessage = True Then

                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = UDIALOG(0, 26) + Utility_NL
                Utility_Meldung = Utility_Meldung + WORDDatendatei + Utility_NL
                Utility_Meldung = Utility_Meldung + UDIALOG(0, 27) + Utility_NL
                Utility_Meldung = Utility_Meldung + Datendatei
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

                ' A Word file in use cancels the load. Both current names go back to the previously
                ' loaded files rather than pointing at a half-opened file.
                Utility_AktuelleDatendatei = aktdatei
                Utility_AktuelleWORDDatendatei = aktword
                GoTo Schluß
            Else
                Utility_AktuelleWORDDatendatei = WORDDatendatei
            End If
        End If

        '*****************************************************************************
        '*  eine neue Datei kann geladen werden, als ob beim Start des Programmes
        '*  keine Datendatei geöffnet worden wäre:
        '*  Für den Fall, daß eine Arbeitsdatei per Batch aktualisiert wird, würde sie
        '*  beim Öffnen und Arbeiten in dauernder Benutzung sein, d.h. für kein anderes Bauteil freigegeben
        '*  Wird die Datei nun frei, dann schließt sich das Applikationsfenster ohne Kopfeingabe,
        '*  wenn die Kopfdateien nicht auf dem C: liegen, demnach gleich lade+Fehler nach dem Laden mit
        '*  dem eben zugewiesenen Dateiname. Nun wird das Klassemodule direkt in den leeren Bauteilbereich
        '*  reingeladen. Er kann demnach nicht wie bei Erstaufruf des Progr. mit Kopfdatenneusatz gleich 0
        '*  sein; "bau.modulbezeichnung" z.B. enthält noch die Fehlerbezeichnung. Das wird gerettet
        '*  erst ab dem Zeitpunkt, wo auch diese Dateien auf dem Laufwerk C: liegen, ist dieser Fehler
        '*  nicht mehr da
        '*********************************************************************************************
        Utility_ErrPos = "10:UTILITYDatenLadenX"

        ' The locks of the previous files are released before the new record is loaded.
        UTILITYDatenUndWORDDateiENTSperren("")

        '************************************************************************************************
        '* Bildbereich der Textdateibearbeitung löschen, dann zugeordnete Datendatei laden mit gleichem Namen
        '* wenn die Datendatei gefunden wurde geht es weiter, anderenfalls wird nach dem Laden
        '* die Kopfeingabe initiiert
        '************************************************************************************************
        StatusBarPanelDateinamen.Text = ""

        '******************************************************************************
        '* eine Datei wurde ausgewählt - jetzt Sperre setzen und unsichtbar anzeigen
        '* Laden der Datei im aktuellen Programm
        '******************************************************************************
        Utility_ErrPos = "11:UTILITYDatenLadenX"
        ' A failed load shows a message and returns False.
        If UTILITYBauteilRecordBelegen("DATENLADEN") = False Then

            Utility_Titel = UDIALOG(0, 0) + " [" + Utility_ErrPos + "]"
            Utility_Meldung = UDIALOG(0, 24)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

            GoTo Schluß
        End If

        Utility_ErrPos = "12:UTILITYDatenLadenX"
        StatusBarPanelDateinamen.Text = Trim(Utility_AktuelleDatendatei)
        If Utility_AktuelleWORDDatendatei <> "" Then StatusBarPanelDateinamen.Text = StatusBarPanelDateinamen.Text + " [" + Utility_AktuelleWORDDatendatei + "]"

        Utility_ErrPos = "13:UTILITYDatenLadenX"
        ' Set before the owner check so the owner message never changes the result.
        DateiGeladen = True

        '*********************************************************************************************
        '* nun die frühere Datenbank Sätze freigeben ( Lock Released )
        '*********************************************************************************************
        Utility_ErrPos = "14:UTILITYDatenLadenX"

        ' Releases the database locks held for the previously loaded files, now that the new one
        ' is in place.
        UTILITYDateiImZugriffDatenbank(1, aktdatei)
        UTILITYDateiImZugriffDatenbank(1, aktword)

        '*********************************************************************************************
        '*  Eigentümername muß mit Benutzername übereinstimmen, außer Informationsabfrage
        '*  ist aufgrund VBREGistry unterdrückt
        '*********************************************************************************************
        Dim InfoUnterdrücken As String = ""
        Dim BenutzerName As String = ""
        Dim EigenTümerName As String = ""

        Utility_ErrPos = "15:UTILITYDatenLadenX"
        ' The registry value "EigentuemerInfo" defaults to "0". Any other value suppresses the
        ' owner message.
        UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "EigentuemerInfo", "0", InfoUnterdrücken)

        InfoUnterdrücken = UCase(Trim(InfoUnterdrücken))
        BenutzerName = UCase(Trim(Utility_NWUserName))
        EigenTümerName = UCase(Trim(bau.Benutzer))

        If InfoUnterdrücken <> "0" Then GoTo Schluß
        ' The trimmed, upper-cased stored owner is compared with the trimmed, upper-cased user
        ' name, so only a match skips the message.
        If EigenTümerName = BenutzerName Then GoTo Schluß

        InfoUnterdrücken = UDIALOG(0, 105)
        ' In the message text, "#" is replaced by the current user and "*" by the stored owner.
        UTILITYStringReplace("#", BenutzerName, InfoUnterdrücken)
        UTILITYStringReplace("*", EigenTümerName, InfoUnterdrücken)
        Utility_Titel = UDIALOG(0, 1)
        Utility_Meldung = InfoUnterdrücken

        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)

Schluß:
        Cursor.Current = Cursors.Default
        UTILITYDatenLadenX = DateiGeladen

    End Function

End Module
