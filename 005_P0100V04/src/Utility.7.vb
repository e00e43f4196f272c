' Implements a "save as" for the module record held in bau. It asks for a target name in a save
' dialog, derives a companion Word document name from it, checks that the target lies under the
' default data folder, and writes the record as binary to the chosen file. Shared module state
' (Utility_AktuelleDatendatei, Utility_AktuelleWORDDatendatei, Utility_MussModulGespeichertWerden,
' Utility_ErrPos) is read and updated along the way, and the two status labels passed in show the
' outcome. The current data and Word files are unlocked with UTILITYDatenUndWORDDateiENTSperren
' around the dialog and the write, and relocked by name with UTILITYDatenUndWORDDateiSperren.
' Every exit runs through the label Ende, which disposes the dialog and restores the cursor.
Option Strict Off
Option Explicit On

Imports System.IO
Imports ADLabelEx

Partial Public Module Utility

    ''' <summary>
    ''' Shared result of the last dialog or message box shown here; ShowDialog sets it, and the
    ''' overwrite question may set it again.
    ''' </summary>
    Public Utility_Result As System.Windows.Forms.DialogResult

    ''' <summary>
    ''' Daten Speichern als Gefahren...
    ''' </summary>
    Public Sub UTILITYDatenSpeichernX(ByVal F As System.Windows.Forms.Form,
                                     ByVal StatusBarPanelSpeicherstatus As ToolStripStatusLabel,
                                     ByVal StatusBarPanelDateinamen As ToolStripStatusLabel,
                               Optional ByVal woher As String = "")

        Dim LastWriteTime As Date
        Dim LocalDatendatei As String = ""
        Dim LocalWORDDatendatei As String = ""
        Dim F_Handle_WORD As Boolean
        Dim SPI As Integer
        Dim File_Result As Boolean
        Dim spp As Integer
        Dim KomPfad As String = ""
        Dim LastWriteTimeLocal As DateTime
        Dim s1 As String = ""
        Dim s2 As String = ""
        Dim curpath As String = ""

        ' Each stage stores its tag in Utility_ErrPos, so a Catch title reads, for example, "...
        ' [08:UTILITYDatenSpeichernX]" and shows where the failure happened.
        Utility_ErrPos = "01:UTILITYDatenSpeichernX"
        Cursor.Current = Cursors.WaitCursor

        ' Uppercasing lets "report" or "Report" match the "REPORT" checks below.
        woher = woher.ToUpper

        Utility_ErrPos = "02:UTILITYDatenSpeichernX"

        F_Handle_WORD = False

        'Dialogbox 
        Dim SFDialog As New System.Windows.Forms.SaveFileDialog()
        SFDialog.OverwritePrompt = True
        ' The filter text is the dialog string UDIALOG(0, 8), then the extension, then ")|*." and
        ' the extension again; with extension DAT the pattern part is "*.DAT".
        SFDialog.Filter = UDIALOG(0, 8) & Utility_DatenDateiEndung & ")|*." & Utility_DatenDateiEndung
        SFDialog.DefaultExt = "." & Utility_DatenDateiEndung
        If Utility_AktuelleDatendatei <> "" Then
            ' The path is split at the last backslash (or slash) and the folder keeps it: "C:\DATEN\X.DAT"
            ' gives "C:\DATEN\" and "X.DAT".
            spp = Utility_AktuelleDatendatei.LastIndexOfAny("\/".ToCharArray)
            ' If the name has no separator, spp is -1, so KomPfad becomes "" and the whole string
            ' is used as the file name.
            KomPfad = Trim(Utility_AktuelleDatendatei.Substring(0, spp + 1))
            LocalDatendatei = Trim(Utility_AktuelleDatendatei.Substring(spp + 1))
            SFDialog.InitialDirectory = KomPfad
            SFDialog.FileName = LocalDatendatei
        Else
            SFDialog.InitialDirectory = Utility_KomPfadDaten
            If Trim(bau.ModulBezeichnung) = "" Then
                SFDialog.FileName = ""
            Else
                ' When no file is current, the proposed name is the module description with
                ' invalid characters handled by UTILITYKontrolleTexteingabe, then cut to at most
                ' 80 characters and trimmed.
                KomPfad = UTILITYKontrolleTexteingabe("DateiName", bau.ModulBezeichnung) 'Ungültige Zeichen
                KomPfad = Trim(KomPfad) & Space(80)
                KomPfad = Trim(Mid(KomPfad, 1, 80))
                SFDialog.FileName = KomPfad
            End If
        End If

        Utility_ErrPos = "03:UTILITYDatenSpeichernX"

        Call UTILITYDatenUndWORDDateiENTSperren("")
        curpath = System.IO.Directory.GetCurrentDirectory()

        Utility_Result = SFDialog.ShowDialog()
        File_Result = UTILITYDatenUndWORDDateiSperren(Utility_AktuelleDatendatei, Utility_AktuelleWORDDatendatei)


        ' Cancel or close jumps to Ende, and nothing is written.
        If Utility_Result <> DialogResult.OK Then
            GoTo Ende
        End If

        Utility_ErrPos = "04:UTILITYDatenSpeichernX"
        ' Word name: uppercase the chosen name (where the file system ignores case), turn its last "." into "_"
        ' and append ".DOC", so "C:\DATEN\X.DAT" becomes "C:\DATEN\X_DAT.DOC".
        LocalDatendatei = UTILITYPfadUCase(SFDialog.FileName)
        LocalWORDDatendatei = Trim(LocalDatendatei)
        spp = InStrRev(LocalWORDDatendatei, ".")
        Mid(LocalWORDDatendatei, spp, 1) = "_"
        LocalWORDDatendatei &= ".DOC"

        Utility_ErrPos = "05:UTILITYDatenSpeichernX"
        ' The target must contain the default data folder anywhere in its path. Both strings are
        ' uppercased, and backslashes become the platform separator. Default "C:\DATEN\" accepts
        ' "C:\DATEN\SUB\X.DAT" (index 0) but rejects "D:\X.DAT" (-1), which shows the folder in
        ' the message.
        s1 = Trim(UCase(Utility_DefaultKomPfadDaten)).Replace("\"c, IO.Path.DirectorySeparatorChar)
        s2 = Trim(UCase(LocalDatendatei)).Replace("\"c, IO.Path.DirectorySeparatorChar)
        spp = s2.IndexOf(s1)
        If spp < 0 Then
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = UDIALOG(0, 87) & Utility_NL      'Die Datei muss sich unterhalb von xxxx.... befinden
            Utility_Meldung &= s1
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            GoTo Ende
        End If

        ' This is an exact string comparison with the current file name. Equal means the current
        ' file is rewritten in place.
        If LocalDatendatei = Utility_AktuelleDatendatei Then
            'Die aktuelle Datei soll mit SpeichernAls verewigt werden...
            Utility_ErrPos = "06:UTILITYDatenSpeichernX"
            ' The data file's write time is the reference; the Word file counts as matching only
            ' if its write time is exactly equal.
            LastWriteTime = File.GetLastWriteTime(LocalDatendatei)

            If Utility_AktuelleWORDDatendatei <> "" Then
                'Prüfe WORD-Zeit nur, wenn es eine aktuelle WORD-Datei gibt
                LastWriteTimeLocal = File.GetLastWriteTime(LocalWORDDatendatei)
                ' If the times are equal, the Word file is flagged and deleted after a successful
                ' write, and the current Word name is cleared. If they differ, it is kept.
                If LastWriteTimeLocal = LastWriteTime Then
                    F_Handle_WORD = True
                Else
                    If woher = "REPORT" Then
                    Else
                        Utility_Titel = UDIALOG(0, 0)
                        Utility_Meldung = UDIALOG(0, 28) & Utility_NL  'Die Zeit der Worddatei unterscheidet sich von der Zeit der Datendatei
                        Utility_Meldung &= UDIALOG(0, 29) & Utility_NL 'Das Dokument wird nicht gespeichert
                        Utility_Meldung &= LocalWORDDatendatei
                        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                    End If
                    F_Handle_WORD = False
                End If
            End If

            Utility_ErrPos = "07:UTILITYDatenSpeichernX"
            Call UTILITYDatenUndWORDDateiENTSperren("") 'Datendatei und WORD-Datei entsperren (Zählt die Busy-flags runter)

            Try
                Utility_ErrPos = "08:UTILITYDatenSpeichernX"
                ' The file is deleted before it is opened again, because OpenMode.Binary does not
                ' truncate an existing file; without this, bytes from a longer old file would
                ' remain after the new record.
                Call UTILITYLoescheDatei(LocalDatendatei, True, False, "")  'Datei im Fileserver löschen

                ' The record is stamped with the network user name, and FilePut writes the whole
                ' bau structure from the start of the file.
                bau.Benutzer = Utility_NWUserName
                SPI = FreeFile()
                FileOpen(SPI, LocalDatendatei, OpenMode.Binary)
                FilePut(SPI, bau)
                FileClose(SPI)

                ' On success the unsaved flag becomes 0 and the status shows "F". The Catch sets 1
                ' and "T" and clears both current names, so no current file remains after a failed
                ' save.
                Utility_MussModulGespeichertWerden = 0
                StatusBarPanelSpeicherstatus.Text = "F"
                Utility_AktuelleDatendatei = LocalDatendatei

                ' The Word name is taken over only if that file exists. Otherwise the previous
                ' current Word name is kept.
                If UTILITYFindeDatei(LocalWORDDatendatei, "") = True Then Utility_AktuelleWORDDatendatei = LocalWORDDatendatei

            Catch ex As Exception
                ' SPI is greater than 0 only once FreeFile has run, so the handle is closed only
                ' if one was handed out.
                If SPI > 0 Then FileClose(SPI)
                Utility_MussModulGespeichertWerden = 1
                StatusBarPanelSpeicherstatus.Text = "T"
                Utility_AktuelleDatendatei = ""
                Utility_AktuelleWORDDatendatei = ""
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = UDIALOG(0, 30) & Utility_NL                     'Das Dokument konnte nicht gespeichert werden
                Utility_Meldung &= "Datei : " & LocalDatendatei & Utility_NL
                ' The message joins the VB error number, its text and the exception message.
                Utility_Meldung &= LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
                Utility_Meldung &= ex.Message
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                GoTo Ende
            End Try

            Utility_ErrPos = "09:UTILITYDatenSpeichernX"
            If F_Handle_WORD = True Then
                Call UTILITYLoescheDatei(LocalWORDDatendatei, True, False, "") 'WORD-Datei löschen
                Utility_AktuelleWORDDatendatei = ""
            End If

            'Zuletzt benutztes Verzeichniss und den letzten Dateinamen speichern
            spp = LocalDatendatei.LastIndexOfAny("\/".ToCharArray)
            KomPfad = Trim(LocalDatendatei.Substring(0, spp + 1))
            Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_LastDir, KomPfad)
            Utility_KomPfadDaten = KomPfad
            KomPfad = Trim(LocalDatendatei.Substring(spp + 1))
            Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_LastFile, KomPfad)

            Utility_ErrPos = "10:UTILITYDatenSpeichernX"
            File_Result = UTILITYDatenUndWORDDateiSperren(Utility_AktuelleDatendatei, Utility_AktuelleWORDDatendatei)

            ' The status shows the data file plus the Word file in brackets, for example
            ' "C:\DATEN\X.DAT [C:\DATEN\X_DAT.DOC]".
            StatusBarPanelDateinamen.Text = Trim(Utility_AktuelleDatendatei)
            If Utility_AktuelleWORDDatendatei <> "" Then
                StatusBarPanelDateinamen.Text &= " [" & Utility_AktuelleWORDDatendatei & "]"
            End If

        Else
            'Eine andere Datei soll mit SpeichernAls verewigt werden...
            If LocalDatendatei <> Utility_AktuelleDatendatei Then

                ' LastWriteTime is set only when the target already exists. If it does not, it
                ' keeps its default value for the Word time check below.
                If UTILITYFindeDatei(LocalDatendatei, "") = True Then
                    Utility_ErrPos = "11:UTILITYDatenSpeichernX"
                    LastWriteTime = File.GetLastWriteTime(LocalDatendatei)

                    'Geöffnete Datendatei ?
                    File_Result = UTILITYDateiImZugriff(LocalDatendatei, "Überschreiben")
                    If File_Result = True Then GoTo Ende

                    'Wenn Neue Dateinamen die gleichen sind, wird in der Dialogbox keine Warnung ausgegeben
                    If SFDialog.OverwritePrompt = False Then
                        'Es existiert bereits eine Datei mit diesem Namen. Wollen Sie die Datei überschreiben ?
                        Utility_Titel = UDIALOG(0, 1)
                        Utility_Meldung = UDIALOG(0, 31) & Utility_NL  'Es existiert bereits eine Datei mit diesem Namen
                        Utility_Meldung = Utility_Meldung & UDIALOG(0, 32) & Utility_NL 'Soll sie überschrieben werden
                        Utility_Meldung = Utility_Meldung & LocalDatendatei & Utility_NL
                        Utility_Meldung = Utility_Meldung & Utility_NL & UDIALOG(0, 33)

                        Utility_Result = MessageBox.Show(F, Utility_Meldung, Utility_Titel, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                        If Utility_Result = DialogResult.No Then GoTo Ende
                    End If
                End If

                'Jetzt die WORD-Datei ?
                If UTILITYFindeDatei(LocalWORDDatendatei, "") = True Then
                    'Die WORD-Datei muss die gleiche Zeit haben, wie die Datendatei
                    Utility_ErrPos = "12:UTILITYDatenSpeichernX"
                    ' The Word file matches the target's time. If it is in use, the save is
                    ' aborted; otherwise it is flagged and deleted after the write.
                    LastWriteTimeLocal = File.GetLastWriteTime(LocalWORDDatendatei)
                    If LastWriteTimeLocal = LastWriteTime Then
                        File_Result = UTILITYDateiImZugriff(LocalWORDDatendatei, "WORDKILL")
                        If File_Result = True Then GoTo Ende
                        F_Handle_WORD = True
                    Else
                        Utility_ErrPos = "13:UTILITYDatenSpeichernX"
                        'Geöffnete Worddatei ?
                        File_Result = UTILITYDateiImZugriff(LocalWORDDatendatei, "")
                        If File_Result = True Then
                            Utility_Titel = UDIALOG(0, 0)
                            Utility_Meldung = UDIALOG(0, 26) & Utility_NL
                            Utility_Meldung = Utility_Meldung & LocalWORDDatendatei & Utility_NL
                            Utility_Meldung = Utility_Meldung & UDIALOG(0, 27) & Utility_NL
                            Utility_Meldung &= LocalDatendatei
                            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                            GoTo Ende
                        End If

                        If woher = "REPORT" Then
                        Else
                            Utility_Titel = UDIALOG(0, 0)
                            Utility_Meldung = UDIALOG(0, 28) & Utility_NL  'Die Zeit der Worddatei unterscheidet sich von der Zeit der Datendatei
                            Utility_Meldung &= UDIALOG(0, 29) & Utility_NL 'Das Dokument wird nicht gespeichert
                            Utility_Meldung &= LocalWORDDatendatei
                            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                            F_Handle_WORD = False
                        End If
                    End If
                End If

                Utility_ErrPos = "14:UTILITYDatenSpeichernX"
                Call UTILITYDatenUndWORDDateiENTSperren("") 'Datendatei und WORD-Datei entsperren (zählt die Busy-flags runter und löscht die Busy-files)

                Try
                    Utility_ErrPos = "15:UTILITYDatenSpeichernX"
                    Call UTILITYLoescheDatei(LocalDatendatei, True, False, "") 'Datei im Fileserver löschen

                    bau.Benutzer = Utility_NWUserName
                    SPI = FreeFile()
                    FileOpen(SPI, LocalDatendatei, OpenMode.Binary)
                    FilePut(SPI, bau)
                    FileClose(SPI)

                    Utility_MussModulGespeichertWerden = 0
                    StatusBarPanelSpeicherstatus.Text = "F"
                    Utility_AktuelleDatendatei = LocalDatendatei

                    ' Unlike the in-place branch, the current Word name is cleared when no
                    ' matching file exists, so the previous file's Word name does not carry over
                    ' to the new target.
                    If UTILITYFindeDatei(LocalWORDDatendatei, "") = True Then
                        Utility_AktuelleWORDDatendatei = LocalWORDDatendatei
                    Else
                        Utility_AktuelleWORDDatendatei = ""
                    End If

                Catch ex As Exception
                    ' Failure resets the same state as the first branch's Catch.
                    If SPI > 0 Then FileClose(SPI)
                    Utility_MussModulGespeichertWerden = 1
                    StatusBarPanelSpeicherstatus.Text = "T"
                    Utility_AktuelleDatendatei = ""
                    Utility_AktuelleWORDDatendatei = ""
                    Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                    Utility_Meldung = UDIALOG(0, 30) & Utility_NL
                    Utility_Meldung &= "Datei : " & LocalDatendatei & Utility_NL
                    Utility_Meldung &= LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
                    Utility_Meldung &= ex.Message
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                    GoTo Ende
                End Try

                Utility_ErrPos = "16:UTILITYDatenSpeichernX"
                ' A flagged Word file belonged to the overwritten target and is deleted now that
                ' the new data is written.
                If F_Handle_WORD = True Then
                    Call UTILITYLoescheDatei(LocalWORDDatendatei, True, False, "") 'WORD-Datei löschen
                    Utility_AktuelleWORDDatendatei = ""
                End If

                'Zuletzt benutztes Verzeichniss und den letzten Dateinamen speichern
                spp = LocalDatendatei.LastIndexOfAny("\/".ToCharArray)
                KomPfad = Trim(LocalDatendatei.Substring(0, spp + 1))
                Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_LastDir, KomPfad)
                Utility_KomPfadDaten = KomPfad
                KomPfad = Trim(LocalDatendatei.Substring(spp + 1))
                Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_LastFile, KomPfad)

                Utility_ErrPos = "17:UTILITYDatenSpeichernX"
                File_Result = UTILITYDatenUndWORDDateiSperren(Utility_AktuelleDatendatei, Utility_AktuelleWORDDatendatei)


                ' The status label is updated the same way as in the in-place branch.
                StatusBarPanelDateinamen.Text = Trim(Utility_AktuelleDatendatei)
                If Utility_AktuelleWORDDatendatei <> "" Then
                    StatusBarPanelDateinamen.Text &= " [" & Utility_AktuelleWORDDatendatei & "]"
                End If

            Else
                'Kein speichern als notwendig, da der Name nicht actualisiert wurde
            End If
        End If

' This is the single exit for cancel, rejected paths, aborts and success. The Dispose call is
' wrapped so a failure there cannot skip the cursor reset.
Ende:
        Try
            SFDialog.Dispose()
        Catch
        End Try

        Cursor.Current = Cursors.Default
        Exit Sub

    End Sub


End Module
