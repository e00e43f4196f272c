Partial Class START
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelAntrieb801 As System.Windows.Forms.Label
    Friend WithEvents ComboAntrieb801 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelTypBezeichnung1 As System.Windows.Forms.Label
    Friend WithEvents LabelTypBezeichnung2 As System.Windows.Forms.Label
    Friend WithEvents LabelTypBezeichnung3 As System.Windows.Forms.Label
    Friend WithEvents LabelTypBezeichnung5 As System.Windows.Forms.Label
    Friend WithEvents LabelTypBezeichnung4 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents GroupBoxAbmessung As System.Windows.Forms.GroupBox
    Friend WithEvents LabelTypBezeichnung7 As System.Windows.Forms.Label
    Friend WithEvents LabelTypBezeichnung6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Text6_18 As System.Windows.Forms.TextBox
    Friend WithEvents Text6_20 As System.Windows.Forms.TextBox
    Friend WithEvents Text6_19 As System.Windows.Forms.TextBox
    Friend WithEvents Text6_15 As System.Windows.Forms.TextBox
    Friend WithEvents Text6_17 As System.Windows.Forms.TextBox
    Friend WithEvents Text6_16 As System.Windows.Forms.TextBox
    Friend WithEvents Text6_12 As System.Windows.Forms.TextBox
    Friend WithEvents Text6_14 As System.Windows.Forms.TextBox
    Friend WithEvents Text6_13 As System.Windows.Forms.TextBox
    Friend WithEvents Text6_8 As System.Windows.Forms.TextBox
    Friend WithEvents Text6_11 As System.Windows.Forms.TextBox
    Friend WithEvents Text6_10 As System.Windows.Forms.TextBox
    Friend WithEvents Text6_9 As System.Windows.Forms.TextBox
    Friend WithEvents Text6_4 As System.Windows.Forms.TextBox
    Friend WithEvents Text6_7 As System.Windows.Forms.TextBox
    Friend WithEvents Text6_6 As System.Windows.Forms.TextBox
End Class
