Partial Class daten2
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripEXIT As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripBerechnen As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabelInfo As System.Windows.Forms.Label
    Public Sub New()
        MyBase.New()
        'Formular ist eigentlich ein Klassenmodul und dieses Modul erbt daher die neue Klasse die als Public New definiert wird
        MyWait = New WAIT()
        dmeld = New String(9) {}
        emeld = New String(9) {}
        Me.NichtAusfuehren = True
        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBoxErgebnis As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonErgGross As System.Windows.Forms.Button
    Friend WithEvents PBErgebnisNO As System.Windows.Forms.PictureBox
    Friend WithEvents LabelErgebnisOK As System.Windows.Forms.Label
    Friend WithEvents LabelErgebnisWARN As System.Windows.Forms.Label
    Friend WithEvents PBergebnisWARN As System.Windows.Forms.PictureBox
    Friend WithEvents PBErgebnisOK As System.Windows.Forms.PictureBox
    Friend WithEvents LabelErgebnisINFO As System.Windows.Forms.Label
    Friend WithEvents PBErgebnisINFO As System.Windows.Forms.PictureBox
    Friend WithEvents LabelErgebnisNO As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents RTB1 As System.Windows.Forms.RichTextBox
    Friend WithEvents GB1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelUnit1_1 As System.Windows.Forms.Label
    Friend WithEvents LabelUnit1_0 As System.Windows.Forms.Label
    Friend WithEvents Label1_1 As System.Windows.Forms.Label
    Friend WithEvents Label1_0 As System.Windows.Forms.Label
    Friend WithEvents Text1_1 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_0 As System.Windows.Forms.TextBox
    Friend WithEvents GB2 As System.Windows.Forms.GroupBox
    Friend WithEvents GB3 As System.Windows.Forms.GroupBox
    Friend WithEvents GB4 As System.Windows.Forms.GroupBox
    Friend WithEvents GB5 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelUnit1_2 As System.Windows.Forms.Label
    Friend WithEvents Label1_2 As System.Windows.Forms.Label
    Friend WithEvents Text1_2 As System.Windows.Forms.TextBox
    Friend WithEvents LabelUnit1_3 As System.Windows.Forms.Label
    Friend WithEvents Label1_3 As System.Windows.Forms.Label
    Friend WithEvents Text1_3 As System.Windows.Forms.TextBox
    Friend WithEvents LabelUnit1_4 As System.Windows.Forms.Label
    Friend WithEvents Label1_4 As System.Windows.Forms.Label
    Friend WithEvents Text1_4 As System.Windows.Forms.TextBox
    Friend WithEvents LabelUnit1_5 As System.Windows.Forms.Label
    Friend WithEvents Label1_5 As System.Windows.Forms.Label
    Friend WithEvents Text1_5 As System.Windows.Forms.TextBox
    Friend WithEvents RB1_1 As System.Windows.Forms.RadioButton
    Friend WithEvents RB1_0 As System.Windows.Forms.RadioButton
    Friend WithEvents RB1_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RB1_3 As System.Windows.Forms.RadioButton
    Friend WithEvents Text1_8 As System.Windows.Forms.TextBox
    Friend WithEvents LabelUnit1_8 As System.Windows.Forms.Label
    Friend WithEvents Label1_8 As System.Windows.Forms.Label
    Friend WithEvents LBGetriebeTypHR As System.Windows.Forms.ListBox
End Class
