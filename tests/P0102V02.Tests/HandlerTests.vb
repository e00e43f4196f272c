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
        Utility_DatenDateiEndung = "P0102V02"
        Utility_DatenbankUserImZugriff = Ordner & "BABSY32_IMZUGRIFF.IDX"
        Programmstart()
        '-- die Protokolldateien der Berechnung, wie Main sie benennt
        Global_Form2_Berechnen = Ordner & "DEBUG_P0102_Form2_Berechnen.LOG"
        Global_Form3_Berechnen = Ordner & "DEBUG_P0102_Form3_Berechnen.LOG"
    End Sub

    '-- Main hinter der Lizenzregel, ohne Datendatei: Einheiten, leerer Datensatz, Antriebs- und Armaturdaten
    Private Shared Sub Programmstart()
        Utility_AktuelleDatendatei = ""
        Einheiten.UnitDatenBelegen()
        ModulUnitDatenBelegen()
        UnitLesen(2)
        BauBlank("SOLO")
        UTILITYBauteilRecordBelegen("MAIN")
        VenDat.OriVendat_P0102()
        VDATENKontrolle()
        VDATENNeubelegen()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Uhr.Dispose()
        d.Dispose()
    End Sub

    '-- bedient das modale daten1/daten2 und die Listen: Schritt läuft einmal, sobald es offen ist (außerhalb des Ticks, damit die
    '-- Uhr von Dialoge in dessen Meldungen weiterläuft)
    Private Sub Uhr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Uhr.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If (TypeOf f Is daten1 OrElse TypeOf f Is daten2 OrElse TypeOf f Is WerkstoffListe OrElse TypeOf f Is Spezifikationsliste OrElse TypeOf f Is Optionen) AndAlso f.Visible AndAlso Schritt IsNot Nothing Then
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

    '-- Schritt 1 (btGroessenbestimmung) mit dem mitgelieferten Werkstoff 1.0460 (SYSTEM\MATERIAL, Beispieldaten) bei
    '-- 200 °C, 40 barg und Schweißende 17,2 x 10 mm: findet ein VA500 aus den Armaturtabellen; Dann bedient daten1 danach
    Private Sub Groessenbestimmung(ByVal s As START, Optional ByVal Dann As Action(Of Form) = Nothing, Optional ByVal Vorher As Action(Of Form) = Nothing,
                                   Optional ByVal Temperatur As String = "200", Optional ByVal Druck As String = "40")
        Dim Ventile As Integer = -1
        Schritt = Sub(f)
                      If Vorher IsNot Nothing Then Vorher(f)
                      C(Of TextBox)(f, "Text1_0").Text = Temperatur
                      C(Of TextBox)(f, "Text1_1").Text = Druck
                      C(Of TextBox)(f, "Text1_2").Text = "17.2"
                      C(Of TextBox)(f, "Text1_3").Text = "10"
                      C(Of TextBox)(f, "Text1_4").Text = "3.6"
                      CType(C(Of ToolStrip)(f, "ToolStrip1").Items("ToolStripBerechnen"), ToolStripButton).PerformClick()
                      Ventile = C(Of ListView)(f, "LV1").Items.Count
                      Try
                          If Dann IsNot Nothing Then Dann(f)
                      Finally
                          CType(C(Of ToolStrip)(f, "ToolStrip1").Items("ToolStripEXIT"), ToolStripButton).PerformClick()
                      End Try
                  End Sub
        Uhr.Start()
        C(Of Button)(s, "btGroessenbestimmung").PerformClick()
        Assert.True(Ventile > 0, String.Join(" / ", d.Meldungen))
        Assert.Equal(2, bau.TeilBerechnet_0)
        Assert.StartsWith("VA500", bau.form2_armaturintern)
    End Sub

    '-- Schritt 2 (btAntriebsbestimmung) legt für die Armatur aus Schritt 1 das Handrad aus (die Spindel 1.4122 aus
    '-- denselben Werkstoffdaten)
    Private Sub HandradBestimmung(ByVal s As START)
        Schritt = Sub(f)
                      For Each t As String In {"Text1_0=200", "Text1_1=40", "Text1_2=40", "Text1_3=40", "Text1_4=40", "Text1_5=40", "Text1_8=300"}
                          C(Of TextBox)(f, t.Split("="c)(0)).Text = t.Split("="c)(1)
                      Next
                      CType(C(Of ToolStrip)(f, "ToolStrip1").Items("ToolStripBerechnen"), ToolStripButton).PerformClick()
                      CType(C(Of ToolStrip)(f, "ToolStrip1").Items("ToolStripEXIT"), ToolStripButton).PerformClick()
                  End Sub
        C(Of Button)(s, "btAntriebsbestimmung").PerformClick()
        Assert.True(bau.TeilBerechnet_3 = 2, String.Join(" / ", d.Meldungen))
    End Sub

    '-- speichert (ToolStripSAVE, der Name im Datei-Dialog) und legt das Word-Dokument an (ToolStripWORDNEU, die Fußzeile
    '-- mit dem Knopf der Optionen bestätigt)
    Private Sub SpeichernUndWordNeu(ByVal s As START, ByVal Datei As String)
        d.Dateiname = Datei
        C(Of ToolStrip)(s, "ToolStrip1").Items("ToolStripSAVE").PerformClick()
        Schritt = Sub(f) CType(C(Of ToolStrip)(f, "ToolStrip1").Items("ToolStripButton1"), ToolStripButton).PerformClick()
        C(Of ToolStrip)(s, "ToolStrip1").Items("ToolStripWORDNEU").PerformClick()
    End Sub

    <Fact>
    Public Sub Groessenbestimmung_FindetVentil_AntriebsbestimmungLegtHandradAus()
        Using s As New START
            s.Show()
            Application.DoEvents()
            Groessenbestimmung(s)
            HandradBestimmung(s)
        End Using
        Assert.Equal(0, bau.form7_Agew)
        Assert.Equal(200.0F, bau.form7_dhandrad)
    End Sub

    '-- Schritt 1 aus dem Programmordner gestartet (dort findet Process.Start WordPad), dann auf der Ergebnisseite der
    '-- Schnellausdruck; Ergebnis sieht daten1 danach an
    Private Sub Schnellausdruck(ByVal Ergebnis As Action(Of Form), Optional ByVal Eingabe As Action(Of Form) = Nothing,
                                Optional ByVal Temperatur As String = "200", Optional ByVal Druck As String = "40")
        Dim Vorher As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = P0102V02Tests.Programmordner
        Try
            Using s As New START
                s.Show()
                Application.DoEvents()
                Groessenbestimmung(s, Sub(f)
                                          C(Of TabControl)(f, "TabControl1").SelectedIndex = 2
                                          C(Of Button)(f, "ButtonQuickAusdruck").PerformClick()
                                          Ergebnis(f)
                                      End Sub, Eingabe, Temperatur, Druck)
            End Using
        Finally
            Environment.CurrentDirectory = Vorher
        End Try
    End Sub

    '-- der Schnellausdruck der Ergebnisseite (Seite 3 von daten1) speichert die Zusammenfassung im Temp-Ordner und
    '-- druckt sie mit WordPad, das Process.Start im aktuellen Ordner findet: im Programmordner, aus dem das Programm startet
    '-- (Stand-in: <Datei>.prn); daten1 bleibt offen; die Werte stehen hinter den Beschriftungen der Textmappe (P0102V02.XLS)
    <Fact>
    Public Sub Schnellausdruck_SchreibtZusammenfassungUndAusdruck()
        Dim Offen As Boolean
        Schnellausdruck(Sub(f) Offen = f.Visible)
        Assert.True(Offen)
        Assert.True(File.Exists(Ordner & "P0102V02_Quick.RTF"))
        Assert.Matches("Armatur: +VA500 01 \.\.\. 10 G S", File.ReadAllText(Ordner & "P0102V02_Quick.prn"))
    End Sub

    '-- gleich nach Word neu druckt WORDDRUCKEN das neue Dokument (Stand-in: DRUCK_<Endung>.prn neben ihm)
    <Fact>
    Public Sub WordDrucken_GleichNachWordNeu_DrucktDasNeueDokument()
        Using s As New START
            s.Show()
            Application.DoEvents()
            Groessenbestimmung(s)
            SpeichernUndWordNeu(s, Ordner & "DRUCK." & Utility_DatenDateiEndung)
            C(Of ToolStrip)(s, "ToolStrip1").Items("ToolStripWORDDRUCKEN").PerformClick()
            UTILITYDatenUndWORDDateiENTSperren("")
        End Using
        Dim Druck As String = Ordner & "DRUCK_" & Utility_DatenDateiEndung & ".prn"
        Assert.True(File.Exists(Druck), String.Join(" / ", d.Meldungen))
        Assert.Contains("Armatur: VA500 01 ... 10 G S", File.ReadAllText(Druck))
    End Sub

    '-- Schritt 2 mit dem E-Antrieb AUMA (RB1_2): Stellzeit und Nennspannung stehen vor mit denen der Armatur (Stellzeit
    '-- ihres Satzes, 100 %); mit den eingegebenen 30 s und 90 % findet die Berechnung einen Antrieb der Tabelle (für den
    '-- Antriebskopf der Armatur, Beispieldaten); ein zweites Berechnen gibt dasselbe Zubehör (nicht zweimal)
    <Fact>
    Public Sub Antriebsbestimmung_AUMA_FindetAntriebMitEingegebenerStellzeitUndSpannung()
        Dim Vorgaben As String = "", Antrieb As String = "", Zubehoer As String = ""
        Using s As New START
            s.Show()
            Application.DoEvents()
            Groessenbestimmung(s)
            Schritt = Sub(f)
                          C(Of RadioButton)(f, "RB1_2").Checked = True
                          Vorgaben = C(Of TextBox)(f, "Text2_6").Text & "/" & C(Of TextBox)(f, "Text2_7").Text
                          For Each t As String In {"Text2_0=200", "Text2_1=40", "Text2_2=40", "Text2_3=40", "Text2_4=40", "Text2_5=40", "Text2_6=30", "Text2_7=90"}
                              C(Of TextBox)(f, t.Split("="c)(0)).Text = t.Split("="c)(1)
                          Next
                          f.ValidateChildren()                                         '-- die Felder verlassen
                          CType(C(Of ToolStrip)(f, "ToolStrip1").Items("ToolStripBerechnen"), ToolStripButton).PerformClick()
                          Zubehoer = bau.form7_antriebsonderheit
                          CType(C(Of ToolStrip)(f, "ToolStrip1").Items("ToolStripBerechnen"), ToolStripButton).PerformClick()
                          Antrieb = C(Of Label)(f, "LabelErg2_5").Text
                          CType(C(Of ToolStrip)(f, "ToolStrip1").Items("ToolStripEXIT"), ToolStripButton).PerformClick()
                      End Sub
            C(Of Button)(s, "btAntriebsbestimmung").PerformClick()
        End Using
        Assert.Equal("15.0/100", Vorgaben)
        Assert.True(bau.TeilBerechnet_3 = 2, String.Join(" / ", d.Meldungen))
        Assert.StartsWith("AUMA / SA 10.2", Antrieb)
        Assert.Equal(1, bau.form7_Agew)
        Assert.Equal(30.0F, bau.form7_werte1_6)
        Assert.Equal(90.0F, bau.form7_werte1_7)
        Assert.Contains("10.1 11", Zubehoer)
        Assert.Equal(Zubehoer, bau.form7_antriebsonderheit)
    End Sub

    '-- eine gespeicherte Größenbestimmung, nach einem neuen Start ohne Datei geladen (ToolStripLOAD): daten2 zeigt die
    '-- Antriebsköpfe der Armatur, und die Berechnung mit AUMA findet einen Antrieb
    <Fact>
    Public Sub Laden_NachNeuemStart_AntriebsbestimmungFindetAntrieb()
        Dim Koepfe As Integer = -1, Antrieb As String = ""
        d.Dateiname = Ordner & "LADEN." & Utility_DatenDateiEndung
        Using s As New START
            s.Show()
            Application.DoEvents()
            Groessenbestimmung(s)
            C(Of ToolStrip)(s, "ToolStrip1").Items("ToolStripSAVE").PerformClick()
            UTILITYDatenUndWORDDateiENTSperren("")
        End Using
        Programmstart()
        Using s As New START
            s.Show()
            Application.DoEvents()
            C(Of ToolStrip)(s, "ToolStrip1").Items("ToolStripLOAD").PerformClick()
            Schritt = Sub(f)
                          C(Of RadioButton)(f, "RB1_2").Checked = True
                          Koepfe = C(Of ListBox)(f, "LBAntriebskopfAUMA").Items.Count
                          For Each t As String In {"Text2_0=200", "Text2_1=40", "Text2_2=40", "Text2_3=40", "Text2_4=40", "Text2_5=40", "Text2_6=30", "Text2_7=90"}
                              C(Of TextBox)(f, t.Split("="c)(0)).Text = t.Split("="c)(1)
                          Next
                          f.ValidateChildren()
                          CType(C(Of ToolStrip)(f, "ToolStrip1").Items("ToolStripBerechnen"), ToolStripButton).PerformClick()
                          Antrieb = C(Of Label)(f, "LabelErg2_5").Text
                          CType(C(Of ToolStrip)(f, "ToolStrip1").Items("ToolStripEXIT"), ToolStripButton).PerformClick()
                      End Sub
            C(Of Button)(s, "btAntriebsbestimmung").PerformClick()
            UTILITYDatenUndWORDDateiENTSperren("")
        End Using
        Assert.True(Koepfe > 0, String.Join(" / ", d.Meldungen))
        Assert.StartsWith("AUMA / SA 10.2", Antrieb)
    End Sub

    '-- Schritt 1 mit dem ASTM-Werkstoff A-105 (RB1_1, erste Zeile von LB1_1) bei 200 °C und 40 barg: die Klassen der
    '-- ASTM-Armaturen (z.B. 2700) liegen in der ASME-Tabelle 1.1A; ein VA500 wird ohne Fehlermeldung gefunden, gespeichert und sein
    '-- Word-Dokument geschrieben, mit der erforderlichen Wanddicke des Schweißendes (ZMA/ZMP der Werkstoffdatei SA105.TXT);
    '-- die Klasse der Schweißenden (1.1A bei 200 °C: 40 barg zwischen CL 150 und CL 300) auf der Ergebnisseite und im
    '-- Dokument; #i1# und #ds1# sind gefüllt
    <Fact>
    Public Sub Groessenbestimmung_ASTM_A105_FindetVentilUndSchreibtWordDokument()
        Dim Datei As String = Ordner & "ASTM." & Utility_DatenDateiEndung
        Dim Klassen As String = ""
        Using s As New START
            s.Show()
            Application.DoEvents()
            Groessenbestimmung(s, Sub(f) Klassen = Trim(C(Of Label)(f, "ErgLabel_36").Text) & "/" & Trim(C(Of Label)(f, "ErgLabel_37").Text),
                               Sub(f)
                                   C(Of RadioButton)(f, "RB1_1").Checked = True
                                   C(Of ListBox)(f, "LB1_1").SelectedIndex = 0
                               End Sub)
            Assert.Empty(d.Meldungen)                                              '-- keine Fehlermeldung beim Berechnen
            SpeichernUndWordNeu(s, Datei)
            UTILITYDatenUndWORDDateiENTSperren("")
        End Using
        Assert.Equal("ASTM", Trim(bau.form2_Norm))
        Dim Dokument As String = Ordner & "ASTM_" & Utility_DatenDateiEndung & ".DOC"
        Assert.True(File.Exists(Dokument), String.Join(" / ", d.Meldungen))
        Assert.Contains("Armatur: VA500", File.ReadAllText(Dokument))
        Assert.Matches("Eintritt: .*Schweißende: .* erforderlich +\d+\.\d{3} mm .*CL 281  STD", File.ReadAllText(Dokument))
        Assert.Equal("281/281", Klassen)
        Assert.DoesNotMatch("#i1#|#ds1#", File.ReadAllText(Dokument))
    End Sub

    '-- 1.7335 bei 300 °C und 100 barg: die berechnete Druckstufe (DIN-Tabelle, Beispieldaten) steht auf der Ergebnisseite
    '-- und im Schnellausdruck
    <Fact>
    Public Sub Groessenbestimmung_17335_300Grad_100barg_BerechnetDruckstufe()
        Dim Stufe As String = Nothing
        Schnellausdruck(Sub(f) Stufe = C(Of Label)(f, "ErgLabel_4").Text,
                        Sub(f)
                            Dim l As ListBox = C(Of ListBox)(f, "LB1_0")
                            l.SelectedIndex = l.FindString("1.7335")
                        End Sub, "300", "100")
        Assert.Equal("160", Stufe)
        Assert.Matches("Berechnete Druckstufe: +PN 160", File.ReadAllText(Ordner & "P0102V02_Quick.prn"))
    End Sub

    '-- Nach Schritt 1 und 2, gespeichert: Word neu (ToolStripWORDNEU) fragt die Fußzeile (Optionen) und schreibt das
    '-- Dokument neben den Datensatz aus den mitgelieferten Vorlagen (Blatt 1 Armatur, Blatt 2 Antrieb, Bausteine); im
    '-- DIN-Dokument bleibt vor der Fußzeile keine Marke #...# offen, und die Fußzeile (Rahmen dateiname_1) steht ganz hinter den Blättern
    <Fact>
    Public Sub WordNeu_NachGroessenUndAntriebsbestimmung_SchreibtArmaturUndAntrieb()
        Dim Datei As String = Ordner & "WORD." & Utility_DatenDateiEndung
        Using s As New START
            s.Show()
            Application.DoEvents()
            Groessenbestimmung(s)
            HandradBestimmung(s)
            SpeichernUndWordNeu(s, Datei)
            UTILITYDatenUndWORDDateiENTSperren("")                                 '-- gesperrt wie die Datendatei
        End Using
        Dim Dokument As String = Ordner & "WORD_" & Utility_DatenDateiEndung & ".DOC"
        Assert.True(File.Exists(Dokument), String.Join(" / ", d.Meldungen))
        Dim Text As String = File.ReadAllText(Dokument)
        Assert.Contains("Armatur: VA500 01 ... 10 G S", Text)
        Assert.Contains("Außendurchmesser    17.20 mm", Text)
        Assert.Contains("Medium: Gas / Dampf ", Text)                              '-- der Mediumtext der Textmappe
        Assert.Contains("Handrad:   200.00 mm", Text)
        Dim Fuss As Integer = Text.IndexOf("{{dateiname_1}}#MKennung#{{/dateiname_1}}")
        Assert.True(Fuss > Text.IndexOf("Handrad:   200.00 mm"), Text)
        Assert.DoesNotMatch("#\w+#", Text.Substring(0, Fuss))
    End Sub

    '-- ein berechneter Datensatz mit Gewinde am Eintritt und Austritt wie Eintritt (wie ihn eine Datei mit diesem Anschluss
    '-- bringt): Word neu setzt für beide Seiten den Baustein Gewinde ein, nicht einen früheren Baustein oder den Bemerkungstext
    <Fact>
    Public Sub WordNeu_GewindeAnEinUndAustritt_SchreibtGewindeBausteine()
        Using s As New START
            s.Show()
            Application.DoEvents()
            Groessenbestimmung(s)
            bau.form2_ianschlussL(0) = 0
            bau.form2_ianschlussL(5) = -1
            SpeichernUndWordNeu(s, Ordner & "GEWINDE." & Utility_DatenDateiEndung)
            UTILITYDatenUndWORDDateiENTSperren("")
        End Using
        Dim Dokument As String = Ordner & "GEWINDE_" & Utility_DatenDateiEndung & ".DOC"
        Assert.True(File.Exists(Dokument), String.Join(" / ", d.Meldungen))
        Assert.Matches("Eintritt: .*Gewinde.*\nAustritt: .*Gewinde", File.ReadAllText(Dokument))
    End Sub

    '-- Schritt 1 nach Druckstufe (RB2_1) mit PN 40 und 1.0460: BerechGlobal1 prüft die Ventile gegen die gegebene Stufe
    '-- (ohne Auslegungstemperatur), findet ohne Meldung ein VA500; sein Word-Dokument zeigt die Stufe und die zulässige
    '-- Stufe des Ventils und hält vor der Fußzeile keine Marke #...# offen
    <Fact>
    Public Sub Groessenbestimmung_NachDruckstufe_PN40_FindetVentilUndSchreibtWordDokument()
        Dim Datei As String = Ordner & "PN40." & Utility_DatenDateiEndung
        Using s As New START
            s.Show()
            Application.DoEvents()
            Groessenbestimmung(s, Vorher:=Sub(f)
                                              C(Of RadioButton)(f, "RB2_1").Checked = True
                                              C(Of ListBox)(f, "LB2_0").SelectedIndex = 2   '-- PN 40
                                          End Sub)
            Assert.Empty(d.Meldungen)
            SpeichernUndWordNeu(s, Datei)
            UTILITYDatenUndWORDDateiENTSperren("")
        End Using
        Dim Text As String = File.ReadAllText(Ordner & "PN40_" & Utility_DatenDateiEndung & ".DOC")
        Assert.Matches("Druckstufe: PN 40  Zulässige Druckstufe: PN 400\b", Text)
        Assert.DoesNotMatch("#\w+#", Text.Substring(0, Text.IndexOf("{{dateiname_1}}")))
    End Sub

    '-- die Werkstoffliste, wie BABSY32 und P0101 sie öffnen (ShowDialog): alle mitgelieferten Werkstoffe, die Gruppe
    '-- "Schrauben" nur die Schraubenwerkstoffe; der Knopf der Leiste schließt sie
    <Fact>
    Public Sub Werkstoffliste_ZeigtDieMitgeliefertenWerkstoffe()
        Dim Alle As New List(Of String), Schrauben As New List(Of String)
        Schritt = Sub(f)
                      Dim l As ListBox = C(Of ListBox)(f, "ListBox2")
                      Alle.AddRange(l.Items.Cast(Of Object).Select(Function(x) Trim(Mid(CStr(x), 1, 40))))
                      C(Of ListBox)(f, "ListBox1").SelectedIndex = 2
                      Schrauben.AddRange(l.Items.Cast(Of Object).Select(Function(x) Trim(Mid(CStr(x), 1, 40))))
                      CType(C(Of ToolStrip)(f, "ToolStrip1").Items("ToolStripButton1"), ToolStripButton).PerformClick()
                  End Sub
        Uhr.Start()
        Using f As New WerkstoffListe
            Assert.Equal(DialogResult.No, f.ShowDialog())
        End Using
        Dim Index() As String = File.ReadAllLines(Utility_WerkIDX).Select(Function(z) Trim(Mid(z, 1, 40))).ToArray()
        Assert.Equal(Index.OrderBy(Function(x) x, StringComparer.Ordinal), Alle.OrderBy(Function(x) x, StringComparer.Ordinal))
        Assert.Contains("EN 1.0460 /A (#)", Alle)
        Assert.Contains("EN 1.7709 /A (O)", Schrauben)
        Assert.DoesNotContain("EN 1.0460 /A (#)", Schrauben)
    End Sub

    '-- die Spezifikationsliste zeigt die mitgelieferte Spezifikation
    <Fact>
    Public Sub Spezifikationsliste_ZeigtDieMitgelieferteSpezifikation()
        Dim Eintraege As New List(Of String)
        Schritt = Sub(f)
                      Eintraege.AddRange(C(Of ListBox)(f, "ListBox2").Items.Cast(Of Object).Select(Function(x) CStr(x)))
                      CType(C(Of ToolStrip)(f, "ToolStrip1").Items("ToolStripButton1"), ToolStripButton).PerformClick()
                  End Sub
        Uhr.Start()
        Using f As New Spezifikationsliste
            f.ShowDialog()
        End Using
        Assert.Equal({"EN 12516-2"}, Eintraege)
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
