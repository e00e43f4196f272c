Option Explicit On
Imports System.ComponentModel
Imports System.Drawing
Imports System
Imports System.Security.Policy
Imports System.Security.Permissions
Imports System.Math
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Partial Public Class START
    Inherits System.Windows.Forms.Form

#Region " Windows Form-Designer compatible subs "

    Public Sub New()
        MyBase.New()
        ' The flag is set before InitializeComponent, so it already holds True while the designer
        ' code creates the controls and assigns their properties, which can raise events on the
        ' WithEvents fields below.
        NichtAusfuehren = True
        'Wird für den Windows Form-Designer benötigt.
        InitializeComponent()
    End Sub
#End Region


    ''' <summary>
    ''' Dispose-Prozedur des Forms überschreiben,
    ''' um sicherzustellen, dass sämtliche Ressourcen freigegeben werden.
    ''' </summary>
    ''' <param name="disposing">Gibt an, ob die
    ''' Dispose()-Prozedur vom Code aufgerufen wurde.</param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        ' Managed components are released only when Dispose is called from code. On the finalizer
        ' path other managed objects may already be gone and must not be touched.
        If disposing Then
            ' components stays Nothing when the designer created nothing that needs a container,
            ' so this check is required.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        ' The base call runs in both cases and comes last, so the form's own handle and child
        ' controls are released after the container.
        MyBase.Dispose(disposing)

    End Sub

End Class
