Partial Class SSpezialVentil
    Inherits System.Windows.Forms.Form

    Friend WithEvents Combo4 As ComboBox
    Friend WithEvents Combo7 As ComboBox
    Friend WithEvents Combo6 As ComboBox
End Class
