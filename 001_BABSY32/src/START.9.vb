' Searches a fixed data file of commission positions line by line and lists each line that matches
' the search text in a list view. The click handler reads the file twice: first to count lines for
' the progress bar, then to pass each line to TextGefundenVAX and turn the fields it returns into
' a row. The class fields Abbruch_KomPos and ListViewBelegen hold state shared with other
' handlers: a cancel request checked during the scan, and a flag marking that a fill is running.
' Every error path jumps to label L5, which closes the file and restores the buttons.
Imports System.Diagnostics.Process
Imports System.Management
Partial Public Class START
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button1 As System.Windows.Forms.Button
    ''' <summary>
    ''' Runs from 0 to the line count of the first pass and is advanced once per line read in the
    ''' second pass.
    ''' </summary>
    Friend WithEvents PBar5 As System.Windows.Forms.ProgressBar
    ''' <summary>
    ''' Holds one row per matching line: KOMNR as the item text plus 22 subitems, so 23 columns,
    ''' indexed 0 to 22 below.
    ''' </summary>
    Friend WithEvents LVReport3 As System.Windows.Forms.ListView

    ' für Tab3: KommissionPosition
    Private Abbruch_KomPos As Integer                ' Durchsuchung der KOMPOS aubrechen
    ''' <summary>
    ''' Set to -1 while Button1_Click is filling LVReport3 and back to 0 at L5.
    ''' </summary>
    Private ListViewBelegen As Integer

    ''' <summary>
    ''' Takes its search term from Text1_1 and its file path from Utility_ProgPfadSystem, then
    ''' rebuilds LVReport3 from scratch on each click.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim DateiHandle As Integer

        Dim Datei As String = ""
        Dim suchtext As String = ""
        Dim ucsuchtext As String = ""
        Dim linebuf As String = ""
        Dim KOMNR As String = ""
        Dim ASNR As String = ""
        Dim ATNR As String = ""
        Dim MANR As String = ""
        Dim STKEN As String = ""
        Dim VKNR As String = ""
        Dim VPNR As String = ""
        Dim KDNR As String = ""
        Dim KDKURZ As String = ""
        Dim BEARBEITER As String = ""
        Dim AUFTYP As String = ""
        Dim STAT As String = ""
        Dim BUNR As String = ""
        Dim AGNR As String = ""
        Dim PTNR As String = ""
        Dim ADNR As String = ""
        Dim ZDNR As String = ""
        Dim WANR As String = ""
        Dim ERSTDAT As String = ""
        Dim RECHDAT As String = ""
        Dim LIEFDAT As String = ""
        Dim STOCKDAT As String = ""
        Dim ZUSATZ As String = ""

        ' Utility_ErrPos is updated before each stage so the error dialogs below can show which
        ' stage failed in their title.
        Utility.Utility_ErrPos = "01:Button1_Click"

        System.Windows.Forms.Cursor.Current = Cursors.Default

        ListViewBelegen = -1

        ' Emptying the list first means an early jump to L5 leaves an empty list rather than the
        ' previous results.
        LVReport3.Items.Clear()      'Liste leer machen                             
        Label9.Text = ""

        Datei = Utility.Utility_ProgPfadSystem & "KOMISSIONPOSITION.DAT"

        ' If the file is not found, a message naming the path is shown and the search is skipped.
        If Not Utility.UTILITYFindeDatei(Datei, "") Then
            Utility.Utility_Titel = MDIALOG(1, 7)
            Utility.Utility_Meldung = MDIALOG(1, 174) & Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung & Datei
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Information, Utility.Utility_Titel)
            GoTo L5
        End If

        ' Kunde und Projekt ------------------------------------------
        Utility.Utility_ErrPos = "02:Button1_Click"
        suchtext = Trim(Text1_1.Text)
        ' Upper-cased once here so each call to TextGefundenVAX gets the same prepared term
        ' instead of converting it per line.
        ucsuchtext = UCase(suchtext)


        ' Datei 1 zählen und öffnen -------------------------------------
        Utility.Utility_ErrPos = "03:Button1_Click"
        Try
            ' FreeFile supplies an unused file number; a record length of -1 leaves the default in
            ' place for sequential input.
            DateiHandle = FreeFile()
            FileOpen(DateiHandle, Datei, OpenMode.Input, OpenAccess.Read, OpenShare.Shared, -1)
        Catch ex As Exception
            Utility.Utility_Titel = MDIALOG(1, 0) & " [" & utility.utility_errpos & "]"
            Utility.Utility_Meldung = MDIALOG(1, 4) & Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
            GoTo L5
        End Try

        Utility.Utility_ErrPos = "04:Button1_Click"
        ' First pass: count the lines only, so the progress bar maximum is known before any row is
        ' built.
        Dim Anzahl As Integer = 0
        Do While Not EOF(DateiHandle)
            linebuf = LineInput(DateiHandle)             ' 1 Zeile lesen 
            Anzahl += 1
        Loop

        ' Closed and reopened because sequential input cannot rewind, and the second pass must
        ' start from the first line again.
        FileClose(DateiHandle)

        ' Datei 1 wieder öffnen -------------------------------------
        Utility.Utility_ErrPos = "05:Button1_Click"
        Try
            DateiHandle = FreeFile()
            FileOpen(DateiHandle, Datei, OpenMode.Input, OpenAccess.Read, OpenShare.Shared, -1)
        Catch ex As Exception
            Utility.Utility_Titel = MDIALOG(1, 0) & " [" & utility.utility_errpos & "]"
            Utility.Utility_Meldung = MDIALOG(1, 4) & Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
            GoTo L5
        End Try

        ' Datei 1 lesen-------------------------------------
        Utility.Utility_ErrPos = "06:Button1_Click"
        ' Button1 is swapped for Button7 during the scan; L5 swaps them back on both the normal
        ' and the GoTo L5 paths.
        Button1.Visible = False
        Button7.Visible = True

        ' BeginUpdate stops redraws while rows are added; the Finally block calls EndUpdate and
        ' turns grid lines back on even if reading fails.
        LVReport3.GridLines = False
        LVReport3.BeginUpdate()
        Try
            PBar5.Minimum = 0
            PBar5.Maximum = Anzahl

            Dim i As Integer = 0
            Do While Not EOF(DateiHandle)

                ' i starts at 0 and is set before the line is read, so with a 3-line file the bar
                ' shows 0, 1 and 2 and is reset to 0 after the loop.
                PBar5.Value = i : i += 1

                linebuf = LineInput(DateiHandle)             ' 1 Zeile lesen 

                ' All fields are reset per line so a line that leaves one of them untouched cannot
                ' carry over a value from the previous line.
                KOMNR = ""
                ASNR = ""
                ATNR = ""
                MANR = ""
                STKEN = ""
                VKNR = ""
                VPNR = ""
                KDNR = ""
                KDKURZ = ""
                BEARBEITER = ""
                AUFTYP = ""
                STAT = ""
                BUNR = ""
                AGNR = ""
                PTNR = ""
                ADNR = ""
                ZDNR = ""
                WANR = ""
                ERSTDAT = ""
                RECHDAT = ""
                LIEFDAT = ""
                STOCKDAT = ""
                ZUSATZ = ""

                ' Only a result of -1 adds a row; any other result skips the line, and the field
                ' variables are then read as they stand after the call.
                If TextGefundenVAX(
                                   linebuf,
                                   ucsuchtext,
                                   KOMNR,
                                   ASNR,
                                   ATNR,
                                   MANR,
                                   STKEN,
                                   VKNR,
                                   VPNR,
                                   KDNR,
                                   KDKURZ,
                                   BEARBEITER,
                                   AUFTYP,
                                   STAT,
                                   BUNR,
                                   AGNR,
                                   PTNR,
                                   ADNR,
                                   ZDNR,
                                   WANR,
                                   ERSTDAT,
                                   RECHDAT,
                                   LIEFDAT,
                                   STOCKDAT,
                                   ZUSATZ) = -1 Then

                    ' Subitems must be added in this order because their position fixes the column
                    ' they appear in, matching the 23 columns sized below.
                    Dim liste = New ListViewItem(KOMNR)

                    liste.SubItems.Add(ASNR)
                    liste.SubItems.Add(ATNR)
                    liste.SubItems.Add(MANR)
                    liste.SubItems.Add(STKEN)
                    liste.SubItems.Add(VKNR)
                    liste.SubItems.Add(VPNR)
                    liste.SubItems.Add(KDNR)
                    liste.SubItems.Add(KDKURZ)
                    liste.SubItems.Add(BEARBEITER)
                    liste.SubItems.Add(AUFTYP)
                    liste.SubItems.Add(STAT)
                    liste.SubItems.Add(BUNR)
                    liste.SubItems.Add(AGNR)
                    liste.SubItems.Add(PTNR)
                    liste.SubItems.Add(ADNR)
                    liste.SubItems.Add(ZDNR)
                    liste.SubItems.Add(WANR)
                    liste.SubItems.Add(ERSTDAT)
                    liste.SubItems.Add(RECHDAT)
                    liste.SubItems.Add(LIEFDAT)
                    liste.SubItems.Add(STOCKDAT)
                    liste.SubItems.Add(ZUSATZ)
                    LVReport3.Items.AddRange(New System.Windows.Forms.ListViewItem() {liste})
                    liste = Nothing

                End If

                ' DoEvents lets other events run during the scan, which is the only point where
                ' Abbruch_KomPos can change before it is checked.
                Application.DoEvents()
                ' A value of -1 ends the scan after the current line and is reset to 0 so the next
                ' search is not stopped at once.
                If Abbruch_KomPos = -1 Then
                    Abbruch_KomPos = 0
                    Exit Do
                End If
            Loop

            FileClose(DateiHandle)
            PBar5.Value = 0

        Catch ex As Exception
            Utility.Utility_Titel = MDIALOG(1, 0) & " [" & utility.utility_errpos & "]"
            Utility.Utility_Meldung = MDIALOG(1, 4) & Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
            GoTo L5
        Finally
            ' Runs after the Catch block's message box and before its GoTo takes effect, so the
            ' list is always unlocked.
            LVReport3.EndUpdate()
            LVReport3.GridLines = True
        End Try

        Utility.Utility_ErrPos = "07:Button1_Click"
        ' Status text is the row count joined to the dialog text 175, for example "0" when nothing
        ' matched.
        If LVReport3.Items.Count <= 0 Then
            Label9.Text = "0" & MDIALOG(1, 175)
            ' Width -2 sizes each column to its header, since with no rows there is no content to
            ' measure.
            LVReport3.Columns.Item(0).Width = -2
            LVReport3.Columns.Item(1).Width = -2
            LVReport3.Columns.Item(2).Width = -2
            LVReport3.Columns.Item(3).Width = -2
            LVReport3.Columns.Item(4).Width = -2
            LVReport3.Columns.Item(5).Width = -2
            LVReport3.Columns.Item(6).Width = -2
            LVReport3.Columns.Item(7).Width = -2
            LVReport3.Columns.Item(8).Width = -2
            LVReport3.Columns.Item(9).Width = -2
            LVReport3.Columns.Item(10).Width = -2
            LVReport3.Columns.Item(11).Width = -2
            LVReport3.Columns.Item(12).Width = -2
            LVReport3.Columns.Item(13).Width = -2
            LVReport3.Columns.Item(14).Width = -2
            LVReport3.Columns.Item(15).Width = -2
            LVReport3.Columns.Item(16).Width = -2
            LVReport3.Columns.Item(17).Width = -2
            LVReport3.Columns.Item(18).Width = -2
            LVReport3.Columns.Item(19).Width = -2
            LVReport3.Columns.Item(20).Width = -2
            LVReport3.Columns.Item(21).Width = -2
            LVReport3.Columns.Item(22).Width = -2
        Else
            Label9.Text = LVReport3.Items.Count & MDIALOG(1, 175)
            ' Width -1 sizes each column to its widest cell content.
            LVReport3.Columns.Item(0).Width = -1
            LVReport3.Columns.Item(1).Width = -1
            LVReport3.Columns.Item(2).Width = -1
            LVReport3.Columns.Item(3).Width = -1
            LVReport3.Columns.Item(4).Width = -1
            LVReport3.Columns.Item(5).Width = -1
            LVReport3.Columns.Item(6).Width = -1
            LVReport3.Columns.Item(7).Width = -1
            LVReport3.Columns.Item(8).Width = -1
            LVReport3.Columns.Item(9).Width = -1
            LVReport3.Columns.Item(10).Width = -1
            LVReport3.Columns.Item(11).Width = -1
            LVReport3.Columns.Item(12).Width = -1
            LVReport3.Columns.Item(13).Width = -1
            LVReport3.Columns.Item(14).Width = -1
            LVReport3.Columns.Item(15).Width = -1
            LVReport3.Columns.Item(16).Width = -1
            LVReport3.Columns.Item(17).Width = -1
            LVReport3.Columns.Item(18).Width = -1
            LVReport3.Columns.Item(19).Width = -1
            LVReport3.Columns.Item(20).Width = -1
            LVReport3.Columns.Item(21).Width = -1
            LVReport3.Columns.Item(22).Width = -1
        End If

' Reached both after a complete scan and from every GoTo L5, so everything below must tolerate a
' file that was never opened or is already closed.
L5:
        Utility.Utility_ErrPos = "99:Button1_Click"

        ' Resetting here covers the early exits too, so the flag is not left at -1 after a failed
        ' search.
        ListViewBelegen = 0

        ' Errors are ignored here because DateiHandle may already be closed by the read loop or
        ' never have been opened.
        Try
            FileClose(DateiHandle)                              ' alle Dateien schließen
        Catch ex As Exception

        End Try

        Try
            Button7.Visible = False
            Button1.Visible = True

        Catch ex As Exception

        End Try

        ' The cursor is set to the default again on the way out, matching the setting at the
        ' start.
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub


End Class
