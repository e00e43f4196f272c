' Holds field declarations for the START form: two pairs of unsized string arrays, each beside a
' count constant, plus a flag, an Object field and a component container.
#Region "Imports"

Imports System.Runtime.InteropServices

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class START
    Inherits System.Windows.Forms.Form

#Region "Druckspeicher-Deklarationen"

    '####### Lokale Deklarationen ########
    '-------------------------------------
    Private Const eanz0 As Int16 = 12
    ''' <summary>
    ''' Unsized, so Nothing until assigned, like the other three arrays.
    ''' </summary>
    Private efelder0() As String
    Private erlaubt0() As String
    '-------------------------------------
    Private Const eanz1 As Int16 = 8
    Private efelder1() As String
    Private erlaubt1() As String
    '-------------------------------------

    Private WORDDummyErlaubt As Integer
    Private TabPageDatenpool As Object

#End Region

    Private NichtAusfuehren As Boolean

    Private components As System.ComponentModel.IContainer

End Class
