Partial Class START
    Inherits System.Windows.Forms.Form

    Friend WithEvents Text1_16 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_16 As System.Windows.Forms.Label
    Friend WithEvents Text1_17 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_17 As System.Windows.Forms.Label
    Friend WithEvents Text1_18 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_18 As System.Windows.Forms.Label
    Friend WithEvents Text1_19 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_19 As System.Windows.Forms.Label
    Friend WithEvents Text1_20 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_20 As System.Windows.Forms.Label
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents LabelVeraltet As System.Windows.Forms.Label
    Friend WithEvents LabelRevision As System.Windows.Forms.Label
    Friend WithEvents LabelAusgabesprache1 As System.Windows.Forms.Label
    Friend WithEvents ButtonErgGross As System.Windows.Forms.Button
    Friend WithEvents ButtonModulBezAlle As System.Windows.Forms.Button
End Class
