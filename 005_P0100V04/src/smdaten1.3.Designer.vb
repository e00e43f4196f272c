Partial Class smdaten1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Text1_8 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_9 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_10 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_11 As System.Windows.Forms.TextBox
    Friend WithEvents LabelM8 As ActiveDev.ADLabelEx
    Friend WithEvents LabelM9 As ActiveDev.ADLabelEx
    Friend WithEvents LabelM11 As ActiveDev.ADLabelEx
    Friend WithEvents LabelM10 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_6 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_7 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_8 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_9 As ActiveDev.ADLabelEx
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents List2_1a As System.Windows.Forms.ListBox
    Friend WithEvents List2_0a As System.Windows.Forms.ListBox

    Friend WithEvents PBVentilStatus As System.Windows.Forms.PictureBox
    Friend WithEvents LabelInfo2 As System.Windows.Forms.Label
    Friend WithEvents ButtonInfoAN1 As System.Windows.Forms.Button
End Class
