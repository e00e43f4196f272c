Partial Public Class START

    ''' <summary>
    ''' The buttons START_Load presses itself: "EXIT" after the batch modes ends the module through
    ''' START_Closed.
    ''' </summary>
    Private Sub Schaltknoepfe(ByVal welcher As String)
        If welcher = "EXIT" Then Me.Close()
    End Sub

    ''' <summary>
    ''' Writes one line into RTB1 as daten1 does: einzug blank bitmaps, the icon datei, then text plus
    ''' zusatz1 in the chosen colour and font.
    ''' </summary>
    Private Sub FehlerInfoText(ByVal einzug As Integer, ByVal datei As String, ByVal text As String, Optional ByVal zusatz1 As String = "",
                               Optional ByVal zeichensatz As String = "", Optional ByVal groesse As Integer = 0,
                               Optional ByVal farbe As String = "", Optional ByVal ordner As String = "")
        Dim A As Integer
        Dim dircolor As System.Drawing.Color = System.Drawing.Color.Black
        Dim datapfad As String = Utility_ProgPfadSystemBilder

        Utility_ErrPos = "01:FehlerInfoText"
        If Trim(zusatz1) <> "" Then text = text & zusatz1
        If Trim(datei) = "" Then datei = "INFO.BMP"
        If Trim(zeichensatz) = "" Then zeichensatz = "Courier New"
        If groesse = 0 Then groesse = 8
        If UCase(Trim(farbe)) = "ROT" Then dircolor = System.Drawing.Color.Red
        If UCase(Trim(farbe)) = "BLAU" Then dircolor = System.Drawing.Color.Blue
        If UCase(Trim(farbe)) = "DUNKELGRÜN" Then dircolor = System.Drawing.Color.DarkGreen
        If UCase(Trim(ordner)) = "TEMP" Then datapfad = Utility_Lokal_Babsy32TempDir
        For A = 1 To einzug
            UTILITYBitmapEinfuegen(RTB1, Utility_ProgPfadSystemBilder & "LEER.BMP")
        Next
        UTILITYBitmapEinfuegen(RTB1, datapfad & datei)
        RTB1.SelectionColor = dircolor
        RTB1.SelectionFont = New System.Drawing.Font(zeichensatz, groesse)
        RTB1.SelectedText = text & vbCr
    End Sub

    ''' <summary>
    ''' Writes the record back into the current data file in this program's format (BABSY32 asks for it
    ''' through Utility_BauteilBufferAendernVonOben), as P0101 does.
    ''' </summary>
    Private Sub BauteilBufferAendern()
        Dim fn As Integer

        Utility_ErrPos = "01:BauteilBufferAendern"
        If Utility_AktuelleDatendatei = "" Then Exit Sub
        bau.ProgName = Utility_ProgName
        bau.ModulVersion = Utility_ModulVersion
        bau.ModulVersionIntern = Utility_ModulVersionIntern
        bau.DatenDateiEndung = Utility_DatenDateiEndung

        Utility_ErrPos = "02:BauteilBufferAendern"
        UTILITYDatenUndWORDDateiENTSperren("")
        Try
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

    ''' <summary>
    ''' Builds the Word report beside the saved, calculated data file (model: P0100 START): the main
    ''' template VORLAGE_S?.DOC becomes the report, the sheets Utility_WordVorlage (sheet 1 the size, sheet
    ''' 2 the drive once it is calculated) are copied to the temp folder, the blocks come from
    ''' Utility_WordBausteine ("?" = print language, "#" = sheet, missing ones in German as the
    ''' UTILITYWORD*VorlagenKontrolle choose); Word_Dokument_Erstellen fills them.
    ''' </summary>
    Private Sub WORDDokumentAnlegen()
        Dim Vorlage As String
        Dim VorlageSeite1 As String
        Dim TempSeite1 As String
        Dim VorlageSeite2 As String = ""
        Dim TempSeite2 As String = ""
        Dim Bausteine As String
        Dim WordDatei As String

        Utility_ErrPos = "01:WORDDokumentAnlegen"
        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
        If Utility_AktuelleDatendatei = "" Then
            Utility_Meldung = UDIALOG(0, 34)
        ElseIf bau.Berechnet <> 2 Then
            Utility_Meldung = UDIALOG(0, 35)
        ElseIf Utility_MussModulGespeichertWerden = True Then
            Utility_Meldung = UDIALOG(0, 36)
        Else
            Utility_Meldung = ""
        End If
        Vorlage = Utility_ProgPfadSystemVorlagen & "VORLAGE_S" & Format(Utility_DruckSprache, "00") & ".DOC"
        VorlageSeite1 = Utility_ProgPfadSystemVorlagen & Replace(Utility_WordVorlage, "?", Format(Utility_DruckSprache, "00"))
        If bau.TeilBerechnet_3 = 2 Then VorlageSeite2 = Replace(VorlageSeite1, "#", "02")
        VorlageSeite1 = Replace(VorlageSeite1, "#", "01")
        Bausteine = Utility_ProgPfadSystemVorlagen & Replace(Utility_WordBausteine, "?", Format(Utility_DruckSprache, "00"))
        If Utility_Meldung = "" Then
            UTILITYWORDBausteinVorlagenKontrolle(Bausteine)
            UTILITYWORDVorlagenKontrolle(VorlageSeite2)
            UTILITYWORDVorlagenKontrolle(VorlageSeite1)
            For Each Datei As String In {Vorlage, VorlageSeite1, VorlageSeite2, Bausteine}
                If Datei <> "" AndAlso Not UTILITYFindeDatei(Datei, "") Then Utility_Meldung = UDIALOG(0, 25) & Utility_NL & Datei
            Next
        End If
        If Utility_Meldung <> "" Then
            Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If

        Utility_ErrPos = "02:WORDDokumentAnlegen"
        Cursor.Current = Cursors.WaitCursor
        ' The Word file sits next to the data file: the last "." becomes "_" and ".DOC" is added.
        WordDatei = Trim(UTILITYPfadUCase(Utility_AktuelleDatendatei))
        Mid(WordDatei, InStrRev(WordDatei, "."), 1) = "_"
        WordDatei &= ".DOC"
        TempSeite1 = UTILITYPfadUCase(Utility_Lokal_Babsy32TempDir & "Temp_" & Utility_DatenDateiEndung & "_SEITE1.DOC")
        UTILITYDatenUndWORDDateiENTSperren("")
        Try
            IO.File.Copy(Vorlage, WordDatei, True)
            IO.File.SetAttributes(WordDatei, IO.FileAttributes.Normal)
            IO.File.Copy(VorlageSeite1, TempSeite1, True)
            IO.File.SetAttributes(TempSeite1, IO.FileAttributes.Normal)
            If VorlageSeite2 <> "" Then
                TempSeite2 = UTILITYPfadUCase(Utility_Lokal_Babsy32TempDir & "Temp_" & Utility_DatenDateiEndung & "_SEITE2.DOC")
                IO.File.Copy(VorlageSeite2, TempSeite2, True)
                IO.File.SetAttributes(TempSeite2, IO.FileAttributes.Normal)
            End If
        Catch ex As Exception
            Utility_Meldung = UDIALOG(0, 38) & Utility_NL & ex.Message
            Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            UTILITYDatenUndWORDDateiSperren(Utility_AktuelleDatendatei, "")
            Exit Sub
        End Try

        Utility_ErrPos = "03:WORDDokumentAnlegen"
        If Word_Dokument_Erstellen(Me, WordDatei, TempSeite1, TempSeite2, "", "", "", Bausteine, LVDUMMY, LBDummy) = True Then
            Utility_AktuelleWORDDatendatei = WordDatei
            ' Data file and report get the same time stamp, as P0100 does.
            IO.File.SetLastWriteTime(WordDatei, IO.File.GetLastWriteTime(Utility_AktuelleDatendatei))
        End If
        UTILITYLoescheDatei(TempSeite1, False, False, "")
        If TempSeite2 <> "" Then UTILITYLoescheDatei(TempSeite2, False, False, "")
        UTILITYDatenUndWORDDateiSperren(Utility_AktuelleDatendatei, WordDatei)
        Cursor.Current = Cursors.Default
    End Sub

End Class
