Imports Xunit
Imports P0100V04

Public Class SepFormTest
    <Fact>
    Public Sub SepDaten_LaedtFailSafeUndPneumatik()
        Utility_Sprache = 1
        UTILITYDialogBelegen(1)
        DiaText.Dialogbelegen()
        Einheiten.UnitDatenBelegen()
        ModulUnitDatenBelegen()
        BauBlank("SOLO")
        bau.form1_VentilSerieIntern = "SEP"
        bau.form1_iEndauslegung_OK = -1
        bau.EndAus_FailSafeStatus = "O"
        bau.EndAus_Pneumatik = "A160.3.42"
        Using f As New sepdaten1
            f.Show()
            Dim l3 As ListBox = CType(f.Controls.Find("List1_3", True)(0), ListBox)
            Dim l4 As ListBox = CType(f.Controls.Find("List1_4", True)(0), ListBox)
            Assert.Equal(1, l3.SelectedIndex)
            Assert.Equal("A160.3.42", l4.SelectedItem.ToString)
        End Using
    End Sub
End Class
