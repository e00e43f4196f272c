' Loads the current component record from the binary data file into the shared bau record, and
' manages the companion Word document. Both files are kept locked against other access by holding
' them open under file numbers stored in module fields. UTILITYBauteilRecordBelegen checks that
' the file is present, not in use and from the same program, reads the record and then locks both
' files. Word operations first release only the Word lock, run Word, then call
' UTILITYDatenUndWORDDateiSperren again to re-lock. On most failures the current data and Word
' paths are cleared so later calls see no current file.
Option Strict Off
Option Explicit On

Imports System.IO
Imports Microsoft.Office.Interop
Imports System.Reflection


Partial Public Module Utility

    ''' <summary>
    ''' When True, UTILITYWORDDokumentDruckenAnzeigen only shows a notice and returns 0 without
    ''' printing or opening anything.
    ''' </summary>
    Public Utility_MussModulGespeichertWerden As Boolean
    ''' <summary>
    ''' File number that UTILITYDatenUndWORDDateiSperren leaves open to hold the data file lock; it
    ''' is closed by UTILITYDatenUndWORDDateiENTSperren or by the next lock call.
    ''' </summary>
    Public Utility_AktuelleDatendateiOpenIO As Integer
    ''' <summary>
    ''' Same role as the data file number, but for the Word document lock.
    ''' </summary>
    Public Utility_AktuelleWORDDatendateiOpenIO As Integer

    ''' <summary>
    ''' Returns True only after the record has been read into bau; every failure jumps to Ausgang
    ''' with the default False, and most failures also clear both current paths.
    ''' </summary>
    Public Function UTILITYBauteilRecordBelegen(woher As String) As Boolean
        Dim Datenbank As String = ""
        Dim WordDatenbank As String = ""

        UTILITYBauteilRecordBelegen = False

        ' woher is ByVal, so trimming and upper-casing it changes nothing for the caller. Only
        ' "MAIN" in any case requires the current data path to be set and found on disk.
        woher = Trim(woher.ToUpper)
        If woher = "MAIN" Then
            If Not Utility_AktuelleDatendatei = "" Then
                If UTILITYFindeDatei(Utility_AktuelleDatendatei, "") = False Then GoTo Ausgang
            Else
                GoTo Ausgang
            End If
        End If
        Datenbank = Utility_AktuelleDatendatei

        ' A file reported as in use ends the load, and the current paths are emptied so no stale
        ' file stays selected.
        If UTILITYDateiImZugriff(Datenbank, "BauBelegen") = True Then
            Utility_AktuelleDatendatei = ""
            Utility_AktuelleWORDDatendatei = ""
            GoTo Ausgang
        End If

        WordDatenbank = Utility_AktuelleWORDDatendatei
        ' The Word document is optional, and an empty path skips its in-use check.
        If Not WordDatenbank = "" Then
            If UTILITYDateiImZugriff(WordDatenbank, "BauBelegen") = True Then
                Utility_AktuelleDatendatei = ""
                Utility_AktuelleWORDDatendatei = ""
                GoTo Ausgang
            End If
        End If

        Dim Modul As ModulErbse
        Dim ihr As String
        Dim ich As String
        Dim fn As Integer

        Modul = New ModulErbse
        ihr = ""
        ich = ""
        ' The first pass reads only a ModulErbse record from the start of the file, so the program
        ' name can be compared before the shared bau is overwritten.
        Try
            fn = FreeFile()
            FileOpen(fn, Datenbank, OpenMode.Binary)
            FileGet(fn, Modul)
            FileClose(fn)

            Try
                ' The names are trimmed and compared without regard to case, so "abc " matches
                ' "ABC". A mismatch shows both names with their internal versions and aborts.
                If Not UCase(Trim(Modul.ProgName)) = UCase(Trim(bau.ProgName)) Then
                    ihr = bau.ProgName & " (" & bau.ModulVersionIntern & ")"
                    ich = Modul.ProgName & " (" & Modul.ModulVersionIntern & ")"

                    Utility_Titel = UDIALOG(0, 0) & " [BauteilRecordBelegen]"
                    Utility_Meldung = UDIALOG(0, 96) & Utility_NL
                    Utility_Meldung = Utility_Meldung & UDIALOG(0, 97) & ihr & Utility_NL
                    Utility_Meldung = Utility_Meldung & UDIALOG(0, 98) & ich
                    Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)

                    Utility_AktuelleDatendatei = ""
                    Utility_AktuelleWORDDatendatei = ""
                    GoTo Ausgang
                End If
            Catch ex As Exception
            End Try

        Catch ex As Exception
            ' If the first read fails, the handle is closed and control falls through to the full
            ' read, which reports its own error if the file is still unreadable.
            Try
                FileClose(fn)
            Catch
            End Try
        End Try

        ' The second read overwrites the shared bau from the start of the same file. It is reached
        ' only when the names matched or the name check could not run.
        Try
            fn = FreeFile()
            FileOpen(fn, Datenbank, OpenMode.Binary)
            FileGet(fn, bau)
            FileClose(fn)

            ACHTUNG_ACHTUNG_ACHTUNG_BauteilbufferOhneRevisionVergroessern("UTILITYBauteilRecordBelegen")

        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [BauteilRecordBelegen (" & woher & ")]"
            Utility_Meldung = UDIALOG(0, 14) & Utility_NL
            Utility_Meldung = Utility_Meldung & "Datei : " & Datenbank & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
            Try
                FileClose(fn)
            Catch
            End Try

            Utility_AktuelleDatendatei = ""
            Utility_AktuelleWORDDatendatei = ""
            GoTo Ausgang
        End Try

        ' The result of the lock is ignored. A lock failure has already shown its own message, and
        ' the function still returns True.
        If UTILITYDatenUndWORDDateiSperren(Datenbank, WordDatenbank) Then
        End If

        UTILITYBauteilRecordBelegen = True

Ausgang:

    End Function

    Public Sub ACHTUNG_ACHTUNG_ACHTUNG_BauteilbufferOhneRevisionVergroessern(woher As String)
        Utility_ErrPos = "01:ACHTUNG_ACHTUNG_ACHTUNG_BauteilbufferOhneRevisionVergroessern"

        Utility_ErrPos = "99:ACHTUNG_ACHTUNG_ACHTUNG_BauteilbufferOhneRevisionVergroessern"
    End Sub

    ''' <summary>
    ''' Returns True unless opening either file throws. Each failure shows a message and sets False,
    ''' but the Word file is still tried after a data file failure.
    ''' </summary>
    Public Function UTILITYDatenUndWORDDateiSperren(DatenDatei As String, WORDDatenDatei As String) As Boolean
        Utility_ErrPos = "01:UTILITYDatenUndWORDDateiSperren"

        UTILITYDatenUndWORDDateiSperren = True

        ' When Utility_DummyWordAktiv is -1, nothing is closed or opened and the result is True.
        If Utility_DummyWordAktiv = -1 Then
            Exit Function
        End If

        ' Closing any earlier handles before reopening lets this run again after every Word
        ' operation without piling up open file numbers.
        Try
            FileClose(Utility_AktuelleDatendateiOpenIO)
        Catch ex As Exception
            'das ist OK, weil die Datei schon geschlossen sein kann
        End Try

        Try
            FileClose(Utility_AktuelleWORDDatendateiOpenIO)
        Catch ex As Exception
            'das ist OK, weil die Datei schon geschlossen sein kann
        End Try

        Try
            If Not DatenDatei = "" Then
                Utility_AktuelleDatendateiOpenIO = FreeFile()
                ' Read access with LockReadWrite means any other open of this file, by any
                ' process, is refused for as long as this number stays open.
                FileOpen(Utility_AktuelleDatendateiOpenIO, DatenDatei, OpenMode.Binary, OpenAccess.Read, OpenShare.LockReadWrite)
                ' The flag 0 records the file as taken. The release function passes 1 for the same
                ' path.
                UTILITYDateiImZugriffDatenbank(0, DatenDatei)
            End If
        Catch ex As Exception
            UTILITYDatenUndWORDDateiSperren = False
            Utility_Titel = UDIALOG(0, 0) & " [DatenDokumentSperren]"
            Utility_Meldung = UDIALOG(0, 16) & Utility_NL
            Utility_Meldung = Utility_Meldung & "Datei : " & DatenDatei & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
        End Try

        Try
            If Not WORDDatenDatei = "" Then
                Utility_AktuelleWORDDatendateiOpenIO = FreeFile()
                ' Input mode is used for the Word file; only the share lock is needed here.
                FileOpen(Utility_AktuelleWORDDatendateiOpenIO, WORDDatenDatei, OpenMode.Input, OpenAccess.Read, OpenShare.LockReadWrite)
                UTILITYDateiImZugriffDatenbank(0, WORDDatenDatei)
            End If
        Catch ex As Exception
            UTILITYDatenUndWORDDateiSperren = False
            Utility_Titel = UDIALOG(0, 0) & " [WORDDokumentSperren]"
            Utility_Meldung = UDIALOG(0, 15) & Utility_NL
            Utility_Meldung = Utility_Meldung & "Datei : " & WORDDatenDatei & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
        End Try

        Exit Function

    End Function

    ''' <summary>
    ''' Always returns True. "NURDATENENTSPERREN" releases only the data file, "NURWORDENTSPERREN"
    ''' only the Word file, and any other value, including the empty default, releases both.
    ''' </summary>
    Public Function UTILITYDatenUndWORDDateiENTSperren(Optional aktion As String = "") As Boolean
        Utility_ErrPos = "01:UTILITYDatenUndWORDDateiENTSperren"

        UTILITYDatenUndWORDDateiENTSperren = True

        aktion = aktion.ToUpper

        If Utility_DummyWordAktiv = -1 Then
            Exit Function
        End If

        If aktion = "NURDATENENTSPERREN" Then
            Try
                FileClose(Utility_AktuelleDatendateiOpenIO)
                ' If FileClose throws, this release call is skipped as well, because both lines
                ' are in the same Try.
                UTILITYDateiImZugriffDatenbank(1, Utility_AktuelleDatendatei)
            Catch ex As Exception
                'das ist OK, weil die Datei schon geschlossen sein kann
            End Try
            Exit Function
        End If


        If aktion = "NURWORDENTSPERREN" Then
            Try
                FileClose(Utility_AktuelleWORDDatendateiOpenIO)
                UTILITYDateiImZugriffDatenbank(1, Utility_AktuelleWORDDatendatei)
            Catch ex As Exception
                'das ist OK, weil die Datei schon geschlossen sein kann
            End Try
            Exit Function
        End If

        ' Each file is released in its own Try, so a failed close on the data file does not stop
        ' the Word file from being released.
        Try
            FileClose(Utility_AktuelleDatendateiOpenIO)
            UTILITYDateiImZugriffDatenbank(1, Utility_AktuelleDatendatei)
        Catch ex As Exception
            'das ist OK, weil die Datei schon geschlossen ist
        End Try

        Try
            FileClose(Utility_AktuelleWORDDatendateiOpenIO)
            UTILITYDateiImZugriffDatenbank(1, Utility_AktuelleWORDDatendatei)
        Catch ex As Exception
            'das ist OK, weil die Datei schon geschlossen sein kann
        End Try

        Exit Function

    End Function

    ''' <summary>
    ''' Returns 0 when the work is done, when unsaved changes block it, or when aktion is neither
    ''' PRINT nor OPEN. It returns 2 when no Word path is set, 3 when the file is missing, 4 when
    ''' printing fails and 5 when opening fails.
    ''' </summary>
    Public Function UTILITYWORDDokumentDruckenAnzeigen(F As Form, aktion As String) As Integer
        Dim OK As Boolean
        Dim ihr As String = ""

        Utility_ErrPos = "01:UTILITYWORDDokumentDruckenAnzeigen"

        UTILITYWORDDokumentDruckenAnzeigen = 0

        ' Every early exit goes through Ausgang, where the cursor is reset.
        Cursor.Current = Cursors.WaitCursor

        aktion = aktion.ToUpper

        Utility_ErrPos = "03:UTILITYWORDDokumentDruckenAnzeigen"

        If Utility_AktuelleWORDDatendatei = "" Then
            Utility_Titel = UDIALOG(0, 1) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 53)
            Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
            UTILITYWORDDokumentDruckenAnzeigen = 2
            GoTo Ausgang
        End If

        Utility_ErrPos = "04:UTILITYWORDDokumentDruckenAnzeigen"

        If Not UTILITYFindeDatei(Utility_AktuelleWORDDatendatei, "") Then
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 54)
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
            UTILITYWORDDokumentDruckenAnzeigen = 3
            GoTo Ausgang
        End If

        Utility_ErrPos = "05:UTILITYWORDDokumentDruckenAnzeigen"

        ' Unsaved module data stops both actions, and the result stays 0, the same as success.
        If Utility_MussModulGespeichertWerden = True Then
            Utility_Titel = UDIALOG(0, 1) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 117)
            Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
            GoTo Ausgang
        End If


        If aktion = "PRINT" Then
            Try
                Utility_ErrPos = "06:UTILITYWORDDokumentDruckenAnzeigen"
                ' The Word lock must be released first, because its LockReadWrite share mode would
                ' stop Word from opening the file. The data file stays locked.
                OK = UTILITYDatenUndWORDDateiENTSperren("NURWORDENTSPERREN")

                Utility_ErrPos = "07:UTILITYWORDDokumentDruckenAnzeigen"

                ' The object is declared as Object, so the calls are late bound, which Option
                ' Strict Off permits.
                Dim oWord As Object = New Word.Application
                Try
                oWord.windowstate = Word.WdWindowState.wdWindowStateMaximize
                oWord.visible = True
                oWord.Documents.Open(filename:=Utility_AktuelleWORDDatendatei, readonly:=True)
                ' With Background False, PrintOut returns only after the job is spooled, so the
                ' Close and Quit that follow do not cut it short.
                oWord.ActiveDocument.PrintOut(Background:=False)
                oWord.ActiveDocument.Close(SaveChanges:=False)
                Finally
                    ' Word is quit even when opening or printing throws; the exception then
                    ' reaches the outer Catch.
                    oWord.Quit()
                End Try
                oWord = Nothing

                Utility_ErrPos = "08:UTILITYWORDDokumentDruckenAnzeigen"

                OK = UTILITYDatenUndWORDDateiSperren(Utility_AktuelleDatendatei, Utility_AktuelleWORDDatendatei)

            Catch ex As Exception
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = UDIALOG(0, 55) & Utility_NL
                Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
                Utility_Meldung = Utility_Meldung & ex.Message
                Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
                ' The files are re-locked on failure too, so an error does not leave the Word file
                ' unlocked.
                OK = UTILITYDatenUndWORDDateiSperren(Utility_AktuelleDatendatei, Utility_AktuelleWORDDatendatei)
                UTILITYWORDDokumentDruckenAnzeigen = 4
                GoTo Ausgang
            End Try
        End If

        If aktion = "OPEN" Then
            Try
                Utility_ErrPos = "09:UTILITYWORDDokumentDruckenAnzeigen"
                OK = UTILITYDatenUndWORDDateiENTSperren("NURWORDENTSPERREN")

                Utility_ErrPos = "10:UTILITYWORDDokumentDruckenAnzeigen"
                ' The form is hidden for as long as Word runs and is shown again on both the
                ' success and the error path.
                F.TopMost = True
                F.Hide()

                Utility_ErrPos = "11:UTILITYWORDDokumentDruckenAnzeigen"
                Dim OpenWordProcess As New System.Diagnostics.Process
                OpenWordProcess.StartInfo.FileName = "WINWORD.EXE"
                ' The quotes keep a path that contains spaces together as one argument.
                OpenWordProcess.StartInfo.Arguments = "/W " & """" & Utility_AktuelleWORDDatendatei & """"
                OpenWordProcess.StartInfo.CreateNoWindow = False
                OpenWordProcess.StartInfo.WindowStyle = ProcessWindowStyle.Maximized
                OpenWordProcess.Start()
                ' WaitForExit blocks the calling thread until the user closes Word, so re-locking
                ' happens only after Word has released the file.
                OpenWordProcess.WaitForExit()
                OpenWordProcess.Close()

                Utility_ErrPos = "12:UTILITYWORDDokumentDruckenAnzeigen"
                OK = UTILITYDatenUndWORDDateiSperren(Utility_AktuelleDatendatei, Utility_AktuelleWORDDatendatei)

                Utility_ErrPos = "13:UTILITYWORDDokumentDruckenAnzeigen"
                F.Show()
                ' Setting TopMost to True and then False brings the form to the front without
                ' leaving it pinned above other windows.
                F.TopMost = True
                F.TopMost = False
                F.Refresh()

            Catch ex As Exception
                ' The form may already be hidden when the exception occurs, so it is restored
                ' before the message is shown.
                F.Show()
                F.TopMost = True
                F.TopMost = False
                F.Refresh()

                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = UDIALOG(0, 56) & Utility_NL
                Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
                Utility_Meldung = Utility_Meldung & ex.Message
                Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
                OK = UTILITYDatenUndWORDDateiSperren(Utility_AktuelleDatendatei, Utility_AktuelleWORDDatendatei)
                UTILITYWORDDokumentDruckenAnzeigen = 5
                GoTo Ausgang
            End Try
        End If

