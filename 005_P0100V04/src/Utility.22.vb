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


        ' If the file is not found, nothing is read and the outputs keep the caller's values.
        bResult = UTILITYFindeDatei(sINIFile, "") = True
        If bResult Then

            'Lesen Programmeinstellung(en)
            Call UTILITYLeseINIT(sINIFile, "ENummerVelviria", sENummer, sValue, sInhalt)

            ' Empty or blank content leaves all outputs unchanged and writes no trace.
            If Trim(sInhalt) <> "" Then
                Dim parts As String() = Split(sInhalt, "|")

                ' Only exactly five pipe-separated fields are accepted. For example, "A|B|C|D|E"
                ' gives five parts, while one more pipe gives six and the entry is rejected. When
                ' rejected, the ByRef outputs keep the caller's values.
                If parts.Length = 5 Then  'genau (Kurzname|Vorname|Nachname|Initialen|Email)
                    sKurzname = Trim(parts(0))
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
        ''' Structure string fields start as Nothing, so this gives callers empty strings to work
        ''' with instead.
        ''' </summary>
        Public Sub Initialize()
            ProgName = ""
            ModulVersion = ""
            ModulVersionIntern = ""
            DatenDateiEndung = ""
        End Sub


    End Structure
#End Region


#Region "Datenblock"

    ''' <summary>
    ''' Field order and types fix the layout when this structure is marshaled. Adding, removing or
    ''' reordering fields changes that layout.
    ''' </summary>
    Public Structure DATENBLOCKGewinde
        Public isprache As Integer
        ''' <summary>
        ''' ByValTStr with SizeConst 81 holds at most 80 characters plus the terminating null when
        ''' marshaled. VBFixedString gives the same field a fixed width in VB file I/O.
        ''' </summary>
        <VBFixedString(81), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=81)> Public meldung As String
        Public funktion As Integer

        Public dn As Single
        Public myk As Single ' Moment External
        Public myg As Single ' Moment Global

        Public dama_eingabe, dami_eingabe As Single
        Public dl_s As Single

        Public din259 As Integer
        Public iso228 As Integer
        Public din13 As Integer
        Public din939 As Integer
        Public din2510_s As Integer

        Public din912 As Integer
        Public din913 As Integer
        Public din915 As Integer
        Public din931 As Integer
        Public din933 As Integer
        Public din934 As Integer
        Public din2510 As Integer
        Public din2510_kapsel As Integer

        <VBFixedString(7), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=7)> Public gewinde As String
        <VBFixedString(3), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=3)> Public schart As String

        Public p As Single
        Public dfmmin, dfmmax As Single
        Public dkmmin, dkmmax As Single
        Public dabmax As Single
        Public dabmin As Single
        Public dfbmax As Single
        Public dfbmin As Single
        Public dkbmax As Single
        Public dkbmin As Single
        Public dami, dama As Single

        Public ds, df As Single
        Public dkm As Single
        Public dmin As Single
        Public dspann, phi As Single
        Public rhos As Single
        Public rho As Single
        Public hebel As Single
        Public schwm As Single
        Public din, din_schl As Single
        Public eckm As Single
        Public ringsch As Single
        Public stecksch As Single
        Public bolzen_ds_b1, bolzen_ds_b3, bolzen_ss_e As Single
    End Structure

    Public Structure DATENBLOCKGewinde1
        Public dt As Single
        Public dn As Single
        Public n As Integer

        Public eckm As Single
        Public din_schl As Single

        Public ringsch As Single
        Public stecksch As Single

        Public dinnen As Single
        Public daussen As Single

        Public function_1 As Integer
        Public fehler As Integer

    End Structure

    ''' <summary>
    ''' As with the thread block, field order and the fixed string sizes define the marshaled
    ''' layout.
    ''' </summary>
    Public Structure Datenblock

        Public dt_wahl As Double ' Wahlpunkt
        Public dt_temp As Double ' Temperatur
        Public dt_druck As Double ' Druck
        Public dt_x As Double ' Kappa; bezogen auf isentropen Exponenten für ideale Gase (cp/cv)
        <VBFixedString(81), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=81)> Public dt_mel As String
        <VBFixedString(81), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=81)> Public dt_mel1 As String
        <VBFixedString(81), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=81)> Public dt_bereich As String
        Public dt_p As Double ' für kalibriersystem Parameter P0 BABSY 2000
        Public dt_pk As Double ' kritischer Druck
        Public dt_vg As Double ' max. eingabe Spez. Volumen Gas äußerste Dichtelinie
        Public dt_sg As Double ' max. eingabe Spez. Enthalpie Gas äußerste Dichtelinie
        Public dt_hg As Double ' max. eingabe Spez. Entropie Gas äußerste Dichtelinie

        Public dt_vf As Double ' max. eingabe Spez. Volumen Fluessigkeit äußerste Dichtelinie
        Public dt_sf As Double ' max. eingabe Spez. Enthalpie Fluessigkeit äußerste Dichtelinie
        Public dt_hf As Double ' max. eingabe Spez. Entropie Fluessigkeit äußerste Dichtelinie
        Public dt_tk As Double ' kritische Temperatur des Stoffes

        Public dt_v As Double ' Spez. Volumen
        Public dt_s As Double ' Spez. Enthalpie
        Public dt_h As Double ' Spez. Entropie
        Public dt_vg1 As Double ' Spez. Volumen von äußerster GAS dichtelinie
        Public dt_vf1 As Double ' Spez. Volumen von äußerster FLUESSIGKEITS dichtelinie
        Public dt_v1 As Double ' Spez. Volumen für FLUESSIGKEITS oder Dampfgebiet
        <VBFixedString(5), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=5)> Public dt_saett As String ' Fluessigkeits Dampf gebiet oder enthalp
        Public dt_isex As Double ' Exponent der Isentropen

        '--- DUAL PHASE Berechnung 2008-05-30
        <VBFixedString(13), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=13)> Public dt_medium As String ' Name wie in ISEX aber ohne Lufttypen
        Public dt_medium_art As Integer ' 1 = Dampf, 0 = Riefrigerant
        ''' <summary>
        ''' Unlike dt_x, this and the following fields are Single, so they hold less precision.
        ''' </summary>
        Public dt_x_real As Single ' Kappa; bezogen auf isentropen Exponenten bei Realgasen, siehe Interface standard 19
        Public dt_x_ada2 As Single
        Public dt_psi As Single
    End Structure

    Public Structure DatenblockCP
        Public cp_p As Double
        Public cp_t As Double
        Public cp_cp As Double
    End Structure

    Public Structure DatenblockISEX
        <VBFixedString(81), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=81)> Public is_mel As String
        <VBFixedString(81), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=81)> Public is_mel1 As String
        Public is_te As Double
        Public is_pe As Double
        Public is_x As Double
        Public is_isex As Double
    End Structure

