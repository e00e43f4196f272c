Partial Class sdinhubblock
    Inherits System.Windows.Forms.Form

    Friend WithEvents Text1_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_3 As ActiveDev.ADLabelEx
    Friend WithEvents Text1_3 As System.Windows.Forms.TextBox
    Friend WithEvents LabelUnit1_3 As System.Windows.Forms.Label
    Friend WithEvents LabelQM As System.Windows.Forms.Label
    Friend WithEvents LabelQV As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
