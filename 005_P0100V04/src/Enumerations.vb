Option Strict Off
Option Explicit On

'----------------------------------------------------------------------------------------------
' Aufzählungen zu Medium, Berechnungsmethode (bau.form28_bmethode/-was) und Einheitengruppe.
'----------------------------------------------------------------------------------------------
Public Module Enumerations

    '---- bau.form2_imedium: die Liste kennt 1 bis 6 (MDIALOG(2, 30-35)), CO2 ist keins davon.
    Public Enum EIMEDIUM
        CO2 = 7
    End Enum

    '---- bau.form28_bmethode: 1 bis 5 sind belegt (Module1.24.vb), die CO2-Methoden folgen.
    Public Enum BMETHODE
        CO2linear = 6
        CO2quadratisch = 7
        CO2nRVS = 8
        CO2isotherm = 9
        CO2isobar = 10
    End Enum

    '---- bau.form28_bmethodewas: 1 = Temperatur wird berechnet, 2 = Druck (sdaten9).
    Public Enum BMETHODEWAS
        UBERTEMPERATUR = 1
        UBERDRUCK = 2
    End Enum

End Module

'---- Einheitengruppen (Einheiten.UnitWerteGruppen)
Public Enum EDIMENSIONEN
    TEMPERATUR = 2
End Enum
