Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports CSHEETV01

''' <summary>
''' Pfade unter Linux auf dem Weg des Benutzers: die Ordner-Variablen, die UTILITYVorbelegung
''' dem Programm gibt (der Programmordner ist hier der des Test-Runners), der Name aus dem
''' Datei-Dialog, das Argument der Kommandozeile. Der Testordner hat Groß- und Kleinbuchstaben.
''' </summary>
Public Class PfadeTests
    Implements IDisposable

    Private ReadOnly Ordner As String
    Private ReadOnly d As New Dialoge

    Public Sub New()
        Ordner = Path.Combine(Path.GetTempPath(), "PfadeTests." & Guid.NewGuid().ToString("N")) & "/"
        Directory.CreateDirectory(Ordner)
        Utility_VBREGProgInit = "CSHEETV01_TESTS.INI"
        MyWait = New WAIT
        Assert.NotEqual(0, UTILITYVorbelegung())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        d.Dispose()
        Try
            Directory.Delete(Ordner, True)
        Catch
        End Try
    End Sub

    '-- ein gespeicherter Deckblatt-Datensatz
    Private Shared Sub Datensatz(ByVal Datei As String)
        BauBlank("SOLO")
        bau.form1_titel = "Sicherheitsventile Kesselhaus"
        Dim fn As Integer = FreeFile()
        FileOpen(fn, Datei, OpenMode.Binary)
        FilePut(fn, bau)
        FileClose(fn)
        BauBlank("SOLO")
    End Sub

    Private Shared Sub Werkzeug(ByVal f As START, ByVal Knopf As Integer)
        Dim t As ToolBar = CType(f.Controls.Find("ToolBar1", True)(0), ToolBar)
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(t, {New ToolBarButtonClickEventArgs(t.Buttons(Knopf))})
    End Sub

    '-- BABSY32 startet ein Modul mit dem Datensatz als erstem Argument. Der Test startet den
    '-- Test-Runner mit der Datei als erstem Argument noch einmal; dort liest UTILITYVorbelegung sie.
    <Fact>
    Public Sub Kommandozeile_DatensatzUndWordDokumentWerdenGefunden()
        Dim Argument As String = Environment.GetCommandLineArgs()(1)
        If Not Argument.EndsWith(".CSHEETV01") Then
            Dim Datei As String = Ordner & "Kesselhaus.CSHEETV01"
            Datensatz(Datei)
            File.WriteAllText(Ordner & "Kesselhaus_CSHEETV01.DOC", "")
            Dim Test As String = GetType(PfadeTests).FullName & "." & NameOf(Kommandozeile_DatensatzUndWordDokumentWerdenGefunden)
            Dim Info As New ProcessStartInfo("mono", """" & Path.GetFullPath(Environment.GetCommandLineArgs()(0)) & """ """ & Datei & """ CSHEETV01.Tests.dll -noshadow -parallel none -method " & Test) With {
                .WorkingDirectory = Path.GetDirectoryName(GetType(PfadeTests).Assembly.Location),
                .UseShellExecute = False, .RedirectStandardOutput = True}
            Using p As Process = Process.Start(Info)
                Dim Ausgabe As String = p.StandardOutput.ReadToEnd()
                Assert.True(p.WaitForExit(120000), Ausgabe)
                Assert.True(Ausgabe.Contains("CSHEETV01.Tests  Total: 1, Errors: 0, Failed: 0"), Ausgabe)
            End Using
            Return
        End If
        '-- im zweiten Lauf, wie Module1.Main nach UTILITYVorbelegung
        Assert.Equal(Argument, Utility_AktuelleDatendatei)
        Assert.Equal(Argument.Replace(".CSHEETV01", "_CSHEETV01.DOC"), Utility_AktuelleWORDDatendatei)
        BauBlank("SOLO")
        Assert.True(UTILITYBauteilRecordBelegen("MAIN"), String.Join(" / ", d.Meldungen))
        Assert.Equal("Sicherheitsventile Kesselhaus", bau.form1_titel)
    End Sub

    '-- Laden (Werkzeugleiste) mit dem Namen aus dem Datei-Dialog
    <Fact>
    Public Sub Laden_DateiAusDemDialogWirdGeladen()
        Dim Datei As String = Ordner & "Kesselhaus.CSHEETV01"
        Datensatz(Datei)
        Utility_AktuelleDatendatei = ""
        Using f As New START
            f.Show()
            d.Dateiname = Datei
            Werkzeug(f, 5)
            Assert.Equal(Datei, Utility_AktuelleDatendatei)
            Assert.Equal("Sicherheitsventile Kesselhaus", bau.form1_titel)
            f.Close()
        End Using
    End Sub

    '-- Speichern (Werkzeugleiste) in den Datenordner des Programms: nur ein Name im Dialog, der
    '-- im Datenordner des Programms beginnt, und ein im Dialog gewählter Pfad
    <Fact>
    Public Sub Speichern_InDenDatenordnerDesProgramms()
        Dim Name As String = "Pfade" & Guid.NewGuid().ToString("N")
        Dim Dateien() As String = {Utility_ProgPfad & "KOMDATEN/" & Name & "1.CSHEETV01", Utility_ProgPfad & "KOMDATEN/" & Name & "2.CSHEETV01"}
        Utility_AktuelleDatendatei = ""
        BauBlank("SOLO")
        Try
            For Each Eingabe As String In {Name & "1.CSHEETV01", Dateien(1)}
                Using f As New START
                    f.Show()
                    d.Dateiname = Eingabe
                    Werkzeug(f, 6)
                    f.Close()
                End Using
            Next
            Assert.True(File.Exists(Dateien(0)) And File.Exists(Dateien(1)), String.Join(" / ", d.Meldungen))
        Finally
            File.Delete(Dateien(0))
            File.Delete(Dateien(1))
        End Try
    End Sub

    '-- Strg+Alt+Umschalt+A schreibt den Bauteilpuffer als XML in TEMP des Programms
    <Fact>
    Public Sub StrgAltUmschaltA_SchreibtXMLInTEMP()
        Dim Datei As String = Utility_ProgPfad & "TEMP/" & UCase(Utility_ProgName_OhneEndung) & Process.GetCurrentProcess().Id & ".XML"
        BauBlank("SOLO")
        Try
            Using f As New START
                f.Show()
                GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {New KeyEventArgs(Keys.A Or Keys.Control Or Keys.Alt Or Keys.Shift)})
                f.Close()
            End Using
            Assert.True(File.Exists(Datei), String.Join(" / ", d.Meldungen))
            Assert.Contains("form1_titel", File.ReadAllText(Datei))
        Finally
            File.Delete(Datei)
        End Try
    End Sub

    '-- fehlt die Vorlage der Drucksprache, gilt die deutsche im selben Ordner
    <Fact>
    Public Sub Vorlagenkontrolle_FaelltAufDieDeutscheVorlageZurueck()
        File.WriteAllText(Ordner & "Pfade_S01_A01.DOC", "")
        Utility_DruckSprache = 2
        Dim Vorlage As String = Ordner & "Pfade_S02_A01.DOC"

        Assert.Equal(-1, UTILITYWORDVorlagenKontrolle(Vorlage))
        Assert.True(File.Exists(Vorlage), Vorlage)
        Utility_DruckSprache = 1
    End Sub

    '-- die Ergebnisbilder aus SYSTEM/BILDER des Programms
    <Fact>
    Public Sub Bilder_STARTZeigtDieErgebnisbilder()
        Dim Bild As String = Utility_ProgPfad & "SYSTEM/BILDER/OK.BMP"
        Using b As New Bitmap(4, 4)
            b.Save(Bild)
        End Using
        BauBlank("SOLO")
        Try
            Using f As New START
                f.Show()
                Assert.NotNull(CType(f.Controls.Find("PBErgebnisOK", True)(0), PictureBox).Image)
                f.Close()
            End Using
        Finally
            File.Delete(Bild)
        End Try
    End Sub

    '-- die Logos des Word-Ausdrucks als Bilder in TEMP des Programms (libgdiplus nimmt den
    '-- Pfad, wie er geschrieben ist: mit "\" entstünde im Programmordner eine Datei "TEMP\LogoBlank.png")
    <Fact>
    Public Sub Logos_LiegenInTEMP()
        Word_Ausdruck_Logo("")
        Assert.True(File.Exists(Utility_ProgPfad & "TEMP/LogoBlank.png"))
    End Sub

    '-- eine neuere Kopie des laufenden Programms (hier des Test-Runners) im Update-Ordner
    <Fact>
    Public Sub UTILITYUpdate_findetDieNeuereKopieDesProgrammsImUpdateOrdner()
        Dim Programm As String = Application.ExecutablePath
        Utility_Lokal_Babsy32TempDir = Ordner
        Utility_SourcePfad = Ordner & "UPDATE\"
        Directory.CreateDirectory(Ordner & "UPDATE")
        File.Copy(Programm, Ordner & "UPDATE/" & Path.GetFileName(Programm))
        File.SetLastWriteTime(Ordner & "UPDATE/" & Path.GetFileName(Programm), Now.AddHours(1))

        Assert.Equal(-1, UTILITYUpdate(""))
        Dim ProgNeu As String = ""
        UTILITYLeseVBREG("", "UPDATE", "ProgNeu", "", ProgNeu)
        Assert.Equal(Utility_SourcePfad & Path.GetFileName(Programm), ProgNeu)
    End Sub
End Class
