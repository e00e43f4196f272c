' Event handlers for the main form that keep the data directories on disk in step with the folder
' tree TreeView2: renaming, copying and creating folders, choosing the default root, and
' refreshing the report list LVReport. Utility_DefaultKomPfadDaten (the default root) and
' Utility_KomPfadDaten (the current data directory) are shared by all handlers and always end in a
' backslash. Each handler that changes either path writes it to the registry with
' UTILITYSchreibeVBREG and then reloads the tree and data through VorhandeneDatenDirs and
' VorhandeneDaten. Utility_ErrPos is updated step by step so an error message title shows where
' the failure happened.
Imports System.IO

Partial Public Class START
    Inherits System.Windows.Forms.Form

#Region "Events"
    ''' <summary>
    ''' Renames the folder behind the edited tree node. The old path comes from the node's FullPath
    ''' and the new name from the edited label. The default root and folders missing on disk are
    ''' refused. An empty label or one containing @ . , ! is rejected and the node is reopened for
    ''' editing. After a successful move, the renamed folder becomes the current data directory and
    ''' the tree and data are reloaded.
    ''' </summary>
    Private Sub TreeView2_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreeView2.AfterLabelEdit
        Dim bOK As Integer = 0
        Dim strPath As String = ""
        Dim AltName As String = ""
        Dim NeuName As String = ""
        Dim NeuKomPfadDaten As String = ""

        Dim strPath1 As String = ""
        Dim strPath2 As String = ""
        Dim strPath3 As String = ""
        Dim strPath4 As String = ""

        Dim MyTreeNode As TreeNode
        Dim MyChildNode As TreeNode

        Utility_ErrPos = "01:TreeView2_AfterLabelEdit"
        bOK = 0
        ' FullPath joins the texts of the node and its ancestors, so the node texts must spell a
        ' real directory for the rename to go ahead.
        strPath = UTILITYPfadUCase(TreeView2.SelectedNode.FullPath)

        If Not System.IO.Directory.Exists(strPath) Then
            Utility_Titel = MDIALOG(1, 0)
            Utility_Meldung = MDIALOG(1, 127) & Utility_NL
            Utility_Meldung = Utility_Meldung & strPath
            Utility_Antwort = MsgBox(Utility_Meldung, CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), Utility_Titel)
        Else
            NeuName = strPath
            If Microsoft.VisualBasic.Right(NeuName, 1) <> "\" Then
                NeuName = NeuName & "\"
            End If
            ' This is an exact string comparison. It works because the default path is stored
            ' in UTILITYPfadUCase's case with one trailing separator, as NeuName is here. The default
            ' root itself can never be renamed.
            If NeuName = Utility_DefaultKomPfadDaten Then
                Utility_Titel = MDIALOG(1, 0)
                Utility_Meldung = MDIALOG(1, 131) & Utility_NL
                Utility_Meldung = Utility_Meldung & strPath
                Utility_Antwort = MsgBox(Utility_Meldung, CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), Utility_Titel)
            Else

                ' The node's own name is taken in the same case. Its length is then cut from the
                ' end of strPath, which leaves the parent with its trailing backslash. For
                ' example, "C:\DATEN\PROJ" minus "PROJ" gives "C:\DATEN\".
                AltName = UTILITYPfadUCase(TreeView2.SelectedNode.Text)

                'Pfad bereinigen
                strPath = Microsoft.VisualBasic.Left(strPath, Len(strPath) - Len(AltName))

                Utility_ErrPos = "02:TreeView2_AfterLabelEdit"
                ' The user has finished editing the node.
                If Not e.Label Is Nothing Then
                    ' e.Label is Nothing when editing ends without a change; bOK then stays 0 and
                    ' the method returns at the bOK check without touching the disk.
                    If e.Label.Length > 0 Then
                        ' Only these four characters are screened here; other names Windows
                        ' rejects reach Directory.Move below and end in its exception handler.
                        If e.Label.IndexOfAny(New Char() {CChar("@"), CChar("."), CChar(","), CChar("!")}) = -1 Then
                            ' Stop editing without canceling the label change.
                            e.Node.EndEdit(False)
                            bOK = -1

                            ' From here on NeuName holds only the new folder name, not a path; bOK
                            ' = -1 marks the label as accepted.
                            NeuName = e.Label

                        Else
                            ' Cancel the edit and leave the node in edit mode. 
                            e.CancelEdit = True
                            Utility_Titel = MDIALOG(1, 7)
                            ' Neuer Name enthält ungültige Zeichen (@ . , ! sind nicht erlaubt !)
                            Utility_Meldung = MDIALOG(1, 45)
                            Utility_Antwort = MsgBox(Utility_Meldung, CType(MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBoxStyle), Utility_Titel)
                            ' Reopening the editor after a cancel lets the user correct the name
                            ' at once; bOK stays 0, so nothing is renamed.
                            e.Node.BeginEdit()
                        End If
                    Else
                        ' Cancel the edit and leave the node in edit mode. 
                        e.CancelEdit = True
                        Utility_Titel = MDIALOG(1, 7)
                        ' Sie müssen einen Namen eingeben!
                        Utility_Meldung = MDIALOG(1, 129)
                        Utility_Antwort = MsgBox(Utility_Meldung, CType(MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBoxStyle), Utility_Titel)
                        e.Node.BeginEdit()
                    End If

                    TreeView2.LabelEdit = False
                End If
                Utility_ErrPos = "03:TreeView2_AfterLabelEdit"

                ' Returning here happens before the wait cursor is set, so there is nothing to
                ' reset.
                If bOK = 0 Then Exit Sub

                strPath1 = ""
                strPath2 = ""
                strPath3 = ""
                strPath4 = ""

                'erweitertes Default-Pfad
                strPath1 = Trim(Utility_DefaultKomPfadDaten)
                ' One trailing backslash is removed so the archive folder joins with a single
                ' separator, e.g. "C:\DATEN\" gives "C:\DATEN\___ARCHIV".
                If Mid(strPath1, Len(strPath1), 1) = "\" Then
                    strPath1 = Mid(strPath1, 1, Len(strPath1) - 1)
                End If
                strPath2 = UCase(Trim(strPath1 & "\___ARCHIV"))
                strPath4 = UCase(strPath)
                ' Same argument order as in the folder-numbering loops below (search text,
                ' replacement, target string), with the default root as the search text and
                ' strPath4 as the target.
                UTILITYStringReplace(Utility_DefaultKomPfadDaten, "", strPath4)

                ' strPath3 is the archive-side path for the new name. It is only tested after a
                ' successful move, to tell the user a folder of that name already exists in the
                ' archive; Directory.Exists ignores case on Windows, so the uppercasing does not
                ' affect the test.
                strPath3 = UCase(strPath2 & "\" & strPath4 & NeuName)

                Utility_ErrPos = "04:TreeView2_AfterLabelEdit"
                Cursor.Current = Cursors.WaitCursor

                ' Both paths share the parent cut out earlier, so the move renames in place; e.g.
                ' "C:\DATEN\" with "PROJ" and "NEU" moves C:\DATEN\PROJ to C:\DATEN\NEU.
                NeuKomPfadDaten = strPath & NeuName
                strPath = strPath & AltName
                Try
                    System.IO.Directory.Move(strPath, NeuKomPfadDaten)

                    Utility_ErrPos = "05:TreeView2_AfterLabelEdit"
                    ' The renamed folder becomes the current data directory with the usual
                    ' trailing backslash, and LastFile is cleared so no file from the old path is
                    ' remembered.
                    Utility_KomPfadDaten = NeuKomPfadDaten
                    If Microsoft.VisualBasic.Right(Utility_KomPfadDaten, 1) <> "\" Then
                        Utility_KomPfadDaten = Utility_KomPfadDaten & "\"
                    End If
                    InfoLabel3.Text = Utility_KomPfadDaten
                    ' neuen KomPfadDaten in Registry 
                    ' Datenpfad an VBREG übergeben
                    UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_LastDir, Utility_KomPfadDaten)
                    UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_LastFile, "")

                    Utility_ErrPos = "06:TreeView2_AfterLabelEdit"
                    ' The data reload runs after the registry write so it reads the new directory.
                    VorhandeneDaten("AKTUALISIEREN_06:TreeView2_AfterLabelEdit", 0)

                    Try

                        ' The node reference is taken before the tree walk so image 2 is applied
                        ' to the node that was renamed; errors in this cosmetic step are ignored
                        ' because the rename has already succeeded.
                        MyTreeNode = TreeView2.SelectedNode
                        For Each MyChildNode In TreeView2.Nodes
                            PrintRecursive3(MyChildNode)
                        Next
                        MyTreeNode.ImageIndex = 2
                        MyTreeNode.SelectedImageIndex = 2

                    Catch
                    End Try

                Catch excpt As Exception

                    ' Cancelling puts the old label back, matching the folder, which kept its name
                    ' when the move failed.
                    e.CancelEdit = True

                    Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                    Utility_Meldung = UDIALOG(0, 9) & Utility_NL             ' Ein Fehler ist aufgetreten: 
                    Utility_Meldung = Utility_Meldung & excpt.Message
                    Utility_Antwort = MsgBox(Utility_Meldung, CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), Utility_Titel)
                    VorhandeneDaten("AKTUALISIEREN_07:TreeView2_AfterLabelEdit", 0)
                    VorhandeneDatenDirs("", "")

                    Exit Sub
                End Try

                Utility_ErrPos = "98:TreeView2_AfterLabelEdit"
                If System.IO.Directory.Exists(strPath3) Then
                    ' The node text is set to the new name here as well before the archive notice
                    ' is shown.
                    TreeView2.SelectedNode.Text = NeuName
                    Utility_Titel = MDIALOG(1, 7)
                    ' Dieses Verzeichnis existiert noch !
                    Utility_Meldung = MDIALOG(1, 247) & Utility_NL & strPath3
                    Utility_Antwort = MsgBox(Utility_Meldung, CType(MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBoxStyle), Utility_Titel)
                End If

                Utility_ErrPos = "99:TreeView2_AfterLabelEdit"
                Cursor.Current = Cursors.Default
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reopens the INFO dialog and reloads the data, then restores the previous LVReport selection
    ''' by matching the item text and the fifth column (SubItems(4)).
    ''' </summary>
    Private Sub ContextMenu1_Aktualisieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Dir LISTVIEW aktualisieren und die Daten aus Datenbank vorhanden aufrufen
        Dim i As Integer
        Dim idx As Integer
        Dim selHitemTXT As String = ""
        Dim selHitemTXT1 As String = ""
        Dim HitemTXT As String = ""
        Dim HitemTXT1 As String = ""
        Dim INFO1 As INFO

        Utility_ErrPos = "01:ContextMenu1_Aktualisieren_Click"
        Cursor.Current = Cursors.WaitCursor

        idx = -1

        Try

            ' Only the first selected row is remembered. With no selection idx stays -1, Items(-1)
            ' throws, the catch swallows it and the selection is not restored.
            For i = 0 To LVReport.Items.Count - 1
                If LVReport.Items(i).Selected Then
                    idx = i
                    Exit For
                End If
            Next

            selHitemTXT = LVReport.Items(idx).Text
            selHitemTXT1 = LVReport.Items(idx).SubItems(4).Text

        Catch

        End Try

        Utility_ErrPos = "02:ContextMenu1_Aktualisieren_Click"
        INFO1 = New INFO
        ' INFO is shown modally and disposed before the list is reloaded, so the reload sees
        ' whatever the dialog changed.
        Call INFO1.ShowDialog()
        INFO1.Dispose()
        LVReport.Refresh()
        Utility_ErrPos = "03:ContextMenu1_Aktualisieren_Click"
        VorhandeneDaten("AKTUALISIEREN_03:ContextMenu1_Aktualisieren_Click", 0)

        Utility_ErrPos = "04:ContextMenu1_Aktualisieren_Click"
        If idx <> -1 Then

            ' Matching trims both values and ignores case. Every row that matches is selected and
            ' all others are deselected; if several match, the last one ends up focused and
            ' scrolled into view.
            For i = 0 To LVReport.Items.Count - 1

                HitemTXT = LVReport.Items(i).Text
                HitemTXT1 = LVReport.Items(i).SubItems(4).Text
                If Trim(HitemTXT.ToUpper) = Trim(selHitemTXT.ToUpper) And
                    Trim(HitemTXT1.ToUpper) = Trim(selHitemTXT1.ToUpper) Then
                    LVReport.Items(i).Selected = True
                    LVReport.Items(i).Focused = True
                    LVReport.EnsureVisible(i)
                Else
                    LVReport.Items(i).Selected = False
                End If

            Next

        End If

        Utility_ErrPos = "99:ContextMenu1_Aktualisieren_Click"
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' This handler and the two below differ only in the mode string ("LAST20", "ARCHIV" or "ALLE")
    ''' passed to VorhandeneDatenDirs.
    ''' </summary>
    Private Sub ContextMenu3_AktualisierenArchivLast20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Aktualisieren Archiv
        Cursor.Current = Cursors.WaitCursor

        VorhandeneDatenDirs("LAST20", "")

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ContextMenu3_AktualisierenArchiv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Aktualisieren Archiv
        Cursor.Current = Cursors.WaitCursor

        VorhandeneDatenDirs("ARCHIV", "")

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ContextMenu3_Aktualisieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Aktualisieren archiv
        Cursor.Current = Cursors.WaitCursor

        VorhandeneDatenDirs("ALLE", "")
        ' The selected node is expanded after the reload so its refreshed children are shown.
        TreeView2.SelectedNode.Expand()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Copies the selected folder, with its contents, to a new sibling whose name is the source
    ''' name plus the first numbered suffix not yet taken. The default root is refused, and the tree
    ''' is reloaded afterwards.
    ''' </summary>
    Private Sub ContextMenu3_Kopieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' From-Verzeichnis kopieren in sub-To-Verzeichnis unter gleichem Parent
        Dim xxx As Object
        Dim i As Integer, succ As Integer
        Dim Frage As String = ""
        Dim FrageIdx As Integer
        Dim strPath1 As String = ""
        Dim strPath2 As String = ""
        Dim FileName As String = ""
        Dim TargetPath As String = ""
        Dim fromPath As String = ""

        Utility_ErrPos = "01:ContextMenu3_Kopieren_Click"
        Cursor.Current = Cursors.WaitCursor

        'Pfad holen
        strPath1 = TreeView2.SelectedNode.FullPath
        strPath2 = TreeView2.SelectedNode.Text
        FileName = strPath1
        ' Cutting the node text's length from the end of FullPath leaves the parent path, trailing
        ' backslash included.
        FileName = Microsoft.VisualBasic.Left(FileName, Len(FileName) - Len(strPath2))

        fromPath = strPath1
        If Microsoft.VisualBasic.Right(fromPath, 1) <> "\" Then
            fromPath = fromPath & "\"
        End If
        ' Exact string comparison against the default root, which is stored with one trailing
        ' backslash.
        If fromPath = Utility_DefaultKomPfadDaten Then
            Utility_Titel = MDIALOG(1, 0)
            ' Kopieren nicht möglich !!!  (Default-Datenpfad kann nicht kopiert werden)
            Utility_Meldung = MDIALOG(1, 126) & Utility_NL
            Utility_Meldung = Utility_Meldung & strPath1
            Utility_Antwort = MsgBox(Utility_Meldung, CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), Utility_Titel)
            Exit Sub
        End If

        Utility_ErrPos = "02:ContextMenu3_Kopieren_Click"
        succ = 0
        For i = 1 To 999
            Frage = MDIALOG(1, 47)
            ' Str adds a leading space for the sign, Trim removes it and CInt converts back, so
            ' FrageIdx is just i.
            FrageIdx = CInt(Trim(Str(i)))
            UTILITYStringReplace("X", FrageIdx, Frage) '47
            ' The first i whose suffixed name does not exist is used; e.g. if suffixes 1 and 2
            ' exist, 3 is taken. At most 999 candidates are tried.
            TargetPath = FileName & strPath2 & Frage
            If Not System.IO.Directory.Exists(TargetPath) Then
                succ = -1
                Exit For
            End If
        Next i

        Utility_ErrPos = "03:ContextMenu3_Kopieren_Click"
        ' succ is still 0 only if all 999 candidate names already exist.
        If succ = 0 Then
            Utility_Titel = MDIALOG(1, 0)
            Utility_Meldung = MDIALOG(1, 15)
            Utility_Antwort = MsgBox(Utility_Meldung, CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), Utility_Titel)
        Else

            Utility_ErrPos = "04:ContextMenu3_Kopieren_Click"
            ' The copy uses the late-bound COM FileSystemObject; its CopyFolder copies the folder
            ' tree into the new target path.
            xxx = CreateObject("Scripting.FileSystemObject")
            Try
                xxx.copyfolder(strPath1, TargetPath)
                Utility_ErrPos = "05:ContextMenu3_Kopieren_Click"
                VorhandeneDatenDirs("", "")

            Catch excp As Exception
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = UDIALOG(0, 9) & Utility_NL             ' Ein Fehler ist aufgetreten: 
                Utility_Meldung = Utility_Meldung & excp.Message
                Utility_Antwort = MsgBox(Utility_Meldung, CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), Utility_Titel)
                VorhandeneDatenDirs("", "")
                ' Jumping to Line99 skips the release step but still restores the cursor.
                GoTo Line99
            End Try

            Utility_ErrPos = "06:ContextMenu3_Kopieren_Click"
            Try
                xxx = Nothing
            Catch
            End Try
        End If

