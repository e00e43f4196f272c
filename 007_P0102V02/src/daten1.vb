' Holds the shared form-level state for this partial Windows Forms class: fixed position
' constants, speed and pressure ranges, values passed on to the cylinder form, and the arrays for
' reading the incoming line's data.
Imports Microsoft.Win32
Imports System.Globalization.CultureInfo


Imports DatenLibrary
Imports CDatenpoolAdmin


Partial Public Class daten1
    Inherits System.Windows.Forms.Form

    Private Const ZetaSitzPos As Integer = 96
    Private Const ArmaPos As Integer = 1874
    Private Const DHandradPos As Integer = 2256          'Durchmesser des Handrades'

    Dim bauteilanz As Integer
    Dim armaturenserie As String
    Dim erganzahl As Integer

    Dim VmaxVon, VmaxBis, DruckVon, druckbis As Single
    Dim ja As String
    Dim nein As String
    '*** Weiterleitungsvariablen für FORM Zylinder LP: 1856 - 1860
    Dim ZYLpos As Integer
    Dim ZYLdaL, ZYLdiL, ZYLseL, ZYLdaR, ZYLdiR, ZYLseR, ZYLdruck As Single
    Dim ZYLnorm, ZYLwstnr, ZYLspezbz, ZYLweart As String
    Dim ZYLzmat, ZYLzmpt As Single
    Dim ZYLdaINL, ZYLdiINL, ZYLdaINR, ZYLdiINR As Single

    Dim TabPageDatenpool As Object

    '******** Daten der eintretenden Leitung ablesen
    Const eanz1 As Int16 = 11
    ''' <summary>
    ''' Both arrays are declared without bounds, so they are Nothing until assigned or ReDim'd.
    ''' </summary>
    Dim efelder1() As String
    Dim erlaubt1() As String

    ''' <summary>
    ''' Starts as False, the default for a Boolean field.
    ''' </summary>
    Dim NichtAusfuehren As Boolean

End Class
