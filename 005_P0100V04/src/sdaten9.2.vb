' Builds and tears down the sdaten9 form, setting its own state before creating controls and
' freeing designer components before the base form.
Option Explicit On 
Option Strict Off
Imports System
Imports System.Math
Partial Public Class sdaten9
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

    Public Sub New()
        MyBase.New()
        ' Set before InitializeComponent, so code run during control setup already sees these
        ' values.
        NichtAusfuehren = True
        ' Upper bound 10 gives eleven slots, indexes 0 to 10.
        Querschnitt_Info = New String(10) {}
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region
End Class
