'----------------------------------------------------------------------------------------------------
' Stand-in for shell32.dll (Windows): SHFileOperation (with its SHFILEOPSTRUCT) and FindExecutable,
' written in managed code under the same names. SHFileOperation carries out the file operation
' the callers ask for (FO_DELETE); FindExecutable knows no file associations outside Windows.
'----------------------------------------------------------------------------------------------------
Imports System.IO

Public Module Shell32

    ''' <summary>
    ''' Fields as SHFileOperationA takes them. pFrom is a list of names, each ended by a null
    ''' character, the list by a second one.
    ''' </summary>
    Public Structure SHFILEOPSTRUCT
        Dim hwnd As Integer
        Dim wFunc As Integer
        Dim pFrom As String
        Dim pTo As String
        Dim fFlags As Short
        Dim fAnyOperationsAborted As Integer
        Dim hNameMappings As Integer
        Dim lpszProgressTitle As String
    End Structure

    Private Const FO_DELETE As Integer = &H3
    Private Const ERROR_FILE_NOT_FOUND As Integer = 2
    Private Const ERROR_ACCESS_DENIED As Integer = 5
    Private Const ERROR_INVALID_FUNCTION As Integer = 1

    '----------------------------------------------------------------------------------------------------
    ' Rückgabe: 0 = ausgeführt, sonst Fehlernummer. Löschen: Dateien und Ordner (mit Inhalt);
    ' FOF_ALLOWUNDO (Papierkorb) gibt es hier nicht, es wird gelöscht.
    '----------------------------------------------------------------------------------------------------
    Public Function SHFileOperation(ByRef lpFileOp As SHFILEOPSTRUCT) As Integer
        If lpFileOp.wFunc <> FO_DELETE Then Return ERROR_INVALID_FUNCTION
        Dim rc As Integer = 0
        For Each Name As String In If(lpFileOp.pFrom, "").Split(Chr(0))
            If Name = "" Then Continue For
            Try
                If File.Exists(Name) Then
                    File.Delete(Name)
                ElseIf Directory.Exists(Name) Then
                    Directory.Delete(Name, True)
                Else
                    rc = ERROR_FILE_NOT_FOUND
                End If
            Catch ex As Exception
                rc = ERROR_ACCESS_DENIED
            End Try
        Next
        Return rc
    End Function

    '----------------------------------------------------------------------------------------------------
    ' Rückgabe > 32: lpResult hält das Programm. Eine .EXE ist ihr eigenes Programm; andere Dateien
    ' haben hier keine Zuordnung (31), eine fehlende Datei gibt 2.
    '----------------------------------------------------------------------------------------------------
    Public Function FindExecutable(ByVal lpFile As String, ByVal lpDirectory As String, ByRef lpResult As String) As Integer
        Dim Datei As String = lpFile
        If Not String.IsNullOrEmpty(lpDirectory) AndAlso Not Path.IsPathRooted(Datei) Then Datei = Path.Combine(lpDirectory, Datei)
        If Not File.Exists(Datei) Then Return ERROR_FILE_NOT_FOUND
        If Not String.Equals(Path.GetExtension(Datei), ".exe", StringComparison.OrdinalIgnoreCase) Then Return 31
        lpResult = Path.GetFullPath(Datei) & Chr(0)
        Return 42
    End Function

End Module
