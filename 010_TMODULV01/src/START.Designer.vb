Partial Class START
    Inherits System.Windows.Forms.Form

    Friend WithEvents Text1_6 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_7 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_8 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_9 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_10 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_11 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_11 As System.Windows.Forms.Label
    Friend WithEvents Text1_12 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_12 As System.Windows.Forms.Label
    Friend WithEvents Text1_21 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_22 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_24 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_23 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_26 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_25 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_28 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_27 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_30 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_29 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_32 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_31 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_32 As System.Windows.Forms.Label
    Friend WithEvents Label1_31 As System.Windows.Forms.Label
    Friend WithEvents Label1_30 As System.Windows.Forms.Label
    Friend WithEvents Label1_29 As System.Windows.Forms.Label
    Friend WithEvents Label1_28 As System.Windows.Forms.Label
    Friend WithEvents Label1_27 As System.Windows.Forms.Label
    Friend WithEvents Label1_26 As System.Windows.Forms.Label
    Friend WithEvents Label1_25 As System.Windows.Forms.Label
    Friend WithEvents Label1_24 As System.Windows.Forms.Label
    Friend WithEvents Label1_23 As System.Windows.Forms.Label
    Friend WithEvents Label1_22 As System.Windows.Forms.Label
    Friend WithEvents Label1_21 As System.Windows.Forms.Label
    Friend WithEvents Label1_0 As System.Windows.Forms.Label
    Friend WithEvents Text1_13 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_13 As System.Windows.Forms.Label
    Friend WithEvents Text1_14 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_14 As System.Windows.Forms.Label
    Friend WithEvents Text1_15 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_15 As System.Windows.Forms.Label
End Class
