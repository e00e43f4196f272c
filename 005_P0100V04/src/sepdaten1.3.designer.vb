Partial Class sepdaten1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Text1_1 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_0 As System.Windows.Forms.TextBox
    Friend WithEvents List2_0 As System.Windows.Forms.ListBox
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
    Friend WithEvents Text1_7 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_6 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_5 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_4 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_3 As System.Windows.Forms.TextBox
    Friend WithEvents LabelDNE As System.Windows.Forms.Label
    Friend WithEvents LabelDNA As System.Windows.Forms.Label
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents RTB2 As System.Windows.Forms.RichTextBox
    Friend WithEvents ButtonInfoAN1 As System.Windows.Forms.Button

End Class
