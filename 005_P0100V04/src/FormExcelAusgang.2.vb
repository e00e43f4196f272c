Partial Public Class FormExcelAusgang
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts as True and stays True until the end of Load, so it reads True during
    ''' InitializeComponent and while the form is loading its values.
    ''' </summary>
    Private NichtAusfuehren As Boolean = True

    ''' <summary>
    ''' The comparer is built after InitializeComponent because LV1 only exists once the designer
    ''' code has run.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        '
        '========== Spalten Sortierung und Spalten Reihenfolge Setzen =============
        cmpFileListViewComparer = New ListViewComparer(Me.LV1)

    End Sub

#Region "Form Load und Form Position"    '==========================================================================================
    '============ FormLoad FormExcelAusgang ===========
    Private Sub FormExcelAusgang_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set first, so it marks step 01 of this form for everything Load does after it.
        Utility_ErrPos = "01" & ":" & "FormExcelAusgang"
        'Funktion: Lädt den Screen
        '          Form Position Setzen
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' The two parts are joined with nothing in between, so Utility_ProgPfadSystemHilfe must
        ' already end with a path separator.
        HelpProvider1.HelpNamespace = Utility_ProgPfadSystemHilfe & Utility_HilfeDatei
        ' Set again so the flag is True for every loading step, whatever value it held before.
        NichtAusfuehren = True
        ' Reset on every load, so this form starts as unchanged whatever an earlier form left in
        ' this value.
        Global_FormModify = 0       'Form wurde nicht verändert

        'Schlüsselvorschau, bevor irgendein Schlüssel gedrückt wurde,
        'wird ein KeyDown-Vorgang des Formulars aufgerufen
        KeyPreview = True
        FormBeschriftung()
        ' Restored before Show, so the window first appears at its saved place.
        FormPosition()      'Aktuelle Fensterposition herstellen
        ' Showing and repainting here puts the captioned, positioned window on screen before the
        ' values are loaded.
        Me.Show()
        Me.Refresh()

        ' The result is not acted on, so Load goes on either way: the flag is still cleared and
        ' the cursor reset below.
        If Not FormMitWertenBelegen("LOAD") Then
        End If

        ' Cleared only after captions, position and values are all in place.
        NichtAusfuehren = False     'Freigabe
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub
#End Region

End Class
