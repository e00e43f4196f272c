' Keeps the START form's data-folder views in step with a registry history of the last 20 chosen
' data folders, and handles in-place editing and sorting of its report lists.
' LetzteGewaehlteDatenordner writes folder paths into slots L001 to L020 under ARCHIV, using LB as
' the slot most recently written. VorhandeneDatenDirsAusblendenLast20 reads those same slots to
' decide which tree nodes stay. LVReport_MouseClick stores the clicked column in Global_selCol and
' lays TBPosition over the cell, and the key and focus-loss handlers later use that column to
' write the value back. Utility_ErrPos is set again and again as a progress marker.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports System.IO  ' Imports System.IO MUSS bei allen Dateioperationen angegeben werden

Partial Public Class START
    Inherits System.Windows.Forms.Form

    ' = 1 Wenn Anfrage wiederholt hoch kommen soll   (Abbruch bei Beleglesen!)
    ' = 1 Wenn mindestens 1 Datenordner angeklickt wurde for shure
    ' Welche Spalte wird momentan bearbeitet
    Dim Global_selCol As Integer

    'ist der aktuelle Verzeichnis Pfad noch in dem
    ' Vorhandene Datenordner ?
    Private Sub VorhandeneDatenDirsAusblendenLast20(ByVal n As TreeNode)
        Dim mtn As TreeNode
        Dim LB_new As String = ""
        Dim tk As Integer, Lx As Integer
        Dim KomPfadDaten As String = ""
        Dim Lb As String = ""
        Dim myText As String = ""
        Dim myKey As String = "", aus As String = ""

        ' Any error is skipped, so one failed registry read or node operation does not stop the
        ' filtering; the line is simply passed over.
        On Error Resume Next

        Utility_ErrPos = "01:VorhandeneDatenDirsAusblendenLast20"

        Infolb8_1.Items.Clear()

        myText = "Es werden nur die letzten " & 20 & " von Ihnen gewählte Datenordner (falls vorhanden) angezeigt"
        Infolb8_1.Items.Add(myText)

        ' Both reference paths are upper-cased and lose a trailing backslash, so they compare
        ' equal to FullPath whatever their case and whether or not they end in a backslash.
        LB_new = Trim(UCase(Utility_DefaultKomPfadDaten))
        If Mid(LB_new, Len(LB_new), 1) = "\" Then LB_new = Mid(LB_new, 1, Len(LB_new) - 1)
        KomPfadDaten = Trim(UCase(Utility_KomPfadDaten))
        If Mid(KomPfadDaten, Len(KomPfadDaten), 1) = "\" Then KomPfadDaten = Mid(KomPfadDaten, 1, Len(KomPfadDaten) - 1)

LL9:
        ' Nodes that match the default or current data path are kept and coloured green without
        ' checking the history.
        For Each mtn In n.Nodes
            myText = UCase(mtn.FullPath)

            myText = Trim(myText)
            If myText = LB_new Then GoTo was1
            If myText = KomPfadDaten Then GoTo was1

            tk = 0
            ' Every one of the 20 history slots is read for each node; an empty slot comes back as
            ' "" through the default argument. tk = -1 marks a match.
            For Lx = 1 To 20
                myKey = "L" & Format(Lx, "000")
                UTILITYLeseVBREG("", "ARCHIV", myKey, "", Lb)

                Lb = Trim(UCase(Lb))
                If Lb = myText Then
                    tk = -1
                    GoTo ll99
                End If
            Next Lx


ll99:
            If tk = 0 Then
                ' Removing a node changes n.Nodes while the For Each is running, so control jumps
                ' back to LL9 and starts a fresh loop from the first node. Nodes already coloured
                ' are checked again on each restart.
                mtn.Remove()
                ' Each removed path goes into InfoLB8 padded or cut to exactly 80 characters. A
                ' 10-character path gets 70 trailing spaces, and a 95-character path loses its
                ' last 15.
                aus = Mid(myText & Space(80), 1, 80)
                InfoLB8.Items.Add(aus)
                GoTo LL9

            Else
                mtn.ForeColor = Color.DarkGreen
            End If
            GoTo weiter_red1


was1:
            mtn.ForeColor = Color.DarkGreen

