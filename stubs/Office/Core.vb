'----------------------------------------------------------------------------------------------
' Stand-in for the outside Office core types (Microsoft.Office.Core), which can't be had here:
' the enum values the suite passes to the Word stand-in.
'----------------------------------------------------------------------------------------------
Namespace Microsoft.Office.Core

    Public Enum MsoTriState
        msoFalse = 0
    End Enum

    Public Enum MsoZOrderCmd
        msoSendBehindText = 5
    End Enum

End Namespace
