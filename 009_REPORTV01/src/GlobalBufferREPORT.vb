''' <summary>
''' Der Datensatz eines Reports (REPORT). Die ersten vier Felder sind die ModulErbse, die
''' UTILITYBauteilRecordBelegen vorab liest; Reihenfolge und Typen bestimmen das Dateiformat (FilePut).
''' </summary>
<Serializable()>
Public Structure gurkeREPORT

    Public ProgName As String
    Public ModulVersion As String
    Public ModulVersionIntern As String
    Public DatenDateiEndung As String
    Public BlattzahlAusdruck As Integer
    Public BeginnBlattNummerierung As Integer
    Public Benutzer As String
    Public Berechnet As Integer
    Public ModulBezeichnung As String
    Public LokalerPC As String
    Public BerechnetOK As String
    Public ModulBezeichnungUnicode() As Byte
    Public ModulBezeichnungAlle As String
    Public ModulBezeichnungAlleUnicode() As Byte

    'Ersteller des Reports
    Public form1_Ersteller As String
    Public form1_ErstellerDatum As String
    Public form1_NWErsteller As String

    Public SingleDummy() As Single
    Public IntegerDummy() As Integer
    Public StringDummy() As String

    Public Sub Initialize()
        ProgName = ""
        ModulVersion = ""
        ModulVersionIntern = ""
        DatenDateiEndung = ""
        Benutzer = ""
        ModulBezeichnung = ""
        LokalerPC = ""
        BerechnetOK = ""
        ModulBezeichnungAlle = ""
        ModulBezeichnungUnicode = New Byte(160) {}
        ModulBezeichnungAlleUnicode = New Byte(3200) {}
        form1_Ersteller = ""
        form1_ErstellerDatum = ""
        form1_NWErsteller = ""
        ReDim SingleDummy(1000)
        ReDim IntegerDummy(1000)
        ReDim StringDummy(1000)
    End Sub

End Structure

''' <summary>
''' Der eine Datensatz des Moduls: Formular, Speichern/Laden und Report arbeiten auf bau.
''' </summary>
Public Module GlobalBufferREPORT

    Public bau As gurkeREPORT

End Module
