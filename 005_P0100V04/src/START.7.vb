Option Strict Off
Option Explicit On

Partial Public Class START
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------------
    ' Toolbar
    '------------------------------------------------------------------------------------------------
    Private Sub ToolStripEXIT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripEXIT.Click
        Call Schaltknoepfe("EXIT")
    End Sub

    Private Sub ToolStripLOAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLOAD.Click
        ' Utility_ErrPos tags the current step; error dialogs such as the one in
        ' sdaten2.FormMitWertenBelegen put this tag in their title, so each handler sets its own
        ' tag first.
        Utility_ErrPos = "01:ToolStripLOAD"
        ' Auslesen copies the on-screen fields into bau before the load routine looks at them.
        Auslesen("") 'wegen Änderungsstatus
        ' Only a True return refills the form from bau; on False the form and the save state stay
        ' as they were.
        If UTILITYDatenLadenX(Me, StatusBarPanelDateinamen) = True Then
            ' While NichtAusfuehren is True, handlers that test it (such as KeyPress and
            ' CheckedChanged) return at once, so filling the controls is not taken as user input;
            ' it has to be reset afterwards, or those handlers stay inactive.
            NichtAusfuehren = True
            If FormMitWertenBelegen("DatenLaden") = True Then
            End If
            NichtAusfuehren = False
            ' A freshly loaded module has no unsaved changes. The flag and the status text "F" are
            ' set together, matching the True/"T" pair in ButtonModulBezAlle_Click.
            Utility_MussModulGespeichertWerden = False
            StatusBarPanelSpeicherstatus.Text = "F"
        End If
    End Sub

    Private Sub ToolStripSAVE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSAVE.Click
        Utility_ErrPos = "01:ToolStripSAVE"
        ' Reading the form first makes the save write what is on screen, not the state of the last
        ' read.
        Auslesen("")
        Call UTILITYDatenSpeichernX(Me, StatusBarPanelSpeicherstatus, StatusBarPanelDateinamen)
    End Sub

    Private Sub ToolStripWORDNEU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripWORDNEU.Click
        ' Each Word action reads the form into bau first, so the document is built from the latest
        ' entries.
        Auslesen("")
        WORDDokumentAnlegen()
    End Sub

    Private Sub ToolStripWORDNEU1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripWORDNEU1.Click
        Auslesen("")
        WORDDokumentDummyAnlegen()
    End Sub

    Private Sub ToolStripWORDDRUCKEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripWORDDRUCKEN.Click
        Auslesen("")
        Call UTILITYWORDDokumentDruckenAnzeigen(Me, "PRINT")
    End Sub

    Private Sub ToolStripWORDANZEIGEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripWORDANZEIGEN.Click
        Auslesen("")
        Call UTILITYWORDDokumentDruckenAnzeigen(Me, "OPEN")
    End Sub

    Private Sub ToolStripEXCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripEXCEL.Click
        Dim fn As Integer
        ' A per-extension scratch file in the local temp directory holds the copy of bau for the
        ' time the Excel dialog is open.
        Dim Merker As String = Utility_Lokal_Babsy32TempDir & "Temp_" & Utility_DatenDateiEndung & "_EXCEL.BAU"
        Auslesen("")
        ' Die Liste liest jede Datei in bau und leert ihn danach: den offenen Datensatz wie
        ' BauteilBufferAendern in eine Datei schreiben, nach der Liste zurückholen und zeigen
        fn = FreeFile()
        ' Binary FilePut writes the bau structure as it is, and FileGet further down reads it back
        ' into the same variable. The file is closed before the dialog opens.
        FileOpen(fn, Merker, OpenMode.Binary)
        FilePut(fn, bau)
        FileClose(fn)
        Dim f As New FormExcelAusgang
        Utility_Result = f.ShowDialog()
        f.Dispose()
        ' FreeFile is called again because FileClose released the first number. The restore has to
        ' come after Dispose and before the refill, so the form shows the record that was open.
        fn = FreeFile()
        FileOpen(fn, Merker, OpenMode.Binary)
        FileGet(fn, bau)
        FileClose(fn)
        NichtAusfuehren = True
        If FormMitWertenBelegen("DatenLaden") = True Then
        End If
        NichtAusfuehren = False
    End Sub

    Private Sub ToolStripOPTIONEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripOPTIONEN.Click
        Auslesen("")
        Dim f As New Optionen
        Utility_Result = f.ShowDialog()
        f.Dispose()
        ' Optionen können ändern, was die Form zeigt
        NichtAusfuehren = True
        If FormMitWertenBelegen("OPTIONEN") = True Then
        End If
        NichtAusfuehren = False
    End Sub

    Private Sub ToolStripMODULGRUNDLAGEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMODULGRUNDLAGEN.Click
        Dim f As New ModulGrundlagen
        Utility_Result = f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub ToolStripINFO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripINFO.Click
        Dim f As New InfoFQA
        Utility_Result = f.ShowDialog()
        f.Dispose()
    End Sub

    '------------------------------------------------------------------------------------------------
    ' ButtonClear: neues leeres Modul (nach Rückfrage)
    '------------------------------------------------------------------------------------------------
    Private Sub ButtonClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClear.Click
        Utility_ErrPos = "01:ButtonClear"
        Utility_Titel = UDIALOG(0, 1)
        Utility_Meldung = MDIALOG(1, 26) & Utility_NL & MDIALOG(1, 27) & Utility_NL & MDIALOG(1, 28)
        Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' Any answer other than Yes, including closing the box, leaves the module untouched.
        If Utility_Result <> Windows.Forms.DialogResult.Yes Then Exit Sub

        ' BauBlank("SOLO") resets bau to an empty module before the file references are dropped
        ' and the form is refilled.
        BauBlank("SOLO")
        ' Das neue Modul hat noch keine Datei: die bisherige freigeben, wie nach dem Start ohne Datei
        UTILITYDatenUndWORDDateiENTSperren("")
        Utility_AktuelleDatendatei = ""
        Utility_AktuelleWORDDatendatei = ""
        StatusBarPanelDateinamen.Text = ""
        Call ErgebnisClear("BUTTONCLEAR", "")
        ' ErgebnisBelegen hakt CBHubBlock nur an: das leere Modul hat keine Hubbegrenzung
        CBHubBlock.Checked = False
        NichtAusfuehren = True
        ' The refill uses source "LOAD" and is guarded by NichtAusfuehren like the other refills,
        ' so the blank values do not count as edits.
        If FormMitWertenBelegen("LOAD") = True Then
        End If
        NichtAusfuehren = False
    End Sub

    '------------------------------------------------------------------------------------------------
    ' ButtonErgGross: Ergebnisfeld über das Panel (bis zur Ergebnisleiste) und zurück
    '------------------------------------------------------------------------------------------------
    Private Sub ButtonErgGross_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonErgGross.Click
        ' Because bf is Static, the normal bounds of RTB1 survive between clicks and the second
        ' click can restore them.
        Static bf As Rectangle

        ' The lock brackets the bounds change, and both branches reach the unlock below.
        cLockUpdate.LockWindow(Me.Handle, True)
        ' Top = 0 marks the enlarged state, because the enlarged rectangle starts at 0,0.
        If RTB1.Top = 0 Then
            RTB1.Bounds = bf
        Else
            bf = RTB1.Bounds
            ' The enlarged box takes the full client width of Panel1 and reaches down to the top
            ' of GroupBoxErgebnis. For example, a width of 600 and a group top of 420 give
            ' Rectangle(0, 0, 600, 420). BringToFront puts it above the siblings it now covers.
            RTB1.Bounds = New Rectangle(0, 0, Panel1.ClientSize.Width, GroupBoxErgebnis.Top)
            RTB1.BringToFront()
        End If
        cLockUpdate.LockWindow(Me.Handle, False)
    End Sub

    Private Sub ButtonModulBezAlle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonModulBezAlle.Click
        Utility_ErrPos = "01:ButtonModulBezAlle"
        Auslesen("")

        Dim f As New ModulBezAlle
        Utility_Result = f.ShowDialog()
        f.Dispose()

        ' The dialog reports edits through the global flag "JA". The flag is reset to "NEIN" so
        ' that a later dialog without edits does not mark the module dirty again, and "T" shows
        ' the unsaved state.
        If Trim(UCase(Utility_ModulBezAlleBearbeitet)) = "JA" Then
            Utility_ModulBezAlleBearbeitet = "NEIN"
            Utility_MussModulGespeichertWerden = True
            StatusBarPanelSpeicherstatus.Text = "T"
        End If
    End Sub

End Class
