' Starts outside programs from the form: ModulStarten runs a module executable, first copying it
' from Utility_SourcePfad when it is missing in its working path. ModulWORDStarten opens a
' document in Word and records its path and last write time in the InfoWORD list. ModulPDFStarten
' opens a file with its associated program. When a Word process ends, WORDProcessExited compares
' each recorded time with the file's current write time, calls VorhandeneDaten on the first
' change, then empties the list. Every method sets Utility_ErrPos before each step so the shared
' error message can name where a failure happened.
Partial Public Class START
  Inherits System.Windows.Forms.Form

#Region "Modul Starten"
  Private Sub ModulStarten(ModulName As String, Datei As String)
    Dim TempVorstufe As String = ""
    Dim TempGespeichert As String = ""
    Dim Befehl As String = ""
    Dim ZS As Integer

    Utility_ErrPos = "01:ModulStarten"
    '*** Spezial - Behandlung [S][K]
    Befehl = UCase(Trim(Datei))
    ' For "[S][K]" the module in the working path is deleted when a file of the same name exists
    ' in Utility_SourcePfad, so the copy step below always replaces it with a fresh copy; errors
    ' from Kill are ignored.
    If Befehl = "[S][K]" Then
      If UTILITYFindeDatei(ModulName, "") = True Then
        ' Only the text after the last backslash is appended to Utility_SourcePfad, e.g.
        ' "C:\Work\mod.exe" gives Utility_SourcePfad & "mod.exe"; with no backslash LastIndexOf
        ' returns -1 and the whole name is used.
        ZS = ModulName.LastIndexOf("\")
        TempVorstufe = Utility_SourcePfad & Trim(ModulName.Substring(ZS + 1))
        '*** gibt es auch ein ORIGINAL
        If UTILITYFindeDatei(TempVorstufe, "") = True Then
          Try
            Kill(ModulName)
          Catch
          End Try
        End If
      End If
    End If

    '*** ist DATEI noch in BearbeitungsPfad vorhanden wenn nicht KOPIEREN
    Utility_ErrPos = "02:ModulStarten"
    If UTILITYFindeDatei(ModulName, "") = False Then
      ZS = ModulName.LastIndexOf("\")
      TempVorstufe = Utility_SourcePfad & Trim(ModulName.Substring(ZS + 1))
      '*** gibt es auch ein ORIGINAL
      If UTILITYFindeDatei(TempVorstufe, "") = True Then
        Try
          Utility_ErrPos = "03:ModulStarten"
          ' The status bar text is saved here and put back on success and on failure, so the copy
          ' message shows only while FileCopy runs.
          TempGespeichert = StatusBarPanelDateinamen.Text
          Utility_Meldung = UDIALOG(0, 50)
          StatusBarPanelDateinamen.Text = Utility_Meldung & " [" & TempVorstufe & " -> " &
                                          ModulName & "]"
          Cursor.Current = Cursors.WaitCursor
          FileCopy(TempVorstufe, ModulName)
          Cursor.Current = Cursors.Default
          StatusBarPanelDateinamen.Text = TempGespeichert
        Catch ex As Exception
          Cursor.Current = Cursors.Default
          StatusBarPanelDateinamen.Text = TempGespeichert
          Utility_Titel = MDIALOG(1, 0) & " [" & Utility_ErrPos & "]"
          Utility_Meldung = MDIALOG(1, 4) & Utility_NL
          Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
          Utility_Meldung += ex.Message
          Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
          ' A failed copy ends the method without starting anything.
          Exit Sub
        End Try
      End If
    End If

    '*** gibt es das Programm im Zielpfad
    Utility_ErrPos = "04:ModulStarten"
    ' Checked again after the copy, so a module that is neither present nor available to copy ends
    ' in an error message.
    If UTILITYFindeDatei(ModulName, "") = False Then
      Utility_Titel = MDIALOG(1, 0)
      Utility_Meldung = MDIALOG(1, 3) & Utility_NL
      Utility_Meldung += ModulName
      Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
      Exit Sub
    End If

    '*** Module starten
    Try
      Utility_ErrPos = "05:ModulStarten"
      Me.TopMost = False
      ' Befehl was taken from the unquoted Datei before this point. Arguments become the quoted
      ' Datei, "BABSY32" and UTILITY_DasWievielteBABSY32, e.g. Datei x and value 2 give "x"
      ' BABSY32 2; for "[S]" and "[S][K]" they are cleared so the module starts without arguments.
      Datei = Chr(34) & Datei & Chr(34)
      Datei += " BABSY32"
      Datei = Datei & " " & UTILITY_DasWievielteBABSY32
      '*** Steuerprogramm
      If Befehl = "[S]" Then
        Datei = ""
      End If
      '*** Steuerprogramm mit KopierFunktionen
      If Befehl = "[S][K]" Then
        Datei = ""
      End If
      Dim myModulProcess As Process = Process.Start(ModulName, Datei)
      ' Only the Process object is released; the started module keeps running and is not waited
      ' for.
      If myModulProcess IsNot Nothing Then myModulProcess.Dispose()
    Catch ex As Exception
      Utility_Titel = MDIALOG(1, 0) & " [" & Utility_ErrPos & "]"
      Utility_Meldung = MDIALOG(1, 4) & Utility_NL
      Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
      Utility_Meldung += ex.Message
      Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
    End Try
  End Sub

  '*** Word öffnen (neue Version)
  Private Sub ModulWORDStarten(Datei As String)
    Dim myLastWriteTime As DateTime
    '*** gibt es die Datei
    Utility_ErrPos = "01:ModulWORDStarten"
    If UTILITYFindeDatei(Datei, "") = False Then
      Utility_Titel = MDIALOG(1, 0)
      Utility_Meldung = MDIALOG(1, 50) & Utility_NL
      Utility_Meldung += Datei
      Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
      Exit Sub
    End If

    '*** Im Listenfeld nachhalten, welche Files geöffnet worden waren
    Utility_ErrPos = "02:ModulWORDStarten"
    ' Each entry is stored as path, "|" and write time as text; WORDProcessExited splits at the
    ' last "|" and compares that text with the current time.
    myLastWriteTime = System.IO.File.GetLastWriteTime(Datei)
    InfoWORD.Items.Add(Datei & "|" & myLastWriteTime)

    '*** Word starten
    Try
      Utility_ErrPos = "03:ModulWORDStarten"
      Dim myProcess As Process = New Process()
      ' Start Word with a document
      myProcess.StartInfo.FileName = "WINWORD.EXE"
      myProcess.StartInfo.Arguments = "/W " & Chr(34) & Datei & Chr(34)
      myProcess.StartInfo.CreateNoWindow = False
      myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Maximized
      myProcess.Start()

      Utility_ErrPos = "04:ModulWORDStarten"
      ' The handler is attached after Start, and Exited is raised only because EnableRaisingEvents
      ' is set to True next.
      AddHandler myProcess.Exited, AddressOf WORDProcessExited

      '*** Activate the Exited event
      myProcess.EnableRaisingEvents = True
    Catch ex As Exception
      Utility_Titel = MDIALOG(1, 0) & " [" & Utility_ErrPos & "]"
      Utility_Meldung = MDIALOG(1, 4) & Utility_NL
      Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
      Utility_Meldung += ex.Message
      Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
    End Try
  End Sub

  '*** Acrobat Reader öffnen
  Private Sub ModulPDFStarten(Datei As String)
    '*** gibt es die Datei
    Utility_ErrPos = "01:ModulPDFStarten"
    If UTILITYFindeDatei(Datei, "") = False Then
      Utility_Titel = MDIALOG(1, 0)
      Utility_Meldung = MDIALOG(1, 50) & Utility_NL
      Utility_Meldung += Datei
      Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
      Exit Sub
    End If

    '*** PDF starten
    Try
      Utility_ErrPos = "02:ModulPDFStarten"
      ' Using disposes the Process object right after Start; the opened program keeps running. The
      ' file name with the "Open" verb lets the shell pick the program registered for the file
      ' type.
      Using myProcess As Process = New Process()
      myProcess.StartInfo.FileName = Datei
      myProcess.StartInfo.Verb = "Open"
      myProcess.StartInfo.CreateNoWindow = False
      myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Maximized
      myProcess.Start()
      End Using
      Utility_ErrPos = "03:ModulPDFStarten"
    Catch ex As Exception
      Utility_Titel = MDIALOG(1, 0) & " [" & Utility_ErrPos & "]"
      Utility_Meldung = MDIALOG(1, 4) & Utility_NL
      Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
      Utility_Meldung += ex.Message
      Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
    End Try
  End Sub

  '***************************************************************************************************
  '*** Word wieder vorne
  '***************************************************************************************************
  Public Sub WORDProcessExited(ByVal source As Object, ByVal e As EventArgs)

    Dim INTZaehler As Integer
    Dim STRTemp As String = ""
    Dim STRDateiName As String = ""
    Dim INTTrt As Integer
    Dim STRDateiZeit As String = ""
    Dim STRDateiZeitNew As String = ""

    ' Exited is raised on a thread other than the form's, so cross-thread checks are switched off
    ' while the list box and form are used and switched back on at the end.
    Control.CheckForIllegalCrossThreadCalls = False

    Try
      '*** schauen ob eine dieser dateien nach dem öffnen überschrieben wurde?
      Utility_ErrPos = "01:MyProcessExited"

      '*** den Zeitstempel der Dateien überprüfen
      For INTZaehler = 0 To InfoWORD.Items.Count - 1
        ' Each item is read by selecting it. Only the first file whose write time differs triggers
        ' the refresh, and the loop then stops.
        InfoWORD.SelectedIndex = INTZaehler
        STRTemp = InfoWORD.SelectedItem.ToString()
        INTTrt = STRTemp.LastIndexOf("|")
        STRDateiName = Trim(STRTemp.Substring(0, INTTrt))
        STRDateiZeit = Trim(STRTemp.Substring(INTTrt + 1))
        STRDateiZeitNew = System.IO.File.GetLastWriteTime(STRDateiName).ToString()
        If STRDateiZeitNew <> STRDateiZeit Then
          Me.Refresh()
          VorhandeneDaten("AKTUALISIEREN_01:MyProcessExited", 0)
          Exit For
        End If
      Next
      Utility_ErrPos = "02:MyProcessExited"
      ' The list is emptied after any Word process ends, so every entry recorded so far is checked
      ' only once.
      InfoWORD.Items.Clear()
    Catch ex As Exception
      Utility_Titel = MDIALOG(1, 0) & " [" & Utility_ErrPos & "]"
      Utility_Meldung = MDIALOG(1, 4) & Utility_NL
      Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
      Utility_Meldung += ex.Message
      Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
    End Try
    Control.CheckForIllegalCrossThreadCalls = True

  End Sub
#End Region
End Class
