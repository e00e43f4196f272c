Partial Class SMSpezialVentil
    Inherits System.Windows.Forms.Form

    Friend WithEvents Combo6 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo7 As System.Windows.Forms.ComboBox
End Class
