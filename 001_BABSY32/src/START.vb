' Declares the controls of the START window and prepares shared state before the designer code
' builds them. The constructor first sets NichtAusfuehren, creates three context menus and an
' Info2 instance, and resets several module-level globals to empty strings or zero. Only then does
' it call InitializeComponent, so anything raised while the controls are being configured sees
' these values. Dispose releases the designer's component container and then the base form.
Imports BABSY32.Form_Funktionen
Imports Microsoft.Win32

Partial Public Class START
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because these fields are declared WithEvents, Handles clauses bind handlers to whatever
    ''' control the field holds. Assigning a new instance to a field moves those bindings to the new
    ''' control automatically.
    ''' </summary>
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Label1_0 As System.Windows.Forms.Label
    Friend WithEvents ImageList6_100Prozent As System.Windows.Forms.ImageList
    Friend WithEvents ImageList6_50Prozent As System.Windows.Forms.ImageList
    Friend WithEvents ImageList6_75Prozent As System.Windows.Forms.ImageList
    Friend WithEvents BGW As System.ComponentModel.BackgroundWorker
    Friend WithEvents RTBGarantie As System.Windows.Forms.RichTextBox
    Friend WithEvents ImageList6 As System.Windows.Forms.ImageList
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripEXIT As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripOPTIONEN As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMODULGRUNDLAGEN As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMATERIALERSTELLEN As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMATERIALZEIGEN As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSPEZIFIKATIONZEIGEN As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripNEWS As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripINFO As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripFAQ As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMAIL As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLIZENZ As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripUpdateInternet As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusBarPanelDateinamen As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusBarPanelSpeicherstatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusBarPanelBerechnungsstatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusBarPanelModulversion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents InfoLabel1_1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripUpdateNetz As System.Windows.Forms.ToolStripButton
    Friend WithEvents RTBUpdate As System.Windows.Forms.RichTextBox
    Friend WithEvents TimerErweitertesUpdateNetzwerk As System.Windows.Forms.Timer
    Friend WithEvents Label1_2 As System.Windows.Forms.Label
    Friend WithEvents PBDriveType As System.Windows.Forms.PictureBox
    Friend WithEvents PBDriveType1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripLabelVelviria As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CH15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHa15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHa16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GB2 As System.Windows.Forms.GroupBox
    Friend WithEvents BSortUnDo As System.Windows.Forms.Button
    Friend WithEvents TBPosition As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ButtonAModus1 As System.Windows.Forms.Button
    Friend WithEvents LabelEntwicklung As System.Windows.Forms.Label

    ''' <summary>
    ''' The order of the steps in this constructor matters. Every assignment above
    ''' InitializeComponent takes effect before any control exists. Event handlers that fire while
    ''' the designer sets control properties therefore find the flag already set and the globals
    ''' already reset.
    ''' </summary>
    Public Sub New()
        NichtAusfuehren = True 'Kann nach Initialisierung nichts unten auslösen
        ' The context menus and the Info2 instance are created before InitializeComponent. That
        ' way they already exist if any code run during control setup refers to them.
        ContextMenu1 = New ContextMenu
        ContextMenu2 = New ContextMenu
        ContextMenu3 = New ContextMenu
        FormInfo2 = New Info2
        ' These globals are reset each time a START instance is constructed. A newly created form
        ' therefore begins from empty strings and zeros instead of values left behind by an
        ' earlier instance.
        Global_WelcherReport = ""
        Global_DatenordnerAnzeigen = ""
        Global_ModulEinfuegenOK = 0
        Global_NoItemCheck = 0
        Abbruch_KomPos = 0
        ListViewBelegen = 0
        Global_VorlageSpracheAbbruch = 0
        Global_DarfBildGrossAngezeigtWerden = 0
        InitializeComponent()


    End Sub

    ''' <summary>
    ''' The disposing argument is True when Dispose is called explicitly and False when it comes
    ''' from finalization. The components container is released only in the explicit case. The
    ''' Nothing check covers a form whose designer code never created a components container.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs whether or not disposing is True, so the form's own resources are
        ' always handed to Form.Dispose.
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TabControlBABSY As System.Windows.Forms.TabControl
    Friend WithEvents TabPageModule As System.Windows.Forms.TabPage
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents InfoLB1 As System.Windows.Forms.ListBox

End Class
