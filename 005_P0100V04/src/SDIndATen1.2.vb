Partial Public Class sdindaten1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This flag starts as True, so whatever it guards is blocked until code sets it to False.
    ''' </summary>
    Dim NichtAusfuehren As Boolean = True
    Dim iAnsi As Integer = 0 'Anpassung Windows 11


    ''' <summary>
    ''' VB array bounds are inclusive, so this holds 11 entries, indices 0 through 10. A loop
    ''' written as 1 To 10 leaves index 0 unused.
    ''' </summary>
    Dim SD_Info(10) As String

    Public Sub New()
        ' InitializeComponent must run before any control field is used, because every WithEvents
        ' field stays Nothing until then.
        MyBase.New()

        'Wird vom Windows Form-Designer benötigt.
        InitializeComponent()

    End Sub
    'Formular überschreibt Dispose, um Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose. During finalization they
        ' may already have been collected, so touching them then is not allowed.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' This must run whether or not disposing is True, so the base form can release its window
        ' handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
