' Both routines drive a late-bound Word application object through its selection and active
' document. One puts a value into a named shape's text, and the other adds a blank picture and a
' configured logo to the first section's footer. Both record their progress in the shared
' Utility_ErrPos. On any error they append that position, the error number and its message to
' Utility_WordLogDatei, and set Utility_WordLogDateiGeschrieben.
Imports System.Reflection
Imports Microsoft.Office.Interop

Partial Module WordUtility

    Public Sub WORDTextBoxVorhanden(ByVal DOCVentil As Object, ByVal SWert As String, ByVal Name As String)

        On Error GoTo ERRORHandler

        Utility_ErrPos = "01.00:TextBoxVorhanden"

        ' Selecting the shape by name fails when no shape of that name exists, and that failure is
        ' the early exit handled below.
        DOCVentil.ActiveDocument.Shapes(Name).select()

        Utility_ErrPos = "02.00:TextBoxVorhanden"

        ' Extends the selection to the end of the line, and the backspace then removes what it
        ' covers.
        DOCVentil.Selection.EndKey(Unit:=Microsoft.Office.Interop.Word.WdUnits.wdLine, Extend:=Word.WdMovementType.wdExtend)
        DOCVentil.Selection.TypeBackspace()

        Utility_ErrPos = "03.00:TextBoxVorhanden"
        ' Selects the shape's text and collapses to the start, so the value is typed before any
        ' text left in the frame; RTrim strips only trailing spaces.
        DOCVentil.Selection.ShapeRange.TextFrame.TextRange.Select()
        DOCVentil.Selection.Collapse()
        DOCVentil.Selection.TypeText(text:=RTrim(SWert))

        Utility_ErrPos = "99:TextBoxVorhanden"

        On Error GoTo 0
        Exit Sub
