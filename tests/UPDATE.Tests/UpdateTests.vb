Imports System.IO
Imports Xunit
Imports UPDATE.Module1

''' <summary>
''' The updater's jobs through its own routines: the module copy that UTILITYUpdate asks for in
''' the registry section UPDATE, its version rule, and the runtime slots RTnnnAlt/RTnnnNeu.
''' </summary>
Public Class UpdateTests
    Private ReadOnly Ordner As String

    Public Sub New()
        Ordner = Path.Combine(Path.GetTempPath(), "UPDATE.Tests." & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(Ordner, "NEU"))
        Directory.CreateDirectory(Path.Combine(Ordner, "ALT"))
        Utility_VBREGProgInit = "UPDATE_TESTS.INI"
        Utility_LogDatei = Path.Combine(Ordner, "UPDATE.LOG")
    End Sub

    ''' <summary>Two real files with a version: xunit.core (2.9) and xunit.abstractions (2.0).</summary>
    Private Function Modul(ByVal wo As String, ByVal vorlage As Type) As String
        Dim Datei As String = Path.Combine(Ordner, wo, "P9999V01.EXE")
        File.Copy(vorlage.Assembly.Location, Datei)
        Return Datei
    End Function

    <Fact>
    Public Sub KopiereModul_ersetztAltesModulWieUtilityUpdateEsVerlangt()
        Dim Neu As String = Modul("NEU", GetType(FactAttribute))                       '-- 2.9
        Dim Alt As String = Modul("ALT", GetType(Abstractions.ITest))                  '-- 2.0
        '-- so schreibt UTILITYUpdate (005 Utility.VB) den Abschnitt UPDATE
        SchreibeVBREG("", "UPDATE", "ProgNeu", Neu)
        SchreibeVBREG("", "UPDATE", "ProgAlt", Alt)
        SchreibeVBREG("", "UPDATE", "NeuStart", Alt)
        Dim gelesenNeu As String = "", gelesenAlt As String = ""
        LeseVBREG("", "UPDATE", "ProgNeu", "", gelesenNeu)
        LeseVBREG("", "UPDATE", "ProgAlt", "", gelesenAlt)

        Assert.True(KopiereModul(gelesenNeu, gelesenAlt, ""))
        Assert.Equal(File.ReadAllBytes(Neu), File.ReadAllBytes(Alt))
        Dim Log() As String = File.ReadAllLines(Utility_LogDatei)
        Assert.EndsWith("KopierStatus=ERFOLGREICH", Log(Log.Length - 1).Split("|"c)(2))
    End Sub

    <Fact>
    Public Sub KopiereModul_verweigertAeltereVersion()
        Dim Neu As String = Modul("NEU", GetType(Abstractions.ITest))                  '-- 2.0
        Dim Alt As String = Modul("ALT", GetType(FactAttribute))                       '-- 2.9
        Dim Vorher() As Byte = File.ReadAllBytes(Alt)

        Assert.False(KopiereModul(Neu, Alt, ""))
        Assert.Equal(Vorher, File.ReadAllBytes(Alt))
        Assert.Contains("KopierStatus=VersionVergleich=FEHLER[2]", File.ReadAllText(Utility_LogDatei))
    End Sub

    <Fact>
    Public Sub KopiereModul_ohneNeueDateiBrichtAb()
        Dim Alt As String = Modul("ALT", GetType(FactAttribute))

        Assert.False(KopiereModul(Path.Combine(Ordner, "NEU", "FEHLT.EXE"), Alt, ""))
        Assert.Contains("KopierVon Datei nicht vorhanden", File.ReadAllText(Utility_LogDatei))
    End Sub

    <Fact>
    Public Sub KopiereRuntime_kopiertSlotUndLoeschtSchluessel()
        Dim Neu As String = Path.Combine(Ordner, "NEU", "Interop.Scripting.dll")
        Dim Alt As String = Path.Combine(Ordner, "ALT", "Interop.Scripting.dll")
        File.WriteAllText(Neu, "neu")
        File.WriteAllText(Alt, "alt")
        SchreibeVBREG("", "UPDATE", "RT002Alt", Alt)
        SchreibeVBREG("", "UPDATE", "RT002Neu", Neu)

        Assert.Equal(-1, KopiereRuntime())
        Assert.Equal("neu", File.ReadAllText(Alt))
        Dim Rest As String = "x"
        LeseVBREG("", "UPDATE", "RT002Neu", "", Rest)
        Assert.Equal("", Rest)
    End Sub

    '-- ein Modul, das BABSY32 mit seiner Datendatei startet, schreibt seine Kommandozeile als
    '-- Parameter (UTILITYUpdate); UPDATE.EXE kopiert das neue Modul und startet NeuStart damit: das
    '-- Argument kommt an, wie es war (NeuStart ist hier echo, das zeigt, was ankommt)
    <Fact>
    Public Sub Neustart_GibtDieDatendateiUnveraendertWeiter()
        Dim Parameter As String = Path.Combine(Ordner, "KOMDATEN") & "\deckB.CSHEETV01 BABSY32 1"
        SchreibeVBREG("", "UPDATE", "ProgNeu", Modul("NEU", GetType(FactAttribute)))
        SchreibeVBREG("", "UPDATE", "ProgAlt", Modul("ALT", GetType(Abstractions.ITest)))
        SchreibeVBREG("", "UPDATE", "NeuStart", "/bin/echo")
        SchreibeVBREG("", "UPDATE", "Parameter", Parameter)
        SchreibeVBREG("", "UPDATE", "LogDatei", Utility_LogDatei)
        Dim Programm As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../bin/UPDATE.EXE"))
        Using p As Process = Process.Start(New ProcessStartInfo("mono", """" & Programm & """ UPDATE|UPDATE_TESTS.INI") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Assert.Equal(Parameter, p.StandardOutput.ReadToEnd().Trim())
        End Using
    End Sub

    '-- die Module suchen diese Programme und DLLs unter großgeschriebenem Namen im Programmordner bin/
    <Fact>
    Public Sub Programmordner_hatDieNamenDieDieModuleSuchen()
        Dim Programmordner As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../bin/")
        For Each Name As String In {"UPDATE.EXE", "REPORTV01.EXE", "DATENLIBRARY.DLL", "BITFUNKTIONEN.DLL"}
            Assert.True(File.Exists(Programmordner & Name), Name)
        Next
    End Sub
End Class
