''' <summary>
''' Modultexte: MDIALOG(0, n) Steuerung/Werkzeugleiste, MDIALOG(1, n) Formular; DRUCKDIALOG(n) Drucktexte.
''' Gefüllt von DiaText.Dialogbelegen und DiaText.Druckbelegen.
''' </summary>
Public Module [Global]

    Public MDIALOG As String(,) = New String(1, 500) {}
    Public DRUCKDIALOG As String() = New String(500) {}

End Module