weiter_red1:

        Next mtn

    End Sub
    ' Holt sich den HomeKomPfadDaten
    ' Wird immer am prozeduranfang aufgerufen
    Private Sub HomeKomPfadDaten(ByVal aktion As String)
        Dim LB_Temp As String = ""
        Dim KomPfadDaten As String = ""
        Dim Meldung As String = ""
        Dim rvalue As String = ""
        Dim obTemp As String = ""
        Dim dialogTemp As String = ""

        Utility_ErrPos = "01:HomeKomPfadDaten"

        InfoLabel4.Text = ""
        InfoLabel6.Text = ""
        InfoLabel7.Text = ""
        obTemp = "0"
        dialogTemp = "0"
        ' Registry read failures are swallowed, so obTemp and dialogTemp keep their "0" defaults
        ' and the home-folder check goes ahead.
        Try
            UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "HomePfad", "0", obTemp)
            obTemp = Trim(UCase(obTemp))
            'Dialogfensteranzeige beim Wechsel in den Homeordner
            UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "HomePfadDialog", "0", dialogTemp)
            dialogTemp = Trim(UCase(dialogTemp))


        Catch

        End Try

        ' HomePfad = "1" turns the whole home-folder notice off.
        If obTemp = "1" Then
            Exit Sub
        End If

        Utility_ErrPos = "02:HomeKomPfadDaten"

        aktion = UCase(Trim(aktion))
        LB_Temp = UCase(Trim(Utility_HomeKomPfadDaten))
        KomPfadDaten = UCase(Trim(Utility_KomPfadDaten))

        ' InStr looks for the home path anywhere inside the current path, not just as a prefix.
        ' With home C:\DATA, the current path C:\DATA\X counts as inside it, and so does C:\DATA2.
        Dim indexL As Integer = InStr(KomPfadDaten, LB_Temp)

        Utility_ErrPos = "03:HomeKomPfadDaten"
        If indexL > 0 Then Exit Sub

        Utility_ErrPos = "04:HomeKomPfadDaten"


        If KomPfadDaten <> LB_Temp Then


            ' On LOAD the form is shown and made TopMost for a moment, so it is brought to the
            ' front before the message box appears.
            If aktion = "LOAD" Then
                Me.Show()
                Me.TopMost = True
                Me.Refresh()
                Me.TopMost = False
            End If

            ' On work areas 1024 pixels wide or less, InfoLabel4 is switched to a 7-point font;
            ' wider screens keep the designer font.
            If Utility_Arbeitsflaeche.Width > 1024 Then
                ' auf 1280

            Else

                If InfoLabel4.Font.Name <> "Microsoft Sans Serif" Or InfoLabel4.Font.Size <> 7 Then
                    Dim drucktype7 As New Font("Microsoft Sans Serif", 7)
                    InfoLabel4.Font = drucktype7
                End If
            End If

            ' Dialog text 465 has its # replaced by the home path, and the result is shown in all
            ' three info labels.
            rvalue = [Global].MDIALOG(1, 465)


            UTILITYStringReplace("#", LB_Temp, rvalue)
            InfoLabel4.Text = rvalue

            InfoLabel6.Text = rvalue
            InfoLabel7.Text = rvalue

            ' HomePfadDialog = "0" (the default) shows the message box; any other stored value
            ' leaves only the label text.
            If dialogTemp = "0" Then
                ' Anzeigen "Sie befinden sich jetzt in ihrem Homeordner
                ' dort vorhandene Datenordner können angezeigt/gesucht werden
                Meldung = [Global].MDIALOG(1, 463) ' Sie befinden sich jetzt in Ihrem Homeordner: #
                UTILITYStringReplace("#", LB_Temp, Meldung)
                Utility_Titel = [Global].MDIALOG(1, 7) '  Hinweis 
                Utility_Meldung = Meldung & Utility_NL & [Global].MDIALOG(1, 464) 'dort vorhandene Datenordner können angezeigt/gesucht werden"
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Exclamation, Utility_Titel)
            End If

        End If

    End Sub

    Private Sub LetzteGewaehlteDatenordner(ByVal aktion As String, ByVal KomPfadDaten As String)
        Dim LBtempx As String = ""
        Dim myKey As String = ""
        Dim n As Integer
        Dim wertInt As Integer

        Utility_ErrPos = "01:LetzteGewaehlteDatenordner"

        ' The path is normalised the same way as in VorhandeneDatenDirsAusblendenLast20 (upper
        ' case, no trailing backslash), so the stored entries match node FullPath values there.
        aktion = Trim(UCase(aktion))
        KomPfadDaten = Trim(UCase(KomPfadDaten))
        If Mid(KomPfadDaten, Len(KomPfadDaten), 1) = "\" Then KomPfadDaten = Mid(KomPfadDaten, 1, Len(KomPfadDaten) - 1)
        KomPfadDaten = Trim(UCase(KomPfadDaten))

        UTILITYLeseVBREG("", "ARCHIV", "LB", "0", LBtempx)
        ' LB holds the number of the slot written last, and "0" is the default when it is missing.
        ' The very first entry always goes to L001.
        wertInt = CInt(LBtempx)
        If wertInt = 0 Then
            LBtempx = "1"
            UTILITYSchreibeVBREG("", "ARCHIV", "LB", LBtempx)
            UTILITYSchreibeVBREG("", "ARCHIV", "L001", KomPfadDaten)
            Exit Sub
        End If

        ' Wenn sie schon drin war nicht erneut eintragen
        For n = 1 To 20
            myKey = "L" & Format(n, "000")
            UTILITYLeseVBREG("", "ARCHIV", myKey, "", LBtempx)
            LBtempx = Trim(LBtempx)
            If LBtempx = KomPfadDaten Then
                ' bereits vorhanden
                Exit Sub
            End If
        Next n

        ' Eintragen wieder bei 1 anfangen
        If wertInt < 20 Then
            wertInt = wertInt + 1
        Else
            wertInt = 1
        End If

        ' Anzahl eintragen
        LBtempx = CStr(wertInt)
        UTILITYSchreibeVBREG("", "ARCHIV", "LB", LBtempx)
        ' Namen eintragen
        myKey = "L" & Format(wertInt, "000")
        UTILITYSchreibeVBREG("", "ARCHIV", myKey, KomPfadDaten)
    End Sub

    Private Sub LVReport_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LVReport.MouseClick
        Dim lvih As ListViewHitTestInfo
        Dim lvi As ListViewItem
        Dim testi As Integer

        ' In-place editing works only while Utility_VorhandeneDatenSort is set, and only with the
        ' left mouse button.
        If Utility_VorhandeneDatenSort = False Then Exit Sub

        lvih = LVReport.HitTest(e.X, e.Y)

        Utility_ErrPos = "01:LVReport_MouseClick"

        If e.Button = MouseButtons.Left Then

        Else
            GoTo ENDE999

        End If

        Utility_ErrPos = "02:LVReport_MouseClick"
        For Each lvi In LVReport.Items
            If lvi.Selected = True Then

                ' teste alle subitems der selektieren zeile
                For testi = 0 To lvi.SubItems.Count - 1
                    ' Only sub-items tagged "POS" can be edited. The loop finds which column of
                    ' the selected row was clicked, and column 0 is refused.
                    If lvih.SubItem.Tag = "POS" And lvi.SubItems(testi) Is lvih.SubItem Then
                        Global_selCol = testi
                        If Global_selCol = 0 Then
                            Exit Sub
                        End If
                        ' Die Position ändern?
                        TBPosition.Left = LVReport.Left + lvih.SubItem.Bounds.Left + 3
                        TBPosition.Top = LVReport.Top + lvih.SubItem.Bounds.Top
                        TBPosition.Width = lvih.SubItem.Bounds.Width
                        TBPosition.Text = lvih.SubItem.Text
                        TBPosition.Visible = True
                        TBPosition.Focus()
                        TBPosition.SelectAll()
                        Exit For
                    End If
                Next

            End If
        Next lvi
