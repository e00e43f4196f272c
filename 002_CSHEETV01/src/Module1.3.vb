Option Explicit On

''' <summary>
''' Word-Vorlagen und Word-Dokument des Moduls; TMODULV01 verlinkt diese Datei.
''' </summary>
Partial Module Module1

    ''' <summary>
    ''' Füllt Combo mit den Word-Vorlagen des Moduls im Vorlagenordner: Utility_WordVorlage
    ''' (&lt;ProgName&gt;_S?_A#.DOC) mit "?" = Drucksprache und "#" = zweistellige Vorlagennummer.
    ''' Jeder Eintrag heißt "Dateiname|NNNN", NNNN = Vorlagennummer.
    ''' </summary>
    Public Sub LeseDeckblattVorlagen(ByVal Combo As ComboBox)
        ' "#" stands for two digits, so a matching file name is exactly one character longer than
        ' the pattern. With print language 1, "P_S?_A#.DOC" becomes "P_S01_A#.DOC" and POS is 8.
        ' "P_S01_A03.DOC" has length 13, its first 7 characters match, ".DOC" matches from
        ' character 10, and "03" is numeric, so the entry added is "P_S01_A03|0003". Items are
        ' appended to whatever Combo already holds.
        Dim Muster As String
        Dim Name As String
        Dim POS As Integer
        Dim Dateien() As String

        Utility_ErrPos = "01:LeseDeckblattVorlagen"
        Muster = UCase(Utility_WordVorlage)
        UTILITYStringReplace("?", Format(Utility_DruckSprache, "00"), Muster)
        POS = InStr(Muster, "#")
        ' Without a "#" in the pattern there is nothing to number, so the combo is left as it is.
        If POS = 0 Then Exit Sub

        ' Any I/O error, such as a missing template folder, ends the scan silently. Entries added
        ' before the error stay in the combo.
        Try
            Dateien = IO.Directory.GetFiles(Utility_ProgPfadSystemVorlagen)
            ' All paths share one folder, so sorting the full paths orders the entries by file
            ' name.
            Array.Sort(Dateien)
            For Each Datei As String In Dateien
                Name = UCase(IO.Path.GetFileName(Datei))
                ' Gleich lang, gleicher Anfang und gleiches Ende wie das Muster, an Stelle "#" die Nummer.
                If Len(Name) = Len(Muster) + 1 And Mid(Name, 1, POS - 1) = Mid(Muster, 1, POS - 1) And _
                   Mid(Name, POS + 2) = Mid(Muster, POS + 1) And IsNumeric(Mid(Name, POS, 2)) Then
                    ' Val turns the two digits into a number, so "03" is stored as "0003". The
                    ' entry text before "|" keeps the file's original case.
                    Combo.Items.Add(IO.Path.GetFileNameWithoutExtension(Datei) & "|" & Format(Val(Mid(Name, POS, 2)), "0000"))
                End If
            Next
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Legt das Word-Dokument zur aktuellen Datendatei an: Vorlage Nummer iVorlage kopieren nach
    ''' &lt;Datendatei mit "." -&gt; "_"&gt;.DOC, Word_Dokument_Erstellen füllt es, danach bekommen Daten- und
    ''' Word-Datei dieselbe Zeit und werden gesperrt. Setzt eine gespeicherte Datendatei mit Berechnet = 2
    ''' voraus.
    ''' </summary>
    Public Sub WORDDokumentAnlegen(ByVal F As Form, ByVal StatusBarPanelDateinamen As StatusBarPanel, ByVal iVorlage As Integer)
        ' Four guards run first: no data file, not calculated, unsaved changes and a missing
        ' template. Each guard shows a stop message and jumps to the end label, where TopMost and
        ' the cursor are reset.
        Dim Entsperrt As Boolean
        Dim DATEI As String
        Dim DATEIA As String
        Dim DATUMNOW As Date
        Dim POS As Integer
        Dim fnr As Integer

        Utility_ErrPos = "01:WORDDokumentAnlegen"
        Cursor.Current = Cursors.WaitCursor

        If Utility_AktuelleDatendatei = "" Then
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 34)
            Utility_Result = MessageBox.Show(F, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            GoTo WORDDokumentAnlegen_Ende
        End If

        Utility_ErrPos = "02:WORDDokumentAnlegen"
        ' Only Berechnet = 2 counts as calculated; every other value blocks creation.
        If bau.Berechnet <> 2 Then
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 35)
            Utility_Result = MessageBox.Show(F, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            GoTo WORDDokumentAnlegen_Ende
        End If

        Utility_ErrPos = "03:WORDDokumentAnlegen"
        If Utility_MussModulGespeichertWerden = True Then
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 36)
            Utility_Result = MessageBox.Show(F, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            GoTo WORDDokumentAnlegen_Ende
        End If

        Utility_ErrPos = "04:WORDDokumentAnlegen"
        ' The "?" becomes the two-digit print language and the "#" becomes the two-digit template
        ' number. For example, iVorlage 3 gives "03", matching the "|0003" entries built by
        ' LeseDeckblattVorlagen.
        DATEIA = Utility_ProgPfadSystemVorlagen & Utility_WordVorlage
        UTILITYStringReplace("?", Format(Utility_DruckSprache, "00"), DATEIA)
        UTILITYStringReplace("#", Format(iVorlage, "00"), DATEIA)
        If UTILITYFindeDatei(DATEIA, "") = False Then
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 25) & Utility_NL & DATEIA
            Utility_Result = MessageBox.Show(F, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            GoTo WORDDokumentAnlegen_Ende
        End If

        Utility_ErrPos = "05:WORDDokumentAnlegen"
        ' Only the last "." is replaced. For example, "C:\D\TEIL.CSH" becomes "C:\D\TEIL_CSH.DOC".
        DATEI = Trim(UTILITYPfadUCase(Utility_AktuelleDatendatei))
        POS = InStrRev(DATEI, ".")
        Mid(DATEI, POS, 1) = "_"
        DATEI = DATEI & ".DOC"

        Utility_ErrPos = "06:WORDDokumentAnlegen"
        If UTILITYFindeDatei(DATEI, "") Then
            ' Ein vorhandenes Dokument, das nicht mit der Datendatei zusammen gestempelt wurde, wird
            ' nur nach Rückfrage ersetzt.
            If System.IO.File.GetLastWriteTime(DATEI) <> System.IO.File.GetLastWriteTime(Utility_AktuelleDatendatei) Then
                Utility_Titel = UDIALOG(0, 1) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = UDIALOG(0, 28) & Utility_NL & UDIALOG(0, 37) & Utility_NL & DATEI & Utility_NL
                Utility_Meldung = Utility_Meldung & Utility_NL & UDIALOG(0, 33)
                Utility_Result = MessageBox.Show(F, Utility_Meldung, Utility_Titel, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                F.Refresh()
                If Utility_Result = DialogResult.No Then GoTo WORDDokumentAnlegen_Ende
            End If
            ' The locks are released so the old document can be deleted. If the delete fails, both
            ' files are locked again before leaving, which restores the previous lock state.
            Entsperrt = UTILITYDatenUndWORDDateiENTSperren("")
            If UTILITYLoescheDatei(DATEI, True, False, "") = False Then
                Entsperrt = UTILITYDatenUndWORDDateiSperren(Utility_AktuelleDatendatei, DATEI)
                GoTo WORDDokumentAnlegen_Ende
            End If
            ' The old Word file is gone, so the status bar now shows only the data file.
            StatusBarPanelDateinamen.Text = Trim(Utility_AktuelleDatendatei)
        End If

        Utility_ErrPos = "07:WORDDokumentAnlegen"
        Try
            ' The copy overwrites any file of that name. Setting the attributes to Normal clears a
            ' read-only flag inherited from the template, so the copy can be written.
            System.IO.File.Copy(DATEIA, DATEI, True)
            System.IO.File.SetAttributes(DATEI, System.IO.FileAttributes.Normal)
        Catch
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 38) & Utility_NL & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
            Utility_Result = MessageBox.Show(F, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ' DATEI is emptied before relocking, so the new lock does not name the failed copy.
            DATEI = ""
            Entsperrt = UTILITYDatenUndWORDDateiENTSperren("")
            Entsperrt = UTILITYDatenUndWORDDateiSperren(Utility_AktuelleDatendatei, DATEI)
            StatusBarPanelDateinamen.Text = Trim(Utility_AktuelleDatendatei)
            GoTo WORDDokumentAnlegen_Ende
        End Try

        Utility_ErrPos = "08:WORDDokumentAnlegen"
        ' Entsperrt is reused here to hold whether the document was filled successfully. TopMost
        ' brings the form back in front after Word has run.
        Entsperrt = Word_Dokument_Erstellen(F, DATEI)
        F.TopMost = True
        F.Refresh()

        ' On failure, the partly filled copy is deleted and DATEI is emptied, so the relock below
        ' covers only the data file.
        If Entsperrt = False Then
            If UTILITYFindeDatei(DATEI, "") Then
                UTILITYLoescheDatei(DATEI, True, False, "")
                DATEI = ""
            End If
            Entsperrt = UTILITYDatenUndWORDDateiENTSperren("")
            Entsperrt = UTILITYDatenUndWORDDateiSperren(Utility_AktuelleDatendatei, DATEI)
            GoTo WORDDokumentAnlegen_Ende
        End If

        Utility_ErrPos = "09:WORDDokumentAnlegen"
        UTILITYDatenUndWORDDateiENTSperren("")
        ' The current Word file is recorded only after the document was filled successfully.
        Utility_AktuelleWORDDatendatei = DATEI
        StatusBarPanelDateinamen.Text = Trim(Utility_AktuelleDatendatei) & " [" & Utility_AktuelleWORDDatendatei & "]"

        ' Dieselbe Zeit auf beide Dateien, damit der Vergleich vor dem nächsten Anlegen sie gleich findet.
        Utility_ErrPos = "10:WORDDokumentAnlegen"
        DATUMNOW = System.DateTime.Now
        ' A failure in any one stamp shows message 41 and skips the stamps after it, but creation
        ' still continues. The times may then differ, so the next call will ask before replacing
        ' the document.
        Try
            System.IO.File.SetCreationTime(Utility_AktuelleDatendatei, DATUMNOW)
            System.IO.File.SetLastAccessTime(Utility_AktuelleDatendatei, DATUMNOW)
            System.IO.File.SetLastWriteTime(Utility_AktuelleDatendatei, DATUMNOW)
            System.IO.File.SetCreationTime(Utility_AktuelleWORDDatendatei, DATUMNOW)
            System.IO.File.SetLastAccessTime(Utility_AktuelleWORDDatendatei, DATUMNOW)
            System.IO.File.SetLastWriteTime(Utility_AktuelleWORDDatendatei, DATUMNOW)
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 41) & Utility_NL & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
            Utility_Result = MessageBox.Show(F, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try

        Utility_ErrPos = "11:WORDDokumentAnlegen"
        Entsperrt = UTILITYDatenUndWORDDateiENTSperren("")
        ' Both files are locked again, this time including the new Word document.
        Entsperrt = UTILITYDatenUndWORDDateiSperren(Utility_AktuelleDatendatei, Utility_AktuelleWORDDatendatei)

        Utility_ErrPos = "12:WORDDokumentAnlegen"
        ' The log line for message 44 is appended whether or not the message box is shown. Both
        ' boxes appear only when Utility_WORDDokumentAnlegenVonOben is 0.
        If Utility_WordLogDateiGeschrieben = True Then
            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = UDIALOG(0, 42) & Utility_NL & UDIALOG(0, 43) & Utility_NL & Utility_WordLogDatei
            If Utility_WORDDokumentAnlegenVonOben = 0 Then Utility_Result = MessageBox.Show(F, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = UDIALOG(0, 44)
            If Utility_WORDDokumentAnlegenVonOben = 0 Then Utility_Result = MessageBox.Show(F, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Information)
            fnr = FreeFile()
            FileOpen(fnr, Utility_WordLogDatei, OpenMode.Append, OpenAccess.Write)
            PrintLine(fnr, UDIALOG(0, 44))
            FileClose(fnr)
        End If

WORDDokumentAnlegen_Ende:
        ' Every exit path passes through this label, so TopMost and the wait cursor are always
        ' reset here.
        F.TopMost = False
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Schreibt den Bauteil-Record der aktuellen Datendatei im Format dieses Programms zurück
    ''' (BABSY32 fordert es über VBREG Modul/AendernVonOben an).
    ''' </summary>
    Public Sub BauteilBufferAendern()
        ' Returns silently when no data file is open. The identity fields are stamped into bau
        ' before it is written.
        Dim fn As Integer

        Utility_ErrPos = "01:BauteilBufferAendern"
        If Utility_AktuelleDatendatei = "" Then Exit Sub

        bau.ProgName = Utility_ProgName
        bau.ModulVersion = Utility_ModulVersion
        bau.ModulVersionIntern = Utility_ModulVersionIntern
        bau.DatenDateiEndung = Utility_DatenDateiEndung

        Utility_ErrPos = "02:BauteilBufferAendern"
        UTILITYDatenUndWORDDateiENTSperren("")
        Try
            ' The old file is deleted first because opening in Binary mode does not truncate.
            ' Bytes beyond a shorter new record would otherwise remain at the end. If anything in
            ' the Try fails, the error is swallowed and Utility_MussModulGespeichertWerden keeps
            ' its value.
            UTILITYLoescheDatei(Utility_AktuelleDatendatei, True, False, "")
            fn = FreeFile()
            FileOpen(fn, Utility_AktuelleDatendatei, OpenMode.Binary)
            FilePut(fn, bau)
            FileClose(fn)
            Utility_MussModulGespeichertWerden = False
        Catch
        End Try
        ' The relock runs whether or not the write succeeded.
        UTILITYDatenUndWORDDateiSperren(Utility_AktuelleDatendatei, Utility_AktuelleWORDDatendatei)

    End Sub

End Module
