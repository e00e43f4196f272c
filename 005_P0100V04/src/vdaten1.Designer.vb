Partial Class vdaten1
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents List2_1a As ListBox
    Friend WithEvents C2_0 As CheckBox
    Friend WithEvents Text2_0 As TextBox
    Friend WithEvents C2_1 As CheckBox
    Friend WithEvents Text2_1 As TextBox
    Friend WithEvents C2_2 As CheckBox
    Friend WithEvents Text2_2 As TextBox
    Friend WithEvents C2_3 As CheckBox
    Friend WithEvents Text2_3 As TextBox
    Friend WithEvents C2_4 As CheckBox
    Friend WithEvents Text2_4 As TextBox
    Friend WithEvents C2_5 As CheckBox
    Friend WithEvents Text2_5 As TextBox
    Friend WithEvents C2_6 As CheckBox
    Friend WithEvents Text2_6 As TextBox
    Friend WithEvents C2_7 As CheckBox
    Friend WithEvents Text2_7 As TextBox
    Friend WithEvents List2_1 As ListBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents ButtonInfoAN1 As Button
    Friend WithEvents List2_0a As ListBox
    Friend WithEvents Label1_6 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_7 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_8 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_9 As ActiveDev.ADLabelEx
    Friend WithEvents LabelM11 As ActiveDev.ADLabelEx
    Friend WithEvents LabelM10 As ActiveDev.ADLabelEx
    Friend WithEvents LabelM9 As ActiveDev.ADLabelEx
    Friend WithEvents LabelM8 As ActiveDev.ADLabelEx
    Friend WithEvents Text1_11 As TextBox
    Friend WithEvents Text1_10 As TextBox
    Friend WithEvents Text1_9 As TextBox
    Friend WithEvents Text1_8 As TextBox
    Friend WithEvents Check1 As CheckBox
    Friend WithEvents Text1_2 As TextBox
    Friend WithEvents Text1_1 As TextBox
    Friend WithEvents Text1_0 As TextBox
End Class
