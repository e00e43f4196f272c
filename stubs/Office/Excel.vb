'----------------------------------------------------------------------------------------------
' Stand-in for the outside Excel interop (Microsoft.Office.Interop.Excel), which can't be had
' here. Only the types and members the suite calls. A workbook is a text file (UTF-8) holding
' one tab-separated table per sheet under a line [SheetName]; row n of a sheet is the n-th
' line below its name line, cell (r, c) the c-th field of that line. Lines above the first
' name line are not read.
'   Workbooks.Open reads it; Worksheets(name).Cells(r, c).Value and Range(...).Value read and
'   write cells (a filled cell reads as its text, an empty one as Nothing; several cells as a
'   1-based array); Save writes the workbook back; Close and Quit drop unsaved changes.
'----------------------------------------------------------------------------------------------
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Namespace Microsoft.Office.Interop.Excel

    <ProgId("Excel.Application")>
    Public Class Application
        Private ReadOnly m_Workbooks As Workbooks
        Friend m_Aktiv As Workbook

        Public Sub New()
            m_Workbooks = New Workbooks(Me)
        End Sub

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return m_Workbooks
            End Get
        End Property

        Public ReadOnly Property ActiveWorkbook As Workbook
            Get
                Return m_Aktiv
            End Get
        End Property

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Worksheets(ByVal Index As Object) As Worksheet
            Get
                If m_Aktiv Is Nothing Then Throw New InvalidOperationException("Keine Arbeitsmappe geöffnet.")
                Return m_Aktiv.Worksheets(Index)
            End Get
        End Property

        '---- Zelle des aktiven Blatts
        Public ReadOnly Property Cells(ByVal RowIndex As Object, ByVal ColumnIndex As Object) As Range
            Get
                If m_Aktiv Is Nothing Then Throw New InvalidOperationException("Keine Arbeitsmappe geöffnet.")
                Return m_Aktiv.m_AktivesBlatt.Cells(RowIndex, ColumnIndex)
            End Get
        End Property

        ''' <summary>
        ''' DisplayAlerts and Visible only keep their value in this stub; in Excel they turn the
        ''' alert prompts and the application window on or off.
        ''' </summary>
        Public Property DisplayAlerts As Boolean = True
        Public Property Visible As Boolean = False
        ''' <summary>
        ''' Version is always "16.0" in this stub; Excel reports the version that is actually
        ''' installed.
        ''' </summary>
        Public ReadOnly Property Version As String = "16.0"

        Public Sub Quit()
            m_Workbooks.Close()
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly m_App As Application
        Friend ReadOnly m_Liste As New List(Of Workbook)

        Friend Sub New(ByVal App As Application)
            m_App = App
        End Sub

        '---- eine schon geöffnete Mappe wird wieder aktiv; Password: die Textdatei hat keinen Schutz
        Public Function Open(ByVal Filename As String, Optional ByVal [ReadOnly] As Object = Nothing, Optional ByVal Password As Object = Nothing) As Workbook
            Dim wb As Workbook = m_Liste.Find(Function(x) String.Equals(x.m_Pfad, Filename, StringComparison.OrdinalIgnoreCase))
            If wb Is Nothing Then
                wb = New Workbook(m_App, Filename, [ReadOnly] IsNot Nothing AndAlso CBool([ReadOnly]))
                m_Liste.Add(wb)
            End If
            m_App.m_Aktiv = wb
            Return wb
        End Function

        '---- alle Arbeitsmappen ungespeichert schließen
        Public Sub Close()
            Do While m_Liste.Count > 0
                m_Liste(0).Close()
            Loop
        End Sub
    End Class

    Public Class Workbook
        Private ReadOnly m_App As Application
        Friend ReadOnly m_Pfad As String
        Private ReadOnly m_Schreibgeschuetzt As Boolean
        Private ReadOnly m_Blaetter As New List(Of Worksheet)
        Friend m_AktivesBlatt As Worksheet
        Private Shared ReadOnly BlattKopf As New Regex("^\[(.+)\]$")

        Friend Sub New(ByVal App As Application, ByVal Pfad As String, ByVal Schreibgeschuetzt As Boolean)
            Dim blatt As Worksheet = Nothing
            m_App = App
            m_Pfad = Pfad
            m_Schreibgeschuetzt = Schreibgeschuetzt
            For Each zeile As String In Global.System.IO.File.ReadAllText(Pfad, Global.System.Text.Encoding.UTF8).Replace(vbCr, "").Split(CChar(vbLf))
                Dim m As Match = BlattKopf.Match(zeile)
                If m.Success Then
                    blatt = New Worksheet(Me, m.Groups(1).Value)
                    m_Blaetter.Add(blatt)
                ElseIf blatt IsNot Nothing Then
                    blatt.m_Zeilen.Add(New List(Of String)(zeile.Split(CChar(vbTab))))
                End If
            Next
            If m_Blaetter.Count > 0 Then m_AktivesBlatt = m_Blaetter(0)
        End Sub

        '---- Index: Nummer ab 1 oder Name
        Public ReadOnly Property Worksheets(ByVal Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then
                    For Each ws As Worksheet In m_Blaetter
                        If String.Equals(ws.m_Name, CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return ws
                    Next
                    Throw New ArgumentException("Tabelle nicht vorhanden: " & CStr(Index))
                End If
                Return m_Blaetter(CInt(Index) - 1)
            End Get
        End Property

        Friend Sub Aktivieren(ByVal ws As Worksheet)
            m_AktivesBlatt = ws
            m_App.m_Aktiv = Me
        End Sub

        Public Sub Save()
            If m_Schreibgeschuetzt Then Throw New Global.System.IO.IOException("Arbeitsmappe ist schreibgeschützt geöffnet: " & m_Pfad)
            Dim sb As New Global.System.Text.StringBuilder
            For Each ws As Worksheet In m_Blaetter
                sb.Append("[" & ws.m_Name & "]" & vbLf)
                Dim anzahl As Integer = ws.m_Zeilen.Count
                Do While anzahl > 0 AndAlso String.Join("", ws.m_Zeilen(anzahl - 1)) = ""
                    anzahl -= 1
                Loop
                For r As Integer = 0 To anzahl - 1
                    sb.Append(String.Join(vbTab, ws.m_Zeilen(r)).TrimEnd(CChar(vbTab)) & vbLf)
                Next
            Next
            Global.System.IO.File.WriteAllText(m_Pfad, sb.ToString, New Global.System.Text.UTF8Encoding(False))
        End Sub

        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then Save()
            m_App.Workbooks.m_Liste.Remove(Me)
            If m_App.m_Aktiv Is Me Then
                m_App.m_Aktiv = Nothing
                If m_App.Workbooks.m_Liste.Count > 0 Then m_App.m_Aktiv = m_App.Workbooks.m_Liste(m_App.Workbooks.m_Liste.Count - 1)
            End If
        End Sub
    End Class

    Public Class Worksheet
        Private ReadOnly m_Mappe As Workbook
        Friend ReadOnly m_Name As String
        Friend ReadOnly m_Zeilen As New List(Of List(Of String))

        Friend Sub New(ByVal Mappe As Workbook, ByVal Name As String)
            m_Mappe = Mappe
            m_Name = Name
        End Sub

        Public Sub Activate()
            m_Mappe.Aktivieren(Me)
        End Sub

        Public ReadOnly Property Cells(ByVal RowIndex As Object, ByVal ColumnIndex As Object) As Range
            Get
                Return New Range(Me, CInt(RowIndex), CInt(ColumnIndex), CInt(RowIndex), CInt(ColumnIndex))
            End Get
        End Property

        '---- Bezug wie "A1", "A1:C5", "A:B" (ganze Spalten) oder "1:3" (ganze Zeilen)
        Public ReadOnly Property Range(ByVal Cell1 As String) As Range
            Get
                Dim teile() As String = Cell1.Replace("$", "").ToUpperInvariant.Split(":"c)
                Dim r1, c1, r2, c2 As Integer
                Bezug(teile(0), r1, c1)
                Bezug(teile(teile.Length - 1), r2, c2)
                ' A whole-row or whole-column reference here ends at the last stored line or at
                ' the widest stored line, and is never smaller than 1; in Excel, "A:B" spans all
                ' 1,048,576 rows and "1:3" spans all 16,384 columns of the sheet.
                If r1 = 0 Then r1 = 1 : r2 = Math.Max(1, m_Zeilen.Count)
                If c1 = 0 Then c1 = 1 : c2 = Math.Max(1, If(m_Zeilen.Count = 0, 0, m_Zeilen.Max(Function(z) z.Count)))
                Return New Range(Me, r1, c1, r2, c2)
            End Get
        End Property

        Private Shared Sub Bezug(ByVal s As String, ByRef Zeile As Integer, ByRef Spalte As Integer)
            Dim m As Match = Regex.Match(s, "^([A-Z]*)([0-9]*)$")
            If Not m.Success Or s = "" Then Throw New ArgumentException("Ungültiger Bezug: " & s)
            Spalte = 0
            For Each ch As Char In m.Groups(1).Value
                Spalte = Spalte * 26 + (AscW(ch) - AscW("A"c) + 1)
            Next
            Zeile = If(m.Groups(2).Value = "", 0, CInt(m.Groups(2).Value))
        End Sub

        Friend Property Zelle(ByVal r As Integer, ByVal c As Integer) As String
            Get
                If r > m_Zeilen.Count OrElse c > m_Zeilen(r - 1).Count Then Return ""
                Return m_Zeilen(r - 1)(c - 1)
            End Get
            Set(value As String)
                Do While m_Zeilen.Count < r
                    m_Zeilen.Add(New List(Of String))
                Loop
                Do While m_Zeilen(r - 1).Count < c
                    m_Zeilen(r - 1).Add("")
                Loop
                m_Zeilen(r - 1)(c - 1) = value
            End Set
        End Property
    End Class

    Public Class Range
        Private ReadOnly m_Blatt As Worksheet
        Private ReadOnly m_r1, m_c1, m_r2, m_c2 As Integer

        Friend Sub New(ByVal Blatt As Worksheet, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer)
            If r1 < 1 Or c1 < 1 Then Throw New ArgumentException("Zeile und Spalte beginnen bei 1.")
            m_Blatt = Blatt
            m_r1 = r1 : m_c1 = c1 : m_r2 = r2 : m_c2 = c2
        End Sub

        Public Property Value As Object
            Get
                ' Every filled cell reads back as a String in this stub; Excel returns numbers as
                ' Double and dates as Date.
                If m_r1 = m_r2 And m_c1 = m_c2 Then Return Wert(m_r1, m_c1)
                Dim feld As Array = Array.CreateInstance(GetType(Object), New Integer() {m_r2 - m_r1 + 1, m_c2 - m_c1 + 1}, New Integer() {1, 1})
                For r As Integer = m_r1 To m_r2
                    For c As Integer = m_c1 To m_c2
                        feld.SetValue(Wert(r, c), r - m_r1 + 1, c - m_c1 + 1)
                    Next
                Next
                Return feld
            End Get
            Set(value As Object)
                Dim feld As Array = TryCast(value, Array)
                For r As Integer = m_r1 To m_r2
                    For c As Integer = m_c1 To m_c2
                        If feld Is Nothing Then
                            m_Blatt.Zelle(r, c) = Text(value)
                        ElseIf feld.Rank = 2 AndAlso r - m_r1 + feld.GetLowerBound(0) <= feld.GetUpperBound(0) AndAlso c - m_c1 + feld.GetLowerBound(1) <= feld.GetUpperBound(1) Then
                            m_Blatt.Zelle(r, c) = Text(feld.GetValue(r - m_r1 + feld.GetLowerBound(0), c - m_c1 + feld.GetLowerBound(1)))
                        End If
                    Next
                Next
            End Set
        End Property

        Private Function Wert(ByVal r As Integer, ByVal c As Integer) As Object
            Dim s As String = m_Blatt.Zelle(r, c)
            If s = "" Then Return Nothing
            Return s
        End Function

        '---- Tabulator und Zeilenumbruch trennen Zellen und Zeilen der Datei
        Private Shared Function Text(ByVal Wert As Object) As String
            If Wert Is Nothing OrElse TypeOf Wert Is DBNull Then Return ""
            ' Excel keeps tabs and line breaks inside a cell's text; this stub turns each of them
            ' into a space, so a value can read back differently from how it was written.
            Return Regex.Replace(CStr(Wert), "[\t\r\n]", " ")
        End Function
    End Class

End Namespace
