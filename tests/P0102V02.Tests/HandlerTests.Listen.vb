Imports Xunit
Imports P0102V02

Partial Public Class HandlerTests

    '-- die Spezifikationsliste: "Alle revidierten Spezifikationen" ist mit der mitgelieferten Spezifikation leer; die Suche
    '-- nach oben (Richtung1, Button1) meldet, dass die Spezifikation nicht vorhanden ist
    <Fact>
    Public Sub Spezifikationsliste_SucheNachObenInLeererGruppe_MeldetNichtVorhanden()
        ' Starts at -1 so that the assert on 0 fails if Schritt never ran.
        Dim Anzahl As Integer = -1
        Dim Fehler As Exception = Nothing
        Schritt = Sub(f)
                      C(Of ListBox)(f, "ListBox1").SelectedIndex = 1
                      Anzahl = C(Of ListBox)(f, "ListBox2").Items.Count
                      C(Of TextBox)(f, "Text1_0").Text = "EN"
                      C(Of RadioButton)(f, "Richtung1").Checked = True
                      ' Catching the exception lets the dialog still be closed below; without it
                      ' ShowDialog would not return and the test would hang.
                      Try
                          C(Of Button)(f, "Button1").PerformClick()
                      Catch ex As Exception
                          Fehler = ex
                      End Try
                      CType(C(Of ToolStrip)(f, "ToolStrip1").Items("ToolStripButton1"), ToolStripButton).PerformClick()
                  End Sub
        ' Uhr_Tick runs Schritt once, after the list is visible.
        Uhr.Start()
        Using f As New Spezifikationsliste
            f.ShowDialog()
        End Using
        Assert.Equal(0, Anzahl)
        Assert.Null(Fehler)
        ' The message comes from what Dialoge recorded, not from a real box.
        Assert.Contains(UDIALOG(4, 9), d.Meldungen)
    End Sub

End Class
