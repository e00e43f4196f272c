Imports System.IO
Imports System.Reflection
Imports Xunit
Imports BABSY32

''' <summary>
''' die Datenordner von BABSY32 unter dem Datenordner des Programms (KOMDATEN\ aus
''' UTILITYVorbelegung, unter Linux nicht in Grossbuchstaben): wechseln, umbenennen, löschen und die
''' Deckblattsuche, wie der Benutzer sie im Ordnerbaum (TreeView2) und auf der Registerkarte Suchen
''' auslöst.
''' </summary>
Public Class PfadeTests
    Implements IDisposable

    Private ReadOnly Name As String = "Projekt" & Guid.NewGuid().ToString("N").Substring(0, 8)
    Private Ordner As String

    Public Sub New()
        Utility_VBREGProgInit = "BABSY32_TESTS.INI"
        Utility_Sprache = 1
        DiaText.Dialogbelegen()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each o As String In Directory.GetDirectories(Utility_DefaultKomPfadDaten, Name & "*")
            Directory.Delete(o, True)
        Next
    End Sub

    Private Shared Sub Rufe(ByVal f As START, ByVal Methode As String, ByVal ParamArray Werte() As Object)
        GetType(START).GetMethod(Methode, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Werte)
    End Sub

    Private Shared Sub Ausloesen(ByVal c As Object, ByVal Methode As String, ByVal e As EventArgs)
        c.GetType().GetMethod(Methode, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    '-- wie Sub Main bis START; der Datenordner Name (mit einem Deckblatt) liegt im Datenordner des Programms.
    '-- Ist der Ordnerbaum gefüllt, zeigt "Aktualisieren" (ContextMenu3) alle Datenordner.
    Private Function Gestartet(Optional ByVal VorDemZeigen As Action(Of START) = Nothing) As START
        Dim LizenzNummer As String = "", Abgelaufen As String = ""
        MyWait = New WAIT
        UTILITYVorbelegung()
        UTILITYModulErlaubt(9999, 0, "BABSY32", LizenzNummer, Abgelaufen)
        Ordner = Utility_DefaultKomPfadDaten & Name & "\"
        Directory.CreateDirectory(Ordner)
        BABSY32Tests.Deckblatt(Ordner & "A.CSHEETV01", "", "Kunde Beta")
        Dim f As New START
        If VorDemZeigen IsNot Nothing Then VorDemZeigen(f)
        f.Show()
        f.TabControlBABSY.SelectedTab = f.TabPageVorhandeneDaten
        Do While f.BGW.IsBusy
            Application.DoEvents()
        Loop
        Rufe(f, "ContextMenu3_Aktualisieren_Click", Nothing, EventArgs.Empty)
        Return f
    End Function

    '-- der Knoten des Ordners Name im Ordnerbaum, mit der rechten Maustaste gewählt
    Private Function Knoten(ByVal f As START) As TreeNode
        Dim k As TreeNode = f.TreeView2.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(x) x.Text = Name)
        Dim p As Point = k.Bounds.Location + New Size(3, 3)
        Ausloesen(f.TreeView2, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, p.X, p.Y, 0))
        Return k
    End Function

    '-- beim Start füllt der Hintergrund-Thread (BGW) den Ordnerbaum: dessen Knoten und Breite (Anzeigemodus
    '-- LASTAKTIV) setzt der Thread des Fensters, und Label1_0 nennt danach den Anzeigemodus
    <Fact>
    Public Sub Start_fuelltDenOrdnerbaumImThreadDesFensters()
        Dim Fenster As Threading.Thread = Threading.Thread.CurrentThread, Fremd As New List(Of Boolean), Modus As String = ""
        Using d As New Dialoge, f As START = Gestartet(Sub(g)
                                                          AddHandler g.TreeView2.SizeChanged, Sub() Fremd.Add(Threading.Thread.CurrentThread IsNot Fenster)
                                                          AddHandler g.BGW.RunWorkerCompleted, Sub() Modus = g.Label1_0.Text
                                                      End Sub)
            Assert.Equal({False}, Fremd.Distinct())
            Assert.Equal(MDIALOG(1, 189) & "LASTAKTIV", Modus)
        End Using
    End Sub

    <Fact>
    Public Sub Datenordner_wechselnListetSeineDaten()
        Using d As New Dialoge, f As START = Gestartet()
            f.TreeView2.SelectedNode = Knoten(f)
            Ausloesen(f.TreeView2, "OnDoubleClick", EventArgs.Empty)
            Assert.True(Directory.Exists(Utility_KomPfadDaten))
            Assert.Equal({"A.CSHEETV01"}, f.LVReport.Items.Cast(Of ListViewItem).Select(Function(x) x.Text))
        End Using
    End Sub

    <Fact>
    Public Sub Datenordner_umbenennen()
        Using d As New Dialoge, f As START = Gestartet()
            Dim k As TreeNode = Knoten(f)
            Rufe(f, "ContextMenu3_Umbenennen_Click", Nothing, EventArgs.Empty)
            Ausloesen(f.TreeView2, "OnAfterLabelEdit", New NodeLabelEditEventArgs(k, Name & "Neu"))
            Assert.True(Directory.Exists(Utility_DefaultKomPfadDaten & Name & "Neu"))
            Assert.False(Directory.Exists(Ordner))
            Assert.Empty(d.Meldungen.Where(Function(x) x.Contains(Name)))
        End Using
    End Sub

    '-- das Deckblatt aus der Suche öffnen (wechselt in seinen Ordner), dann diesen Ordner löschen:
    '-- der Datenordner des Programms ist wieder der aktuelle (Anzeige, LastDir, Dateiliste)
    <Fact>
    Public Sub Datenordner_ausDerSucheGeoeffnetLoeschen_dieWurzelIstWiederAktuell()
        Dim LastDir As String = ""
        Using d As New Dialoge, f As START = Gestartet()
            f.TabControlBABSY.SelectedTab = f.TabPageSuchen
            f.RB1_0.Checked = True
            f.Text1_0.Text = "Beta"
            f.Button2.PerformClick()
            f.LVReport2.Items(0).Selected = True
            Ausloesen(f.LVReport2, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal({"A.CSHEETV01"}, f.LVReport.Items.Cast(Of ListViewItem).Select(Function(x) x.Text))
            Knoten(f)
            Rufe(f, "ContextMenu3_Loeschen_Click", Nothing, EventArgs.Empty)
            Assert.False(Directory.Exists(Ordner))
            UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_LastDir, "", LastDir)
            Assert.Equal({Utility_DefaultKomPfadDaten, Utility_DefaultKomPfadDaten, Utility_DefaultKomPfadDaten}, {Utility_KomPfadDaten, f.InfoLabel3.Text, LastDir})
            Assert.DoesNotContain("A.CSHEETV01", f.LVReport.Items.Cast(Of ListViewItem).Select(Function(x) x.Text))
        End Using
    End Sub

    '-- Suchen in Deckblättern: "Beta" steht in zwei der drei Deckblätter
    <Fact>
    Public Sub Deckblattsuche_findetBetaInZweiDeckblaettern()
        Using d As New Dialoge, f As START = Gestartet()
            Directory.CreateDirectory(Ordner & "Teil")
            BABSY32Tests.Deckblatt(Ordner & "Teil\B.CSHEETV01", "", "Kunde Beta GmbH")
            BABSY32Tests.Deckblatt(Ordner & "C.CSHEETV01", "", "Kunde Alpha")
            Rufe(f, "ContextMenu3_Aktualisieren_Click", Nothing, EventArgs.Empty)
            f.TabControlBABSY.SelectedTab = f.TabPageSuchen
            f.RB1_0.Checked = True
            f.Text1_0.Text = "Beta"
            f.Button2.PerformClick()
            Assert.Equal(2, f.LVReport2.Items.Cast(Of ListViewItem).Count(Function(x) x.SubItems(22).Text.Contains(Name)))
            '-- die Ordner-Spalte (21) nennt den Ordner des Deckblatts, nicht dessen Elternordner
            Assert.Contains(f.LVReport2.Items.Cast(Of ListViewItem), Function(x) x.SubItems(21).Text.TrimEnd("\"c, "/"c).EndsWith("Teil"))
        End Using
    End Sub

    '-- Suchen nur im Feld Kunde: ein doppeltes Leerzeichen zwischen den Wörtern findet kein fremdes Deckblatt
    <Fact>
    Public Sub Deckblattsuche_imFeldKundeMitDoppeltemLeerzeichen_findetNurBeta()
        Using d As New Dialoge, f As START = Gestartet()
            BABSY32Tests.Deckblatt(Ordner & "C.CSHEETV01", "", "Kunde Alpha")
            f.TabControlBABSY.SelectedTab = f.TabPageSuchen
            f.RB1_0.Checked = True
            f.CB1_3.Checked = True
            f.Text1_0.Text = "Beta  Gamma"
            f.Button2.PerformClick()
            Assert.Equal({"Kunde Beta"}, f.LVReport2.Items.Cast(Of ListViewItem).Where(Function(x) x.SubItems(22).Text.Contains(Name)).Select(Function(x) x.SubItems(3).Text.Trim()))
        End Using
    End Sub
End Class
