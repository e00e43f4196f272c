''' <summary>
''' Modultexte: MDIALOG(n, m) Formulartexte, DRUCKDIALOG(n) Drucktexte, gefüllt von DiaText; die Auswahltexte
''' der Antriebsbestimmung, gefüllt von MakeDatenbelegen; die Namen der Debug-Protokolle und die Merker der Formulare.
''' </summary>
Public Module [Global]

    Public MDIALOG As String(,) = New String(23, 351) {}
    Public DRUCKDIALOG As String() = New String(100) {}

    'Antriebskopf, Getriebe, Medium, Getriebe- und Antriebsoptionen, Handrad: "Text|Code" deutsch/englisch, Kon = "n"/"j" je Auswahl
    Public AK_deu As String() = New String(4) {}
    Public AK_eng As String() = New String(4) {}
    Public AK_deuX As String
    Public AK_engX As String
    Public G_deu As String() = New String(5) {}
    Public G_eng As String() = New String(5) {}
    Public GetriebeKon As String() = New String(5) {}
    Public M_deu As String() = New String(4) {}
    Public M_eng As String() = New String(4) {}
    Public MKon As String() = New String(4) {}
    Public Gopt1_deu As String() = New String(1) {}
    Public Gopt1_eng As String() = New String(1) {}
    Public Gopt1Kon As String() = New String(1) {}
    Public Gopt2_deu As String() = New String(1) {}
    Public Gopt2_eng As String() = New String(1) {}
    Public Gopt2Kon As String() = New String(1) {}
    Public Hopt1_deu As String() = New String(2) {}
    Public Hopt1_eng As String() = New String(2) {}
    Public Hopt1Kon As String() = New String(2) {}

    Public Global_Form2_Berechnen As String = ""
    Public Global_Form3_Berechnen As String = ""
    Public Global_Tabname As String = ""
    Public Global_FormModify As Integer = 0

End Module
