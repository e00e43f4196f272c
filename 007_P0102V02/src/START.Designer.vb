Partial Class START
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripEXIT As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripOPTIONEN As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMODULGRUNDLAGEN As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLOAD As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSAVE As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripWORDNEU1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripWORDNEU As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripWORDDRUCKEN As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripWORDANZEIGEN As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusBarPanelDateinamen As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusBarPanelSpeicherstatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusBarPanelBerechnungsstatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusBarPanelModulversion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ToolStripINFO As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel

    Public Sub New()
        MyBase.New()

        WORDDummyErlaubt = 0 ' 0 = Word soll unsichtbar gestartet und angehalten werden
        NichtAusfuehren = True ' Menupunkt POSLISTEEinlesen soll nicht zweimal ausgeführt werden

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents RTB1 As System.Windows.Forms.RichTextBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents LabelVeraltet As System.Windows.Forms.Label
    Friend WithEvents LabelRevision As System.Windows.Forms.Label
    Friend WithEvents GroupBoxErgebnis As System.Windows.Forms.GroupBox
    Friend WithEvents LabelAusgabesprache1 As System.Windows.Forms.Label
    Friend WithEvents PBErgebnisNO As System.Windows.Forms.PictureBox
    Friend WithEvents LabelErgebnisOK As System.Windows.Forms.Label
    Friend WithEvents LabelErgebnisWARN As System.Windows.Forms.Label
    Friend WithEvents PBergebnisWARN As System.Windows.Forms.PictureBox
    Friend WithEvents PBErgebnisOK As System.Windows.Forms.PictureBox
    Friend WithEvents LabelErgebnisINFO As System.Windows.Forms.Label
    Friend WithEvents PBErgebnisINFO As System.Windows.Forms.PictureBox
    Friend WithEvents LabelErgebnisNO As System.Windows.Forms.Label
    Friend WithEvents LabelNichtFreiInfo As ActiveDev.ADLabelEx
    Friend WithEvents Label0_0 As System.Windows.Forms.Label
    Friend WithEvents Label1_2 As System.Windows.Forms.Label
    Friend WithEvents Label1_1 As System.Windows.Forms.Label
    Friend WithEvents Label1_0 As System.Windows.Forms.Label
    Friend WithEvents LabelCopyright As System.Windows.Forms.Label
    Friend WithEvents btGroessenbestimmung As System.Windows.Forms.Button
    Friend WithEvents PLeer As System.Windows.Forms.PictureBox
    Friend WithEvents PJa As System.Windows.Forms.PictureBox
    Friend WithEvents PNo As System.Windows.Forms.PictureBox
    Friend WithEvents btAntriebsbestimmung As System.Windows.Forms.Button
    Friend WithEvents POptimal As System.Windows.Forms.PictureBox
    Friend WithEvents PUnter As System.Windows.Forms.PictureBox
    Friend WithEvents PUeber As System.Windows.Forms.PictureBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Text0_7 As System.Windows.Forms.TextBox

End Class
