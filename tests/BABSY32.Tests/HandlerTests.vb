Imports System.IO
Imports System.Reflection
Imports Xunit
Imports BABSY32

''' <summary>
''' Die Ereignisse von START, wie der Code sie verbindet (Handles): Beenden, Optionen CB10-13,
''' Alle markieren/löschen, Modulstart einer Datendatei und Reporterstellung. Die Module sind
''' hier ein kleines Skript, das seine Argumente in eine Datei schreibt.
''' </summary>
Public Class HandlerTests
    Private ReadOnly Ordner As String

    Public Sub New()
        Ordner = Path.Combine(Path.GetTempPath(), "BABSY32.Handler." & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Ordner)
        Utility_VBREGProgInit = "BABSY32_TESTS.INI"
        Utility_Sprache = 1
        Utility_UserDarfPruefen = False                                    '-- ohne Lizenzdaten kein Prüfrecht
        DiaText.Dialogbelegen()
    End Sub

    '-- ein Ereignis auslösen wie ein Mausklick (OnClick, OnDoubleClick)
    Private Shared Sub Ausloesen(ByVal c As Object, ByVal Name As String)
        c.GetType().GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(EventArgs)}, Nothing).Invoke(c, {EventArgs.Empty})
    End Sub

    Private Shared Sub Rufe(ByVal f As START, ByVal Name As String, ByVal ParamArray Werte() As Object)
        GetType(START).GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Werte)
    End Sub

    '-- ein "Modul": Skript, das seine Argumente nach <Name>.ARG schreibt
    Private Sub Modul(ByVal Name As String)
        File.WriteAllText(Ordner & Name & ".EXE", "#!/bin/sh" & vbLf & "echo ""$1|$2|$3"" > """ & Ordner & Name & ".ARG""" & vbLf)
        Process.Start("chmod", "+x """ & Ordner & Name & ".EXE""").WaitForExit()
    End Sub

    Private Function Argumente(ByVal Name As String) As String
        For i As Integer = 1 To 100
            If File.Exists(Ordner & Name & ".ARG") AndAlso File.ReadAllText(Ordner & Name & ".ARG") <> "" Then Return File.ReadAllText(Ordner & Name & ".ARG").Trim()
            Threading.Thread.Sleep(100)
        Next
        Return ""
    End Function

    Private Shared Sub Datendatei(ByVal Datei As String, ByVal Endung As String)
        Dim Satz As New gurkeCSHEET
        Satz.Initialize()
        Satz.ProgName = Endung & ".EXE"
        Satz.DatenDateiEndung = Endung
        Satz.Berechnet = 1
        Dim fn As Integer = FreeFile()
        FileOpen(fn, Datei, OpenMode.Binary)
        FilePut(fn, Satz)
        FileClose(fn)
    End Sub

    '-- Modulbaum (CSHEETV01, TMODULV01 im Programmordner) und die Datendateien A.CSHEETV01, C.TMODULV01
    Private Function Launcher(Optional ByVal Daten As String = "") As START
        Utility_ProgPfad = Ordner
        Utility_DatenbankBabsy32Prg = Ordner & "BABSY32.PRG"
        File.WriteAllLines(Utility_DatenbankBabsy32Prg, {
            ("#01 CSHEETV01").PadRight(91) & "<PROGPFAD>CSHEETV01.EXE".PadRight(41) & "0900",
            ("#01 TMODULV01").PadRight(91) & "<PROGPFAD>TMODULV01.EXE".PadRight(41) & "0910"})
        Datendatei(Ordner & "A.CSHEETV01", "CSHEETV01")
        Datendatei(Ordner & "C.TMODULV01", "TMODULV01")
        Utility_KomPfadDaten = If(Daten = "", Ordner, Daten)
        Dim f As New START
        Rufe(f, "VorhandeneModule", "LOAD")
        Rufe(f, "VorhandeneDaten", "AKTUALISIEREN", 0)
        Return f
    End Function

    '-- wie Sub Main (Vorbelegung, Lizenzregel), dann START mit dem Modulbaum und den Daten wie Launcher,
    '-- gezeigt auf der Registerkarte "Vorhandene Daten"
    Private Function Gestartet(Optional ByVal Daten As String = "") As START
        Dim LizenzNummer As String = "", Abgelaufen As String = ""
        MyWait = New WAIT
        UTILITYVorbelegung()
        UTILITYModulErlaubt(9999, 0, "BABSY32", LizenzNummer, Abgelaufen)
        Dim f As START = Launcher(Daten)
        f.Show()
        f.TabControlBABSY.SelectedTab = f.TabPageVorhandeneDaten
        Return f
    End Function

    <Fact>
    Public Sub Beenden_schliesstUndGibtDasEreignisFrei()
        Using d As New Dialoge
            Dim f As START = Launcher()
            f.Show()
            Application.DoEvents()
            f.ToolStripEXIT.PerformClick()
            Assert.True(f.IsDisposed)
            Assert.True(myAbortAllThreads)
            Assert.True(myAutoResetEvent.WaitOne(0))                       '-- das nächste Schliessen wartet nicht
            myAutoResetEvent.Set()
        End Using
    End Sub

    <Fact>
    Public Sub OptionenCB10bis13_genauEineGewaehlt()
        Using f As New START
            f.CB12.Checked = True
            Assert.Equal({False, False, True, False}, {f.CB10.Checked, f.CB11.Checked, f.CB12.Checked, f.CB13.Checked})
            f.CB12.Checked = False                                         '-- die gewählte lässt sich nicht abwählen
            Assert.True(f.CB12.Checked)
            f.CB13.Checked = True
            Assert.Equal({False, False, False, True}, {f.CB10.Checked, f.CB11.Checked, f.CB12.Checked, f.CB13.Checked})
            Assert.True(f.LVReport1.CheckBoxes)
        End Using
    End Sub

    <Fact>
    Public Sub AlleMarkierenUndLoeschen()
        Using f As START = Launcher()
            f.CB2.Checked = True
            Assert.True(f.GB1.Enabled And f.LVReport.CheckBoxes)
            Ausloesen(f.Button4, "OnClick")
            Assert.Equal(2, f.LVReport.CheckedItems.Count)
            Ausloesen(f.Button5, "OnClick")
            Assert.Equal(0, f.LVReport.CheckedItems.Count)
        End Using
    End Sub

    <Fact>
    Public Sub DoppelklickStartetDasModulMitDerDatendatei()
        Modul("TMODULV01")
        Using d As New Dialoge, f As START = Launcher()
            Assert.NotEqual(IntPtr.Zero, f.LVReport.Handle)                  '-- Mono führt SelectedItems erst mit dem Fenster
            f.LVReport.Items(1).Selected = True
            Ausloesen(f.LVReport, "OnDoubleClick")
            Assert.Equal(Ordner & "C.TMODULV01|BABSY32|0", Argumente("TMODULV01"))
            Assert.Empty(d.Meldungen)
        End Using
    End Sub

    '-- nach den Schritten von Sub Main (Lizenzregel: Deckblatt und Report immer erlaubt) zeigt START
    '-- die Reporterstellung; zwei markierte Dokumente gehen als REPORTDATEN an REPORTV01
    <Fact>
    Public Sub Reporterstellung_nachDemStartSichtbarUndStartetREPORTV01MitDenMarkierten()
        Modul("REPORTV01")
        Using d As New Dialoge
            Using f As START = Gestartet()
                Assert.True(f.cbReporterstellung.Visible And f.Button6.Visible)
                f.cbReporterstellung.Checked = True
                f.LVReport.Items(0).Checked = True
                Ausloesen(f.Button6, "OnClick")
                Assert.Contains(MDIALOG(1, 67), d.Meldungen)                     '-- nur das Deckblatt markiert
                Ausloesen(f.Button4, "OnClick")
                Ausloesen(f.Button6, "OnClick")
                Assert.Equal(Ordner & "A.REPORTV01|BABSY32|0", Argumente("REPORTV01"))
                Dim Wert As String = ""
                UTILITYLeseVBREG("", "REPORTDATEN", "R001_S008", "", Wert)
                Assert.Equal(Ordner & "C.TMODULV01", Wert)
                UTILITYLeseVBREG("", "REPORTDATEN", "R002_S000", "x", Wert)
                Assert.Equal("", Wert)
            End Using
        End Using
    End Sub

    '-- ein Mausereignis auf der Zeile Nr der Liste
    Private Shared Sub Maus(ByVal Liste As ListView, ByVal Name As String, ByVal Nr As Integer, ByVal Taste As MouseButtons)
        Dim p As Point = Liste.Items(Nr).Bounds.Location + New Size(5, 3)
        GetType(Control).GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Liste, {New MouseEventArgs(Taste, 1, p.X, p.Y, 0)})
    End Sub

    Private Shared Function Eintraege(ByVal m As Menu) As String()
        Return m.MenuItems.Cast(Of MenuItem).Select(Function(x) x.Text & If(x.Enabled, "", "(aus)")).ToArray()
    End Function

    '-- LVReport.MouseDown, LVReport1.MouseDown: die rechte Taste wählt die Zeile und füllt ihr Menü,
    '-- bevor die Liste es zeigt; MouseUp zeigt es nicht noch einmal
    <Fact>
    Public Sub RechteMaustaste_waehltDieZeileUndFuelltIhrMenueEinmal()
        File.WriteAllText(Ordner & "A_CSHEETV01.DOC", "Deckblatt")
        Using d As New Dialoge, f As START = Gestartet()
            Dim Gezeigt As Integer = 0
            AddHandler f.LVReport.ContextMenu.Popup, Sub() Gezeigt += 1
            Maus(f.LVReport, "OnMouseDown", 1, MouseButtons.Right)
            Assert.Equal("C.TMODULV01", f.LVReport.SelectedItems(0).Text)
            Assert.Equal({MDIALOG(1, 24), MDIALOG(1, 25) & "(aus)", MDIALOG(1, 43), "-", MDIALOG(1, 166)}, Eintraege(f.LVReport.ContextMenu))
            Maus(f.LVReport, "OnMouseDown", 0, MouseButtons.Right)
            Assert.Equal(MDIALOG(1, 25), Eintraege(f.LVReport.ContextMenu)(1))   '-- A hat ein Worddokument
            Maus(f.LVReport, "OnMouseUp", 0, MouseButtons.Right)
            Assert.Equal(0, Gezeigt)
            f.TabControlBABSY.SelectedTab = f.TabPageWordDokumente
            Maus(f.LVReport1, "OnMouseDown", 0, MouseButtons.Right)
            Assert.Equal({MDIALOG(1, 25) & "(aus)"}, Eintraege(f.LVReport1.ContextMenu))   '-- C.TMODULV01 ohne Worddokument
        End Using
    End Sub

    '-- jede Zeile der WORD-Dokumente zeigt ihre eigenen Angaben (das Deckblatt A steht nur in der
    '-- Liste der Datendateien, C.TMODULV01 dort in der zweiten Zeile)
    <Fact>
    Public Sub WordDokumente_jedeZeileZeigtIhreAngaben()
        Using d As New Dialoge, f As START = Gestartet()
            f.TabControlBABSY.SelectedTab = f.TabPageWordDokumente
            Dim Zeile As ListViewItem = f.LVReport1.Items.Cast(Of ListViewItem).Single()
            Assert.Equal("C.TMODULV01", Zeile.Text)
            Assert.Equal(Zeile.Bounds.Top, Zeile.SubItems(2).Bounds.Top)
        End Using
    End Sub

    '-- LVReport.Enter/LVReport1.Enter: ohne gewählte Zeile wird die erste gewählt;
    '-- SelectedIndexChanged: der Tooltip nennt Datendatei und Worddatei der gewählten Zeile
    <Fact>
    Public Sub ListeBekommtDenFokus_ersteZeileGewaehltUndTooltipNenntIhreDateien()
        Using d As New Dialoge, f As START = Gestartet()
            For Each Liste As ListView In {f.LVReport, f.LVReport1}
                f.TabControlBABSY.SelectedTab = If(Liste Is f.LVReport, f.TabPageVorhandeneDaten, f.TabPageWordDokumente)
                Liste.SelectedItems.Clear()
                Ausloesen(Liste, "OnEnter")
                Assert.True(Liste.Items(0).Selected)
                Assert.Equal(MDIALOG(1, 40) & " " & Ordner & Liste.Items(0).Text & Utility_NL & MDIALOG(1, 41) & " " & MDIALOG(1, 42), f.ToolTip1.GetToolTip(Liste))
            Next
        End Using
    End Sub

    '-- LVReport.AfterLabelEdit: "Umbenennen" gibt den Namen zur Bearbeitung frei; der neue Name gilt für
    '-- die Datendatei (mit ihrer Endung) und ihr Worddokument
    <Fact>
    Public Sub Umbenennen_benenntDatendateiUndWorddokumentUm()
        File.WriteAllText(Ordner & "A_CSHEETV01.DOC", "Deckblatt")
        Using d As New Dialoge, f As START = Gestartet()
            Maus(f.LVReport, "OnMouseDown", 0, MouseButtons.Right)
            f.LVReport.ContextMenu.MenuItems(2).PerformClick()
            Assert.True(f.LVReport.LabelEdit)
            f.LVReport.GetType().GetMethod("OnAfterLabelEdit", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.LVReport, {New LabelEditEventArgs(0, "Pumpe")})
            Assert.True(File.Exists(Ordner & "Pumpe.CSHEETV01") And File.Exists(Ordner & "Pumpe_CSHEETV01.DOC"))
            Assert.False(File.Exists(Ordner & "A.CSHEETV01") Or File.Exists(Ordner & "A_CSHEETV01.DOC"))
            Assert.Equal({"C.TMODULV01", "Pumpe.CSHEETV01"}, f.LVReport.Items.Cast(Of ListViewItem).Select(Function(x) x.Text))
        End Using
    End Sub

    '-- bedient ein modales Fenster des Typs T, sobald es sichtbar ist
    Private Class Fenster(Of T As Form)
        Implements IDisposable
        Private WithEvents Uhr As New Timer With {.Interval = 100}
        Private ReadOnly Aktion As Action(Of T)
        Public Gesehen As Integer

        Public Sub New(ByVal a As Action(Of T))
            Aktion = a
            Uhr.Start()
        End Sub

        Private Sub Uhr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Uhr.Tick
            Dim f As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
            If f Is Nothing Then Exit Sub
            Uhr.Stop()
            Gesehen += 1
            Aktion(f)
            Uhr.Start()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Uhr.Dispose()
        End Sub
    End Class

    '-- ToolStripMATERIALERSTELLEN: die Werkstoff-Verwaltung zeigt die Werkstoffliste der Materialdatenbank
    <Fact>
    Public Sub WerkstoffVerwaltung_zeigtDieWerkstoffliste()
        Dim Werkstoffe As New List(Of String)
        Using d As New Dialoge, w As New Fenster(Of WerkstoffListe)(Sub(x)
                                                                       Werkstoffe.AddRange(x.ListBox2.Items.Cast(Of String))
                                                                       x.Close()
                                                                   End Sub), f As START = Gestartet()
            Utility_WerkIDX = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../bin/SYSTEM/MATERIAL/ALLE_WERK.IDX"))
            f.ToolStripMATERIALERSTELLEN.PerformClick()
            Assert.Equal(1, w.Gesehen)
            Assert.Contains(Werkstoffe, Function(x) x.StartsWith("EN 1.4122"))   '-- ein mitgeliefertes Beispiel
        End Using
    End Sub

    '-- "FAQ" zeigt die Einträge der mitgelieferten BABSY32_DE_FQA.XLS (Programmordner bin/, Beispieldaten)
    <Fact>
    Public Sub FAQ_zeigtDieMitgeliefertenEintraege()
        Dim Eintraege As New List(Of String)
        Using d As New Dialoge, w As New Fenster(Of InfoFQA)(Sub(x)
                                                                Eintraege.AddRange(x.LV1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text))
                                                                x.Close()
                                                            End Sub), f As START = Gestartet()
            '-- Programm ist hier der Test-Runner: Ordner und Name, die UTILITYVorbelegung BABSY32.EXE in bin/ gibt
            Utility_ProgPfadSystemHilfe = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../bin/SYSTEM/HILFE")) & Path.DirectorySeparatorChar
            Utility_ProgName_OhneEndung = "BABSY32_"
            Utility_Sprache = 1
            f.ToolStripFAQ.PerformClick()
            Assert.Equal(1, w.Gesehen)
            Assert.Contains("..\GRUNDLAGEN\BABSY32_S01_GL.RTF", Eintraege)
        End Using
    End Sub

    '-- beim Start zeigt BABSY32 die ungelesenen Nachrichten aus BABSY32_NEWS.DAT; eine Nachricht nur
    '-- für einen anderen Benutzer, dessen Name den eigenen enthält, ist nicht dabei
    <Fact>
    Public Sub News_beimStartNurDieNachrichtenDesBenutzers()
        Dim Betreffe As New List(Of String)
        Using d As New Dialoge
            MyWait = New WAIT
            UTILITYVorbelegung()
            Dim Benutzer As String = UCase(If(Utility_NWUserName = "-/-", Utility_UserName, Utility_NWUserName))
            Dim News As String = Utility_ProgPfadDaten & "BABSY32_NEWS.DAT"
            File.WriteAllLines(News, {"1|01.02.2026|Fuer alle", "2|02.02.2026|Fuer einen anderen~" & Benutzer & "HOFER", "3|03.02.2026|Fuer mich~MUELLER " & Benutzer})
            Try
                Using w As New Fenster(Of InfoNews)(Sub(x)
                                                        Betreffe.AddRange(x.LV1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
                                                        x.Close()
                                                    End Sub), f As START = Gestartet()
                    Assert.Equal(1, w.Gesehen)
                End Using
            Finally
                File.Delete(News)
            End Try
        End Using
        Assert.Equal({"Fuer alle", "Fuer mich"}, Betreffe)
    End Sub

    '-- "Als geprüft kennzeichnen" gibt es nur mit dem Recht REPORTPRUEFEN; es zeigt die PDF-Optionen
    '-- zur Kopie des Worddokuments; mit "In PDF-Report übernehmen" werden Prüfer und Datum in die Kopie
    '-- geschrieben und sie wird gedruckt (PDF-Report)
    <Fact>
    Public Sub AlsGeprueftKennzeichnen_schreibtPrueferUndDatumUndDrucktDenReport()
        Dim Name As String = "G" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim Eintrag As String = ""
        Dim Daten As String
        Using d As New Dialoge
            MyWait = New WAIT
            UTILITYVorbelegung()
            Daten = Utility_DefaultKomPfadDaten & Name & "\"                  '-- ein Datenordner des Programms
            Directory.CreateDirectory(Daten)
            Datendatei(Daten & Name & ".CSHEETV01", "CSHEETV01")
            File.WriteAllText(Daten & Name & "_CSHEETV01.DOC", "{{Variable FIRST_CREATE03=<leer>}}" & vbLf & "Deckblatt" & vbLf)
            Using i As New Fenster(Of INFO)(Sub(x) x.Button1.PerformClick()),
                  p As New Fenster(Of PruefOptionen)(Sub(x)
                                                         Eintrag = x.Eintrag(1).Text
                                                         x.CB1.Checked = True
                                                         x.Button1.PerformClick()
                                                     End Sub),
                  f As START = Gestartet(Daten)
                Maus(f.LVReport, "OnMouseDown", 0, MouseButtons.Right)
                Assert.DoesNotContain(MDIALOG(1, 86), Eintraege(f.LVReport.ContextMenu))
                '-- hinter der Regel: das Prüfrecht, wie UTILITYModulErlaubt es aus "[PRUEFEN]=1" der Lizenzdaten setzt
                Utility_UserDarfPruefen = True
                Maus(f.LVReport, "OnMouseDown", 0, MouseButtons.Right)
                Assert.Equal(MDIALOG(1, 86), Eintraege(f.LVReport.ContextMenu)(2))
                f.LVReport.ContextMenu.MenuItems(2).PerformClick()
                Assert.Equal(1, p.Gesehen)
            End Using
        End Using
        Directory.Delete(Daten, True)
        Assert.Equal("<leer>", Eintrag)
        Dim Druck As String = File.ReadAllText(Utility_Lokal_Babsy32TempDir & Name & "_CSHEETV01.prn")
        File.Delete(Utility_Lokal_Babsy32TempDir & Name & "_CSHEETV01.prn")
        Assert.Contains("Deckblatt", Druck)
        Assert.Contains(UDIALOG(8, 9) & ": " & Utility_Benutzer(0) & " " & Format(Now, "dd.MM.yy"), Druck)
        Assert.False(File.Exists(Utility_Lokal_Babsy32TempDir & Name & "_CSHEETV01.DOC"))   '-- die Kopie ist wieder weg
    End Sub
End Class
