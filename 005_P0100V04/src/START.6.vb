Option Strict Off
Option Explicit On

Partial Public Class START
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------------
    ' Button8: Druckoptionen
    '------------------------------------------------------------------------------------------------
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        ' The panel is hidden and the form repainted before the modal dialog opens.
        Panel1.Visible = False
        Me.Refresh()

        ' The dialog is disposed as soon as it closes; only its result is kept, in Utility_Result.
        Dim MFORM As New DruckOptionen
        Utility_Result = MFORM.ShowDialog
        MFORM.Dispose()

        ' Ja = Optionen (Word-Blätter, Fusszeilen) gespeichert, die Ventilauslegung ist fertig:
        ' Berechnet 2 gibt Ergebnistext, Word-Dokument und Excel-Liste frei
        If Utility_Result = DialogResult.Yes Then
            ' The order matters: results are copied from the final-design fields before Berechnet
            ' is set to 2, and ErgebnisBelegen runs last, once the copied values are in place.
            Global_WORDVorlageModify = -1
            Call ErgebnisClear("BUTTON8", "")
            Call ErgebnisseUebernehmen()
            bau.Berechnet = 2
            Call ErgebnisBelegen("BUTTON8", "")
        End If

        ' An empty navigator shows the panel again. "Z" steps back instead, and "V" shows the
        ' panel after that step; for any other value the panel stays hidden here.
        If Global_Navigator = "" Then
            Panel1.Visible = True
        End If

        ' Letzter Schritt: rückwärts zum Hub-/Blockventil, zum Ventil oder (Sortiment 6) zum
        ' Querschnitt, wie die Vorwärtsschritte dorthin führen.
        If Global_Navigator = "Z" Then
            ' Sortiment 6 wins over everything else. The hub/block step is taken only when Button7
            ' is enabled and CBHubBlock is ticked; otherwise the step goes to Button1.
            If bau.form1_iSortiment = 6 Then
                Call Button5_Click(sender, e)
            ElseIf Button7.Enabled And CBHubBlock.Checked Then
                Call Button7_Click(sender, e)
            Else
                Call Button1_Click(sender, e)
            End If
        End If

        If Global_Navigator = "V" Then
            Panel1.Visible = True
        End If

    End Sub

    '------------------------------------------------------------------------------------------------
    ' Die Werte der Endauslegung (form9_...) bzw. mit Hubbegrenzung die der Hubblockierung (form27_...)
    ' werden die Ergebnisse des Moduls (Ergebnis_... gleichen Namens), die Ergebnistext, WORD und
    ' EXCEL lesen.
    '------------------------------------------------------------------------------------------------
    Private Sub ErgebnisseUebernehmen()
        Dim Quelle As String = "form9_"
        ' The hub-blocking fields are used only when hub blocking is activated and also marked OK;
        ' otherwise the final-design fields are used.
        If bau.form2_HubblockAktiviert = True And bau.form1_iHubblock_OK = True Then Quelle = "form27_"
        ' bau is a structure, and boxing it once lets FieldInfo.SetValue change the box. Passing
        ' bau directly would box a new temporary copy on each call, and every write would be lost.
        Dim b As ValueType = bau                                  ' als ValueType, sonst schriebe SetValue in eine Kopie
        For Each f As Reflection.FieldInfo In GetType(gurkeV4).GetFields()
            ' "Ergebnis_" has 9 characters, so Ergebnis_xyz is read from form9_xyz or form27_xyz.
            ' Every public Ergebnis_ field needs a matching source field of an assignable type;
            ' otherwise GetField returns Nothing and GetValue throws.
            If f.Name.StartsWith("Ergebnis_") Then f.SetValue(b, GetType(gurkeV4).GetField(Quelle & f.Name.Substring(9)).GetValue(b))
        Next
        ' The changed box is unboxed back into bau.
        bau = CType(b, gurkeV4)
    End Sub

    '------------------------------------------------------------------------------------------------
    ' Bauteilbuffer von BABSY32 aus ändern (Utility_BauteilBufferAendernVonOben): den Record der
    ' aktuellen Datendatei neu schreiben, ohne Dialog.
    '------------------------------------------------------------------------------------------------
    Private Sub BauteilBufferAendern()
        Dim fn As Integer

        Utility_ErrPos = "01:BauteilBufferAendern"
        ' Without a current data file, nothing is written.
        If Utility_AktuelleDatendatei = "" Then Exit Sub

        ' The program and version stamps are refreshed so that the written record carries the
        ' current module values.
        bau.ProgName = Utility_ProgName
        bau.ModulVersion = Utility_ModulVersion
        bau.ModulVersionIntern = Utility_ModulVersionIntern
        bau.DatenDateiEndung = Utility_DatenDateiEndung

        Utility_ErrPos = "02:BauteilBufferAendern"
        ' The file is unlocked before it is deleted and rewritten, and locked again afterwards,
        ' even after a failure, because the Catch swallows every error. The save-needed flag is
        ' cleared only after a successful write.
        UTILITYDatenUndWORDDateiENTSperren("")
        Try
            ' The old file is deleted first because Binary mode does not truncate an existing
            ' file. A record shorter than the old one would otherwise leave stale bytes at the
            ' end.
            UTILITYLoescheDatei(Utility_AktuelleDatendatei, True, False, "")
            fn = FreeFile()
            FileOpen(fn, Utility_AktuelleDatendatei, OpenMode.Binary)
            FilePut(fn, bau)
            FileClose(fn)
            Utility_MussModulGespeichertWerden = False
        Catch
        End Try
        UTILITYDatenUndWORDDateiSperren(Utility_AktuelleDatendatei, Utility_AktuelleWORDDatendatei)

    End Sub

    '------------------------------------------------------------------------------------------------
    ' Alt+W: Word-Dokument wie WORDDokumentAnlegen, aber in eine TEMP-Datei; Word wird gezeigt, das
    ' Dokument nicht gespeichert. Nur mit WORDDummyErlaubt.
    '------------------------------------------------------------------------------------------------
    Private Sub WORDDokumentDummyAnlegen()
        Dim bOK As Boolean
        Dim Vorlage As String = ""
        Dim VorlageSeite(5) As String
        Dim TempSeite(5) As String
        Dim WordDatei As String
        Dim n As Integer

        Utility_ErrPos = "01:WORDDokumentDummyAnlegen"
        If WORDDummyErlaubt = 0 Then Exit Sub
        ' Berechnet becomes 2 only when the print options are confirmed with Yes in Button8_Click.
        If Not (bau.Berechnet = 2) Then
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 35)
            Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor
        ' Sortiment 6 uses the cross-section templates.
        If bau.form1_iSortiment = 6 Then
            WORDVorlageQS(Vorlage, VorlageSeite(1), VorlageSeite(2), VorlageSeite(3), VorlageSeite(4), VorlageSeite(5))
        Else
            WORDVorlage(Vorlage, VorlageSeite(1), VorlageSeite(2), VorlageSeite(3), VorlageSeite(4), VorlageSeite(5))
        End If

        Utility_ErrPos = "02:WORDDokumentDummyAnlegen"
        ' The copies get fixed temporary names, for example "_DUMMY.DOC" and "_DUMMY_SEITE1.DOC".
        ' Overwriting replaces leftovers from an earlier run, and resetting the attributes clears
        ' a read-only flag copied from the template.
        WordDatei = UTILITYPfadUCase(Utility_Lokal_Babsy32TempDir & "Temp_" & Utility_DatenDateiEndung & "_DUMMY.DOC")
        Try
            IO.File.Copy(Vorlage, WordDatei, True)
            IO.File.SetAttributes(WordDatei, IO.FileAttributes.Normal)
            For n = 1 To 5
                TempSeite(n) = ""
                If Trim(VorlageSeite(n)) <> "" Then
                    TempSeite(n) = UTILITYPfadUCase(Utility_Lokal_Babsy32TempDir & "Temp_" & Utility_DatenDateiEndung & "_DUMMY_SEITE" & n & ".DOC")
                    IO.File.Copy(VorlageSeite(n), TempSeite(n), True)
                    IO.File.SetAttributes(TempSeite(n), IO.FileAttributes.Normal)
                End If
            Next n
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 38) & Utility_NL & ex.Message
            Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Cursor.Current = Cursors.Default
            Exit Sub
        End Try

        Utility_ErrPos = "03:WORDDokumentDummyAnlegen"
        ' The fields are filled in the print language only for building the document, and
        ' afterwards switched back to the UI language.
        DatenbelegenSerie(Utility_DruckSprache)
        bOK = Module1.Word_Dokument_Erstellen(Me, PanelWord, PBWord1, PBWord2, PBWord3, PBWord4, PBWord5, WordDatei, TempSeite(1), TempSeite(2), TempSeite(3), TempSeite(4), TempSeite(5), True)
        DatenbelegenSerie(Utility_Sprache)

        ' Only the page copies are deleted. The main temporary document WordDatei is kept.
        For n = 1 To 5
            If Trim(TempSeite(n)) <> "" And UTILITYFindeDatei(TempSeite(n), "") Then Kill(TempSeite(n))
        Next n
        Cursor.Current = Cursors.Default

    End Sub

    ' Datenfelder der gewählten Serie in der Sprache belegen (wie WORDDokumentAnlegen)
    Private Sub DatenbelegenSerie(ByVal sprache As Integer)
        ' "SAPI", "SDIN" and "VSE" must match exactly, while "SM" and "SEP" are prefixes. For any
        ' other series no data is filled.
        If Trim(UCase(bau.form1_VentilSerieIntern)) = "SAPI" Then
            P0100_SBerechnung.SMakeDatenbelegen(sprache)
        ElseIf Trim(UCase(Mid(bau.form1_VentilSerieIntern, 1, 2))) = "SM" Then
            P0100_SMBerechnen.SMMakeDatenbelegen(sprache)
        ElseIf Trim(UCase(Mid(bau.form1_VentilSerieIntern, 1, 3))) = "SEP" Then
            P0100_SEPBerechnen.SEPMakeDatenbelegen(sprache)
        ElseIf Trim(UCase(bau.form1_VentilSerieIntern)) = "SDIN" Then
            P0100_SDBerechnen.SDINMakeDatenbelegen(sprache)
        ElseIf Trim(UCase(bau.form1_VentilSerieIntern)) = "VSE" Then
            P0100_VSEBerechnen.VSEMakeDatenbelegen(sprache)
        End If
    End Sub

End Class
