Imports Xunit
Imports P0102V02

Partial Public Class HandlerTests

    '-- Schritt 1 (btGroessenbestimmung) mit den Eingaben von Eingabe: Berechnen, dann EXIT; gibt die Zahl der Ventile in LV1
    Private Function GefundeneVentile(ByVal Eingabe As Action(Of Form)) As Integer
        Dim Ventile As Integer = -1
        Schritt = Sub(f)
                      Eingabe(f)
                      CType(C(Of ToolStrip)(f, "ToolStrip1").Items("ToolStripBerechnen"), ToolStripButton).PerformClick()
                      Ventile = C(Of ListView)(f, "LV1").Items.Count
                      CType(C(Of ToolStrip)(f, "ToolStrip1").Items("ToolStripEXIT"), ToolStripButton).PerformClick()
                  End Sub
        Uhr.Start()
        Using s As New START
            s.Show()
            Application.DoEvents()
            C(Of Button)(s, "btGroessenbestimmung").PerformClick()
        End Using
        Return Ventile
    End Function

    '-- 1.7335 bei 350 °C und 100 barg: die Schrauben 1.7709 und das Bauteil 1.4313 (Bauteiltemperatur 175 °C) haben in
    '-- den mitgelieferten Werkstoffdaten (Beispieldaten) keinen Festigkeitskennwert; ein solches Bauteil ist nicht
    '-- einsetzbar (Fehler 100), also findet Schritt 1 kein Ventil und meldet es
    <Fact>
    Public Sub Groessenbestimmung_BauteilOhneFestigkeitskennwert_FindetKeinVentil()
        Dim Ventile As Integer = GefundeneVentile(Sub(f)
                                                      Dim l As ListBox = C(Of ListBox)(f, "LB1_0")
                                                      l.SelectedIndex = l.FindString("1.7335")
                                                      C(Of TextBox)(f, "Text1_0").Text = "350"
                                                      C(Of TextBox)(f, "Text1_1").Text = "100"
                                                      C(Of TextBox)(f, "Text1_2").Text = "17.2"
                                                      C(Of TextBox)(f, "Text1_3").Text = "10"
                                                      C(Of TextBox)(f, "Text1_4").Text = "3.6"
                                                  End Sub)
        Assert.Equal(0, Ventile)
        Assert.Contains(d.Meldungen, Function(m) m.StartsWith(MDIALOG(2, 132)))
        Assert.NotEqual(2, bau.TeilBerechnet_0)
    End Sub

    '-- Schritt 1 mit einem Schweißende, von dem nur der Außendurchmesser eingegeben ist: das Berechnen meldet, dass
    '-- mindestens zwei der drei Maße nötig sind, und findet kein Ventil
    <Fact>
    Public Sub Groessenbestimmung_SchweissendeNurAussendurchmesser_MeldetZweiMasse()
        Dim Ventile As Integer = GefundeneVentile(Sub(f)
                                                      C(Of TextBox)(f, "Text1_0").Text = "200"
                                                      C(Of TextBox)(f, "Text1_1").Text = "40"
                                                      C(Of TextBox)(f, "Text1_2").Text = "17.2"
                                                  End Sub)
        Assert.Contains(MDIALOG(2, 58), d.Meldungen)
        Assert.Equal(0, Ventile)
    End Sub

End Class
