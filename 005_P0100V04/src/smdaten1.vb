Imports ActiveDev

Partial Public Class smdaten1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The controls Text1_0 to Text1_12 span indices 0 to 12, the same number as this constant;
    ''' keep the two in step when adding or removing a data field.
    ''' </summary>
    Private Const eanz1 As Int16 = 12                         'Anzahl der Datenfelder
    ''' <summary>
    ''' Declared without bounds, so this array is Nothing until it is sized; reading it earlier
    ''' throws a NullReferenceException.
    ''' </summary>
    Private efelder1() As String                            'Datenfelder
    ''' <summary>
    ''' Meant to hold one access entry per data field, so it should be sized alongside efelder1.
    ''' </summary>
    Private erlaubt1() As String                           'Erlaubnis zum Datenzugriff

    ''' <summary>
    ''' The pairs C2_0/Text2_0 to C2_7/Text2_7 span indices 0 to 7, the same number as this
    ''' constant; keep them in step.
    ''' </summary>
    Private Const eanz2 As Int16 = 7                         'Anzahl der Datenfelder
    ''' <summary>
    ''' Like efelder1, this is Nothing until it is sized.
    ''' </summary>
    Private efelder2() As String                            'Datenfelder
    Private erlaubt2() As String                           'Erlaubnis zum Datenzugriff

    ''' <summary>
    ''' Defaults to False, so the guarded procedure runs unless code sets this flag before filling
    ''' the combos and clears it afterwards.
    ''' </summary>
    Private NichtAusfuehren As Boolean                  'Prozedur nicht ausführen, wenn Inhalt Combos ändert
    Private SM_Info() As String                         'Datenfelder für SM-Info-Text

    'Windows Form-Designer erforderlich.
    Private components As System.ComponentModel.IContainer

End Class
