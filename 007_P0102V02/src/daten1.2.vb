Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System
Imports System.Data.OleDb
Imports System.Math

Partial Public Class daten1
    Inherits System.Windows.Forms.Form
#Region "Vom Windows Form Designer generierter Code "
#End Region
End Class
