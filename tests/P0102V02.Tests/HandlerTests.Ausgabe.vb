Imports Xunit
Imports P0102V02

Partial Public Class HandlerTests

    '-- Schritt 1 mit einem Schweißende, von dem nur der Außendurchmesser eingegeben ist: das Berechnen meldet, dass
    '-- mindestens zwei der drei Maße nötig sind, und findet kein Ventil
    <Fact>
    Public Sub Groessenbestimmung_SchweissendeNurAussendurchmesser_MeldetZweiMasse()
        Dim Ventile As Integer = -1
        Schritt = Sub(f)
                      C(Of TextBox)(f, "Text1_0").Text = "200"
                      C(Of TextBox)(f, "Text1_1").Text = "40"
                      C(Of TextBox)(f, "Text1_2").Text = "17.2"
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
        Assert.Contains(MDIALOG(2, 58), d.Meldungen)
        Assert.Equal(0, Ventile)
    End Sub

End Class