Line99:
        Utility_ErrPos = "99:ContextMenu3_Kopieren_Click"
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Creates a new subfolder under the selected node, named from a numbered template, and makes
    ''' it the current data directory. The registry and the tree and data views are then updated.
    ''' </summary>
    Private Sub ContextMenu3_Anlegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Neues Datenverzeichnis anlegen
        Dim i As Integer
        Dim succ As Integer
        Dim Frage As String = ""
        Dim FrageIdx As Integer
        Dim strPath As String = ""
        Dim TargetPath As String = ""

        Utility_ErrPos = "01:ContextMenu3_Anlegen_Click"
        Cursor.Current = Cursors.WaitCursor

        '  Schritte:
        '    1.) Überprüfen, ob der Namen frei ist
        '    2.) Verzeichnis md 
        '    3.) Eintrag in vorhandene Daten anlegen

        'Pfad holen
        strPath = TreeView2.SelectedNode.FullPath
        If Microsoft.VisualBasic.Right(strPath, 1) <> "\" Then
            strPath = strPath & "\"
        End If

        Utility_ErrPos = "02:ContextMenu3_Anlegen_Click"
        succ = 0
        For i = 1 To 999
            Frage = MDIALOG(1, 134)
            FrageIdx = CInt(Trim(Str(i)))
            UTILITYStringReplace("X", FrageIdx, Frage)
            ' Unlike the copy handler, the target here is a child of the selected folder, not a
            ' sibling.
            TargetPath = strPath & Frage
            If Not System.IO.Directory.Exists(TargetPath) Then
                succ = -1
                Exit For
            End If
        Next i

        Utility_ErrPos = "03:ContextMenu3_Anlegen_Click"
        If succ = 0 Then
            Utility_Titel = MDIALOG(1, 0)
            Utility_Meldung = MDIALOG(1, 133)
            Utility_Antwort = MsgBox(Utility_Meldung, CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), Utility_Titel)
        Else

            Utility_ErrPos = "04:ContextMenu3_Anlegen_Click"
            Try
                System.IO.Directory.CreateDirectory(TargetPath)
                Utility_ErrPos = "05:ContextMenu3_Anlegen_Click"
                ' The new folder becomes the current data directory right away; LastFile is
                ' cleared below because no file exists in it yet.
                Utility_KomPfadDaten = TargetPath
                If Microsoft.VisualBasic.Right(Utility_KomPfadDaten, 1) <> "\" Then
                    Utility_KomPfadDaten = Utility_KomPfadDaten & "\"
                End If
                InfoLabel3.Text = Utility_KomPfadDaten
                ' neuen KomPfadDaten in Registry 
                ' Datenpfad an VBREG übergeben
                UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_LastDir, Utility_KomPfadDaten)
                UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_LastFile, "")

                Utility_ErrPos = "06:ContextMenu3_Anlegen_Click"
                ' The directory tree is rebuilt before the data reload, in the same order as the
                ' default-folder handler.
                VorhandeneDatenDirs("", "")
                VorhandeneDaten("AKTUALISIEREN_06:ContextMenu3_Anlegen_Click", 0)
            Catch excp As Exception
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = UDIALOG(0, 9) & Utility_NL             ' Ein Fehler ist aufgetreten: 
                Utility_Meldung = Utility_Meldung & excp.Message
                Utility_Antwort = MsgBox(Utility_Meldung, CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), Utility_Titel)
                VorhandeneDaten("AKTUALISIEREN_07:ContextMenu3_Anlegen_Click", 0)
                VorhandeneDatenDirs("", "")
                Exit Sub
            End Try
        End If

        Utility_ErrPos = "99:ContextMenu3_Anlegen_Click"
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Lets the user pick a folder that becomes both the default root and the current data
    ''' directory. Both paths are written to the registry and the tree and data views are reloaded.
    ''' </summary>
    Private Sub ContextMenu3_DefOrdner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Defaultverzeichnis auf dem TreeView als Wurzelverzeichnis definieren
        Dim xPfad As String = ""
        Dim fbd As FolderBrowserDialog

        Utility_ErrPos = "01:ContextMenu3_DefOrdner_Click"
        fbd = New FolderBrowserDialog
        fbd.Description = UDIALOG(1, 34)        ' " Bitte wählen Sie das Default-Datenverzeichnis aus ..."
        fbd.ShowNewFolderButton = True
        ' On Windows DirectorySeparatorChar is the backslash, so this Replace leaves the path
        ' unchanged.
        fbd.SelectedPath = Utility_DefaultKomPfadDaten.Replace("\"c, IO.Path.DirectorySeparatorChar)

        Utility_ErrPos = "02:ContextMenu3_DefOrdner_Click"
        xPfad = ""
        Try
            Utility_Result = fbd.ShowDialog()
            ' A cancel jumps to Line99, which only disposes the dialog. Any exception is
            ' swallowed, so xPfad may stay empty and the check below then skips every update.
            If Utility_Result = Windows.Forms.DialogResult.OK Then
                xPfad = fbd.SelectedPath
                If Microsoft.VisualBasic.Right(xPfad, 1) <> "\" Then
                    xPfad = xPfad & "\"
                End If
                ' Every comparison against Utility_DefaultKomPfadDaten is an exact match, so the
                ' chosen folder is kept in UTILITYPfadUCase's case with a trailing separator. For
                ' example, "c:\daten" becomes "C:\DATEN\" on Windows.
                xPfad = Trim(UTILITYPfadUCase(xPfad))
            Else
                GoTo Line99
            End If
        Catch
        End Try

        If xPfad = "" Then
            GoTo Line99
        End If

        Utility_ErrPos = "03:ContextMenu3_DefOrdner_Click"
        ' The default root and the current directory are set to the same folder, so the tree
        ' starts at the data directory in use.
        Utility_DefaultKomPfadDaten = xPfad
        If Microsoft.VisualBasic.Right(Utility_DefaultKomPfadDaten, 1) <> "\" Then
            Utility_DefaultKomPfadDaten = Utility_DefaultKomPfadDaten & "\"
        End If

        ' neuen DefaultKomPfadDaten in Registry schreiben
        UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_DefaultDir, Utility_DefaultKomPfadDaten)

        Utility_ErrPos = "04:ContextMenu3_DefOrdner_Click"
        Utility_KomPfadDaten = xPfad
        If Microsoft.VisualBasic.Right(Utility_KomPfadDaten, 1) <> "\" Then
            Utility_KomPfadDaten = Utility_KomPfadDaten & "\"
        End If

        Utility_ErrPos = "05:ContextMenu3_DefOrdner_Click"
        InfoLabel3.Text = Utility_KomPfadDaten
        ' neuen KomPfadDaten in Registry 
        ' Datenpfad an VBREG übergeben
        UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_LastDir, Utility_KomPfadDaten)
        UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_LastFile, "")

        Utility_ErrPos = "06:ContextMenu3_DefOrdner_Click"
        VorhandeneDatenDirs("", "")
        VorhandeneDaten("AKTUALISIEREN_06:ContextMenu3_DefOrdner_Click", 0)

Line99:
        ' Both the cancel path and the normal path end here, so the dialog is disposed either way.
        Utility_ErrPos = "07:ContextMenu3_DefOrdner_Click"
        Try
            fbd.Dispose()
        Catch
        End Try

    End Sub

#End Region

End Class
