' Loads dialog texts, German first and then English when Utility_Sprache is 2, and runs the Excel
' text reader for print texts.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Module DiaText
    Public Sub Dialogbelegen()

        ' Errors are skipped, so a failing German load still lets the English call run.
        On Error Resume Next

        DialogBelegenDEU()
        If Utility_Sprache = 2 Then DialogBelegenENG()


    End Sub
    Public Sub Druckbelegen()

        On Error Resume Next

        Dim strTabellenblatt As String = ""
        Dim strZeilenbereich As String = ""
        Dim strText_De As String = ""
        Dim strText_En As String = ""
        Dim intReserved As Integer = 0
        Dim strBlatt As String = ""

        ' Every argument starts empty or zero when passed in.
        UTILITYEXCELTexteLesen(strTabellenblatt, strZeilenbereich, strText_De, strText_En, intReserved, strBlatt)
    End Sub
    
End Module
