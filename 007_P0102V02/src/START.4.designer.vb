Partial Class START
    Inherits System.Windows.Forms.Form

    Friend WithEvents Text1_8 As System.Windows.Forms.TextBox
    Friend WithEvents LabelZeta As System.Windows.Forms.Label
    Friend WithEvents LabelFluessigkeit As System.Windows.Forms.Label
    Friend WithEvents LabelGas As System.Windows.Forms.Label

    Friend WithEvents ButtonModulBezAlle As Button
End Class
