' Declares the fields of a partial Windows Forms form: two groups of string arrays with a Short
' constant each, a Boolean flag and one more string array.
Imports System.Windows
Imports System.Drawing
Imports System.Windows.Forms
Imports ADTOOLSN

Partial Public Class sdaten9
    Inherits System.Windows.Forms.Form

    Private Const eanz1 As Short = 15
    ''' <summary>
    ''' Array fields stay Nothing until they are assigned.
    ''' </summary>
    Private efelder1() As String
    Private erlaubt1() As String
    Private Const eanz2 As Short = 3
    Private efelder2() As String
    Private erlaubt2() As String
    ''' <summary>
    ''' Starts as False.
    ''' </summary>
    Private NichtAusfuehren As Boolean
    Private Querschnitt_Info() As String

#Region " Vom Windows Form Designer generierter Code "

    'Wird vom Windows Form Designer benötigt.

#End Region

End Class
