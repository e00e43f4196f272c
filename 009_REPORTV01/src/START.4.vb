Partial Public Class START
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Werkzeugleiste und Tasten: 0 = Modul beenden, 8 = Report vorbereiten (speichern, Dokumente
    ''' kopieren) und aus den kopierten Dokumenten anlegen.
    ''' </summary>
    Public Sub Schaltknoepfe(ByVal welcher As Integer)

        If welcher = 0 Then
            Me.Close()
            ' Die ganze Anwendung endet nur, wenn beim Schließen gespeichert werden sollte.
            If Utility_abbruch = True Then
                Application.Exit()
            End If
        End If

        If welcher = 8 Then
            Call Auslesen()
            If WORDDokumentVorbereiten() = -1 Then
                Call WORDDokumentAnlegen()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Baut den Report in DATEI (Kopie des ersten Dokuments der Liste): dahinter die Seiten des
    ''' Inhaltsverzeichnisses (TempInhaltNN.doc, je Seite 25 Einträge der Liste ab Eintrag 1) und die
    ''' übrigen kopierten Dokumente aus LB1, jedes auf einer neuen Seite. False, wenn Word nicht startet
    ''' oder ein Schritt scheitert.
    ''' </summary>
    Private Function Word_Dokument_Erstellen(ByVal DATEI As String) As Boolean
        Dim myWord As Object = Nothing
        Dim Teil As String
        Dim Fileno As Integer
        Dim X As Integer
        Dim Y As Integer

        Utility_ErrPos = "01:WordDokumentErstellen"
        Word_Dokument_Erstellen = True

        If UTILITYFindeDatei(Utility_WordLogDatei, "") = True Then
            UTILITYLoescheDatei(Utility_WordLogDatei, True, False, "")
        End If
        Utility_WordLogDateiGeschrieben = False
        Fileno = FreeFile()
        FileOpen(Fileno, Utility_WordLogDatei, OpenMode.Output, OpenAccess.Write)
        PrintLine(Fileno, "Logdatei erstell am : " & DateTime.Now)
        FileClose(Fileno)

        Utility_ErrPos = "02:WordDokumentErstellen"
        Try
            myWord = CreateObject("Word.Application")
        Catch ex As Exception
            Word_Dokument_Erstellen = False
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 40) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
            Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End Try

        Try
            Utility_ErrPos = "03:WordDokumentErstellen"
            myWord.Documents.Open(FileName:=DATEI)
            myWord.Selection.EndKey(Unit:=Microsoft.Office.Interop.Word.WdUnits.wdStory)

            Utility_ErrPos = "04:WordDokumentErstellen"
            For Y = 1 To Global_AnzahlInhaltsverzeichnisSeiten
                Teil = Utility_Lokal_Babsy32TempDir & "TempInhalt" & Format(Y, "00") & ".doc"
                If UTILITYFindeDatei(Teil, "") Then
                    myWord.Selection.InsertBreak(Type:=Microsoft.Office.Interop.Word.WdBreakType.wdPageBreak)
                    myWord.Selection.InsertFile(FileName:=Teil)
                    ' Nummer, Modul-Bezeichnung, Modul-Funktion und Datei, wie die Liste sie hält
                    For X = (Y - 1) * 25 + 1 To Math.Min(Y * 25, LVReport.Items.Count - 1)
                        With LVReport.Items(X)
                            myWord.Selection.TypeText(Text:=X & vbTab & .SubItems(2).Text & vbTab & .SubItems(3).Text & vbTab & .Text & vbCr)
                        End With
                    Next X
                End If
            Next Y

            Utility_ErrPos = "05:WordDokumentErstellen"
            ' Eintrag 0 ist die Vorlage selbst (WORDVorlage).
            For Y = 1 To LB1.Items.Count - 1
                Teil = LB1.Items(Y).ToString
                myWord.Selection.InsertBreak(Type:=Microsoft.Office.Interop.Word.WdBreakType.wdPageBreak)
                myWord.Selection.InsertFile(FileName:=Teil)
            Next Y

            Utility_ErrPos = "99:WordDokumentErstellen"
            myWord.ActiveDocument.Save()
            myWord.ActiveWindow.Close()
            myWord.Quit()
            myWord = Nothing

        Catch ex As Exception
            Word_Dokument_Erstellen = False
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 39) & Utility_NL
            Utility_Meldung = Utility_Meldung & "Datei : " & DATEI & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Try
                myWord.Quit()
                myWord = Nothing
            Catch exi As Exception
            End Try
        End Try

    End Function

    ''' <summary>
    ''' Zeigt in RTB1 das Deckblatt des Reports (erstes Dokument der Liste) mit seiner Prüfzeile
    ''' FIRST_CREATE01 (Firma|Titel|Titel1|ProgName|ProgVersion), die das Modul beim Anlegen schreibt.
    ''' </summary>
    Private Sub LeseWORDDeckblatt()
        Dim Wert As String = ""

        Utility_ErrPos = "01:LeseWORDDeckblatt"
        RTB1.SelectionColor = System.Drawing.Color.Blue
        RTB1.SelectionFont = New System.Drawing.Font("Arial", 10, FontStyle.Underline)
        RTB1.SelectedText = MDIALOG(1, 26) & vbCr

        If LeseWORDDeckblattWert("FIRST_CREATE01", Wert) = True Then
            UTILITYStringReplace("|", vbCr, Wert)
            RTB1.SelectionColor = System.Drawing.Color.Black
            RTB1.SelectionFont = New System.Drawing.Font("Courier New", 8)
            RTB1.SelectedText = Wert & vbCr
        End If
        RTB1.Refresh()

    End Sub

    ''' <summary>
    ''' Übernimmt die Ausgabesprache des Deckblatts ("[Sprache=NN]" in der Dokument-Kategorie) als
    ''' Drucksprache des Reports.
    ''' </summary>
    Private Sub LeseWORDAusgabeSprache()
        Dim Wert As String = ""
        Dim POS As Integer

        Utility_ErrPos = "01:LeseWORDAusgabeSprache"
        If LeseWORDDeckblattWert("[Sprache=", Wert) = True Then
            POS = InStr(Wert, "[Sprache=")
            If POS > 0 AndAlso Val(Mid(Wert, POS + 9)) > 0 Then
                Utility_DruckSprache = Val(Mid(Wert, POS + 9))
            End If
        End If
        LabelAusgabesprache1.Text = UDIALOG(7, 0) & UDIALOG(7, Utility_DruckSprache)

        RTB1.SelectionColor = System.Drawing.Color.Blue
        RTB1.SelectionFont = New System.Drawing.Font("Arial", 10, FontStyle.Underline)
        RTB1.SelectedText = MDIALOG(1, 27) & vbCr
        RTB1.SelectionColor = System.Drawing.Color.Black
        RTB1.SelectionFont = New System.Drawing.Font("Courier New", 8)
        RTB1.SelectedText = UDIALOG(7, Utility_DruckSprache) & vbCr
        RTB1.Refresh()

    End Sub

    ''' <summary>
    ''' Liest aus dem Deckblatt (erstes Dokument der Liste) die Dokument-Variable Name oder, für
    ''' "[Sprache=", die Dokument-Kategorie. False, wenn es kein Deckblatt gibt oder Word scheitert;
    ''' ein fehlendes Deckblatt wird in RTB1 gemeldet.
    ''' </summary>
    Private Function LeseWORDDeckblattWert(ByVal Name As String, ByRef Wert As String) As Boolean
        Dim DATEI As String
        Dim myWord As Object = Nothing

        LeseWORDDeckblattWert = False
        If LVReport.Items.Count = 0 Then Exit Function

        Try
            DATEI = LVReport.Items(0).SubItems(9).Text
            If UTILITYFindeDatei(DATEI, "") = False Then
                UTILITYBitmapEinfuegen(RTB1, Utility_ProgPfadSystemBilder & "NO.BMP")
                RTB1.SelectionColor = System.Drawing.Color.Red
                RTB1.SelectionFont = New System.Drawing.Font("Courier New", 8)
                RTB1.SelectedText = MDIALOG(1, 10) & DATEI & vbCr
                Exit Function
            End If

            myWord = CreateObject("Word.Application")
            myWord.Documents.Open(FileName:=DATEI)
            If Name = "[Sprache=" Then
                Wert = myWord.ActiveDocument.BuiltInDocumentProperties(Microsoft.Office.Interop.Word.WdBuiltInProperty.wdPropertyCategory).Value
            Else
                Wert = myWord.ActiveDocument.Variables(Name).Value
            End If
            LeseWORDDeckblattWert = True
        Catch
        End Try

        Try
            myWord.ActiveWindow.Close()
            myWord.Quit()
        Catch
        End Try
        myWord = Nothing

    End Function

    Private Sub ButtonErgGross_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonErgGross.Click
        ErgebnisfeldGross(Me, RTB1, GroupBoxErgebnis)
    End Sub

End Class
