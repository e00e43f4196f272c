Partial Public Class sdaten7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent has run, so no code in the
    ''' constructor may use them before that call.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    ''' <summary>
    ''' Field initializers run before the constructor body, so this is already True while
    ''' InitializeComponent runs and any handler it triggers fires.
    ''' </summary>
    Dim NichtAusfuehren As Boolean = True

    Dim iAnsi As Integer = 0

    ''' <summary>
    ''' The number is the upper bound, so each of these five buffers holds 11 strings, indices 0 to
    ''' 10. Every element starts as Nothing, so code reading a slot that was never filled gets
    ''' Nothing, not an empty string.
    ''' </summary>
    Dim S_info(10) As String
    Dim SM_info(10) As String
    Dim SD_info(10) As String
    Dim SEP_info(10) As String
    Dim VSE_info(10) As String

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose. On the finalizer path,
        ' disposing is False and those objects must not be touched.
        If disposing Then
            ' The check skips disposal when no component container was ever created.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs whether or not disposing is True, so the form always releases its
        ' window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub
End Class
