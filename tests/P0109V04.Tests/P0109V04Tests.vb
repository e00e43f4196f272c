Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports P0100V04

''' <summary>
''' P0109V04.exe, die zweite Übersetzung der Quellen von P0100V04, hinter der Lizenzregel: der Start
''' (UTILITYVorbelegung) nimmt den [SEP]-Modus am Namen des laufenden Programms ab (Utility.2.vb:427),
''' die Endung der Datendateien an Produkt und Version der Baugruppe; ein neuer Datensatz bekommt die
''' SEP-Vorgaben (BauBlank, Module1.2.vb:591).
''' </summary>
Public Class P0109V04Tests
    Implements IDisposable

    Private ReadOnly d As New Dialoge

    '-- die Schritte von Module1.Main bis vor die Lizenzregel und nach ihr bis BauBlank
    Private Sub Start()
        Utility_VBREGProgInit = "P0109V04_TESTS.INI"
        MyWait = New WAIT
        Assert.NotEqual(0, UTILITYVorbelegung())
        Utility_AktuelleDatendatei = ""                                    '-- Argument 1 des Test-Runners
        Einheiten.UnitDatenBelegen()
        ModulUnitDatenBelegen()
        BauBlank("SOLO")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        d.Dispose()
    End Sub

    Private Shared ReadOnly Programm As String = Path.GetFileName(Application.ExecutablePath).ToUpper

    '-- Läuft der Test nicht schon unter dem Namen P0109V04.EXE, startet er sich in einem Test-Runner
    '-- dieses Namens (eine Kopie des xunit-Runners in einem eigenen Ordner) noch einmal.
    <Fact>
    Public Sub Start_AlsP0109V04_SEPModusEndungUndSEPVorgaben()
        If Programm <> "P0109V04.EXE" Then
            Dim Runner As String = Path.GetFullPath(Environment.GetCommandLineArgs()(0))
            Dim Ordner As String = Path.Combine(Path.GetTempPath(), "P0109V04.Tests." & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(Ordner)
            For Each Datei As String In Directory.GetFiles(Path.GetDirectoryName(Runner), "xunit.*")
                File.Copy(Datei, Path.Combine(Ordner, Path.GetFileName(Datei).Replace("xunit.console.exe", "P0109V04.exe")))
            Next
            Dim Test As String = GetType(P0109V04Tests).FullName & "." & NameOf(Start_AlsP0109V04_SEPModusEndungUndSEPVorgaben)
            Dim Info As New ProcessStartInfo("mono", """" & Path.Combine(Ordner, "P0109V04.exe") & """ P0109V04.Tests.dll -noshadow -parallel none -method " & Test) With {
                .WorkingDirectory = Path.GetDirectoryName(GetType(P0109V04Tests).Assembly.Location),
                .UseShellExecute = False, .RedirectStandardOutput = True}
            Using p As Process = Process.Start(Info)
                Dim Ausgabe As String = p.StandardOutput.ReadToEnd()
                Assert.True(p.WaitForExit(120000), Ausgabe)
                Assert.True(p.ExitCode = 0 And Ausgabe.Contains("Total: 1, Errors: 0, Failed: 0"), Ausgabe)
            End Using
            Try
                Directory.Delete(Ordner, True)
            Catch
            End Try
            Return
        End If

        Start()
        Assert.Equal("P0109V04.EXE", Utility_ProgName)
        Assert.Equal("[SEP]", Utility_Diverses)
        Assert.Equal("P0100V04.XLS", Utility_TexteDatei)
        Assert.Equal("P0109V04", Utility_DatenDateiEndung)
        Assert.Equal(16, bau.form1_iSortiment)
        Assert.Equal(1, bau.form1_iAnschluss)
        Assert.Equal(8, bau.form2_iregelwerk)
        Assert.Equal(3, bau.form2_imedium)
        Assert.Equal(-1, bau.form2_schallnorm1)
    End Sub

    '-- unter einem anderen Programmnamen bleibt der Modus aus, die Endung kommt weiter aus der Baugruppe
    <Fact>
    Public Sub Start_UnterAnderemNamen_KeinSEPModus()
        Start()
        Assert.Equal("", Utility_Diverses)
        Assert.Equal("P0109V04", Utility_DatenDateiEndung)
        Assert.Equal(1, bau.form1_iSortiment)
        Assert.Equal(1, bau.form2_imedium)
    End Sub
End Class
