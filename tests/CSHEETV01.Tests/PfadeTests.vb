Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports CSHEETV01

''' <summary>
''' Pfade unter Linux (C1) auf dem Weg des Benutzers: die Ordner-Variablen des Programms, der
''' Name aus dem Datei-Dialog, das Argument der Kommandozeile.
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
        Utility_Lokal_Babsy32TempDir = Ordner & "TEMP\"
        Directory.CreateDirectory(Ordner & "TEMP")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        d.Dispose()
        Try
            Directory.Delete(Ordner, True)
        Catch
        End Try
    End Sub

    '-- C1.8: eine neuere Kopie des laufenden Programms (hier des Test-Runners) im Update-Ordner
    <Fact>
    Public Sub UTILITYUpdate_findetDieNeuereKopieDesProgrammsImUpdateOrdner()
        Dim Programm As String = Application.ExecutablePath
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
