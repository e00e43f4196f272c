Partial Class SSpezialVentil
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' The flag is set before InitializeComponent, so any handler that fires while the controls
        ' are created and filled already sees it as True. Moving it after that call changes what
        ' those handlers see.
        NichtAusfuehren = True
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed objects are released only on an explicit Dispose call. When called from the
        ' finalizer (disposing False) they may already be collected.
        If disposing Then
            ' The container may never have been created, so it is checked before use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call always runs, whatever the value of disposing, so the window handle and
        ' child controls are freed on both paths.
        MyBase.Dispose(disposing)
    End Sub
End Class
