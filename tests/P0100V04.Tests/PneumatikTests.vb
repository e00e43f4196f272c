Imports System.Reflection
Imports Xunit
Imports P0100V04

Public Class PneuTests
    <Fact>
    Public Sub Pneumatik_KleinsterAntriebMitGenugMembran()
        Utility_Sprache = 1
        UTILITYDialogBelegen(1)
        DiaText.Dialogbelegen()
        Einheiten.UnitDatenBelegen()
        ModulUnitDatenBelegen()
        BauBlank("SOLO")
        P0100_SEPBerechnen.SEPMakeDatenbelegen(1)
        bau.form2_pansprech = 10
        bau.form2_u_pansprech = 1
        bau.EndAus_PneumatikDruck = 4
        bau.EndAus_PneumatikDruckProzent = 10
        ' 1 bar Zusatzdruck auf 12000 mm² (der Querschnitt steht in m²) braucht bei 4 bar eine Membran von 61.8 mm -> DK 200
        bau.form9_vorh_querschnitt = 0.012
        Using f As New sepdaten1
            Dim args As Object() = {"TEST", ""}
            GetType(sepdaten1).GetMethod("Pneumatik_Berechnen", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args)
            Assert.Equal("A160.2.42", args(1))
            Assert.Equal(1, bau.EndAus_Pneumatik_WieBerechnet)
            Assert.InRange(bau.EndAus_Pneumatik_DKBerechnet_mm, 61.7F, 61.9F)
            bau.form9_vorh_querschnitt = 0.5
            GetType(sepdaten1).GetMethod("Pneumatik_Berechnen", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args)
            Assert.Equal("A160.4.22", args(1))
        End Using
    End Sub
End Class
