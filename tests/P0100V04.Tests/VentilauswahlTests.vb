Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports P0100V04

''' <summary>
''' Die Ventilauswahl (sdaten7) wie der Anwender sie erreicht: START, Button2 (sdaten1: Sortiment,
''' Medium), Button5 (Auslegungsdaten), Button6 (Ventilauswahl); hinter der Lizenzregel wie
''' P0100V04Tests, auf den Tabellen der Serien, die Main lädt.
''' </summary>
Public Class VentilauswahlTests
    Implements IDisposable

    Private ReadOnly Ordner As String
    Private ReadOnly d As New Dialoge

    Public Sub New()
        Ordner = Path.Combine(Path.GetTempPath(), "P0100V04.Tests." & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Ordner)
        Utility_VBREGProgInit = "P0100V04_TESTS.INI"
        MyWait = New WAIT
        If MyWaitGlobal.IsDisposed Then MyWaitGlobal = New WAIT
        Assert.NotEqual(0, UTILITYVorbelegung())
        Utility_Lokal_Babsy32TempDir = Ordner
        Utility_TEMPDateiAllInfo = Ordner & "ALLINFO_P0100V04.LOG"
        Utility_DefaultKomPfadDaten = Ordner
        Utility_KomPfadDaten = Ordner
        Utility_AktuelleDatendatei = ""
        Utility_MussModulGespeichertWerden = False
        ENDruckstufenDatenbank = Ordner & "P0100V04_ENDS.DAT"
        '-- Suchbereich der Druckstufendatei wie beim Programmstart (P0100V04Tests.Tabellen_ENDruckstufen_1_0619 lässt ihn gesetzt)
        P0100ENDSDatenfeldVon = 0
        P0100ENDSDatenfeldBis = 0
        '-- Module1.Main ab "05:MAIN" bis vor Application.Run
        P0100V04Tests.MainHinterDerLizenzregel()
        d.Meldungen.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        d.Dispose()
        Try
            Directory.Delete(Ordner, True)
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

    Private Shared Sub Knopf(ByVal f As Form, ByVal Nr As Integer)
        Dim t As ToolBar = CType(f.Controls.Find("ToolBar1", True)(0), ToolBar)
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(t, {New ToolBarButtonClickEventArgs(t.Buttons(Nr))})
    End Sub

    Private Shared Sub Klick(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Private Shared Sub Eingeben(ByVal c As Control, ByVal Wert As String)
        c.Text = Wert
        GetType(Control).GetMethod("OnValidating", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New CancelEventArgs})
    End Sub

    '-- Zeilen einer Liste der Ventilauswahl (Ventil), leer für eine Serie ohne Seite
    Private Shared Function Zeilen(ByVal f As Form, ByVal Name As String) As List(Of String)
        Dim lv As ListView = CType(f.Controls.Find(Name, True).FirstOrDefault(), ListView)
        If lv Is Nothing Then Return New List(Of String)
        Return lv.Items.Cast(Of ListViewItem).Select(Function(x) x.Text).ToList()
    End Function

    '-- Sattdampf 10 barg, 1000 kg/h im Sortiment: sdaten1 (Sortiment, Medium), sdaten3 (Daten),
    '-- sdaten7 (Ventilauswahl, dort Tun); gibt die Zeilen der Listen je Serie (SM, SAPI, SDIN)
    Private Function Ventilauswahl(ByVal Sortiment As Integer, Optional ByVal Tun As Action(Of sdaten7) = Nothing) As Dictionary(Of String, List(Of String))
        Dim Listen As New Dictionary(Of String, List(Of String))
        Using f As New START
            f.Show()
            Application.DoEvents()
            Wenn(Of sdaten1)(Sub(s)
                                 Dim lv As ListView = CType(s.Controls.Find("LV1", True)(0), ListView)
                                 Dim Zeile As ListViewItem = lv.Items.Cast(Of ListViewItem).First(Function(x) Val(x.SubItems(3).Text) = Sortiment)
                                 Zeile.Focused = True
                                 Zeile.Selected = True
                                 Dim l3 As ListBox = CType(s.Controls.Find("List3", True)(0), ListBox)
                                 l3.SelectedIndex = l3.Items.Cast(Of Object).ToList().FindIndex(Function(x) Val(Mid(x.ToString, 51)) = 2)
                                 Knopf(s, 0)
                             End Sub)
            f.Button2.PerformClick()
            Assert.Equal(Sortiment, bau.form1_iSortiment)
            Wenn(Of sdaten3)(Sub(s)
                                 Eingeben(s.Text1_0, "10")
                                 Eingeben(s.Text1_3, "1000")
                                 Knopf(s, 0)
                             End Sub)
            f.Button5.PerformClick()
            Assert.Equal(-1, bau.form1_iMedium2_OK)
            Wenn(Of sdaten7)(Sub(s)
                                 If Tun IsNot Nothing Then Tun(s)
                                 For Each n As String In {"SM", "SAPI", "SDIN"}
                                     Listen(n) = New List(Of String)
                                     For Each h As String In {"_O", "_C", "_B"}
                                         Listen(n).AddRange(Zeilen(s, "LV_" & n & h))
                                     Next
                                 Next
                                 Knopf(s, 0)
                             End Sub)
            f.Button6.PerformClick()
            Utility_MussModulGespeichertWerden = False
            f.Close()
        End Using
        Return Listen
    End Function

    '-- ein Eintrag ohne Tabellenzeile (kein Sitzkennbuchstabe, DN 0) ist kein Ventil
    Private Shared Sub KeineLeerzeilen(ByVal Listen As Dictionary(Of String, List(Of String)))
        For Each kv In Listen
            Assert.DoesNotContain(kv.Value, Function(z) z.Contains(" - 0 - 0"))
        Next
    End Sub

    '-- ANSI-Anschluss (Sortiment 3): SM, SAPI und SDIN sind einsetzbar; auch mit allen vier Filtern
    '-- keine Leerzeilen der Mustertabellen
    <Fact>
    Public Sub Ventilauswahl_SattdampfANSI_ZeigtSMSAPIundSDIN()
        Dim Einsetzbar As New List(Of String)
        Dim l = Ventilauswahl(3, Sub(s)
                                     Einsetzbar.AddRange(Zeilen(s, "LV_SM_C"))
                                     Einsetzbar.AddRange(Zeilen(s, "LV_SAPI_C"))
                                     Einsetzbar.AddRange(Zeilen(s, "LV_SDIN_C"))
                                     Klick(s.CB2)
                                     Klick(s.CB3)
                                     Klick(s.CB4)
                                 End Sub)
        Assert.Contains(Einsetzbar, Function(z) z.StartsWith("SMC"))
        Assert.Contains(Einsetzbar, Function(z) z.StartsWith("SC ") And z.Contains(" D "))
        Assert.Contains(Einsetzbar, Function(z) z.StartsWith("SC ") And z.Contains("(Cl "))
        KeineLeerzeilen(l)
        Assert.Empty(d.Meldungen)
    End Sub

    '-- DIN-Anschluss (Sortiment 9): ohne Auslegungsdaten für Festigkeit (leere Felder) sind SM und SDIN
    '-- einsetzbar (Werkstoffprüfung nach EN 1092-1 bei 188 °C); der Filter "fehlerhafte Ventile" füllt
    '-- in Sekunden und ohne Leerzeilen der DIN-Tabelle
    <Fact>
    Public Sub Ventilauswahl_SattdampfDIN_SMundSDINeinsetzbar_FehlerfilterInSekunden()
        Dim Dauer As Long = 0
        Dim Einsetzbar As New Dictionary(Of String, List(Of String))
        Dim l = Ventilauswahl(9, Sub(s)
                                     Einsetzbar("SM") = Zeilen(s, "LV_SM_C")
                                     Einsetzbar("SDIN") = Zeilen(s, "LV_SDIN_O")
                                     Dim Uhr = Stopwatch.StartNew()
                                     Klick(s.CB4)
                                     Dauer = Uhr.ElapsedMilliseconds
                                 End Sub)
        Assert.NotEmpty(Einsetzbar("SM"))
        Assert.NotEmpty(Einsetzbar("SDIN"))
        Assert.True(Dauer < 20000, Dauer & " ms")
        KeineLeerzeilen(l)
        Assert.Empty(d.Meldungen)
    End Sub
End Class
