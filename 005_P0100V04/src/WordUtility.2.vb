' Replaces placeholder keys in a Word document through the Selection.Find object of the passed
' late-bound object, one occurrence per call. Both routines normalize the replacement value,
' configure Find, locate the key, replace that occurrence and then search on, so the selection
' lands on the next occurrence. The second routine also forces superscript on the replacement and
' limits its final search to superscript text. Both return at once when WORDUtility_NurWerte is
' -1. Errors are appended to the log file named by Utility_WordLogDatei, tagged with the step
' label held in Utility_ErrPos, before execution continues.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop.Word

Partial Module WordUtility

    ''' <summary>
    ''' Sets gefunden to -1 if the first search finds the key and to 0 otherwise; colour, size, bold
    ''' and italic apply to the replacement unless bold, size and farbe are all -1.
    ''' </summary>
    Sub WORDErsetzen(ByVal DOCVentil As Object, ByVal SWert As String, ByVal schluessel As String, ByVal bold As Integer, ByVal size As Integer, ByVal farbe As Integer, Optional ByVal kursiv As Integer = 0, Optional ByRef gefunden As Integer = 0)
        If WORDUtility_NurWerte = -1 Then Exit Sub
        On Error GoTo Fehler
        Dim myFile As Integer
        Dim Zahl As Single
        Dim iZahl As Integer
        Utility_ErrPos = "00:WORDErsetzen"
        ' A numeric value equal to 3.0E+33 is turned into "~", which the next block maps to a
        ' single space.
        If IsNumeric(SWert) = True Then
            Zahl = SWert
            iZahl = 0
            If Zahl = 3.0E+33F Then iZahl = -1
            If iZahl = -1 Then SWert = "~"
        End If
        Utility_ErrPos = "01:WORDErsetzen"
        ' The comparisons use trimmed values: blank becomes "_", "~" becomes one space, and "|"
        ' becomes empty, so the key is deleted; for example "  | " yields "".
        If Trim(SWert) = "" Then
            SWert = "_"
        Else
            If Trim(SWert) = "~" Then
                SWert = " "
            Else
                If Trim(SWert) = "|" Then
                    SWert = ""
                End If
            End If
        End If
        Utility_ErrPos = "02:WORDErsetzen"
        ' Find settings persist on the selection between calls, so clearing them keeps formatting
        ' from an earlier call, such as the superscript set by WORDErsetzen1, from limiting this
        ' search.
        DOCVentil.Selection.find.ClearFormatting()

        Utility_ErrPos = "03:WORDErsetzen"
        DOCVentil.Selection.find.Replacement.ClearFormatting()

        ' The replacement font is left untouched only when all three are -1; otherwise kursiv is
        ' applied as well, even if only some of the three are -1.
        If bold = -1 And size = -1 And farbe = -1 Then
        Else
            Utility_ErrPos = "04:WORDErsetzen"
            With DOCVentil.Selection.find.Replacement.font
                .ColorIndex = farbe
                .size = size
                .bold = bold
                .Italic = kursiv
            End With
        End If

        Utility_ErrPos = "05:WORDErsetzen"
        With DOCVentil.Selection.find
            .text = schluessel
            .Replacement.text = SWert
            .Forward = True
            .Wrap = WdFindWrap.wdFindContinue
            ' Format = True makes Find apply the replacement font set above.
            .Format = True
            .MatchCase = False
            .MatchWholeWord = False
            .MatchWildcards = False
            .MatchSoundsLike = False
            .MatchAllWordForms = False
        End With
        Utility_ErrPos = "06:WORDErsetzen"
        gefunden = 0
        ' Without a Replace argument, Execute only selects the first match from the current
        ' position, wrapping past the document end.
        If DOCVentil.Selection.find.Execute = True Then gefunden = -1
        Utility_ErrPos = "07:WORDErsetzen"
        With DOCVentil.Selection
            If .find.Forward = True Then
                ' Collapsing to the start of the found match makes the wdReplaceOne search hit
                ' that same occurrence rather than the next one.
                .Collapse(Direction:=WdCollapseDirection.wdCollapseStart)
            Else
                .Collapse(Direction:=WdCollapseDirection.wdCollapseEnd)
            End If
            .find.Execute(Replace:=WdReplace.wdReplaceOne)
            If .find.Forward = True Then
                ' Collapsing past the replaced text and searching again leaves the next occurrence
                ' of the key selected for the following call.
                .Collapse(Direction:=WdCollapseDirection.wdCollapseEnd)
            Else
                .Collapse(Direction:=WdCollapseDirection.wdCollapseStart)
            End If
            .find.Execute()
        End With
        Utility_ErrPos = "99:WORDErsetzen"
        On Error GoTo 0
        Exit Sub
