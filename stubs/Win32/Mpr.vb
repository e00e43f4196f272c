'----------------------------------------------------------------------------------------------------
' Stand-in for mpr.dll (Windows): WNetGetConnection, written in managed code under the same name.
' Outside Windows no drive letter is mapped to a network share.
'----------------------------------------------------------------------------------------------------
Public Module Mpr

    Private Const ERROR_NOT_CONNECTED As Integer = 2250

    Public Function WNetGetConnection(ByVal localName As String, ByVal remoteName As System.Text.StringBuilder, ByRef length As Integer) As Integer
        Return ERROR_NOT_CONNECTED
    End Function

End Module
