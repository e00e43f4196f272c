Imports Xunit
Imports P0100V04

Public Class Sdaten2Test
    <Fact>
    Public Sub Sdaten2_ZeigtWerteUndLiestSieZurueck()
        Utility_Sprache = 1
        UTILITYDialogBelegen(1)
        DiaText.Dialogbelegen()
        Einheiten.UnitDatenBelegen()
        ModulUnitDatenBelegen()
        BauBlank("SOLO")
        bau.form2_pansprech = 12.5
        bau.form2_isex = 1.4
        bau.form2_MolaresNormvolumen = 22.4
        Using f As New sdaten2
            f.Show()
            Assert.Equal(Format(12.5, "0.00"), Trim(f.Text1_0.Text))
            Assert.Equal(Format(1.4, "0.000"), Trim(f.Text1_8.Text))
            f.Text1_0.Text = Format(13.0, "0.00")
            f.Auslesen("")
            Assert.Equal(13.0F, bau.form2_pansprech)
            Assert.Equal(22.4F, bau.form2_MolaresNormvolumen, 3)
        End Using
    End Sub
End Class
