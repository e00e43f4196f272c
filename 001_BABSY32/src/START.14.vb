' Scans the Word files listed in LVReport and shows the language tag stored in each one, and
' handles the data-folder tree, its view mode and a folder-name search. VorlagenSprache opens each
' file read-only in its own Word instance. It reads a "[SPRACHE=n]" marker from a built-in
' document property and adds one row per file to LV1. Button15 sets a shared cancel flag, and the
' loop polls that flag after each DoEvents call. Button17 builds a flat list of the tree's folder
' paths and searches last path segments, starting after the selected node and wrapping around.
Imports System
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word

Partial Public Class START
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compared against the view-mode strings "ALLE", "LAST20", "LASTAKTIV" and "ARCHIV" to decide
    ''' which mode ButtonAModus switches to.
    ''' </summary>
    Private Global_DatenordnerAnzeigen As String
    ''' <summary>
    ''' Cancel flag for the language scan: Button15 sets it to -1, and the loop resets it to 0 when
    ''' it acts on it.
    ''' </summary>
    Private Global_VorlageSpracheAbbruch As Integer

    Private Sub VorlagenSprache()
        Dim i As Integer
        Dim Dateiname As String = ""
        Dim AppWord As Object = Nothing

        Dim OneSprache As String = ""
        Dim OneSpracheId As Integer
        Dim i1 As Integer

        Utility_ErrPos = "01:Vorlagensprache"
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        ' Clears any cancel request left over from an earlier run, so a new scan does not stop at
        ' its first check.
        Global_VorlageSpracheAbbruch = 0
        ' Label6 takes Button14's exact bounds for the duration of the scan, so the panel cannot
        ' be closed while files are being processed.
        Button14.Visible = False
        Label6.Visible = True

        Label6.Top = Button14.Top
        Label6.Left = Button14.Left
        Label6.Width = Button14.Width
        Label6.Height = Button14.Height

        LV1.Items.Clear()

        ' Panel4 covers the working area down to the status strip and holds LV1 and the RTB5 log.
        Panel4.Top = 0
        Panel4.Left = 0
        Panel4.Width = Utility_Arbeitsflaeche.Width
        Panel4.Height = StatusStrip1.Top
        Panel4.Visible = True
        Panel4.Refresh()

        ' Fixed widths while rows are being added; the cleanup section autosizes the columns once
        ' the scan is over.
        LV1.Columns(0).Width = 37
        LV1.Columns(1).Width = 500
        LV1.Columns(2).Width = 80
        LV1.Columns(3).Width = 200
        LV1.Columns(4).Width = 200

        RTB5.Clear()
        RTB5.ReadOnly = False
        RTB5.SelectionIndent = 5

        ' Disabling the tabs matters because the DoEvents calls below keep the form responsive,
        ' and the user could otherwise switch views mid-scan.
        TabPageModule.Enabled = False
        TabPageVorhandeneDaten.Enabled = False
        TabPageSuchen.Enabled = False
        TabPageKommissionsDaten.Enabled = False

        RTB5.SelectionColor = Drawing.Color.Blue
        RTB5.SelectionFont = New System.Drawing.Font("Arial", 10)
        RTB5.SelectedText = MDIALOG(1, 460) & vbCr

        For i = 0 To LVReport.Items.Count - 1
            ' Pumping messages here is what lets a Button15 click get through; the flag is checked
            ' again after each slow Word step.
            System.Windows.Forms.Application.DoEvents()
            If Global_VorlageSpracheAbbruch = -1 Then
                Global_VorlageSpracheAbbruch = 0
                Exit For
            End If

            Label11.Text = (i + 1) & " : " & LVReport.Items.Count

            ' Column 9 of the report row holds the file path, and uppercasing it makes the checks
            ' below case-insensitive.
            Dateiname = LVReport.Items(i).SubItems(9).Text 'Dateiname vorhanden
            Dateiname = UCase(Trim(Dateiname))
            If Dateiname = "" Then GoTo UEBERSPRING
            ' InStr on ".DOC" also accepts ".DOCX" or ".DOCM", while any name containing "_REPORT"
            ' is skipped, e.g. "A_REPORT.DOCX".
            If InStr(Dateiname, ".DOC") = 0 Then GoTo UEBERSPRING
            If InStr(Dateiname, "_REPORT") > 0 Then GoTo UEBERSPRING
            If UTILITYFindeDatei(Dateiname, "") = False Then GoTo UEBERSPRING

            Utility_ErrPos = "02:Vorlagensprache"
            Try
                ' A new Word instance is started for every file. If it cannot be created, the
                ' whole run jumps to VORLAGENEND and skips the summary message.
                AppWord = New Word.Application
            Catch ex As Exception
                Utility_Meldung = "[01]" & ex.Message & Utility_NL
                Utility_Meldung = Utility_Meldung & Dateiname
                RTB5.Focus()
                RTB5.SelectionColor = Drawing.Color.Red
                RTB5.SelectionFont = New System.Drawing.Font("Arial", 8)
                RTB5.SelectedText = Utility_Meldung & vbCr
                RTB5.SelectedText = vbCr
                RTB5.ScrollToCaret()
                GoTo VORLAGENEND
            End Try

            System.Windows.Forms.Application.DoEvents()
            If Global_VorlageSpracheAbbruch = -1 Then
                Global_VorlageSpracheAbbruch = 0
                Exit For
            End If

            Utility_ErrPos = "03:Vorlagensprache"
            Try
                ' The document is opened read-only and then activated by the same name, so
                ' ActiveDocument below refers to this file.
                AppWord.Documents.Open(filename:=Dateiname, readonly:=True)
                AppWord.Documents(Dateiname).Activate()
                AppWord.Visible = False
            Catch ex As Exception
                Utility_Meldung = "[02]" & "Datei : " & Dateiname & Utility_NL
                Utility_Meldung = Utility_Meldung & ex.ToString & Utility_NL
                Utility_Meldung = Utility_Meldung & Dateiname
                RTB5.Focus()
                RTB5.SelectionColor = Drawing.Color.Red
                RTB5.SelectionFont = New System.Drawing.Font("Arial", 8)
                RTB5.SelectedText = Utility_Meldung & vbCr
                RTB5.SelectedText = vbCr
                RTB5.ScrollToCaret()
                Try
                    AppWord.Quit()
                    AppWord = Nothing
                    GoTo VORLAGENEND
                Catch ex1 As Exception
                End Try

            End Try

            System.Windows.Forms.Application.DoEvents()
            If Global_VorlageSpracheAbbruch = -1 Then
                Global_VorlageSpracheAbbruch = 0
                Exit For
            End If

            Utility_ErrPos = "04:Vorlagensprache"
            ' The language is taken from a bracketed marker in this property's text; if the marker
            ' is absent, id 0 is used.
            OneSprache = AppWord.ActiveDocument.BuiltInDocumentProperties(18).Value
            OneSprache = UCase(Trim(OneSprache))
            ' Example: "X [SPRACHE=3] Y" is cut to "[SPRACHE=3] Y", then to "[SPRACHE=3]", and the
            ' replacements leave "3", giving UDIALOG(7, 3) and id 3. A value outside 1..7, or a
            ' missing "]", leaves the raw text with id 0.
            i1 = InStr(OneSprache, "[SPRACHE=")

            OneSpracheId = 0
            If i1 > 0 Then
                OneSprache = Mid(OneSprache, i1)
                i1 = InStr(OneSprache, "]")
                If i1 > 0 Then
                    OneSprache = Mid(OneSprache, 1, i1)
                    UTILITYStringReplace("[SPRACHE=", "", OneSprache)
                    UTILITYStringReplace("]", "", OneSprache)
                    If Val(OneSprache) = 1 Then OneSprache = UDIALOG(7, 1) : OneSpracheId = 1
                    If Val(OneSprache) = 2 Then OneSprache = UDIALOG(7, 2) : OneSpracheId = 2
                    If Val(OneSprache) = 3 Then OneSprache = UDIALOG(7, 3) : OneSpracheId = 3
                    If Val(OneSprache) = 4 Then OneSprache = UDIALOG(7, 4) : OneSpracheId = 4
                    If Val(OneSprache) = 5 Then OneSprache = UDIALOG(7, 5) : OneSpracheId = 5
                    If Val(OneSprache) = 6 Then OneSprache = UDIALOG(7, 6) : OneSpracheId = 6
                    If Val(OneSprache) = 7 Then OneSprache = UDIALOG(7, 7) : OneSpracheId = 7
                End If
            Else
                OneSpracheId = 0
                ' Files without a marker get id 0 and the text UDIALOG(7, 100).
                OneSprache = UDIALOG(7, 100)
            End If

            ' The language id doubles as the image index, so each language can show its own icon
            ' in column 0.
            Dim lvitem As New ListViewItem("", OneSpracheId)
            ' Needed so the filename subitem keeps its own colours and font instead of inheriting
            ' the item style.
            lvitem.UseItemStyleForSubItems = False
            lvitem.SubItems.Add(Dateiname, Drawing.Color.Black, Drawing.Color.WhiteSmoke, New System.Drawing.Font("Arial", 8.25))
            lvitem.SubItems.Add(OneSprache)
            lvitem.SubItems.Add(LVReport.Items(i).SubItems(2).Text) 'Kommission
            lvitem.SubItems.Add(LVReport.Items(i).SubItems(3).Text) 'Lastname
            LV1.Items.AddRange(New ListViewItem() {lvitem})
            lvitem = Nothing
            LV1.EnsureVisible(LV1.Items.Count - 1)
            LV1.Refresh()

            System.Windows.Forms.Application.DoEvents()
            If Global_VorlageSpracheAbbruch = -1 Then
                Global_VorlageSpracheAbbruch = 0
                Exit For
            End If

            Utility_ErrPos = "05:Vorlagensprache"
            Try
                Utility_ErrPos = "05.2:Vorlagensprache"
                ' SaveChanges 0 closes the read-only document without saving or prompting.
                AppWord.ActiveWindow.Close(SaveChanges:=0)
            Catch ex As Exception
                Utility_Meldung = "[03]" & ex.Message & Utility_NL
                Utility_Meldung = Utility_Meldung & Dateiname
                RTB5.Focus()
                RTB5.SelectionColor = Drawing.Color.Red
                RTB5.SelectionFont = New System.Drawing.Font("Arial", 8)
                RTB5.SelectedText = Utility_Meldung & vbCr
                RTB5.SelectedText = vbCr
                RTB5.ScrollToCaret()
            End Try

            Utility_ErrPos = "06:Vorlagensprache"
            Try
            Catch ex As Exception
                Utility_Meldung = "[04]" & ex.Message & Utility_NL
                Utility_Meldung = Utility_Meldung & Dateiname
                RTB5.Focus()
                RTB5.SelectionColor = Drawing.Color.Red
                RTB5.SelectionFont = New System.Drawing.Font("Arial", 8)
                RTB5.SelectedText = Utility_Meldung & vbCr
                RTB5.SelectedText = vbCr
                RTB5.ScrollToCaret()
            End Try

            Utility_ErrPos = "07:Vorlagensprache"
            Try
                ' Word is quit after each file, so every iteration starts with a fresh instance.
                AppWord.Quit()
                AppWord = Nothing
            Catch ex As Exception
                Utility_Meldung = "[05]" & ex.Message & Utility_NL
                Utility_Meldung = Utility_Meldung & Dateiname
                RTB5.Focus()
                RTB5.SelectionColor = Drawing.Color.Red
                RTB5.SelectionFont = New System.Drawing.Font("Arial", 8)
                RTB5.SelectedText = Utility_Meldung & vbCr
                RTB5.SelectedText = vbCr
                RTB5.ScrollToCaret()
            End Try

            System.Windows.Forms.Application.DoEvents()