#End Region

#Region "neu"
    Public Structure ImZugriff
        '!dt_datei string * 200, dt_computer string * 25, dt_xj_user string * 25, dt_xj_datum string * 25, nwuser string * 25
        <VBFixedString(200)> Public Datei As String
        <VBFixedString(25)> Public User As String
        <VBFixedString(25)> Public NWUser As String
        <VBFixedString(25)> Public Datum As String
    End Structure
#End Region


#Region "Error API"
    Private Structure SHFILEOPSTRUCT
        Dim hWnd As Integer
        Dim wFunc As Integer
        Dim pFrom As String
        Dim pTo As String
        Dim fFlags As Short
        Dim fAnyOperationsAborted As Integer
        Dim hNameMappings As Integer
        Dim lpszProgressTitle As String
    End Structure

    ''' <summary>
    ''' The values jump from 12 to 14, so code that turns a number into this enum must not assume a
    ''' continuous range.
    ''' </summary>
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
        ''' <summary>
        ''' The values 0 to 4 can be used as indexes.
        ''' </summary>
        MSAccess = 0 : MSExcel = 1 : MSOutlook = 2 : MSPowerPoint = 3 : MSWord = 4
    End Enum
#End Region

End Module

#Region "lock_Update"

    Public Class cLockUpdate
        <DllImport("user32.dll", EntryPoint:="RedrawWindow", CharSet:=CharSet.Auto)>
        Private Shared Function RedrawWindow(ByVal hWnd As IntPtr, ByRef lprcUpdate As RECT, ByVal hrgnUpdate As IntPtr, ByVal flags As Integer) As Integer
        End Function

        <DllImport("user32.dll", EntryPoint:="GetClientRect", CharSet:=CharSet.Auto)>
        Private Shared Function GetClientRect(ByVal hWnd As IntPtr, ByRef lpRECT As RECT) As Integer
        End Function


        Declare Auto Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
        Private Const WM_SETREDRAW As Int32 = &HB

        Private Const RDW_INVALIDATE As Int32 = &H1
        Private Const RDW_ALLCHILDREN As Int32 = &H80
        Private Const RDW_UPDATENOW As Int32 = &H100
        Private Const RDW_ERASE As Int32 = &H4

        ''' <summary>
        ''' Passed ByRef to GetClientRect and RedrawWindow, so the fields must stay four 32-bit
        ''' integers in the order Left, Top, Right, Bottom.
        ''' </summary>
        Structure RECT
            Dim Left As Integer
            Dim Top As Integer
            Dim Right As Integer
            Dim Bottom As Integer
        End Structure

        ''' <summary>
        ''' wLock True stops redrawing of hWnd; False turns it on again and repaints the window and
        ''' its children.
        ''' </summary>
        Public Shared Sub LockWindow(hWnd As IntPtr, wLock As Boolean)
            Dim rc As New RECT


            If wLock Then
                ' Turning redraw off before changes keeps the window from painting every step.
                ' Each lock must be followed by an unlock call, or the window stays frozen and
                ' shows stale content.
                SendMessage(hWnd, WM_SETREDRAW, CType(0, IntPtr), CType(0, IntPtr))
            Else
                ' Any nonzero wParam turns redraw back on; -1 is used here. Turning redraw on does
                ' not repaint by itself, so the steps below are still needed.
                Call SendMessage(hWnd, WM_SETREDRAW, CType(-1, IntPtr), CType(0, IntPtr))

                Call GetClientRect(hWnd, rc)
                ' INVALIDATE and ERASE mark the whole client area, ALLCHILDREN includes child
                ' controls, and UPDATENOW paints at once instead of waiting for the message loop.
                Call RedrawWindow(hWnd, rc, CType(0, IntPtr), RDW_UPDATENOW Or RDW_ERASE Or RDW_INVALIDATE Or RDW_ALLCHILDREN)
            End If
        End Sub
    End Class
#End Region
