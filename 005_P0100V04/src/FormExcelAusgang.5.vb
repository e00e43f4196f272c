' Lets the user tick entries in the list LV1 and export them into a spreadsheet template. Button1
' builds the template and target paths from the program name, checks that at least one row is
' ticked and that the template exists, and replaces any earlier target with a fresh copy. It then
' passes that copy to EXCEL_ListenBelegung_Starten. Button4 and Button5 tick or untick every row,
' and a header click re-sorts LV1 through the shared comparer cmpFileListViewComparer. Every
' handler except the exit button returns at once while NichtAusfuehren is True, and each step
' records its position in Utility_ErrPos so error titles can show it.
Imports System
Imports System.IO
Imports System.Math
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Runtime.InteropServices.Marshal

Partial Public Class FormExcelAusgang
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripEXIT_Click(sender As Object, e As EventArgs) Handles ToolStripEXIT.Click
        ' Setting DialogResult on a modally shown form closes it, and No tells the caller that
        ' nothing was exported.
        Me.DialogResult = System.Windows.Forms.DialogResult.No
    End Sub

    ''' <summary>
    ''' Returns True when the file is absent or was read, and False only when opening or reading
    ''' throws. The file is read whole into bau by FileGet, so its layout must match bau's
    ''' structure.
    ''' </summary>
    Private Function VorhandeneDaten_Erweitert(Datendatei As String) As Boolean

        '05072008
        Dim tmpFreeFile As Integer = 0
        Try
            Utility_ErrPos = "01:VorhandeneDaten_Erweitert"
            VorhandeneDaten_Erweitert = True
            ' A missing file is not an error: bau keeps its current contents and the result stays
            ' True.
            If UTILITYFindeDatei(Datendatei, "") Then
                tmpFreeFile = FreeFile()
                FileOpen(tmpFreeFile, Datendatei, OpenMode.Binary, OpenAccess.Default, OpenShare.Default, -1)
                FileGet(tmpFreeFile, bau)
                FileClose(tmpFreeFile)
            End If
        Catch ex As Exception
            ' Zero means FreeFile was never reached, so there is no handle to close.
            If tmpFreeFile <> 0 Then
                FileClose(tmpFreeFile)
            End If
            ' Resetting bau on failure keeps half-read data from being used later.
            bau.Initialize()
            VorhandeneDaten_Erweitert = False
        End Try

    End Function

    Private Sub LV1_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles LV1.ColumnClick
        If NichtAusfuehren = True Then
            Exit Sub
        End If
        ' Determine whether the clicked column already is being sorted.
        ' If so change the sort order. If not, default to ascending.
        Utility_ErrPos = "01:LV1_ColumnClick"
        ' On an empty list nothing happens, so the comparer's column and order stay unchanged.
        If LV1.Items.Count > 0 Then
            ' Clicking the column that is already sorted toggles the direction, so clicking column
            ' 2 twice gives ascending, then descending.
            If e.Column = CType(cmpFileListViewComparer, ListViewComparer).SortColumn Then
                If CType(cmpFileListViewComparer, ListViewComparer).SortOrder = System.Windows.Forms.SortOrder.Ascending Then
                    CType(cmpFileListViewComparer, ListViewComparer).SortOrder = System.Windows.Forms.SortOrder.Descending
                Else
                    CType(cmpFileListViewComparer, ListViewComparer).SortOrder = System.Windows.Forms.SortOrder.Ascending
                End If
            Else
                CType(cmpFileListViewComparer, ListViewComparer).SortOrder = System.Windows.Forms.SortOrder.Ascending
            End If
            ' The column is stored only after the order is chosen, because the comparison above
            ' needs the previous column.
            CType(cmpFileListViewComparer, ListViewComparer).SortColumn = e.Column
            LV1.Sort()
        End If

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If NichtAusfuehren = True Then
            Exit Sub
        End If
        'Button ALLE AUSWAEHLEN
        '--------------------------------------------------------------------
        Dim tmpZaehl As Integer
        Dim tmpAnzahl As Integer

        Utility_ErrPos = "01:Button4_Click"

        '---------------------------------------
        Try
            ' With an empty list the upper bound is -1, so the loop body never runs.
            tmpAnzahl = LV1.Items.Count - 1
            For tmpZaehl = 0 To tmpAnzahl
                LV1.Items.Item(tmpZaehl).Checked = True
            Next tmpZaehl
        Catch
            'ignorieren
        End Try

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If NichtAusfuehren = True Then
            Exit Sub
        End If


        'Button ALLE ABWAEHLEN
        '--------------------------------------------------------------------
        Dim tmpZaehl As Integer
        Dim tmpAnzahl As Integer

        Utility_ErrPos = "01:Button5_Click"

        Try
            tmpAnzahl = LV1.Items.Count - 1
            For tmpZaehl = 0 To tmpAnzahl
                LV1.Items.Item(tmpZaehl).Checked = False
            Next tmpZaehl
        Catch
            'ignorieren
        End Try


    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If NichtAusfuehren = True Then
            Exit Sub
        End If

        Dim tmpAnzahl As Integer
        Dim tmpZaehl As Integer
        Dim tmpAuswahl As Integer
        Dim tmpVorlage As String = ""
        Dim tmpZiel As String = ""
        Dim tmpReturn As Integer
        Dim lcProgName As String = ""


        Utility_ErrPos = "01:Button1_Click"

        '19012011
        lcProgName = UCase(Trim(Utility_ProgName))
        ' Strips the .EXE suffix so the name can prefix the template file name, e.g.
        ' "p0100v04.exe" becomes "P0100V04".
        Call UTILITYStringReplace(".EXE", "", lcProgName)
        If Utility_Diverses = "[SEP]" Then
            ' The Mid statement overwrites only the first six characters and keeps the rest, so
            ' the template looked up starts with P0100V.
            Mid(lcProgName, 1, 6) = "P0100V"
        End If
        '19012011

        tmpVorlage = Utility_ProgPfadSystemVorlagen & lcProgName & "_ERGEBNISLISTEN.XLS"
        ' The target lies in the local temp directory under a fixed upper-cased name, so each run
        ' reuses the same file.
        tmpZiel = UTILITYPfadUCase(Utility_Lokal_Babsy32TempDir & UCase(lcProgName & "_ERGEBNISLISTEN.XLS"))


        Utility_ErrPos = "02:Button1_Click"

        'Feststellen, ob Daten angekreuzt sind
        '--------------------------------------------------------------------
        Try
            ' tmpAuswahl is an Integer, so False and True are stored as 0 and -1 and compared back
            ' against False below.
            tmpAuswahl = False
            tmpAnzahl = LV1.Items.Count - 1
            For tmpZaehl = 0 To tmpAnzahl
                If LV1.Items.Item(tmpZaehl).Checked = True Then
                    tmpAuswahl = True
                    Exit For
                End If
            Next tmpZaehl
        Catch

            'ignorieren 

        End Try

        ' With no row ticked, the user is told and no file is touched.
        If tmpAuswahl = False Then
            Utility_Titel = MDIALOG(35, 3)
            Utility_Meldung = MDIALOG(35, 6)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            GoTo Button1_Click_Ende
        End If

        Utility_ErrPos = "03:Button1_Click"

        ' The message names the missing template path so it can be checked.
        If Not UTILITYFindeDatei(tmpVorlage, "") Then
            Utility_Titel = MDIALOG(35, 3) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = MDIALOG(35, 7) & Utility_NL
            Utility_Meldung = Utility_Meldung & tmpVorlage
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            GoTo Button1_Click_Ende
        End If


        '-----------------------------------------------------------
        'Datei in das Babsy32-Temp kopieren unter gleichem Namen
        '-----------------------------------------------------------
        'Alten vorhandenen entfernen
        Utility_ErrPos = "04:Button1_Click"
        ' An earlier output workbook under the same name is removed first, so only the fresh
        ' template copy gets filled. A workbook still open elsewhere fails here and is reported like
        ' a failed copy.
        Try
            If UTILITYFindeDatei(tmpZiel, "") Then
                Kill(tmpZiel)
            End If
        'neue vorhandene Vorlage muss angek. sein
        Utility_ErrPos = "05:Button1_Click"
            System.IO.File.Copy(tmpVorlage, tmpZiel, True)
            ' Clearing the attributes removes a read-only flag taken over from the template, so
            ' the copy can be written.
            System.IO.File.SetAttributes(tmpZiel, FileAttributes.Normal)
        Catch
            Utility_Titel = MDIALOG(35, 3) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = MDIALOG(35, 2) & Utility_NL
            ' The error number and text are shown together with Utility_ErrPos in the title, which
            ' tells whether the delete (04) or the copy (05) failed.
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            GoTo Button1_Click_Ende
        End Try

        Utility_ErrPos = "06:Button1_Click"

        '-----------------------------------------------------------
        'EXCEL Mappe öffnen und Daten reinschreiben
        '-----------------------------------------------------------
        tmpReturn = EXCEL_ListenBelegung_Starten(tmpZiel)
        ' Any zero result stops here, before the success message.
        If tmpReturn = False Then
            GoTo Button1_Click_Ende
        End If

        'Meldung, dass reip beginnt
        '--------------------------------------------------------------------
        Utility_ErrPos = "07:Button1_Click"
        ' The success message names the filled workbook.
        Utility_Titel = MDIALOG(35, 8)
        Utility_Meldung = MDIALOG(35, 9) & Utility_NL
        Utility_Meldung = Utility_Meldung & tmpZiel
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)

' Every early exit jumps here, so the final position marker is set whichever path was taken.
Button1_Click_Ende:
        Utility_ErrPos = "99:Button1_Click"

    End Sub

End Class
