Partial Public Class START
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelBezD3 As System.Windows.Forms.Label
    Friend WithEvents LabelBezD2 As System.Windows.Forms.Label
    Friend WithEvents LabelBezC3 As System.Windows.Forms.Label
    Friend WithEvents LabelBezC2 As System.Windows.Forms.Label
    Friend WithEvents LabelBezB3 As System.Windows.Forms.Label
    Friend WithEvents LabelBezB2 As System.Windows.Forms.Label
    Friend WithEvents LabelBezA3 As System.Windows.Forms.Label
    Friend WithEvents LabelBezA2 As System.Windows.Forms.Label
    Friend WithEvents PB1 As System.Windows.Forms.PictureBox
    Friend WithEvents PBSkizze1 As System.Windows.Forms.PictureBox
    Friend WithEvents PBSkizze2 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelBilder As System.Windows.Forms.Label
    Friend WithEvents CH16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH66 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH67 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH68 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH69 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LabelAnschluss As System.Windows.Forms.Label
    Friend WithEvents LabelWR As System.Windows.Forms.Label
    Friend WithEvents CH116 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH117 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH118 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH119 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH166 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH167 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH168 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH169 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Sub New()
        NichtAusfuehren = True
        WORDDummyErlaubt = 0
        InitializeComponent()
    End Sub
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
    Friend WithEvents RTB1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Text1_0 As System.Windows.Forms.TextBox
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
    Friend WithEvents ButtonErgGross As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents PanelGlobal As System.Windows.Forms.Panel
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Combo1_0 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents CH1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH6 As System.Windows.Forms.ColumnHeader
End Class
