Imports System.IO
Imports Microsoft.Office.Interop

Partial Public Class START
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------------------------------------------
    ' Werkzeugleiste (Tooltips MDIALOG(1, 2), (1, 3), (1, 36), (1, 149), (1, 150), (1, 119),
    ' (1, 455), (1, 459), (1, 482))
    '----------------------------------------------------------------------------------------------
    Private Sub ToolStripEXIT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripEXIT.Click
        ' Me.Close raises the Closed event, so this button takes the same path as closing the
        ' window from its frame.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Position und Grösse merken; das Ereignis wieder freigeben, auf das OnClosing gewartet hat.
    ''' </summary>
    Private Sub START_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' The flag is raised and the size written before the event is signalled, so both are done
        ' by the time the waiting side resumes.
        Utility_abbruch = True
        UTILITYSchreibe_FormGroesse(Me)
        myAutoResetEvent.Set()
    End Sub

    ''' <summary>
    ''' KeyPreview: F1 gehört der Hilfe (HelpProvider1), die übrigen Funktionstasten haben hier keine Wirkung.
    ''' </summary>
    Private Sub START_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Keys.F2 to Keys.F12 have consecutive enum values, so one range test covers these eleven
        ' keys; F1 lies below the range and keeps its help action, and F13 and above pass through
        ' unchanged.
        If e.KeyCode >= Keys.F2 And e.KeyCode <= Keys.F12 Then
            Utility_Titel = MDIALOG(1, 7)
            Utility_Meldung = MDIALOG(1, 177)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
            ' Handled stops the key from also reaching the focused control once the message box
            ' has closed.
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripOPTIONEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripOPTIONEN.Click
        ' The Options button reuses the language label's click handler and passes on its own
        ' sender and arguments.
        LabelAusgabesprache1_Click(sender, e)
    End Sub

    Private Sub ToolStripMODULGRUNDLAGEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMODULGRUNDLAGEN.Click
        Dim f As New ModulGrundlagen
        ' ShowDialog blocks until the dialog closes, and a form shown modally is not disposed when
        ' it closes, hence the explicit Dispose; every toolbar dialog below follows the same
        ' pattern.
        Utility_Result = f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub ToolStripINFO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripINFO.Click
        Dim f As New INFO
        Utility_Result = f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub ToolStripFAQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripFAQ.Click
        Dim f As New InfoFQA
        Utility_Result = f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub ToolStripNEWS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripNEWS.Click
        Dim f As New InfoNews
        Utility_Result = f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub ToolStripMAIL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMAIL.Click
        Dim f As New SendeEmail
        Utility_Result = f.ShowDialog()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Nur der Lizenz-Dialog (Registrierungsschlüssel anfordern), wie Sub Main ihn zeigt.
    ''' </summary>
    Private Sub ToolStripLIZENZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLIZENZ.Click
        Dim f As New Lizenz
        ' The status label and the code box are filled before ShowDialog, so the dialog opens with
        ' both values already in place.
        f.LabelStatus.Text = Module1.LizenzAbgelaufen
        f.tbCodeFuerMakeSetup.Text = UTILITY_LizenzNummer
        Utility_Result = f.ShowDialog()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Werkstoffliste (MDIALOG(1, 28)), auch für die Werkstoff-Verwaltung (MDIALOG(1, 26), nur mit dem
    ''' Recht auf die Materialdatenbank): für die Materialdatenbank hat der Code nur diese Liste.
    ''' </summary>
    Private Sub ToolStripMATERIALZEIGEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMATERIALZEIGEN.Click, ToolStripMATERIALERSTELLEN.Click
        ' Both the show entry and the create entry are handled here and open the same list.
        Dim f As New WerkstoffListe
        Utility_Result = f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub ToolStripSPEZIFIKATIONZEIGEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSPEZIFIKATIONZEIGEN.Click
        Dim f As New Spezifikationsliste
        Utility_Result = f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub ToolStripUpdateInternet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripUpdateInternet.Click
        ' The first argument is passed empty; the second is the update server followed directly by
        ' the zip file name, with no separator added here.
        SucheNachUpdatesImInternet("", Update_UpdateServer & DefaultZipFilename)
    End Sub

    Private Sub ToolStripUpdateNetz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripUpdateNetz.Click
        ' The network update runs on its own thread so the form stays responsive; a new Thread is
        ' a foreground thread by default, so it keeps the process alive until it finishes.
        Dim MythUpdateNetzlaufwerk As New Threading.Thread(AddressOf Module1.ErweitertesUpdateNetzwerk)
        MythUpdateNetzlaufwerk.Name = "BABSY32ErweitertesUpdateNetzlaufwerk"
        MythUpdateNetzlaufwerk.Start()
    End Sub

    '----------------------------------------------------------------------------------------------
    ' Module (TreeView1): Klick zeigt die Skizze des Moduls (BABSY32.PRG Spalte 138-157) in PB1Bild,
    ' ein Klick auf die Skizze zeigt sie gross (MDIALOG(1, 92)).
    '----------------------------------------------------------------------------------------------
    Private Sub TreeView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.Click
        Dim Bild As String

        ' Utility_ErrPos names the current step ("01:", "02:" and so on); the error boxes below
        ' put it into their title.
        Utility_ErrPos = "01:TreeView1_Click"
        ' The flag and the picture are reset first, so every early exit leaves no sketch shown and
        ' the enlarged view disabled.
        Global_DarfBildGrossAngezeigtWerden = 0
        PB1Bild.Image = Nothing
        ' The root node and any node without a Tag have no sketch column.
        If TreeView1.SelectedNode Is Nothing OrElse TreeView1.SelectedNode.Tag Is Nothing Then Exit Sub
        ' Mid is 1-based and takes characters 138 to 157 of the fixed-width Tag; a Tag shorter
        ' than 138 characters gives "", and Trim removes the padding of the 20-character field.
        Bild = Trim(Mid(TreeView1.SelectedNode.Tag.ToString, 138, 20))
        If Bild = "" OrElse UTILITYFindeDatei(Utility_ProgPfadSystemBilder & Bild, "") = False Then Exit Sub
        ' The file is read completely into memory so it is not held open while shown; the
        ' MemoryStream stays open because an Image loaded from a stream needs that stream for its
        ' whole lifetime.
        PB1Bild.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(Utility_ProgPfadSystemBilder & Bild)))
        ' -1 is the only value PB1Bild_Click accepts for showing the sketch enlarged.
        Global_DarfBildGrossAngezeigtWerden = -1
    End Sub

    Private Sub PB1Bild_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB1Bild.Click
        ' Or evaluates both sides; either a flag other than -1 or a missing image stops the
        ' enlarged view.
        If Global_DarfBildGrossAngezeigtWerden <> -1 Or PB1Bild.Image Is Nothing Then Exit Sub
        ' The enlarged view is a plain form built in code, titled with the node text; Zoom on the
        ' PictureBox keeps the sketch's aspect ratio at full screen.
        Dim f As New Form With {.Text = TreeView1.SelectedNode.Text, .WindowState = FormWindowState.Maximized}
        f.Controls.Add(New PictureBox With {.Image = PB1Bild.Image, .Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom})
        Utility_Result = f.ShowDialog()
        f.Dispose()
    End Sub

    '----------------------------------------------------------------------------------------------
    ' Vorhandene Daten (LVReport): DBLCLICK bearbeitet die Datendatei in ihrem Modul (Spalte 4 =
    ' Modulkennung, Spalte 8 = Datendatei); nur Module des Modulbaums (die der Benutzer starten darf).
    '----------------------------------------------------------------------------------------------
    Private Sub LVReport_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LVReport.DoubleClick
        ' Only the first selected row is opened, even when several rows are selected.
        If LVReport.SelectedItems.Count > 0 Then DatendateiBearbeiten(LVReport.SelectedItems(0))
    End Sub

    ''' <summary>
    ''' Looks for the module among the children of the first root node, starts it with the row's
    ''' data file, and shows an error naming the module ID when no child matches; Button3_Click also
    ''' runs every selected row through here.
    ''' </summary>
    Private Sub DatendateiBearbeiten(ByVal Zeile As ListViewItem)
        Utility_ErrPos = "01:DatendateiBearbeiten"
        If TreeView1.Nodes.Count > 0 Then
            For Each Knoten As TreeNode In TreeView1.Nodes(0).Nodes
                ' ModulDatei is called with False for the value compared with column 4 and with
                ' True for the value passed to ModulStarten together with the column 8 path.
                If ModulDatei(Knoten.Tag.ToString, False) = Zeile.SubItems(4).Text Then
                    ModulStarten(ModulDatei(Knoten.Tag.ToString, True), Zeile.SubItems(8).Text)
                    ' The first matching node wins, and Exit Sub skips the error message below.
                    Exit Sub
                End If
            Next
        End If
        ' This is reached when the tree is empty or when no child node matches column 4.
        Utility_Titel = MDIALOG(1, 0)
        Utility_Meldung = MDIALOG(1, 3) & Utility_NL & Zeile.SubItems(4).Text
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
    End Sub

    ''' <summary>
    ''' Rechte Maustaste auf LVReport oder LVReport1: die Zeile unter dem Mauszeiger wird gewählt (wie
    ''' TreeView2_MouseDown den Knoten wählt) und ihr Kontextmenü gefüllt, bevor die Liste es selbst
    ''' zeigt (LVReport.ContextMenu, LVReport1.ContextMenu): einmal und mit den aktuellen Einträgen.
    ''' </summary>
    Private Sub LVReport_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LVReport.MouseDown, LVReport1.MouseDown
        ' One handler serves both lists; the menu is chosen by sender identity, ContextMenu1 for
        ' LVReport and ContextMenu2 otherwise.
        Dim Liste As ListView = CType(sender, ListView)
        Dim Menue As ContextMenu = If(Liste Is LVReport, ContextMenu1, ContextMenu2)
        Dim Zeile As ListViewItem = Liste.GetItemAt(e.X, e.Y)
        Dim Eintrag As MenuItem

        Utility_ErrPos = "01:LVReport_MouseDown"
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        ' Right-clicking an unselected row makes it the only selection, and right-clicking an
        ' already selected row keeps a multiple selection; right-clicking empty space clears the
        ' selection, so the menu then offers only the refresh entry, or nothing at all for
        ' LVReport1.
        If Zeile Is Nothing OrElse Zeile.Selected = False Then
            Liste.SelectedItems.Clear()
            If Zeile IsNot Nothing Then Zeile.Selected = True
        End If
        ' Rebuilding from an empty menu each time keeps entries from piling up; every entry is a
        ' new MenuItem, so handlers attached to earlier entries are discarded with them.
        Menue.MenuItems.Clear()
        If Liste.SelectedItems.Count > 0 Then
            If Liste Is LVReport Then AddHandler Menue.MenuItems.Add(MDIALOG(1, 24)).Click, AddressOf LVReport_DoubleClick
            Eintrag = Menue.MenuItems.Add(MDIALOG(1, 25))
            ' LVReport1_DoubleClick finds the list through the entry's parent menu, so this single
            ' entry works in both menus.
            AddHandler Eintrag.Click, AddressOf LVReport1_DoubleClick
            ' The Word entry is disabled when the row has no document path in column 9.
            Eintrag.Enabled = Liste.SelectedItems(0).SubItems(9).Text <> ""
            If Liste Is LVReport Then
                If UTILITYErlaubteFunktionen("BABSY32_FORM1", "REPORTPRUEFEN") Then AddHandler Menue.MenuItems.Add(MDIALOG(1, 86)).Click, AddressOf ContextMenu1_Geprueft_Click
                AddHandler Menue.MenuItems.Add(MDIALOG(1, 43)).Click, AddressOf ContextMenu1_Umbenennen_Click
                Menue.MenuItems.Add("-")
            End If
        End If
        ' The refresh entry is added even with nothing selected, but only to LVReport's menu.
        If Liste Is LVReport Then AddHandler Menue.MenuItems.Add(MDIALOG(1, 166)).Click, AddressOf ContextMenu1_Aktualisieren_Click
    End Sub

    ''' <summary>
    ''' Bekommt die Liste den Fokus (auch LVReport.Select() beim Wechsel der Registerkarte) und ist
    ''' keine Zeile gewählt, wird die erste gewählt, wie nach dem Wechsel des Datenordners.
    ''' </summary>
    Private Sub LVReport_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LVReport.Enter, LVReport1.Enter
        Dim Liste As ListView = CType(sender, ListView)
        ' An empty list, or one that already has a selection, is left as it is.
        If Liste.Items.Count = 0 OrElse Liste.SelectedItems.Count > 0 Then Exit Sub
        Liste.Items(0).Selected = True
        ' Focused also moves the keyboard cursor to row 0, so the arrow keys start from the
        ' selected row.
        Liste.Items(0).Focused = True
    End Sub

    ''' <summary>
    ''' Der Tooltip der Liste nennt Datendatei und Worddatei der gewählten Zeile (MDIALOG(1, 40-42)),
    ''' wie LVReport2_MouseMove den Tooltip seiner Liste setzt.
    ''' </summary>
    Private Sub LVReport_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LVReport.SelectedIndexChanged, LVReport1.SelectedIndexChanged
        Dim Liste As ListView = CType(sender, ListView)
        Dim Info As String = ""
        If Liste.SelectedItems.Count > 0 Then
            With Liste.SelectedItems(0)
                ' For example, a row with an empty column 9 shows MDIALOG(1, 42) in place of a
                ' document path.
                Info = MDIALOG(1, 40) & " " & .SubItems(8).Text & Utility_NL & MDIALOG(1, 41) & " " & If(.SubItems(9).Text = "", MDIALOG(1, 42), .SubItems(9).Text)
            End With
        End If
        ' With no selection Info stays "", which leaves the list without a tooltip.
        ToolTip1.SetToolTip(Liste, Info)
    End Sub

    ''' <summary>
    ''' Umbenennen (ContextMenu1): der Name der Datendatei wird in der Liste bearbeitet, wie der eines
    ''' Datenordners (ContextMenu3_Umbenennen_Click).
    ''' </summary>
    Private Sub ContextMenu1_Umbenennen_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' LabelEdit is switched on only for this edit, and AfterLabelEdit switches it off again,
        ' so an ordinary click never starts editing; the menu has this entry only when a row is
        ' selected.
        LVReport.LabelEdit = True
        LVReport.SelectedItems(0).BeginEdit()
    End Sub

    ''' <summary>
    ''' Neuer Name der Datendatei (wie bei Datenordnern sind @ , ! nicht erlaubt): sie behält ihre
    ''' Endung, ihr Worddokument (Name_Endung.DOC) wird mit umbenannt, dann wird die Liste neu gelesen.
    ''' </summary>
    Private Sub LVReport_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles LVReport.AfterLabelEdit
        Dim Zeile As ListViewItem = LVReport.Items(e.Item)
        Dim Endung As String = Path.GetExtension(Zeile.Text)
        ' The folder is the column 8 path shortened by the length of the displayed name:
        ' "D:\Daten\Rohr.XYZ" (17 characters) with the text "Rohr.XYZ" (8 characters) gives
        ' Mid(..., 1, 9) = "D:\Daten\".
        Dim Ordner As String = Mid(Zeile.SubItems(8).Text, 1, Len(Zeile.SubItems(8).Text) - Len(Zeile.Text))
        Dim Neu As String

        Utility_ErrPos = "01:LVReport_AfterLabelEdit"
        LVReport.LabelEdit = False
        ' The edit is always cancelled, so the list never takes the typed text itself; a new name
        ' appears only through the refresh at the end.
        e.CancelEdit = True
        ' Label is Nothing when the user cancels the edit.
        If e.Label Is Nothing Then Exit Sub
        ' GetFileNameWithoutExtension drops any typed extension and folder part, so "a\Neu.TXT"
        ' becomes "Neu" and the file keeps its own ending, ".XYZ" in the example above.
        Neu = Path.GetFileNameWithoutExtension(Trim(e.Label))
        If Neu = "" Or Neu.IndexOfAny(New Char() {"@"c, ","c, "!"c}) >= 0 Then
            Utility_Titel = MDIALOG(1, 7)
            ' Message 129 is used for an empty name and message 45 for a forbidden character.
            Utility_Meldung = MDIALOG(1, If(Neu = "", 129, 45))
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
            Exit Sub
        End If
        Try
            ' Continuing the example, "Neu" moves the data file to "D:\Daten\Neu.XYZ" and the Word
            ' document to "D:\Daten\Neu_XYZ.DOC": Mid(Endung, 2) drops the dot and UCase raises
            ' the ending to capitals.
            File.Move(Zeile.SubItems(8).Text, Ordner & Neu & Endung)
            If Zeile.SubItems(9).Text <> "" Then File.Move(Zeile.SubItems(9).Text, Ordner & Neu & "_" & UCase(Mid(Endung, 2)) & ".DOC")
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try
        ' The list is re-read after both a successful and a failed move, so it shows what is
        ' actually on disk.
        VorhandeneDaten("AKTUALISIEREN_01:LVReport_AfterLabelEdit", 0)
    End Sub

    ''' <summary>
    ''' Alle markieren / Alle löschen (Reporterstellung, Dokumente drucken).
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click, Button5.Click
        For Each Zeile As ListViewItem In LVReport.Items
            ' Button4 checks every row and Button5 unchecks every row.
            Zeile.Checked = sender Is Button4
        Next
    End Sub

    ''' <summary>
    ''' Dokumente drucken und Reporterstellung schliessen sich aus; jede schaltet GB1 und die
    ''' Markierung der Liste ein.
    ''' </summary>
    Private Sub CB2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB2.CheckedChanged, cbReporterstellung.CheckedChanged
        If CB2.Checked And cbReporterstellung.Checked Then
            ' Unchecking the other box raises this handler again from inside itself; that inner
            ' call finds only one box checked and sets the enabled states, and the outer call then
            ' sets the same values once more.
            If sender Is CB2 Then cbReporterstellung.Checked = False Else CB2.Checked = False
        End If
        GB1.Enabled = CB2.Checked Or cbReporterstellung.Checked
        Button13.Enabled = CB2.Checked
        Button6.Enabled = cbReporterstellung.Checked
        ' The check boxes of the list are shown only while one of the two modes is on.
        LVReport.CheckBoxes = GB1.Enabled
    End Sub

    ''' <summary>
    ''' Reporterstellung (REPORTV01): genau ein Deckblatt und mindestens ein weiteres Modul markiert,
    ''' kein Report darunter. Die markierten Zeilen gehen mit ihren Spalten als REPORTDATEN
    ''' R000_S000..S015 an das Report-Modul (S012 = Symbol), das mit dem Report des Deckblatts startet.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim Deckblatt As ListViewItem = Nothing
        Dim Report As String
        Dim Programm As String = Utility_ProgPfad & "REPORTV01.EXE"
        Dim n As Integer = 0
        Dim Fehler As Integer = 0

        Utility_ErrPos = "01:Button6_Click"
        ' Rows are classified by the start of column 4: a second CSHEET row sets 65, and any
        ' REPORT or PDFREPORT row sets 66, with the later row in the loop overwriting the earlier
        ' error.
        For Each Zeile As ListViewItem In LVReport.CheckedItems
            If Mid(Zeile.SubItems(4).Text, 1, 6) = "CSHEET" Then
                If Deckblatt IsNot Nothing Then Fehler = 65
                Deckblatt = Zeile
            ElseIf Mid(Zeile.SubItems(4).Text, 1, 6) = "REPORT" Or Mid(Zeile.SubItems(4).Text, 1, 9) = "PDFREPORT" Then
                Fehler = 66
            End If
        Next
        ' Each later test applies only while Fehler is still 0, so the first problem found decides
        ' the message; for example, a single checked CSHEET row passes 64 and stops at 67. Fehler
        ' is then used directly as the MDIALOG index.
        If LVReport.CheckedItems.Count = 0 Then Fehler = 58
        If Fehler = 0 And Deckblatt Is Nothing Then Fehler = 64
        If Fehler = 0 And LVReport.CheckedItems.Count < 2 Then Fehler = 67
        If Fehler = 0 And UTILITYFindeDatei(Programm, "") = False Then Fehler = 63
        If Fehler <> 0 Then
            Utility_Titel = MDIALOG(1, 7)
            Utility_Meldung = MDIALOG(1, Fehler)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
            Exit Sub
        End If

        Utility_ErrPos = "02:Button6_Click"
        ' Cuts as many characters off the end of the cover sheet's column 8 as column 4 is long
        ' and appends REPORTV01; for example, "D:\Daten\Rohr.CSHEET" with column 4 "CSHEET" gives
        ' "D:\Daten\Rohr.REPORTV01".
        Report = Mid(Deckblatt.SubItems(8).Text, 1, Len(Deckblatt.SubItems(8).Text) - Len(Deckblatt.SubItems(4).Text)) & "REPORTV01"
        If UTILITYFindeDatei(Report, "") = True Then
            Utility_Titel = MDIALOG(1, 7)
            Utility_Meldung = MDIALOG(1, 68)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.YesNo + MsgBoxStyle.Question, Utility_Titel)
            ' Any answer other than Yes leaves the existing report untouched and starts nothing.
            If Utility_Antwort <> MsgBoxResult.Yes Then Exit Sub
        End If
        For Each Zeile As ListViewItem In LVReport.CheckedItems
            ' Each checked row n writes 16 keys, R000_S000 to R000_S015 for the first row; column
            ' 12 is replaced by the row's ImageIndex as text, so every row needs subitems 0 to 15.
            For i As Integer = 0 To 15
                UTILITYSchreibeVBREG("", "REPORTDATEN", "R" & Format(n, "000") & "_S" & Format(i, "000"), If(i = 12, CStr(Zeile.ImageIndex), Zeile.SubItems(i).Text))
            Next
            n += 1
        Next
        ' After the last row an empty S000 key marks the end, for example R003_S000 = "" after
        ' three rows.
        UTILITYSchreibeVBREG("", "REPORTDATEN", "R" & Format(n, "000") & "_S000", "")
        Global_WelcherReport = Report
        ModulStarten(Programm, Report)
    End Sub

    ''' <summary>
    ''' Dokumente drucken: die WORD-Dokumente (Spalte 9) der markierten Zeilen nach Rückfrage.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim Dokumente As New List(Of String)
        Dim AppWord As Word.Application

        Utility_ErrPos = "01:Button13_Click"
        For Each Zeile As ListViewItem In LVReport.CheckedItems
            If Zeile.SubItems(9).Text <> "" Then Dokumente.Add(Zeile.SubItems(9).Text)
        Next
        Utility_Titel = MDIALOG(1, 7)
        ' Printing is all or nothing: with no checked document message 224 is shown, including
        ' when nothing is checked at all, and message 225 when some checked row has no document.
        If Dokumente.Count = 0 Or Dokumente.Count <> LVReport.CheckedItems.Count Then
            Utility_Meldung = MDIALOG(1, If(Dokumente.Count = 0, 224, 225))
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
            Exit Sub
        End If
        Utility_Meldung = MDIALOG(1, 226)
        ' "#" in the question is replaced by the number of documents.
        UTILITYStringReplace("#", CStr(Dokumente.Count), Utility_Meldung)
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.YesNo + MsgBoxStyle.Question, Utility_Titel)
        If Utility_Antwort <> MsgBoxResult.Yes Then Exit Sub

        Utility_ErrPos = "02:Button13_Click"
        Try
            ' A single Word instance prints every document in turn.
            AppWord = New Word.Application
            For Each Dokument As String In Dokumente
                ' Each document is opened read-only and printed; the document just opened is the
                ' active one, and SaveChanges 0 (wdDoNotSaveChanges) closes it without saving.
                AppWord.Documents.Open(FileName:=Dokument, ReadOnly:=True).PrintOut()
                AppWord.ActiveDocument.Close(SaveChanges:=0)
            Next
            AppWord.Quit()
        Catch ex As Exception
            Utility_Titel = MDIALOG(1, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = MDIALOG(1, 4) & Utility_NL & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try
    End Sub

    '----------------------------------------------------------------------------------------------
    ' WORD-Dokumente (LVReport1, nur berechnete Module)
    '----------------------------------------------------------------------------------------------
    Private Sub LVReport1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LVReport1.DoubleClick
        ' A double-click on LVReport1 or an entry of ContextMenu2 means LVReport1; an entry of
        ' ContextMenu1 means LVReport.
        Dim Liste As ListView = If(sender Is LVReport1 OrElse (TypeOf sender Is MenuItem AndAlso CType(sender, MenuItem).Parent Is ContextMenu2), LVReport1, LVReport)
        If Liste.SelectedItems.Count = 0 Then Exit Sub
        ' The ending is compared in capitals, so ".pdf" also opens as a PDF; every other ending is
        ' opened with Word.
        If UCase(Liste.SelectedItems(0).SubItems(9).Text).EndsWith(".PDF") Then
            ModulPDFStarten(Liste.SelectedItems(0).SubItems(9).Text)
        Else
            ModulWORDStarten(Liste.SelectedItems(0).SubItems(9).Text)
        End If
    End Sub

    ''' <summary>
    ''' Die Optionen CB10-CB13 wirken wie Optionsfelder: genau eine ist gewählt. CB13 (gewünschte
    ''' Dokumente auswählen) schaltet die Markierung in LVReport1 ein.
    ''' </summary>
    Private Sub CB10_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB10.CheckedChanged, CB11.CheckedChanged, CB12.CheckedChanged, CB13.CheckedChanged
        Dim Option1 As CheckBox = CType(sender, CheckBox)
        If Option1.Checked Then
            For Each x As CheckBox In New CheckBox() {CB10, CB11, CB12, CB13}
                ' Unchecking the other boxes raises their handlers; those calls see their own box
                ' unchecked but Option1 still checked, so they change nothing.
                If x IsNot Option1 Then x.Checked = False
            Next
        ElseIf Not (CB10.Checked Or CB11.Checked Or CB12.Checked Or CB13.Checked) Then
            ' Unchecking the only checked box checks it again, so exactly one option always stays
            ' on.
            Option1.Checked = True
        End If
        LVReport1.CheckBoxes = CB13.Checked
    End Sub

    ''' <summary>
    ''' Alle WORD-Dokumente erstellen: je nach Option die Module ohne Worddokument (CB10), mit
    ''' Standard- (CB11) oder Sonder-Dokument (CB12) oder die markierten (CB13); jedes wird mit seiner
    ''' Datendatei im Modul gestartet, das Protokoll steht in RTB1.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim Auswahl As New List(Of ListViewItem)

        Utility_ErrPos = "01:Button3_Click"
        For Each Zeile As ListViewItem In LVReport1.Items
            ' And and Or here evaluate every term; image indices 4, 9 and 13 select rows for CB11,
            ' and 7, 11 and 15 select rows for CB12.
            If (CB10.Checked And Zeile.SubItems(9).Text = "") Or (CB11.Checked And (Zeile.ImageIndex = 4 Or Zeile.ImageIndex = 9 Or Zeile.ImageIndex = 13)) Or
               (CB12.Checked And (Zeile.ImageIndex = 7 Or Zeile.ImageIndex = 11 Or Zeile.ImageIndex = 15)) Or (CB13.Checked And Zeile.Checked) Then Auswahl.Add(Zeile)
        Next
        If Auswahl.Count = 0 Then
            Utility_Titel = MDIALOG(1, 7)
            Utility_Meldung = MDIALOG(1, 224)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
            Exit Sub
        End If
        ' The log gets a heading entry (205) once, then one entry (218) with each row's name
        ' before that row is processed.
        SchreibeAufRTB1(205, "", "")
        For Each Zeile As ListViewItem In Auswahl
            SchreibeAufRTB1(218, Zeile.Text, "")
            ' A row whose module is not in the tree gets DatendateiBearbeiten's error box, and the
            ' loop then continues with the next row.
            DatendateiBearbeiten(Zeile)
        Next
    End Sub

End Class
