' Fills the two module arrays EinheitEingabe and EinheitAusgabe with fixed values. Both arrays get
' the same entries, so input and output start with identical settings.
Option Strict Off
Option Explicit On

Partial Public Module Module1

    Public Sub ModulUnitDatenBelegen()

        'Änderung (*** BEI NEUEN EINHEITEN SIND HIER Erweiterungen nötig! ***)

        Dim i As Integer
        ' Every slot from 1 to UBound is first set to 1, so a slot not named below keeps 1. Slot 0
        ' is never written here.
        For i = 1 To UBound(EinheitEingabe)
            EinheitEingabe(i) = 1
        Next i
        For i = 1 To UBound(EinheitAusgabe)
            EinheitAusgabe(i) = 1
        Next i

        EinheitEingabe(1) = 2
        EinheitEingabe(2) = 1
        EinheitEingabe(3) = 3
        EinheitEingabe(4) = 3
        EinheitEingabe(5) = 1
        EinheitEingabe(6) = 1
        EinheitEingabe(7) = 3
        EinheitEingabe(8) = 3
        EinheitEingabe(9) = 1
        EinheitEingabe(10) = 2
        EinheitEingabe(11) = 1
        EinheitEingabe(12) = 3
        EinheitEingabe(13) = 1
        EinheitEingabe(14) = 1
        EinheitEingabe(15) = 1
        EinheitEingabe(16) = 1
        EinheitEingabe(17) = 1
        EinheitEingabe(18) = 1
        EinheitEingabe(19) = 1
        EinheitEingabe(20) = 1
        ' Slots 50 and 51 are written directly, so both arrays need an upper bound of at least 51;
        ' a smaller array throws here.
        EinheitEingabe(50) = 1
        EinheitEingabe(51) = 2

        EinheitAusgabe(1) = 2
        EinheitAusgabe(2) = 1
        EinheitAusgabe(3) = 3
        EinheitAusgabe(4) = 3
        EinheitAusgabe(5) = 1
        EinheitAusgabe(6) = 1
        EinheitAusgabe(7) = 3
        EinheitAusgabe(8) = 3
        EinheitAusgabe(9) = 1
        EinheitAusgabe(10) = 2
        EinheitAusgabe(11) = 1
        EinheitAusgabe(12) = 3
        EinheitAusgabe(13) = 1
        EinheitAusgabe(14) = 1
        EinheitAusgabe(15) = 1
        EinheitAusgabe(16) = 1
        EinheitAusgabe(17) = 1
        EinheitAusgabe(18) = 1
        EinheitAusgabe(19) = 1
        EinheitAusgabe(20) = 1
        EinheitAusgabe(50) = 1
        EinheitAusgabe(51) = 2

    End Sub

End Module
