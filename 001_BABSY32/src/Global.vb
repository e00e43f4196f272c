''' <summary>
''' Modultexte: MDIALOG(1, n) Modulverwaltung, MDIALOG(2, n) Werkstoff-Verwaltung (bis 493);
''' DRUCKDIALOG(n) Drucktexte der gemeinsamen Utility. Gefüllt von DiaText.Dialogbelegen.
''' </summary>
Public Module [Global]

    Public MDIALOG As String(,) = New String(2, 493) {}
    Public DRUCKDIALOG As String() = New String(500) {}

End Module
