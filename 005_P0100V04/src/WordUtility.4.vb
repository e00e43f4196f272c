' Places content into the active Word document reached through the late-bound DOCVentil object: a
' picture file or a text box inside a rectangle given in millimetres, or a document variable.
' Every position is divided by ten and passed through Application.CentimetersToPoints. Each Sub
' tags its progress in the shared Utility_ErrPos. On any error it appends that tag, the error
' number and the message to Utility_WordLogDatei, sets Utility_WordLogDateiGeschrieben and resumes
' with the next statement. A missing picture file falls back to WORDTextBox, which writes a
' message into the same rectangle.
Imports P0100V04.Utility
Imports WORD = Microsoft.Office.Interop.Word
Imports OFFICECORE = Microsoft.Office.Core

Partial Module WordUtility

    '''************************************************************
    ''' <summary>
    ''' Einsetzen einer Bilddatei in ein vorgegebenes Rechteck
    ''' </summary>
    ''' <param name="BildDatei">Name der Bilddatei</param>
    ''' <param name="links">Linke Position in Millimeter</param>
    ''' <param name="oben">Obere Position in Millimeter</param>
    ''' <param name="breite">Breite</param>
    ''' <param name="hoehe">Höhe</param>
    ''' <param name="rotation">Drehwinkel im Uhrzeigersinn</param>
    Public Sub WORDGrafikBoxBild_Diagramm(DOCVentil As Object, BildDatei As String, _
                     ByVal links As Single, ByVal oben As Single, ByVal breite As Single, ByVal hoehe As Single, _
                     Optional ByVal rotation As Single = 0)

        Dim links1 As Single
        Dim oben1 As Single
        Dim intFNR As Integer
        Dim Fehler As String = ""

        On Error GoTo ErrorHandler
        ' Utility_ErrPos is overwritten before each step, so the entry written by the handler
        ' names the last step reached before the failure.
        Utility_ErrPos = "01:GrafikBoxBild"

        ' Fehlermeldung wenn die Datei nicht existiert
        If Not UTILITYFindeDatei(BildDatei) Then
            ' The placeholder text is the UDIALOG entry, then Utility_NL, then the missing path.
            ' It goes into a text box with the same millimetre rectangle, so the layout still
            ' shows where the picture belongs.
            Fehler = UDIALOG(0, 45) & Utility_NL
            Fehler = Fehler & BildDatei
            WORDTextBox(DOCVentil, links, oben, breite, hoehe, Fehler)
            Exit Sub
        End If

        Utility_ErrPos = "02:GrafikBoxBild"

        ' AddPicture embeds the file rather than linking it, and Select makes the new shape the
        ' Selection that every later step formats.
        DOCVentil.ActiveDocument.Shapes.AddPicture(BildDatei, False, True).Select()

        Utility_ErrPos = "03:GrafikBoxBild"

        ' Millimetres become centimetres for CentimetersToPoints; for example, links = 25 gives
        ' 2.5 cm, which is about 70.9 points.
        links = links / 10
        oben = oben / 10
        hoehe = hoehe / 10
        breite = breite / 10
        links1 = links1 / 10
        oben1 = oben1 / 10

        Utility_ErrPos = "04.00:GrafikBoxBild"

        ' Grafikrasterfeld formatieren
        DOCVentil.Selection.ShapeRange.LockAspectRatio = OFFICECORE.MsoTriState.msoFalse
        ' Nach der Änderung des LockAspectRatio ist beabsichtigtes
        ' Resizing immer über Height und Width

        Utility_ErrPos = "04.01:GrafikBoxBild"

        ' Zuschneiden von Links
        If links1 > 0 Then DOCVentil.Selection.ShapeRange.PictureFormat.CropLeft = DOCVentil.Application.CentimetersToPoints(links1)

        Utility_ErrPos = "04.02:GrafikBoxBild"

        ' Zuschneiden von Rechts
        If oben1 > 0 Then DOCVentil.Selection.ShapeRange.PictureFormat.CropRight = DOCVentil.Application.CentimetersToPoints(oben1)

        Utility_ErrPos = "04.05:GrafikBoxBild"

        ' Left and Top are always applied, so the picture is positioned even when height or width
        ' is zero.
        DOCVentil.Selection.ShapeRange.Left = DOCVentil.Application.CentimetersToPoints(links)

        Utility_ErrPos = "04.06:GrafikBoxBild"

        DOCVentil.Selection.ShapeRange.Top = DOCVentil.Application.CentimetersToPoints(oben)

        Utility_ErrPos = "04.07:GrafikBoxBild"

        ' A height or width of zero or less keeps the inserted size in that dimension, and with
        ' the aspect ratio unlocked, setting one does not rescale the other.
        If hoehe > 0 Then DOCVentil.Selection.ShapeRange.Height = DOCVentil.Application.CentimetersToPoints(hoehe)

        Utility_ErrPos = "04.08:GrafikBoxBild"

        If breite > 0 Then DOCVentil.Selection.ShapeRange.Width = DOCVentil.Application.CentimetersToPoints(breite)

        Utility_ErrPos = "04.16:GrafikBoxBild"

        ' Sending the picture behind the text keeps the document text readable on top of it.
        DOCVentil.Selection.ShapeRange.ZOrder(OFFICECORE.MsoZOrderCmd.msoSendBehindText)
        ' Rotation is in degrees clockwise, and the default of 0 leaves the shape unrotated.
        DOCVentil.Selection.ShapeRange.Rotation = rotation

        Utility_ErrPos = "99:GrafikBoxBild"

        On Error GoTo 0

        Exit Sub

