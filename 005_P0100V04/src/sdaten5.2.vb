' Constructs the form, setting NichtAusfuehren and Querschnitt_Info before InitializeComponent
' runs, and disposes the components container ahead of base Form cleanup.
Partial Public Class sdaten5
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        NichtAusfuehren = True
        ' Upper bound 10 gives eleven slots, indexes 0 to 10, each starting as Nothing.
        Querschnitt_Info = New String(10) {}
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
