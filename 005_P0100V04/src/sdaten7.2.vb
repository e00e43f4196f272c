Partial Public Class sdaten7
    Inherits System.Windows.Forms.Form

#Region "Vom Benutzer deklarierte Variablen "

#End Region

End Class