ENDE999:
        Utility_ErrPos = "99:LVReport_MouseClick"
    End Sub

    Private Sub TextBox42_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBPosition.KeyPress
        Dim wert As String = ""

        Utility_ErrPos = "01:TextBox42_KeyPress"

        ' Enter commits at once by calling the focus-loss handler directly, which hides the box
        ' and writes the value.
        If Asc(e.KeyChar) = 13 Then
            TextBox42_LostFocus(sender, Nothing)
            Utility_ErrPos = "02:TextBox42_KeyPress"

        End If
        Utility_ErrPos = "03:TextBox42_KeyPress"


        Dim errExit As Integer
        ' The EFELDER lookup returns a type string for the field. A leading "N" means numeric, and
        ' then either decimal key is turned into Utility_sdecimal. For example, "." typed where
        ' the separator is "," arrives as ",".
        DatenZurTextboxErmitteln("EFELDER", sender.name, wert, errExit)


        Dim nText, typText As String
        typText = Mid(wert, 1, 1)

        If typText = "N" Then
            nText = e.KeyChar

            If nText = "." And Utility_sdecimal = "," Then
                e.KeyChar = Utility_sdecimal
            ElseIf nText = "," And Utility_sdecimal = "." Then
                e.KeyChar = Utility_sdecimal
            End If


        End If

        Dim compText As String
        compText = sender.name
        Dim index As Integer

        compText = compText.ToUpper()

        ' ERLAUBT returns the characters allowed in the field. Any key not in that string beeps
        ' and is thrown away, and an empty string means every key is allowed.
        DatenZurTextboxErmitteln("ERLAUBT", compText, wert, errExit)


        If wert <> "" Then
            ' weitere Einschränkungen nach  vorhandenen Buchstaben - intern -
            nText = e.KeyChar
            index = wert.IndexOf(nText)
            If index = -1 Then
                Beep()
                e.Handled = True
            End If
        Else
            ' alles erlaubt
        End If

        Utility_ErrPos = "99:TextBox42_KeyPress"
    End Sub

    Private Sub TextBox42_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBPosition.LostFocus
        Utility_ErrPos = "01:TextBox42_LostFocus"
        Dim s1, S64 As String
        Dim inValue As Object

        TBPosition.Visible = False

        ' Global_selCol comes from LVReport_MouseClick. The first selected row is taken to be the
        ' row being edited.
        S64 = LVReport.SelectedItems(0).SubItems(Global_selCol).Text
        s1 = TBPosition.Text
        Utility_ErrPos = "02:TextBox42_LostFocus"
        If S64 = s1 Then
            ' nix geändert, fertig
        Else
            ' Daten eintragen

            ' entfernen von # Zeichen
            If InStr(s1, "#") > 0 Then
                UTILITYStringReplace("#", "", s1)
            End If

            ' Fehlerüberprüfung!
            inValue = s1
            ' A numeric entry is stored as five digits plus a trailing #. For example, "12"
            ' becomes "00012#" and "7.6" becomes "00007#". Text that is not numeric, including an
            ' empty box, puts the old cell value back.
            If IsNumeric(inValue) Then
                s1 = Format(Val(s1), "00000") & "#"
            Else
                ' Originalen wert wieder eintragen
                LVReport.Items(LVReport.SelectedItems(0).Index).SubItems(Global_selCol).Text = S64
                Exit Sub
            End If

            TBPosition.Text = s1

            ' für Alternate Methoden um Items.sort auszulösen,
            ' sonst erübrigt
            Global_changeFlage = -1

            LVReport.Items(LVReport.SelectedItems(0).Index).SubItems(Global_selCol).Text = TBPosition.Text
            TBPosition.Text = ""

            ' After writing, the list is sorted again using the InfoLabel3 text, and then
            ' VorhandeneDaten rebuilds the data view.
            BenutzerdefiniertesSortieren("TextBox42_LostFocus", LVReport, InfoLabel3.Text)

            VorhandeneDaten("TextBox42_LostFocus", 0)
        End If

        Utility_ErrPos = "99:TextBox42_LostFocus"
    End Sub

    Private Sub LVReport2_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles LVReport2.ColumnClick
        Utility_ErrPos = "01:LVReport2_ColumnClick"
        ' Column sorting is skipped while ListViewBelegen is -1 and when the list is empty.
        ' Otherwise the comparer is built from the clicked column index.
        If ListViewBelegen = -1 Then Exit Sub

        Utility_ErrPos = "02:LVReport2_ColumnClick"
        If LVReport2.Items.Count <= 0 Then Exit Sub

        LVReport2.ListViewItemSorter = New ListViewItemComparer(e.Column)
        LVReport2.Sort()

    End Sub

    Private Sub LVReport3_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles LVReport3.ColumnClick
        Utility_ErrPos = "01:LVReport3_ColumnClick"
        If ListViewBelegen = -1 Then Exit Sub

        Utility_ErrPos = "02:LVReport3_ColumnClick"
        If LVReport3.Items.Count <= 0 Then Exit Sub

        LVReport3.ListViewItemSorter = New ListViewItemComparer(e.Column)
        LVReport3.Sort()

    End Sub

    Private Sub Button7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' This button and Button8 both only set Abbruch_KomPos to -1.
        Abbruch_KomPos = -1
    End Sub

    Private Sub Button8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button8.Click
        Abbruch_KomPos = -1
    End Sub

    Private Sub START_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        ' The form's position and size are saved through UTILITYSchreibe_FormGroesse each time it
        ' moves.
        UTILITYSchreibe_FormGroesse(Me)
    End Sub

    Private Sub START_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' Panel1 and RTBGarantie are hidden on every resize before the size is saved; errors are
        ' ignored.
        On Error Resume Next

        If Panel1.Visible = True Then
            Panel1.Visible = False
        End If
        RTBGarantie.Visible = False

        UTILITYSchreibe_FormGroesse(Me)

    End Sub

    Private Sub RB1_0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB1_0.CheckedChanged, RB1_1.CheckedChanged
        Dim Wert As String = ""

        Utility_ErrPos = "01:RB1_0_CheckedChanged"


        ' nur das erste mal, oder rücksetzen

        Wert = sender.name
        Wert = Wert.ToUpper

        DatenordnerLB.Items.Clear()
        DatenordnerLB1.Items.Clear()

        DeckblattLB.Items.Clear()

        LVReport2.Items.Clear()

        Label10.Text = ""

        ' die Beschriftung korrigieren
        FormBeschriftung()

        ' A width of -2 tells the WinForms ListView to auto-size each column to fit its header.
        ' The code assumes LVReport2 has at least 23 columns.
        LVReport2.Columns(0).Width = -2
        LVReport2.Columns(1).Width = -2
        LVReport2.Columns(2).Width = -2
        LVReport2.Columns(3).Width = -2
        LVReport2.Columns(4).Width = -2
        LVReport2.Columns(5).Width = -2
        LVReport2.Columns(6).Width = -2
        LVReport2.Columns(7).Width = -2
        LVReport2.Columns(8).Width = -2
        LVReport2.Columns(9).Width = -2

        LVReport2.Columns(10).Width = -2
        LVReport2.Columns(11).Width = -2
        LVReport2.Columns(12).Width = -2
        LVReport2.Columns(13).Width = -2
        LVReport2.Columns(14).Width = -2
        LVReport2.Columns(15).Width = -2
        LVReport2.Columns(16).Width = -2
        LVReport2.Columns(17).Width = -2
        LVReport2.Columns(18).Width = -2
        LVReport2.Columns(19).Width = -2
        LVReport2.Columns(20).Width = -2
        LVReport2.Columns(21).Width = -2
        LVReport2.Columns(22).Width = -2

        GroupBox3.Enabled = True
        ' Picking RB1_1 clears all thirteen CB1 check boxes and disables GroupBox3; any other
        ' sender leaves the group enabled.
        If Wert = "RB1_1" Then

            Me.CB1_0.Checked = False
            Me.CB1_1.Checked = False
            Me.CB1_2.Checked = False
            Me.CB1_3.Checked = False
            Me.CB1_4.Checked = False
            Me.CB1_5.Checked = False
            Me.CB1_6.Checked = False
            Me.CB1_7.Checked = False
            Me.CB1_8.Checked = False
            Me.CB1_9.Checked = False
            Me.CB1_10.Checked = False
            Me.CB1_11.Checked = False
            Me.CB1_12.Checked = False

            GroupBox3.Enabled = False

        End If
    End Sub


    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        Utility_ErrPos = "01:Button9_Click"
        ' Expand and collapse failures on TreeView1 are swallowed.
        Try
            TreeView1.ExpandAll()
        Catch

        End Try
    End Sub

    Private Sub Button10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button10.Click
        Utility_ErrPos = "01:Button10_Click"
        Try
            TreeView1.CollapseAll()
        Catch

        End Try
    End Sub

    Private Sub Button12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button12.Click
        Utility_ErrPos = "01:Button12_Click"
        Try
            TreeView2.ExpandAll()

        Catch

        End Try


        Utility_ErrPos = "02:Button12_Click"


        Try

            Dim x As TreeNode
            Dim y As TreeNode

            x = Nothing
            y = Nothing

            Dim Count As Integer = 0

            ' Each root of TreeView2 is passed to PrintRecursive with Count and x. If Count is -1
            ' after the walk, the code treats that as a hit and selects node x.
            For Each a As TreeNode In TreeView2.Nodes
                PrintRecursive(a, Count, x)

            Next
            If Count = -1 Then   ' Found
                TreeView2.SelectedNode = x
            Else
            End If

            x = Nothing
            y = Nothing


        Catch

        End Try

    End Sub

    Private Sub Button11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button11.Click
        Utility_ErrPos = "01:Button11_Click"
        Try
            TreeView2.CollapseAll()
        Catch

        End Try

        Utility_ErrPos = "02:Button11_Click"
        Try
            ' After collapsing everything, only the selected node is opened again. If no node is
            ' selected, the error is swallowed and the search below still runs.
            TreeView2.SelectedNode.Expand()

        Catch

        End Try
        Utility_ErrPos = "03:Button11_Click"

        Try
            Dim x As TreeNode
            Dim y As TreeNode

            x = Nothing
            y = Nothing

            Dim Count As Integer = 0

            ' The same PrintRecursive search as in Button12_Click; a Count of -1 selects the node
            ' returned in x.
            For Each a As TreeNode In TreeView2.Nodes
                PrintRecursive(a, Count, x)

            Next
            If Count = -1 Then   ' Found
                TreeView2.SelectedNode = x
            Else
            End If

            x = Nothing
            y = Nothing

        Catch

        End Try

    End Sub

End Class
