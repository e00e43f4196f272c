Partial Public Class sdaten2
    Inherits System.Windows.Forms.Form

    Private Const eanz1 As Short = 16
    Private efelder1 As String()
    Private erlaubt1 As String()

    Private Const eanz2 As Short = 3
    Private efelder2 As String()
    Private erlaubt2 As String()


    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2_1 As ActiveDev.ADLabelEx
    Friend WithEvents Text2_1 As System.Windows.Forms.TextBox
    Friend WithEvents LabelUnit2_1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelQS1_2 As System.Windows.Forms.Label
    Friend WithEvents LabelQS4_2 As System.Windows.Forms.Label
    Friend WithEvents LabelQS3_2 As System.Windows.Forms.Label
    Friend WithEvents LabelQS2_2 As System.Windows.Forms.Label
    Friend WithEvents LabelQS1_1 As System.Windows.Forms.Label
    Friend WithEvents LabelQS4_1 As System.Windows.Forms.Label
    Friend WithEvents LabelQS3_1 As System.Windows.Forms.Label
    Friend WithEvents LabelQS2_1 As System.Windows.Forms.Label
    Friend WithEvents LabelQS1_0 As System.Windows.Forms.Label
    Friend WithEvents LabelQS4_0 As System.Windows.Forms.Label
    Friend WithEvents LabelQS3_0 As System.Windows.Forms.Label
    Friend WithEvents LabelQS2_0 As System.Windows.Forms.Label
    Friend WithEvents Label2_3 As System.Windows.Forms.Label
    Friend WithEvents Text2_3 As System.Windows.Forms.TextBox
    Friend WithEvents Label2_2 As System.Windows.Forms.Label
    Friend WithEvents Text2_2 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonQS As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents CBAuslegungsdaten As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1_14 As ActiveDev.ADLabelEx
    Friend WithEvents Text1_14 As System.Windows.Forms.TextBox
    Friend WithEvents LabelUnit1_14 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_14 As System.Windows.Forms.Button
    Friend WithEvents Text1_15 As System.Windows.Forms.TextBox
    Friend WithEvents LabelUnit1_15 As System.Windows.Forms.Label
    Friend WithEvents ButtonUnit1_15 As System.Windows.Forms.Button
    Friend WithEvents GBInfo1 As System.Windows.Forms.GroupBox
    Friend WithEvents RTB2 As System.Windows.Forms.RichTextBox
    Friend WithEvents Text1_16 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_16 As ActiveDev.ADLabelEx
    Friend WithEvents LabelUnit1_16 As System.Windows.Forms.Label
    Friend WithEvents GBInfo2 As System.Windows.Forms.GroupBox
    Friend WithEvents RTB3 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label1_15 As ActiveDev.ADLabelEx
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Text1_0 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_0 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_1 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_2 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_3 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_4 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_5 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_6 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_7 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_8 As ActiveDev.ADLabelEx
    Friend WithEvents Label1_9 As ActiveDev.ADLabelEx
    Friend WithEvents Text1_1 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_2 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_3 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_5 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_4 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_7 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_6 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_9 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_8 As System.Windows.Forms.TextBox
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
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox

End Class
