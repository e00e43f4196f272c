Partial Class START
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripWORDDRUCKEN As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripWORDANZEIGEN As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripEXCEL As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusBarPanelDateinamen As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusBarPanelSpeicherstatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusBarPanelBerechnungsstatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusBarPanelModulversion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PanelWord As System.Windows.Forms.Panel
    Friend WithEvents CBRohrW As System.Windows.Forms.CheckBox
    Friend WithEvents CBHubBlock As System.Windows.Forms.CheckBox
    Friend WithEvents LabelInfo As System.Windows.Forms.Label
    Friend WithEvents ToolStripINFO As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents LabelEntwicklung As System.Windows.Forms.Label
    Friend WithEvents PVStamp As System.Windows.Forms.PictureBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PBSEP As System.Windows.Forms.PictureBox
    Friend WithEvents PBWord1 As System.Windows.Forms.ProgressBar
#Region "Vom Windows Form Designer generierter Code"

    Public Sub New()
        MyBase.New()

        WORDDummyErlaubt = 0

        NichtAusfuehren = True

        'Vom Windows Form-Designer erforderlich.
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang der Basisklasse, um Komponenten zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Text0_0 As System.Windows.Forms.TextBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents LabelVeraltet As System.Windows.Forms.Label
    Friend WithEvents LabelRevision As System.Windows.Forms.Label
    Friend WithEvents GroupBoxErgebnis As System.Windows.Forms.GroupBox
    Friend WithEvents PBErgebnisNO As System.Windows.Forms.PictureBox
    Friend WithEvents LabelErgebnisOK As System.Windows.Forms.Label
    Friend WithEvents LabelErgebnisWARN As System.Windows.Forms.Label
    Friend WithEvents PBergebnisWARN As System.Windows.Forms.PictureBox
    Friend WithEvents PBErgebnisOK As System.Windows.Forms.PictureBox
    Friend WithEvents LabelErgebnisINFO As System.Windows.Forms.Label
    Friend WithEvents PBErgebnisINFO As System.Windows.Forms.PictureBox
    Friend WithEvents LabelErgebnisNO As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents LabelErgebnisOK1 As System.Windows.Forms.Label
    Friend WithEvents PBergebnisOK1 As System.Windows.Forms.PictureBox
    Friend WithEvents RTB1 As System.Windows.Forms.RichTextBox
    Friend WithEvents PNo As System.Windows.Forms.PictureBox
    Friend WithEvents PJa As System.Windows.Forms.PictureBox
    Friend WithEvents PLeer As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PEOK1 As System.Windows.Forms.PictureBox
    Friend WithEvents PEOK As System.Windows.Forms.PictureBox
    Friend WithEvents PENO As System.Windows.Forms.PictureBox
    Friend WithEvents PEINFO As System.Windows.Forms.PictureBox
    Friend WithEvents PELEER As System.Windows.Forms.PictureBox
    Friend WithEvents PEWARN As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2_0 As System.Windows.Forms.Label
    Friend WithEvents Label2_1 As System.Windows.Forms.Label
    Friend WithEvents Label2_2 As System.Windows.Forms.Label
    Friend WithEvents Label2_3 As System.Windows.Forms.Label
    Friend WithEvents Label2_4 As System.Windows.Forms.Label
    Friend WithEvents Label2_5 As System.Windows.Forms.Label
#End Region

End Class
