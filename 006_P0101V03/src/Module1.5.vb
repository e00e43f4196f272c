' Fills Word placeholders and inserts documents through late-bound calls on the object passed as
' DOCVentil, and maps valve dimension keys to slots of bau.form1_werte3. WORD_Fusszeilen either
' replaces the footer placeholders or stamps a page identifier built from the file name, date,
' page number and sheet count. WORD_Include appends up to five files with page breaks between
' them. The two ArmaturenKonstruktionsMasse routines share one key table and copy a stored
' dimension into the caller's ByRef value only when it differs, flagging the change.
' Utility_ErrPos is updated before each stage, so it holds the last stage reached.
Option Explicit On
Imports Microsoft.Office
Imports Microsoft.Win32
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop.Word
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Convert
Imports System.DirectoryServices
Imports System.Drawing.Text
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Data.Common
Imports ADLabelEx
Imports P0101V03.AppConstantsRegPaths

Partial Public Module Module1

    ''' <summary>
    ''' Seite = 0 fills the footer placeholders. Seite &gt; 0 stamps an identifier for that page.
    ''' Negative Seite only selects the "dateiname_1" shape. Version1 = "97" chooses a text box over
    ''' placeholder replacement.
    ''' </summary>
    Private Sub WORD_Fusszeilen(ByVal DOCVentil As Object, ByVal Seite As Integer, ByVal WordDatei As String, ByVal Datum As String, ByVal Version1 As String)

        Dim TempString As String
        Dim TempDatei As String
        Dim TempDateiSeite As String
        Dim Anz As Integer
        ' Str puts a leading space before a positive number and Trim removes it. Seite = 3 gives
        ' Str " 3" and TempSeite "_3".
        Dim TempSeite As String = "_" & Trim(Str(Seite))

        Utility_ErrPos = "01:WordFusszeilen"

        If Seite = 0 Then

            ' A split window is closed to one pane first, so the ActivePane calls below act on the
            ' single remaining pane.
            If DOCVentil.ActiveWindow.View.SplitSpecial <> Word.WdSpecialPane.wdPaneNone Then
                DOCVentil.ActiveWindow.Panes(2).Close()
            End If

            ' SeekView is changed only after this step. Normal and outline views are switched to
            ' print view before it.
            If DOCVentil.ActiveWindow.ActivePane.View.Type = WdViewType.wdNormalView Or DOCVentil.ActiveWindow.ActivePane.View.Type = WdViewType.wdOutlineView Then
                DOCVentil.ActiveWindow.ActivePane.View.Type = WdViewType.wdPrintView
            End If

            DOCVentil.ActiveWindow.ActivePane.View.SeekView = WdSeekView.wdSeekCurrentPageFooter

            Utility_ErrPos = "02:WordFusszeilen"

            ' A zero Utility_WORDFusszeilen fills the four placeholders with
            ' Utility_WORDFussFeld(0) to (3). Any other value replaces them with "~" instead. The
            ' last two of the four calls pass -1 as the fourth argument and the third uses size
            ' 12, while the rest pass 0 and 10.
            If Utility_WORDFusszeilen = 0 Then
                ' The loop runs ten passes. Each pass moves the selection right by one item and
                ' then repeats all four replacements.
                For Anz = 1 To 10 ' Anz=Fusszeile1
                    DOCVentil.Selection.MoveRight(Unit:=WdUnits.wdItem)
                    TempString = Utility_WORDFussFeld(0)
                    WORDErsetzen(DOCVentil, TempString, "#erstellt#", 0, 10, 0, 0, 0)
                    TempString = Utility_WORDFussFeld(1)
                    WORDErsetzen(DOCVentil, TempString, "#geprueft#", 0, 10, 0, 0, 0)
                    TempString = Utility_WORDFussFeld(2)
                    WORDErsetzen(DOCVentil, TempString, "#angebot#", -1, 12, 0, 0, 0)
                    TempString = Utility_WORDFussFeld(3)
                    WORDErsetzen(DOCVentil, TempString, "#dokunr#", -1, 10, 0, 0, 0)
                Next Anz
            Else
                For Anz = 1 To 10 ' Anz=Fusszeile1
                    DOCVentil.Selection.MoveRight(Unit:=WdUnits.wdItem)
                    WORDErsetzen(DOCVentil, "~", "#erstellt#", 0, 10, 0, 0, 0)
                    WORDErsetzen(DOCVentil, "~", "#geprueft#", 0, 10, 0, 0, 0)
                    WORDErsetzen(DOCVentil, "~", "#angebot#", -1, 12, 0, 0, 0)
                    WORDErsetzen(DOCVentil, "~", "#dokunr#", -1, 10, 0, 0, 0)
                Next Anz
            End If

            Utility_ErrPos = "03:WordFusszeilen"

            ' The view is put back to print view and the main document is sought again, so later
            ' edits do not land in the footer.
            If DOCVentil.ActiveWindow.View.SplitSpecial = Word.WdSpecialPane.wdPaneNone Then
                DOCVentil.ActiveWindow.ActivePane.View.Type = WdViewType.wdPrintView
            Else
                DOCVentil.ActiveWindow.View.Type = WdViewType.wdPrintView
            End If

            DOCVentil.ActiveWindow.ActivePane.View.SeekView = WdSeekView.wdSeekMainDocument

        Else 'Ausdruck eines Rubrikentextes

            Utility_ErrPos = "04:WORD_Fusszeilen_Lokal"

            ' The shape is selected before the Seite check, so it is selected for any nonzero
            ' Seite.
            DOCVentil.ActiveDocument.Shapes("dateiname_1").select()

            If Seite > 0 Then
                TempDatei = "dateiname" & TempSeite
                ' With WordDatei "X", Datum "D", Seite 3 and BlattzahlAusdruck "2", this gives
                ' "X[D]_3v2". The next line prefixes it with Utility_ModulVersionKomplettAusdruck
                ' and a backslash.
                TempDateiSeite = WordDatei & "[" & Datum & "]" & TempSeite & "v" & Trim(bau.BlattzahlAusdruck)
                TempDateiSeite = Utility_ModulVersionKomplettAusdruck & "\" & TempDateiSeite
                If Version1 = "97" Then
                    ' The text box is named from TempDatei, so page 3 gets "dateiname_3".
                    WORDTextBox(DOCVentil, 19, 262, 175, 3, TempDateiSeite, "Arial", 0, 7, WdParagraphAlignment.wdAlignParagraphLeft, 0, TempDatei)
                Else
                    TempDateiSeite = WordDatei & "[" & Datum & "]" & TempSeite & "v" & Trim(bau.BlattzahlAusdruck)
                    TempDateiSeite = Utility_ModulVersionKomplettAusdruck & "\" & TempDateiSeite
                    ' For any Version1 other than "97", the identifier replaces the #MKennung#
                    ' placeholder at size 7 instead of going into a text box.
                    WORDErsetzen(DOCVentil, TempDateiSeite, "#MKennung#", 0, 7, 0, 0, 0)
                End If
            End If

        End If

    End Sub
    ''' <summary>
    ''' Inserts the named files in argument order at the current selection and skips any name that
    ''' is empty or blank after Trim.
    ''' </summary>
    Private Sub WORD_Include(ByVal DOCVentil As Object,
                              ByVal TempSeite1 As String,
                              ByVal TempSeite2 As String,
                              ByVal TempSeite3 As String,
                              ByVal TempSeite4 As String,
                              ByVal TempSeite5 As String)

        ' pb2004 becomes -1 once any file has been inserted. After that, each later file is
        ' preceded by a page break, so no break comes before the first inserted file. For example,
        ' blank, "a", "b" inserts a, then a break, then b.
        Dim pb2004 As Integer = 0 ' 2004

        If Trim(TempSeite1) <> "" Then
            DOCVentil.Selection.InsertFile(FileName:=TempSeite1, Range:="", ConfirmConversions:=False, Link:=False, Attachment:=False)
            pb2004 = -1 ' 2004
        End If

        If Trim(TempSeite2) <> "" Then
            If pb2004 = -1 Then DOCVentil.Selection.InsertBreak(Type:=WdBreakType.wdPageBreak)
            DOCVentil.Selection.InsertFile(FileName:=TempSeite2, Range:="", ConfirmConversions:=False, Link:=False, Attachment:=False) : pb2004 = -1 ' 2004
        End If

        If Trim(TempSeite3) <> "" Then
            If pb2004 = -1 Then DOCVentil.Selection.InsertBreak(Type:=WdBreakType.wdPageBreak)
            DOCVentil.Selection.InsertFile(FileName:=TempSeite3, Range:="", ConfirmConversions:=False, Link:=False, Attachment:=False) : pb2004 = -1 ' 2004
        End If

        If Trim(TempSeite4) <> "" Then
            If pb2004 = -1 Then DOCVentil.Selection.InsertBreak(Type:=WdBreakType.wdPageBreak)
            DOCVentil.Selection.InsertFile(FileName:=TempSeite4, Range:="", ConfirmConversions:=False, Link:=False, Attachment:=False) : pb2004 = -1 ' 2004
        End If

        If Trim(TempSeite5) <> "" Then
            If pb2004 = -1 Then DOCVentil.Selection.InsertBreak(Type:=WdBreakType.wdPageBreak)
            DOCVentil.Selection.InsertFile(FileName:=TempSeite5, Range:="", ConfirmConversions:=False, Link:=False, Attachment:=False) : pb2004 = -1 ' 2004
        End If

    End Sub

    ''' <summary>
    ''' Uses the 22-entry key table, keys DN through GEWICHTOHNEANTRIEB mapped to indexes 0 to 21,
    ''' and looks the dimension up in bau.form1_werte3.
    ''' </summary>
    Private Sub ArmaturenKonstruktionsMasseNeu(ByVal was As String, ByRef wert As Single, ByRef stringwert As String, ByRef geaendert As Integer)


        Utility_ErrPos = "01:ArmaturenKonstruktionsMasseNeu"

        ' When the flag is 0, the sub returns before touching any ByRef argument.
        If bau.form1_803neu_KMasseFlag = 0 Then Exit Sub

        ' Upper-casing makes the key match case-insensitive, so "l1" resolves to index 3.
        was = was.ToUpper()

        Dim index As Integer
        Dim typ As String

        ' An unrecognised key leaves typ as Nothing. Neither typ test below then matches, and
        ' wert, stringwert and geaendert stay unchanged.
        If was = "DN" Then : typ = "N" : index = 0
        ElseIf was = "DN1" Then : typ = "N" : index = 1
        ElseIf was = "L" Then : typ = "N" : index = 2
        ElseIf was = "L1" Then : typ = "N" : index = 3
        ElseIf was = "H" Then : typ = "N" : index = 4
        ElseIf was = "H1" Then : typ = "N" : index = 5
        ElseIf was = "A" Then : typ = "N" : index = 6
        ElseIf was = "A1" Then : typ = "N" : index = 7
        ElseIf was = "B" Then : typ = "N" : index = 8
        ElseIf was = "B1" Then : typ = "N" : index = 9
        ElseIf was = "B2" Then : typ = "N" : index = 10
        ElseIf was = "C" Then : typ = "N" : index = 11
        ElseIf was = "C1" Then : typ = "N" : index = 12
        ElseIf was = "D" Then : typ = "N" : index = 13
        ElseIf was = "E" Then : typ = "N" : index = 14
        ElseIf was = "E1" Then : typ = "N" : index = 15
        ElseIf was = "G" Then : typ = "N" : index = 16
        ElseIf was = "J" Then : typ = "N" : index = 17
        ElseIf was = "K" Then : typ = "N" : index = 18
        ElseIf was = "M" Then : typ = "N" : index = 19
        ElseIf was = "GEWICHTMITANTRIEB" Then : typ = "N" : index = 20
        ElseIf was = "GEWICHTOHNEANTRIEB" Then : typ = "N" : index = 21

        End If

        If typ = "N" Then

            ' stringwert is cleared for every recognised key, even when wert is not changed.
            stringwert = ""
            ' When the stored entry equals 3.0E+33F or already equals wert, the caller's value is
            ' kept. Otherwise, with werte3(3) = 120 and wert = 100, wert becomes 120 and geaendert
            ' becomes -1. geaendert is never reset to 0 here, so it keeps whatever value the
            ' caller passed in.
            If bau.form1_werte3(index) = 3.0E+33F Then
            ElseIf bau.form1_werte3(index) = wert Then
            Else
                wert = bau.form1_werte3(index)
                geaendert = -1
            End If

        End If

        If typ = "A" Then


        End If

        Utility_ErrPos = "99:ArmaturenKonstruktionsMasseNeu"

    End Sub

    ''' <summary>
    ''' Repeats the flag check, key table, sentinel comparison and change flagging of
    ''' ArmaturenKonstruktionsMasseNeu step for step. Only the Utility_ErrPos labels differ.
    ''' </summary>
    Private Sub ArmaturenKonstruktionsMasse802(ByVal was As String,
                                               ByRef wert As Single,
                                               ByRef stringwert As String,
                                               ByRef geaendert As Integer)


        Utility_ErrPos = "01:ArmaturenKonstruktionsMasse802"

        If bau.form1_803neu_KMasseFlag = 0 Then Exit Sub

        was = was.ToUpper()

        Dim index As Integer
        Dim typ As String

        If was = "DN" Then : typ = "N" : index = 0
        ElseIf was = "DN1" Then : typ = "N" : index = 1
        ElseIf was = "L" Then : typ = "N" : index = 2
        ElseIf was = "L1" Then : typ = "N" : index = 3
        ElseIf was = "H" Then : typ = "N" : index = 4
        ElseIf was = "H1" Then : typ = "N" : index = 5
        ElseIf was = "A" Then : typ = "N" : index = 6
        ElseIf was = "A1" Then : typ = "N" : index = 7
        ElseIf was = "B" Then : typ = "N" : index = 8
        ElseIf was = "B1" Then : typ = "N" : index = 9
        ElseIf was = "B2" Then : typ = "N" : index = 10
        ElseIf was = "C" Then : typ = "N" : index = 11
        ElseIf was = "C1" Then : typ = "N" : index = 12
        ElseIf was = "D" Then : typ = "N" : index = 13
        ElseIf was = "E" Then : typ = "N" : index = 14
        ElseIf was = "E1" Then : typ = "N" : index = 15
        ElseIf was = "G" Then : typ = "N" : index = 16
        ElseIf was = "J" Then : typ = "N" : index = 17
        ElseIf was = "K" Then : typ = "N" : index = 18
        ElseIf was = "M" Then : typ = "N" : index = 19
        ElseIf was = "GEWICHTMITANTRIEB" Then : typ = "N" : index = 20
        ElseIf was = "GEWICHTOHNEANTRIEB" Then : typ = "N" : index = 21

        End If

        If typ = "N" Then

            stringwert = ""
            ' Here too, geaendert is set to -1 only when the stored entry is neither 3.0E+33F nor
            ' equal to wert. A change already flagged in an earlier call therefore stays flagged.
            If bau.form1_werte3(index) = 3.0E+33F Then
            ElseIf bau.form1_werte3(index) = wert Then
            Else
                wert = bau.form1_werte3(index)
                geaendert = -1
            End If

        End If

        If typ = "A" Then


        End If

        ' This marker is reached on every path past the flag check, including unrecognised keys.
        Utility_ErrPos = "99:ArmaturenKonstruktionsMasse802"

    End Sub

End Module
