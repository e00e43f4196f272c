Partial Class SDINSpezialVentil
    Inherits System.Windows.Forms.Form

End Class
