Option Strict Off
Option Explicit On


Partial Public Class vdaten1
    Inherits System.Windows.Forms.Form

    Dim NichtAusfuehren As Boolean = True
    ''' <summary>
    ''' The upper bound is 10, so the array holds 11 entries, indices 0 through 10.
    ''' </summary>
    Dim VSE_Info(10) As String

#Region "Vom Windows Form Designer generierter Code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call, not during
        ' finalization.
        If disposing Then
            ' The container can be Nothing, so it is checked before use.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' Always runs, so the form's own resources are released even when disposing is False.
        MyBase.Dispose(disposing)
    End Sub

    'Diese Prozedur ist für die Deklarationen des Windows Form Designer erforderlich.
#End Region

End Class
