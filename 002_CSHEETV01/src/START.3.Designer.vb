Partial Class START
    Inherits System.Windows.Forms.Form

End Class
