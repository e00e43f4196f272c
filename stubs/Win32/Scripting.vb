'----------------------------------------------------------------------------------------------------
' Stand-in for the Windows Scripting Runtime (scrrun.dll, ProgId "Scripting.FileSystemObject"),
' which the code creates with CreateObject: the members it calls (GetAbsolutePathName,
' GetDriveName, GetDrive, GetFile, CopyFolder), done with System.IO.
' A drive without a letter (a mount point outside Windows) has its root path as DriveLetter;
' volume serial numbers exist only under Windows (0 here).
'----------------------------------------------------------------------------------------------------
Imports System.IO

<System.Runtime.InteropServices.ProgId("Scripting.FileSystemObject")>
Public Class FileSystemObject

    Public Function GetAbsolutePathName(ByVal Pfad As String) As String
        Return Path.GetFullPath(Pfad)
    End Function

    Public Function GetDriveName(ByVal Pfad As String) As String
        Return Path.GetPathRoot(Pfad).TrimEnd("\"c)
    End Function

    Public Function GetDrive(ByVal Laufwerk As String) As ScriptingDrive
        Return New ScriptingDrive(Laufwerk)
    End Function

    Public Function GetFile(ByVal Datei As String) As ScriptingFile
        If Not File.Exists(Datei) Then Throw New FileNotFoundException(Datei)
        Return New ScriptingFile(Datei)
    End Function

    '----------------------------------------------------------------------------------------------------
    ' Ordner mit Inhalt nach Ziel kopieren; vorhandene Dateien werden überschrieben
    '----------------------------------------------------------------------------------------------------
    Public Sub CopyFolder(ByVal Quelle As String, ByVal Ziel As String)
        Quelle = Quelle.TrimEnd("\"c, "/"c)
        Ziel = Ziel.TrimEnd("\"c, "/"c)
        Directory.CreateDirectory(Ziel)
        For Each Datei As String In Directory.GetFiles(Quelle)
            File.Copy(Datei, Path.Combine(Ziel, Path.GetFileName(Datei)), True)
        Next
        For Each Ordner As String In Directory.GetDirectories(Quelle)
            CopyFolder(Ordner, Path.Combine(Ziel, Path.GetFileName(Ordner)))
        Next
    End Sub

End Class

Public Class ScriptingDrive

    Private ReadOnly Wurzel As String

    Public Sub New(ByVal Laufwerk As String)
        Wurzel = Laufwerk
    End Sub

    ' "C" für "C:", sonst der Pfad des Laufwerks
    Public ReadOnly Property DriveLetter As String
        Get
            If Wurzel.Length = 2 AndAlso Wurzel(1) = ":"c Then Return Wurzel.Substring(0, 1)
            Return Wurzel
        End Get
    End Property

    Public ReadOnly Property Path As String
        Get
            Return Wurzel
        End Get
    End Property

    ' Freigabename eines Netzlaufwerks; Netzlaufwerke mit Buchstaben gibt es hier nicht
    Public ReadOnly Property ShareName As String
        Get
            Return ""
        End Get
    End Property

    Public ReadOnly Property SerialNumber As Integer
        Get
            Return 0
        End Get
    End Property

End Class

Public Class ScriptingFile

    Private ReadOnly Info As FileInfo

    Public Sub New(ByVal Datei As String)
        Info = New FileInfo(Datei)
    End Sub

    Public ReadOnly Property Size As Long
        Get
            Return Info.Length
        End Get
    End Property

End Class
