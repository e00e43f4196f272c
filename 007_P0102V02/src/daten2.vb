' Holds only field declarations for the daten2 form's partial class; Option Strict Off lets
' members typed as Object, such as TabPageDaten, be called late-bound.
Option Strict Off
Option Explicit On 
Imports System.Data.OleDb
Imports DatenLibrary.MDB

Partial Public Class daten2
    Inherits System.Windows.Forms.Form

    Private MyWait As WAIT
    Private Const eanz1 As Short = 8
    Private efelder1() As String
    Private erlaubt1() As String
    Private dmeld() As String
    Private emeld() As String


    Private defaultstellzeit As Single
    Private defaultnennspannung As Single
    Private armaturenzuordnung As String
    Private GewNorm As String
    Private GewTyp As String
    Private GewDS As String
    Private GewDN As String
    Private GewSitz As String

    ''' <summary>
    ''' Dim at class level makes this field Private, like the fields declared around it.
    ''' </summary>
    Dim TabPageDaten As Object

    Private NichtAusfuehren As Boolean

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

End Class
