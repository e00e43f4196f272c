' Creates a Word document for the currently loaded data file. WORDDokumentAnlegen first checks
' that a data file is loaded, that its calculation state is 2 and that nothing is left to save. It
' then gets the template paths from WORDVorlageQS or WORDVorlage and copies the main template to a
' .DOC path derived from the data file name. Each page template is copied to its own temp file.
' Next it fills the series-specific data in the print language, hands everything to
' Module1.Word_Dokument_Erstellen, and refills the data in the interface language. On success both
' files get the same timestamp and are locked again. All state passes through the shared Utility
' fields and GlobalBufferV4.bau, and every path ends at one cleanup label that deletes the temp
' page files.
Imports System
Imports ADLabelEx

Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices

Imports Microsoft.Win32

Imports System.Drawing.Printing

Imports System.Threading.Thread

Partial Public Class START

    Inherits System.Windows.Forms.Form

#Region "WinFormsDesigner"
#End Region

    ''' <summary>
    ''' Each precondition failure shows a dialog and then falls through the nested Else blocks to
    ''' WORDDokumentAnlegen_Ende, so the cleanup code always runs. Later failures jump straight to
    ''' that label with GoTo.
    ''' </summary>
    Private Sub WORDDokumentAnlegen()
        Dim bOK As Boolean
        Dim Vorlage As String = ""
        Dim VorlageSeite1 As String = ""
        Dim VorlageSeite2 As String = ""
        Dim VorlageSeite3 As String = ""
        Dim VorlageSeite4 As String = ""
        Dim VorlageSeite5 As String = ""
        Dim TempSeite1 As String = ""
        Dim TempSeite2 As String = ""
        Dim TempSeite3 As String = ""
        Dim TempSeite4 As String = ""
        Dim TempSeite5 As String = ""
        Dim WordDatei As String = ""
        ' Jetzt holds the single timestamp given to both files on success. DatumDatendatei and
        ' DatumWordDatei are compared to see whether either file changed since the last run.
        Dim Jetzt, DatumDatendatei, DatumWordDatei As DateTime
        Dim FileNr As Integer

        ' Utility_ErrPos is updated before each stage and added to every dialog title in brackets,
        ' so a message such as "[09:WORDDokumentAnlegen]" shows which stage failed.
        Utility.Utility_ErrPos = "01:WORDDokumentAnlegen"
        Cursor.Current = Cursors.WaitCursor
        ' Print language 10 only shows an information dialog and processing goes on. Language 11
        ' has an empty branch and behaves like any other language.
        If Utility.Utility_DruckSprache = 10 Then
            Utility.Utility_Titel = Utility.UDIALOG(0, 1) & " [" & Utility.Utility_ErrPos & "]"
            Utility.Utility_Meldung = Utility.UDIALOG(1, 249) & Utility.UDIALOG(1, 250)
            Utility.Utility_Result = MessageBox.Show(Me, Utility.Utility_Meldung, Utility.Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        ElseIf Utility.Utility_DruckSprache = 11 Then
        End If
        Utility.Utility_ErrPos = "03:WORDDokumentAnlegen"
        ' An empty data file path means nothing is loaded, so no document can be derived from it.
        If Utility.Utility_AktuelleDatendatei = "" Then
            Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
            Utility.Utility_Meldung = Utility.UDIALOG(0, 34)
            Utility.Utility_Result = MessageBox.Show(Me, Utility.Utility_Meldung, Utility.Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Else
            Utility.Utility_ErrPos = "04:WORDDokumentAnlegen"
            ' Only a calculation state of exactly 2 lets generation go ahead. Any other value
            ' shows message 35 instead.
            If Not (GlobalBufferV4.bau.Berechnet = 2) Then
                Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
                Utility.Utility_Meldung = Utility.UDIALOG(0, 35)
                Utility.Utility_Result = MessageBox.Show(Me, Utility.Utility_Meldung, Utility.Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Else
                Utility.Utility_ErrPos = "05:WORDDokumentAnlegen"
                ' While the module still has to be saved, the document is not built, so the
                ' document cannot be made from unsaved data.
                If Utility.Utility_MussModulGespeichertWerden Then
                    Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
                    Utility.Utility_Meldung = Utility.UDIALOG(0, 36)
                    Utility.Utility_Result = MessageBox.Show(Me, Utility.Utility_Meldung, Utility.Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Else
                    Utility.Utility_ErrPos = "06:WORDDokumentAnlegen"
                    ' Assortment 6 takes its template paths from WORDVorlageQS, and every other
                    ' value uses WORDVorlage. Both fill the same six ByRef strings: the main
                    ' template and up to five page templates.
                    If GlobalBufferV4.bau.form1_iSortiment = 6 Then
                        WORDVorlageQS(Vorlage, VorlageSeite1, VorlageSeite2, VorlageSeite3, VorlageSeite4, VorlageSeite5)
                    Else
                        WORDVorlage(Vorlage, VorlageSeite1, VorlageSeite2, VorlageSeite3, VorlageSeite4, VorlageSeite5)
                    End If
                    ' The main template must exist. Without it no target file is touched and the
                    ' method goes to the end label.
                    If Not Utility.UTILITYFindeDatei(Vorlage, "") Then
                        Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
                        Utility.Utility_Meldung = Utility.UDIALOG(0, 25) & Utility.Utility_NL
                        Utility.Utility_Meldung &= Vorlage
                        Utility.Utility_Result = MessageBox.Show(Me, Utility.Utility_Meldung, Utility.Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Else
                        ' Each page template is optional. A blank path leaves its temp path blank,
                        ' which later skips the copy, the hand-over and the deletion for that
                        ' page. A non-blank path whose file is missing aborts before any file is
                        ' copied.
                        TempSeite1 = ""
                        If Trim(VorlageSeite1) <> "" Then
                            If Not Utility.UTILITYFindeDatei(VorlageSeite1, "") Then
                                Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
                                Utility.Utility_Meldung = Utility.UDIALOG(0, 25) & Utility.Utility_NL
                                Utility.Utility_Meldung &= VorlageSeite1
                                Utility.Utility_Result = MessageBox.Show(Me, Utility.Utility_Meldung, Utility.Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                                GoTo WORDDokumentAnlegen_Ende
                            End If
                            ' The temp name is built from the local temp directory, "Temp_", the
                            ' data file extension and a page suffix. For extension XYZ this gives
                            ' Temp_XYZ_SEITE1.DOC before UTILITYPfadUCase is applied.
                            TempSeite1 = UTILITYPfadUCase(Utility.Utility_Lokal_Babsy32TempDir & "Temp_" & Utility.Utility_DatenDateiEndung & "_SEITE1.DOC")
                        End If
                        TempSeite2 = ""
                        If Trim(VorlageSeite2) <> "" Then
                            If Not Utility.UTILITYFindeDatei(VorlageSeite2, "") Then
                                Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
                                Utility.Utility_Meldung = Utility.UDIALOG(0, 25) & Utility.Utility_NL
                                Utility.Utility_Meldung &= VorlageSeite2
                                Utility.Utility_Result = MessageBox.Show(Me, Utility.Utility_Meldung, Utility.Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                                GoTo WORDDokumentAnlegen_Ende
                            End If
                            TempSeite2 = UTILITYPfadUCase(Utility.Utility_Lokal_Babsy32TempDir & "Temp_" & Utility.Utility_DatenDateiEndung & "_SEITE2.DOC")
                        End If
                        TempSeite3 = ""
                        If Trim(VorlageSeite3) <> "" Then
                            If Not Utility.UTILITYFindeDatei(VorlageSeite3, "") Then
                                Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
                                Utility.Utility_Meldung = Utility.UDIALOG(0, 25) & Utility.Utility_NL
                                Utility.Utility_Meldung &= VorlageSeite3
                                Utility.Utility_Result = MessageBox.Show(Me, Utility.Utility_Meldung, Utility.Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                                GoTo WORDDokumentAnlegen_Ende
                            End If
                            TempSeite3 = UTILITYPfadUCase(Utility.Utility_Lokal_Babsy32TempDir & "Temp_" & Utility.Utility_DatenDateiEndung & "_SEITE3.DOC")
                        End If
                        TempSeite4 = ""
                        If Trim(VorlageSeite4) <> "" Then
                            If Not Utility.UTILITYFindeDatei(VorlageSeite4, "") Then
                                Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
                                Utility.Utility_Meldung = Utility.UDIALOG(0, 25) & Utility.Utility_NL
                                Utility.Utility_Meldung &= VorlageSeite4
                                Utility.Utility_Result = MessageBox.Show(Me, Utility.Utility_Meldung, Utility.Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                                GoTo WORDDokumentAnlegen_Ende
                            End If
                            TempSeite4 = UTILITYPfadUCase(Utility.Utility_Lokal_Babsy32TempDir & "Temp_" & Utility.Utility_DatenDateiEndung & "_SEITE4.DOC")
                        End If
                        TempSeite5 = ""
                        If Trim(VorlageSeite5) <> "" Then
                            If Not Utility.UTILITYFindeDatei(VorlageSeite5, "") Then
                                Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
                                Utility.Utility_Meldung = Utility.UDIALOG(0, 25) & Utility.Utility_NL
                                Utility.Utility_Meldung &= VorlageSeite5
                                Utility.Utility_Result = MessageBox.Show(Me, Utility.Utility_Meldung, Utility.Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                                GoTo WORDDokumentAnlegen_Ende
                            End If
                            TempSeite5 = UTILITYPfadUCase(Utility.Utility_Lokal_Babsy32TempDir & "Temp_" & Utility.Utility_DatenDateiEndung & "_SEITE5.DOC")
                        End If
                        Utility.Utility_ErrPos = "07:WORDDokumentAnlegen"
                        ' The Word file sits next to the data file. The last dot becomes an
                        ' underscore and ".DOC" is appended, so C:\DATA\VALVE.DAT gives
                        ' C:\DATA\VALVE_DAT.DOC.
                        WordDatei = Trim(UTILITYPfadUCase(Utility.Utility_AktuelleDatendatei))
                        Dim PunktPos As Integer = InStrRev(WordDatei, ".")
                        Mid(WordDatei, PunktPos, 1) = "_"
                        WordDatei &= ".DOC"
                        Utility.Utility_ErrPos = "08:WORDDokumentAnlegen"
                        ' If a document already exists, its last write time is compared with the
                        ' data file's. Stages 15 and 16 give both files the same time, so any
                        ' difference means one of them changed since it was generated, and the
                        ' user must confirm overwriting it.
                        If Utility.UTILITYFindeDatei(WordDatei, "") Then
                            DatumDatendatei = IO.File.GetLastWriteTime(Utility.Utility_AktuelleDatendatei)
                            DatumWordDatei = IO.File.GetLastWriteTime(WordDatei)
                            If DateTime.Compare(DatumWordDatei, DatumDatendatei) <> 0 Then
                                Utility.Utility_Titel = Utility.UDIALOG(0, 1) & " [" & Utility.Utility_ErrPos & "]"
                                Utility.Utility_Meldung = Utility.UDIALOG(0, 28) & Utility.Utility_NL
                                Utility.Utility_Meldung = Utility.Utility_Meldung & Utility.UDIALOG(0, 37) & Utility.Utility_NL
                                Utility.Utility_Meldung = Utility.Utility_Meldung & WordDatei & Utility.Utility_NL
                                Utility.Utility_Meldung = Utility.Utility_Meldung & Utility.Utility_NL & Utility.UDIALOG(0, 33)
                                Utility.Utility_Result = MessageBox.Show(Me, Utility.Utility_Meldung, Utility.Utility_Titel, MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)
                                Me.Refresh()
                                If Utility.Utility_Result = DialogResult.No Then GoTo WORDDokumentAnlegen_Ende
                            End If
                            ' The locks on the data file and the Word file are released before the
                            ' old document is deleted. If the deletion fails, both files are
                            ' locked again and nothing else happens.
                            bOK = Utility.UTILITYDatenUndWORDDateiENTSperren("")
                            If Not Utility.UTILITYLoescheDatei(WordDatei, True, False, "") Then
                                bOK = Utility.UTILITYDatenUndWORDDateiSperren(Utility.Utility_AktuelleDatendatei, WordDatei)
                                GoTo WORDDokumentAnlegen_Ende
                            End If
                            ' The status bar drops the old document name because that file has
                            ' just been deleted.
                            StatusBarPanelDateinamen.Text = Trim(Utility.Utility_AktuelleDatendatei)
                        End If
                        Utility.Utility_ErrPos = "09:WORDDokumentAnlegen"
                        ' Copies overwrite existing targets. Each copy's attributes are reset to
                        ' Normal, so a read-only flag carried over from a template cannot block
                        ' writing now or the Kill calls at the end.
                        Try
                            IO.File.Copy(Vorlage, WordDatei, True)
                            IO.File.SetAttributes(WordDatei, IO.FileAttributes.Normal)
                            If Trim(VorlageSeite1) <> "" Then
                                IO.File.Copy(VorlageSeite1, TempSeite1, True)
                                IO.File.SetAttributes(TempSeite1, IO.FileAttributes.Normal)
                            End If
                            If Trim(VorlageSeite2) <> "" Then
                                IO.File.Copy(VorlageSeite2, TempSeite2, True)
                                IO.File.SetAttributes(TempSeite2, IO.FileAttributes.Normal)
                            End If
                            If Trim(VorlageSeite3) <> "" Then
                                IO.File.Copy(VorlageSeite3, TempSeite3, True)
                                IO.File.SetAttributes(TempSeite3, IO.FileAttributes.Normal)
                            End If
                            If Trim(VorlageSeite4) <> "" Then
                                IO.File.Copy(VorlageSeite4, TempSeite4, True)
                                IO.File.SetAttributes(TempSeite4, IO.FileAttributes.Normal)
                            End If
                            If Trim(VorlageSeite5) <> "" Then
                                IO.File.Copy(VorlageSeite5, TempSeite5, True)
                                IO.File.SetAttributes(TempSeite5, IO.FileAttributes.Normal)
                            End If
                        Catch ex As Exception
                            Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
                            Utility.Utility_Meldung = Utility.UDIALOG(0, 38) & Utility.Utility_NL
                            ' The message shows the VB runtime error number and its text, taken
                            ' from the Err object rather than from ex.
                            Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
                            Utility.Utility_Result = MessageBox.Show(Me, Utility.Utility_Meldung, Utility.Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                            WordDatei = ""
                            bOK = Utility.UTILITYDatenUndWORDDateiENTSperren("")
                            bOK = Utility.UTILITYDatenUndWORDDateiSperren(Utility.Utility_AktuelleDatendatei, WordDatei)
                            StatusBarPanelDateinamen.Text = Trim(Utility.Utility_AktuelleDatendatei)
                            GoTo WORDDokumentAnlegen_Ende
                        End Try
                        Utility.Utility_ErrPos = "10:WORDDokumentAnlegen"
                        ' The data is filled in the print language before the document is built.
                        ' SAPI, SDIN and VSE must match the whole trimmed series name, but SM and
                        ' SEP match only a prefix, so "SMX" goes to the SM branch. A series that
                        ' matches no branch leaves the data as it is.
                        If Trim(UCase(GlobalBufferV4.bau.form1_VentilSerieIntern)) = "SAPI" Then
                            P0100_SBerechnung.SMakeDatenbelegen(Utility.Utility_DruckSprache)
                        ElseIf Trim(UCase(Mid(GlobalBufferV4.bau.form1_VentilSerieIntern, 1, 2))) = "SM" Then
                            P0100_SMBerechnen.SMMakeDatenbelegen(Utility.Utility_DruckSprache)
                        ElseIf Trim(UCase(Mid(GlobalBufferV4.bau.form1_VentilSerieIntern, 1, 3))) = "SEP" Then
                            P0100_SEPBerechnen.SEPMakeDatenbelegen(Utility.Utility_DruckSprache)
                        ElseIf Trim(UCase(GlobalBufferV4.bau.form1_VentilSerieIntern)) = "SDIN" Then
                            P0100_SDBerechnen.SDINMakeDatenbelegen(Utility.Utility_DruckSprache)
                        ElseIf Trim(UCase(GlobalBufferV4.bau.form1_VentilSerieIntern)) = "VSE" Then
                            P0100_VSEBerechnen.VSEMakeDatenbelegen(Utility.Utility_DruckSprache)
                        End If
                        Utility.Utility_ErrPos = "11:WORDDokumentAnlegen"
                        ' The result decides stage 13. The form, a panel and five picture boxes
                        ' are passed along with the target file and the five temp page paths, and
                        ' blank entries stand for pages without a template.
                        bOK = Module1.Word_Dokument_Erstellen(Me, PanelWord, PBWord1, PBWord2, PBWord3, PBWord4, PBWord5, WordDatei, TempSeite1, TempSeite2, TempSeite3, TempSeite4, TempSeite5)
                        ' The form is made TopMost and repainted after generation. TopMost is
                        ' reset to False at the end label on every path.
                        TopMost = True
                        Me.Refresh()
                        Application.DoEvents()
                        Utility.Utility_ErrPos = "12:WORDDokumentAnlegen"
                        ' The same dispatch runs again with the interface language, so after the
                        ' print-language pass the data in memory is back in the language the
                        ' program is shown in.
                        If Trim(UCase(GlobalBufferV4.bau.form1_VentilSerieIntern)) = "SAPI" Then
                            P0100_SBerechnung.SMakeDatenbelegen(Utility.Utility_Sprache)
                        ElseIf Trim(UCase(Mid(GlobalBufferV4.bau.form1_VentilSerieIntern, 1, 2))) = "SM" Then
                            P0100_SMBerechnen.SMMakeDatenbelegen(Utility.Utility_Sprache)
                        ElseIf Trim(UCase(Mid(GlobalBufferV4.bau.form1_VentilSerieIntern, 1, 3))) = "SEP" Then
                            P0100_SEPBerechnen.SEPMakeDatenbelegen(Utility.Utility_Sprache)
                        ElseIf Trim(UCase(GlobalBufferV4.bau.form1_VentilSerieIntern)) = "SDIN" Then
                            P0100_SDBerechnen.SDINMakeDatenbelegen(Utility.Utility_Sprache)
                        ElseIf Trim(UCase(GlobalBufferV4.bau.form1_VentilSerieIntern)) = "VSE" Then
                            P0100_VSEBerechnen.VSEMakeDatenbelegen(Utility.Utility_Sprache)
                        End If
                        Utility.Utility_ErrPos = "13:WORDDokumentAnlegen"
                        ' On failure a partly written document is deleted and WordDatei is
                        ' cleared, so the relock covers only the data file and the stored Word
                        ' path is left unchanged.
                        If Not bOK Then
                            If Utility.UTILITYFindeDatei(WordDatei, "") Then
                                Utility.UTILITYLoescheDatei(WordDatei, True, False, "")
                                WordDatei = ""
                            End If
                            bOK = Utility.UTILITYDatenUndWORDDateiENTSperren("")
                            bOK = Utility.UTILITYDatenUndWORDDateiSperren(Utility.Utility_AktuelleDatendatei, WordDatei)
                        Else
                            Utility.Utility_ErrPos = "14:WORDDokumentAnlegen"
                            ' On success the new path becomes Utility_AktuelleWORDDatendatei. The
                            ' status bar then shows "datafile [wordfile]", and the later relock
                            ' calls use this path.
                            Utility.UTILITYDatenUndWORDDateiENTSperren("")
                            Utility.Utility_AktuelleWORDDatendatei = WordDatei
                            StatusBarPanelDateinamen.Text = Trim(Utility.Utility_AktuelleDatendatei)
                            If Utility.Utility_AktuelleWORDDatendatei <> "" Then StatusBarPanelDateinamen.Text = StatusBarPanelDateinamen.Text & " [" & Utility.Utility_AktuelleWORDDatendatei & "]"
                            Utility.Utility_ErrPos = "15:WORDDokumentAnlegen"
                            ' One captured time is written as the creation, access and write time
                            ' of both files. This gives stage 08 equal timestamps on the next run
                            ' unless one file is changed in between.
                            Jetzt = DateTime.Now
                            ' If the data file's times cannot be set, the Word file keeps its copy
                            ' times. The next run will then see a mismatch and ask before
                            ' overwriting.
                            Try
                                IO.File.SetCreationTime(Utility.Utility_AktuelleDatendatei, Jetzt)
                                IO.File.SetLastAccessTime(Utility.Utility_AktuelleDatendatei, Jetzt)
                                IO.File.SetLastWriteTime(Utility.Utility_AktuelleDatendatei, Jetzt)
                            Catch ex As Exception
                                Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
                                Utility.Utility_Meldung = Utility.UDIALOG(0, 41) & Utility.Utility_NL
                                Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
                                Utility.Utility_Result = MessageBox.Show(Me, Utility.Utility_Meldung, Utility.Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                                bOK = Utility.UTILITYDatenUndWORDDateiENTSperren("")
                                bOK = Utility.UTILITYDatenUndWORDDateiSperren(Utility.Utility_AktuelleDatendatei, Utility.Utility_AktuelleWORDDatendatei)
                                GoTo WORDDokumentAnlegen_Ende
                            End Try
                            Utility.Utility_ErrPos = "16:WORDDokumentAnlegen"
                            ' A failure here leaves the two files with different write times, so
                            ' the next run will also ask before overwriting.
                            Try
                                IO.File.SetCreationTime(Utility.Utility_AktuelleWORDDatendatei, Jetzt)
                                IO.File.SetLastAccessTime(Utility.Utility_AktuelleWORDDatendatei, Jetzt)
                                IO.File.SetLastWriteTime(Utility.Utility_AktuelleWORDDatendatei, Jetzt)
                            Catch ex As Exception
                                Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
                                Utility.Utility_Meldung = Utility.UDIALOG(0, 41) & Utility.Utility_NL
                                Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
                                Utility.Utility_Result = MessageBox.Show(Me, Utility.Utility_Meldung, Utility.Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                                bOK = Utility.UTILITYDatenUndWORDDateiENTSperren("")
                                bOK = Utility.UTILITYDatenUndWORDDateiSperren(Utility.Utility_AktuelleDatendatei, Utility.Utility_AktuelleWORDDatendatei)
                                GoTo WORDDokumentAnlegen_Ende
                            End Try
                            Utility.Utility_ErrPos = "17:WORDDokumentAnlegen"
                            ' Both files are locked again after the timestamps are set, now
                            ' including the new Word file.
                            bOK = Utility.UTILITYDatenUndWORDDateiENTSperren("")
                            bOK = Utility.UTILITYDatenUndWORDDateiSperren(Utility.Utility_AktuelleDatendatei, Utility.Utility_AktuelleWORDDatendatei)
                            Utility.Utility_ErrPos = "18:WORDDokumentAnlegen"
                            ' If Word_Dokument_Erstellen logged problems, the user is pointed to
                            ' the log file. Otherwise a success text is shown and also added to
                            ' the log. The dialogs appear only when
                            ' Utility_WORDDokumentAnlegenVonOben is 0, but the log line is written
                            ' either way.
                            If Utility.Utility_WordLogDateiGeschrieben Then
                                Utility.Utility_Titel = Utility.UDIALOG(0, 1)
                                Utility.Utility_Meldung = Utility.UDIALOG(0, 42) & Utility.Utility_NL
                                Utility.Utility_Meldung = Utility.Utility_Meldung & Utility.UDIALOG(0, 43) & Utility.Utility_NL
                                Utility.Utility_Meldung &= Utility.Utility_WordLogDatei
                                If Utility.Utility_WORDDokumentAnlegenVonOben = 0 Then Utility.Utility_Result = MessageBox.Show(Me, Utility.Utility_Meldung, Utility.Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            Else
                                Utility.Utility_Titel = Utility.UDIALOG(0, 1)
                                Utility.Utility_Meldung = Utility.UDIALOG(0, 44)
                                If Utility.Utility_WORDDokumentAnlegenVonOben = 0 Then Utility.Utility_Result = MessageBox.Show(Me, Utility.Utility_Meldung, Utility.Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                                ' Append mode creates the log file if it does not exist yet.
                                FileNr = FreeFile()
                                FileOpen(FileNr, Utility.Utility_WordLogDatei, OpenMode.Append, OpenAccess.Write)
                                PrintLine(FileNr, Utility.UDIALOG(0, 44))
                                FileClose(FileNr)
                            End If
                        End If
                    End If
                End If
            End If
        End If
' Every path arrives here, both the early precondition exits and the GoTo jumps, so the TopMost
' reset and temp cleanup always happen.
WORDDokumentAnlegen_Ende:
        TopMost = False
        Me.Refresh()
        ' Attributes are reset to Normal before Kill so a read-only temp file can still be
        ' removed. Errors here are ignored so that the deletion below is still attempted.
        Try
            If Utility.UTILITYFindeDatei(TempSeite1, "") Then IO.File.SetAttributes(TempSeite1, IO.FileAttributes.Normal)
            If Utility.UTILITYFindeDatei(TempSeite2, "") Then IO.File.SetAttributes(TempSeite2, IO.FileAttributes.Normal)
            If Utility.UTILITYFindeDatei(TempSeite3, "") Then IO.File.SetAttributes(TempSeite3, IO.FileAttributes.Normal)
            If Utility.UTILITYFindeDatei(TempSeite4, "") Then IO.File.SetAttributes(TempSeite4, IO.FileAttributes.Normal)
            If Utility.UTILITYFindeDatei(TempSeite5, "") Then IO.File.SetAttributes(TempSeite5, IO.FileAttributes.Normal)
        Catch ex As Exception
        End Try
        ' Only temp pages that were set up and still exist are deleted. Because And does not
        ' short-circuit, UTILITYFindeDatei is called even for a blank path.
        If Trim(TempSeite1) <> "" And Utility.UTILITYFindeDatei(TempSeite1, "") Then Kill(TempSeite1)
        If Trim(TempSeite2) <> "" And Utility.UTILITYFindeDatei(TempSeite2, "") Then Kill(TempSeite2)
        If Trim(TempSeite3) <> "" And Utility.UTILITYFindeDatei(TempSeite3, "") Then Kill(TempSeite3)
        If Trim(TempSeite4) <> "" And Utility.UTILITYFindeDatei(TempSeite4, "") Then Kill(TempSeite4)
        If Trim(TempSeite5) <> "" And Utility.UTILITYFindeDatei(TempSeite5, "") Then Kill(TempSeite5)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sets the templates for assortment 6. All six outputs are cleared first, the print sheet
    ''' count is set to 1, and only the main template and page 1 are filled, so pages 2 to 5 stay
    ''' blank and get no temp file.
    ''' </summary>
    Private Sub WORDVorlageQS(ByRef Vorlage As String, ByRef VorlageSeite1 As String, ByRef VorlageSeite2 As String, ByRef VorlageSeite3 As String, ByRef VorlageSeite4 As String, ByRef VorlageSeite5 As String)
        Vorlage = ""
        VorlageSeite1 = ""
        VorlageSeite2 = ""
        VorlageSeite3 = ""
        VorlageSeite4 = ""
        VorlageSeite5 = ""
        GlobalBufferV4.bau.BlattzahlAusdruck = 1
        ' The main template lives in the system template folder. The "?" in "VORLAGE_S?.DOC" is
        ' replaced with the two-digit print language, so language 3 gives VORLAGE_S03.DOC.
        Vorlage = Utility.Utility_ProgPfadSystemVorlagen & "VORLAGE_S?.DOC"
        Utility.UTILITYStringReplace("?", Format(Utility.Utility_DruckSprache, "00"), Vorlage)
        ' The page 1 name comes from Utility_WordVorlage. Its "?" is replaced with the two-digit
        ' print language and its "#" with the fixed number 99, formatted as "99".
        VorlageSeite1 = Utility.Utility_ProgPfadSystemVorlagen & Utility.Utility_WordVorlage
        Utility.UTILITYStringReplace("?", Format(Utility.Utility_DruckSprache, "00"), VorlageSeite1)
        Dim Nummer As Integer = 99
        Utility.UTILITYStringReplace("#", Format(Nummer, "00"), VorlageSeite1)
        ' UTILITYWORDVorlagenKontrolle is run on both paths, and a result of -1 only repaints the
        ' form. The paths are returned unchanged either way, so WORDDokumentAnlegen still checks
        ' that the files exist.
        If Utility.UTILITYWORDVorlagenKontrolle(Vorlage) = -1 Then Me.Refresh()
        If Utility.UTILITYWORDVorlagenKontrolle(VorlageSeite1) = -1 Then Me.Refresh()
    End Sub
End Class
