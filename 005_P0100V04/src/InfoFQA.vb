''' <summary>
''' Shows a knowledge-base list read from an Excel workbook and opens the document linked in a
''' chosen entry. On load, captions and tooltips come from UDIALOG, an intro text goes into RTB1,
''' EXCELAllesLesen fills LV1 through Excel COM automation, and FormPosition sizes and centres the
''' window. A double-click turns the entry's document column into a path under the help folder or
''' the product-documents folder, checks that it exists, and starts PDF files through the shell.
''' Before each step, Utility_ErrPos is set to a marker that error message titles append, so a
''' failure report shows the last step reached.
''' </summary>
Public Class InfoFQA

    '----------------------------------------------------------------------------------------------
    ' Datei:    INFO.vb
    ' Datum:    13.08.2012
    '----------------------------------------------------------------------------------------------
    '
    ' Info-Formular:
    ' Wissensdatenbank
    '----------------------------------------------------------------------------------------------


    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Close hides the form and Dispose then frees its controls, so this instance cannot be
        ' shown again.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub InfoFQA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '26.11.2012

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Utility_ErrPos is shared state: every error dialog in this form appends it to the title
        ' in brackets.
        Utility_ErrPos = "01:START"

        Me.Text = UDIALOG(19, 0)

        Me.LV1.Columns(0).Text = UDIALOG(19, 3)
        Me.LV1.Columns(1).Text = UDIALOG(19, 4)
        Me.LV1.Columns(2).Text = UDIALOG(19, 2)

        Me.Label1.Text = UDIALOG(19, 9)

        Utility_ErrPos = "02:START"

        Me.ToolStripButton1.ToolTipText = UDIALOG(19, 1)

        Me.ToolTip1.SetToolTip(Me.LV1, UDIALOG(19, 6))

        Utility_ErrPos = "03:START"

        RTB1.Clear()
        ' The box is made writable only for the insert; SelectionColor and SelectionFont set after
        ' Clear apply to the text inserted at the caret.
        RTB1.ReadOnly = False
        RTB1.SelectionColor = Color.Blue
        RTB1.SelectionFont = New Font("Arial", 10)

        RTB1.SelectedText = UDIALOG(19, 10)
        RTB1.ReadOnly = True

        Utility_ErrPos = "04:START"

        ' TopMost stays set only while the workbook is read and the window is positioned, and is
        ' reset at the end of Load. The return value of the read is ignored, because failures are
        ' already reported by message boxes.
        Me.TopMost = True
        Call EXCELAllesLesen("")

        Utility_ErrPos = "98:START"

        Call FormPosition()

        Utility_ErrPos = "99:START"

        Me.TopMost = False

        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub FormPosition()
        '26.11.2012

        On Error Resume Next

        Utility_ErrPos = "01:FormPosition"

        ' On Error Resume Next means any failing step here is skipped and the next one still runs.
        Me.StartPosition = FormStartPosition.WindowsDefaultLocation

        Me.AutoScroll = False

        Dim Groesse = New Size()
        Groesse.Width = 900
        Groesse.Height = 570
        ' MaximumSize caps every later size change, so the full work-area width passed in
        ' DesktopBounds below is clamped back to 900 x 570.
        Me.MaximumSize = Groesse
        Me.Size = Groesse

        Dim Arbeitsflaeche = New Rectangle()
        ' Centres on the work area: for a width of 1920, X = (1920 - 900) / 2 = 510.
        Arbeitsflaeche.X = CInt((Utility_Arbeitsflaeche.Width - Me.Width) / 2)
        Arbeitsflaeche.Y = CInt((Utility_Arbeitsflaeche.Height - Me.Height) / 2)
        Arbeitsflaeche.Width = Utility_Arbeitsflaeche.Width
        Arbeitsflaeche.Height = Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = Arbeitsflaeche

        ' Runs last, so anything it applies comes after the centring.
        Call UTILITYLeseSetze_FormPosition(Me)

    End Sub

    ''' <summary>
    ''' Returns -1 when all rows were read, and 0 when the file is missing, Excel cannot start, or
    ''' the workbook or a row cannot be read.
    ''' </summary>
    Private Function EXCELAllesLesen(ByVal aktion As String) As Integer
        '01.02.2013
        '06.03.2013, Umstellung für globale Datei FQA bzw. FQA_SN.XLS, Firmennetz und EXE-Test
        '30.08.2013, Read-Only-Modus für '.XLS' und implizites Check-Out ausgestellt
        'Es werden alle vorgegebenen Zeilen in einer EXCEL-Liste von 1 - 100000 eingelesen.
        'Mit Ende-Merker wird das Lesen abgebrochen.

        Dim EX As Object = Nothing
        Dim Datei As String = ""
        Dim Blatt As String = ""
        Dim Kenner As String = ""
        Dim Betreff As String = ""
        Dim Dokument As String = ""
        Dim ZNummer As String = ""
        Dim TO_Blatt As Integer = 1
        Dim ErgebnisInt As Integer
        Dim zeile As Integer
        Dim Spez1 As String = ""
        Dim Spez2 As String = ""
        Dim CultInfo As System.Globalization.CultureInfo = Nothing

        Utility_ErrPos = "01:EXCELAllesLesen"

        Cursor.Current = Cursors.WaitCursor

        EXCELAllesLesen = -1

        ' The _SN suffix selects the workbook variant used when Utility_WelvenorNetz is set.
        If Utility_WelvenorNetz = True Then Spez1 = "_SN"

        ' Language 1 tries the DE file first and language 2 the EN file, and the other language is
        ' the fallback. For any other value Datei stays empty and the check below decides.
        If Utility_Sprache = 1 Then Datei = Utility_ProgPfadSystemHilfe & Utility_ProgName_OhneEndung & "DE_FQA" & Spez1 & ".XLS"
        If Utility_Sprache = 2 Then Datei = Utility_ProgPfadSystemHilfe & Utility_ProgName_OhneEndung & "EN_FQA" & Spez1 & ".XLS"
        If UTILITYFindeDatei(Datei, "") = False Then
            If Utility_Sprache = 2 Then Datei = Utility_ProgPfadSystemHilfe & Utility_ProgName_OhneEndung & "DE_FQA" & Spez1 & ".XLS"
            If Utility_Sprache = 1 Then Datei = Utility_ProgPfadSystemHilfe & Utility_ProgName_OhneEndung & "EN_FQA" & Spez1 & ".XLS"
        End If

        Blatt = "FQA"

        aktion = UCase(aktion)

        Utility_ErrPos = "02:EXCELAllesLesen"

        ' Exits before Excel is started, so no COM cleanup is needed on this path.
        If UTILITYFindeDatei(Datei, "") = False Then
            EXCELAllesLesen = 0
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(19, 5) & Utility_NL
            Utility_Meldung = Utility_Meldung & Datei
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            Exit Function
        End If

        Utility_ErrPos = "03:EXCELAllesLesen"

        Try
            'öffnet EXCEL timeout
            EX = New Microsoft.Office.Interop.Excel.Application
        Catch Fehler As Exception
            EXCELAllesLesen = 0
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 63) & Utility_NL
            Utility_Meldung = Utility_Meldung & Fehler.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            GoTo On_Error_GoTo_99
        End Try

        Utility_ErrPos = "04:EXCELAllesLesen"

        Try
            CultInfo = Threading.Thread.CurrentThread.CurrentCulture
            ' The previous culture is saved so that it can be restored after cleanup. If saving
            ' fails, CultInfo stays Nothing.
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        Catch
            'Ausgabe in Spalte muss in US-Schreibweise sein
        End Try

        Try
            Utility_ErrPos = "05:EXCELAllesLesen"
            ' With alerts off, closing leftover workbooks and opening the file read-only raise no
            ' prompts that would block automation.
            EX.Application.DisplayAlerts = False
            Utility_ErrPos = "06:EXCELAllesLesen"
            EX.Workbooks.Close()
            Utility_ErrPos = "07:EXCELAllesLesen"
            EX.Workbooks.Open(FileName:=Datei, ReadOnly:=True)
            Utility_ErrPos = "08:EXCELAllesLesen"
            EX.Application.DisplayAlerts = True

            Utility_ErrPos = "09:EXCELAllesLesen"
            ' The Cells reads below go to the active sheet, so activating the FQA sheet decides
            ' where the data comes from.
            EX.Worksheets(Blatt).Activate()

        Catch Fehler As Exception
            EXCELAllesLesen = 0
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 64) & Utility_NL
            Utility_Meldung = Utility_Meldung & Fehler.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            GoTo On_Error_GoTo_99
        End Try

        Try
            Utility_ErrPos = "10:EXCELAllesLesen"

            ' Columns are 1 key, 2 subject, 3 document and 4 image index. Reading stops at the
            ' first {EOB} key or after row 100000.
            For zeile = 1 To 100000
                ' An empty cell gives an empty string through Trim, which makes the row fail the
                ' checks below.
                Kenner = Trim(EX.Cells(zeile, 1).Value)
                Betreff = Trim(EX.Cells(zeile, 2).Value)
                Dokument = UCase(Trim(EX.Cells(zeile, 3).Value))
                ZNummer = Trim(EX.Cells(zeile, 4).Value)
                If Kenner = "{EOB}" Then
                    Exit For
                Else
                    ErgebnisInt = -1
                    ' A row is skipped if its key starts with ";" or if its subject or document is
                    ' blank. For example, ";A | Text | X.PDF" is skipped, while "A | Text | X.PDF
                    ' | 3" is added with image index 3.
                    If Mid(Kenner, 1, 1) = ";" Then ErgebnisInt = 0
                    If Trim(Betreff) = "" Then ErgebnisInt = 0
                    If Trim(Dokument) = "" Then ErgebnisInt = 0
                    If Trim(ZNummer) = "" Then
                        TO_Blatt = 1
                    Else
                        ' A blank column 4 gives image index 1. Val of non-numeric text gives 0.
                        TO_Blatt = Val(ZNummer)
                    End If
                    If ErgebnisInt = -1 Then
                        Utility_ErrPos = "10:EXCELAllesLesen"
                        ' The item text is the key. SubItems(1) is the subject, SubItems(2) the
                        ' document read by LV1_DoubleClick, SubItems(3) the sheet row, and the
                        ' nine empty subitems after it fill the remaining slots.
                        Dim lvitemMain As New ListViewItem(Kenner, TO_Blatt)
                        lvitemMain.SubItems.Add(Betreff)
                        lvitemMain.SubItems.Add(Dokument)
                        lvitemMain.SubItems.Add(zeile)
                        lvitemMain.SubItems.Add("")
                        lvitemMain.SubItems.Add("")
                        lvitemMain.SubItems.Add("")
                        lvitemMain.SubItems.Add("")
                        lvitemMain.SubItems.Add("")
                        lvitemMain.SubItems.Add("")
                        lvitemMain.SubItems.Add("")
                        lvitemMain.SubItems.Add("")
                        lvitemMain.SubItems.Add("")
                        LV1.Items.AddRange(New ListViewItem() {lvitemMain})
                        lvitemMain = Nothing
                    End If
                End If
            Next

        Catch Fehler As Exception
            EXCELAllesLesen = 0
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 64) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & Fehler.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            GoTo On_Error_GoTo_99
        End Try

        Utility_ErrPos = "11:EXCELAllesLesen"

        ' A width of -1 sizes each column to its longest item.
        LV1.Columns(0).Width = -1
        LV1.Columns(1).Width = -1

' Reached both on success and by GoTo from every failure after Excel creation, so cleanup always
' runs for a started instance.
On_Error_GoTo_99:

        Utility_ErrPos = "99:EXCELAllesLesen"

        ' Each cleanup call has its own Try, so a failure such as EX being Nothing does not skip
        ' the later releases.
        Try
            EX.ActiveWorkbook.close()
        Catch
        End Try

        Try
            EX.quit()
        Catch
        End Try

        Try
            System.Runtime.InteropServices.Marshal.FinalReleaseComObject(EX)
        Catch
        End Try
        EX = Nothing
        ' Collecting twice around WaitForPendingFinalizers releases any COM wrappers still alive,
        ' so the Excel process can end.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()

        Try
            ' If CultInfo is Nothing this assignment may fail. The Catch absorbs that and the
            ' en-US culture stays in place.
            System.Threading.Thread.CurrentThread.CurrentCulture = CultInfo
        Catch
            'Ausgabe in Spalte muss ENGLISCH sein
        End Try

        Cursor.Current = Cursors.Default

    End Function

    Private Sub LV1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LV1.SelectedIndexChanged
        ' Clears the path shown by the last double-click whenever the selection changes.
        Me.LabelInfo.Text = ""
    End Sub

    Private Sub LV1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LV1.Click
        Me.LabelInfo.Text = ""
    End Sub

    Private Sub LV1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LV1.DoubleClick
        '30.08.2013
        '07.03.2014

        Dim Zeile As Integer
        Dim Selektion As String = ""
        Dim zeile_ausgewaehlt As Integer

        Dim Datei As String = ""
        Dim pos As Integer
        Dim ROOT As String = ""
        Dim ROOT_alt As String = ""

        Utility_ErrPos = "01:LV1_DoubleClick"

        ' Takes the first selected item. If none is selected, index 0 is used.
        For Zeile = 0 To LV1.Items.Count - 1
            If LV1.Items(Zeile).Selected = True Then
                zeile_ausgewaehlt = Zeile
                Exit For
            End If
        Next

        ROOT = Trim(Utility_ProgPfadSystemHilfe)
        ROOT_alt = Trim(Utility_Produktunterlagen_Aktuell)
        ' An empty product-documents setting falls back to the help folder.
        If ROOT_alt = "" Then ROOT_alt = ROOT

        Utility_ErrPos = "02:LV1_DoubleClick"

        ' Zeile is reused as a status flag: -1 means the document can be opened and 0 means a
        ' check failed.
        Zeile = -1
        Datei = LV1.Items(zeile_ausgewaehlt).SubItems(2).Text ' entspricht Spalte 3
        Datei = Datei.ToUpper
        ' URLs skip path building and existence checks and are only shown in LabelInfo, unless
        ' they contain ".PDF".
        If Mid(Datei, 1, 7) <> "HTTP://" AndAlso Mid(Datei, 1, 8) <> "HTTPS://" Then
            If Mid(Datei, 1, 19) = "<PRODUKTUNTERLAGEN>" Then
                ROOT = ROOT_alt
                ' Drops the 19-character marker: "<PRODUKTUNTERLAGEN>MAN\A.PDF" becomes
                ' "MAN\A.PDF" under ROOT_alt.
                Datei = Mid(Datei, 20)
            End If
            ' A missing folder shows its own message and sets the flag, which also causes the
            ' second message below.
            If UTILITYFindeOrdner(ROOT, "") = False Then
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = UDIALOG(19, 12) & Utility_NL
                Utility_Meldung = Utility_Meldung & Datei
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                Zeile = 0
            End If
            ' No separator is inserted, so ROOT has to end with one for the path to be valid.
            Datei = UTILITYPfadUCase(Trim(ROOT & Datei))
            If UTILITYFindeDatei(Datei, "") = False Then Zeile = 0
        End If

        Utility_ErrPos = "03:LV1_DoubleClick"

        If Zeile = -1 Then
            LabelInfo.Text = Datei
            LabelInfo.Refresh()
            Try
                ' Only names containing ".PDF" are started. Other existing files are just shown in
                ' LabelInfo.
                pos = Datei.LastIndexOf(".PDF")
                If pos >= 0 Then Call PDFStarten(Datei)
            Catch
            End Try
            Try
                ' Scrolls to the end first and then back, so the selected item is brought into
                ' view after the list was scrolled.
                LV1.EnsureVisible(LV1.Items.Count - 1)
                LV1.Items(zeile_ausgewaehlt).Selected = True
                LV1.Items(zeile_ausgewaehlt).Focused = True
                LV1.EnsureVisible(zeile_ausgewaehlt)
            Catch
            End Try
        Else
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(19, 7) & Utility_NL
            Utility_Meldung = Utility_Meldung & Datei
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End If

    End Sub

    Private Sub PDFStarten(ByVal Datei As String)
        '30.08.2013

        Try

            Utility_ErrPos = "01:PDFStarten"

            ' Verb Open asks the shell to open the file with its associated application. Disposing
            ' the Process object only releases its handle, and the started viewer keeps running.
            Using p As New Process
            p.StartInfo.FileName = Datei
            p.StartInfo.Verb = "Open"
            p.StartInfo.CreateNoWindow = False
            p.StartInfo.WindowStyle = ProcessWindowStyle.Maximized
            p.Start()
            End Using

            Utility_ErrPos = "02:PDFStarten"
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(19, 8) & Utility_NL
            ' Inside the Catch, Err holds the number of the caught exception, so both the VB error
            ' text and the .NET message are shown.
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

        Utility_ErrPos = "99:PDFStarten"

    End Sub

End Class
