Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports P0100V04

''' <summary>
''' P0100 hinter der Lizenzregel: die Schritte von Sub Main nach UTILITYModulErlaubt (Einheiten,
''' BauBlank, UTILITYBauteilRecordBelegen, die Tabellen der Serien) und START.
''' </summary>
Public Class P0100V04Tests
    Implements IDisposable

    Private ReadOnly Ordner As String
    Private ReadOnly d As New Dialoge

    Public Sub New()
        Ordner = Vorbelegung()
        MainHinterDerLizenzregel()
        '-- die Meldungen der Vorbelegung gelten der Kommandozeile und dem Ordner des Test-Runners
        d.Meldungen.Clear()
    End Sub

    '-- Module1.Main bis zur Lizenzregel (UTILITYVorbelegung), Temp- und Datenordner in einem neuen Testordner
    Friend Shared Function Vorbelegung() As String
        Dim Ordner As String = Path.Combine(Path.GetTempPath(), "P0100V04.Tests." & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Ordner)
        '-- eigene VBREG-Anwendung, damit die Tests die Einstellungen der Suite nicht ändern
        Utility_VBREGProgInit = "P0100V04_TESTS.INI"
        MyWait = New WAIT
        If MyWaitGlobal.IsDisposed Then MyWaitGlobal = New WAIT
        Assert.NotEqual(0, UTILITYVorbelegung())
        Utility_Lokal_Babsy32TempDir = Ordner
        Utility_TEMPDateiAllInfo = Ordner & "ALLINFO_P0100V04.LOG"
        Utility_DefaultKomPfadDaten = Ordner
        Utility_KomPfadDaten = Ordner
        '-- die Kommandozeile ist die des Test-Runners (Argument 1 = die Test-DLL), keine Datendatei
        Utility_AktuelleDatendatei = ""
        Utility_MussModulGespeichertWerden = False
        '-- der Name wird beim ersten Zugriff auf das Modul gebildet (im Programm nach der Vorbelegung)
        ENDruckstufenDatenbank = Ordner & "P0100V04_ENDS.DAT"
        '-- Suchbereich der Druckstufendatei wie beim Programmstart (Tabellen_ENDruckstufen_1_0619 lässt ihn gesetzt)
        P0100ENDSDatenfeldVon = 0
        P0100ENDSDatenfeldBis = 0
        Return Ordner
    End Function

    '-- Module1.Main ab "05:MAIN" bis vor Application.Run
    Friend Shared Sub MainHinterDerLizenzregel()
        Einheiten.UnitDatenBelegen()
        ModulUnitDatenBelegen()
        UnitLesen(2)
        BauBlank("SOLO")
        UTILITYBauteilRecordBelegen("MAIN")
        P0100ENDruckstufenDaten_EN1092_1_2008_09()
        SM_ANSI_PressureTemperatureRatingsForMaterials_DATEN()
        SM_PMAX_DATEN()
        SM_READ_DATEN()
        S_PMAX_DATEN()
        S_READ_DATEN()
        S_ANSI_PressureTemperatureRatingsForMaterials_DATEN()
        SD_READ_DATEN_DIN()
        SD_READ_DATEN_ANSI()
        SD_READ_DATEN_ANSI_ZER()
        SD_ANSI_PressureTemperatureRatingsForMaterials_DATEN()
        VSE_READ_DATEN()
        SEP_READ_DATEN()
        SEP_ANSI_PressureTemperatureRatingsForMaterials_DATEN()
        A_KSH_DATEN()
        A_X_EN4126_DATEN()
        A_KSC_DATEN()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        d.Dispose()
        Try
            Directory.Delete(Ordner, True)
        Catch
        End Try
    End Sub

    <Fact>
    Public Sub Start_HinterDerLizenzregel_STARTwirdGeladen()
        Using f As New START
            f.Show()
            Application.DoEvents()
            Assert.Equal(MDIALOG(1, 1), f.Text)
            Assert.Equal("0 metallisch", Trim(sm_sitz(1)))                                    '-- SMMakeDatenbelegen
            Assert.True(File.Exists(Ordner & "OK.BMP"))                                       '-- FormMitWertenBelegen
            f.Close()
        End Using
        Assert.Empty(d.Meldungen)
    End Sub

    <Fact>
    Public Sub Datensatz_UTILITYDatenSpeichernXundUTILITYDatenLadenXGebenIhnZurueck()
        Dim Datei As String = Ordner & "KESSELHAUS." & Utility_DatenDateiEndung
        bau.ModulBezeichnung = "Kesselhaus"
        bau.form1_Kunde = "Stadtwerke"
        bau.form2_imedium = 2
        d.Dateiname = Datei
        Using f As New Form
            UTILITYDatenSpeichernX(f, New ToolStripStatusLabel, New ToolStripStatusLabel)
            Assert.True(Datei = Utility_AktuelleDatendatei, String.Join(" / ", d.Meldungen))

            '-- wie ein neuer Start des Moduls: Datei freigeben, leerer Datensatz
            UTILITYDatenUndWORDDateiENTSperren("")
            BauBlank("SOLO")
            Utility_AktuelleDatendatei = ""
            Assert.True(UTILITYDatenLadenX(f, New ToolStripStatusLabel), String.Join(" / ", d.Meldungen))
        End Using
        Assert.Equal("Kesselhaus", bau.ModulBezeichnung)
        Assert.Equal("Stadtwerke", bau.form1_Kunde)
        Assert.Equal(2, bau.form2_imedium)
        Assert.Equal("P0100V04", bau.DatenDateiEndung)
        Assert.Empty(d.Meldungen)
    End Sub

    '-- ein Satz der Version 3 kommt mit den Ein- und Austrittsrohren (form21) in den aktuellen Satz
    <Fact>
    Public Sub VersionKonvert_SatzDerVersion3_BehaeltDieRohre()
        Dim alt As New GlobalBufferV3.gurkeV3
        alt.Initialize()
        alt.form1_Kunde = "Stadtwerke"
        alt.form21_stutzeneintritt = 2
        alt.form21_werte1(0) = 50.0F                                                           '-- Eintrittsrohr 50 mm
        alt.form21_unit(0) = 3
        Dim Datei As String = Ordner & "ALT.P0100V03"
        Dim fn As Integer = FreeFile()
        FileOpen(fn, Datei, OpenMode.Binary)
        FilePut(fn, alt)
        FileClose(fn)

        Assert.True(BauteilbufferKonvert("", Datei), String.Join(" / ", d.Meldungen))
        Assert.Equal("Stadtwerke", bau.form1_Kunde)
        Assert.Equal(2, bau.form21_stutzeneintritt)
        Assert.Equal(50.0F, bau.form21_werte1(0))
        Assert.Equal(3, bau.form21_unit(0))
    End Sub

    '-- der erste Start eines Moduls trägt es in die Benutzer-INI des Datenordners ein (PROG_STATISTIK);
    '-- die Zeilen, die BABSY32 dort geschrieben hat, bleiben, wie sie sind
    <Fact>
    Public Sub Start_ErsterStartDesModuls_LaesstDieBenutzerINIWieSieIst()
        Dim INI As String = Utility_ProgPfadDaten & If(Utility_NWUserName = "-/-", Utility_UserName, Utility_NWUserName) & ".INI"
        Dim Vorher() As String = If(File.Exists(INI), File.ReadAllLines(INI), Nothing)
        Dim Zeile As String = "01=17.12.2026 08:15:00:Druckereintrag FreePDF ist vorhanden"
        File.WriteAllLines(INI, {"[FREEPDF]", Zeile})
        Directory.Delete(Vorbelegung(), True)
        Dim Zeilen() As String = File.ReadAllLines(INI)
        If Vorher Is Nothing Then File.Delete(INI) Else File.WriteAllLines(INI, Vorher)
        Assert.Contains(Zeile, Zeilen)
    End Sub

    '-- ruft eine Lese-Routine eines Serienmoduls (auch Private): Paare Parametername, Wert; die übrigen
    '-- Parameter bekommen ihren Leerwert. Gibt alle Parameter nach dem Aufruf zurück.
    Private Shared Function Rufe(ByVal Modul As String, ByVal Name As String, ByVal ParamArray Werte() As Object) As Dictionary(Of String, Object)
        Dim m As MethodInfo = GetType(START).Assembly.GetType("P0100V04." & Modul).GetMethod(Name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static)
        Dim p() As ParameterInfo = m.GetParameters()
        Dim a(p.Length - 1) As Object
        For i As Integer = 0 To p.Length - 1
            Dim t As Type = If(p(i).ParameterType.IsByRef, p(i).ParameterType.GetElementType(), p(i).ParameterType)
            Dim k As Integer = Array.IndexOf(Werte, p(i).Name)
            a(i) = If(k >= 0, Werte(k + 1), If(t Is GetType(String), "", If(t.IsValueType, Activator.CreateInstance(t), Nothing)))
        Next
        m.Invoke(Nothing, a)
        Return p.ToDictionary(Function(x) x.Name, Function(x) a(x.Position))
    End Function

    '-- Tabellen aus Main: jede Lese-Routine findet eine Musterzeile und verfehlt ausserhalb der Tabelle
    <Fact>
    Public Sub Tabellen_SM_PMAX_ANSIKlasse150()
        Dim r = Rufe("P0100_SMBerechnen", "SM_PMAX", "te_GrdK", 310.93F, "ds", "001")         '-- 100 °F
        Assert.Equal(285 / 14.504F + 1, CSng(r("pemax_bara")), 2)
        r = Rufe("P0100_SMBerechnen", "SM_PMAX", "te_GrdK", 873.15F, "ds", "001")              '-- 600 °C
        Assert.Equal(0.0F, CSng(r("pemax_bara")))
    End Sub

    <Fact>
    Public Sub Tabellen_SD_READ_DIN()
        Dim r = Rufe("P0100_SDBerechnen", "SD_READ", "sortiment", 5.0F, "iFeldPos", 1)
        Assert.Equal("D", r("skb"))
        Assert.Equal(25.0F, r("dn_e"))
        Assert.Equal(40.0F, r("dn_a"))
        r = Rufe("P0100_SDBerechnen", "SD_READ", "sortiment", 5.0F, "iFeldPos", 4)
        Assert.Equal("", r("skb"))
        Assert.Equal(0.0F, r("dn_e"))
    End Sub

    <Fact>
    Public Sub Tabellen_SD_ANSI_WC6_ZulaessigerDruck()
        Dim r = Rufe("P0100_SDBerechnen", "SD_ANSI_PressureTemperatureRatingsForMaterials", "Werkstoff", "WC6", "Temperatur", 475.0F, "Klasse", 600.0F)
        Assert.Equal(63.4F, CSng(r("pzul")), 2)                                                '-- Class 600 bei 475 °C
        r = Rufe("P0100_SDBerechnen", "SD_ANSI_PressureTemperatureRatingsForMaterials", "Werkstoff", "WC6", "Temperatur", 575.0F, "Klasse", 1500.0F)
        Assert.Equal(44.0F, CSng(r("pzul")), 2)                                                '-- Class 1500 bei 575 °C
    End Sub

    <Fact>
    Public Sub Tabellen_VSE_READ()
        Dim r = Rufe("P0100_VSEBerechnen", "VSE_READ", "iHaube", 2, "iFeldPos", 2)             '-- VS*1
        Assert.Equal("F", Trim(CStr(r("skb"))))
        Assert.Equal(32.0F, r("dn_e"))
        Assert.Equal(41.0F, r("pemax"))
        Assert.Equal(450.0F, r("baumass_H"))                                                  '-- Masse aus bau_sem
        Assert.Equal(32.0F, r("masse"))
        r = Rufe("P0100_VSEBerechnen", "VSE_READ", "iHaube", 1, "iFeldPos", 2)                '-- VS*0: ohne VS1-Masse
        Assert.Equal(3.0E+33F, r("baumass_PN"))
    End Sub

    <Fact>
    Public Sub Tabellen_ENDruckstufen_1_0619()
        Dim druck, wert1, wert As Single
        Dim temp As Single = 200
        Dim klass As String = "40"
        Dim Meldung As String = ""
        Dim Code As Integer
        P0100ENDSDatenfeldVon = 100
        P0100ENDSDatenfeldBis = 130
        Assert.Equal(0, ENDSBestimmen("P0100", 4, "1.0619", druck, temp, 1000, klass, "", wert1, wert, wert, wert, Meldung, Code))
        Assert.Equal(32.0F, druck, 3)                                                          '-- PN 40 x 0.80
        temp = 450
        Assert.Equal(3, ENDSBestimmen("P0100", 4, "1.0619", druck, temp, 1000, klass, "", wert1, wert, wert, wert, Meldung, Code))
        temp = 200
        Assert.Equal(1, ENDSBestimmen("P0100", 4, "1.4408", druck, temp, 1000, klass, "", wert1, wert, wert, wert, Meldung, Code))
        P0100ENDSDatenfeldVon = 0                                                              '-- wie vor dem Test
        P0100ENDSDatenfeldBis = 0
    End Sub

    <Fact>
    Public Sub Tabellen_A_X_EN4126_Sattdampf()
        Dim ks As Single
        Dim fehler As Integer
        A_X_EN4126(Nothing, 1, 10, 453.05F, ks, fehler)
        Assert.Equal(0, fehler)
        Assert.Equal(1.926F, ks, 3)
        A_X_EN4126(Nothing, 1, 200, 600, ks, fehler)
        Assert.Equal(3011, fehler)
    End Sub
    '-- jede Form des Teils baut sich mit ihren Ressourcen (.resx) auf
    <Fact>
    Public Sub JedeFormLaesstSichBauen()
        For Each t As Type In GetType(P0100V04.START).Assembly.GetTypes()
            If GetType(Form).IsAssignableFrom(t) AndAlso t.GetConstructor(Type.EmptyTypes) IsNot Nothing Then
                CType(Activator.CreateInstance(t), Form).Dispose()
            End If
        Next
    End Sub
End Class
