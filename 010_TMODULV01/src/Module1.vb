Option Explicit On
Imports Word = Microsoft.Office.Interop.Word

Module Module1

    ''' <summary>
    ''' The wait window is created when the module is first used. Main places it and sets its texts
    ''' before any setup step runs.
    ''' </summary>
    Public MyWait As New WAIT

    ''' <summary>
    ''' Start des Textmoduls (wie CSHEETV01): Vorbelegung, Modul erlaubt, Update, Datensatz, START.
    ''' </summary>
    <STAThread()>
    Public Sub Main()
        Dim Wert As String = ""
        Dim rt As Integer

        Application.EnableVisualStyles()
        Application.DoEvents()

        Try
            Utility_ErrPos = "01:MAIN"

            'PopUp MeldungsInformation
            UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "PopUp", "0", Wert)
            ' The registry value is compared after trimming and upper-casing. "0" turns pop-ups on
            ' and "1" turns them off. Any other value leaves Utility_PopUp unchanged.
            Wert = Trim(UCase(Wert))
            If Wert = "0" Then Utility_PopUp = True
            If Wert = "1" Then Utility_PopUp = False
            Utility_Arbeitsflaeche = SystemInformation.WorkingArea

            If Utility_PopUp = False Then
                ' With pop-ups off, the wait window is moved off screen (Left = 20000) instead of
                ' being hidden.
                MyWait.Left = 20000
            Else
                ' Aligns the wait window to the top right of the working area, 4 pixels from the
                ' edge. For example, a width of 1920 and a window width of 300 give Left = 1616.
                MyWait.Left = (Utility_Arbeitsflaeche.Width - MyWait.Width) - 4
            End If
            MyWait.StartPosition = FormStartPosition.Manual
            MyWait.Top = 0
            MyWait.Text = "TMODUL"
            MyWait.LabelInfo.Text = "Vorbereitung... / Preparation..."
            MyWait.LabelInfo.Refresh()

            'Utility Vorbelegen
            Utility_ErrPos = "02:MAIN"
            ' A result of 0 means the setup failed, so the module ends before any form is shown.
            rt = UTILITYVorbelegung()
            If rt = 0 Then
                UTILITYModulBeenden("")
                End
            End If

            ' Modul Erlaubt
            Utility_ErrPos = "03:MAIN"
            ' A result of 0 means the module may not run: a critical message is shown and the
            ' process ends.
            rt = UTILITYModulErlaubt(9999, 77, "TMODUL", "", "")
            If rt = 0 Then
                Utility_Titel = UDIALOG(0, 0) & " [PROT]"
                Utility_Meldung = UDIALOG(0, 83)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                UTILITYModulBeenden("")
                End
            End If

            ' Update prüfen
            Utility_ErrPos = "04:MAIN"
            ' A result of -1 means an update is due. If UPDATE.EXE exists, the wait window closes,
            ' the updater starts with "UPDATE|" plus Utility_VBREGProgInit, and the module ends
            ' whether or not the start worked. If the file is missing, only a notice is shown and
            ' start-up continues.
            rt = UTILITYUpdate(Utility_Kommandozeile)
            If rt = -1 Then
                Dim MyUpdate As String = Utility_ProgPfad & "UPDATE.EXE"
                If UTILITYFindeDatei(MyUpdate, "") = True Then
                    MyWait.Close()
                    Try
                        Process.Start(MyUpdate, "UPDATE" & "|" & Utility_VBREGProgInit)
                    Catch
                        Utility_Titel = UDIALOG(0, 0)
                        Utility_Meldung = UDIALOG(0, 47)
                        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                    End Try
                    UTILITYModulBeenden("")
                    End
                Else
                    Utility_Titel = UDIALOG(0, 1)
                    Utility_Meldung = UDIALOG(0, 47)
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
                End If
            End If

            Utility_ErrPos = "06:MAIN"
            ' Unit data is filled before the record is built and before START opens.
            Call Einheiten.UnitDatenBelegen()

            ' Bauteil-Datendatei initialisieren
            Utility_ErrPos = "07:MAIN"
            ' Any argument other than "NURBERECHNETEWERTE" gives a full reset, so "SOLO" starts
            ' from an empty record with default header values.
            BauBlank("SOLO")

            ' Bauteil-Record belegen
            Utility_ErrPos = "08:MAIN"
            ' Fills bau from outside input. A result of 0 ends the module only when it was called
            ' from above to create the Word document or to change the buffer; otherwise START
            ' opens with the blank record.
            rt = UTILITYBauteilRecordBelegen("MAIN")
            If rt = 0 Then
                If Utility_WORDDokumentAnlegenVonOben = -1 Or Utility_BauteilBufferAendernVonOben = -1 Then
                    UTILITYModulBeenden("")
                    End
                End If
            End If

            Utility_ErrPos = "99:MAIN"
            ' Blocks until the START form closes. Main then returns, and the process ends.
            Application.Run(New START)

        Catch
            ' Utility_ErrPos names the last step reached, so for example "04:MAIN" marks a failure
            ' during the update check. The message text is literal and does not depend on the
            ' dialog tables.
            Utility_Titel = "Fehler [" & Utility_ErrPos & "]"
            Utility_Meldung = "Es ist folgender Fehler aufgetreten :" & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

    End Sub

    ''' <summary>
    ''' "NURBERECHNETEWERTE" behält alle Eingaben; sonst wird der Datensatz leer angelegt.
    ''' </summary>
    Public Sub BauBlank(ByVal woher As String)

        ' Upper-casing makes the comparison below independent of case.
        woher = UCase(woher)
        If woher = "NURBERECHNETEWERTE" Then
            ' Keeps every entry and calculated value. Only the two page counters after ENDE are
            ' set.
            GoTo ENDE
        End If

        ' Creates the arrays and empty strings before the header fields are set. Without it, the
        ' Unicode buffers would stay Nothing.
        bau.Initialize()

        bau.ProgName = Utility_ProgName
        bau.ModulVersion = Utility_ModulVersion
        bau.ModulVersionIntern = Utility_ModulVersionIntern
        bau.DatenDateiEndung = Utility_DatenDateiEndung

        bau.Benutzer = Utility_Benutzer(0)
        ' Example layout: "|SN=x|NWUser=y|User=z|Domain=d|", with every value framed by pipes.
        bau.LokalerPC = "|SN=" & Utility_WelvenorNetz & "|NWUser=" & Utility_NWUserName & "|User=" & Utility_UserName & "|Domain=" & Utility_UserDomainName & "|"

        bau.Berechnet = 0
        bau.BerechnetOK = ""

        bau.ModulBezeichnung = "Textmodul 01"
        ' 1600 spaces as the starting content of the all-modules designation.
        bau.ModulBezeichnungAlle = Space(1600)

        ' A new record selects template 1 by default. FormMitWertenBelegen later looks for the
        ' Combo1 entry with this number.
        bau.form1_ivorlage = 1

