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
        UnitLesen(2)
        BauBlank("SOLO")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        d.Dispose()
    End Sub

    Private Shared ReadOnly Programm As String = Path.GetFileName(Application.ExecutablePath).ToUpper

    '-- Läuft der Test nicht schon unter dem Namen P0109V04.EXE, startet er sich in einem Test-Runner
    '-- dieses Namens (eine Kopie des xunit-Runners in einem eigenen Ordner) noch einmal: True, wenn
    '-- der Test hier endet.
    Private Shared Function NochmalAlsP0109V04(ByVal Test As String) As Boolean
        If Programm = "P0109V04.EXE" Then Return False
        Dim Runner As String = Path.GetFullPath(Environment.GetCommandLineArgs()(0))
        Dim Ordner As String = Path.Combine(Path.GetTempPath(), "P0109V04.Tests." & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Ordner)
        For Each Datei As String In Directory.GetFiles(Path.GetDirectoryName(Runner), "xunit.*")
            File.Copy(Datei, Path.Combine(Ordner, Path.GetFileName(Datei).Replace("xunit.console.exe", "P0109V04.exe")))
        Next
        Dim Info As New ProcessStartInfo("mono", """" & Path.Combine(Ordner, "P0109V04.exe") & """ P0109V04.Tests.dll -noshadow -parallel none -method " & GetType(P0109V04Tests).FullName & "." & Test) With {
            .WorkingDirectory = Path.GetDirectoryName(GetType(P0109V04Tests).Assembly.Location),
            .UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(Info)
            Dim Ausgabe As String = p.StandardOutput.ReadToEnd()
            Assert.True(p.WaitForExit(300000), Ausgabe)
            Assert.True(p.ExitCode = 0 And Ausgabe.Contains("Total: 1, Errors: 0, Failed: 0"), Ausgabe)
        End Using
        Try
            Directory.Delete(Ordner, True)
        Catch
        End Try
        Return True
    End Function

    <Fact>
    Public Sub Start_AlsP0109V04_SEPModusEndungUndSEPVorgaben()
        If NochmalAlsP0109V04(NameOf(Start_AlsP0109V04_SEPModusEndungUndSEPVorgaben)) Then Return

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
    '-- Module1.Main hinter der Lizenzregel in einem neuen Test-, Temp- und Datenordner (gibt ihn zurück)
    Private Function SEPStart() As String
        Dim Ordner As String = Path.Combine(Path.GetTempPath(), "P0109V04.Tests." & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Ordner)
        Start()
        UTILITYBauteilRecordBelegen("MAIN")
        Utility_Lokal_Babsy32TempDir = Ordner
        Utility_DefaultKomPfadDaten = Ordner
        Utility_KomPfadDaten = Ordner
        ENDruckstufenDatenbank = Ordner & "P0109V04_ENDS.DAT"
        Dim System As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../bin/SYSTEM")) & Path.DirectorySeparatorChar
        Utility_ProgPfadSystemBilder = System & "BILDER" & Path.DirectorySeparatorChar
        Utility_ProgPfadSystemVorlagen = System & "VORLAGEN" & Path.DirectorySeparatorChar
        P0100ENDruckstufenDaten_EN1092_1_2008_09()
        SEP_READ_DATEN()
        SEP_ANSI_PressureTemperatureRatingsForMaterials_DATEN()
        A_KSH_DATEN()
        A_X_EN4126_DATEN()
        A_KSC_DATEN()
        d.Meldungen.Clear()
        Return Ordner
    End Function

    '-- Sortiment und Medium wie vorgegeben (sdaten1), Heissdampf mit Ansprechdruck (barg) und Temperatur (°C), 1000 kg/h (sdaten4)
    Private Shared Sub Heissdampf(ByVal b As Bediener, ByVal Druck As String, ByVal Temperatur As String)
        b.Schritt(Of sdaten1)(Sub(x) Bediener.Knopf(x.ToolBar1, 0))
        b.Schritt(Of sdaten4)(Sub(x)
                                  x.Text1_0.Text = Druck
                                  x.Text1_3.Text = Temperatur
                                  x.Text1_4.Text = "1000"
                                  Bediener.Knopf(x.ToolBar1, 0)
                              End Sub)
    End Sub

    '-- eine neue SEP-Endauslegung beginnt mit den Vorgaben, die der Code nennt (60 % vom
    '-- Ansprechdruck, Fail-Safe-Status Standard, Druckluft leer); mit 6 barg Druckluft wählt sie die
    '-- Pneumatik, deren Kolben-Ø (mm) die Zusatzkraft auf den Querschnitt des Ventils verlangt
    <Fact>
    Public Sub SEPEndauslegung_Vorgaben_Mit6barg_PneumatikNachKolbendurchmesser()
        If NochmalAlsP0109V04(NameOf(SEPEndauslegung_Vorgaben_Mit6barg_PneumatikNachKolbendurchmesser)) Then Return

        Dim Ordner As String = SEPStart()
        Dim Vorgabe As String = ""
        Using b As New Bediener
            Heissdampf(b, "10", "250")
            b.Schritt(Of sdaten7)(Sub(x)
                                      x.LV_SEP_O.Items(x.LV_SEP_O.Items.Count - 1).Selected = True
                                      Bediener.Klick(x.LV_SEP_O)
                                      Bediener.Knopf(x.ToolBar1, 0)
                                  End Sub)
            b.Schritt(Of sepdaten1)(Sub(x)
                                        Vorgabe = x.Text3_0.Text & "|" & x.Text3_1.Text & "|" & x.List1_3.SelectedIndex
                                        x.Text3_0.Text = "6"
                                        Bediener.Knopf(x.ToolBar1, 0)
                                    End Sub)
            Using f As New START
                f.Show()
                Application.DoEvents()
                f.Button2.PerformClick()
                f.Button5.PerformClick()
                f.Button6.PerformClick()
                f.Button1.PerformClick()
                Assert.Equal(Format(0, "0.00") & "|" & Format(60, "0.00") & "|0", Vorgabe)                '-- Druckluft leer, 60 %, Standard
                '-- 60 % von 10 barg = 6 barg Druckluft: der Kolben-Ø ist der Sitz-Ø des Ventils (L, 2206 mm² = Ø 53 mm)
                Assert.Equal(2206.18F, bau.form9_vorh_querschnitt * 1000000.0F, 0)
                Assert.Equal(53.0F, bau.EndAus_Pneumatik_DKBerechnet_mm, 1)
                Assert.Equal("A160.2.42", bau.EndAus_Pneumatik)                                         '-- der kleinste mit Ø >= 53 mm
                Assert.Equal(1, bau.EndAus_Pneumatik_WieBerechnet)
                Utility_MussModulGespeichertWerden = False
                f.Close()
            End Using
            Assert.Equal({"sdaten1", "sdaten4", "sdaten7", "sepdaten1"}, b.Geoeffnet)
        End Using
        UTILITYDatenUndWORDDateiENTSperren("")
        Directory.Delete(Ordner, True)
    End Sub

    '-- die SEP-Auslegung von START aus wie in P0100V04 (AuslegungTests): Sortiment und Medium wie
    '-- vorgegeben (Button2), Heissdampf 10 barg, 250 °C, 1000 kg/h (Button5), das letzte Ventil der
    '-- allein gezeigten SEP-Seite (Button6), Endauslegung (Button1), Ausgabeeinstellungen (Button8); dann das WORD-Dokument und
    '-- die EXCEL-Liste zweier gespeicherter .P0109V04-Dateien aus den P0100V04-Vorlagen
    <Fact>
    Public Sub SEPAuslegung_BisZurAusgabe_WordUndExcelListe()
        If NochmalAlsP0109V04(NameOf(SEPAuslegung_BisZurAusgabe_WordUndExcelListe)) Then Return

        Dim Ordner As String = SEPStart()
        Using b As New Bediener
            Heissdampf(b, "10", "250")
            Dim Seite As Boolean, Gewaehlt As String = "", Sitz As String = ""
            b.Schritt(Of sdaten7)(Sub(x)
                                      '-- nur die SEP-Seite, sichtbar; ein anderes als das vorgeschlagene Ventil
                                      Seite = x.TabControl1.TabPages.Count = 1 And x.TabControl1.SelectedTab Is x.SEP_TP And x.SEP_TP.Visible
                                      x.LV_SEP_O.Items(x.LV_SEP_O.Items.Count - 1).Selected = True
                                      Bediener.Klick(x.LV_SEP_O)
                                      Gewaehlt = x.LabelVentilSKB.Text
                                      Bediener.Knopf(x.ToolBar1, 0)
                                  End Sub)
            b.Schritt(Of sepdaten1)(Sub(x)
                                        Sitz = x.LabelSKB.Text
                                        Bediener.Knopf(x.ToolBar1, 0)
                                    End Sub)
            b.Schritt(Of DruckOptionen)(Sub(x) x.ToolStripEXIT_Ja.PerformClick())
            b.Schritt(Of FormExcelAusgang)(Sub(x)
                                               x.Button4.PerformClick()
                                               x.Button1.PerformClick()
                                               x.ToolStripEXIT.PerformClick()
                                           End Sub)
            Using f As New START
                f.Show()
                Application.DoEvents()
                f.Button2.PerformClick()
                f.Button5.PerformClick()
                f.Button6.PerformClick()
                f.Button1.PerformClick()
                f.Button8.PerformClick()
                Assert.Equal("SEP", bau.form1_VentilSerieIntern)
                Assert.True(Seite)
                Assert.NotEqual("", Gewaehlt)
                Assert.Equal(Gewaehlt, Sitz)
                Assert.Equal(-1, bau.form1_iEndauslegung_OK)
                Assert.Equal(2, bau.Berechnet)
                Dim Querschnitt As String = Format(bau.Ergebnis_erf_querschnitt * 1000000.0F, "0.00")
                Assert.Contains(Querschnitt, f.RTB1.Text)

                d.Dateiname = Ordner & "SEP1." & Utility_DatenDateiEndung
                f.ToolStripSAVE.PerformClick()
                f.ToolStripWORDNEU.PerformClick()
                UTILITYDatenUndWORDDateiENTSperren("")
                Assert.True(Ordner & "SEP1_P0109V04.DOC" = Utility_AktuelleWORDDatendatei, String.Join(" / ", d.Meldungen))
                Assert.Contains(Querschnitt, File.ReadAllText(Utility_AktuelleWORDDatendatei))

                d.Dateiname = Ordner & "SEP2." & Utility_DatenDateiEndung
                f.ToolStripSAVE.PerformClick()
                d.Dateiname = Ordner & "SEP3." & Utility_DatenDateiEndung                           '-- die offene Datei hält das Modul gesperrt
                f.ToolStripSAVE.PerformClick()
                f.ToolStripEXCEL.PerformClick()
                Dim Liste() As String = File.ReadAllLines(Ordner & "P0100V04_ERGEBNISLISTEN.XLS")
                Assert.Equal(2, Liste.Count(Function(z) z.Contains(Querschnitt & vbTab & "mm²")))
                Utility_MussModulGespeichertWerden = False
                f.Close()
            End Using
            Assert.Equal({"sdaten1", "sdaten4", "sdaten7", "sepdaten1", "DruckOptionen", "FormExcelAusgang"}, b.Geoeffnet)
        End Using
        UTILITYDatenUndWORDDateiENTSperren("")
        Utility_AktuelleDatendatei = ""
        Directory.Delete(Ordner, True)
    End Sub
End Class
