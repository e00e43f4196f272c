' Fills placeholders in a Word document's footer, writes a per-page identification text, and joins
' up to five template files into the current selection, all through late-bound COM calls on the
' object passed in. WORD_Fusszeilen_Lokal branches on Seite: zero edits the footer pane reached
' through the view's SeekView, and a positive value writes the identification text either into a
' new text box or over a #MKennung# placeholder. Each stage first stores a step tag in the shared
' Utility_ErrPos. WordUtility.WORDErsetzen and WordUtility.WORDTextBox carry out the actual
' replacing and shape creation.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports Microsoft.VisualBasic
Imports System

Partial Module Module1

    '26.10.2012
    Private Sub WORD_Fusszeilen_Lokal(DOCVentil As Object, Seite As Integer, WordDatei As String, Datum As String, Version1 As String)
        '30.01.2012
        Dim HBuffer As String
        Dim HString As String
        Dim HSeite As String
        Dim xi As Integer

        ' Str puts a leading blank before a positive number, which Trim removes, so Seite 3 gives
        ' "_3", the suffix used for both the text-box name and the identification text.
        HSeite = "_" + Trim(Str(Seite))
        Utility_ErrPos = "01:WORD_Fusszeilen_Lokal"
        '-------------------------------
        If (Seite = 0) Then
            ' A split window is reduced to one pane first, so ActivePane below refers to the only
            ' remaining pane.
            If DOCVentil.ActiveWindow.View.SplitSpecial <> WdSpecialPane.wdPaneNone Then
                DOCVentil.ActiveWindow.Panes(2).Close()
            End If
            ' The footer cannot be entered from normal or outline view, so the pane is switched to
            ' print layout before SeekView moves into the current page footer.
            If (DOCVentil.ActiveWindow.ActivePane.View.Type = WdViewType.wdNormalView) Or (DOCVentil.ActiveWindow.ActivePane.View.Type = WdViewType.wdOutlineView) Then DOCVentil.ActiveWindow.ActivePane.View.Type = WdViewType.wdPrintView
            DOCVentil.ActiveWindow.ActivePane.View.SeekView = WdSeekView.wdSeekCurrentPageFooter
            '2010---------------------------------------------------------------------
            Utility_ErrPos = "02:WORD_Fusszeilen_Lokal"
            '-------------------------------------------------------------------------
            If Utility_WORDFusszeilen = 0 Then
                ' All four replacements run again in each of ten passes, and each pass first moves
                ' the selection one item to the right.
                For xi = 1 To 10
                    DOCVentil.Selection.MoveRight(Unit:=WdUnits.wdItem)
                    '30.01.2013''''''''''''''''''''''''''''''''''''''''''''''''''
                    '0 = "Erstellt"
                    '1 = "geprueft"
                    '2 = "Angebot"
                    HBuffer = Utility_WORDFussFeld(0)
                    ' Entries 0 to 3 of Utility_WORDFussFeld fill #erstellt#, #geprueft#,
                    ' #angebot# and #dokunr# in that order; #angebot# and #dokunr# pass -1 where
                    ' the others pass 0, and #angebot# passes 12 where the rest pass 10.
                    WordUtility.WORDErsetzen(DOCVentil, HBuffer, "#erstellt#", 0, 10, 0, 0, 0)
                    HBuffer = Utility_WORDFussFeld(1)
                    WordUtility.WORDErsetzen(DOCVentil, HBuffer, "#geprueft#", 0, 10, 0, 0, 0)
                    HBuffer = Utility_WORDFussFeld(2)
                    WordUtility.WORDErsetzen(DOCVentil, HBuffer, "#angebot#", -1, 12, 0, 0, 0)
                    HBuffer = Utility_WORDFussFeld(3)
                    WordUtility.WORDErsetzen(DOCVentil, HBuffer, "#dokunr#", -1, 10, 0, 0, 0)
                    '30.01.2013''''''''''''''''''''''''''''''''''''''''''''''''''
                Next xi
            Else
                For xi = 1 To 10
                    DOCVentil.Selection.MoveRight(Unit:=WdUnits.wdItem)
                    '30.01.2013''''''''''''''''''''''''''''''''''''''''''''''''''
                    '0 = "Erstellt"
                    '1 = "geprueft"
                    '2 = "Angebot"
                    WordUtility.WORDErsetzen(DOCVentil, "~", "#erstellt#", 0, 10, 0, 0, 0)
                    WordUtility.WORDErsetzen(DOCVentil, "~", "#geprueft#", 0, 10, 0, 0, 0)
                    WordUtility.WORDErsetzen(DOCVentil, "~", "#angebot#", -1, 12, 0, 0, 0)
                    WordUtility.WORDErsetzen(DOCVentil, "~", "#dokunr#", -1, 10, 0, 0, 0)
                    '30.01.2013''''''''''''''''''''''''''''''''''''''''''''''''''
                Next xi
            End If
            '-------------------------------------------------------------------------
            Utility_ErrPos = "03:WORD_Fusszeilen_Lokal"
            '-------------------------------------------------------------------------
            If (DOCVentil.ActiveWindow.View.SplitSpecial = WdSpecialPane.wdPaneNone) Then
                ' After the footer edits, print view is set again and SeekView returns to the main
                ' document, so later selection work goes to the body text.
                DOCVentil.ActiveWindow.ActivePane.View.Type = WdViewType.wdPrintView
            Else
                DOCVentil.ActiveWindow.View.Type = WdViewType.wdPrintView
            End If
            DOCVentil.ActiveWindow.ActivePane.View.SeekView = WdSeekView.wdSeekMainDocument
        Else
            Utility_ErrPos = "04:WORD_Fusszeilen_Lokal"
            ' The shape "dateiname_1" is selected for every nonzero Seite, negative ones included,
            ' but text is only written when Seite is greater than zero.
            DOCVentil.ActiveDocument.Shapes("dateiname_1").select()
            If Seite > 0 Then
                HString = "dateiname" + HSeite

                '09.01.2013''''''''''''''''''''''''''''''''''''''''''''''''''
                HBuffer = WordDatei + "[" + Datum + "]" + HSeite + "v" + Trim(bau.BlattzahlAusdruck)
                HBuffer = Utility_ModulVersionKomplettAusdruck + "\" + HBuffer
                '09.01.2013''''''''''''''''''''''''''''''''''''''''''''''''''
                If Version1 = "97" Then
                    ' Version1 "97" adds a text box named "dateiname" plus the suffix at a fixed
                    ' position, in Arial at size 7; any other value writes the same text over the
                    ' #MKennung# placeholder instead.
                    WordUtility.WORDTextBox(DOCVentil, 19, 262, 175, 3, HBuffer, "Arial", 0, 7, 0, 0, HString)
                Else
                    '09.01.2013''''''''''''''''''''''''''''''''''''''''''''''''''
                    HBuffer = WordDatei + "[" + Datum + "]" + HSeite + "v" + Trim(bau.BlattzahlAusdruck)
                    HBuffer = Utility_ModulVersionKomplettAusdruck + "\" + HBuffer
                    WordUtility.WORDErsetzen(DOCVentil, HBuffer, "#MKennung#", 0, 7, 0, 0, 0)
                    '09.01.2013''''''''''''''''''''''''''''''''''''''''''''''''''
                End If
            End If
        End If
        '-------------------------------
    End Sub

    '02.12.2011
    Private Sub WORD_Include_Lokal(DOCVentil As Object, TempSeite1 As String, TempSeite2 As String, TempSeite3 As String, TempSeite4 As String, TempSeite5 As String)
        ' BreakFlag turns -1 once a file has been inserted, and each later non-blank path gets a
        ' page break first, so blank paths add no empty pages; with only paths 1 and 3 set, the
        ' result is file 1, a break, then file 3.
        Dim BreakFlag As Integer
        '-------------------------------------
        Utility_ErrPos = "01:WORD_Include_Lokal"
        '-------------------------------------
        BreakFlag = 0
        If Trim(TempSeite1) <> "" Then
            BreakFlag = -1
            DOCVentil.Selection.InsertFile(FileName:=TempSeite1, Range:="", ConfirmConversions:=False, Link:=False, Attachment:=False)
        End If
        If Trim(TempSeite2) <> "" Then
            If BreakFlag = (-1) Then
                DOCVentil.Selection.InsertBreak(Type:=WdBreakType.wdPageBreak)
            End If
            BreakFlag = -1
            DOCVentil.Selection.InsertFile(FileName:=TempSeite2, Range:="", ConfirmConversions:=False, Link:=False, Attachment:=False)
        End If
        If Trim(TempSeite3) <> "" Then
            If BreakFlag = (-1) Then
                DOCVentil.Selection.InsertBreak(Type:=WdBreakType.wdPageBreak)
            End If
            BreakFlag = -1
            DOCVentil.Selection.InsertFile(FileName:=TempSeite3, Range:="", ConfirmConversions:=False, Link:=False, Attachment:=False)
        End If
        If Trim(TempSeite4) <> "" Then
            If BreakFlag = (-1) Then
                DOCVentil.Selection.InsertBreak(Type:=WdBreakType.wdPageBreak)
            End If
            BreakFlag = -1
            DOCVentil.Selection.InsertFile(FileName:=TempSeite4, Range:="", ConfirmConversions:=False, Link:=False, Attachment:=False)
        End If
        If Trim(TempSeite5) <> "" Then
            If BreakFlag = (-1) Then
                DOCVentil.Selection.InsertBreak(Type:=WdBreakType.wdPageBreak)
            End If
            ' BreakFlag is not set for the fifth path because no insertion follows it.
            DOCVentil.Selection.InsertFile(FileName:=TempSeite5, Range:="", ConfirmConversions:=False, Link:=False, Attachment:=False)
        End If
    End Sub

End Module
