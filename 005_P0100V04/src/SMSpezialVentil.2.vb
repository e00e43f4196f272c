Partial Public Class SMSpezialVentil
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' The flag is set before InitializeComponent, so it already reads True while the designer
        ' code assigns control properties and any WithEvents handler raised by those assignments
        ' runs.
        NichtAusfuehren = True

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, not on finalization, so the
        ' component container is released only then.
        If disposing Then
            ' The container can be Nothing, and calling Dispose on it then would throw.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs whether disposing is True or False, so the form always releases its
        ' own handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
