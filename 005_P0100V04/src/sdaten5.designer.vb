Partial Class sdaten5
    Inherits System.Windows.Forms.Form

    Friend WithEvents Text1_5 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_4 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_22 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_21 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_20 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_23 As System.Windows.Forms.TextBox
    Friend WithEvents LabelUnit1_0 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_0 As System.Windows.Forms.Button
    Friend WithEvents LabelUnit1_1 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_1 As System.Windows.Forms.Button
    Friend WithEvents LabelUnit1_2 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_2 As System.Windows.Forms.Button
    Friend WithEvents LabelUnit1_3 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_3 As System.Windows.Forms.Button
    Friend WithEvents LabelUnit1_4 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_4 As System.Windows.Forms.Button
    Friend WithEvents LabelUnit1_5 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_5 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Text2_0 As System.Windows.Forms.TextBox
    Friend WithEvents LabelUnit1_21 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_21 As System.Windows.Forms.Button
    Friend WithEvents LabelUnit1_23 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_23 As System.Windows.Forms.Button
    Friend WithEvents LabelUnit1_20 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_20 As System.Windows.Forms.Button
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents RTB1 As System.Windows.Forms.RichTextBox
    Friend WithEvents LabelUnit1_13 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_13 As System.Windows.Forms.Button
    Friend WithEvents LabelUnit1_12 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_12 As System.Windows.Forms.Button
    Friend WithEvents LabelUnit1_11 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_11 As System.Windows.Forms.Button
    Friend WithEvents LabelUnit1_10 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_10 As System.Windows.Forms.Button
    Friend WithEvents Label1_13 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_12 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_11 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_10 As ActiveDev.ADLabelEx
    Friend WithEvents Text1_13 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_12 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_11 As System.Windows.Forms.TextBox

End Class
