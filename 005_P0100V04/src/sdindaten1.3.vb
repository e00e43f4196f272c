Option Strict Off
Option Explicit On

Imports ActiveDev

Partial Public Class sdindaten1
    Inherits System.Windows.Forms.Form
End Class
