'----------------------------------------------------------------------------------------------------
' Stand-in for BITFUNKTIONEN.DLL (the suite's own bit helper DLL, not to be had): bittest, written in
' managed code under the same name.
'----------------------------------------------------------------------------------------------------
Public Module BitFunktionen

    '----------------------------------------------------------------------------------------------------
    ' Rückgabe: -1, wenn Bit pos (0 = niedrigstes) in wert gesetzt ist, sonst 0
    '----------------------------------------------------------------------------------------------------
    Public Function bittest(ByRef wert As Int16, ByRef pos As Int16) As Int16
        If pos < 0 Or pos > 15 Then Return 0
        Return If((CInt(wert) And (1 << pos)) <> 0, -1S, 0S)
    End Function

End Module
