' Sets dialog texts in German, then calls the English routine when Utility_Sprache is 2, and reads
' print texts from Excel with empty or zero arguments.
Partial Module DiaText

    Public Const Global_XLSKlappenPasswort As String = "<PASSWORD>"

    '*****************************************************
#Region "Dialog belegen"
    '*****************************************************
    Public Sub Dialogbelegen()

        ' Errors raised inside either call are skipped, so the language step still runs after a
        ' failure.
        On Error Resume Next

        DialogBelegenDEU()
        ' Any value other than 2 leaves only the German texts.
        If Utility_Sprache = 2 Then DialogBelegenENG()

    End Sub
#End Region

    '*****************************************************
#Region "Druck belegen"
    '*****************************************************
    Public Sub Druckbelegen()

        On Error Resume Next

        Dim sErrormsg As String = ""
        Dim sPath As String = ""
        Dim sSheet As String = ""
        Dim sSpalte As String = ""
        Dim iSprache As Integer = 0
        Dim sPasswort As String = ""
        ' None of these variables is read after the call.
        UTILITYEXCELTexteLesen(sErrormsg, sPath, sSheet, sSpalte, iSprache, sPasswort)


    End Sub

#End Region

End Module
