Partial Class START
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents CBAbmessung801 As System.Windows.Forms.CheckBox
    Friend WithEvents Text4_21 As System.Windows.Forms.TextBox
    Friend WithEvents Text4_20 As System.Windows.Forms.TextBox
    Friend WithEvents Text4_19 As System.Windows.Forms.TextBox
    Friend WithEvents Text4_18 As System.Windows.Forms.TextBox
    Friend WithEvents Text4_17 As System.Windows.Forms.TextBox
    Friend WithEvents Text4_16 As System.Windows.Forms.TextBox
    Friend WithEvents Text4_15 As System.Windows.Forms.TextBox
    Friend WithEvents Text4_14 As System.Windows.Forms.TextBox
    Friend WithEvents Text4_13 As System.Windows.Forms.TextBox
    Friend WithEvents Text4_12 As System.Windows.Forms.TextBox
    Friend WithEvents Text4_11 As System.Windows.Forms.TextBox
    Friend WithEvents Text4_10 As System.Windows.Forms.TextBox
    Friend WithEvents Text4_9 As System.Windows.Forms.TextBox
    Friend WithEvents Text4_8 As System.Windows.Forms.TextBox
    Friend WithEvents Text4_7 As System.Windows.Forms.TextBox
    Friend WithEvents Text4_6 As System.Windows.Forms.TextBox
End Class
