'----------------------------------------------------------------------------------------------------
' Stand-in for kernel32.dll (Windows): GetPrivateProfileString, WritePrivateProfileString,
' GetTempPath, GetWindowsDirectory, GetShortPathName, written in managed code under the same names.
' The INI functions read and write the INI file itself. Text buffers that the DLL fills in are
' taken ByRef here, as the Declare lines marshalled their ByVal String in and out.
'----------------------------------------------------------------------------------------------------
Imports System.IO
Imports System.Text

Public Module Kernel32

    ' INI-Dateien in der Kodierung des Systems, ohne Byte-Order-Mark (die Windows-Funktionen schreiben keine)
    Private ReadOnly IniKodierung As Encoding = If(Encoding.Default.GetPreamble().Length = 0, Encoding.Default, New UTF8Encoding(False))

    '----------------------------------------------------------------------------------------------------
    ' Schreibt Text in den Puffer, wie die DLL: mit Chr(0) abgeschlossen, auf nSize Zeichen begrenzt.
    ' Rückgabe: Anzahl der kopierten Zeichen ohne Chr(0)
    '----------------------------------------------------------------------------------------------------
    Private Function InPuffer(ByVal Text As String, ByRef Puffer As String, ByVal nSize As Integer) As Integer
        If nSize <= 0 Then Return 0
        If Text.Length > nSize - 1 Then Text = Text.Substring(0, nSize - 1)
        Puffer = Text & New String(Chr(0), nSize - Text.Length)
        Return Text.Length
    End Function

    Private Function IniLesen(ByVal lpFileName As String) As List(Of String)
        Dim Zeilen As New List(Of String)
        If File.Exists(lpFileName) Then Zeilen.AddRange(File.ReadAllLines(lpFileName, IniKodierung))
        Return Zeilen
    End Function

    '----------------------------------------------------------------------------------------------------
    ' Sucht [Gruppe] (Groß-/Kleinschreibung egal). Rückgabe: Zeilenindex oder -1
    '----------------------------------------------------------------------------------------------------
    Private Function GruppeSuchen(ByVal Zeilen As List(Of String), ByVal Gruppe As String) As Integer
        For i As Integer = 0 To Zeilen.Count - 1
            If String.Equals(Zeilen(i).Trim(), "[" & Gruppe & "]", StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    '----------------------------------------------------------------------------------------------------
    ' Sucht Schluessel= innerhalb der Gruppe ab Zeile g. Rückgabe: Zeilenindex oder -1
    '----------------------------------------------------------------------------------------------------
    Private Function SchluesselSuchen(ByVal Zeilen As List(Of String), ByVal g As Integer, ByVal Schluessel As String) As Integer
        For i As Integer = g + 1 To Zeilen.Count - 1
            Dim z As String = Zeilen(i).Trim()
            If z.StartsWith("[") Then Exit For
            Dim p As Integer = z.IndexOf("="c)
            If p > 0 AndAlso String.Equals(z.Substring(0, p).Trim(), Schluessel, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    Public Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, _
                                            ByRef lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim Wert As String = If(lpDefault, "")
        Try
            Dim Zeilen As List(Of String) = IniLesen(lpFileName)
            Dim g As Integer = GruppeSuchen(Zeilen, lpApplicationName)
            If g >= 0 Then
                Dim k As Integer = SchluesselSuchen(Zeilen, g, lpKeyName)
                If k >= 0 Then
                    Dim z As String = Zeilen(k).Trim()
                    Wert = z.Substring(z.IndexOf("="c) + 1).Trim()
                End If
            End If
        Catch ex As Exception
        End Try
        Return InPuffer(Wert, lpReturnedString, nSize)
    End Function

    '----------------------------------------------------------------------------------------------------
    ' lpKeyName Nothing löscht die Gruppe, lpString Nothing den Schlüssel. Rückgabe: 0 = Fehler
    '----------------------------------------------------------------------------------------------------
    Public Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, _
                                              ByVal lpString As String, ByVal lpFileName As String) As Integer
        Try
            Dim Zeilen As List(Of String) = IniLesen(lpFileName)
            Dim g As Integer = GruppeSuchen(Zeilen, lpApplicationName)
            If lpKeyName Is Nothing Then
                If g >= 0 Then
                    Dim e As Integer = g + 1
                    While e < Zeilen.Count AndAlso Not Zeilen(e).Trim().StartsWith("[")
                        e += 1
                    End While
                    Zeilen.RemoveRange(g, e - g)
                End If
            Else
                If g < 0 Then
                    If lpString Is Nothing Then Return 1
                    Zeilen.Add("[" & lpApplicationName & "]")
                    g = Zeilen.Count - 1
                End If
                Dim k As Integer = SchluesselSuchen(Zeilen, g, lpKeyName)
                If lpString Is Nothing Then
                    If k >= 0 Then Zeilen.RemoveAt(k)
                ElseIf k >= 0 Then
                    Zeilen(k) = lpKeyName & "=" & lpString
                Else
                    ' hinter den letzten Eintrag der Gruppe
                    Dim e As Integer = g + 1
                    While e < Zeilen.Count AndAlso Not Zeilen(e).Trim().StartsWith("[")
                        e += 1
                    End While
                    While e > g + 1 AndAlso Zeilen(e - 1).Trim() = ""
                        e -= 1
                    End While
                    Zeilen.Insert(e, lpKeyName & "=" & lpString)
                End If
            End If
            File.WriteAllLines(lpFileName, Zeilen.ToArray(), IniKodierung)
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function GetTempPath(ByVal nBufferLength As Integer, ByRef lpBuffer As String) As Integer
        Return InPuffer(Path.GetTempPath(), lpBuffer, nBufferLength)
    End Function

    '----------------------------------------------------------------------------------------------------
    ' Windows-Verzeichnis: %windir%, sonst der Systemordner der Laufzeit. Rückgabe 0, wenn es keins gibt
    '----------------------------------------------------------------------------------------------------
    Public Function GetWindowsDirectory(ByRef lpBuffer As String, ByVal nSize As Integer) As Integer
        Dim Ordner As String = Environment.GetEnvironmentVariable("windir")
        If String.IsNullOrEmpty(Ordner) Then Ordner = Environment.GetFolderPath(Environment.SpecialFolder.Windows)
        If String.IsNullOrEmpty(Ordner) Then Return 0
        Return InPuffer(Ordner, lpBuffer, nSize)
    End Function

    '----------------------------------------------------------------------------------------------------
    ' Kurze (8.3-)Namen gibt es nur unter Windows: der Pfad einer vorhandenen Datei bleibt wie er ist.
    '----------------------------------------------------------------------------------------------------
    Public Function GetShortPathName(ByVal lpszLongPath As String, ByRef lpszShortPath As String, ByVal cchBuffer As Integer) As Integer
        If Not (File.Exists(lpszLongPath) Or Directory.Exists(lpszLongPath)) Then Return 0
        If lpszLongPath.Length + 1 > cchBuffer Then Return lpszLongPath.Length + 1
        Return InPuffer(lpszLongPath, lpszShortPath, cchBuffer)
    End Function

End Module
