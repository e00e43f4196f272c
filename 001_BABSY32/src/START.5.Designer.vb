Partial Public Class START
    Inherits System.Windows.Forms.Form

    ' Steuerelemente, die START.4.Designer.vb anlegt
    Private components As System.ComponentModel.IContainer
    Friend WithEvents CB2_5 As System.Windows.Forms.CheckBox
    Friend WithEvents CB2_6 As System.Windows.Forms.CheckBox
    Friend WithEvents CB2_7 As System.Windows.Forms.CheckBox
    Friend WithEvents CB2_8 As System.Windows.Forms.CheckBox
    Friend WithEvents CB2_9 As System.Windows.Forms.CheckBox
    Friend WithEvents CB2_10 As System.Windows.Forms.CheckBox
    Friend WithEvents CB2_11 As System.Windows.Forms.CheckBox
    Friend WithEvents CB2_12 As System.Windows.Forms.CheckBox
    Friend WithEvents CB2_13 As System.Windows.Forms.CheckBox
    Friend WithEvents CB2_14 As System.Windows.Forms.CheckBox
    Friend WithEvents CB2_15 As System.Windows.Forms.CheckBox
    Friend WithEvents CB2_16 As System.Windows.Forms.CheckBox
    Friend WithEvents CB2_17 As System.Windows.Forms.CheckBox
    Friend WithEvents CB2_18 As System.Windows.Forms.CheckBox
    Friend WithEvents CB2_19 As System.Windows.Forms.CheckBox
    Friend WithEvents CB2_20 As System.Windows.Forms.CheckBox
    Friend WithEvents CB2_21 As System.Windows.Forms.CheckBox
    Friend WithEvents CB2_22 As System.Windows.Forms.CheckBox
    Friend WithEvents ColumnHeader40 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader41 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader42 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader43 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader44 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader45 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader46 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader47 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader48 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader49 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader50 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader51 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader52 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader53 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader54 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader55 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader56 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader57 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader58 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader59 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader60 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader61 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader62 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents RTB4 As System.Windows.Forms.RichTextBox

End Class
