' Reads one person's alias record from an INI file and splits it into name, initials and e-mail
' outputs. It also declares shared data shapes: a module record, a fixed-length access record, and
' constants for shell file operations, privilege levels and Office versions. cLockUpdate suspends
' and restores painting of a window through Win32 calls. Each lock call needs a matching unlock
' call, because only the unlock path triggers a repaint.
Option Explicit On
Option Strict On
Imports Microsoft.VisualBasic.FileIO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Security.Principal
Imports ADLabelEx
Imports Microsoft.VisualBasic.DateAndTime

Partial Public Module Utility

#Region "Module Variablen..."

    ''' <summary>
    ''' Values rise with privilege, so levels can be compared numerically.
    ''' </summary>
    Public Enum USER_PRIV
        USER_PRIV_GUEST = 0
        USER_PRIV_USER = 1
        USER_PRIV_POWERUSER = 2
        USER_PRIV_ADMIN = 3
    End Enum

#End Region


#Region "Module-Prozeduren..."

    ''' <summary>
    ''' Einlesen der Alias-Daten
    ''' 
    ''' '[ALIAS]
    ''' ;Alias-Name    | Alias-Parameter (ProgParam-Struktur)
    ''' 'ENummer' = 'UNIVERSAL|XY|Vorname Nachname|XY|vorname.nachname@firma.example'
    ''' 
    ''' </summary>
    ''' <param name="sENummer">Universal-Kurzname</param>
    ''' <param name="sVorname">Vorname it Erster Buchstabe groß</param>
    ''' <param name="sNachname">Nachname</param>
    ''' <param name="sKurzname">Initialen: Erster und Zweiter Buchstabe des Vornamens + Erster und Zweiter Buchstabe des Nachnames (Alles caps)</param>
    ''' <param name="sEmail">E-Mail-Adresse</param>
    Public Sub ReadAliasIni(ByVal sENummer As String,
                       ByRef sVorname As String,
                       ByRef sNachname As String,
                       ByRef sKurzname As String,
                       ByRef sEmail As String)
        Dim sINIFile As String = ""     'Vorgabe überschreibbar
        Dim sValue As String = ""       'Rückgabe überschreibbar
        Dim sInhalt As String = ""

        Dim bResult As Boolean
        sINIFile = "P:\BABSY32\SYSTEM\BABSY32_Alias.INI"


        ' The lookup runs only when UTILITYFindeDatei reports that the file exists; otherwise the
        ' ByRef outputs keep whatever the caller passed in.
        bResult = UTILITYFindeDatei(sINIFile, "") = True
        If bResult Then

            'Lesen Programmeinstellung(en)
            Call UTILITYLeseINIT(sINIFile, "ENummerVelviria", sENummer, sValue, sInhalt)

            ' The value for key sENummer in section ENummerVelviria arrives in sInhalt; a blank
            ' result leaves every output untouched and logs nothing.
            If Trim(sInhalt) <> "" Then
                Dim parts As String() = Split(sInhalt, "|")

                If parts.Length = 5 Then  'genau (Kurzname|Vorname|Nachname|Initialen|Email)
                    sKurzname = Trim(parts(3))
                    sVorname = Trim(parts(1))
                    sNachname = Trim(parts(2))
                    sEmail = Trim(parts(4))
                Else
                    Trace.WriteLine("ReadAliasIni(): *** 'P:\BABSY32\SYSTEM\BABSY32_Alias.INI': Eintrag für ENummer '" & sENummer & "' nicht gefunden")
                End If
            End If

        End If

    End Sub


#End Region 'Module-Prozeduren...


#Region "Erbse"

    Public Structure ModulErbse

        Dim ProgName As String
        Dim ModulVersion As String
        Dim ModulVersionIntern As String
        Dim DatenDateiEndung As String

        ''' <summary>
        ''' String fields of a Structure start as Nothing; Initialize sets all four to empty strings
        ''' so callers can compare or concatenate them directly.
        ''' </summary>
        Public Sub Initialize()
            ProgName = ""
            ModulVersion = ""
            ModulVersionIntern = ""
            DatenDateiEndung = ""
        End Sub


    End Structure
#End Region


#Region "neu"
    Public Structure ImZugriff
        '!dt_datei string * 200, dt_computer string * 25, dt_xj_user string * 25, dt_xj_datum string * 25, nwuser string * 25
        <VBFixedString(200)> Public Datei As String
        ''' <summary>
        ''' The VBFixedString lengths apply when the structure is read or written with the Visual
        ''' Basic file functions, giving every record a constant size: 200 characters for the path
        ''' plus 25 for each of the other three fields.
        ''' </summary>
        <VBFixedString(25)> Public User As String
        <VBFixedString(25)> Public NWUser As String
        <VBFixedString(25)> Public Datum As String
    End Structure
#End Region


#Region "Error API"
    ' Werte für SHFILEOPSTRUCT.wFunc und .fFlags (SHFileOperation, UTILITYLoescheDatei)
    Public Enum FILEOPERATIONS
        FO_DELETE = &H3
    End Enum

    Public Enum FILEOPERATIONFLAGS
        ''' <summary>
        ''' Flag values are combined with Or, so each occupies its own bit.
        ''' </summary>
        FOF_ALLOWUNDO = &H40
        FOF_NOCONFIRMATION = &H10
    End Enum

    Public Enum MSOfficeVersion
        Office95 = 7
        Office97 = 8
        Office2000 = 9
        OfficeXP = 10
        Office2003 = 11
        Office2007 = 12
        Office2010 = 14
        Office2013 = 15
        Office2016 = 16
    End Enum

    Public Enum MSOfficeComponent
        MSAccess = 0 : MSExcel = 1 : MSOutlook = 2 : MSPowerPoint = 3 : MSWord = 4
    End Enum
#End Region

End Module

#Region "lock_Update"

    Public Class cLockUpdate
        Private Const WM_SETREDRAW As Int32 = &HB

        Private Const RDW_INVALIDATE As Int32 = &H1
        Private Const RDW_ALLCHILDREN As Int32 = &H80
        Private Const RDW_UPDATENOW As Int32 = &H100
        Private Const RDW_ERASE As Int32 = &H4


        ''' <summary>
        ''' Pass True to stop hWnd from repainting during bulk changes and False to resume; changes
        ''' made while locked are not drawn until the unlock.
        ''' </summary>
        Public Shared Sub LockWindow(hWnd As IntPtr, wLock As Boolean)
            ' rc is filled only on the unlock path.
            Dim rc As New RECT


            If wLock Then
                SendMessage(hWnd, WM_SETREDRAW, CType(0, IntPtr), CType(0, IntPtr))
            Else
                ' A nonzero wParam re-enables redrawing, but that alone does not repaint, so the
                ' whole client rectangle is then invalidated, erased and painted at once, child
                ' windows included.
                Call SendMessage(hWnd, WM_SETREDRAW, CType(-1, IntPtr), CType(0, IntPtr))

                Call GetClientRect(hWnd, rc)
                Call RedrawWindow(hWnd, rc, CType(0, IntPtr), RDW_UPDATENOW Or RDW_ERASE Or RDW_INVALIDATE Or RDW_ALLCHILDREN)
            End If
        End Sub
    End Class
#End Region
