Partial Class sdaten2
    Inherits System.Windows.Forms.Form

    Dim NichtAusfuehren As Boolean = True
    ''' <summary>
    ''' Holds 11 slots, indexes 0 through 10, because VB declares the upper bound rather than the
    ''' count.
    ''' </summary>
    Private Querschnitt_Info(10) As String

    ''' <summary>
    ''' All controls are created in InitializeComponent, so every control field is Nothing until it
    ''' returns.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    'Die Dispose-Überschreibung bereinigt die Komponentenliste.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are freed only when called through Dispose, not from the finalizer,
        ' where they may already have been collected.
        If disposing Then
            ' The container stays Nothing if nothing was ever assigned to it, so it is checked
            ' before being disposed.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths so the base form still releases its window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.

End Class
