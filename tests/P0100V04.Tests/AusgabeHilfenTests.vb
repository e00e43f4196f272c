Imports System.IO
Imports Xunit
Imports P0100V04

''' <summary>
''' Formular- und Ausgabehilfen: Spaltensortierung der EXCEL-Liste, Flanschtexte, Maße der EXCEL-Liste und das
''' Word-Dokument (Office-Stand-in) hinter der Lizenzregel.
''' </summary>
Public Class AusgabeHilfenTests
    Private ReadOnly Ordner As String

    Public Sub New()
        ' Each test gets its own empty temp folder, so files from one test never meet another's.
        Ordner = Path.Combine(Path.GetTempPath(), "P0100V04.Tests." & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Ordner)
        Utility_Sprache = 1
        Utility_DruckSprache = 1
        ' The module writes its temporary files into this folder.
        Utility_Lokal_Babsy32TempDir = Ordner
        ' The language is set first because the dialog texts are loaded for Utility_Sprache; the
        ' unit tables and the blank SOLO configuration follow.
        UTILITYDialogBelegen(Utility_Sprache)
        DiaText.Dialogbelegen()
        Einheiten.UnitDatenBelegen()
        ModulUnitDatenBelegen()
        BauBlank("SOLO")
    End Sub

    <Fact>
    Public Sub ListViewComparer_SortiertErstNachKlick()
        Dim lv As New ListView
        ' Reading Handle creates the native control, so the Sort calls act on a live list view.
        Dim h As IntPtr = lv.Handle
        For Each t As String In {"b", "c", "a"}
            lv.Items.Add(New ListViewItem(New String() {"x", t}))
        Next
        Dim cmp As New ListViewComparer(lv)
        ' No column is chosen yet, and the test expects the insertion order b, c, a to stay.
        lv.Sort()
        Assert.Equal("b", lv.Items(0).SubItems(1).Text)
        ' Column 1 holds b, c, a: ascending puts a first, descending puts c first.
        cmp.SortColumn = 1
        cmp.SortOrder = SortOrder.Ascending
        lv.Sort()
        Assert.Equal("a", lv.Items(0).SubItems(1).Text)
        cmp.SortOrder = SortOrder.Descending
        lv.Sort()
        Assert.Equal("c", lv.Items(0).SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub SDIN_WahlFlansch_IAnsiWaehltTabelle()
        Dim e1 As String = "", a1 As String = ""
        P0100_SDBerechnen.SDINMakeDatenbelegen(1)
        ' The flange code is shifted by one into the text table: E code "4" gives sdin_eftext(5),
        ' A code "0" gives sdin_aftext(1).
        bau.EndAus_FlangeE = "4"
        bau.EndAus_FlangeA = "0"
        Aufbereiten_SDIN_WahlFlansch(0, e1, a1)
        Assert.Equal(sdin_eftext(5), e1)
        Assert.Equal(sdin_aftext(1), a1)
        ' A first argument of -1 takes the text from the ANSI table instead.
        Aufbereiten_SDIN_WahlFlansch(-1, e1, a1)
        Assert.Equal(sdin_eftext_ANSI(5), e1)
        bau.EndAus_FlangeE = ""
        Aufbereiten_SDIN_WahlFlansch(0, e1, a1)
        Assert.Equal("", e1)
    End Sub

    <Fact>
    Public Sub SSheet_Abmasse1_SpezialventilGehtVor()
        Dim z(19) As String
        bau.Geometrie_baumass_a_z = "4.5"
        bau.Geometrie_baumass_a_m = 114.3
        bau.Geometrie_masse_kg = 12.34
        bau.EndAus_SpezialVentilAktiviert = 0
        ' The twenty ByRef strings receive the dimension cells of the EXCEL list.
        Aufbereiten_S_SSheet_Abmasse1(z(0), z(1), z(2), z(3), z(4), z(5), z(6), z(7), z(8), z(9), z(10), z(11), z(12), z(13), z(14), z(15), z(16), z(17), z(18), z(19))
        ' The decimal point of "4.5" comes out as a space.
        Assert.Equal("4 5", z(0))
        Assert.Equal(Format(114.3, "####.00"), z(5))
        Assert.Equal(Format(12.34, "####.0"), z(9))
        Assert.Equal("", z(10))
        ' With the special valve active, the UTF-16 bytes "120" replace the computed 114.30 in the
        ' fifth cell.
        bau.EndAus_SpezialVentilAktiviert = -1
        bau.SP_Abmasse_A_mm_Unicode = New System.Text.UnicodeEncoding().GetBytes("120")
        Aufbereiten_S_SSheet_Abmasse1(z(0), z(1), z(2), z(3), z(4), z(5), z(6), z(7), z(8), z(9), z(10), z(11), z(12), z(13), z(14), z(15), z(16), z(17), z(18), z(19))
        Assert.Equal("120", z(5))
    End Sub

    <Fact>
    Public Sub WordDokument_FuegtBlaetterEinUndSpeichert()
        Dim WordDatei As String = Ordner & "DOK.DOC"
        Dim Seite1 As String = Ordner & "SEITE1.DOC"
        File.WriteAllText(WordDatei, "KOPF" & vbCrLf)
        ' The sheet carries a #fk01# field, so the fill step has a placeholder to work on.
        File.WriteAllText(Seite1, "BLATT1 #fk01#" & vbCrLf)
        bau.form1_VentilSerieIntern = ""
        bau.Ergebnis_formel = 0
        bau.BlattzahlAusdruck = 0
        Using f As New Form, p As New Panel, b1 As New ProgressBar, b2 As New ProgressBar, b3 As New ProgressBar, b4 As New ProgressBar, b5 As New ProgressBar
            Assert.True(Module1.Word_Dokument_Erstellen(f, p, b1, b2, b3, b4, b5, WordDatei, Seite1, "", "", "", ""))
            ' The last progress bar ends at its maximum once the run is complete.
            Assert.Equal(b5.Maximum, b5.Value)
        End Using
        ' The sheet's text ends up in the saved document after its header.
        Assert.Contains("BLATT1", File.ReadAllText(WordDatei))
    End Sub
End Class
