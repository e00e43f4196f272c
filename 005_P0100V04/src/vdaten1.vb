' Partial declaration of a Windows Forms form that holds two groups of string-array fields, each
' beside a Short constant, plus toolbar, label, text box, image list, tooltip, help and panel
' controls.
Imports System.ComponentModel
Imports System.Math
Imports General

Partial Public Class vdaten1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The first constant, 11, sits with efelder1 and erlaubt1; both arrays are declared without a
    ''' size, so they stay Nothing until assigned.
    ''' </summary>
    Const eanz1 As Short = 11
    Dim efelder1() As String
    Dim erlaubt1() As String
    ''' <summary>
    ''' The second group mirrors the first, with a constant of 7.
    ''' </summary>
    Const eanz2 As Short = 7
    Dim efelder2() As String
    Dim erlaubt2() As String

    ''' <summary>
    ''' WithEvents lets other parts of the class attach handlers to these controls through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextDS As System.Windows.Forms.TextBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LabelSpezialVentilX As System.Windows.Forms.Label

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
End Class
