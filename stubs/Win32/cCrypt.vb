'----------------------------------------------------------------------------------------------------
' Stand-in for the cCrypt library (its class b decrypts the serial number of a start from a USB
' drive, Utility.2.vb). The library is not to be had; this decryptor answers "<ERROR>" to every
' text, which the caller treats as "no serial number".
'----------------------------------------------------------------------------------------------------
Namespace Global.cCrypt

    Public Class b

        Public Property DecryptedString As String = ""

        Public Sub Decrypt(ByVal Bits As Integer, ByVal Text As String, ByVal Passwort As String)
            DecryptedString = "<ERROR>"
        End Sub

    End Class

End Namespace