ErrorHandler:

        ' The flag tells callers that the log file received entries during this run.
        Utility_WordLogDateiGeschrieben = True
        intFNR = FreeFile()
        FileOpen(intFNR, Utility_WordLogDatei, OpenMode.Append, OpenAccess.Write)
        PrintLine(intFNR, Utility_ErrPos)
        PrintLine(intFNR, LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number))
        FileClose(intFNR)
        ' Resume Next continues after the failing statement, so one failing step neither aborts
        ' the remaining formatting nor raises an exception to the caller.
        Resume Next

    End Sub

    '''************************************************************
    ''' <summary>
    ''' Einsetzen einer Bilddatei in ein vorgegebenes Rechteck (wie WORDGrafikBoxBild_Diagramm)
    ''' </summary>
    Public Sub WORDGrafikBoxBild(DOCVentil As Object, BildDatei As String, _
                     ByVal links As Single, ByVal oben As Single, ByVal breite As Single, ByVal hoehe As Single, _
                     Optional ByVal rotation As Single = 0)
        ' All arguments pass through unchanged, so both names produce identical results.
        WORDGrafikBoxBild_Diagramm(DOCVentil, BildDatei, links, oben, breite, hoehe, rotation)
    End Sub

    '''************************************************************
    ''' <summary>
    ''' Textfeld mit Text in ein vorgegebenes Rechteck (Millimeter) des aktiven Dokuments setzen;
    ''' mit Name kann es später über Shapes(Name) wieder gewählt werden.
    ''' </summary>
    Public Sub WORDTextBox(DOCVentil As Object, ByVal links As Single, ByVal oben As Single, ByVal breite As Single, ByVal hoehe As Single, _
                     ByVal Text As String, Optional ByVal Schrift As String = "Arial", Optional ByVal Fett As Integer = 0, _
                     Optional ByVal Groesse As Single = 7, Optional ByVal Ausrichtung As Integer = 0, _
                     Optional ByVal rotation As Single = 0, Optional ByVal Name As String = "")

        ' TB holds the new text box shape so that its name, text and formatting can be set after
        ' creation.
        Dim TB As Object
        Dim intFNR As Integer

        On Error GoTo ErrorHandler
        Utility_ErrPos = "01:TextBox"

        ' Millimeter -> Zentimeter -> Punkte, wie in WORDGrafikBoxBild_Diagramm
        TB = DOCVentil.ActiveDocument.Shapes.AddTextbox(1, DOCVentil.Application.CentimetersToPoints(links / 10), _
                     DOCVentil.Application.CentimetersToPoints(oben / 10), DOCVentil.Application.CentimetersToPoints(breite / 10), _
                     DOCVentil.Application.CentimetersToPoints(hoehe / 10))

        Utility_ErrPos = "02:TextBox"
        ' An empty Name keeps the name Word assigns, so the shape can be found again by name only
        ' when a name is given.
        If Name <> "" Then TB.Name = Name
        ' The text is assigned first so that the font and paragraph settings that follow cover the
        ' whole inserted text.
        TB.TextFrame.TextRange.Text = Text
        TB.TextFrame.TextRange.Font.Name = Schrift
        TB.TextFrame.TextRange.Font.Size = Groesse
        ' Fett is passed to Bold unchanged, and the default of 0 leaves the text not bold.
        TB.TextFrame.TextRange.Font.Bold = Fett
        ' Ausrichtung is passed unchanged to Word's paragraph alignment, and the default of 0 is
        ' left alignment.
        TB.TextFrame.TextRange.ParagraphFormat.Alignment = Ausrichtung
        TB.Rotation = rotation

        Utility_ErrPos = "99:TextBox"
        On Error GoTo 0
        Exit Sub

ErrorHandler:
        Utility_WordLogDateiGeschrieben = True
        intFNR = FreeFile()
        FileOpen(intFNR, Utility_WordLogDatei, OpenMode.Append, OpenAccess.Write)
        PrintLine(intFNR, Utility_ErrPos)
        PrintLine(intFNR, LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number))
        FileClose(intFNR)
        Resume Next

    End Sub

    '''************************************************************
    ''' <summary>
    ''' Dokumentvariable Name mit Wert in das aktive Dokument schreiben. Ueberschreiben = "TRUE"
    ''' setzt eine vorhandene Variable neu, sonst wird sie angelegt.
    ''' </summary>
    Public Sub WORDSchreibeVariable(DOCVentil As Object, ByVal Name As String, ByVal Wert As String, Optional ByVal Ueberschreiben As String = "FALSE")

        Dim intFNR As Integer

        On Error GoTo ErrorHandler
        ' The step tag includes the variable name, so a log entry shows which variable failed.
        Utility_ErrPos = "01:SchreibeVariable " & Name

        ' The comparison trims and uppercases, so " true" also selects overwriting; any other
        ' value, including an empty one, adds the variable instead.
        If UCase(Trim(Ueberschreiben)) = "TRUE" Then
            DOCVentil.ActiveDocument.Variables(Name).Value = Wert
        Else
            ' An error from either Add or Variables(Name) is logged and skipped, so the caller
            ' never receives an exception from this Sub.
            DOCVentil.ActiveDocument.Variables.Add(Name, Wert)
        End If

        Utility_ErrPos = "99:SchreibeVariable"
        On Error GoTo 0
        Exit Sub

ErrorHandler:
        Utility_WordLogDateiGeschrieben = True
        intFNR = FreeFile()
        FileOpen(intFNR, Utility_WordLogDatei, OpenMode.Append, OpenAccess.Write)
        PrintLine(intFNR, Utility_ErrPos)
        PrintLine(intFNR, LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number))
        FileClose(intFNR)
        Resume Next

    End Sub

End Module
