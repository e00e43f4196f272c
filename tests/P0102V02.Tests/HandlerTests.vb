Imports System.IO
Imports Xunit
Imports P0102V02

''' <summary>
''' Die Knöpfe von START und daten2, wie das Programm sie verbindet (PerformClick), hinter der
''' Lizenzregel: Schritt 2 öffnet daten2, dessen Load die Listen füllt; Berechnen; Speichern/Laden.
''' </summary>
Public Class HandlerTests
    Implements IDisposable

    Private ReadOnly Ordner As String = P0102V02Tests.Ordner
    Private ReadOnly d As New Dialoge
    Private WithEvents Uhr As New Timer With {.Interval = 200}
    Private Schritt As Action(Of Form)

    Public Sub New()
        MyWait = New WAIT
        Utility_DefaultKomPfadDaten = Ordner
        Utility_KomPfadDaten = Ordner
        Utility_AktuelleDatendatei = ""
        Utility_DatenDateiEndung = "P0102V02"
        Utility_DatenbankUserImZugriff = Ordner & "BABSY32_IMZUGRIFF.IDX"
        Einheiten.UnitDatenBelegen()
        ModulUnitDatenBelegen()
        UnitLesen(2)
        BauBlank("SOLO")
        UTILITYBauteilRecordBelegen("MAIN")
        VenDat.OriVendat_P0102()
        VDATENKontrolle()
        VDATENNeubelegen()
        '-- die Protokolldateien der Berechnung, wie Main sie benennt
        Global_Form2_Berechnen = Ordner & "DEBUG_P0102_Form2_Berechnen.LOG"
        Global_Form3_Berechnen = Ordner & "DEBUG_P0102_Form3_Berechnen.LOG"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Uhr.Dispose()
        d.Dispose()
    End Sub

    '-- bedient das modale daten1/daten2: Schritt läuft einmal, sobald es offen ist (außerhalb des Ticks, damit die
    '-- Uhr von Dialoge in dessen Meldungen weiterläuft)
    Private Sub Uhr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Uhr.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If (TypeOf f Is daten1 OrElse TypeOf f Is daten2) AndAlso f.Visible AndAlso Schritt IsNot Nothing Then
                Dim s As Action(Of Form) = Schritt
                Schritt = Nothing
                f.BeginInvoke(New MethodInvoker(Sub() s(f)))
            End If
        Next
    End Sub

    Private Shared Function C(Of T As Control)(ByVal f As Form, ByVal Name As String) As T
        Return CType(f.Controls.Find(Name, True)(0), T)
    End Function

    '-- START: btAntriebsbestimmung öffnet daten2 mit gefüllten Listen; EXIT liest die Wahl aus und schließt es
    <Fact>
    Public Sub Antriebsbestimmung_OeffnetDaten2MitListen()
        Dim Medien As Integer = -1, Getriebe As Integer = -1, Offen As Boolean
        Schritt = Sub(f)
                      Offen = True
                      Medien = C(Of ListBox)(f, "LBMediumHR").Items.Count
                      Getriebe = C(Of ListBox)(f, "LBGetriebeTypEMG").Items.Count
                      C(Of RadioButton)(f, "RB1_2").Checked = True                     '-- AUMA, Getriebe Welvenor ST
                      C(Of ListBox)(f, "LBGetriebeTypAUMA").SelectedIndex = 1
                      CType(C(Of ToolStrip)(f, "ToolStrip1").Items("ToolStripEXIT"), ToolStripButton).PerformClick()
                  End Sub
        Uhr.Start()
        Using s As New START
            s.Show()
            Application.DoEvents()
            C(Of Button)(s, "btAntriebsbestimmung").PerformClick()
        End Using
        Assert.True(Offen)
        Assert.Equal(5, Medien)
        Assert.Equal(6, Getriebe)
        Assert.Equal(1, bau.form7_Agew)
        Assert.Equal(1, bau.form7_Ggew)
    End Sub

    '-- START: btGroessenbestimmung öffnet daten1 (Schritt 1); nach EXIT ist der Schritt nicht berechnet
    <Fact>
    Public Sub Groessenbestimmung_OeffnetDaten1()
        Dim Titel As String = Nothing
        Schritt = Sub(f)
                      Titel = f.Text
                      CType(C(Of ToolStrip)(f, "ToolStrip1").Items("ToolStripEXIT"), ToolStripButton).PerformClick()
                  End Sub
        Uhr.Start()
        Using s As New START
            s.Show()
            Application.DoEvents()
            C(Of Button)(s, "btGroessenbestimmung").PerformClick()
            Assert.Same(C(Of PictureBox)(s, "PNo").Image, C(Of Button)(s, "btGroessenbestimmung").Image)
        End Using
        Assert.Equal(MDIALOG(2, 1), Titel)
    End Sub

    '-- daten2: Berechnen (ToolStripBerechnen) einer Handradauslegung schreibt die Eingabedatei der
    '-- Antriebsberechnung; ohne Armatur aus Schritt 1 liefert sie kein Ergebnis: Meldung, Schritt 3 bleibt offen
    <Fact>
    Public Sub Berechnen_HandradOhneArmatur()
        bau.form7_Agew = 0
        bau.form7_werte1_0 = 100.0F
        bau.form7_werte1_1 = 10.0F
        bau.form7_werte1_2 = 10.0F
        bau.form7_werte1_3 = 10.0F
        bau.form7_werte1_4 = 50.0F
        bau.form7_werte1_5 = 50.0F
        bau.form7_werte1_8 = 100.0F
        Schritt = Sub(f)
                      CType(C(Of ToolStrip)(f, "ToolStrip1").Items("ToolStripBerechnen"), ToolStripButton).PerformClick()
                      CType(C(Of ToolStrip)(f, "ToolStrip1").Items("ToolStripEXIT"), ToolStripButton).PerformClick()
                  End Sub
        Uhr.Start()
        Using s As New START
            s.Show()
            Application.DoEvents()
            C(Of Button)(s, "btAntriebsbestimmung").PerformClick()
        End Using
        Assert.True(File.Exists(Ordner & "P0102V02_EAntrieb.TMP"), String.Join(" / ", d.Meldungen))
        Dim Eingabe() As String = File.ReadAllLines(Ordner & "P0102V02_EAntrieb.TMP")
        Assert.Equal(32, Eingabe.Length)
        Assert.Equal("0", Eingabe(16))                                             '-- 017: Agew (Handrad)
        Assert.Equal(1, bau.TeilBerechnet_3)
        Assert.Contains(d.Meldungen, Function(m) m.StartsWith(MDIALOG(7, 42)))
    End Sub

    '-- daten2: Berechnen für die DIN-VA500-Armatur aus Schritt 1 liest die Werkstoffdaten (SYSTEM\MATERIAL,
    '-- Beispieldaten 1.4122) und legt das Handrad aus: Schritt 3 ist berechnet
    <Fact>
    Public Sub Berechnen_HandradMitArmatur()
        Dim o As Integer
        Utility_WerkstoffDatenPfad = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../bin/SYSTEM/MATERIAL")) & Path.DirectorySeparatorChar
        Utility_WerkIDX = Utility_WerkstoffDatenPfad & "ALLE_WERK.IDX"
        ArmaturenBlockDaten(o, "DIN", "VA500")
        ArmaturenDaten(o, "DIN", "VA500")
        bau.form2_Norm = "DIN"
        bau.form2_armaturintern = "VA500"
        bau.form2_vdatenpos = 0
        bau.form7_Agew = 0
        bau.form7_werte1_0 = 100.0F
        bau.form7_werte1_1 = 10.0F
        bau.form7_werte1_2 = 10.0F
        bau.form7_werte1_3 = 10.0F
        bau.form7_werte1_4 = 50.0F
        bau.form7_werte1_5 = 50.0F
        bau.form7_werte1_8 = 100.0F
        Schritt = Sub(f)
                      CType(C(Of ToolStrip)(f, "ToolStrip1").Items("ToolStripBerechnen"), ToolStripButton).PerformClick()
                      CType(C(Of ToolStrip)(f, "ToolStrip1").Items("ToolStripEXIT"), ToolStripButton).PerformClick()
                  End Sub
        Uhr.Start()
        Using s As New START
            s.Show()
            Application.DoEvents()
            C(Of Button)(s, "btAntriebsbestimmung").PerformClick()
        End Using
        Assert.True(bau.TeilBerechnet_3 = 2, String.Join(" / ", d.Meldungen))
        Assert.Equal(540.0F, bau.wstnr1_rp2at)                                    '-- Rp0,2 bei 50 °C (halbe Temperatur)
        Assert.Equal(214000.0F, bau.wstnr1_emoat)                                 '-- 214 GPa in MPa
        Assert.Equal(200.0F, bau.form7_dhandrad)
    End Sub

    '-- START: SAVE schreibt den Datensatz, LOAD liest ihn zurück (die Datei-Dialoge beantwortet Dialoge)
    <Fact>
    Public Sub SpeichernUndLaden()
        Dim Datei As String = Ordner & "ANTRIEB." & Utility_DatenDateiEndung
        d.Dateiname = Datei
        Using s As New START
            s.Show()
            Application.DoEvents()
            C(Of TextBox)(s, "Text0_0").Text = "Kesselhaus"
            bau.form7_werte1_0 = 120.0F
            C(Of ToolStrip)(s, "ToolStrip1").Items("ToolStripSAVE").PerformClick()
            Assert.True(Datei = Utility_AktuelleDatendatei, String.Join(" / ", d.Meldungen))
            UTILITYDatenUndWORDDateiENTSperren("")
            BauBlank("SOLO")
            Utility_AktuelleDatendatei = ""
            C(Of TextBox)(s, "Text0_0").Text = ""
            C(Of ToolStrip)(s, "ToolStrip1").Items("ToolStripLOAD").PerformClick()
            Assert.Equal("Kesselhaus", C(Of TextBox)(s, "Text0_0").Text)
        End Using
        Assert.Equal("Kesselhaus", Trim(bau.ModulBezeichnung))
        Assert.Equal(120.0F, bau.form7_werte1_0)
    End Sub
End Class
