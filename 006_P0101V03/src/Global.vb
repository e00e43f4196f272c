''' <summary>
''' Modultexte: MDIALOG(n, m) Formulartexte (Zeile 0 und 1, Index bis 340), DRUCKDIALOG(n) Drucktexte,
''' gefüllt von DiaText; die Rücktaste für die erlaubten Zeichen; der Name des Debug-Protokolls von
''' Berechnen; die Klappen- und Antriebstabellen der Serien 803, 802 und 801, gefüllt von
''' Make_Datenbelegen bzw. Make_EXCEL_Datenbelegen.
''' </summary>
Public Module [Global]

    Public MDIALOG As String(,) = New String(1, 340) {}
    Public DRUCKDIALOG As String() = New String(500) {}

    Public ReadOnly CON_BACK As String = Chr(8)

    Public Global_Form1_Berechnen As String = ""

    '---- Klappentabellen: eine Zeile je Nennweite, Felder 7 Zeichen breit, durch "|" getrennt
    '---- (DN ab Spalte 1, d0 ab Spalte 9, Berechnungsoperatoren ab Feld 26); Index 0 bis *_anz;
    '---- Tabelle 0/1/2 = Anschluss S/D/A
    Public Typ803bauformen0() As String, Typ803bauformen1() As String, Typ803bauformen2() As String
    Public Typ802bauformen0() As String, Typ802bauformen1() As String, Typ802bauformen2() As String
    Public Typ801bauformen0() As String, Typ801bauformen1() As String, Typ801bauformen2() As String
    Public Typ803bauformen0_anz As Integer, Typ803bauformen1_anz As Integer, Typ803bauformen2_anz As Integer
    Public Typ802bauformen0_anz As Integer, Typ802bauformen1_anz As Integer, Typ802bauformen2_anz As Integer
    Public Typ801bauformen0_anz As Integer, Typ801bauformen1_anz As Integer, Typ801bauformen2_anz As Integer

    '---- Antriebstabellen je Serie und Antrieb 0..3, Zeile = Index der Nennweite (form1_dnpos):
    '---- Felder ab Spalte 1, 9, 17, 25, 33 (7 Zeichen), Antriebstyp ab Spalte 41 (30 Zeichen),
    '---- Luftanschluss ab Spalte 72 (7 Zeichen)
    Public Typ803bauformenantrieb0() As String, Typ803bauformenantrieb1() As String, Typ803bauformenantrieb2() As String, Typ803bauformenantrieb3() As String
    Public Typ802bauformenantrieb0() As String, Typ802bauformenantrieb1() As String, Typ802bauformenantrieb2() As String, Typ802bauformenantrieb3() As String
    Public Typ801bauformenantrieb0() As String, Typ801bauformenantrieb1() As String, Typ801bauformenantrieb2() As String, Typ801bauformenantrieb3() As String

End Module
