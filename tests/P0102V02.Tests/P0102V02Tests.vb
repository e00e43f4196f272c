Imports System.IO
Imports Xunit
Imports P0102V02

''' <summary>
''' P0102 started behind its licence check: Main's steps after UTILITYModulErlaubt, then START; and
''' the pressure-rating look-ups (EN, DIN, ASME) on the sample tables the start writes.
''' </summary>
Public Class P0102V02Tests
    '-- der Programmordner der Suite (bin/) mit den mitgelieferten Daten (SYSTEM\MATERIAL, Beispieldaten)
    Friend Shared ReadOnly Programmordner As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../bin")) & Path.DirectorySeparatorChar
    ''' <summary>
    ''' Vorbereiten runs once, when the class is first used. Every test here then shares this one
    ''' folder and the global Utility_ values it sets, so the tests rely on that single setup and
    ''' not on a constructor per test.
    ''' </summary>
    Friend Shared ReadOnly Ordner As String = Vorbereiten()

    '-- einmal je Lauf: Temp-Ordner, Texte, Dateinamen (OriVendat_DatenbankNamen darf nur einmal laufen)
    Private Shared Function Vorbereiten() As String
        ' A GUID in "N" form (32 hex digits, no dashes) gives each run its own folder. The
        ' trailing separator lets later code build file names by plain concatenation, as
        ' Utility_WordLogDatei does.
        Dim o As String = Path.Combine(Path.GetTempPath(), "P0102V02.Tests." & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(o)
        ' The tests look for the files written by OriVendat_P0102 and VDATENKontrolle in this same
        ' folder, so it has to be the module's temp directory.
        Utility_Lokal_Babsy32TempDir = o
        Utility_ProgName = "P0102V02.EXE"
        Utility_ProgName_OhneEndung = "P0102V02"
        ' Language 1 must be set before UTILITYDialogBelegen below, which is called with
        ' Utility_Sprache.
        Utility_Sprache = 1
        Utility_DruckSprache = 1
        ' The separator is taken from the current culture, so the module's number text matches the
        ' machine that runs the tests.
        Utility_sdecimal = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        '-- die Pfade, die UTILITYVorbelegung aus dem Programmordner bildet
        Utility_WerkstoffDatenPfad = Programmordner & "SYSTEM" & Path.DirectorySeparatorChar & "MATERIAL" & Path.DirectorySeparatorChar
        ' Both index paths are built from the material folder here, so they only pick up
        ' Utility_WerkstoffDatenPfad if it is assigned first.
        Utility_WerkIDX = Utility_WerkstoffDatenPfad & "ALLE_WERK.IDX"
        Utility_SpezIDX = Utility_WerkstoffDatenPfad & "ALLE_SPEZ.IDX"
        Utility_BitFunktionen = Programmordner & "BITFUNKTIONEN.DLL"
        Utility_ProgPfadSystemVorlagen = Programmordner & "SYSTEM" & Path.DirectorySeparatorChar & "VORLAGEN" & Path.DirectorySeparatorChar
        Utility_ProgPfadSystemBilder = Programmordner & "SYSTEM" & Path.DirectorySeparatorChar & "BILDER" & Path.DirectorySeparatorChar
        Utility_TexteDatei = "P0102V02.XLS"
        Utility_WordVorlage = "P0102V02_S?_A#.DOC"
        Utility_WordBausteine = "P0102V02_S?_Bausteine.DOC"
        Utility_WordLogDatei = o & "WORD_P0102V02.LOG"
        ' The dialog texts for the chosen language are filled before any form is built. DiaText's
        ' own dialog texts follow them.
        UTILITYDialogBelegen(Utility_Sprache)
        DiaText.Dialogbelegen()
        '-- die Drucktexte der Textmappe, wie UTILITYVorbelegung sie mit dem globalen Excel liest
        GlobalXLS = New Microsoft.Office.Interop.Excel.Application
        GlobalXLSstatus = -1
        DiaText.Druckbelegen()
        VenDat.OriVendat_DatenbankNamen()
        ' The EN, ASME and DIN rating and weld-end tables load here once. The look-up tests below
        ' run against them without any setup of their own.
        UtilityENDruckstufen.ENDruckstufenDaten_EN1092_1_2008_09()
        UtilityASMEDruckstufen.ASMEDruckstufenDaten_B1634_2013()
        UtilityASMEDruckstufen.ANSISE_MSchweissendenDaten()
        UtilityDINDruckstufen.DINDruckstufenDaten()
        UtilityDINDruckstufen.DINSESchweissendenDaten()
        Return o
    End Function

    <Fact>
    Public Sub Start_HinterDerLizenz()
        ' The unit tables come first, then the blank assembly record, then the module data files,
        ' in the order Main takes after the licence check.
        Einheiten.UnitDatenBelegen()
        ModulUnitDatenBelegen()
        UnitLesen(2)
        BauBlank("SOLO")
        UTILITYBauteilRecordBelegen("MAIN")
        VenDat.OriVendat_P0102()
        ' Each name is the file name held in a module constant. Passing d as the message shows
        ' which file is missing when an assertion fails.
        For Each d As String In {ANTRIEB_AUMA, ANTRIEB_EMG, SEMPELLKG, SEMPELLST, VA500DINDaten, VA500ASTMDaten, VA510DINDaten, VA510ASTMDaten}
            Assert.True(File.Exists(Path.Combine(Ordner, d)), d)
        Next
        ' The *Tmp files checked next only exist once VDATENKontrolle has run.
        VDATENKontrolle()
        For Each d As String In {VA500DINDatenTmp, VA500ASTMDatenTmp, VA510DINDatenTmp, VA510ASTMDatenTmp}
            Assert.True(File.Exists(Path.Combine(Ordner, d)), d)
        Next
        VDATENNeubelegen()
        Using f As New START
            f.Show()
            ' DoEvents lets the form's load work run, so the status bar text is in place before it
            ' is compared.
            Application.DoEvents()
            Assert.Equal(UDIALOG(0, 17), f.StatusBarPanelBerechnungsstatus.Text)
        End Using
    End Sub

    <Fact>
    Public Sub EN_KleinsteDruckstufeUndTemperaturAusserhalb()
        ' w takes every numeric slot the tests never check.
        Dim klass As String = "", vorher As String = "", m As String = "", code As Integer, w As Single
        ' Return 0 means a class was found: "25" as the result and "16" in the second text slot.
        Assert.Equal(0, ENDSBestimmen("P0102", 2, "1.0460", 20.0F, 100.0F, 500, klass, vorher, w, w, w, w, m, code))
        Assert.Equal("25", klass)
        Assert.Equal("16", vorher)
        ' Only the fourth numeric argument changes (100 becomes 450). That alone turns the result
        ' into return code 3 and a message beginning with "E:".
        Assert.Equal(3, ENDSBestimmen("P0102", 2, "1.0460", 20.0F, 450.0F, 500, klass, vorher, w, w, w, w, m, code))
        Assert.StartsWith("E:", m)
    End Sub

    <Fact>
    Public Sub DIN_DruckDerStufeUndUnbekannterWerkstoff()
        Dim klass As String = "40", vorher As String = "", m As String = "", code As Integer, w As Single
        ' druck starts at a huge value, so the 29.6 assertion can only pass if DINDSBestimmen
        ' writes the pressure back.
        Dim druck As Single = 3.0E+33F
        Assert.Equal(0, DINDSBestimmen("P0102", 4, "1.4541", druck, 200.0F, klass, vorher, w, w, w, w, m, code))
        ' Precision 1 compares the values rounded to one decimal place.
        Assert.Equal(29.6F, druck, 1)
        ' The unknown material "9.9999" gives return code 1. druck and klass still hold whatever
        ' the previous call left in them.
        Assert.Equal(1, DINDSBestimmen("P0102", 2, "9.9999", druck, 200.0F, klass, vorher, w, w, w, w, m, code))
    End Sub

    <Fact>
    Public Sub ASME_KlasseUndTemperaturAusserhalb()
        Dim klass As String = "", vorher As String = "", inter As String = "", m As String = "", code As Integer, w As Single
        Assert.Equal(0, ASMEDSBestimmen("P0102", 2, "1.1A", 40.0F, 100.0F, klass, vorher, inter, w, w, m, code, w, w, w, w, w))
        Assert.Equal("300", klass)
        ' Raising the second value from 100 to 600 gives return 3, the same code the EN look-up
        ' returns when out of range.
        Assert.Equal(3, ASMEDSBestimmen("P0102", 2, "1.1A", 40.0F, 600.0F, klass, vorher, inter, w, w, m, code, w, w, w, w, w))
    End Sub
    '-- die Antriebsauslegung des Typs GA1 hat keine Rechenroutine: ALLEAntriebe meldet den Fehler statt Erfolg
    <Fact>
    Public Sub ALLEAntriebe_GA1_MeldetFehler()
        ' Nothing is passed as the trace listener here, unlike the GA3 case.
        Assert.Equal(1, ALLEAntriebe(Nothing, "P0102V02.EXE", "", "GA1", Ordner & "GA1_E.DAT", Ordner & "GA1_A.DAT", ""))
    End Sub

    '-- GA3: der lichte Durchmesser 25 der Armatur steht in keiner Lastspalte der Tabelle (10 ... 140); statt mit der
    '-- leeren Spalte 0 (Pressung 0, jede Festigkeitsprüfung bestanden) zu rechnen, endet die Auslegung mit Fehler
    <Fact>
    Public Sub ALLEAntriebe_GA3_OhnePassendeLastspalte_MeldetFehler()
        File.WriteAllLines(Ordner & "GA3.ADA", {"{KONSTRUKTION}", "[XXX0001]", "K1=25", "B1=TR40X7", "B2="})
        ' The header row lists 14 load columns. Repeat(";1", 14) gives each row exactly 14 values,
        ' so "r;5" becomes "r;5;1;1;…;1;".
        File.WriteAllLines(Ordner & "GA3.LST", {"**********CLASS0001", "1", "2", "3", "4", "5", "6", "7",
                           "x;x;10;20;30;40;50;60;70;80;90;100;110;120;130;140;", "-", "r;5" & String.Concat(Enumerable.Repeat(";1", 14)) & ";",
                           "r;50" & String.Concat(Enumerable.Repeat(";2", 14)) & ";"})
        ' The first two lines name the files written above. "XXX0001" matches the [XXX0001]
        ' section that holds K1=25.
        File.WriteAllLines(Ordner & "GA3_E.DAT", {Ordner & "GA3.ADA", Ordner & "GA3.LST", "x", "x", "GA352", "1", "XXX0001", "1", "1", "x", "0",
                           "10", "10", "10", "10", "x", "5", "x", "0", "1", "1", "1", "x", "0", "x", "0", "x", "0", "x", "0", "x", "0"})
        ' The trace is collected in a StringWriter, so nothing is written to disk, and it is
        ' disposed when the Using block ends.
        Using TW As New Diagnostics.TextWriterTraceListener(New StringWriter)
            Assert.Equal(1, ALLEAntriebe(TW, "P0102V02.EXE", "", "GA3", Ordner & "GA3_E.DAT", Ordner & "GA3_A.DAT", ""))
        End Using
    End Sub

    '-- jede Form des Teils baut sich mit ihren Ressourcen (.resx) auf
    <Fact>
    Public Sub JedeFormLaesstSichBauen()
        ' Only public parameterless constructors count. Any form whose resources fail to load
        ' throws during construction and fails the test.
        For Each t As Type In GetType(P0102V02.START).Assembly.GetTypes()
            If GetType(Form).IsAssignableFrom(t) AndAlso t.GetConstructor(Type.EmptyTypes) IsNot Nothing Then
                CType(Activator.CreateInstance(t), Form).Dispose()
            End If
        Next
    End Sub
End Class
