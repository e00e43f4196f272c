Imports System.IO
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
    Private ReadOnly b As New Bediener

    Public Sub New()
        Ordner = P0100V04Tests.Vorbelegung()
        '-- Module1.Main ab "05:MAIN" bis vor Application.Run
        P0100V04Tests.MainHinterDerLizenzregel()
        d.Meldungen.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        b.Dispose()
        d.Dispose()
        Try
            Directory.Delete(Ordner, True)
        Catch
        End Try
    End Sub

    '-- Zeilen einer Liste der Ventilauswahl (Ventil), leer für eine Serie ohne Seite
    Private Shared Function Zeilen(ByVal f As Form, ByVal Name As String) As List(Of String)
        Dim lv As ListView = CType(f.Controls.Find(Name, True).FirstOrDefault(), ListView)
        If lv Is Nothing Then Return New List(Of String)
        Return lv.Items.Cast(Of ListViewItem).Select(Function(x) x.Text).ToList()
    End Function

    '-- Sattdampf 10 barg, 1000 kg/h (oder Gas, Medium 1) im Sortiment: sdaten1 (Sortiment, Medium), sdaten3
    '-- (sdaten2) (Daten), sdaten7 (Ventilauswahl, dort Tun); gibt die Zeilen der Listen je Serie (SM, SAPI, SDIN)
    Private Function Ventilauswahl(ByVal Sortiment As Integer, Optional ByVal Tun As Action(Of sdaten7) = Nothing, Optional ByVal Medium As Integer = 2) As Dictionary(Of String, List(Of String))
        Dim Listen As New Dictionary(Of String, List(Of String))
        Using f As New START
            f.Show()
            Application.DoEvents()
            b.Schritt(Of sdaten1)(Sub(s)
                                      Dim Zeile As ListViewItem = s.LV1.Items.Cast(Of ListViewItem).First(Function(x) Val(x.SubItems(3).Text) = Sortiment)
                                      Zeile.Focused = True
                                      Zeile.Selected = True
                                      s.List3.SelectedIndex = s.List3.Items.Cast(Of Object).ToList().FindIndex(Function(x) Val(Mid(x.ToString, 51)) = Medium)
                                      Bediener.Knopf(s.ToolBar1, 0)
                                  End Sub)
            b.Schritt(Of sdaten3)(Sub(s)
                                      s.Text1_0.Text = "10"
                                      s.Text1_3.Text = "1000"
                                      Bediener.Knopf(s.ToolBar1, 0)
                                  End Sub)
            b.Schritt(Of sdaten2)(AddressOf AuslegungTests.Gas)
            b.Schritt(Of sdaten7)(Sub(s)
                                      If Tun IsNot Nothing Then Tun(s)
                                      For Each n As String In {"SM", "SAPI", "SDIN"}
                                          Listen(n) = New List(Of String)
                                          For Each h As String In {"_O", "_C", "_B"}
                                              Listen(n).AddRange(Zeilen(s, "LV_" & n & h))
                                          Next
                                      Next
                                      Bediener.Knopf(s.ToolBar1, 0)
                                  End Sub)
            f.Button2.PerformClick()
            Assert.Equal(Sortiment, bau.form1_iSortiment)
            f.Button5.PerformClick()
            Assert.Equal(-1, If(Medium = 1, bau.form1_iMedium1_OK, bau.form1_iMedium2_OK))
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
                                     Bediener.Klick(s.CB2)
                                     Bediener.Klick(s.CB3)
                                     Bediener.Klick(s.CB4)
                                 End Sub)
        Assert.Contains(Einsetzbar, Function(z) z.StartsWith("SMC"))
        Assert.Contains(Einsetzbar, Function(z) z.StartsWith("SC ") And z.Contains(" D "))
        Assert.Contains(Einsetzbar, Function(z) z.StartsWith("SC ") And z.Contains("(Cl "))
        KeineLeerzeilen(l)
        Assert.Empty(d.Meldungen)
    End Sub

    '-- Gas (ANSI): SAPI und SDIN haben keine Ventile mit offener Haube ("O"), ihre Unterseite
    '-- wird entfernt; die dann gewählte zeigt ihre Ventile, sobald ihre Serie gewählt ist
    <Fact>
    Public Sub Ventilauswahl_Gas_GewaehlteUnterseiteZeigtIhreVentile()
        Dim Seiten As New List(Of String)
        Ventilauswahl(3, Sub(s)
                             For Each Seite In {(s.SAPI_TP, s.TCSAPI), (s.SDIN_TP, s.TCSDIN)}
                                 s.TabControl1.SelectedTab = Seite.Item1
                                 Seiten.Add(Seite.Item2.SelectedTab.Name & " " & Seite.Item2.SelectedTab.Visible & " " & (CType(Seite.Item2.SelectedTab.Controls(0), ListView).Items.Count > 0))
                             Next
                         End Sub, 1)
        Assert.Equal({"SAPI_HAUBE_TP2 True True", "SDIN_HAUBE_TP2 True True"}, Seiten)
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
                                     Bediener.Klick(s.CB4)
                                     Dauer = Uhr.ElapsedMilliseconds
                                 End Sub)
        Assert.NotEmpty(Einsetzbar("SM"))
        Assert.NotEmpty(Einsetzbar("SDIN"))
        Assert.True(Dauer < 20000, Dauer & " ms")
        KeineLeerzeilen(l)
        Assert.Empty(d.Meldungen)
    End Sub
End Class
