'----------------------------------------------------------------------------------------------------
' Stand-in for user32.dll and gdi32.dll (Windows): GetDesktopWindow, GetDC, ReleaseDC,
' GetSystemMetrics, GetDeviceCaps, SendMessage (WM_SETREDRAW), GetClientRect and RedrawWindow,
' written in managed code under the same names. Desktop and device handles mean nothing here; the
' values asked for come from the screen as .NET sees it, window handles from the WinForms control.
'----------------------------------------------------------------------------------------------------
Imports System.Drawing
Imports System.Windows.Forms

Public Module User32

    Public Function GetDesktopWindow() As Integer
        Return 0
    End Function

    Public Function GetDC(ByVal hWnd As Integer) As Integer
        Return 0
    End Function

    Public Function ReleaseDC(ByVal hWnd As Integer, ByVal hdc As Integer) As Integer
        Return 1
    End Function

    '----------------------------------------------------------------------------------------------------
    ' nIndex: 0/1 Bildschirmbreite/-höhe, 2 Breite einer senkrechten, 3 Höhe einer waagrechten Bildlaufleiste
    '----------------------------------------------------------------------------------------------------
    Public Function GetSystemMetrics(ByVal nIndex As Integer) As Integer
        Select Case nIndex
            Case 0 : Return Screen.PrimaryScreen.Bounds.Width
            Case 1 : Return Screen.PrimaryScreen.Bounds.Height
            Case 2 : Return SystemInformation.VerticalScrollBarWidth
            Case 3 : Return SystemInformation.HorizontalScrollBarHeight
        End Select
        Return 0
    End Function

    '----------------------------------------------------------------------------------------------------
    ' gdi32: nIndex 88/90 = LOGPIXELSX/LOGPIXELSY des Bildschirms
    '----------------------------------------------------------------------------------------------------
    Public Function GetDeviceCaps(ByVal hdc As Integer, ByVal nIndex As Integer) As Integer
        Select Case nIndex
            Case 88, 90
                Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                    Return CInt(If(nIndex = 88, g.DpiX, g.DpiY))
                End Using
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' Rechteck wie bei GetClientRect/RedrawWindow: Left, Top, Right, Bottom.
    ''' </summary>
    Public Structure RECT
        Dim Left As Integer
        Dim Top As Integer
        Dim Right As Integer
        Dim Bottom As Integer
    End Structure

    Private Const WM_SETREDRAW As Integer = &HB

    '----------------------------------------------------------------------------------------------------
    ' WM_SETREDRAW: wParam 0 hält das Layout des Fensters an, sonst läuft es wieder
    '----------------------------------------------------------------------------------------------------
    Public Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
        Dim Fenster As Control = Control.FromHandle(hWnd)
        If msg = WM_SETREDRAW AndAlso Fenster IsNot Nothing Then
            If wParam = IntPtr.Zero Then Fenster.SuspendLayout() Else Fenster.ResumeLayout()
        End If
        Return IntPtr.Zero
    End Function

    Public Function GetClientRect(ByVal hWnd As IntPtr, ByRef lpRECT As RECT) As Integer
        Dim Fenster As Control = Control.FromHandle(hWnd)
        If Fenster Is Nothing Then Return 0
        lpRECT.Left = 0 : lpRECT.Top = 0
        lpRECT.Right = Fenster.ClientSize.Width : lpRECT.Bottom = Fenster.ClientSize.Height
        Return 1
    End Function

    Public Function RedrawWindow(ByVal hWnd As IntPtr, ByRef lprcUpdate As RECT, ByVal hrgnUpdate As IntPtr, ByVal flags As Integer) As Integer
        Dim Fenster As Control = Control.FromHandle(hWnd)
        If Fenster Is Nothing Then Return 0
        Fenster.Refresh()
        Return 1
    End Function

End Module
