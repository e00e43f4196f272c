''' <summary>
''' Zweites Info-Fenster von START (FormInfo2), beim Anlegen von START erzeugt.
''' </summary>
Public Class Info2
    Inherits System.Windows.Forms.Form

End Class
