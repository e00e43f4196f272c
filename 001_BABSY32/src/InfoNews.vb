' Shows the program's news list for the current user. Babsy32News reads the pipe-separated news
' file and keeps each entry that has no ~ user list or whose list names the user. It then fills
' the list view, with unread subjects in red and read ones in black, based on the NEWS_GELESEN
' section of the user's INI file. Double-clicking an entry loads its RTF file, marks its ID as
' read and rebuilds the list, and the button marks every listed entry as read the same way.
' INIUser must be set in the load handler before Babsy32News runs, because both paths read or
' write read flags through it.
Imports Microsoft.Win32.Registry
Imports System.IO
Imports System.Management
Imports System.Security.Permissions
Imports SystemHelper
Imports Microsoft.VisualBasic.FileIO.FileSystem


Public Class InfoNews
    ''' <summary>
    ''' Path of the per-user INI file that holds the read flags; empty until the load handler sets
    ''' it.
    ''' </summary>
    Dim INIUser As String = "" ' User-INI-File

    '----------------------------------------------------------------------------------- Allgemeine Prozeduren -----
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Me.Close()
        Me.Dispose()
    End Sub
    '---------------------------------------------------------------------------------------- InfoNews_Load -----
    Private Sub InfoNews_Load(sender As System.Object, _
                          e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor

        '-------------------------------------------------------------------- Feld füllen
        Utility_ErrPos = "01:START"
        ' Every caption of this window comes from row 13 of UDIALOG; the column picks the string.
        Me.Text = UDIALOG(13, 0) ' '~BABSY32-New's'

        LV1.Columns(0).Text = UDIALOG(13, 3) ' Datum
        LV1.Columns(1).Text = UDIALOG(13, 4) ' Betreff
        LV1.Columns(2).Text = UDIALOG(13, 5) ' Dateiname

        Label1.Text = UDIALOG(13, 7) ' ungelesende New's'
        Label2.Text = UDIALOG(13, 8) ' gelesene New's'

        Button1.Text = UDIALOG(13, 12) ' Alle als gelesen markieren

        Utility_ErrPos = "02:START"
        ToolStripButton1.ToolTipText = UDIALOG(13, 1) 'Fenster schließen
        ToolTip1.SetToolTip(LV1, UDIALOG(13, 6)) ' ungelesene New's werden Fett angezeigt

        '-------------------------------------------------------------------- User-INI-Datei ermitteln


        Utility_ErrPos = "03:START"
        ' The network user name is used unless it is "-/-", which is the same choice Babsy32News
        ' makes for the ~ list check.
        If Utility_NWUserName = "-/-" Then
            INIUser = Utility_ProgPfadDaten & Utility_UserName & ".INI"
        Else
            INIUser = Utility_ProgPfadDaten & Utility_NWUserName & ".INI"
        End If

        '-------------------------------------------------------------------- News laden


        Babsy32News()

        '-------------------------------------------------------------------- Datei anzeigen

        Utility_ErrPos = "04:START"
        ' Writes two blue intro lines through SelectedText; ReadOnly is lifted only while writing
        ' and then set again.
        RTB1.Clear()
        RTB1.ReadOnly = False
        RTB1.SelectionColor = Color.Blue
        RTB1.SelectionFont = New Font("Arial", 10)
        RTB1.SelectedText = (UDIALOG(13, 10) & vbCr)
        RTB1.SelectionColor = Color.Blue
        RTB1.SelectionFont = New Font("Arial", 10)
        RTB1.SelectedText = (UDIALOG(13, 11) & vbCr)
        RTB1.ReadOnly = True


        Utility_ErrPos = "98:START"
        FormPosition()


        '------------------------------------------------------------ Fenster im Vordergrund zeigen

        Utility_ErrPos = "99:START"
        Me.TopMost = True
        Cursor.Current = Cursors.Default

    End Sub
    '-----------------------------------------------------------------------Form-Position -----
    Private Sub FormPosition()
        ' A failing step is skipped and the next one still runs.
        On Error Resume Next

        '------------------------------------------------------- Lokale Variablen
        Dim Size As System.Drawing.Size
        Dim Bounds As System.Drawing.Rectangle

        '------------------------------------------------------- Fenster passend machen

        Utility_ErrPos = "01:FormPosition"

        Me.StartPosition = FormStartPosition.WindowsDefaultLocation
        Me.AutoScroll = False
        ' Each side is capped at 850 x 710 or at the work area, whichever is smaller.
        If Utility_Arbeitsflaeche.Width > 850 Then
            Size.Width = 850
        Else
            Size.Width = Utility_Arbeitsflaeche.Width
        End If

        If Utility_Arbeitsflaeche.Height > 710 Then
            Size.Height = 710
        Else
            Size.Height = Utility_Arbeitsflaeche.Height
        End If
        ' MaximumSize is set first so the form keeps this size even though the bounds below carry
        ' the full work-area width and height.
        Me.MaximumSize = Size

        Me.Size = Size

        ' Centers the form in the work area, e.g. a 1280 x 1024 area with an 850 x 710 form gives
        ' X = 215, Y = 157.
        Bounds.X = (Utility_Arbeitsflaeche.Width - Me.Width) / 2
        Bounds.Y = (Utility_Arbeitsflaeche.Height - Me.Height) / 2
        Bounds.Width = Utility_Arbeitsflaeche.Width
        Bounds.Height = Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = Bounds

        ' Called last, after the centered defaults are in place.
        UTILITYLeseSetze_FormPosition(Me)
    End Sub

    '-------------------------------------------------------------------------------- Infos auf Bildschirm
    Sub Babsy32News()
        '---------------------------------------------------------------------------------------"
        '       Infos laden                                                                     "
        '                                                                                       "
        '-----------------------------------------------------------------------Lokale Variablen"
        Dim NewsFilePath As String = ""
        ' Each run rebuilds InfoLB and LV1 from scratch, so callers use it to refresh the colors;
        ' InfoLB holds the accepted lines between the file pass and the list-view pass.
        Dim FNr As Integer

        Dim Inh As String = ""
        Dim InhF As String = ""
        Dim D01 As Integer
        Dim Gelesen As String = ""
        Dim ListenPos As Integer

        '-----------------------------------------------------------------------News File"
        Utility_ErrPos = "01:Babsy32News"
        InfoLB.Items.Clear()
        LV1.Items.Clear()

        NewsFilePath = Utility_ProgPfadDaten & "BABSY32_NEWS.DAT"
        ' Without a news file both lists stay empty and the method returns silently.
        If UTILITYFindeDatei(NewsFilePath, "") = False Then
            Exit Sub
        End If

        Dim UserName As String
        If Utility_NWUserName = "-/-" Then
            UserName = UCase(Utility_UserName)
        Else
            UserName = UCase(Utility_NWUserName)
        End If


        '-----------------------------------------------------------------------Lesen"
        Try
            Utility_ErrPos = "02:Babsy32News"
            FNr = FreeFile()
            FileOpen(FNr, NewsFilePath, OpenMode.Input, OpenAccess.Read)
            '- - - - - - - - - - - - - - - - - - - - - - - - - - ' Haupt-Schleife 
            Do Until EOF(FNr) ' Schleife bis Ende der Datei
                ' Each line holds ID|Datum|Betreff[|Dateiname][~users]; empty lines and lines
                ' starting with ";" are skipped.
                InhF = Trim(LineInput(FNr)) ' Zeile lesen
                Inh = Mid(InhF, 1, 1)
                If Inh <> "" And Inh <> ";" Then ' ist Member-Zeile
                    ' A trailing "|" is cut so it does not add an empty last field to the count.
                    If Microsoft.VisualBasic.Right(InhF, 1) = "|" Then
                        InhF = Mid(InhF, 1, Len(InhF) - 1)
                    End If
                    Dim InhA() As String = Split(InhF, "|")
                    ' D01 is the highest field index, counted before the ~ part is cut. If it is
                    ' 2, no file name was given and the blank RTF name is appended, e.g.
                    ' "7|Datum|Betreff~MEIER" gives D01 = 2.
                    D01 = UBound(InhA)

                    '-------------------- +~POS+-- Users

                    Dim X As Integer = InStr(InhF, "~")
                    If X > 0 Then
                        ' Everything after the first ~ is the user list, and the entry keeps only
                        ' the text before it.
                        Gelesen = UCase(Mid(InhF, X + 1))
                        InhF = Mid(InhF, 1, X - 1)

                        ' Both sides are upper-cased, so the match ignores case. Only a whole
                        ' name in the list matches, not a part of a longer listed name.
                        X = If(ListeEnthaeltName(Gelesen, UserName), 1, 0)
                        ' Entries with a user list are shown only to users it names, while entries
                        ' without one, handled in the Else branch, are shown to everyone.
                        If X > 0 Then
                            If D01 = 2 Then
                                InhF = InhF & "|BABSY32_NEWS_BLANK.RTF"
                            End If
                            InfoLB.Items.Add(InhF)
                        End If
                    Else
                        If D01 = 2 Then
                            InhF = InhF & "|BABSY32_NEWS_BLANK.RTF"
                        End If
                        InfoLB.Items.Add(InhF)
                    End If


                End If
            Loop
            FileClose(FNr)

        Catch ex As Exception
            ' The message shows the position marker and the path, and InfoLB keeps whatever lines
            ' were read before the error.
            Utility_Titel = MDIALOG(1, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = MDIALOG(1, 4) & Utility_NL ' Datei existiert nicht
            Utility_Meldung = Utility_Meldung & NewsFilePath & Utility_NL
            Utility_Meldung = Utility_Meldung _
                                       & LTrim(Str(Err.Number)) & " : " _
                                       & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try


        Utility_ErrPos = "03:Babsy32News"

        ' With nothing accepted, the list view stays empty.
        If InfoLB.Items.Count <= 0 Then
            Exit Sub
        End If

        '-----------------------------------------------------------------------News"
        Utility_ErrPos = "04:Babsy32News"
        ' ListenPos first holds the ID of the first unread entry and is later turned into that
        ' entry's row index.
        ListenPos = -1 ' Suchbegriff gefunden?
        LV1.BeginUpdate()
        For D01 = 0 To InfoLB.Items.Count - 1
            InfoLB.SelectedIndex = D01
            InhF = InfoLB.SelectedItem.ToString()
            Dim FeldA() As String = Split(InhF, "|")

            '- - - - - - - - - - - - - - - - - - - Bestehenden Eintrag suchen
            Dim I As Integer = 0
            Call UTILITYLeseINIT(INIUser, "NEWS_GELESEN", FeldA(0), "", Gelesen)
            If Trim(Gelesen) = "1" Then
                I = 1
            Else
                If ListenPos = -1 Then
                    ListenPos = FeldA(0)
                End If
            End If

            ' Row layout: the text is the Datum field, and subitems 1 to 3 are subject, file name
            ' and ID; the double-click and mark-all handlers read subitems 2 and 3 by these
            ' positions.
            Dim LvLI As New ListViewItem(FeldA(1), I)
            ' Needed so the subject subitem keeps its own color and font.
            LvLI.UseItemStyleForSubItems = False

            If I = 0 Then ' ungelesen
                LvLI.SubItems.Add(FeldA(2), Color.Red, Color.White, New Font("Courier New", 8.25))
            Else
                LvLI.SubItems.Add(FeldA(2), Color.Black, Color.White, New Font("Courier New", 8.25))
            End If
            LvLI.SubItems.Add(FeldA(3))
            LvLI.SubItems.Add(FeldA(0))

            LvLI.SubItems.Add("")
            LvLI.SubItems.Add("")
            LvLI.SubItems.Add("")
            LvLI.SubItems.Add("")
            LvLI.SubItems.Add("")
            LvLI.SubItems.Add("")
            LvLI.SubItems.Add("")
            LvLI.SubItems.Add("")
            LvLI.SubItems.Add("")

            LV1.Items.AddRange(New ListViewItem() {LvLI})
        Next
        Utility_ErrPos = "05:Babsy32News"
        Try
            ' With no unread entry the last row is selected.
            If ListenPos = -1 Then
                ListenPos = LV1.Items.Count - 1
            Else ' finde Listen-Pos
                For D01 = 0 To LV1.Items.Count - 1
                    ' Finds the row whose ID matches, e.g. first unread ID 7 sitting at index 4
                    ' makes ListenPos 4.
                    FNr = CInt(LV1.Items(D01).SubItems(3).Text)
                    If FNr = ListenPos Then
                        ListenPos = D01
                        Exit For
                    End If
                Next
            End If

            ' Scrolling to the last row first makes the next EnsureVisible scroll back up, so the
            ' target row tends to appear near the top of the view.
            LV1.EnsureVisible(LV1.Items.Count - 1)
            LV1.Items(ListenPos).Selected = True
            LV1.Items(ListenPos).Focused = True
            LV1.EnsureVisible(ListenPos)

            LV1.EndUpdate()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when Name occurs in Liste as a whole name, meaning each side is a string edge
    ''' or a character other than a letter, digit, _ . - or $. An empty Name matches any list. With
    ''' Liste "MEIER,SCHULZ", "MEIER" matches, while "MEI" fails because "E" follows it.
    ''' </summary>
    Private Function ListeEnthaeltName(ByVal Liste As String, ByVal Name As String) As Boolean
        If Name = "" Then Return True
        Dim IstNamensZeichen As Func(Of Char, Boolean) = Function(c) Char.IsLetterOrDigit(c) OrElse "_.-$".IndexOf(c) >= 0
        Dim P As Integer = Liste.IndexOf(Name, StringComparison.Ordinal)
        Do While P >= 0
            Dim E As Integer = P + Name.Length
            If (P = 0 OrElse Not IstNamensZeichen(Liste(P - 1))) AndAlso (E >= Liste.Length OrElse Not IstNamensZeichen(Liste(E))) Then
                Return True
            End If
            ' The search restarts one position further on, so later occurrences are checked too.
            P = Liste.IndexOf(Name, P + 1, StringComparison.Ordinal)
        Loop
        Return False
    End Function

    Private Sub LV1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LV1.DoubleClick
        Dim D1 As Integer
        Dim D2 As Integer
        Dim File As String = ""
        Dim LFDID As String = ""

        Utility_ErrPos = "01:LV1_DoubleClick"
        ' Juhu = -1 stops the SelectedIndexChanged handler from clearing the text box while the
        ' list is rebuilt and reselected below.
        Juhu = -1
        For D1 = 0 To LV1.Items.Count - 1
            If (LV1.Items(D1).Selected) Then
                ' Takes the first selected row; if none is selected, D2 stays 0.
                D2 = D1
                Exit For
            End If
        Next
        '-----------------------------------------------------------------------Datei anzeigen"
        Utility_ErrPos = "02:LV1_DoubleClick"
        ' The stored file name is upper-cased and joined to the data path.
        File = LV1.Items(D2).SubItems(2).Text
        File = File.ToUpper()
        File = Utility_ProgPfadDaten & File
        LFDID = LV1.Items(D2).SubItems(3).Text

        Utility_ErrPos = "03:LV1_DoubleClick"
        If UTILITYFindeDatei(File, "") = True Then
            RTB1.Clear()
            Try
                RTB1.LoadFile(File)
                ' The entry is marked read only after its file has loaded without error.
                UTILITYSchreibeINIT(INIUser, "NEWS_GELESEN", LFDID, "1")
            Catch ex As Exception
                Utility_Titel = "Fehler [" & Utility_ErrPos & "]"
                Utility_Meldung = UDIALOG(13, 9) & Utility_NL ' Datei nicht gefunden
                Utility_Meldung = Utility_Meldung _
                                           & LTrim(Str(Err.Number)) & " : " _
                                           & ErrorToString(Err.Number) & Utility_NL
                Utility_Meldung = Utility_Meldung & ex.Message
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            End Try

            ' Rebuilding recolors the entry as read but clears the selection, so row D2 is
            ' selected again below, which relies on the rebuild keeping the same row order.
            Try
                'Zeilen-Farbe setzen 
                Babsy32News()
            Catch
            End Try

            Try
                LV1.EnsureVisible(LV1.Items.Count - 1)
                LV1.Items(D2).Selected = True
                LV1.Items(D2).Focused = True
                LV1.EnsureVisible(D2)
            Catch
            End Try
        Else
            RTB1.Clear()
            RTB1.Text = UDIALOG(13, 2) & File ' Datei nicht gefunden
        End If
        ' Back to 0 so later selection changes clear the text box again.
        Juhu = 0
    End Sub
    ''' <summary>
    ''' Set to -1 while a double-click is being handled and 0 otherwise.
    ''' </summary>
    Dim Juhu As Integer = 0

    Private Sub LV1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LV1.SelectedIndexChanged
        If Juhu = -1 Then
            Exit Sub
        End If
        ' Any other selection change clears the text, so the box only shows the file of the entry
        ' last double-clicked.
        RTB1.Clear()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim d1 As Integer
        Dim LFDID As String = ""
        Try
            ' Writes the read flag for every listed ID, then the rebuild below turns all subjects
            ' black.
            For d1 = 0 To LV1.Items.Count - 1
                LFDID = LV1.Items(d1).SubItems(3).Text
                UTILITYSchreibeINIT(INIUser, "NEWS_GELESEN", LFDID, "1")
            Next
        Catch
        End Try
        Try
            'Zeilen-Farbe setzen 
            Babsy32News()
        Catch
        End Try
    End Sub
End Class
