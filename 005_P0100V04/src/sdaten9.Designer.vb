Partial Class sdaten9
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelUnit1_2 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_2 As System.Windows.Forms.Button
    Friend WithEvents LabelUnit1_3 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_3 As System.Windows.Forms.Button
    Friend WithEvents LabelUnit1_4 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_4 As System.Windows.Forms.Button
    Friend WithEvents LabelUnit1_5 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_5 As System.Windows.Forms.Button
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents Option1_0 As System.Windows.Forms.RadioButton
    Friend WithEvents Option1_1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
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
    Friend WithEvents Text1_10 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
End Class
