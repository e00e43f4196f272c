Partial Class START
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label2_6 As System.Windows.Forms.Label
    Friend WithEvents Label2_7 As System.Windows.Forms.Label
    Friend WithEvents LabelNichtFreiInfo As ActiveDev.ADLabelEx
    Friend WithEvents Label0_0 As System.Windows.Forms.Label
    Friend WithEvents ToolBarButtonWORDTemp As System.Windows.Forms.ToolBarButton
    Friend WithEvents ButtonModulBezAlle As System.Windows.Forms.Button
    Friend WithEvents ButtonClear As System.Windows.Forms.Button
    Friend WithEvents LabelAblaufInfo_1 As System.Windows.Forms.Label
    Friend WithEvents LabelAblaufInfo_2 As System.Windows.Forms.Label
    Friend WithEvents LabelAblaufInfo_3 As System.Windows.Forms.Label
    Friend WithEvents LabelAblaufInfo_4 As System.Windows.Forms.Label
End Class
