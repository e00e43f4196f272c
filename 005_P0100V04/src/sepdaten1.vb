' Part of a Windows Forms form, declaring three groups of fields plus the form's component
' container.
Partial Public Class sepdaten1
    Inherits System.Windows.Forms.Form

#Region "Fields - SEP-Auswahl"
    ''' <summary>
    ''' Each group pairs an Int16 constant with two String arrays; the arrays are declared without a
    ''' size, so they stay Nothing until assigned.
    ''' </summary>
    Private Const eanz1 As Int16 = 7
    Private efelder1() As String
    Private erlaubt1() As String

    Private Const eanz2 As Int16 = 7
    Private efelder2() As String
    Private erlaubt2() As String

    Private Const eanz3 As Int16 = 1
    Private efelder3() As String
    Private erlaubt3() As String

#End Region 'Fields - SEP-Auswahl

#Region "Components"

    Private components As System.ComponentModel.IContainer

#Region "Toolbar"
#End Region
#End Region 'Components
End Class
