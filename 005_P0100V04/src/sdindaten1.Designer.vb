Partial Class sdindaten1
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelDNA As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents RTB2 As System.Windows.Forms.RichTextBox
    Friend WithEvents ButtonInfoAN1 As System.Windows.Forms.Button
End Class
