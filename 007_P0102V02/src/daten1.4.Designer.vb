Partial Class daten1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
End Class
