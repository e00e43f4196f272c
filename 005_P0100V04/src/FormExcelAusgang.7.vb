Option Strict Off
Option Explicit On

Partial Public Class FormExcelAusgang
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------------------------------------------
    ' Schreibt "Wert Einheit" aus der Liste in zwei Zellen der Zeile: Wert in Spalte, Einheit
    ' (Rest nach dem ersten Leerzeichen) in Spalte + 1; ohne Einheit bleibt Spalte + 1 unberührt
    ' (dort kann schon ein Text stehen, z.B. der Behälteranschluss in Spalte 123). Ein leerer Wert
    ' (" Stück") gibt eine leere Wertzelle und die Einheit daneben.
    '----------------------------------------------------------------------------------------------
    Private Sub Aufbereiten_EXCELAusgabe(ByVal Spalte As Integer, ByVal Zeile As Integer, ByVal Notizen As String, ByVal ExcelSheet As Object)
        Dim pos As Integer

        Notizen = RTrim(Notizen)
        pos = InStr(Notizen, " ")
        If pos > 0 Then
            ExcelSheet.Cells(Zeile, Spalte).Value = Trim(Mid(Notizen, 1, pos - 1))
            ExcelSheet.Cells(Zeile, Spalte + 1).Value = Trim(Mid(Notizen, pos + 1))
        Else
            ExcelSheet.Cells(Zeile, Spalte).Value = Notizen
        End If

    End Sub

End Class
