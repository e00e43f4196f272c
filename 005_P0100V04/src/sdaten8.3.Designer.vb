Partial Class sdaten8
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelStueckzahl As Label
    Friend WithEvents ToolBarButton4 As ToolBarButton
    Friend WithEvents List2_0a As ListBox
    Friend WithEvents List2_1a As ListBox
    Friend WithEvents PBVentilStatus As PictureBox
    Friend WithEvents LabelInfo2 As Label
    Friend WithEvents RTB2 As RichTextBox
    Friend WithEvents ButtonInfoAN1 As Button

End Class
