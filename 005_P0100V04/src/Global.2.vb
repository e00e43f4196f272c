Option Strict Off
Option Explicit On

Partial Public Module [Global]

    '---- Stoffdaten (Blatt STOFF_G, gelesen in EXCELStoffdatenGelesen ab Index 1).
    '---- Beispieldaten: wenige Medien, bis die Tabelle gelesen ist; Russisch/Bulgarisch wie beim Lesen = Symbol.
    Public Stoffdaten_Deutsch() As String = {"", "Luft", "Stickstoff", "Sauerstoff", "Kohlendioxid", "Methan"}
    ''' <summary>
    ''' All twelve Stoffdaten_* arrays list the same media at the same index, with index 0 left
    ''' empty, so index i names one medium in each of them. Adding a medium means adding it at the
    ''' same place in all twelve.
    ''' </summary>
    Public Stoffdaten_Englisch() As String = {"", "Air", "Nitrogen", "Oxygen", "Carbon dioxide", "Methane"}
    Public Stoffdaten_Russisch() As String = {"", "Luft", "Stickstoff", "Sauerstoff", "Kohlendioxid", "Methan"}
    Public Stoffdaten_Schwedisch() As String = {"", "Luft", "Kväve", "Syre", "Koldioxid", "Metan"}
    Public Stoffdaten_Bulgarisch() As String = {"", "Luft", "Stickstoff", "Sauerstoff", "Kohlendioxid", "Methan"}
    Public Stoffdaten_Franzoesisch() As String = {"", "Air", "Azote", "Oxygène", "Dioxyde de carbone", "Méthane"}
    Public Stoffdaten_Spanisch() As String = {"", "Aire", "Nitrógeno", "Oxígeno", "Dióxido de carbono", "Metano"}
    Public Stoffdaten_Formel() As String = {"", "", "N2", "O2", "CO2", "CH4"}
    Public Stoffdaten_Norm() As String = {"", "", "", "", "", ""}
    ''' <summary>
    ''' The numbers are stored as text with a point as the decimal separator. Val reads them the
    ''' same under any culture, whereas CSng or CDbl follow the current culture and can misread
    ''' "28.96".
    ''' </summary>
    Public Stoffdaten_MolareMasse() As String = {"", "28.96", "28.01", "32.00", "44.01", "16.04"}
    Public Stoffdaten_Isentropenexponent() As String = {"", "1.40", "1.40", "1.40", "1.30", "1.31"}
    Public Stoffdaten_Realgasfaktor() As String = {"", "1.00", "1.00", "1.00", "1.00", "1.00"}

End Module
