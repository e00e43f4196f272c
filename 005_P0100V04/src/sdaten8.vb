Partial Public Class sdaten8
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This is the entry count of the first group. The names listed below take indices 0 to 6, so
    ''' adding a field means raising this count and extending the list together.
    ''' </summary>
    Const eanz1 As Short = 7
    '----------------------------------
    '0: Bestell-Nr           1: Version      2: PruefStatus      3: Fertigungsdatum
    '4: LMF-Nr               5: Stellring    6: Serie
    Private efelder1() As String
    Private erlaubt1() As String

    ''' <summary>
    ''' The second group also has seven entries, indices 0 to 6. It is a separate constant from
    ''' eanz1, so changing one count never changes the other.
    ''' </summary>
    Const eanz2 As Short = 7
    '---------------------------------
    '0: Seat                 1: Cap          2: Flange End       3: Material Code
    '4: Material Code Mark   5: DS           6: SKB
    Private efelder2() As String
    Private erlaubt2() As String

    ''' <summary>
    ''' A Boolean field starts as False, so this flag stays off until code sets it.
    ''' </summary>
    Private NichtAusfuehren As Boolean

    ''' <summary>
    ''' This array also stays Nothing until assigned, so code reading it must first make sure it has
    ''' been set.
    ''' </summary>
    Private S_Info() As String

    Private components As System.ComponentModel.IContainer

End Class
