Imports VBwdm = Microsoft.Office.Interop.Word
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Module Module1

    ''' <summary>
    ''' Die Word-Vorlagen (Vorlagenpfad, Sprache "?" = Druck-Sprache, "#" = Serie): die Rahmenvorlage
    ''' VORLAGE_S??.DOC und die Blätter 1..5 aus Utility_WordVorlage (Blatt n ab 2 mit "_SEITEn"),
    ''' je nach Registry P0101 WORDBlatt1..5 ("1" = mit); ohne Auswahl Blatt 1 und 2. Die Diagramm-
    ''' blätter 3 und 4 nur, wenn Diagramme berechnet sind (wie DruckOptionen). Ein nicht gewähltes
    ''' Blatt bleibt "". bau.BlattzahlAusdruck = Zahl der Blätter.
    ''' </summary>
    Public Sub WORD_Vorlage(ByRef Vorlage As String, ByRef VorlageSeite1 As String, ByRef VorlageSeite2 As String,
                            ByRef VorlageSeite3 As String, ByRef VorlageSeite4 As String, ByRef VorlageSeite5 As String)

        ' Blatt and Seite are indexed by sheet number 1..5, and element 0 is never used.
        Dim Blatt(5) As String
        Dim Seite(5) As String
        Dim n As Integer
        Dim WordChart3 As Boolean

        Utility.Utility_ErrPos = "01:WORD_Vorlage"
        For n = 1 To 5
            Blatt(n) = ""
            ' Each sheet flag is read with the default "0"; only the exact text "1" selects a
            ' sheet, so any other stored value counts as not selected.
            Call UTILITYLeseVBREG("", "P0101", "WORDBlatt" & n, "0", Blatt(n))
        Next n
        ' If no flag is "1" (for example, nothing stored yet), sheets 1 and 2 are forced on, so at
        ' least two sheets are always produced.
        If Blatt(1) <> "1" And Blatt(2) <> "1" And Blatt(3) <> "1" And Blatt(4) <> "1" And Blatt(5) <> "1" Then
            Blatt(1) = "1" : Blatt(2) = "1"
        End If
        ' WordChart3 is True only if the series is neither 2 nor 3, form1_MitDiagramm is not 1 and
        ' form1_NachPetkovic is not 0. For example, series 1, MitDiagramm 0 and NachPetkovic 1
        ' give True. Otherwise sheets 3 and 4 are dropped, even when the registry selects them.
        WordChart3 = Not (bau.form1_GewaehlteSerie = 2 Or bau.form1_GewaehlteSerie = 3 Or bau.form1_MitDiagramm = 1 Or bau.form1_NachPetkovic = 0)
        If WordChart3 = False Then
            Blatt(3) = "0" : Blatt(4) = "0"
        End If

        Vorlage = Utility.Utility_ProgPfadSystemVorlagen & "VORLAGE_S?.DOC"
        ' The "?" takes the print language as two digits, so language 1 yields "VORLAGE_S01.DOC".
        UTILITYStringReplace("?", Format((Utility.Utility_DruckSprache), "00"), Vorlage)
        Call UTILITYWORDVorlagenKontrolle(Vorlage)

        ' BlattzahlAusdruck counts only the selected sheets. Word_Dokument_Erstellen later uses it
        ' as the upper bound of its footer loop, so this routine must run first.
        bau.BlattzahlAusdruck = 0
        For n = 1 To 5
            Seite(n) = ""
            If Blatt(n) = "1" Then
                Seite(n) = Utility.Utility_ProgPfadSystemVorlagen & Utility.Utility_WordVorlage
                ' Sheet 1 keeps the template name from Utility_WordVorlage; sheets 2 to 5 get
                ' "_SEITE" plus their number inserted at the dot before the extension.
                If n > 1 Then UTILITYStringReplace(".", "_SEITE" & n & ".", Seite(n))
                UTILITYStringReplace("?", Format((Utility.Utility_DruckSprache), "00"), Seite(n))
                ' The "#" takes the selected series as two digits, so every sheet template is
                ' specific to the series.
                UTILITYStringReplace("#", Format((bau.form1_GewaehlteSerie), "00"), Seite(n))
                Call UTILITYWORDVorlagenKontrolle(Seite(n))
                bau.BlattzahlAusdruck = bau.BlattzahlAusdruck + 1
            End If
        Next n
        ' Unselected sheets come back as "", and Word_Dokument_Erstellen skips them through its
        ' Trim check.
        VorlageSeite1 = Seite(1) : VorlageSeite2 = Seite(2) : VorlageSeite3 = Seite(3)
        VorlageSeite4 = Seite(4) : VorlageSeite5 = Seite(5)

    End Sub

    ''' <summary>
    ''' Baut das Word-Dokument WordDatei (Kopie der Rahmenvorlage): füllt je Blatt in TempSeite1..5 Kopf und
    ''' Ergebnisse, auf den Diagrammblättern 3 und 4 die Diagramme (Chart1/Chart2), fügt die Blätter ein, füllt
    ''' Zusatzangaben und Fusszeilen, speichert und schliesst. False bei einem Fehler (gemeldet).
    ''' </summary>
    Public Function Word_Dokument_Erstellen(ByVal F As Object, ByVal PanelWord As Panel,
                                            ByVal PBWord1 As ProgressBar, ByVal PBWord2 As ProgressBar, ByVal PBWord3 As ProgressBar,
                                            ByVal PBWord4 As ProgressBar, ByVal PBWord5 As ProgressBar,
                                            ByVal WordDatei As String,
                                            ByVal TempSeite1 As String, ByVal TempSeite2 As String, ByVal TempSeite3 As String,
                                            ByVal TempSeite4 As String, ByVal TempSeite5 As String,
                                            ByVal Chart1 As Chart, ByVal Chart2 As Chart) As Boolean

        Dim oWordApp As Object = Nothing
        Dim Datum As String
        Dim winkel As Single
        ' Index 0 is a blank entry, so Seiten(n) lines up with sheet number n in the loop below.
        Dim Seiten() As String = {"", TempSeite1, TempSeite2, TempSeite3, TempSeite4, TempSeite5}
        Dim Bild As String
        Dim n As Integer

        Utility.Utility_ErrPos = "00:WordDokumentErstellen"
        Call UTILITYLeseWORDFussFeld("Word_Dokument_Erstellen")
        ' The timestamp is taken once, so the frame footer and every sheet footer show the same
        ' date and time.
        Datum = Format$(Now, "dd.MM.yyyy-HH:mm:ss")
        PanelWord.Visible = True
        ' All five bars are reset before any sheet is filled, so bars left over from an earlier
        ' run start again at their minimum.
        For Each PB As ProgressBar In New ProgressBar() {PBWord1, PBWord2, PBWord3, PBWord4, PBWord5}
            PB.Value = PB.Minimum
        Next

        Try
            Utility.Utility_ErrPos = "01:WordDokumentErstellen"
            ' Word is started in its own Try. If it cannot start, message 40 is shown and the
            ' function returns before any document is open, so nothing needs to be quit.
            oWordApp = New VBwdm.Application
        Catch ex As Exception
            Utility.Utility_Titel = UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
            Utility.Utility_Meldung = UDIALOG(0, 40) & Utility.Utility_NL & ex.Message
            Utility.Utility_Result = MessageBox.Show(F, Utility.Utility_Meldung, Utility.Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
            PanelWord.Visible = False
            Return False
        End Try

        Try
            '---- jedes Blatt für sich in seiner Kopie TempSeite<n> (wie P0102): Kopf, Ergebnisse, Diagramm, gespeichert,
            '---- ehe WORD_Include es einfügt; im ganzen Dokument träfe WORDErsetzen auch die Platzhalter der Nachbarblätter
            For n = 1 To 5
                ' Sheets with an empty or blank path were not selected in WORD_Vorlage and are
                ' skipped.
                If Trim(Seiten(n)) <> "" Then
                    Utility.Utility_ErrPos = "03:WordDokumentErstellen:" & n
                    oWordApp.Documents.Open(FileName:=Seiten(n))
                    Word_Dokument_Erstellen_Kopf(oWordApp, n, PBWord1, PBWord2, PBWord3, PBWord4, PBWord5)
                    Word_Dokument_Erstellen_Ergebnisse(oWordApp, n, winkel, PBWord1, PBWord2, PBWord3, PBWord4, PBWord5)
                    If n = 3 Or n = 4 Then
                        '---- Diagramm als Bild auf Blatt 3 (Öffnungswinkel) und 4 (Zeta)
                        Utility.Utility_ErrPos = "05:WordDokumentErstellen"
                        ' The file name includes the sheet number, so the images for sheets 3 and
                        ' 4 never overwrite each other.
                        Bild = Utility.Utility_Lokal_Babsy32TempDir & "Temp_" & Utility.Utility_DatenDateiEndung & "_DIAGRAMM" & n & ".PNG"
                        ' Chart1 goes on sheet 3 and Chart2 on sheet 4; no other sheet reaches
                        ' this branch.
                        If n = 3 Then Chart1.SaveImage(Bild, ChartImageFormat.Png) Else Chart2.SaveImage(Bild, ChartImageFormat.Png)
                        WORDGrafikBoxBild_Diagramm(oWordApp, Bild, 20, 40, 170, 120)
                        Try
                            ' The temporary image is deleted once it has been inserted; a failed
                            ' delete is ignored and does not stop the document.
                            Kill(Bild)
                        Catch
                        End Try
                    End If
                    ' Each sheet copy is saved and closed before the next one opens, so
                    ' ActiveDocument in the helper calls always means the sheet currently being
                    ' filled.
                    oWordApp.ActiveDocument.Save()
                    oWordApp.ActiveWindow.Close()
                End If
            Next n

            Utility.Utility_ErrPos = "02:WordDokumentErstellen"
            ' The frame document is opened and then activated explicitly, so WORD_Include inserts
            ' the saved sheet copies into it.
            oWordApp.Documents.Open(FileName:=WordDatei)
            oWordApp.Documents(WordDatei).Activate()
            WORD_Include(oWordApp, TempSeite1, TempSeite2, TempSeite3, TempSeite4, TempSeite5)

            Utility.Utility_ErrPos = "04:WordDokumentErstellen"
            WORD_ZusatzAngaben(oWordApp)

            Utility.Utility_ErrPos = "06:WordDokumentErstellen"
            ' Footer 0 belongs to the frame; footers 1 to BlattzahlAusdruck follow for the sheets
            ' that WORD_Vorlage counted.
            WORD_Fusszeilen(oWordApp, 0, WordDatei, Datum, oWordApp.Version)
            For n = 1 To bau.BlattzahlAusdruck
                WORD_Fusszeilen(oWordApp, n, WordDatei, Datum, oWordApp.Version)
            Next n

            Utility.Utility_ErrPos = "07:WordDokumentErstellen"
            oWordApp.ActiveDocument.Save()
            oWordApp.ActiveDocument.Close()
            oWordApp.Quit()
            PanelWord.Visible = False
            Return True

        Catch ex As Exception
            ' Utility_ErrPos in the title names the last step reached, including the sheet number
            ' while the loop is running.
            Utility.Utility_Titel = UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
            Utility.Utility_Meldung = UDIALOG(0, 38) & Utility.Utility_NL & ex.Message
            Utility.Utility_Result = MessageBox.Show(F, Utility.Utility_Meldung, Utility.Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Try
                ' Quitting Word is attempted, but any error here is swallowed, so the panel is
                ' still hidden and False is still returned.
                oWordApp.Quit()
            Catch
            End Try
            PanelWord.Visible = False
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Schreibt den Bauteil-Record der aktuellen Datendatei im Format dieses Programms zurück
    ''' (BABSY32 fordert es über Utility_BauteilBufferAendernVonOben an).
    ''' </summary>
    Public Sub BauteilBufferAendern()
        Dim fn As Integer

        Utility.Utility_ErrPos = "01:BauteilBufferAendern"
        ' Without a current data file there is nothing to rewrite, and the routine leaves without
        ' touching the record.
        If Utility.Utility_AktuelleDatendatei = "" Then Exit Sub
        ' The program name, versions and file ending are stamped into bau before it is written, so
        ' the file records this program's format.
        bau.ProgName = Utility.Utility_ProgName
        bau.ModulVersion = Utility.Utility_ModulVersion
        bau.ModulVersionIntern = Utility.Utility_ModulVersionIntern
        bau.DatenDateiEndung = Utility.Utility_DatenDateiEndung

        Utility.Utility_ErrPos = "02:BauteilBufferAendern"
        UTILITYDatenUndWORDDateiENTSperren("")
        Try
            ' The old file is deleted first because writing in Binary mode does not shorten an
            ' existing file, and a longer old file would keep trailing bytes.
            UTILITYLoescheDatei(Utility.Utility_AktuelleDatendatei, True, False, "")
            fn = FreeFile()
            FileOpen(fn, Utility.Utility_AktuelleDatendatei, OpenMode.Binary)
            FilePut(fn, bau)
            FileClose(fn)
            ' The save flag is cleared only after a complete write. Any exception is swallowed,
            ' and then the flag stays set.
            Utility.Utility_MussModulGespeichertWerden = False
        Catch
        End Try
        UTILITYDatenUndWORDDateiSperren(Utility.Utility_AktuelleDatendatei, Utility.Utility_AktuelleWORDDatendatei)

    End Sub

End Module