Ausgang:

        Utility_ErrPos = "99:UTILITYWORDDokumentDruckenAnzeigen"

        Cursor.Current = Cursors.Default

        Exit Function

    End Function


    ''' <summary>
    ''' Returns -1 when both files exist and their last write times differ. It returns 0 when either
    ''' file is missing, when the times are equal or when an error occurs.
    ''' </summary>
    Public Function UTILITYWORDSonderausdruck(Datendatei As String, Worddatei As String) As Integer

        UTILITYWORDSonderausdruck = 0

        Try

            Utility_ErrPos = "01:UTILITYWORDSonderausdruck"

            If UTILITYFindeDatei(Datendatei, "") = False Then GoTo Ausgang
            If UTILITYFindeDatei(Worddatei, "") = False Then GoTo Ausgang

            Utility_ErrPos = "02:UTILITYWORDSonderausdruck"

            Dim ImDateisystemGeaendertDateiDatenbank As DateTime = System.IO.File.GetLastWriteTime(Datendatei)
            Dim ImDateisystemGeaendertDateiWord As DateTime = System.IO.File.GetLastWriteTime(Worddatei)

            ' The times must match exactly: if the Word file was written even one tick later than
            ' the data file, the result is -1.
            If Not ImDateisystemGeaendertDateiWord = ImDateisystemGeaendertDateiDatenbank Then UTILITYWORDSonderausdruck = -1

        Catch ex As Exception

            ' An error also yields 0, so callers can tell it apart from equal times only by the
            ' message shown.
            UTILITYWORDSonderausdruck = 0

            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)

        End Try

Ausgang:

        Utility_ErrPos = "99:UTILITYWORDSonderausdruck"
        Exit Function

    End Function

End Module
