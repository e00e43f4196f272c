Partial Class START
    Inherits System.Windows.Forms.Form

    Friend WithEvents Text3_3 As System.Windows.Forms.TextBox
    Friend WithEvents Text3_4 As System.Windows.Forms.TextBox
    Friend WithEvents Text3_5 As System.Windows.Forms.TextBox
    Friend WithEvents Text3_6 As System.Windows.Forms.TextBox
    Friend WithEvents Text3_7 As System.Windows.Forms.TextBox
    Friend WithEvents Text3_8 As System.Windows.Forms.TextBox
    Friend WithEvents Text3_9 As System.Windows.Forms.TextBox
    Friend WithEvents Text3_10 As System.Windows.Forms.TextBox
    Friend WithEvents Text3_11 As System.Windows.Forms.TextBox
    Friend WithEvents Text3_12 As System.Windows.Forms.TextBox
    Friend WithEvents Text3_13 As System.Windows.Forms.TextBox
    Friend WithEvents Text3_14 As System.Windows.Forms.TextBox
    Friend WithEvents Text3_15 As System.Windows.Forms.TextBox
    Friend WithEvents Text3_16 As System.Windows.Forms.TextBox
    Friend WithEvents Text3_17 As System.Windows.Forms.TextBox
    Friend WithEvents Text3_18 As System.Windows.Forms.TextBox
    Friend WithEvents Text3_19 As System.Windows.Forms.TextBox
    Friend WithEvents Text3_20 As System.Windows.Forms.TextBox
    Friend WithEvents Text3_21 As System.Windows.Forms.TextBox
    Friend WithEvents GBAbmessung803neu As System.Windows.Forms.GroupBox
    Friend WithEvents CBAbmessung803neu As System.Windows.Forms.CheckBox
    Friend WithEvents GBAbmessung801 As System.Windows.Forms.GroupBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
End Class
