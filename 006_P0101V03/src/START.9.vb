' Part of the START form with two input helpers: one turns a control's text into a Single, and one
' checks a control's entry against its field definition. The helper returns 3.0E+33 for space-only
' text, a marker value for callers. The range check finds the field by control name, validates the
' value and shows a critical message when the check fails.
Imports System.Math
Imports ADIAGRAMM
Imports System.Drawing.Printing
Partial Public Class START
    Inherits System.Windows.Forms.Form

    '######################################################################################################################
    '### SUBS
    '######################################################################################################################
    Private Sub WertAuslesen(ByVal C As Control, ByRef wert As Single)
        ' Space-only text gets the marker value instead of being converted.
        If C.Text = Space(Len(C.Text)) Then
            wert = 3.0E+33F

        Else
            wert = CSng(C.Text)
        End If

    End Sub
    '######################################################################################################################
    Private Function NochmalRangeKontrolle(ByVal sender As Object) As Boolean
        ' If a call raises an error, execution moves on, Status stays 0 and the function returns
        ' True.
        On Error Resume Next
        Dim FRG As Boolean = True
        Dim Status As Integer
        Dim Meldung As String
        Dim Feldinfo As String
        Dim Feldname As String
        Dim FeldWert As String
        Dim XWERT As String
        Dim Arraypt As Integer

        Feldname = sender.name
        FeldWert = sender.text

        ' The field info and index found here are passed to EingabeKontrolle, which sets Status
        ' and Meldung.
        DatenZurTextboxErmitteln("EFELDER", Feldname, Feldinfo, Arraypt)
        EingabeKontrolle(Status, Meldung, Feldinfo, FeldWert, XWERT, Arraypt)

        If Status = 1 Then
            FRG = False
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = Meldung
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End If
        ' Status 2 is handled the same way as Status 1.
        If Status = 2 Then
            FRG = False
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = Meldung
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End If

        ' True unless Status was 1 or 2.
        Return FRG

    End Function

End Class
