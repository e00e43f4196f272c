Imports System.IO
Imports System.Threading.Tasks
Imports System.Reflection
Imports Xunit
Imports BABSY32

''' <summary>
''' Der Start von BABSY32 (die Schritte von Sub Main hinter der Lizenzregel bis START), der
''' Modulbaum aus BABSY32.PRG und die Liste der Datendateien eines Datenordners.
''' </summary>
Public Class BABSY32Tests
    ''' <summary>
    ''' Each test gets its own instance of this class and so its own folder; the path ends with a
    ''' separator, so tests append file names to it directly.
    ''' </summary>
    Private ReadOnly Ordner As String

    Public Sub New()
        Ordner = Path.Combine(Path.GetTempPath(), "BABSY32.Tests." & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Ordner)
        ' Shared settings are set before any form is built; every test in the class starts from
        ' the same ini name and language 1.
        Utility_VBREGProgInit = "BABSY32_TESTS.INI"
        Utility_Sprache = 1
        DiaText.Dialogbelegen()
    End Sub

    Private Shared Sub Rufe(ByVal f As START, ByVal Name As String, ByVal ParamArray Werte() As Object)
        ' Reaches the non-public instance members of START by name; an exception raised inside
        ' arrives wrapped in a TargetInvocationException.
        GetType(START).GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Werte)
    End Sub

    ''' <summary>Eine Zeile von BABSY32.PRG: Sprache, Text (5-84), Programm (92-131), Nummer (133-136).</summary>
    Private Shared Function PrgZeile(ByVal Programm As String, ByVal Nummer As Integer) As String
        ' Example: "#01 CSHEETV01" padded to 91 characters, then "<PROGPFAD>CSHEETV01.EXE" padded
        ' to 41 (columns 92-132, the last a space), then 900 as "0900" in columns 133-136.
        Return ("#01 " & Programm).PadRight(91) & ("<PROGPFAD>" & Programm & ".EXE").PadRight(41) & Format(Nummer, "0000")
    End Function

    ''' <summary>Ein Deckblatt-Satz, wie CSHEETV01 ihn mit FilePut speichert.</summary>
    Friend Shared Sub Deckblatt(ByVal Datei As String, ByVal Bezeichnung As String, Optional ByVal Kunde As String = "")
        Dim Satz As New gurkeCSHEET
        Satz.Initialize()
        Satz.ProgName = "CSHEETV01.EXE"
        Satz.DatenDateiEndung = "CSHEETV01"
        Satz.Berechnet = 1
        Satz.ModulBezeichnung = Bezeichnung
        Satz.form1_kunde = Kunde
        ' FreeFile gives an unused file number; Binary mode writes the record at the file start,
        ' and FileClose releases the file before START reads it.
        Dim fn As Integer = FreeFile()
        FileOpen(fn, Datei, OpenMode.Binary)
        FilePut(fn, Satz)
        FileClose(fn)
    End Sub

    '-- die Schritte von Module1.Main: Vorbelegung (mit den Dialogtexten), Lizenzregel, START
    <Fact>
    Public Sub Start_VorbelegungLizenzregelUndSTART()
        ' Filled through the ByRef argument of UTILITYModulErlaubt.
        Dim Abgelaufen As String = ""
        Using d As New Dialoge
            ' Set before UTILITYVorbelegung, in the order Sub Main uses.
            MyWait = New WAIT
            Assert.NotEqual(0, UTILITYVorbelegung())
            Assert.Equal(-1, UTILITYModulErlaubt(9999, 0, "BABSY32", "", Abgelaufen))
            Assert.Equal("JA", Abgelaufen)                                   '-- ohne Registrierung abgelaufen
            ' Dialoge collects the texts of the message boxes shown while it is alive.
            Assert.Contains(UDIALOG(14, 100), d.Meldungen)
            Using f As New START
                f.FormBeschriftung()
                Assert.Equal(MDIALOG(1, 5), f.TabPageModule.Text)
            End Using
        End Using
    End Sub

    '-- START.OnClosing wartet auf myAutoResetEvent: ohne laufendes Netzwerk-Update kehrt es gleich zurück
    <Fact>
    Public Sub Schliessen_bleibtNichtHaengen()
        Using f As New START
            ' Runs on a worker thread, so a hanging OnClosing shows up as a failed 5-second wait
            ' instead of blocking the test run.
            Dim Schliessen As Task = Task.Run(Sub() Rufe(f, "OnClosing", New System.ComponentModel.CancelEventArgs))
            Assert.True(Schliessen.Wait(5000))
            Assert.True(myAbortAllThreads)
        End Using
        ' Signals the event again, so a later close that waits on it returns at once.
        myAutoResetEvent.Set()
    End Sub

    <Fact>
    Public Sub VorhandeneModule_zeigtNurErlaubteModuleMitTitel()
        Utility_DatenbankBabsy32Prg = Ordner & "BABSY32.PRG"
        File.WriteAllLines(Utility_DatenbankBabsy32Prg, {PrgZeile("CSHEETV01", 900), PrgZeile("P0100V04", 226)})
        Utility_BABSY32_DLL_Datentext = ""
        Using f As New START
            Rufe(f, "VorhandeneModule", "LOAD")
            ' Module entries hang under the single root node, whose text is checked next.
            Dim Knoten As TreeNodeCollection = f.TreeView1.Nodes(0).Nodes
            Assert.Equal(MDIALOG(1, 5), f.TreeView1.Nodes(0).Text)
            Assert.Equal(1, Knoten.Count)                                   '-- P0100V04 ohne Lizenz nicht
            Assert.StartsWith(CSHEETV01DeuTitel0, Knoten(0).Text)
            ' The Tag keeps the program column of BABSY32.PRG with its placeholder unreplaced.
            Assert.Contains("<PROGPFAD>CSHEETV01.EXE", Knoten(0).Tag.ToString)
        End Using
    End Sub

    <Fact>
    Public Sub VorhandeneDaten_listetNurDatendateienMitIhremWorddokument()
        Deckblatt(Ordner & "A.CSHEETV01", "Pumpe 1")
        Deckblatt(Ordner & "B.CSHEETV01", "Pumpe 2")
        File.WriteAllText(Ordner & "NOTIZ.TXT", "keine Datendatei")
        File.WriteAllText(Ordner & "B_CSHEETV01.DOC", "Deckblatt")
        ' B's Word document gets the timestamp of its data file; the test expects image 9 for B
        ' and image 10 for A, which has no document.
        File.SetLastWriteTime(Ordner & "B_CSHEETV01.DOC", File.GetLastWriteTime(Ordner & "B.CSHEETV01"))
        Utility_KomPfadDaten = Ordner
        Using f As New START
            ' Arguments as the START code passes them for a refresh of the list.
            Rufe(f, "VorhandeneDaten", "AKTUALISIEREN", 0)
            Assert.Equal(2, f.LVReport.Items.Count)
            Assert.Equal("A.CSHEETV01", f.LVReport.Items(0).Text)
            Assert.Equal("Pumpe 1", f.LVReport.Items(0).SubItems(2).Text)
            Assert.Equal(10, f.LVReport.Items(0).ImageIndex)                 '-- Deckblatt ohne Worddokument
            ' Sub-item 8 holds the full path of the data file, sub-item 9 that of its Word
            ' document.
            Assert.Equal(Ordner & "B.CSHEETV01", f.LVReport.Items(1).SubItems(8).Text)
            Assert.Equal(Ordner & "B_CSHEETV01.DOC", f.LVReport.Items(1).SubItems(9).Text)
            Assert.Equal(9, f.LVReport.Items(1).ImageIndex)                  '-- Deckblatt mit Standard-Worddokument
        End Using
    End Sub
    '-- jede Form des Teils baut sich mit ihren Ressourcen (.resx) auf
    <Fact>
    Public Sub JedeFormLaesstSichBauen()
        ' Every Form type with a public parameterless constructor is built, which loads its
        ' resources, and disposed at once; any exception fails the test.
        For Each t As Type In GetType(BABSY32.START).Assembly.GetTypes()
            If GetType(Form).IsAssignableFrom(t) AndAlso t.GetConstructor(Type.EmptyTypes) IsNot Nothing Then
                CType(Activator.CreateInstance(t), Form).Dispose()
            End If
        Next
    End Sub
End Class