' Skipped rows jump here, so a cancel request is still noticed between skipped files.
UEBERSPRING:
            Utility_ErrPos = "08:Vorlagensprache"
            If Global_VorlageSpracheAbbruch = -1 Then
                Global_VorlageSpracheAbbruch = 0
                Exit For
            End If
        Next i

        ' Quits any Word instance still open, for example after a cancel between opening and
        ' quitting; if AppWord is already Nothing, the exception is swallowed.
        Utility_ErrPos = "97:Vorlagensprache"
        Try
            AppWord.Quit()
            AppWord = Nothing
        Catch ex As Exception
        End Try

        Utility_ErrPos = "98:Vorlagensprache"
        ' The summary appears after a normal finish or a cancel, but not after a Word creation or
        ' opening failure, since those jump past it.
        Utility_Titel = MDIALOG(1, 7)
        Utility_Meldung = MDIALOG(1, 227) & Utility_NL
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)

' Common cleanup reached on every path: it restores the button, the read-only log and the tabs.
VORLAGENEND:
        Utility_ErrPos = "99:Vorlagensprache"
        ' A width of -1 sizes each column to its longest entry.
        LV1.Columns(1).Width = -1
        LV1.Columns(2).Width = -1
        LV1.Columns(3).Width = -1
        LV1.Columns(4).Width = -1
        Label6.Visible = False
        Button14.Visible = True
        RTB5.ReadOnly = True
        TabPageModule.Enabled = True
        TabPageVorhandeneDaten.Enabled = True
        TabPageSuchen.Enabled = True
        TabPageKommissionsDaten.Enabled = True
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Hides the results panel; the button is only visible when no scan is running.
    ''' </summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        Try
            Utility_ErrPos = "01:Button14_Click"
            Panel4.Visible = False
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Only raises the flag; the scan loop stops at its next check after a DoEvents call.
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Try
            Utility_ErrPos = "01:Button15_Click"
            Global_VorlageSpracheAbbruch = -1
        Catch
        End Try
    End Sub


    ''' <summary>
    ''' Toggles the folder view: any of the limited modes switches to "ALLE", and "ALLE" switches to
    ''' "LAST20". If the first branch throws, control falls through to the second check.
    ''' </summary>
    Private Sub ButtonAModus_Click(sender As Object, e As EventArgs) Handles ButtonAModus.Click
        If Global_DatenordnerAnzeigen = "LAST20" Or Global_DatenordnerAnzeigen = "LASTAKTIV" Or Global_DatenordnerAnzeigen = "ARCHIV" Then
            Try
                VorhandeneDatenDirs("ALLE", "")
                TreeView2.SelectedNode.Expand()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Exit Sub
            Catch
            End Try
        End If
        If Global_DatenordnerAnzeigen = "ALLE" Then
            Try
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                VorhandeneDatenDirs("LAST20", "")
                TreeView2.SelectedNode.Expand()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Exit Sub
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Always switches straight to the "LAST20" view and expands the selected node.
    ''' </summary>
    Private Sub ButtonAModus1_Click(sender As Object, e As EventArgs) Handles ButtonAModus1.Click
        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            VorhandeneDatenDirs("LAST20", "")
            TreeView2.SelectedNode.Expand()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Finds the next tree folder whose last path segment contains the search text, starting below
    ''' the current selection and wrapping around to the top.
    ''' </summary>
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        Dim tNode As TreeNode = Nothing
        Dim tn As TreeNode = Nothing
        Dim SuchText As String = ""
        Dim SuchText1 As String = ""
        Dim SelectedDirectory As String = ""
        Dim CurrentDirectory As String = ""
        Dim i As Integer
        Dim k As Integer

        Utility_ErrPos = "01:Button17_Click"
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' DatenordnerLB receives the flattened folder paths from PrintRecursive1, and
        ' DatenordnerLB1 collects the matches in search order.
        DatenordnerLB.Items.Clear()
        DatenordnerLB1.Items.Clear()

        Utility_ErrPos = "02:Button17_Click"
        For Each tNode In TreeView2.Nodes
            Call PrintRecursive1(tNode)
        Next

        Utility_ErrPos = "03:Button17_Click"
        ' An empty tree ends the search without a message.
        If DatenordnerLB.Items.Count <= 0 Then GoTo cbtnEnde

        Utility_ErrPos = "04:Button17_Click"
        SuchText = Trim(TBSuchText.Text)
        SuchText1 = UCase(SuchText)
        If SuchText1 = "" Then
            TBSuchText.Focus()
            Utility_Titel = MDIALOG(1, 7)
            Utility_Meldung = MDIALOG(1, 471)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
            GoTo cbtnEnde
        End If

        Utility_ErrPos = "05:Button17_Click"
        ' Locates the selected node's path in the flat list; the comparison is case-insensitive
        ' because both sides are uppercased.
        SelectedDirectory = UCase(Trim(TreeView2.SelectedNode.FullPath))
        For i = 0 To DatenordnerLB.Items.Count - 1
            DatenordnerLB.SelectedIndex = i
            CurrentDirectory = UCase(Trim(DatenordnerLB.SelectedItem.ToString))
            If CurrentDirectory = SelectedDirectory Then
                Exit For
            End If
        Next

        Utility_ErrPos = "05:Button17_Click"
        ' Search order example: with entries A, B (selected), C and D, the candidates are checked
        ' as C, D, A, B, so repeated clicks move forward through the matches.
        Dim StartIndex As Integer = i
        For i = i + 1 To DatenordnerLB.Items.Count - 1
            DatenordnerLB.SelectedIndex = i
            CurrentDirectory = UCase(Trim(DatenordnerLB.SelectedItem.ToString))
            Dim Arr() As String = Split(CurrentDirectory, "\")
            k = UBound(Arr)
            ' Only the last segment after the final backslash is compared, so a match in a parent
            ' folder's name does not count.
            If InStr(Arr(k), SuchText1) > 0 Then
                DatenordnerLB1.Items.Add(CurrentDirectory)
            End If
        Next

        For i = 0 To StartIndex
            DatenordnerLB.SelectedIndex = i
            CurrentDirectory = UCase(Trim(DatenordnerLB.SelectedItem.ToString))
            Dim Arr() As String = Split(CurrentDirectory, "\")
            k = UBound(Arr)
            If InStr(Arr(k), SuchText1) > 0 Then
                DatenordnerLB1.Items.Add(CurrentDirectory)
            End If
        Next

        ' Every collected entry already contains the text in its last segment, so the first entry
        ' is chosen whenever any match exists.
        Utility_ErrPos = "06:Button17_Click"
        Dim URes As Integer = 0
        For i = 0 To DatenordnerLB1.Items.Count - 1
            DatenordnerLB1.SelectedIndex = i
            SelectedDirectory = UCase(Trim(DatenordnerLB1.SelectedItem.ToString))
            If InStr(SelectedDirectory, SuchText1) > 0 Then
                ' A trailing backslash is appended before the path is passed to PrintRecursive4;
                ' Position = -1 with tn set means the node was found.
                CurrentDirectory = SelectedDirectory & "\"
                URes = -1
                Exit For
            End If
        Next

        Utility_ErrPos = "07:Button17_Click"
        Dim Position As Integer = 0
        If URes = -1 Then
            Try
                For Each tNode In TreeView2.Nodes
                    Call PrintRecursive4(tNode, Position, tn, CurrentDirectory)
                Next
                If Position = -1 Then
                    TreeView2.SelectedNode = tn
                Else
                End If
                tNode = Nothing
                tn = Nothing
            Catch
            End Try
        Else
            ' Reached only when no folder name matched the search text.
            Utility_Titel = MDIALOG(1, 7)
            Utility_Meldung = MDIALOG(1, 470)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
        End If

' Every exit returns focus to the search box so the user can search again straight away.
cbtnEnde:
        Utility_ErrPos = "99:Button17_Click"
        Try
            TBSuchText.Select()
        Catch
        End Try

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' The same button starts the language scan when the panel is hidden and closes the panel when
    ''' it is shown.
    ''' </summary>
    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        Try
            Utility_ErrPos = "01:Button18_Click"
            If Panel4.Visible = False Then
                VorlagenSprache()
            Else
                Panel4.Visible = False
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves focus to Button17 and then sends "~" (ENTER) to it, so the keystroke clicks the
    ''' search button; Handled suppresses the beep in the text box.
    ''' </summary>
    Private Sub TBSuchText_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TBSuchText.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            Button17.Select()
            e.Handled = True
            System.Windows.Forms.SendKeys.SendWait("~")
        End If
    End Sub


End Class