ENDE:
        ' Runs on both paths, so even a "NURBERECHNETEWERTE" call resets the printout to one sheet
        ' with numbering starting at 0.
        bau.BlattzahlAusdruck = 1
        bau.BeginnBlattNummerierung = 0
    End Sub

    ''' <summary>
    ''' Öffnet die kopierte Vorlage in Word, ersetzt #modul#, #modul1#, #titel1#, #titel2# und
    ''' #TM0#..#TM30# durch die Werte des Datensatzes (leer = "~") und speichert. False, wenn Word
    ''' nicht startet oder ein Schritt scheitert.
    ''' </summary>
    Public Function Word_Dokument_Erstellen(ByVal sender As Object, ByVal WordDatei As String) As Boolean
        Dim myWord As Object = Nothing
        Dim Dispo82 As String
        Dim Fileno As Integer
        Dim i As Integer

        Utility_ErrPos = "01:WordDokumentErstellen"
        Word_Dokument_Erstellen = True

        ' The log file is rebuilt on each run with a single timestamp line, and the written flag
        ' is reset.
        If UTILITYFindeDatei(Utility_WordLogDatei, "") = True Then
            UTILITYLoescheDatei(Utility_WordLogDatei, True, False, "")
        End If
        Utility_WordLogDateiGeschrieben = False
        Fileno = FreeFile()
        FileOpen(Fileno, Utility_WordLogDatei, OpenMode.Output, OpenAccess.Write)
        PrintLine(Fileno, "Logdatei erstell am : " & DateTime.Now)
        FileClose(Fileno)

        Utility_ErrPos = "02:WordDokumentErstellen"
        Try
            ' Created through the interop type but held as Object, so the later Word calls are
            ' late-bound. If Word cannot start, a message is shown and the function returns False
            ' before any file is opened.
            myWord = New Word.Application
        Catch ex As Exception
            Word_Dokument_Erstellen = False
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 40) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
            Utility_Result = MessageBox.Show(sender, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End Try

        Try
            Utility_ErrPos = "03:WordDokumentErstellen"
            ' Opening the file makes it the active document. Every later replace, Save and Close
            ' acts on it through ActiveDocument and ActiveWindow.
            myWord.Documents.Open(filename:=WordDatei)

            Utility_ErrPos = "04:WordDokumentErstellen"
            ' The order of this array is the mapping. Indices 0 to 3 pair with Marken, and index i
            ' from 4 upward pairs with "#TM" & (i - 4) & "#". For example, i = 7 is form1_tm3 and
            ' replaces "#TM3#".
            Dim Werte() As String = {Utility_ModulTitel_Ausdruck, Utility_ModulTitel_Ausdruck1, bau.form1_titel1, bau.form1_titel2, _
                                     bau.form1_tm0, bau.form1_tm1, bau.form1_tm2, bau.form1_tm3, _
                                     bau.form1_tm4, bau.form1_tm5, bau.form1_tm6, bau.form1_tm7, _
                                     bau.form1_tm8, bau.form1_tm9, bau.form1_tm10, bau.form1_tm11, _
                                     bau.form1_tm12, bau.form1_tm13, bau.form1_tm14, bau.form1_tm15, _
                                     bau.form1_tm16, bau.form1_tm17, bau.form1_tm18, bau.form1_tm19, _
                                     bau.form1_tm20, bau.form1_tm21, bau.form1_tm22, bau.form1_tm23, _
                                     bau.form1_tm24, bau.form1_tm25, bau.form1_tm26, bau.form1_tm27, _
                                     bau.form1_tm28, bau.form1_tm29, bau.form1_tm30}
            Dim Marken() As String = {"#modul#", "#modul1#", "#titel1#", "#titel2#"}
            ' UBound(Werte) is 34, so the loop makes 35 replacements: four named placeholders and
            ' #TM0# to #TM30#.
            For i = 0 To UBound(Werte)
                Dispo82 = Werte(i)
                ' Ein leeres Feld wird als "~" geschrieben, damit kein Platzhalter stehen bleibt.
                If Trim(Dispo82) = "" Then
                    ' A value made only of spaces also counts as blank, because it is checked
                    ' after Trim.
                    Dispo82 = "~"
                End If
                ' The four named placeholders are passed with -1 as the fourth argument of
                ' WORDErsetzen, and the TM placeholders with 0. The other arguments are the same
                ' for both.
                If i < 4 Then
                    WORDErsetzen(myWord, Dispo82, Marken(i), -1, 10, 0, 0, 0)
                Else
                    WORDErsetzen(myWord, Dispo82, "#TM" & (i - 4) & "#", 0, 10, 0, 0, 0)
                End If
            Next i

            Utility_ErrPos = "99:WordDokumentErstellen"
            ' Saves in place, so WordDatei itself holds the filled result once Word quits.
            myWord.ActiveDocument.Save()
            myWord.ActiveWindow.Close()
            myWord.Quit()
            myWord = Nothing

        Catch ex As Exception
            ' Any failure after Word has started lands here: the function returns False, the error
            ' is shown with its step and file, and Word is told to quit inside its own Try so that
            ' a failing Quit raises nothing further.
            Word_Dokument_Erstellen = False
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 39) & Utility_NL
            Utility_Meldung = Utility_Meldung & "Datei : " & WordDatei & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Result = MessageBox.Show(sender, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Try
                myWord.Quit()
                myWord = Nothing
            Catch exi As Exception
            End Try
        End Try

    End Function

End Module
