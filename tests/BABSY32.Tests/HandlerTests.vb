Imports System.IO
Imports System.Reflection
Imports Xunit
Imports BABSY32

''' <summary>
''' Die Ereignisse von START, wie der Code sie verbindet (Handles): Beenden, Optionen CB10-13,
''' Alle markieren/löschen, Modulstart einer Datendatei und Reporterstellung. Die Module sind
''' hier ein kleines Skript, das seine Argumente in eine Datei schreibt.
''' </summary>
Public Class HandlerTests
    Private ReadOnly Ordner As String

    Public Sub New()
        Ordner = Path.Combine(Path.GetTempPath(), "BABSY32.Handler." & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Ordner)
        Utility_VBREGProgInit = "BABSY32_TESTS.INI"
        Utility_Sprache = 1
        DiaText.Dialogbelegen()
    End Sub

    '-- ein Ereignis auslösen wie ein Mausklick (OnClick, OnDoubleClick)
    Private Shared Sub Ausloesen(ByVal c As Object, ByVal Name As String)
        c.GetType().GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(EventArgs)}, Nothing).Invoke(c, {EventArgs.Empty})
    End Sub

    Private Shared Sub Rufe(ByVal f As START, ByVal Name As String, ByVal ParamArray Werte() As Object)
        GetType(START).GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Werte)
    End Sub

    '-- ein "Modul": Skript, das seine Argumente nach <Name>.ARG schreibt
    Private Sub Modul(ByVal Name As String)
        File.WriteAllText(Ordner & Name & ".EXE", "#!/bin/sh" & vbLf & "echo ""$1|$2|$3"" > """ & Ordner & Name & ".ARG""" & vbLf)
        Process.Start("chmod", "+x """ & Ordner & Name & ".EXE""").WaitForExit()
    End Sub

    Private Function Argumente(ByVal Name As String) As String
        For i As Integer = 1 To 100
            If File.Exists(Ordner & Name & ".ARG") AndAlso File.ReadAllText(Ordner & Name & ".ARG") <> "" Then Return File.ReadAllText(Ordner & Name & ".ARG").Trim()
            Threading.Thread.Sleep(100)
        Next
        Return ""
    End Function

    Private Shared Sub Datendatei(ByVal Datei As String, ByVal Endung As String)
        Dim Satz As New gurkeCSHEET
        Satz.Initialize()
        Satz.ProgName = Endung & ".EXE"
        Satz.DatenDateiEndung = Endung
        Satz.Berechnet = 1
        Dim fn As Integer = FreeFile()
        FileOpen(fn, Datei, OpenMode.Binary)
        FilePut(fn, Satz)
        FileClose(fn)
    End Sub

    '-- Modulbaum (CSHEETV01, TMODULV01 im Programmordner) und die Datendateien A.CSHEETV01, C.TMODULV01
    Private Function Launcher() As START
        Utility_ProgPfad = Ordner
        Utility_DatenbankBabsy32Prg = Ordner & "BABSY32.PRG"
        File.WriteAllLines(Utility_DatenbankBabsy32Prg, {
            ("#01 CSHEETV01").PadRight(91) & "<PROGPFAD>CSHEETV01.EXE".PadRight(41) & "0900",
            ("#01 TMODULV01").PadRight(91) & "<PROGPFAD>TMODULV01.EXE".PadRight(41) & "0910"})
        Datendatei(Ordner & "A.CSHEETV01", "CSHEETV01")
        Datendatei(Ordner & "C.TMODULV01", "TMODULV01")
        Utility_KomPfadDaten = Ordner
        Dim f As New START
        Rufe(f, "VorhandeneModule", "LOAD")
        Rufe(f, "VorhandeneDaten", "AKTUALISIEREN", 0)
        Return f
    End Function

    <Fact>
    Public Sub Beenden_schliesstUndGibtDasEreignisFrei()
        Using d As New Dialoge
            Dim f As START = Launcher()
            f.Show()
            Application.DoEvents()
            f.ToolStripEXIT.PerformClick()
            Assert.True(f.IsDisposed)
            Assert.True(myAbortAllThreads)
            Assert.True(myAutoResetEvent.WaitOne(0))                       '-- das nächste Schliessen wartet nicht
            myAutoResetEvent.Set()
        End Using
    End Sub

    <Fact>
    Public Sub OptionenCB10bis13_genauEineGewaehlt()
        Using f As New START
            f.CB12.Checked = True
            Assert.Equal({False, False, True, False}, {f.CB10.Checked, f.CB11.Checked, f.CB12.Checked, f.CB13.Checked})
            f.CB12.Checked = False                                         '-- die gewählte lässt sich nicht abwählen
            Assert.True(f.CB12.Checked)
            f.CB13.Checked = True
            Assert.Equal({False, False, False, True}, {f.CB10.Checked, f.CB11.Checked, f.CB12.Checked, f.CB13.Checked})
            Assert.True(f.LVReport1.CheckBoxes)
        End Using
    End Sub

    <Fact>
    Public Sub AlleMarkierenUndLoeschen()
        Using f As START = Launcher()
            f.CB2.Checked = True
            Assert.True(f.GB1.Enabled And f.LVReport.CheckBoxes)
            Ausloesen(f.Button4, "OnClick")
            Assert.Equal(2, f.LVReport.CheckedItems.Count)
            Ausloesen(f.Button5, "OnClick")
            Assert.Equal(0, f.LVReport.CheckedItems.Count)
        End Using
    End Sub

    <Fact>
    Public Sub DoppelklickStartetDasModulMitDerDatendatei()
        Modul("TMODULV01")
        Using d As New Dialoge, f As START = Launcher()
            Assert.NotEqual(IntPtr.Zero, f.LVReport.Handle)                  '-- Mono führt SelectedItems erst mit dem Fenster
            f.LVReport.Items(1).Selected = True
            Ausloesen(f.LVReport, "OnDoubleClick")
            Assert.Equal(Ordner & "C.TMODULV01|BABSY32|0", Argumente("TMODULV01"))
            Assert.Empty(d.Meldungen)
        End Using
    End Sub

    <Fact>
    Public Sub Reporterstellung_brauchtDeckblattUndModulUndStartetREPORTV01()
        Modul("REPORTV01")
        Using d As New Dialoge, f As START = Launcher()
            f.cbReporterstellung.Checked = True
            f.LVReport.Items(0).Checked = True
            Ausloesen(f.Button6, "OnClick")
            Assert.Equal(MDIALOG(1, 67), d.Meldungen.Single())                '-- nur das Deckblatt markiert
            Ausloesen(f.Button4, "OnClick")
            Ausloesen(f.Button6, "OnClick")
            Assert.Equal(Ordner & "A.REPORTV01|BABSY32|0", Argumente("REPORTV01"))
            Dim Wert As String = ""
            UTILITYLeseVBREG("", "REPORTDATEN", "R001_S008", "", Wert)
            Assert.Equal(Ordner & "C.TMODULV01", Wert)
            UTILITYLeseVBREG("", "REPORTDATEN", "R002_S000", "x", Wert)
            Assert.Equal("", Wert)
        End Using
    End Sub
End Class