ERRORHandler:
        Utility_WordLogDateiGeschrieben = True

        Dim Nr As Integer
        Nr = FreeFile()
        ' FreeFile gives an unused file number, and Append mode keeps earlier log entries.
        FileOpen(Nr, Utility_WordLogDatei, OpenMode.Append, OpenAccess.Write)
        PrintLine(Nr, Utility_ErrPos)
        PrintLine(Nr, LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number))
        FileClose(Nr)
        ' If the shape cannot be selected, the routine ends here after logging. Otherwise Resume
        ' Next continues after the failing line, so a missing file never aborts the routine.
        ' Later steps still run on whatever is selected, and each failure adds one entry to the log.
        If Utility_ErrPos = "01.00:TextBoxVorhanden" Then Exit Sub
        Resume Next

    End Sub

    Public Sub WORDGrafikBoxLogo_InFusszeile(ByVal DOCVentil As Object, ByVal LOGO As String)

        Dim LogoTop, LogoLeft, LogoBreite, LogoHoehe As Single
        Dim Nr As Integer
        Dim Logo_In As String = ""
        Dim Logo_Datei As String = ""
        Dim Logo_Rg As Microsoft.Office.Interop.Word.Range
        Dim Logo_Shp As Word.Shape
        Dim TempDir As String = ""

        On Error GoTo ERRORHandler

        Utility_ErrPos = "01:WORDGrafikBoxLogo_InFusszeile"

        ' The value read into Logo_In is expected as "name|L=..:O=..:W=..:H=..", with each number
        ' in centimetres.
        Call UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Logos, "Ausdruck_Berechnungsblatt", LOGO, Logo_In)

        TempDir = Utility_Lokal_Babsy32TempDir

        Utility_ErrPos = "02:WORDGrafikBoxLogo_InFusszeile"

        Dim Pos As Integer

        Logo_In = Trim(Logo_In)
        Pos = InStr(Logo_In, "|")
        ' LOGO is cleared first, so a value without "|" leaves no name and nothing is inserted.
        LOGO = ""
        If Pos > 0 Then
            LOGO = Trim(Mid(Logo_In, 1, Pos - 1))
            Logo_In = Mid(Logo_In, Pos + 1)
            Call UTILITYStringReplace(" ", "", Logo_In)
            ' Commas become dots because Val reads only a dot as the decimal separator. For
            ' example, "Logo.png | L=1,5:O=-2:W=4:H=1,2" gives left 1.5, top -2, width 4 and
            ' height 1.2. Keys that are missing stay 0, and unknown keys are ignored.
            Call UTILITYStringReplace(",", ".", Logo_In)
            Dim A() As String
            Dim Wert As String
            Dim anz, i As Integer
            A = Split(Logo_In, ":")
            anz = UBound(A)
            For i = 0 To anz
                Wert = UCase(Trim(A(i)))
                If Mid(Wert, 1, 2) = "L=" Then
                    LogoLeft = CSng(Val(Mid(Wert, 3)))
                End If
                If Mid(Wert, 1, 2) = "O=" Then
                    LogoTop = CSng(Val(Mid(Wert, 3)))
                End If
                If Mid(Wert, 1, 2) = "W=" Then
                    LogoBreite = CSng(Val(Mid(Wert, 3)))
                End If
                If Mid(Wert, 1, 2) = "H=" Then
                    LogoHoehe = CSng(Val(Mid(Wert, 3)))
                End If
            Next i
        End If
        If UCase(Trim(LOGO)) = "VELVIRIAWELVENOR2014.PNG" Then
        End If
        Utility_ErrPos = "03:WORDGrafikBoxLogo_InFusszeile"

        ' Pictures are added only when a name was parsed and UTILITYFindeDatei reports that file
        ' in TempDir.
        If Trim(LOGO) <> "" Then

            Logo_Datei = TempDir & LOGO
            If UTILITYFindeDatei(Logo_Datei, "") = True Then

                DOCVentil.ScreenUpdating = False

                ' A split window is reduced to one pane, so the footer seek below acts on the
                ' remaining pane.
                If DOCVentil.ActiveWindow.View.SplitSpecial <> Microsoft.Office.Interop.Word.WdSpecialPane.wdPaneNone Then
                    DOCVentil.ActiveWindow.Panes(2).Close()
                End If

                ' Footer editing needs print layout, so normal and outline views are switched to
                ' it.
                If DOCVentil.ActiveWindow.ActivePane.View.Type = Microsoft.Office.Interop.Word.WdViewType.wdNormalView Or DOCVentil.ActiveWindow.ActivePane.View.Type = Microsoft.Office.Interop.Word.WdViewType.wdOutlineView Then
                    DOCVentil.ActiveWindow.ActivePane.View.Type = Microsoft.Office.Interop.Word.WdViewType.wdPrintView
                End If
                DOCVentil.ActiveWindow.ActivePane.View.SeekView = Microsoft.Office.Interop.Word.WdSeekView.wdSeekCurrentPageFooter
                Logo_Rg = DOCVentil.ActiveDocument.Sections(1).Footers(1).range
                ' The blank picture always gets the fixed size and position below. It stays in the
                ' footer together with the logo, because Logo_Shp is only reused as a variable.
                Logo_Shp = DOCVentil.ActiveDocument.Shapes.AddPicture(FileName:=TempDir & "LogoBlank.png", LinkToFile:=False, SaveWithDocument:=True, anchor:=Logo_Rg)
                Logo_Shp.Height = DOCVentil.Application.CentimetersToPoints(1.5)
                Logo_Shp.Left = DOCVentil.Application.CentimetersToPoints(8.1)
                Logo_Shp.Top = DOCVentil.Application.CentimetersToPoints(-2.73)
                Logo_Shp = DOCVentil.ActiveDocument.Shapes.AddPicture(FileName:=Logo_Datei, LinkToFile:=False, SaveWithDocument:=True, anchor:=Logo_Rg)
                ' Each parsed centimetre value is converted to points; 1.2 cm becomes about 34
                ' points.
                Logo_Shp.Height = DOCVentil.Application.CentimetersToPoints(LogoHoehe)
                Logo_Shp.Width = DOCVentil.Application.CentimetersToPoints(LogoBreite)
                Logo_Shp.Left = DOCVentil.Application.CentimetersToPoints(LogoLeft)
                Logo_Shp.Top = DOCVentil.Application.CentimetersToPoints(LogoTop)
                If DOCVentil.ActiveWindow.View.SplitSpecial = Microsoft.Office.Interop.Word.WdSpecialPane.wdPaneNone Then
                    DOCVentil.ActiveWindow.ActivePane.View.Type = Microsoft.Office.Interop.Word.WdViewType.wdPrintView
                Else
                    DOCVentil.ActiveWindow.View.Type = Microsoft.Office.Interop.Word.WdViewType.wdPrintView
                End If

                ' Returns to the main document, so later selection work targets the body and not
                ' the footer.
                DOCVentil.ActiveWindow.ActivePane.View.SeekView = Microsoft.Office.Interop.Word.WdSeekView.wdSeekMainDocument

                DOCVentil.ScreenUpdating = True

            End If
        End If

        Utility_ErrPos = "99:WORDGrafikBoxLogo_InFusszeile"

        On Error GoTo 0
        Exit Sub
ERRORHandler:
        Utility_WordLogDateiGeschrieben = True

        Nr = FreeFile()
        FileOpen(Nr, Utility_WordLogDatei, OpenMode.Append, OpenAccess.Write)
        PrintLine(Nr, Utility_ErrPos)
        PrintLine(Nr, LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number))
        FileClose(Nr)
        ' Execution continues after the failing statement, so later steps, including restoring
        ' ScreenUpdating, still run.
        Resume Next
    End Sub

End Module
