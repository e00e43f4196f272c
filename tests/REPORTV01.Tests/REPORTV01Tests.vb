Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports REPORTV01

''' <summary>
''' Das Report-Modul über seinen eigenen Code: Start bis START mit der Dokumentliste, die BABSY32 in
''' REPORTDATEN ablegt, und ein Report aus zwei gelisteten Dokumenten und der Inhaltsverzeichnis-Vorlage
''' (Word-Stand-in: ein Dokument ist Text, ein Seitenumbruch ein Form Feed).
''' </summary>
Public Class REPORTV01Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own folder, which ends in
    ''' "/".
    ''' </summary>
    Private ReadOnly Ordner As String
    Private ReadOnly d As New Dialoge

    Public Sub New()
        Ordner = Path.Combine(Path.GetTempPath(), "REPORTV01.Tests." & Guid.NewGuid().ToString("N")) & "/"
        Directory.CreateDirectory(Ordner)
        '-- eigene VBREG-Anwendung, damit die Tests die Einstellungen der Suite nicht ändern
        Utility_VBREGProgInit = "REPORTV01_TESTS.INI"
        MyWait = New WAIT
        ' A non-zero result is needed, because the paths assigned below override the ones
        ' UTILITYVorbelegung sets.
        Assert.NotEqual(0, UTILITYVorbelegung())
        ' The document list lives in the VBREG settings, not in the folder. Clearing REPORTDATEN
        ' removes entries left by earlier tests, so a test that lists nothing really sees an empty
        ' list.
        UTILITYLoescheVBREG("", "REPORTDATEN", "")
        ' The contents template VorlageInhalt_s01.doc is written into this folder, so template
        ' look-ups must resolve here.
        Utility_ProgPfadSystemVorlagen = Ordner
        ' A separate temp subfolder lets the report test check afterwards that no *.DOC copies
        ' remain.
        Utility_Lokal_Babsy32TempDir = Ordner & "TEMP/"
        Directory.CreateDirectory(Utility_Lokal_Babsy32TempDir)
        Utility_WordLogDatei = Ordner & "WORD_REPORTV01.LOG"
        Utility_DefaultKomPfadDaten = Ordner
        Utility_DruckSprache = 1
        ' With this flag False, closing START does not stop to ask about saving.
        Utility_MussModulGespeichertWerden = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        d.Dispose()
        ' Errors while deleting are ignored, so a file still held open does not fail a test that
        ' has already passed.
        Try
            Directory.Delete(Ordner, True)
        Catch
        End Try
    End Sub

    '-- ein Eintrag der Dokumentliste, wie BABSY32 ihn ablegt: S000 Anzeige, S002 Modul-Bezeichnung,
    '-- S003 Modul-Funktion, S009 Datei
    Private Sub Listen(ByVal Nr As Integer, ByVal Datei As String, ByVal Inhalt As String, Optional ByVal Bezeichnung As String = "")
        ' Each entry gets four keys named from Nr, e.g. Nr 1 gives "R001_S000". S000 holds only
        ' the file name and S009 the full path.
        File.WriteAllText(Datei, Inhalt)
        UTILITYSchreibeVBREG("", "REPORTDATEN", "R" & Format(Nr, "000") & "_S000", Path.GetFileName(Datei))
        UTILITYSchreibeVBREG("", "REPORTDATEN", "R" & Format(Nr, "000") & "_S002", Bezeichnung)
        UTILITYSchreibeVBREG("", "REPORTDATEN", "R" & Format(Nr, "000") & "_S003", "Textmodul")
        UTILITYSchreibeVBREG("", "REPORTDATEN", "R" & Format(Nr, "000") & "_S009", Datei)
    End Sub

    <Fact>
    Public Sub Start_LizenzregelLaesstREPORTzuUndSTARTlistetDieDokumente()
        '-- so legt CSHEETV01 (Word_Dokument_Erstellen) Sprache und Prüfzeile im Deckblatt ab
        Listen(0, Ordner & "DECKBLATT.DOC", "{{Eigenschaft 18=[Sprache=02]}}" & vbLf & _
               "{{Variable FIRST_CREATE01=Welvenor AG|Deckblatt|ProgName:CSHEETV01.EXE|ProgVersion:CSHEETV01-V01.00.00|}}" & vbLf & "Deckblatt" & vbLf)
        Listen(1, Ordner & "VENTIL.DOC", "Ventil" & vbLf)
        ' -1 is VB's True, the result that lets the REPORT module start.
        Assert.Equal(-1, UTILITYModulErlaubt(9999, 77, "REPORT", "", ""))
        BauBlank("SOLO")

        Using f As New START
            f.Show()
            Assert.Equal(MDIALOG(1, 1), f.Text)
            Dim Liste As ListView = CType(f.Controls.Find("LVReport", True)(0), ListView)
            Assert.Equal(2, Liste.Items.Count)
            ' Sub-item 9 shows the full path written under S009.
            Assert.Equal(Ordner & "VENTIL.DOC", Liste.Items(1).SubItems(9).Text)
            Assert.Contains("ProgName:CSHEETV01.EXE", f.Controls.Find("RTB1", True)(0).Text)
            ' The constructor set the print language to 1. Listing the documents switches it to 2,
            ' from "Sprache=02" in the first entry.
            Assert.Equal(2, Utility_DruckSprache)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Schaltknoepfe8_BautDenReportMitInhaltsverzeichnisDerDreiTeile()
        File.WriteAllText(Ordner & "VorlageInhalt_s01.doc", "Inhalt" & vbLf)
        Listen(0, Ordner & "DECKBLATT.DOC", "Deckblatt" & vbLf)
        Listen(1, Ordner & "VENTIL.DOC", "Ventil" & vbLf, "Ventil 1")
        Listen(2, Ordner & "ANTRIEB.DOC", "Antrieb" & vbLf, "Antrieb 1")
        Listen(3, Ordner & "HINWEIS.DOC", "Hinweis" & vbLf, "Hinweise")
        BauBlank("SOLO")

        Using f As New START
            f.Show()
            ' Dateiname is the answer the save dialog gives. "ANLAGE.REPORTV01" becomes the report
            ' "ANLAGE_REPORTV01.DOC".
            d.Dateiname = Ordner & "ANLAGE.REPORTV01"
            f.Schaltknoepfe(8)
            f.Close()
        End Using

        Dim Report As String = Ordner & "ANLAGE_REPORTV01.DOC"
        Assert.Equal(Report, Utility_AktuelleWORDDatendatei)
        ' Entry 0 comes first and has no contents line. The contents template follows, then one
        ' CR-ended line per later entry, numbered from 1, holding S002, S003 and S000 separated by
        ' tabs. Each document then follows after a form feed.
        Assert.Equal("Deckblatt" & vbLf & vbFormFeed & "Inhalt" & vbLf & _
                     "1" & vbTab & "Ventil 1" & vbTab & "Textmodul" & vbTab & "VENTIL.DOC" & vbCr & _
                     "2" & vbTab & "Antrieb 1" & vbTab & "Textmodul" & vbTab & "ANTRIEB.DOC" & vbCr & _
                     "3" & vbTab & "Hinweise" & vbTab & "Textmodul" & vbTab & "HINWEIS.DOC" & vbCr & _
                     vbFormFeed & "Ventil" & vbLf & vbFormFeed & "Antrieb" & vbLf & vbFormFeed & "Hinweis" & vbLf, File.ReadAllText(Report))
        ' UDIALOG(0, 44) is the message that appears once the report has been built.
        Assert.Contains(UDIALOG(0, 44), d.Meldungen)
        '-- die Kopien im Temp-Ordner sind wieder weg
        Assert.Empty(Directory.GetFiles(Utility_Lokal_Babsy32TempDir, "*.DOC"))
    End Sub

    <Fact>
    Public Sub Schaltknoepfe8_LeereListeMeldetDieFehlendeVorlageUndDasFensterBleibt()
        File.WriteAllText(Ordner & "VorlageInhalt_s01.doc", "Inhalt" & vbLf)
        BauBlank("SOLO")

        Using f As New START
            f.Show()
            d.Dateiname = Ordner & "LEER.REPORTV01"
            f.Schaltknoepfe(8)
            Assert.True(f.Visible)
            f.Close()
        End Using

        ' With no entries, the message is UDIALOG(0, 25) plus a line break, and no report file is
        ' written.
        Assert.Contains(UDIALOG(0, 25) & Utility_NL, d.Meldungen)
        Assert.False(File.Exists(Ordner & "LEER_REPORTV01.DOC"))
    End Sub

    '-- "..." neben dem Ergebnisfeld vergrößert es bis zur Ergebnisleiste und stellt es wieder zurück
    <Fact>
    Public Sub ButtonErgGross_vergroessertDasErgebnisfeldUndStelltEsZurueck()
        BauBlank("SOLO")
        Using f As New START
            f.Show()
            Dim Normal As Drawing.Rectangle = f.RTB1.Bounds
            f.ButtonErgGross.PerformClick()
            ' Enlarged, RTB1 starts at the panel's top-left corner, spans Panel1's client width
            ' and ends at the top of GroupBoxErgebnis.
            Assert.Equal(New Drawing.Rectangle(0, 0, f.Panel1.ClientSize.Width, f.GroupBoxErgebnis.Top), f.RTB1.Bounds)
            f.ButtonErgGross.PerformClick()
            ' A second click restores exactly the bounds saved before the first click.
            Assert.Equal(Normal, f.RTB1.Bounds)
            f.Close()
        End Using
    End Sub

    '-- jede Form des Teils baut sich mit ihren Ressourcen (.resx) auf
    <Fact>
    Public Sub JedeFormLaesstSichBauen()
        ' Every Form type with a public parameterless constructor is built and disposed at once,
        ' so a broken resource fails in its constructor.
        For Each t As Type In GetType(REPORTV01.START).Assembly.GetTypes()
            If GetType(Form).IsAssignableFrom(t) AndAlso t.GetConstructor(Type.EmptyTypes) IsNot Nothing Then
                CType(Activator.CreateInstance(t), Form).Dispose()
            End If
        Next
    End Sub
End Class
