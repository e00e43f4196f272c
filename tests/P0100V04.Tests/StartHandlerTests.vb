Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports P0100V04

''' <summary>
''' Die Handler von START (Toolbar, ButtonClear) und SMSpezialVentil, wie das Programm sie bindet:
''' hinter der Lizenzregel (wie P0100V04Tests), durch PerformClick und geänderte Werte.
''' </summary>
Public Class StartHandlerTests
    Implements IDisposable

    Private ReadOnly Ordner As String
    Private ReadOnly d As New Dialoge

    Public Sub New()
        Ordner = P0100V04Tests.Vorbelegung()
        P0100V04Tests.MainHinterDerLizenzregel()
        d.Meldungen.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        UTILITYDatenUndWORDDateiENTSperren("")
        d.Dispose()
        Try
            Directory.Delete(Ordner, True)
        Catch
        End Try
    End Sub

    <Fact>
    Public Sub ToolStripSAVEundLOAD_GebenDenDatensatzZurueck()
        Dim Datei As String = Ordner & "KESSELHAUS." & Utility_DatenDateiEndung
        Using f As New START
            f.Show()
            Application.DoEvents()
            f.Text0_0.Text = "Kesselhaus"
            f.Text1_0.Text = "Stadtwerke"
            d.Dateiname = Datei
            f.ToolStripSAVE.PerformClick()
            Assert.True(Datei = Utility_AktuelleDatendatei, String.Join(" / ", d.Meldungen))
            Assert.True(File.Exists(Datei))

            '-- die offene Datei lädt das Modul nicht noch einmal: unter anderem Namen weiter
            f.Text1_0.Text = "Andere"
            d.Dateiname = Ordner & "ANDERE." & Utility_DatenDateiEndung
            f.ToolStripSAVE.PerformClick()
            Assert.Equal("Andere", bau.form1_Kunde)
            d.Dateiname = Datei
            f.ToolStripLOAD.PerformClick()
            Assert.True("Stadtwerke" = bau.form1_Kunde, String.Join(" / ", d.Meldungen))
            Assert.Equal("Stadtwerke", Trim(f.Text1_0.Text))
            Assert.Equal("Kesselhaus", Trim(f.Text0_0.Text))
            Assert.Equal("F", f.StatusBarPanelSpeicherstatus.Text)
            f.Close()
        End Using
    End Sub

    '-- ein neues leeres Modul hat keine Datei mehr: die eben gespeicherte lädt wieder
    <Fact>
    Public Sub ButtonClear_LeertDenDatensatzNachDerRueckfrage_DieDateiLaedtWieder()
        Dim Datei As String = Ordner & "KESSELHAUS." & Utility_DatenDateiEndung
        Using f As New START
            f.Show()
            Application.DoEvents()
            f.Text1_0.Text = "Stadtwerke"
            d.Dateiname = Datei
            f.ToolStripSAVE.PerformClick()
            f.ButtonClear.PerformClick()
            Assert.Contains(d.Meldungen, Function(m) m.Contains(MDIALOG(1, 26)))
            Assert.Equal("", bau.form1_Kunde)
            Assert.Equal("", Trim(f.Text1_0.Text))
            Assert.Equal(1, bau.Berechnet)
            Assert.Equal("", Utility_AktuelleDatendatei)
            d.Meldungen.Clear()
            Utility_MussModulGespeichertWerden = False
            f.ToolStripLOAD.PerformClick()
            Assert.True("Stadtwerke" = bau.form1_Kunde, String.Join(" / ", d.Meldungen))
            Assert.Equal(Datei, Utility_AktuelleDatendatei)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SMSpezialVentil_GeaenderterWertLoeschtDasErgebnis()
        bau.form1_VentilSerieIntern = "SMAPIFF"
        bau.EndAus_SpezialVentilAktiviert = -1
        bau.Geometrie_dn_eintritt_z = "IR1/2"
        bau.Geometrie_dn_austritt_z = "AR3/4"
        P0100_SMBerechnen.SMMakeDatenbelegen(Utility_Sprache)                                   '-- wie START_Load
        Using f As New SMSpezialVentil
            f.Show()
            Application.DoEvents()
            Assert.False(Global_FormModify)
            f.Text2_0.Text = "12 1/2"
            Assert.True(Global_FormModify)

            '-- Massbild Gewinde / Flansch: nur der Eintritt bekommt den Gewindetext
            Global_FormModify = False
            f.Combo1.SelectedIndex = f.Combo1.Items.Cast(Of Object).ToList().FindIndex(Function(x) x.ToString().EndsWith("|GF"))
            Assert.StartsWith("IR1/2", f.Text1_5.Text)
            Assert.Equal("-", f.Text1_6.Text)
            Assert.True(Global_FormModify)

            '-- ohne Haken sind die Eingaben gesperrt
            f.Check1.Checked = False
            Assert.False(f.GroupBox1.Enabled)
            Assert.False(f.ToolBarButton2.Enabled)
        End Using
        Assert.Empty(d.Meldungen)
    End Sub
End Class
