''' <summary>
''' Netz-Nachricht an einen Rechner oder Benutzer (SendeEmail, NETZEMPFAENGER.DAT):
''' Rückgabe 0 = gesendet, sonst der Windows-Fehlercode (2273 = Name nicht gefunden).
''' </summary>
Public Class NetSend

    Private Declare Unicode Function NetMessageBufferSend Lib "netapi32.dll" (ByVal servername As String, ByVal msgname As String, ByVal fromname As String, ByVal buf As String, ByVal buflen As Integer) As Integer

    Public Function Sende(ByVal An As String, ByVal Text As String) As Integer
        Return NetMessageBufferSend(Nothing, An, Nothing, Text, Len(Text) * 2)
    End Function

End Class
