'----------------------------------------------------------------------------------------------
' Stand-in for the outside Word interop (Microsoft.Office.Interop.Word), which can't be had
' here. Only the types, members and enum values the suite calls. Word stands in plainly:
' a document is a text file (UTF-8).
'   Documents.Open reads it; Save writes it back; PrintOut writes the plain text to a print
'   file beside it (same name, ending .prn); Close and Quit drop it unsaved unless SaveChanges.
'   Selection.Find.Execute finds text (from the selection on, wrapping with wdFindContinue)
'   and with Replace replaces one occurrence; TypeText, TypeBackspace, InsertBreak (a page
'   break is a form feed), InsertFile (a whole file or one of its bookmarks) and the picture
'   calls edit the text at the selection. Moves count characters; HomeKey/EndKey go to the
'   start / end of the line (EndKey with wdStory: of the document).
'   In the file a bookmark is written {{Name}}text{{/Name}}; a text frame (Shapes("Name")) is
'   a bookmark of that name. A document property is a line {{Eigenschaft N=Value}} with N the
'   WdBuiltInProperty number, a document variable a line {{Variable Name=Value}}. A picture
'   stands in the text as {{Bild:file}}.
'   Views, panes, windows, options, fonts and shape sizes only keep their values; the text
'   has one story, so headers/footers are the end of the document. While SeekView is the
'   footer, the selection is the footer's own (first at the end of the text) and the body's
'   comes back with wdSeekMainDocument.
'----------------------------------------------------------------------------------------------
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Namespace Microsoft.Office.Interop.Word

    Public Enum WdBreakType
        wdPageBreak = 7
    End Enum

    Public Enum WdViewType
        wdNormalView = 1
        wdOutlineView = 2
        wdPrintView = 3
    End Enum

    Public Enum WdUnits
        wdLine = 5
        wdStory = 6
        wdItem = 16
    End Enum

    Public Enum WdSpecialPane
        wdPaneNone = 0
    End Enum

    Public Enum WdSeekView
        wdSeekMainDocument = 0
        wdSeekCurrentPageFooter = 10
    End Enum

    Public Enum WdWindowState
        wdWindowStateMaximize = 1
        wdWindowStateMinimize = 2
    End Enum

    Public Enum WdBookmarkSortBy
        wdSortByName = 0
    End Enum

    Public Enum WdMovementType
        wdExtend = 1
    End Enum

    Public Enum WdBuiltInProperty
        wdPropertyTitle = 1
        wdPropertySubject = 2
        wdPropertyAuthor = 3
        wdPropertyComments = 5
        wdPropertyCategory = 18
        wdPropertyCompany = 21
    End Enum

    Public Enum WdCollapseDirection
        wdCollapseEnd = 0
        wdCollapseStart = 1
    End Enum

    Public Enum WdReplace
        wdReplaceOne = 1
    End Enum

    Public Enum WdFindWrap
        wdFindContinue = 1
    End Enum

    Public Enum WdParagraphAlignment
        wdAlignParagraphLeft = 0
    End Enum

    <ProgId("Word.Application")>
    Public Class Application
        Private ReadOnly m_Documents As Documents
        Friend m_Aktiv As Document

        Public Sub New()
            m_Documents = New Documents(Me)
        End Sub

        Public ReadOnly Property Documents As Documents
            Get
                Return m_Documents
            End Get
        End Property

        Public ReadOnly Property ActiveDocument As Document
            Get
                If m_Aktiv Is Nothing Then Throw New Global.System.InvalidOperationException("Kein Dokument geöffnet.")
                Return m_Aktiv
            End Get
        End Property

        Public ReadOnly Property ActiveWindow As Window
            Get
                Return ActiveDocument.m_Fenster
            End Get
        End Property

        Public ReadOnly Property Selection As Selection
            Get
                Return ActiveDocument.m_Auswahl
            End Get
        End Property

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Assistant As New Assistant
        Public ReadOnly Property Options As New Options
        Public ReadOnly Property System As New SystemInfo
        ''' <summary>
        ''' Version and Build are fixed strings in this stub; Word reports the values of the
        ''' installed program.
        ''' </summary>
        Public ReadOnly Property Version As String = "16.0"
        Public ReadOnly Property Build As String = "16.0.0"
        ''' <summary>
        ''' DisplayAlerts, ScreenUpdating, Visible and the other settings below only keep their
        ''' value here; in Word they change prompts, screen redrawing and the application window.
        ''' </summary>
        Public Property DisplayAlerts As Integer = -1
        Public Property ScreenUpdating As Boolean = True
        Public Property ShowWindowsInTaskbar As Boolean = True
        Public Property UserName As String = ""
        Public Property UserInitials As String = ""
        Public Property UserAddress As String = ""
        Public Property Visible As Boolean = False
        Public Property WindowState As Integer = 0

        Public Function CentimetersToPoints(ByVal Centimeters As Single) As Single
            Return Centimeters * 72.0F / 2.54F
        End Function

        '---- alle Dokumente ungespeichert schließen
        Public Sub Quit()
            Do While m_Documents.m_Liste.Count > 0
                m_Documents.m_Liste(0).Close()
            Loop
        End Sub
    End Class

    Public Class Assistant
        Public Property [On] As Boolean = True
        Public Property Visible As Boolean = False
    End Class

    Public Class Options
        Public Property AllowFastSave As Boolean = True
        Public Property AnimateScreenMovements As Boolean = True
        Public Property BackgroundSave As Boolean = True
        Public Property CreateBackup As Boolean = False
        Public Property PrintBackground As Boolean = True
        Public Property VirusProtection As Boolean = True
    End Class

    Public Class SystemInfo
        Public ReadOnly Property Version As String
            Get
                Return Global.System.Environment.OSVersion.Version.Major & "." & Global.System.Environment.OSVersion.Version.Minor
            End Get
        End Property
    End Class

    Public Class Documents
        Private ReadOnly m_App As Application
        Friend ReadOnly m_Liste As New List(Of Document)

        Friend Sub New(ByVal App As Application)
            m_App = App
        End Sub

        Public Function Open(ByVal FileName As String, Optional ByVal ConfirmConversions As Object = Nothing, Optional ByVal [ReadOnly] As Object = Nothing) As Document
            Dim doc As Document
            For Each doc In m_Liste
                If String.Equals(doc.m_Pfad, FileName, StringComparison.OrdinalIgnoreCase) Then
                    doc.Activate()
                    Return doc
                End If
            Next
            doc = New Document(m_App, FileName, [ReadOnly] IsNot Nothing AndAlso CBool([ReadOnly]))
            m_Liste.Add(doc)
            doc.Activate()
            Return doc
        End Function

        '---- Index: Nummer ab 1, Pfad wie bei Open oder Dateiname
        Default Public ReadOnly Property Item(ByVal Index As Object) As Document
            Get
                If TypeOf Index Is String Then
                    For Each doc As Document In m_Liste
                        If String.Equals(doc.m_Pfad, CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return doc
                    Next
                    For Each doc As Document In m_Liste
                        If String.Equals(DateiName(doc.m_Pfad), DateiName(CStr(Index)), StringComparison.OrdinalIgnoreCase) Then Return doc
                    Next
                    Throw New ArgumentException("Dokument nicht geöffnet: " & CStr(Index))
                End If
                Return m_Liste(CInt(Index) - 1)
            End Get
        End Property

        Friend Shared Function DateiName(ByVal Pfad As String) As String
            Return Pfad.Substring(Pfad.LastIndexOfAny(New Char() {"\"c, "/"c}) + 1)
        End Function
    End Class

    '---- benannter Bereich im Text: Textmarke (auch Textrahmen) oder Bild
    Friend Class Marke
        Public Name As String
        Public Start As Integer
        Public Ende As Integer
        Public IstBild As Boolean
        Public Form As Shape
    End Class

    Public Class Document
        Private ReadOnly m_App As Application
        Friend ReadOnly m_Pfad As String
        Private ReadOnly m_Schreibgeschuetzt As Boolean
        Friend m_Text As String = ""
        Friend ReadOnly m_Marken As New List(Of Marke)
        Private ReadOnly m_Eigenschaften As New SortedDictionary(Of Integer, String)
        Friend ReadOnly m_Variablen As New SortedDictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Friend ReadOnly m_Fenster As Window
        Friend ReadOnly m_Auswahl As Selection
        Friend Shared ReadOnly KopfMuster As New Regex("^\{\{(Eigenschaft|Variable) ([^=]+)=(.*)\}\}\r?\n?", RegexOptions.Multiline)
        Private Shared ReadOnly MarkenMuster As New Regex("\{\{(/?)([A-Za-z_]\w*)\}\}")

        Friend Sub New(ByVal App As Application, ByVal Pfad As String, ByVal Schreibgeschuetzt As Boolean)
            m_App = App
            m_Pfad = Pfad
            m_Schreibgeschuetzt = Schreibgeschuetzt
            m_Fenster = New Window(Me)
            m_Auswahl = New Selection(Me)
            Dim inhalt As String = Global.System.IO.File.ReadAllText(Pfad, Global.System.Text.Encoding.UTF8)
            For Each m As Match In KopfMuster.Matches(inhalt)
                If m.Groups(1).Value = "Eigenschaft" Then
                    m_Eigenschaften(CInt(m.Groups(2).Value)) = m.Groups(3).Value
                Else
                    m_Variablen(m.Groups(2).Value) = m.Groups(3).Value
                End If
            Next
            Lesen(KopfMuster.Replace(inhalt, ""), m_Text, m_Marken)
        End Sub

        '---- Text mit {{Name}}..{{/Name}} in reinen Text und Marken zerlegen
        Friend Shared Sub Lesen(ByVal inhalt As String, ByRef Text As String, ByVal Marken As List(Of Marke))
            Dim sb As New Global.System.Text.StringBuilder
            Dim offen As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
            Dim pos As Integer = 0
            For Each m As Match In MarkenMuster.Matches(inhalt)
                sb.Append(inhalt, pos, m.Index - pos)
                pos = m.Index + m.Length
                If m.Groups(1).Value = "" Then
                    offen(m.Groups(2).Value) = sb.Length
                ElseIf offen.ContainsKey(m.Groups(2).Value) Then
                    Marken.Add(New Marke With {.Name = m.Groups(2).Value, .Start = offen(m.Groups(2).Value), .Ende = sb.Length})
                    offen.Remove(m.Groups(2).Value)
                End If
            Next
            sb.Append(inhalt, pos, inhalt.Length - pos)
            For Each o As KeyValuePair(Of String, Integer) In offen
                Marken.Add(New Marke With {.Name = o.Key, .Start = o.Value, .Ende = o.Value})
            Next
            Text = sb.ToString
        End Sub

        '---- Text [a, b) durch neu ersetzen, Marken mitführen (eine leere Textmarke nimmt Eingefügtes auf)
        Friend Sub Aendern(ByVal a As Integer, ByVal b As Integer, ByVal neu As String)
            Dim d As Integer = neu.Length - (b - a)
            m_Text = m_Text.Substring(0, a) & neu & m_Text.Substring(b)
            For Each mk As Marke In m_Marken
                If a = b Then
                    If mk.Start > a Or (mk.Start = a And mk.IstBild) Then mk.Start += d
                    If mk.Ende > a Or (mk.Ende = a And mk.Start = a And Not mk.IstBild) Then mk.Ende += d
                Else
                    If mk.Start >= b Then
                        mk.Start += d
                    ElseIf mk.Start > a Then
                        mk.Start = a
                    End If
                    If mk.Ende >= b Then
                        mk.Ende += d
                    ElseIf mk.Ende > a Then
                        mk.Ende = a + neu.Length
                    End If
                End If
            Next
        End Sub

        Friend Function Marke(ByVal Name As String, ByVal NurBilder As Boolean) As Marke
            For Each mk As Marke In m_Marken
                If String.Equals(mk.Name, Name, StringComparison.OrdinalIgnoreCase) And (mk.IstBild Or Not NurBilder) Then Return mk
            Next
            Return Nothing
        End Function

        Public Sub Activate()
            m_App.m_Aktiv = Me
        End Sub

        Public ReadOnly Property Bookmarks As New Bookmarks(Me)
        Public ReadOnly Property Shapes As New Shapes(Me)
        Public ReadOnly Property Variables As New Variables(Me)

        ''' <summary>
        ''' Index is read only as a number here, through CInt. Word also accepts the property's
        ''' name, such as "Title", and that form throws in this stub.
        ''' </summary>
        Public Property BuiltInDocumentProperties(ByVal Index As Object) As Object
            Get
                Return New DocumentProperty(Me, CInt(Index))
            End Get
            Set(value As Object)
                EigenschaftSetzen(CInt(Index), value)
            End Set
        End Property

        Friend Function EigenschaftLesen(ByVal Nr As Integer) As String
            If m_Eigenschaften.ContainsKey(Nr) Then Return m_Eigenschaften(Nr)
            Return ""
        End Function

        '---- der Wert steht in einer Zeile der Datei
        Friend Sub EigenschaftSetzen(ByVal Nr As Integer, ByVal Wert As Object)
            m_Eigenschaften(Nr) = Zeile(Wert)
        End Sub

        Friend Shared Function Zeile(ByVal Wert As Object) As String
            Return Regex.Replace(CStr(Wert), "[\r\n]+", " ")
        End Function

        ''' <summary>
        ''' Index is ignored, and every section in this stub is the whole document; Word's
        ''' Sections(n) returns the n-th section.
        ''' </summary>
        Public ReadOnly Property Sections(ByVal Index As Object) As Section
            Get
                Return New Section(Me)
            End Get
        End Property

        Public Property EmbedTrueTypeFonts As Boolean = False
        Public Property ShowGrammaticalErrors As Boolean = True
        Public Property ShowSpellingErrors As Boolean = True

        '---- Inhalt der Datei: Eigenschaften, dann Text mit Textmarken
        Private Function Inhalt() As String
            Dim sb As New Global.System.Text.StringBuilder
            For Each e As KeyValuePair(Of Integer, String) In m_Eigenschaften
                sb.Append("{{Eigenschaft " & e.Key & "=" & e.Value & "}}" & vbLf)
            Next
            For Each e As KeyValuePair(Of String, String) In m_Variablen
                sb.Append("{{Variable " & e.Key & "=" & e.Value & "}}" & vbLf)
            Next
            Dim punkte As New List(Of Tuple(Of Integer, Integer, Integer, String))
            For Each mk As Marke In m_Marken
                If Not mk.IstBild Then
                    punkte.Add(Tuple.Create(mk.Start, 1, -mk.Ende, "{{" & mk.Name & "}}"))
                    punkte.Add(Tuple.Create(mk.Ende, If(mk.Ende = mk.Start, 2, 0), -mk.Start, "{{/" & mk.Name & "}}"))
                End If
            Next
            punkte.Sort()
            Dim pos As Integer = 0
            For Each p As Tuple(Of Integer, Integer, Integer, String) In punkte
                sb.Append(m_Text, pos, p.Item1 - pos)
                pos = p.Item1
                sb.Append(p.Item4)
            Next
            sb.Append(m_Text, pos, m_Text.Length - pos)
            Return sb.ToString
        End Function

        Public Sub Save()
            If m_Schreibgeschuetzt Then Throw New Global.System.IO.IOException("Dokument ist schreibgeschützt geöffnet: " & m_Pfad)
            Global.System.IO.File.WriteAllText(m_Pfad, Inhalt(), New Global.System.Text.UTF8Encoding(False))
        End Sub

        '---- Druckdatei neben dem Dokument
        Public Sub PrintOut(Optional ByVal Background As Object = Nothing)
            Global.System.IO.File.WriteAllText(Global.System.IO.Path.ChangeExtension(m_Pfad, ".prn"), m_Text, New Global.System.Text.UTF8Encoding(False))
        End Sub

        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then Save()
            m_App.Documents.m_Liste.Remove(Me)
            If m_App.m_Aktiv Is Me Then
                m_App.m_Aktiv = Nothing
                If m_App.Documents.m_Liste.Count > 0 Then m_App.Documents.m_Liste(m_App.Documents.m_Liste.Count - 1).Activate()
            End If
        End Sub
    End Class

    Public Class DocumentProperty
        Private ReadOnly m_Doc As Document
        Private ReadOnly m_Nr As Integer

        Friend Sub New(ByVal Doc As Document, ByVal Nr As Integer)
            m_Doc = Doc
            m_Nr = Nr
        End Sub

        Public Property Value As Object
            Get
                Return m_Doc.EigenschaftLesen(m_Nr)
            End Get
            Set(value As Object)
                m_Doc.EigenschaftSetzen(m_Nr, value)
            End Set
        End Property
    End Class

    Public Class Variables
        Private ReadOnly m_Doc As Document

        Friend Sub New(ByVal Doc As Document)
            m_Doc = Doc
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Object) As Variable
            Get
                Return New Variable(m_Doc, CStr(Index))
            End Get
        End Property

        Public Function Add(ByVal Name As String, Optional ByVal Value As Object = Nothing) As Variable
            m_Doc.m_Variablen(Name) = Document.Zeile(Value)
            Return New Variable(m_Doc, Name)
        End Function
    End Class

    Public Class Variable
        Private ReadOnly m_Doc As Document
        Private ReadOnly m_Name As String

        Friend Sub New(ByVal Doc As Document, ByVal Name As String)
            m_Doc = Doc
            m_Name = Name
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return m_Name
            End Get
        End Property

        Public Property Value As Object
            Get
                If Not m_Doc.m_Variablen.ContainsKey(m_Name) Then Throw New ArgumentException("Dokumentvariable nicht vorhanden: " & m_Name)
                Return m_Doc.m_Variablen(m_Name)
            End Get
            Set(value As Object)
                m_Doc.m_Variablen(m_Name) = Document.Zeile(value)
            End Set
        End Property
    End Class

    Public Class Section
        Private ReadOnly m_Doc As Document

        Friend Sub New(ByVal Doc As Document)
            m_Doc = Doc
        End Sub

        Public ReadOnly Property Footers(ByVal Index As Object) As HeaderFooter
            Get
                Return New HeaderFooter(m_Doc)
            End Get
        End Property
    End Class

    '---- Kopf-/Fußzeile: das Ende des Dokuments
    Public Class HeaderFooter
        Private ReadOnly m_Doc As Document

        Friend Sub New(ByVal Doc As Document)
            m_Doc = Doc
        End Sub

        Public ReadOnly Property Range As Range
            Get
                Return New Range(m_Doc, m_Doc.m_Text.Length, m_Doc.m_Text.Length)
            End Get
        End Property
    End Class

    Public Class Range
        Friend ReadOnly m_Doc As Document
        Friend ReadOnly m_Start As Integer
        Friend ReadOnly m_Ende As Integer

        Friend Sub New(ByVal Doc As Document, ByVal Start As Integer, ByVal Ende As Integer)
            m_Doc = Doc
            m_Start = Start
            m_Ende = Ende
        End Sub

        Public Sub [Select]()
            m_Doc.m_Auswahl.Setzen(m_Start, m_Ende)
        End Sub

        '---- Text des Bereichs (Textrahmen): Lesen und Ersetzen
        Public Property Text As String
            Get
                Return m_Doc.m_Text.Substring(m_Start, m_Ende - m_Start)
            End Get
            Set(value As String)
                m_Doc.Aendern(m_Start, m_Ende, value)
            End Set
        End Property

        Public ReadOnly Property Font As New Font
        Public ReadOnly Property ParagraphFormat As New ParagraphFormat
    End Class

    Public Class ParagraphFormat
        Public Property Alignment As Integer
    End Class

    Public Class Bookmarks
        Private ReadOnly m_Doc As Document

        Friend Sub New(ByVal Doc As Document)
            m_Doc = Doc
        End Sub

        '---- an der Auswahl (oder Range); ein vorhandener Name wird verschoben
        Public Sub Add(ByVal Name As String, Optional ByVal Range As Object = Nothing)
            Dim r As Range = TryCast(Range, Range)
            Dim mk As Marke = m_Doc.Marke(Name, False)
            If mk Is Nothing OrElse mk.IstBild Then
                mk = New Marke With {.Name = Name}
                m_Doc.m_Marken.Add(mk)
            End If
            If r Is Nothing Then
                mk.Start = m_Doc.m_Auswahl.m_Start : mk.Ende = m_Doc.m_Auswahl.m_Ende
            Else
                mk.Start = r.m_Start : mk.Ende = r.m_Ende
            End If
        End Sub

        Public Property DefaultSorting As Integer = 0
        Public Property ShowHidden As Boolean = False
    End Class

    Public Class Shapes
        Private ReadOnly m_Doc As Document

        Friend Sub New(ByVal Doc As Document)
            m_Doc = Doc
        End Sub

        '---- Index: Name eines Bildes oder Textrahmens
        Default Public ReadOnly Property Item(ByVal Index As Object) As Shape
            Get
                ' Only names are looked up here. A number such as Shapes(1) becomes the text "1"
                ' and throws unless an object has that name, whereas Word also accepts a 1-based
                ' index.
                Dim mk As Marke = m_Doc.Marke(CStr(Index), True)
                If mk Is Nothing Then mk = m_Doc.Marke(CStr(Index), False)
                If mk Is Nothing Then Throw New ArgumentException("Das Objekt ist nicht vorhanden: " & CStr(Index))
                If mk.Form Is Nothing Then mk.Form = New Shape(m_Doc, mk)
                Return mk.Form
            End Get
        End Property

        '---- Textrahmen am Ende des Textes; was in ihn geschrieben wird, steht dort
        Public Function AddTextbox(ByVal Orientation As Integer, ByVal Left As Single, ByVal Top As Single, ByVal Width As Single, ByVal Height As Single, Optional ByVal Anchor As Object = Nothing) As Shape
            ' Orientation and Anchor are ignored, and the frame always starts empty at the end of
            ' the text; Word places the box at Left/Top, anchored to the given range, without
            ' adding text.
            Dim mk As New Marke With {.Start = m_Doc.m_Text.Length, .Ende = m_Doc.m_Text.Length}
            mk.Name = "Textfeld" & (m_Doc.m_Marken.Count + 1)
            mk.Form = New Shape(m_Doc, mk) With {.Left = Left, .Top = Top, .Width = Width, .Height = Height}
            m_Doc.m_Marken.Add(mk)
            Return mk.Form
        End Function

        '---- Bild am Anker (sonst an der Auswahl) in den Text setzen
        Public Function AddPicture(ByVal FileName As String, Optional ByVal LinkToFile As Object = Nothing, Optional ByVal SaveWithDocument As Object = Nothing, Optional ByVal Anchor As Object = Nothing) As Shape
            Dim r As Range = TryCast(Anchor, Range)
            Dim pos As Integer = If(r Is Nothing, m_Doc.m_Auswahl.m_Start, r.m_Start)
            Return Bild(m_Doc, FileName, pos, pos)
        End Function

        Friend Shared Function Bild(ByVal Doc As Document, ByVal FileName As String, ByVal a As Integer, ByVal b As Integer) As Shape
            If Not Global.System.IO.File.Exists(FileName) Then Throw New Global.System.IO.FileNotFoundException("Bilddatei nicht gefunden.", FileName)
            Dim zeichen As String = "{{Bild:" & FileName & "}}"
            Doc.Aendern(a, b, zeichen)
            Dim mk As New Marke With {.IstBild = True, .Start = a, .Ende = a + zeichen.Length}
            mk.Name = "Grafik " & (Doc.m_Marken.FindAll(Function(x) x.IstBild).Count + 1)
            mk.Form = New Shape(Doc, mk)
            Doc.m_Marken.Add(mk)
            Return mk.Form
        End Function
    End Class

    Public Class InlineShapes
        Private ReadOnly m_Auswahl As Selection

        Friend Sub New(ByVal Auswahl As Selection)
            m_Auswahl = Auswahl
        End Sub

        '---- Bild anstelle der Auswahl
        Public Function AddPicture(ByVal FileName As String, Optional ByVal LinkToFile As Object = Nothing, Optional ByVal SaveWithDocument As Object = Nothing) As Shape
            Dim s As Shape = Shapes.Bild(m_Auswahl.m_Doc, FileName, m_Auswahl.m_Start, m_Auswahl.m_Ende)
            m_Auswahl.Setzen(s.m_Marke.Ende, s.m_Marke.Ende)
            Return s
        End Function
    End Class

    '---- Bild oder Textrahmen; auch ShapeRange der Auswahl
    Public Class Shape
        Private ReadOnly m_Doc As Document
        Friend ReadOnly m_Marke As Marke

        Friend Sub New(ByVal Doc As Document, ByVal Marke As Marke)
            m_Doc = Doc
            m_Marke = Marke
            TextFrame = New TextFrame(Me)
        End Sub

        Public Property Height As Single
        Public Property Left As Single
        Public Property Top As Single
        Public Property Width As Single
        Public Property LockAspectRatio As Integer = -1
        Public Property Rotation As Single

        Public Property Name As String
            Get
                Return m_Marke.Name
            End Get
            Set(value As String)
                m_Marke.Name = value
            End Set
        End Property
        Public ReadOnly Property PictureFormat As New PictureFormat
        Public ReadOnly Property TextFrame As TextFrame
        Private m_ZOrder As Integer

        Public Sub ZOrder(ByVal ZOrderCmd As Object)
            m_ZOrder = CInt(ZOrderCmd)
        End Sub

        Public Sub [Select]()
            If m_Marke Is Nothing Then Exit Sub
            m_Doc.m_Auswahl.Setzen(m_Marke.Start, m_Marke.Ende)
            m_Doc.m_Auswahl.m_Form = Me
        End Sub

        Friend ReadOnly Property Doc As Document
            Get
                Return m_Doc
            End Get
        End Property
    End Class

    Public Class PictureFormat
        Public Property CropLeft As Single
        Public Property CropRight As Single
    End Class

    Public Class TextFrame
        Private ReadOnly m_Form As Shape

        Friend Sub New(ByVal Form As Shape)
            m_Form = Form
        End Sub

        Public Property AutoSize As Integer
        Public Property WordWrap As Integer = -1

        Public ReadOnly Property TextRange As Range
            Get
                If m_Form.m_Marke Is Nothing Then Return New Range(m_Form.Doc, m_Form.Doc.m_Auswahl.m_Start, m_Form.Doc.m_Auswahl.m_Ende)
                Return New Range(m_Form.Doc, m_Form.m_Marke.Start, m_Form.m_Marke.Ende)
            End Get
        End Property
    End Class

    Public Class Font
        Public Property Name As String = "Arial"
        Public Property Bold As Integer
        Public Property ColorIndex As Integer
        Public Property Italic As Integer
        Public Property Size As Single = 10
        Public Property Superscript As Integer
    End Class

    Public Class Replacement
        Public Property Text As String = ""
        Public Property Font As New Font

        Public Sub ClearFormatting()
            Font = New Font
        End Sub
    End Class

    Public Class Find
        Private ReadOnly m_Auswahl As Selection

        Friend Sub New(ByVal Auswahl As Selection)
            m_Auswahl = Auswahl
        End Sub

        Public Property Text As String = ""
        Public ReadOnly Property Replacement As New Replacement
        Public Property Font As New Font
        Public Property Forward As Boolean = True
        Public Property Wrap As Integer = 0
        ''' <summary>
        ''' Format, Font, MatchWildcards, MatchSoundsLike, MatchAllWordForms and Replacement.Font
        ''' only keep their value. Execute compares plain text and uses only Text, Forward, Wrap,
        ''' MatchCase and MatchWholeWord, while Word applies all of them.
        ''' </summary>
        Public Property Format As Boolean
        Public Property MatchCase As Boolean
        Public Property MatchWholeWord As Boolean
        Public Property MatchWildcards As Boolean
        Public Property MatchSoundsLike As Boolean
        Public Property MatchAllWordForms As Boolean

        Public Sub ClearFormatting()
            Font = New Font
        End Sub

        '---- sucht ab der Auswahl; findet er, wird der Fund (mit Replace: der ersetzte Text) ausgewählt
        Public Function Execute(Optional ByVal Replace As Object = Nothing) As Boolean
            Dim doc As Document = m_Auswahl.m_Doc
            Dim pos As Integer = Suchen(doc.m_Text, If(Forward, m_Auswahl.m_Start, m_Auswahl.m_Ende))
            If pos < 0 And Wrap = WdFindWrap.wdFindContinue Then pos = Suchen(doc.m_Text, If(Forward, 0, doc.m_Text.Length))
            If pos < 0 Then Return False
            ' Any nonzero Replace replaces a single occurrence here, so wdReplaceAll (2) acts like
            ' wdReplaceOne; Word replaces every match when given wdReplaceAll.
            If Replace IsNot Nothing AndAlso CInt(Replace) <> 0 Then
                doc.Aendern(pos, pos + Text.Length, Replacement.Text)
                m_Auswahl.Setzen(pos, pos + Replacement.Text.Length)
            Else
                m_Auswahl.Setzen(pos, pos + Text.Length)
            End If
            Return True
        End Function

        Private Function Suchen(ByVal s As String, ByVal ab As Integer) As Integer
            Dim art As StringComparison = If(MatchCase, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
            Dim pos As Integer
            If Text = "" Then Return -1
            Do
                If Forward Then
                    pos = s.IndexOf(Text, ab, art)
                Else
                    If ab - Text.Length < 0 Then Return -1
                    pos = s.LastIndexOf(Text, ab - 1, ab, art)
                End If
                If pos < 0 OrElse Not MatchWholeWord OrElse GanzesWort(s, pos) Then Return pos
                ab = If(Forward, pos + 1, pos + Text.Length - 1)
            Loop
        End Function

        Private Function GanzesWort(ByVal s As String, ByVal pos As Integer) As Boolean
            Dim e As Integer = pos + Text.Length
            Return (pos = 0 OrElse Not Char.IsLetterOrDigit(s(pos - 1))) And (e >= s.Length OrElse Not Char.IsLetterOrDigit(s(e)))
        End Function
    End Class

    Public Class Selection
        Friend ReadOnly m_Doc As Document
        Friend m_Start As Integer
        Friend m_Ende As Integer
        Friend m_Form As Shape
        Private Const Zeilenende As String = vbCr & vbLf & vbFormFeed & vbVerticalTab

        Friend Sub New(ByVal Doc As Document)
            m_Doc = Doc
        End Sub

        Friend Sub Setzen(ByVal Start As Integer, ByVal Ende As Integer)
            m_Start = Math.Max(0, Math.Min(Start, m_Doc.m_Text.Length))
            m_Ende = Math.Max(m_Start, Math.Min(Ende, m_Doc.m_Text.Length))
            m_Form = Nothing
        End Sub

        Public ReadOnly Property Find As New Find(Me)
        Public ReadOnly Property InlineShapes As New InlineShapes(Me)

        Public Property Font As New Font

        '---- die ausgewählte Form, sonst der engste Textrahmen um die Auswahl
        Public ReadOnly Property ShapeRange As Shape
            Get
                If m_Form IsNot Nothing Then Return m_Form
                Dim mk As Marke = Rahmen()
                If mk Is Nothing Then Return New Shape(m_Doc, Nothing)
                If mk.Form Is Nothing Then mk.Form = New Shape(m_Doc, mk)
                Return mk.Form
            End Get
        End Property

        '---- Textrahmen, in dem die Auswahl steht (ein Rahmen ist wie in Word ein eigener Text)
        Private Function Rahmen() As Marke
            If m_Form IsNot Nothing AndAlso m_Form.m_Marke IsNot Nothing AndAlso Not m_Form.m_Marke.IstBild Then Return m_Form.m_Marke
            Dim r As Marke = Nothing
            For Each mk As Marke In m_Doc.m_Marken
                If Not mk.IstBild And mk.Start <= m_Start And mk.Ende >= m_Ende Then
                    If r Is Nothing OrElse mk.Ende - mk.Start < r.Ende - r.Start Then r = mk
                End If
            Next
            Return r
        End Function

        Public Sub Collapse(Optional ByVal Direction As Object = Nothing)
            If Direction Is Nothing OrElse CInt(Direction) = WdCollapseDirection.wdCollapseStart Then
                Setzen(m_Start, m_Start)
            Else
                Setzen(m_Ende, m_Ende)
            End If
        End Sub

        ''' <summary>
        ''' Unit is not read, so HomeKey with wdStory only goes to the start of the line here, while
        ''' Word goes to the start of the document.
        ''' </summary>
        Public Sub HomeKey(Optional ByVal Unit As Object = Nothing, Optional ByVal Extend As Object = Nothing)
            Dim p As Integer = 0
            If m_Start > 0 Then p = m_Doc.m_Text.LastIndexOfAny(Zeilenende.ToCharArray, m_Start - 1) + 1
            If Rahmen() IsNot Nothing Then p = Math.Max(p, Rahmen.Start)
            If Extend IsNot Nothing AndAlso CInt(Extend) = WdMovementType.wdExtend Then
                Setzen(p, m_Ende)
            Else
                Setzen(p, p)
            End If
        End Sub

        Public Sub EndKey(Optional ByVal Unit As Object = Nothing, Optional ByVal Extend As Object = Nothing)
            Dim p As Integer = m_Doc.m_Text.IndexOfAny(Zeilenende.ToCharArray, m_Ende)
            If p < 0 Or (Unit IsNot Nothing AndAlso CInt(Unit) = WdUnits.wdStory) Then p = m_Doc.m_Text.Length
            If Rahmen() IsNot Nothing Then p = Math.Min(p, Rahmen.Ende)
            If Extend IsNot Nothing AndAlso CInt(Extend) = WdMovementType.wdExtend Then
                Setzen(m_Start, p)
            Else
                Setzen(p, p)
            End If
        End Sub

        Public Sub MoveRight(Optional ByVal Unit As Object = Nothing, Optional ByVal Count As Object = Nothing, Optional ByVal Extend As Object = Nothing)
            Dim n As Integer = If(Count Is Nothing, 1, CInt(Count))
            If Extend IsNot Nothing AndAlso CInt(Extend) = WdMovementType.wdExtend Then
                Setzen(m_Start, m_Ende + n)
            ElseIf m_Start < m_Ende Then
                Setzen(m_Ende + n - 1, m_Ende + n - 1)
            Else
                Setzen(m_Ende + n, m_Ende + n)
            End If
        End Sub

        Public Sub TypeText(ByVal Text As String)
            Dim a As Integer = m_Start
            m_Doc.Aendern(m_Start, m_Ende, Text)
            Setzen(a + Text.Length, a + Text.Length)
        End Sub

        Public Sub TypeBackspace()
            If m_Start = m_Ende And m_Start > 0 Then m_Start -= 1
            TypeText("")
        End Sub

        ''' <summary>
        ''' Type is ignored, so every break is a page break written as a form feed; Word inserts
        ''' line, column or section breaks according to Type.
        ''' </summary>
        Public Sub InsertBreak(Optional ByVal [Type] As Object = Nothing)
            TypeText(vbFormFeed)
        End Sub

        '---- ganze Datei oder die Textmarke Range aus ihr an der Auswahl einfügen
        Public Sub InsertFile(ByVal FileName As String, Optional ByVal Range As Object = Nothing, Optional ByVal ConfirmConversions As Object = Nothing, Optional ByVal Link As Object = Nothing, Optional ByVal Attachment As Object = Nothing)
            Dim text As String = ""
            Dim marken As New List(Of Marke)
            Dim inhalt As String = Global.System.IO.File.ReadAllText(FileName, Global.System.Text.Encoding.UTF8)
            Document.Lesen(Document.KopfMuster.Replace(inhalt, ""), text, marken)
            Dim von As Integer = 0
            Dim bis As Integer = text.Length
            If Range IsNot Nothing AndAlso CStr(Range) <> "" Then
                Dim mk As Marke = marken.Find(Function(x) String.Equals(x.Name, CStr(Range), StringComparison.OrdinalIgnoreCase))
                If mk Is Nothing Then Throw New ArgumentException("Textmarke " & CStr(Range) & " nicht vorhanden in " & FileName)
                von = mk.Start : bis = mk.Ende
            End If
            Dim a As Integer = m_Start
            m_Doc.Aendern(m_Start, m_Ende, text.Substring(von, bis - von))
            For Each mk As Marke In marken
                If mk.Start >= von And mk.Ende <= bis And m_Doc.Marke(mk.Name, False) Is Nothing Then
                    m_Doc.m_Marken.Add(New Marke With {.Name = mk.Name, .Start = a + mk.Start - von, .Ende = a + mk.Ende - von})
                End If
            Next
            Setzen(a + bis - von, a + bis - von)
        End Sub
    End Class

    Public Class Window
        Private ReadOnly m_Doc As Document
        Private ReadOnly m_Panes As New List(Of Pane)

        Friend Sub New(ByVal Doc As Document)
            m_Doc = Doc
            m_Panes.Add(New Pane(Doc))
        End Sub

        Public ReadOnly Property ActivePane As Pane
            Get
                Return m_Panes(0)
            End Get
        End Property

        Public ReadOnly Property Panes(ByVal Index As Object) As Pane
            Get
                Return m_Panes(CInt(Index) - 1)
            End Get
        End Property

        Public ReadOnly Property View As View
            Get
                Return ActivePane.View
            End Get
        End Property

        Public Property WindowState As Integer = 0
        Public Property DisplayScreenTips As Boolean = True

        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            m_Doc.Close(SaveChanges)
        End Sub
    End Class

    '---- ein Fenster hat nur einen Ausschnitt; Close lässt ihn stehen
    Public Class Pane
        Public ReadOnly Property View As View

        Friend Sub New(ByVal Doc As Document)
            View = New View(Doc)
        End Sub

        Public Sub Close()
        End Sub
    End Class

    Public Class View
        Private ReadOnly m_Doc As Document
        Private m_SeekView As Integer = WdSeekView.wdSeekMainDocument
        Private m_Andere() As Integer = {Integer.MaxValue, Integer.MaxValue}

        Friend Sub New(ByVal Doc As Document)
            m_Doc = Doc
        End Sub

        '---- zwischen Text und Fußzeile: die Auswahl des einen wird gemerkt, die des anderen kommt zurück
        Public Property SeekView As Integer
            Get
                Return m_SeekView
            End Get
            Set(value As Integer)
                If (value = WdSeekView.wdSeekMainDocument) <> (m_SeekView = WdSeekView.wdSeekMainDocument) Then
                    Dim a As Selection = m_Doc.m_Auswahl
                    Dim bisher() As Integer = {a.m_Start, a.m_Ende}
                    a.Setzen(m_Andere(0), m_Andere(1))
                    m_Andere = bisher
                End If
                m_SeekView = value
            End Set
        End Property
        Public Property Type As Integer = WdViewType.wdPrintView
        Public Property SplitSpecial As Integer = WdSpecialPane.wdPaneNone
        Public Property ShowAll As Boolean
        Public Property Draft As Boolean
        Public ReadOnly Property Zoom As New Zoom
    End Class

    Public Class Zoom
        Public Property Percentage As Integer = 100
    End Class

End Namespace
