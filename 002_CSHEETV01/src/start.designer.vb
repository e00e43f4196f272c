Partial Class START
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents RTB2 As System.Windows.Forms.RichTextBox
    Friend WithEvents LabelNichtFreiInfoX As System.Windows.Forms.Label
    Private Const eanz0 As Short = 0
    Private efelder0() As String
    Private erlaubt0() As String
    Private Const eanz1 As Short = 32
    Private efelder1() As String
    Private erlaubt1() As String
    Private NichtAusfuehren As Boolean
    'Erforderlich für den Windows Form-Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents Text0_0 As System.Windows.Forms.TextBox
    Friend WithEvents Label0_0 As System.Windows.Forms.Label
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Platzhalter1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Platzhalter2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Platzhalter3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents RTB1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Platzhalter4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents StatusBarPanelDateinamen As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanelSpeicherstatus As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanelBerechnungsstatus As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanelModulversion As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Platzhalter5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton10 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
    Friend WithEvents GroupBoxErgebnis As System.Windows.Forms.GroupBox
    Friend WithEvents PBErgebnisNO As System.Windows.Forms.PictureBox
    Friend WithEvents LabelErgebnisOK As System.Windows.Forms.Label
    Friend WithEvents LabelErgebnisWARN As System.Windows.Forms.Label
    Friend WithEvents PBergebnisWARN As System.Windows.Forms.PictureBox
    Friend WithEvents PBErgebnisOK As System.Windows.Forms.PictureBox
    Friend WithEvents LabelErgebnisINFO As System.Windows.Forms.Label
    Friend WithEvents PBErgebnisINFO As System.Windows.Forms.PictureBox
    Friend WithEvents LabelErgebnisNO As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Text1_0 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_1 As System.Windows.Forms.Label
    Friend WithEvents Label1_0 As System.Windows.Forms.Label
    Friend WithEvents Text1_1 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_3 As System.Windows.Forms.Label
    Friend WithEvents Label1_2 As System.Windows.Forms.Label
    Friend WithEvents Text1_3 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1_4 As System.Windows.Forms.Label
    Friend WithEvents Text1_4 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_5 As System.Windows.Forms.Label
    Friend WithEvents Label1_6 As System.Windows.Forms.Label
    Friend WithEvents Label1_7 As System.Windows.Forms.Label
    Friend WithEvents Label1_8 As System.Windows.Forms.Label
    Friend WithEvents Label1_9 As System.Windows.Forms.Label
    Friend WithEvents Label1_10 As System.Windows.Forms.Label
    Friend WithEvents Text1_5 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_6 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_7 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_8 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_9 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_10 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_11 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Text1_12 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Text1_13 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_14 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_16 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_15 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_18 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_17 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_20 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_19 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_21 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_22 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_24 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_23 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_26 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_25 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_28 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_27 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_30 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_29 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_32 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_31 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_32 As System.Windows.Forms.Label
    Friend WithEvents Label1_31 As System.Windows.Forms.Label
    Friend WithEvents Label1_30 As System.Windows.Forms.Label
    Friend WithEvents Label1_29 As System.Windows.Forms.Label
    Friend WithEvents Label1_28 As System.Windows.Forms.Label
    Friend WithEvents Label1_27 As System.Windows.Forms.Label
    Friend WithEvents Label1_26 As System.Windows.Forms.Label
    Friend WithEvents Label1_25 As System.Windows.Forms.Label
    Friend WithEvents Label1_24 As System.Windows.Forms.Label
    Friend WithEvents Label1_23 As System.Windows.Forms.Label
    Friend WithEvents Label1_22 As System.Windows.Forms.Label
    Friend WithEvents Label1_21 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents LabelVeraltet As System.Windows.Forms.Label
    Friend WithEvents LabelRevision As System.Windows.Forms.Label
    Friend WithEvents LabelAusgabesprache1 As System.Windows.Forms.Label
    Friend WithEvents ButtonErgGross As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox

End Class
