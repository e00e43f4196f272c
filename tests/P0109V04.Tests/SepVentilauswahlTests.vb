Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports P0100V04

''' <summary>
''' Die Ventilauswahl (sdaten7) in P0109V04.exe ([SEP]-Modus) wie der Anwender sie erreicht:
''' START, Button5 (Auslegungsdaten, Heissdampf), Button6 (Ventilauswahl: nur die SEP-Seite),
''' ein Ventil wählen, Button1 (Endauslegung sepdaten1). Hinter der Lizenzregel wie P0109V04Tests,
''' unter einem Test-Runner namens P0109V04.exe.
''' </summary>
Public Class SepVentilauswahlTests
    Implements IDisposable

    Private ReadOnly d As New Dialoge
    Private Ordner As String = ""

    Public Sub Dispose() Implements IDisposable.Dispose
        d.Dispose()
        Try
            If Ordner <> "" Then Directory.Delete(Ordner, True)
        Catch
        End Try
    End Sub

    '-- handelt in der Form T, sobald das Programm sie (modal) geöffnet hat
    Private Shared Sub Wenn(Of T As Form)(ByVal Tun As Action(Of T))
        Dim Uhr As New Timer With {.Interval = 100}
        AddHandler Uhr.Tick, Sub()
                                 For Each f As T In Application.OpenForms.OfType(Of T)().ToList()
                                     Uhr.Dispose()
                                     Tun(f)
                                 Next
                             End Sub
        Uhr.Start()
    End Sub

    Private Shared Sub Auf(ByVal c As Object, ByVal Methode As String, ByVal e As EventArgs)
        c.GetType().GetMethod(Methode, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    Private Shared Sub Knopf(ByVal f As Form, ByVal Nr As Integer)
        Dim t As ToolBar = CType(f.Controls.Find("ToolBar1", True)(0), ToolBar)
        Auf(t, "OnButtonClick", New ToolBarButtonClickEventArgs(t.Buttons(Nr)))
    End Sub

    Private Shared Sub Eingeben(ByVal c As Control, ByVal Wert As String)
        c.Text = Wert
        Auf(c, "OnValidating", New CancelEventArgs)
    End Sub

    <Fact>
    Public Sub Ventilauswahl_SEP_ZeigtDieSEPSeiteUndDasGewaehlteVentilKommtInSepdaten1()
        '-- wie P0109V04Tests: unter einem anderen Namen startet der Test sich in einer Kopie des
        '-- Test-Runners namens P0109V04.exe noch einmal
        If Path.GetFileName(Application.ExecutablePath).ToUpper <> "P0109V04.EXE" Then
            Dim Runner As String = Path.GetFullPath(Environment.GetCommandLineArgs()(0))
            Ordner = Path.Combine(Path.GetTempPath(), "P0109V04.Tests." & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(Ordner)
            For Each Datei As String In Directory.GetFiles(Path.GetDirectoryName(Runner), "xunit.*")
                File.Copy(Datei, Path.Combine(Ordner, Path.GetFileName(Datei).Replace("xunit.console.exe", "P0109V04.exe")))
            Next
            Dim Test As String = GetType(SepVentilauswahlTests).FullName & "." & NameOf(Ventilauswahl_SEP_ZeigtDieSEPSeiteUndDasGewaehlteVentilKommtInSepdaten1)
            Dim Info As New ProcessStartInfo("mono", """" & Path.Combine(Ordner, "P0109V04.exe") & """ P0109V04.Tests.dll -noshadow -parallel none -method " & Test) With {
                .WorkingDirectory = Path.GetDirectoryName(GetType(SepVentilauswahlTests).Assembly.Location),
                .UseShellExecute = False, .RedirectStandardOutput = True}
            Using p As Process = Process.Start(Info)
                Dim Ausgabe As String = p.StandardOutput.ReadToEnd()
                Assert.True(p.WaitForExit(300000), Ausgabe)
                Assert.True(p.ExitCode = 0 And Ausgabe.Contains("Total: 1, Errors: 0, Failed: 0"), Ausgabe)
            End Using
            Return
        End If

        '-- Module1.Main ab der Lizenzregel
        Utility_VBREGProgInit = "P0109V04_TESTS.INI"
        MyWait = New WAIT
        If MyWaitGlobal.IsDisposed Then MyWaitGlobal = New WAIT
        Assert.NotEqual(0, UTILITYVorbelegung())
        Ordner = Path.Combine(Path.GetTempPath(), "P0109V04.Tests." & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Ordner)
        Utility_Lokal_Babsy32TempDir = Ordner
        '-- die Bilder der Suite aus dem Programmordner bin/ (der Test-Runner liegt in einem eigenen Ordner)
        Utility_ProgPfadSystemBilder = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../bin/SYSTEM/BILDER")) & Path.DirectorySeparatorChar
        Utility_AktuelleDatendatei = ""
        ENDruckstufenDatenbank = Ordner & "P0109V04_ENDS.DAT"
        Einheiten.UnitDatenBelegen()
        ModulUnitDatenBelegen()
        UnitLesen(2)
        BauBlank("SOLO")
        P0100ENDruckstufenDaten_EN1092_1_2008_09()
        SEP_READ_DATEN()
        SEP_ANSI_PressureTemperatureRatingsForMaterials_DATEN()
        A_KSH_DATEN()
        A_X_EN4126_DATEN()
        A_KSC_DATEN()
        d.Meldungen.Clear()

        Dim Ventile As Integer = 0
        Dim Gewaehlt As String = ""
        Using f As New START
            f.Show()
            Application.DoEvents()
            '-- Heissdampf 40 barg, 400 °C, 10000 kg/h
            Wenn(Of sdaten4)(Sub(s)
                                 Eingeben(s.Text1_0, "40")
                                 Eingeben(s.Text1_3, "400")
                                 Eingeben(s.Text1_4, "10000")
                                 Knopf(s, 0)
                             End Sub)
            f.Button5.PerformClick()
            Assert.Equal(-1, bau.form1_iMedium3_OK)

            Wenn(Of sdaten7)(Sub(s)
                                 '-- nur die SEP-Seite, sichtbar, mit ihren Ventilen
                                 Assert.Equal(1, s.TabControl1.TabPages.Count)
                                 Assert.Same(s.SEP_TP, s.TabControl1.SelectedTab)
                                 Assert.True(s.SEP_TP.Visible)
                                 Ventile = s.LV_SEP_O.Items.Count
                                 '-- ein anderes als das vorgeschlagene Ventil anklicken und übernehmen
                                 Dim z As ListViewItem = s.LV_SEP_O.Items(s.LV_SEP_O.Items.Count - 1)
                                 z.Selected = True
                                 Auf(s.LV_SEP_O, "OnClick", EventArgs.Empty)
                                 Gewaehlt = s.LabelVentilSKB.Text
                                 Knopf(s, 0)
                             End Sub)
            f.Button6.PerformClick()
            Assert.True(Ventile > 0)
            Assert.Equal(-1, bau.form1_iVentilGewaehlt_OK)
            Assert.Equal("SEP", bau.form1_VentilSerieIntern)

            Dim Seat As String = ""
            Wenn(Of sepdaten1)(Sub(s)
                                   Seat = s.LabelSKB.Text
                                   Knopf(s, 0)
                               End Sub)
            f.Button1.PerformClick()
            Assert.NotEqual("", Gewaehlt)
            Assert.Equal(Gewaehlt, Seat)
            Utility_MussModulGespeichertWerden = False
            f.Close()
        End Using
    End Sub
End Class
