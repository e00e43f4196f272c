Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports P0100V04

''' <summary>
''' eine Auslegung von START aus, wie der Benutzer sie eingibt (die Knöpfe von START öffnen die
''' Dialoge, der Bediener füllt sie und verlässt sie über ihre Werkzeugleiste) bis zu den
''' Ausgabeeinstellungen (Button8), dann WORD-Dokument und EXCEL-Ergebnisliste aus den
''' mitgelieferten Vorlagen. Aufbau hinter der Lizenzregel wie P0100V04Tests.
''' </summary>
Public Class AuslegungTests
    Implements IDisposable

    Private ReadOnly Ordner As String
    Private ReadOnly d As New Dialoge
    Private ReadOnly b As New Bediener

    Public Sub New()
        Ordner = P0100V04Tests.Vorbelegung()
        '-- Programmordner ist der des Test-Runners: Name, Bilder und Vorlagen des Programms
        Dim System As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../bin/SYSTEM")) & Path.DirectorySeparatorChar
        Utility_ProgPfadSystemBilder = System & "BILDER" & Path.DirectorySeparatorChar
        Utility_ProgPfadSystemVorlagen = System & "VORLAGEN" & Path.DirectorySeparatorChar
        Utility_ProgName = "P0100V04.EXE" : Utility_WordVorlage = "P0100V04_S?_A#.DOC" : Utility_TexteDatei = "P0100V04.XLS"
        '-- die Drucktexte der Textmappe, wie UTILITYVorbelegung sie beim Start liest
        DiaText.Druckbelegen()
        '-- Module1.Main ab "05:MAIN"
        P0100V04Tests.MainHinterDerLizenzregel()
        d.Meldungen.Clear()

        '-- Sattdampf 10 barg, 1000 kg/h
        b.Schritt(Of sdaten3)(Sub(x)
                                  x.Text1_0.Text = "10"
                                  x.Text1_3.Text = "1000"
                                  Bediener.Knopf(x.ToolBar1, 0)
                              End Sub)
        '-- Sortiment: ohne Zertifikat, ANSI (erste Zeile); Ventil: das erste der SM-Liste (geschlossene Haube)
        b.Schritt(Of sdaten7)(Sub(f)
                                  Bediener.ErsteZeile(f.LV_SM_C)
                                  Bediener.Knopf(f.ToolBar1, 0)
                              End Sub)
        b.Schritt(Of smdaten1)(Sub(f) Bediener.Knopf(f.ToolBar1, 0))
        b.Schritt(Of smhubblock)(Sub(f)                                                  '-- Hub blockiert auf 1050 kg/h
                                     f.Check1.Checked = True
                                     f.Text1_0.Text = "1050"
                                     f.Button1.PerformClick()
                                     Bediener.Knopf(f.ToolBar1, 0)
                                 End Sub)
        b.Schritt(Of DruckOptionen)(Sub(f) f.ToolStripEXIT_Ja.PerformClick())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        UTILITYDatenUndWORDDateiENTSperren("")
        Utility_AktuelleDatendatei = ""
        Utility_MussModulGespeichertWerden = False
        b.Dispose()
        d.Dispose()
        Try
            Directory.Delete(Ordner, True)
        Catch
        End Try
    End Sub

    '-- Button2 (Sortiment, Medium), Button3 (Rohrleitung), Button5 (Auslegungsdaten), Button6 (Ventil),
    '-- Button1 (Endauslegung), Button7 (Hubbegrenzung), Button8 (Ausgabeeinstellungen)
    Private Sub Auslegen(ByVal f As START, ByVal Medium As Integer, ByVal Rohre As Boolean, Optional ByVal Hub As Boolean = True)
        b.Schritt(Of sdaten1)(Sub(x)
                                  x.LV1.Items(0).Selected = True
                                  x.List3.SelectedIndex = Medium
                                  Bediener.Knopf(x.ToolBar1, 0)
                              End Sub)
        f.Button2.PerformClick()
        If Rohre Then f.Button3.PerformClick()
        f.Button5.PerformClick()
        f.Button6.PerformClick()
        f.Button1.PerformClick()
        If Hub Then
            f.CBHubBlock.Checked = True
            f.Button7.PerformClick()
        End If
        f.Button8.PerformClick()
    End Sub

    '-- Gas 10 barg, 20 °C, 1000 kg/h mit Molmasse, Isentropenexponent und Realgasfaktor (sdaten2)
    Friend Shared Sub Gas(ByVal x As sdaten2)
        x.Text1_0.Text = "10"
        x.Text1_3.Text = "20"
        x.Text1_4.Text = "1000"
        x.Text1_6.Text = Format(28.96, "0.00")
        x.Text1_8.Text = Format(1.4, "0.000")
        x.Text1_9.Text = "1"
        Bediener.Knopf(x.ToolBar1, 0)
    End Sub

    '-- Ein- und Austrittsrohr (zetaeinbauten): Eintritt 50 mm, 1 m, Austritt nur Durchmesser 100 mm
    '-- (leere Felder zählen 0)
    Private Shared Sub Rohre(ByVal x As zetaeinbauten)
        x.Check1.Checked = True
        x.Text1_0.Text = "50"
        x.Text1_1.Text = "1"
        x.Text1_7.Text = "100"
        Bediener.Knopf(x.ToolBar1, 0)
    End Sub

    '-- Sattdampf 10 barg, 1000 kg/h, mit Ein- und Austrittsrohr; Drucksprache Deutsch in den
    '-- Ausgabeeinstellungen
    <Fact>
    Public Sub Sattdampf_MitRohren_BisZurAusgabe_Word()
        b.Schritt(Of DruckOptionen)(Sub(x)
                                        x.RadioButton7.Checked = True
                                        x.ToolStripEXIT_Ja.PerformClick()
                                    End Sub)
        b.Schritt(Of zetaeinbauten)(AddressOf Rohre)
        Using f As New START
            f.Show()
            Application.DoEvents()
            Auslegen(f, 2, True)
            Assert.True(bau.form2_ZetaAktiviert = -1 And bau.form1_iZeta_OK = -1, String.Join(" / ", d.Meldungen))
            Assert.Equal("SMAPIFF", bau.form1_VentilSerieIntern)
            Assert.Equal(-1, bau.form1_iEndauslegung_OK)
            Assert.Equal(-1, bau.form1_iHubblock_OK)
            Assert.Equal(2, bau.Berechnet)
            Assert.Equal(UDIALOG(0, 19), f.StatusBarPanelBerechnungsstatus.Text)
            Dim Querschnitt As String = Format(bau.Ergebnis_erf_querschnitt * 1000000.0F, "0.00")
            Assert.Contains(Format(CSng(Querschnitt) * bau.form1_VentilMenge, "0.00"), f.RTB1.Text) '-- Ergebnistext: alle Ventile
            Assert.False(MyWaitGlobal.Visible Or MyWait.Visible)

            d.Dateiname = Ordner & "KESSEL1." & Utility_DatenDateiEndung
            f.ToolStripSAVE.PerformClick()
            f.ToolStripWORDNEU.PerformClick()
            UTILITYDatenUndWORDDateiENTSperren("")
            Assert.Equal(Ordner & "KESSEL1_" & Utility_DatenDateiEndung & ".DOC", Utility_AktuelleWORDDatendatei)
            Dim Text As String = File.ReadAllText(Utility_AktuelleWORDDatendatei)
            Assert.Contains(Querschnitt, Text)                                                  '-- Formelblatt
            Assert.Contains("Berechnet nach EN ISO 4126" & vbLf, Text)                         '-- #formelinfo1# aus der Textmappe
            Assert.Contains(vbTab & "ohne Faltenbalg" & vbTab, Text)                           '-- Konstruktion ohne Faltenbalg
            Assert.Contains("\" & Utility_AktuelleWORDDatendatei & "[", Text)                   '-- Fusszeile: Modulversion\Datei[Datum]
            Assert.Contains(UDIALOG(0, 44), d.Meldungen)                                        '-- "erfolgreich angelegt"
            f.Close()
        End Using
        Assert.Equal({"sdaten1", "zetaeinbauten", "sdaten3", "sdaten7", "smdaten1", "smhubblock", "DruckOptionen"}, b.Geoeffnet)
    End Sub

    '-- die EXCEL-Liste eines Ordners mit einer Sattdampf-SDIN- und einer Gas-SAPI-Auslegung
    '-- (über ihre Knöpfe: alle ankreuzen, erstellen) nennt beide Ventile; die offene Gas-Auslegung ist
    '-- danach unverändert und berechnet; mit Eintrittsrohr der Gas-Auslegung trägt sie den Behälteranschluss
    <Fact>
    Public Sub ExcelListe_DampfSDINundGasSAPI_BeideVentile_OffeneAuslegungBleibt()
        Dim Ventile As New List(Of String)
        b.Schritt(Of zetaeinbauten)(AddressOf Rohre)
        b.Schritt(Of sdaten2)(AddressOf Gas)
        b.Schritt(Of sdaten7)(Sub(x)
                                  Bediener.ErsteZeile(If(Ventile.Count = 0, x.LV_SDIN_C, x.LV_SAPI_C))
                                  Bediener.Knopf(x.ToolBar1, 0)
                              End Sub)
        b.Schritt(Of sdindaten1)(Sub(x) Bediener.Knopf(x.ToolBar1, 0))
        b.Schritt(Of sdaten8)(Sub(x) Bediener.Knopf(x.ToolBar1, 0))
        b.Schritt(Of FormExcelAusgang)(Sub(x)
                                           x.Button4.PerformClick()                              '-- alle ankreuzen
                                           x.Button1.PerformClick()
                                           x.ToolStripEXIT.PerformClick()
                                       End Sub)
        Using f As New START
            f.Show()
            Application.DoEvents()
            For Each Medium As Integer In {2, 0}                                                '-- Sattdampf, Gas
                Auslegen(f, Medium, Medium = 0, False)                                       '-- Gas mit Eintrittsrohr
                Ventile.Add(bau.form1_VentilBezEndauslegung)
                d.Dateiname = Ordner & "VENTIL" & Medium & "." & Utility_DatenDateiEndung
                f.ToolStripSAVE.PerformClick()
            Next
            '-- das Modul hält seine Datei gesperrt, die Liste liest sie nicht: unter einem dritten Namen weiter
            d.Dateiname = Ordner & "OFFEN." & Utility_DatenDateiEndung
            f.ToolStripSAVE.PerformClick()
            Dim Ergebnis As String = f.RTB1.Text
            f.ToolStripEXCEL.PerformClick()
            Dim Liste As String = File.ReadAllText(Ordner & "P0100V04_ERGEBNISLISTEN.XLS")
            Assert.True(Ventile.All(Function(v) Liste.Contains(v)), String.Join(" / ", Ventile) & vbLf & Liste)
            '-- die Textspalte Behälterstutzen Eintritt (Spalte 123) bleibt neben dem Zeta-Wert der Einbauten stehen
            Dim Gas As String = Liste.Split(vbLf).First(Function(z) z.Contains(Ventile(1)) And z.Contains(vbTab & "mm" & vbTab))
            Dim Zellen() As String = Split(Gas, vbTab)
            Assert.Contains(Zellen(122), {"Nein", "No"})
            '-- ein leerer Zähler (45°-Krümmer Eintritt, Spalte 114) gibt eine leere Wertzelle, die Einheit daneben
            Assert.Equal({"", DRUCKDIALOG(52)}, {Zellen(113), Zellen(114)})
            Assert.Equal(Ventile(1), bau.form1_VentilBezEndauslegung)
            Assert.Equal(2, bau.Berechnet)
            Assert.Equal(UDIALOG(0, 19), f.StatusBarPanelBerechnungsstatus.Text)
            Assert.Equal(Ergebnis, f.RTB1.Text)
            f.Close()
        End Using
        Assert.Equal({"sdaten1", "sdaten3", "sdaten7", "sdindaten1", "DruckOptionen", "sdaten1", "zetaeinbauten", "sdaten2", "sdaten7", "sdaten8", "DruckOptionen", "FormExcelAusgang"}, b.Geoeffnet)
    End Sub

    '-- die EXCEL-Liste lässt sich nicht speichern (ihre Datei ist noch anderweitig geöffnet): das
    '-- Füllen meldet den Fehler und gibt keinen Erfolg zurück
    <Fact>
    Public Sub ExcelListe_DateiNochOffen_SpeichernMeldetFehler()
        Dim Liste As String = Ordner & "P0100V04_ERGEBNISLISTEN.XLS"
        File.Copy(Utility_ProgPfadSystemVorlagen & "P0100V04_ERGEBNISLISTEN.XLS", Liste)
        Using f As New FormExcelAusgang, Offen As New FileStream(Liste, FileMode.Open, FileAccess.Read, FileShare.Read)
            Assert.Equal(0, GetType(FormExcelAusgang).GetMethod("EXCEL_ListenBelegung_Starten", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Liste}))
        End Using
        Assert.True(d.Meldungen.Count = 1 AndAlso d.Meldungen(0).StartsWith(UDIALOG(0, 64)), String.Join(" / ", d.Meldungen))
    End Sub

    '-- nach ButtonClear geht eine neue Auslegung aus der Endauslegung vorwärts zu den
    '-- Ausgabeeinstellungen, nicht zur Hubbegrenzung der vorigen
    <Fact>
    Public Sub ButtonClear_NeueAuslegungGehtOhneHubbegrenzungVorwaerts()
        Using f As New START
            f.Show()
            Application.DoEvents()
            Auslegen(f, 2, False)
            f.ButtonClear.PerformClick()
            b.Schritt(Of smdaten1)(Sub(x) Bediener.Knopf(x.ToolBar1, 2))                      '-- vorwärts
            f.Button2.PerformClick()
            f.Button5.PerformClick()
            f.Button6.PerformClick()
            f.Button1.PerformClick()
            Utility_MussModulGespeichertWerden = False
            f.Close()
        End Using
        Assert.Equal({"sdaten1", "sdaten3", "sdaten7", "smdaten1", "smhubblock", "DruckOptionen", "sdaten1", "sdaten3", "sdaten7", "smdaten1", "DruckOptionen"}, b.Geoeffnet)
    End Sub

    '-- DIN-Ventil: Endauslegung und Hubbegrenzung; die leeren Felder des Hubbegrenzungsdialogs bleiben leer
    <Fact>
    Public Sub SDIN_MitHubbegrenzung_BisZurAusgabe()
        b.Schritt(Of sdaten7)(Sub(x)
                                  Bediener.ErsteZeile(x.LV_SDIN_C)
                                  Bediener.Knopf(x.ToolBar1, 0)
                              End Sub)
        b.Schritt(Of sdindaten1)(Sub(x) Bediener.Knopf(x.ToolBar1, 0))
        b.Schritt(Of sdinhubblock)(Sub(x)
                                       x.Check1.Checked = True
                                       If x.Text1_2.Text <> "" Then x.DialogResult = DialogResult.Cancel : Exit Sub   '-- kein Wert zeigt ein leeres Feld
                                       x.Text1_0.Text = "1050"
                                       x.Button1.PerformClick()
                                       Bediener.Knopf(x.ToolBar1, 0)
                                   End Sub)
        Using f As New START
            f.Show()
            Application.DoEvents()
            Auslegen(f, 2, False)
            Assert.Equal("SDIN", bau.form1_VentilSerieIntern)
            Assert.Equal(-1, bau.form1_iHubblock_OK)
            Assert.Equal(2, bau.Berechnet)
            f.Close()
        End Using
        Assert.Equal({"sdaten1", "sdaten3", "sdaten7", "sdindaten1", "sdinhubblock", "DruckOptionen"}, b.Geoeffnet)
    End Sub

    '-- Gas: die Mediumdaten (Molmasse, Isentropenexponent, Realgasfaktor) stehen sichtbar im
    '-- aufgeklappten Kasten, die leeren Festigkeits-Auslegungsdaten sind zugeklappt
    <Fact>
    Public Sub Gas_MediumdatenSichtbar_BisZurAusgabe()
        Dim Sichtbar, Zugeklappt As Boolean
        b.Schritt(Of sdaten2)(Sub(x)
                                  Sichtbar = x.Text1_6.Bottom <= x.GroupBox2.Height And x.Text1_9.Bottom <= x.GroupBox2.Height
                                  Zugeklappt = x.GroupBox3.Height < x.Text1_10.Bottom
                                  Gas(x)
                              End Sub)
        Using f As New START
            f.Show()
            Application.DoEvents()
            Auslegen(f, 0, False)
            Assert.True(Sichtbar And Zugeklappt)
            Assert.Equal(-1, bau.form1_iMedium1_OK)
            Assert.Equal(-1, bau.form1_iEndauslegung_OK)
            Assert.Equal(2, bau.Berechnet)
            Assert.Contains(Format(CSng(Format(bau.Ergebnis_erf_querschnitt * 1000000.0F, "0.00")) * bau.form1_VentilMenge, "0.00"), f.RTB1.Text)
            f.Close()
        End Using
        Assert.Equal({"sdaten1", "sdaten2", "sdaten7", "smdaten1", "smhubblock", "DruckOptionen"}, b.Geoeffnet)
    End Sub

    '-- Sattdampf mit einem Eintrittsrohr, dessen Widerstandsbeiwert über 100 liegt (150 mm, 780 m:
    '-- 0,02 * 780 / 0,15 = 104; Austritt wie in Rohre): die SM-Auslegung endet mit Fehler 3001 und
    '-- listet keine Ventile
    <Fact>
    Public Sub Sattdampf_EintrittsrohrZetaUeber100_Fehler3001KeineSMVentile()
        Dim SMVentile As Integer = -1
        b.Schritt(Of sdaten1)(Sub(x)
                                  x.LV1.Items(0).Selected = True
                                  x.List3.SelectedIndex = 2
                                  Bediener.Knopf(x.ToolBar1, 0)
                              End Sub)
        b.Schritt(Of zetaeinbauten)(Sub(x)
                                        x.Check1.Checked = True
                                        x.Text1_0.Text = "150"
                                        x.Text1_1.Text = "780000"                         '-- mm
                                        x.Text1_7.Text = "100"
                                        Bediener.Knopf(x.ToolBar1, 0)
                                    End Sub)
        b.Schritt(Of sdaten7)(Sub(x)
                                  SMVentile = x.LV_SM_C.Items.Count + x.LV_SM_B.Items.Count
                                  x.Close()
                              End Sub)
        Using f As New START
            f.Show()
            Application.DoEvents()
            f.Button2.PerformClick()
            f.Button3.PerformClick()
            f.Button5.PerformClick()
            f.Button6.PerformClick()
            Utility_MussModulGespeichertWerden = False
            f.Close()
        End Using
        Assert.Equal({"sdaten1", "zetaeinbauten", "sdaten3", "sdaten7"}, b.Geoeffnet)
        Assert.Equal(0, SMVentile)
        Assert.Contains(BDIALOG(1), d.Meldungen)
    End Sub
End Class
