Option Strict Off
Option Explicit On

Partial Public Class SMSpezialVentil
    Inherits System.Windows.Forms.Form

    Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")
        Utility_ErrPos = "01:ErgebnisClear"

        ' Both arguments are upper-cased, so callers may pass the button name in any case.
        Woher = Woher.ToUpper
        aktion = aktion.ToUpper

        ' Every call marks the form as modified. The handlers in this form pass "", so for them
        ' this is all that happens.
        Global_FormModify = True

        If Woher = "TOOLBARBUTTON2" Then
            BauBlank("SPEZIALVENTIL")
        End If

    End Sub

    '----------------------------------------------------------------------------------------------
    ' Klasse Ein-/Austritt als Text: gerundete Klasse & " " & Bezeichnung (API: DRUCKDIALOG(51),
    ' DIN: DRUCKDIALOG(126)), wie Aufbereiten_SM_Anschluss (Module1.23.vb).
    '----------------------------------------------------------------------------------------------
    Private Sub Aufbereiten_Class(ByRef RueckgabeE As String, ByRef RueckgabeA As String)
        Dim texta As String = ""

        Utility_ErrPos = "01:Aufbereiten_Class"

        ' Characters 3-5 of the internal series choose the label text. Any other series leaves
        ' texta empty, so the result is just the class followed by a space.
        If UCase(Mid$(bau.form1_VentilSerieIntern, 3, 3)) = "API" Then texta = DRUCKDIALOG(51)
        If UCase(Mid$(bau.form1_VentilSerieIntern, 3, 3)) = "DIN" Then texta = DRUCKDIALOG(126)

        ' The "#####" format prints the class as a whole number, so 300 gives "300 " followed by
        ' the label. A class of 0 prints no digits.
        RueckgabeE = Trim(Format(bau.Geometrie_iclass_e, "#####")) & " " & texta
        RueckgabeA = Trim(Format(bau.Geometrie_iclass_a, "#####")) & " " & texta

    End Sub

End Class
