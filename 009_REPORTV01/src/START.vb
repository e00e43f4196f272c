' Declares part of a Windows Forms form class that holds the form's own state and its
' designer-created controls: arrays of input-field descriptions and matching regular-expression
' patterns, a flag, picture boxes and a toolbar with buttons. Dispose releases the designer's
' component container before the base form is disposed.
Imports Microsoft.Win32
Imports System.Media.SystemSounds
Imports VB = Microsoft.VisualBasic
Imports System.Net.Mail
Imports REPORTV01.Types
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class START
    Inherits System.Windows.Forms.Form

    Private Const eanz0 As Short = 0
    Private efelder0() As String ' Texte, die die Eingabefelder beschreiben
    Private erlaubt0() As String ' Regular Expression : Vorgaben, welche Werte im Feld erlaubt sind
    Private NichtAusfuehren As Boolean = True
    Friend WithEvents PF9 As System.Windows.Forms.PictureBox
    Friend WithEvents PF10 As System.Windows.Forms.PictureBox
    Friend WithEvents PF8 As System.Windows.Forms.PictureBox
    Private Global_AnzahlInhaltsverzeichnisSeiten As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "VB_FORM_DESIGNER_CODE"
    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not during finalization,
        ' when they may already have been collected.
        If disposing Then
            ' The container can be Nothing when the designer created no components that need
            ' disposal, so it is checked before use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call comes last so the form's own resources are released after its components.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
#End Region

End Class
