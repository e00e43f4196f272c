Partial Class START : Inherits System.Windows.Forms.Form
    Public Sub New()
        MyBase.New()

        'Diese Methode ist für den Windows Form-Designer erforderlich.
        NichtAusfuehren = True
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    'Form überschreibt den Löschvorgang der Basisklasse und reinigt die Komponentenliste.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
