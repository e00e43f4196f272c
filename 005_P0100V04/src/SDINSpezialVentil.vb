Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel
Partial Public Class SDINSpezialVentil
    Inherits System.Windows.Forms.Form

    '---------------------------------------------------------------------------------------------
    'Program:  Versorgung
    '
    'Unterprogramm: SDINSpezialVentil
    '
    'Aufgabe: Dieses Programm gibt die Daten für das Input-Sheet Ventil das Softwaredesign ein.
    '---------------------------------------------------------------------------------------------

    Dim NichtAusfuehren As Boolean = True
    'NichtAusfuehren = true bedeutet:  Validate-Ereignisse nicht ausführen. Das ist erforderlich,
    'weil die Change-Ereignisse der Labels auch die Validate-Ereignisse der Textboxen aufrufen
    'NichtAusfuehren = false bedeutet:  Validate-Ereignisse normal ausführen
    '
    'Die Prozeduren zur Behandlung der Ereignisse werden dadurch nicht ausgeführt.
    Dim iAnsi As Integer = 0

    ''' <summary>
    ''' InitializeComponent creates every control. Until it has run, all WithEvents fields are
    ''' Nothing, so any setup that touches them belongs after the call.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    'Form überschreibt den Löschvorgang der Basisklasse und reinigt die Komponentenliste.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose call releases the contained components. From the finalizer
        ' (disposing False) they may already be finalized and must not be touched.
        If disposing Then
            ' components stays Nothing when the designer created no component that needs the
            ' container, so this check avoids a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs in both paths and must stay, because it frees the window handle and
        ' the controls of the form.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.

End Class
