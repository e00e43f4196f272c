Imports System.IO
Imports Xunit

''' <summary>
''' LeseArmaturenDaten writes the drive and gear files that P0102 reads back from its temp folder
''' (VenDat.OriVendat_P0102). The files are read here by the rules of P0102's readers: Module0
''' DatenpoolArmaturAntriebGetriebeDATEN / AusDatenpool* (sections, "ok" rows, EOB) and
''' UtilityAntriebe AntriebAumaSA, AntriebEmgD, GetriebeSempellST/KG with ColRead (columns).
''' </summary>
Public Class GesammelteDatenTests
    Private ReadOnly Ordner As String

    Public Sub New()
        Ordner = Path.Combine(Path.GetTempPath(), "GesammelteDaten.Tests." & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Ordner)
    End Sub

    '-- wie P0102 ColRead: Feld col einer ";"-Zeile, ab 1 gezählt, "" wenn es fehlt
    Private Shared Function ColRead(ByVal Zeile As String, ByVal col As Integer) As String
        Dim arr() As String = Zeile.Split(";"c)
        Return If(col <= arr.Length, arr(col - 1), "")
    End Function

    '-- schreibt die Datei wie OriVendat_P0102 und liest sie wie Module0: jede Zeile gehört zur
    '-- zuletzt gesehenen Überschrift **********NAME**********
    Private Function Schreibe(ByVal was As String, ByRef Abschnitt() As String) As String()
        Dim Fehler As Integer = -1
        Assert.Equal(0, New Global.GesammelteDaten.GesammelteDaten().LeseArmaturenDaten(was, 1, "P0102V02" & was & "$00.DAT", Ordner, "P0102V02", Fehler))
        Assert.Equal(0, Fehler)
        Dim Zeilen() As String = File.ReadAllLines(Ordner & "P0102V02" & was & "$00.DAT")
        ReDim Abschnitt(Zeilen.Length - 1)
        Dim txt As String = ""
        For i As Integer = 0 To Zeilen.Length - 1
            If Zeilen(i).StartsWith("**********") Then txt = Zeilen(i).Replace("**********", "").Trim()
            Abschnitt(i) = txt
        Next
        Assert.StartsWith(";Letzte Neuerstellung durch Modul P0102V02 : ", Zeilen(1))
        Assert.Equal("**********EOB**********", Zeilen(Zeilen.Length - 1))
        Return Zeilen
    End Function

    '-- Spalten: Flansch, Drehzahl, selbsthemmend, Mmin, Mmax, Spindel, Kippmoment
    <Theory>
    <InlineData("AUMA", "SA", "2 3 4 5 6 7 8")>
    <InlineData("EMG", "D", "7 2 3 4 5 8 6")>
    Public Sub LeseArmaturenDaten_schreibtAntriebsdateiWieP0102SieLiest(ByVal was As String, ByVal Kenner As String, ByVal Spalten As String)
        Dim Abschnitt() As String = Nothing
        Dim Zeilen() As String = Schreibe(was, Abschnitt)
        Dim s() As Integer = Array.ConvertAll(Spalten.Split(" "c), Function(x) CInt(x))
        Assert.Equal(";Fabrikat " & was, Zeilen(0))

        Dim Saetze As Integer = 0, Gefunden As New List(Of String)
        For i As Integer = 0 To Zeilen.Length - 1
            Dim z As String = Zeilen(i).Trim()
            If Not Gefunden.Contains(Abschnitt(i)) Then Gefunden.Add(Abschnitt(i))
            '-- AntriebAumaSA / AntriebEmgD: jede Zeile, die mit dem Kenner beginnt, ist ein Satz
            If z.StartsWith(Kenner) Then
                Saetze += 1
                Assert.Matches("^F\d\d$", ColRead(z, s(0)).ToUpper())
                Assert.True(Val(ColRead(z, s(1))) > 0, z)
                Assert.Contains(ColRead(z, s(2)).ToUpper(), {"JA", "NEIN"})
                Assert.True(Val(ColRead(z, s(3))) < Val(ColRead(z, s(4))), z)
                Assert.True(Val(ColRead(z, s(5))) > 0 And Val(ColRead(z, s(6))) > 0, z)
            End If
            '-- AusDatenpoolAntriebSF: S/F-Kürzel wie AntriebOpt2Text, z.B. D_400/50
            If Abschnitt(i) = "SF" And z.StartsWith("ok;") Then
                Assert.True(CInt(Mid(ColRead(z, 2), 3, 3)) > 0)
                Assert.Contains(CInt(Mid(ColRead(z, 2), 7, 2)), {50, 60})
            End If
        Next
        Assert.True(Saetze >= 3)
        Assert.Equal({"SN", "SF", "AN", "EOB"}, Gefunden.Skip(Gefunden.Count - 4).ToArray())
        For Each kennz As String In {"SN", "SF", "AN"}
            Assert.Contains(Enumerable.Range(0, Zeilen.Length), Function(i) Abschnitt(i) = kennz And Zeilen(i).StartsWith("ok;"))
        Next
    End Sub

    '-- GetriebeSempellST/KG: Abtrieb, Übersetzung n:1, Antriebsflansch, Mmax, Handrad, dmax
    <Theory>
    <InlineData("GETRIEBESG", "ST", 14, 16)>
    <InlineData("GETRIEBEKG", "KG", 12, 14)>
    Public Sub LeseArmaturenDaten_schreibtGetriebedateiWieP0102SieLiest(ByVal was As String, ByVal Kenner As String, ByVal SpalteHandrad As Integer, ByVal SpalteDmax As Integer)
        Dim Abschnitt() As String = Nothing
        Dim Zeilen() As String = Schreibe(was, Abschnitt)
        Dim Saetze = Zeilen.Where(Function(z) z.Trim().StartsWith(Kenner)).ToArray()
        Assert.NotEmpty(Saetze)
        For Each z As String In Saetze
            Assert.Contains(ColRead(z, 2), {"A1", "B1", "C1", "C2", "D1", "D2", "D4", "E1", "E2", "F2", "F4"})
            Assert.Matches("^\d+:1$", ColRead(z, 3))
            Assert.Matches("^F\d\d$", ColRead(z, 4))
            Assert.True(Val(ColRead(z, 6)) > 0 And Val(ColRead(z, SpalteHandrad)) > 0 And Val(ColRead(z, SpalteDmax)) > 0, z)
        Next
        Assert.Contains(Enumerable.Range(0, Zeilen.Length), Function(i) Abschnitt(i) = "SN" And Zeilen(i).StartsWith("ok;"))
    End Sub

    '-- die DIN-Armaturdateien, die OriVendat_P0102 schreibt: daten1 ArmaturenDatenAufbereiten sucht das Ventil (Name und
    '-- Werkstoff-Endung, 14 Zeichen) erst in {BAUTEILE}, dann in {DIN-PN}; beide Blöcke führen dieselben Ventile in derselben Folge
    <Theory>
    <InlineData("A0201")>
    <InlineData("A0301")>
    Public Sub LeseArmaturenDaten_schreibtJedesVentilInBauteileUndDINPN(ByVal was As String)
        Dim Fehler As Integer = -1
        Assert.Equal(0, New Global.GesammelteDaten.GesammelteDaten().LeseArmaturenDaten(was, 1, "P0102V02" & was & "$00.ADA", Ordner, "P0102V02", Fehler))
        Dim Zeilen() As String = File.ReadAllLines(Ordner & "P0102V02" & was & "$00.ADA")
        Assert.Equal(Ventile(Zeilen, "{BAUTEILE}"), Ventile(Zeilen, "{DIN-PN}"))
    End Sub

    '-- wie Module0 ArmaturenBlockDaten: die Zeilen nach dem Kopf bis {EOB} ohne ";"-, Leer- und AD/AE/BD/BE-Zeilen
    Private Shared Function Ventile(ByVal Zeilen() As String, ByVal Kopf As String) As String()
        Return Zeilen.SkipWhile(Function(z) z.Trim() <> Kopf).Skip(1).Select(Function(z) z.TrimStart()).TakeWhile(Function(z) z.TrimEnd() <> "{EOB}") _
                     .Where(Function(z) z <> "" AndAlso Not z.StartsWith(";") AndAlso Not {"AD=", "AE=", "BD=", "BE="}.Contains(Left(z, 3).ToUpper())) _
                     .Select(Function(z) Left(z, 14)).ToArray()
    End Function

    <Fact>
    Public Sub LeseArmaturenDaten_unbekannterCodeSchreibtNichtsUndGibtNullZurueck()
        Dim Fehler As Integer = 7
        Assert.Equal(0, New Global.GesammelteDaten.GesammelteDaten().LeseArmaturenDaten("XYZ", 1, "X.DAT", Ordner, "P0102V02", Fehler))
        Assert.Equal(0, Fehler)
        Assert.Empty(Directory.GetFiles(Ordner))
    End Sub

    <Fact>
    Public Sub LeseArmaturenDaten_gibtDenFehlerDesLesersWeiter()
        Dim Fehler As Integer = 0
        Dim rc As Integer = New Global.GesammelteDaten.GesammelteDaten().LeseArmaturenDaten("EMG", 1, "EMG$00.DAT", Ordner & "FEHLT" & Path.DirectorySeparatorChar, "P0102V02", Fehler)
        Assert.NotEqual(0, Fehler)
        Assert.Equal(Fehler, rc)
    End Sub
End Class
