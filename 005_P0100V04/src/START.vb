' Declares part of a Windows Forms form class: two groups of string arrays, each with a Short
' constant, plus an Integer, a private Boolean flag and a component container.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic


#Region "Imports"

Imports System.Drawing.Printing
#End Region



Partial Public Class START
	Inherits System.Windows.Forms.Form
	
	
	Const eanz0 As Short = 0
	Dim efelder0() As String
	Dim erlaubt0() As String
	
	Const eanz1 As Short = 10
	Dim efelder1() As String
	Dim erlaubt1() As String
	
	Dim WORDDummyErlaubt As Integer

	
	Private NichtAusfuehren As Boolean
	
	

    Private components As System.ComponentModel.IContainer

End Class
