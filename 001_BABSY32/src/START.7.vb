' Manages the folder tree TreeView2, from which the user picks the data folder. A double-click
' makes a folder the current data path, but only if it lies under the default root; the choice is
' stored through UTILITYSchreibeVBREG and the data list is reloaded. A right-click builds a
' context menu. MouseDown records the node under the cursor in FORM1_SelectedNode, and MouseUp
' then builds either a reduced menu or the full folder menu. The delete and rename handlers act on
' that node. Each step writes Utility_ErrPos so error titles show where a failure happened.
Imports System
Imports System.IO
Imports System.Management

Partial Public Class START
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set on every right-button MouseDown to the node under the cursor, or Nothing on empty space.
    ''' MouseUp uses Nothing to choose the reduced menu, and the rename handler edits this node.
    ''' </summary>
    Private FORM1_SelectedNode As System.Windows.Forms.TreeNode
    ''' <summary>
    ''' When this is 0, MouseUp adds the document-insert item (menuItem7) but disables it.
    ''' </summary>
    Private Global_ModulEinfuegenOK As Integer
    ''' <summary>
    ''' When this is -1 at the moment the data folder changes, one information box shows the
    ''' previous folder, and the flag is reset to 0 so the box appears once.
    ''' </summary>
    Private Global_changeFlage As Integer

    ''' <summary>
    ''' Walks the subtree depth-first and sets okflag to -1 and n1 to a node whose upper-cased
    ''' FullPath plus "\" equals the trimmed, upper-cased OrdnerText. For example, node path
    ''' "C:\Daten\A" matches " c:\daten\a\". The walk does not stop at a match, so the last matching
    ''' node visited wins. The flags are only ever set here, so the caller must initialise them.
    ''' </summary>
    Private Sub PrintRecursive4(ByVal n As TreeNode, ByRef okflag As Integer, ByRef n1 As TreeNode, ByVal OrdnerText As String)
        'Hilfsvariablen Initialisieren
        Dim Ordner As String = ""
        Dim OrdnerNode As String = ""

        Utility_ErrPos = "01:PrintRecursive"
        Ordner = UCase(Trim(OrdnerText))
        ' The backslash is appended so that OrdnerText must be given with a trailing separator to
        ' match.
        OrdnerNode = n.FullPath.ToUpper & "\"
        If OrdnerNode = Ordner Then
            okflag = -1
            n1 = n
        End If
        Dim n2 As TreeNode
        For Each n2 In n.Nodes
            PrintRecursive4(n2, okflag, n1, OrdnerText)
        Next
    End Sub
    ''' <summary>
    ''' Builds a file-system path by recursing up to the root and joining node texts with
    ''' Path.Combine. For example, root "C:\" with child "Daten" gives "C:\Daten". This only yields
    ''' a real path if the root text is a drive or folder path.
    ''' </summary>
    Private Function GetPathFromNode(ByVal node As TreeNode) As String
        Utility_ErrPos = "01:GetPathFromNode"
        If node.Parent IsNot Nothing Then
            Return System.IO.Path.Combine(Me.GetPathFromNode(node.Parent), node.Text)
        End If
        Return node.Text
    End Function
    ''' <summary>
    ''' Adds one child node per subdirectory of this node's path, then calls AddSubDirectories. That
    ''' calls back into AddDirectories for every child, so the two methods load the whole directory
    ''' subtree at once. Each call has its own Try, so a folder that cannot be read only stops its
    ''' own branch, and its siblings are still loaded.
    ''' </summary>
    Private Sub AddDirectories(ByVal node As TreeNode)
        Utility_ErrPos = "01:AddDirectories"
        Try
            'list the names of all subdirectories in the current directory
            Dim di As New System.IO.DirectoryInfo(Me.GetPathFromNode(node))
            Dim diArr As System.IO.DirectoryInfo() = di.GetDirectories()
            Dim dri As System.IO.DirectoryInfo
            Dim c As Integer
            Dim n As TreeNode
            For c = 0 To diArr.Length - 1
                dri = diArr(c)
                If Not dri.Name.Equals(".") And Not dri.Name.Equals("..") Then
                    ' Image index 0 and selected index 1 are the same pair that PrintRecursive3
                    ' restores, so new nodes look like unmarked folders.
                    n = New TreeNode(dri.Name, 0, 1)
                    node.Nodes.Add(n)
                End If
            Next
            AddSubDirectories(node)
        Catch ex As Exception
            ' Nested calls overwrite Utility_ErrPos, so the title names the method that set it
            ' last, not necessarily this one.
            Utility_Titel = MDIALOG(1, 0) & "[" & Utility_ErrPos & "]"
            Utility_Meldung = MDIALOG(1, 122) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err().Number)) & " : " & ErrorToString(Err().Number) & Utility_NL
            Utility_Meldung &= ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try
    End Sub
    ''' <summary>
    ''' Iterates over all current children of the node, not only the ones just added, and loads each
    ''' child's subdirectories.
    ''' </summary>
    Private Sub AddSubDirectories(ByVal node As TreeNode)
        Utility_ErrPos = "01:AddSubDirectories"
        Try
            ' Iterate through each node in the node collection
            ' adding subnodes for each subdirectory.
            Dim i As Integer
            For i = 0 To node.Nodes.Count - 1
                AddDirectories(node.Nodes(i))
            Next
        Catch ex As Exception
            Utility_Titel = MDIALOG(1, 0) & "[" & Utility_ErrPos & "]"
            Utility_Meldung = MDIALOG(1, 122) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err().Number)) & " : " & ErrorToString(Err().Number) & Utility_NL
            Utility_Meldung &= ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try
    End Sub
    ''' <summary>
    ''' Turns the double-clicked folder into the active data folder. It normalises the path, marks
    ''' the node, checks that the path starts with the default root, and, if the folder changed,
    ''' stores it, reloads the data and selects the first list entry.
    ''' </summary>
    Private Sub TreeView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView2.DoubleClick

        ' While NichtAusfuehren is True, double-clicks are ignored completely.
        If NichtAusfuehren = True Then Exit Sub

        Dim SelNode As TreeNode = Nothing
        Dim myPosition As Integer
        Dim Ordner As String = ""
        Dim glob_Ordner As String = ""
        Dim defglob_Ordner As String = ""
        Dim teilglob_Ordner As String = ""
        Utility_ErrPos = "01:TreeView2_.DoubleClick"

        Try
            ' If nothing is selected, the exception is swallowed and InfoLabel3 keeps its previous
            ' text, which is then what the checks below use.
            SelNode = TreeView2.SelectedNode
            ' With a trailing backslash and in the case of the stored data paths (UTILITYPfadUCase).
            Ordner = UTILITYPfadUCase(SelNode.FullPath).Trim & "\"
            InfoLabel3.Text = Ordner
        Catch ex As Exception
        End Try

        Try
            Dim node As TreeNode
            ' Resets all nodes to images 0/1 first, so that only the chosen node carries image 2
            ' as the marker of the active folder.
            For Each node In TreeView2.Nodes
                PrintRecursive3(node)
            Next
            SelNode.ImageIndex = 2
            SelNode.SelectedImageIndex = 2
            SelNode.Expand()
        Catch ex As Exception
        End Try

        glob_Ordner = Trim(UCase(Utility_KomPfadDaten))
        defglob_Ordner = Trim(UCase(Utility_DefaultKomPfadDaten))
        teilglob_Ordner = Trim(UCase(InfoLabel3.Text))
        ' A position of 0 means the chosen path begins with the default root. For example, with
        ' root "C:\DATEN\", the choice "C:\DATEN\KUNDE\" gives 0 and is accepted, while "D:\X\"
        ' gives -1 and goes to the Else branch.
        myPosition = teilglob_Ordner.IndexOf(defglob_Ordner)
        If myPosition = 0 Then

            Utility_KomPfadDaten = InfoLabel3.Text
            ' Both sides are upper-cased, so picking the current folder again, even in another
            ' case, writes and reloads nothing.
            If UCase(Utility_KomPfadDaten) <> glob_Ordner Then
                UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_LastDir, Utility_KomPfadDaten)
                ' The stored last-file entry is emptied because it belonged to the previous
                ' folder.
                UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_LastFile, "")

                If Global_changeFlage = -1 Then
                    Global_changeFlage = 0
                    Utility_Titel = MDIALOG(1, 7)
                    Utility_Meldung = MDIALOG(1, 489) & Utility_NL
                    ' glob_Ordner still holds the previous folder, so the message names the folder
                    ' being left.
                    Utility_Meldung &= glob_Ordner
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
                End If

                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                ' The wait cursor is reset only after the reload, the list selection and the
                ' home-path update have all run.
                VorhandeneDaten("AKTUALISIEREN_01:TreeView2_.DoubleClick", 0)
                Try
                    LVReport.Select()
                    ' If the reloaded list is empty, Items(0) throws and the exception is
                    ' swallowed, so no item is selected.
                    LVReport.Items(0).Selected = True
                    LVReport.Items(0).Focused = True
                Catch ex As Exception
                End Try
                LetzteGewaehlteDatenordner("", Utility_KomPfadDaten)

                HomeKomPfadDaten("TreeView2.DoubleClick")

                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            End If

        Else
            ' A rejected choice restores the label to the previous folder in its trimmed,
            ' upper-cased form, and the message names the default root that choices must lie
            ' under.
            InfoLabel3.Text = glob_Ordner
            Utility_Titel = MDIALOG(1, 7)
            Utility_Meldung = MDIALOG(1, 123) & Utility_NL
            Utility_Meldung = Utility_Meldung & Utility_DefaultKomPfadDaten & Utility_NL
            Utility_Meldung &= MDIALOG(1, 124)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
        End If


    End Sub

    ''' <summary>
    ''' Recursively gives every node the unmarked images 0/1. On Error Resume Next lets one failing
    ''' node skip its step without stopping the walk.
    ''' </summary>
    Private Sub PrintRecursive3(ByVal n As TreeNode)
        Dim n1 As TreeNode
        On Error Resume Next
        Utility_ErrPos = "01:PrintRecursive3"
        n.ImageIndex = 0
        n.SelectedImageIndex = 1
        For Each n1 In n.Nodes
            PrintRecursive3(n1)
        Next
    End Sub

    ''' <summary>
    ''' Builds the right-click menu and relies on MouseDown having set FORM1_SelectedNode for the
    ''' same click. With no node hit, it offers refresh, the two archive refresh entries and, under
    ''' a condition, the default-folder entry. With a node whose FullPath exists as a directory, it
    ''' offers the full folder menu. Otherwise nothing is shown, because MouseDown has already
    ''' cleared ContextMenu3.
    ''' </summary>
    Private Sub TreeView2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView2.MouseUp

        Dim menuItem1, menuItem2, menuItem3, menuItem4 As MenuItem
        Dim menuItem5, menuItem6, menuItem7 As MenuItem
        Dim menuItem8, menuItem9 As MenuItem
        Dim akt_name As String = ""
        Dim hstring As String = ""
        Utility_ErrPos = "01:TreeView2_MouseUp"

        If e.Button = Windows.Forms.MouseButtons.Right Then


            If FORM1_SelectedNode Is Nothing Then

                '------------------------------------ wenn kein pfad ausgewählt wurde, dann nur ......

                'den Inhalt des ContextMenu löschen
                ContextMenu3.MenuItems.Clear()

                'ein neuen Menüeitrag erstellen
                menuItem1 = New MenuItem(MDIALOG(1, 140))
                'diesen Menüeintrag in das ContextMenu hinzufügen
                ContextMenu3.MenuItems.Add(menuItem1)
                'falls dieser Menüeitrag ausgewählt wird, so soll
                'die subroutine ContextMenu3_Click aufgerufen werden
                AddHandler menuItem1.Click, AddressOf ContextMenu3_Aktualisieren_Click

                ' The "X" in the text becomes UTILITY_AnzahlTageFuerArchivierung. The "#" becomes
                ' CreateTime when UTILITY_AnzahlTageAktion is 1 or LastWriteTime when it is 2; any
                ' other value leaves the "#" in place.
                hstring = MDIALOG(1, 171)
                UTILITYStringReplace("X", UTILITY_AnzahlTageFuerArchivierung, hstring)
                If UTILITY_AnzahlTageAktion = 1 Then
                    'File.GetCreationTime
                    UTILITYStringReplace("#", "CreateTime", hstring)
                End If
                If UTILITY_AnzahlTageAktion = 2 Then
                    'File.GetLastWriteTime
                    UTILITYStringReplace("#", "LastWriteTime", hstring)
                End If

                menuItem6 = New MenuItem(hstring)
                ContextMenu3.MenuItems.Add(menuItem6)
                'falls dieser Menüeitrag ausgewählt wird, so soll
                'die subroutine ContextMenu3_Click aufgerufen werden
                AddHandler menuItem6.Click, AddressOf ContextMenu3_AktualisierenArchiv_Click

                '-------------------------------------------------
                '============================== Archiv
                '-------------------------------------------------

                menuItem7 = New MenuItem(MDIALOG(1, 172))
                'diesen Menüeintrag in das ContextMenu hinzufügen
                ContextMenu3.MenuItems.Add(menuItem7)
                'falls dieser Menüeitrag ausgewählt wird, so soll
                'die subroutine ContextMenu3_Click aufgerufen werden
                AddHandler menuItem7.Click, AddressOf ContextMenu3_AktualisierenArchivLast20_Click

                '============================= nur, wenn nicht Welvenor Netz
                If Utility_WelvenorNetz = False Then
                    ' A MenuItem whose text is "-" is drawn as a separator line.
                    menuItem3 = New MenuItem("-")
                    menuItem4 = New MenuItem(MDIALOG(1, 144))
                    'diesen Menüeintrag in das ContextMenu hinzufügen
                    ContextMenu3.MenuItems.Add(menuItem3)
                    ContextMenu3.MenuItems.Add(menuItem4)
                    'falls dieser Menüeitrag ausgewählt wird, so soll
                    'die subroutine ContextMenu3_Click aufgerufen werden
                    AddHandler menuItem4.Click, AddressOf ContextMenu3_DefOrdner_Click
                End If
                TreeView2.ContextMenu.Show(TreeView2, New Point(e.X, e.Y))

                Exit Sub
            End If

            ' Uses the raw FullPath, not the UTILITYPfadUCase form, for the existence check.
            akt_name = (TreeView2.SelectedNode.FullPath)

            If Directory.Exists(akt_name) Then
                'den Inhalt des ContextMenu löschen
                ContextMenu3.MenuItems.Clear()

                'hier die Menüeinträge
                'ein neuen Menüeitrag erstellen
                menuItem1 = New MenuItem(MDIALOG(1, 38))
                menuItem2 = New MenuItem(MDIALOG(1, 43))
                menuItem3 = New MenuItem(MDIALOG(1, 135))
                menuItem4 = New MenuItem(MDIALOG(1, 132))
                menuItem5 = New MenuItem("-")
                menuItem6 = New MenuItem(MDIALOG(1, 140))
                menuItem7 = New MenuItem(MDIALOG(1, 148))

                '-------------------------------------------------
                '========================================= Archiv
                '-------------------------------------------------

                hstring = MDIALOG(1, 171)
                ' The same placeholder replacement as in the reduced menu, so both menus show the
                ' same archive caption.
                UTILITYStringReplace("X", UTILITY_AnzahlTageFuerArchivierung, hstring)
                If UTILITY_AnzahlTageAktion = 1 Then
                    'File.GetCreationTime
                    UTILITYStringReplace("#", "CreateTime", hstring)
                End If
                If UTILITY_AnzahlTageAktion = 2 Then
                    'File.GetLastWriteTime
                    UTILITYStringReplace("#", "LastWriteTime", hstring)
                End If

                menuItem8 = New MenuItem(hstring)
                menuItem9 = New MenuItem(MDIALOG(1, 172))

                'diese Menüeinträge in das ContextMenu hinzufügen
                ContextMenu3.MenuItems.Add(menuItem1)
                ContextMenu3.MenuItems.Add(menuItem2)
                ContextMenu3.MenuItems.Add(menuItem3)
                ContextMenu3.MenuItems.Add(menuItem4)
                ContextMenu3.MenuItems.Add(menuItem7)
                ' The insert entry stays visible but cannot be clicked while
                ' Global_ModulEinfuegenOK is 0.
                If (Global_ModulEinfuegenOK = 0) Then
                    menuItem7.Enabled = False
                End If
                ContextMenu3.MenuItems.Add(menuItem5)
                ContextMenu3.MenuItems.Add(menuItem6)
                ContextMenu3.MenuItems.Add(menuItem8)
                ContextMenu3.MenuItems.Add(menuItem9)

                'falls diese Menüeiträgt ausgewählt wird, so soll
                'die subroutine ContextMenu3_Click aufgerufen werden
                AddHandler menuItem1.Click, AddressOf ContextMenu3_Loeschen_Click
                AddHandler menuItem2.Click, AddressOf ContextMenu3_Umbenennen_Click
                AddHandler menuItem3.Click, AddressOf ContextMenu3_Kopieren_Click
                AddHandler menuItem4.Click, AddressOf ContextMenu3_Anlegen_Click
                AddHandler menuItem7.Click, AddressOf ContextMenu3_DokumenteEinfuegen_Click
                AddHandler menuItem6.Click, AddressOf ContextMenu3_Aktualisieren_Click
                AddHandler menuItem8.Click, AddressOf ContextMenu3_AktualisierenArchiv_Click
                AddHandler menuItem9.Click, AddressOf ContextMenu3_AktualisierenArchivLast20_Click

                '=============================== nur, wenn nicht Welvenor Netz
                If Utility_WelvenorNetz = False Then
                    ' menuItem3 and menuItem4 are reused for new objects. The copy and create
                    ' entries added earlier stay in the menu with their handlers, because
                    ' AddHandler already ran on the old objects.
                    menuItem3 = New MenuItem("-")
                    menuItem4 = New MenuItem(MDIALOG(1, 144))
                    'diesen Menüeintrag in das ContextMenu hinzufügen
                    ContextMenu3.MenuItems.Add(menuItem3)
                    ContextMenu3.MenuItems.Add(menuItem4)
                    'falls dieser Menüeitrag ausgewählt wird, so soll
                    'die subroutine ContextMenu3_Click aufgerufen werden
                    AddHandler menuItem4.Click, AddressOf ContextMenu3_DefOrdner_Click
                End If
                TreeView2.ContextMenu.Show(TreeView2, New Point(e.X, e.Y))
            End If

        End If

    End Sub
    ''' <summary>
    ''' Clears ContextMenu3 on every button press, so a menu built for an earlier click never
    ''' lingers. A right press also records the node under the cursor and selects it, so the
    ''' SelectedNode that later handlers read is the node that was clicked.
    ''' </summary>
    Private Sub TreeView2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView2.MouseDown
        'Merken , welcher Node selektiert wurde
        Utility_ErrPos = "01:TreeView2_MouseDown"
        Try
            ContextMenu3.MenuItems.Clear() ' Alle Menüpunkte löschen

            If e.Button = Windows.Forms.MouseButtons.Right Then
                'selektierten Node suchen
                Dim selNode As TreeNode
                ' GetNodeAt returns Nothing on empty space, and that Nothing is stored
                ' deliberately so MouseUp shows the reduced menu.
                selNode = TreeView2.GetNodeAt(e.X, e.Y)
                'Wird der selektierte Node benötigt
                FORM1_SelectedNode = selNode
                If (Not (selNode) Is Nothing) Then
                    'selektierten Node auch "markieren"
                    TreeView2.SelectedNode = selNode
                End If
            End If
        Catch ex As Exception
            ContextMenu3.MenuItems.Clear() ' Alle Menüpunkte löschen
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected folder. It checks that the folder exists, refuses the default root,
    ''' asks for confirmation with wording for network or local drives, and sends the folder to the
    ''' recycle bin. If the deleted folder was the active data folder, it falls back to the default
    ''' root. Every early exit jumps to the common label so the wait cursor is reset.
    ''' </summary>
    Private Sub ContextMenu3_Loeschen_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim akt_name As String = ""
        Dim hstring As String = ""
        Dim bstring As String = ""

        Utility_ErrPos = "01:ContextMenu3_Löschen_Click"

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        akt_name = UTILITYPfadUCase(TreeView2.SelectedNode.FullPath)
        hstring = UTILITYPfadUCase(TreeView2.SelectedNode.Text)
        If (Directory.Exists(akt_name) = False) Then
            Utility_Titel = MDIALOG(1, 0)
            Utility_Meldung = MDIALOG(1, 127) & Utility_NL
            Utility_Meldung &= akt_name
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            GoTo ContextMenu3_Loeschen_Click_AbEnde
        End If

        '------------------
        '------------- default !!!
        '------------------
        Utility_ErrPos = "02:ContextMenu3_Löschen_Click"

        ' A trailing backslash is added for comparison with the stored paths. The default-root
        ' guard only matches if that root is stored in UTILITYPfadUCase's case with a trailing backslash.
        hstring = akt_name
        If Microsoft.VisualBasic.Right(hstring, 1) <> "\" Then
            hstring = hstring & "\"
        End If
        If hstring = Utility_DefaultKomPfadDaten Then
            Utility_Titel = MDIALOG(1, 0)
            Utility_Meldung = MDIALOG(1, 130) & Utility_NL
            Utility_Meldung &= akt_name
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            GoTo ContextMenu3_Loeschen_Click_AbEnde
        End If
        '---------------------------------------------------------------------
        '------------- komPfad selbst darf NICHT geloescht werden !!!
        '---------------------------------------------------------------------

        Dim myNode As TreeNode
        Dim aktDriveInfo As System.IO.DriveInfo
        ' The drive root comes from the path's first character, so "C:\DATEN\ALT" gives "C:\".
        aktDriveInfo = My.Computer.FileSystem.GetDriveInfo(Mid(akt_name, 1, 1) & ":\")

        Utility_ErrPos = "03:ContextMenu3_Löschen_Click"

        Utility_Titel = MDIALOG(1, 7)
        Utility_Meldung = MDIALOG(1, 128) & Utility_NL
        Utility_Meldung = Utility_Meldung & akt_name & Utility_NL & Utility_NL

        ' Network drives get a different pair of warning texts (136/137) from local drives
        ' (485/486).
        If aktDriveInfo.DriveType = IO.DriveType.Network Then
            Utility_Meldung = Utility_Meldung & MDIALOG(1, 136) & Utility_NL
            Utility_Meldung &= MDIALOG(1, 137)
        Else
            Utility_Meldung = Utility_Meldung & MDIALOG(1, 485) & Utility_NL
            Utility_Meldung &= MDIALOG(1, 486)
        End If

        Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
        If Utility_Result = System.Windows.Forms.DialogResult.No Then
            GoTo ContextMenu3_Loeschen_Click_AbEnde
        End If

        Utility_ErrPos = "04:ContextMenu3_Löschen_Click"
        Try
            ' The folder goes to the recycle bin, and only error dialogs are shown. With
            ' UICancelOption.ThrowException, a cancel by the user raises an exception, which is
            ' handled by the same Catch as a real failure.
            My.Computer.FileSystem.DeleteDirectory(akt_name, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, Microsoft.VisualBasic.FileIO.UICancelOption.ThrowException)
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung &= ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            ' The tree and the data list are reloaded after a failure as well, so they reflect
            ' whatever was actually removed.
            VorhandeneDatenDirs("", "")
            VorhandeneDaten("AKTUALISIEREN_04:ContextMenu3_Löschen_Click", 0)
            GoTo ContextMenu3_Loeschen_Click_AbEnde
        End Try

        Utility_ErrPos = "05:ContextMenu3_Löschen_Click"

        ' Unlike the default-root check, this comparison upper-cases both sides and uses the
        ' backslash-terminated hstring. For example, deleting "C:\DATEN\ALT" while the active
        ' folder is "c:\daten\alt\" takes this branch.
        If UCase(hstring) = UCase(Utility_KomPfadDaten) Then
            ' The default root gets a trailing backslash so it is stored in the same form as paths
            ' chosen by double-click.
            Utility_KomPfadDaten = Utility_DefaultKomPfadDaten
            If Microsoft.VisualBasic.Right(Utility_KomPfadDaten, 1) <> "\" Then
                Utility_KomPfadDaten = Utility_KomPfadDaten & "\"
            End If
            InfoLabel3.Text = Utility_KomPfadDaten
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_LastDir, Utility_KomPfadDaten)
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_LastFile, "")
            VorhandeneDatenDirs("", "")
            VorhandeneDaten("AKTUALISIEREN_05:ContextMenu3_Löschen_Click", 0)
            ' Expands and scrolls to whatever node is selected after the tree reload.
            myNode = TreeView2.SelectedNode
            myNode.Expand()
            myNode.EnsureVisible()
            GoTo ContextMenu3_Loeschen_Click_AbEnde
        End If


        Utility_ErrPos = "06:ContextMenu3_Löschen_Click"

        VorhandeneDatenDirs("", "")

        myNode = TreeView2.SelectedNode
        myNode.Expand()
        myNode.EnsureVisible()


' Common exit point for all GoTo jumps, so the cursor is always set back to default.
ContextMenu3_Loeschen_Click_AbEnde:

        Utility_ErrPos = "99:ContextMenu3_Löschen_Click"


        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub
    ''' <summary>
    ''' Starts in-place renaming of the node from the last right-click. Root nodes, which have no
    ''' Parent, are not offered for editing. LabelEdit is switched on first, because BeginEdit only
    ''' works when label editing is enabled, and BeginEdit is skipped if the node is already being
    ''' edited.
    ''' </summary>
    Private Sub ContextMenu3_Umbenennen_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim selNode As TreeNode
        Utility_ErrPos = "01:ContextMenu3_Umbenennen_Click"
        selNode = FORM1_SelectedNode
        If Not selNode Is Nothing And Not selNode.Parent Is Nothing Then
            TreeView2.SelectedNode = selNode
            TreeView2.LabelEdit = True
            If Not selNode.IsEditing Then
                selNode.BeginEdit()
            End If
        End If

        Utility_ErrPos = "99:ContextMenu3_Umbenennen_Click"


        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub


End Class