' The step label and error message are appended, and Resume Next continues at the following
' statement, so a failed step does not stop the remaining ones.
Fehler:
        Utility_WordLogDateiGeschrieben = True
        myFile = FreeFile()
        FileOpen(myFile, Utility_WordLogDatei, OpenMode.Append, OpenAccess.Write)
        PrintLine(myFile, Utility_ErrPos)
        PrintLine(myFile, LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number))
        FileClose(myFile)
        Resume Next
    End Sub
    ''' <summary>
    ''' Follows the same flow as WORDErsetzen, but the replacement is always superscript, even when
    ''' bold, size and farbe are all -1; its log entries use the WORDErsetzen labels as well.
    ''' </summary>
    Sub WORDErsetzen1(ByVal DOCVentil As Object, ByVal SWert As String, ByVal schluessel As String, ByVal bold As Integer, ByVal size As Integer, ByVal farbe As Integer, Optional ByVal kursiv As Integer = 0, Optional ByRef gefunden As Integer = 0)
        If WORDUtility_NurWerte = -1 Then Exit Sub
        On Error GoTo Fehler
        Dim myFile As Integer
        Dim Zahl As Single
        Dim iZahl As Integer
        Utility_ErrPos = "00:WORDErsetzen"
        If IsNumeric(SWert) = True Then
            Zahl = SWert
            iZahl = 0
            If Zahl = 3.0E+33F Then iZahl = -1
            If iZahl = -1 Then SWert = "~"
        End If
        Utility_ErrPos = "01:WORDErsetzen"
        If Trim(SWert) = "" Then
            SWert = "_"
        Else
            If Trim(SWert) = "~" Then
                SWert = " "
            Else
                If Trim(SWert) = "|" Then
                    SWert = ""
                End If
            End If
        End If
        Utility_ErrPos = "02:WORDErsetzen"
        DOCVentil.Selection.find.ClearFormatting()

        Utility_ErrPos = "03:WORDErsetzen"
        DOCVentil.Selection.find.Replacement.ClearFormatting()

        If bold = -1 And size = -1 And farbe = -1 Then
        Else
            Utility_ErrPos = "04:WORDErsetzen"
            With DOCVentil.Selection.find.Replacement.font
                .ColorIndex = farbe
                .size = size
                .bold = bold
                .Italic = kursiv
            End With
        End If

        Utility_ErrPos = "05:WORDErsetzen"
        With DOCVentil.Selection.find
            .text = schluessel
            .Replacement.text = SWert
            .Forward = True
            .Wrap = WdFindWrap.wdFindContinue
            .Format = True
            .MatchCase = False
            .MatchWholeWord = False
            .MatchWildcards = False
            .MatchSoundsLike = False
            .MatchAllWordForms = False
            .Replacement.font.Superscript = True
        End With
        ' Superscript is set on the selection only when it is an insertion point, so no existing
        ' text is reformatted.
        If DOCVentil.Selection.Start = DOCVentil.Selection.End Then DOCVentil.Selection.font.Superscript = True
        Utility_ErrPos = "06:WORDErsetzen"
        gefunden = 0
        If DOCVentil.Selection.find.Execute = True Then gefunden = -1
        Utility_ErrPos = "07:WORDErsetzen"
        With DOCVentil.Selection
            If .find.Forward = True Then
                .Collapse(Direction:=WdCollapseDirection.wdCollapseStart)
            Else
                .Collapse(Direction:=WdCollapseDirection.wdCollapseEnd)
            End If
            .find.Execute(Replace:=WdReplace.wdReplaceOne)
            If .find.Forward = True Then
                .Collapse(Direction:=WdCollapseDirection.wdCollapseEnd)
            Else
                .Collapse(Direction:=WdCollapseDirection.wdCollapseStart)
            End If
            ' From here on Find matches only superscript text, so the closing search skips plain
            ' occurrences; the ClearFormatting calls at the start of the next call reset this.
            .find.font.Superscript = True
            .find.Execute()
        End With
        Utility_ErrPos = "99:WORDErsetzen"
        On Error GoTo 0
        Exit Sub
' Logs in the same way as WORDErsetzen and continues with Resume Next.
Fehler:
        Utility_WordLogDateiGeschrieben = True
        myFile = FreeFile()
        FileOpen(myFile, Utility_WordLogDatei, OpenMode.Append, OpenAccess.Write)
        PrintLine(myFile, Utility_ErrPos)
        PrintLine(myFile, LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number))
        FileClose(myFile)
        Resume Next
    End Sub
End Module
