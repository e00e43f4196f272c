''' <summary>
''' Der Datensatz eines Textmoduls (TMODUL). Die ersten vier Felder sind die ModulErbse, die
''' UTILITYBauteilRecordBelegen vorab liest; Reihenfolge und Typen bestimmen das Dateiformat (FilePut).
''' form1_titel1/2 stehen hinter Text1_0/1_1, form1_tm0..form1_tm30 hinter Text1_2..Text1_32.
''' </summary>
<Serializable()>
Public Structure gurkeTMODUL

    ''' <summary>
    ''' BauBlank fills these four header fields from the matching Utility_ globals each time it
    ''' resets the record.
    ''' </summary>
    Public ProgName As String
    Public ModulVersion As String
    Public ModulVersionIntern As String
    Public DatenDateiEndung As String
    ''' <summary>
    ''' BauBlank sets these two to 1 and 0 on every call, including the "NURBERECHNETEWERTE" path
    ''' that keeps all other values.
    ''' </summary>
    Public BlattzahlAusdruck As Integer
    Public BeginnBlattNummerierung As Integer
    Public Benutzer As String
    ''' <summary>
    ''' FormMitWertenBelegen maps the values 0, 1 and 2 to the status texts UDIALOG(0, 17) to
    ''' UDIALOG(0, 19). A value of 2 also shows the stored results after a load.
    ''' </summary>
    Public Berechnet As Integer
    Public ModulBezeichnung As String
    Public LokalerPC As String
    ''' <summary>
    ''' Built by BauBlank as a pipe-framed key=value list: "|SN=…|NWUser=…|User=…|Domain=…|".
    ''' </summary>
    Public BerechnetOK As String
    ''' <summary>
    ''' UTF-16 bytes of ModulBezeichnung, written by Auslesen. On load, FormMitWertenBelegen
    ''' rebuilds the string from these bytes, so the byte array wins over the stored string.
    ''' </summary>
    Public ModulBezeichnungUnicode() As Byte
    Public ModulBezeichnungAlle As String
    ''' <summary>
    ''' Initialize sizes this array at 3201 bytes (0 to 3200), while BauBlank fills
    ''' ModulBezeichnungAlle with 1600 spaces.
    ''' </summary>
    Public ModulBezeichnungAlleUnicode() As Byte

    'Textmodul
    Public form1_titel1 As String
    ''' <summary>
    ''' Each form text has a string and a UTF-16 byte copy. Auslesen writes both, and
    ''' FormMitWertenBelegen restores the string from the bytes. The same pairing holds for every
    ''' field down to form1_tm30.
    ''' </summary>
    Public form1_titel1_unicode() As Byte
    Public form1_titel2 As String
    Public form1_titel2_unicode() As Byte
    ''' <summary>
    ''' form1_tm0 to form1_tm30 are the 31 values that Word_Dokument_Erstellen puts into "#TM0#" to
    ''' "#TM30#". A blank value is written as "~".
    ''' </summary>
    Public form1_tm0 As String
    Public form1_tm0_unicode() As Byte
    Public form1_tm1 As String
    Public form1_tm1_unicode() As Byte
    Public form1_tm2 As String
    Public form1_tm2_unicode() As Byte
    Public form1_tm3 As String
    Public form1_tm3_unicode() As Byte
    Public form1_tm4 As String
    Public form1_tm4_unicode() As Byte
    Public form1_tm5 As String
    Public form1_tm5_unicode() As Byte
    Public form1_tm6 As String
    Public form1_tm6_unicode() As Byte
    Public form1_tm7 As String
    Public form1_tm7_unicode() As Byte
    Public form1_tm8 As String
    Public form1_tm8_unicode() As Byte
    Public form1_tm9 As String
    Public form1_tm9_unicode() As Byte
    Public form1_tm10 As String
    Public form1_tm10_unicode() As Byte
    Public form1_tm11 As String
    Public form1_tm11_unicode() As Byte
    Public form1_tm12 As String
    Public form1_tm12_unicode() As Byte
    Public form1_tm13 As String
    Public form1_tm13_unicode() As Byte
    Public form1_tm14 As String
    Public form1_tm14_unicode() As Byte
    Public form1_tm15 As String
    Public form1_tm15_unicode() As Byte
    Public form1_tm16 As String
    Public form1_tm16_unicode() As Byte
    Public form1_tm17 As String
    Public form1_tm17_unicode() As Byte
    Public form1_tm18 As String
    Public form1_tm18_unicode() As Byte
    Public form1_tm19 As String
    Public form1_tm19_unicode() As Byte
    Public form1_tm20 As String
    Public form1_tm20_unicode() As Byte
    Public form1_tm21 As String
    Public form1_tm21_unicode() As Byte
    Public form1_tm22 As String
    Public form1_tm22_unicode() As Byte
    Public form1_tm23 As String
    Public form1_tm23_unicode() As Byte
    Public form1_tm24 As String
    Public form1_tm24_unicode() As Byte
    Public form1_tm25 As String
    Public form1_tm25_unicode() As Byte
    Public form1_tm26 As String
    Public form1_tm26_unicode() As Byte
    Public form1_tm27 As String
    Public form1_tm27_unicode() As Byte
    Public form1_tm28 As String
    Public form1_tm28_unicode() As Byte
    Public form1_tm29 As String
    Public form1_tm29_unicode() As Byte
    Public form1_tm30 As String
    Public form1_tm30_unicode() As Byte
    ''' <summary>
    ''' Template number taken from the four characters after "|" in the selected Combo1 entry.
    ''' BauBlank starts it at 1, and Auslesen sets 0 when the entry has no "|".
    ''' </summary>
    Public form1_ivorlage As Integer

    ''' <summary>
    ''' Initialize sizes each dummy array to 1001 elements, and Auslesen keeps that bound with ReDim
    ''' Preserve.
    ''' </summary>
    Public SingleDummy() As Single
    Public IntegerDummy() As Integer
    Public StringDummy() As String

    ''' <summary>
    ''' Must run before the record is used. Array fields of a Structure start as Nothing, and this
    ''' method gives them their buffers and sets every string to "".
    ''' </summary>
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
        ' New Byte(160) gives 161 bytes (indices 0 to 160). Auslesen later replaces each buffer
        ' with one of the exact encoded length.
        ModulBezeichnungUnicode = New Byte(160) {}
        ModulBezeichnungAlleUnicode = New Byte(3200) {}
        form1_titel1 = ""
        form1_titel1_unicode = New Byte(160) {}
        form1_titel2 = ""
        form1_titel2_unicode = New Byte(160) {}
        form1_tm0 = ""
        form1_tm0_unicode = New Byte(160) {}
        form1_tm1 = ""
        form1_tm1_unicode = New Byte(160) {}
        form1_tm2 = ""
        form1_tm2_unicode = New Byte(160) {}
        form1_tm3 = ""
        form1_tm3_unicode = New Byte(160) {}
        form1_tm4 = ""
        form1_tm4_unicode = New Byte(160) {}
        form1_tm5 = ""
        form1_tm5_unicode = New Byte(160) {}
        form1_tm6 = ""
        form1_tm6_unicode = New Byte(160) {}
        form1_tm7 = ""
        form1_tm7_unicode = New Byte(160) {}
        form1_tm8 = ""
        form1_tm8_unicode = New Byte(160) {}
        form1_tm9 = ""
        form1_tm9_unicode = New Byte(160) {}
        form1_tm10 = ""
        form1_tm10_unicode = New Byte(160) {}
        form1_tm11 = ""
        form1_tm11_unicode = New Byte(160) {}
        form1_tm12 = ""
        form1_tm12_unicode = New Byte(160) {}
        form1_tm13 = ""
        form1_tm13_unicode = New Byte(160) {}
        form1_tm14 = ""
        form1_tm14_unicode = New Byte(160) {}
        form1_tm15 = ""
        form1_tm15_unicode = New Byte(160) {}
        form1_tm16 = ""
        form1_tm16_unicode = New Byte(160) {}
        form1_tm17 = ""
        form1_tm17_unicode = New Byte(160) {}
        form1_tm18 = ""
        form1_tm18_unicode = New Byte(160) {}
        form1_tm19 = ""
        form1_tm19_unicode = New Byte(160) {}
        form1_tm20 = ""
        form1_tm20_unicode = New Byte(160) {}
        form1_tm21 = ""
        form1_tm21_unicode = New Byte(160) {}
        form1_tm22 = ""
        form1_tm22_unicode = New Byte(160) {}
        form1_tm23 = ""
        form1_tm23_unicode = New Byte(160) {}
        form1_tm24 = ""
        form1_tm24_unicode = New Byte(160) {}
        form1_tm25 = ""
        form1_tm25_unicode = New Byte(160) {}
        form1_tm26 = ""
        form1_tm26_unicode = New Byte(160) {}
        form1_tm27 = ""
        form1_tm27_unicode = New Byte(160) {}
        form1_tm28 = ""
        form1_tm28_unicode = New Byte(160) {}
        form1_tm29 = ""
        form1_tm29_unicode = New Byte(160) {}
        form1_tm30 = ""
        form1_tm30_unicode = New Byte(160) {}
        ' A bound of 1000 means 1001 elements, indices 0 to 1000.
        ReDim SingleDummy(1000)
        ReDim IntegerDummy(1000)
        ReDim StringDummy(1000)
    End Sub

End Structure

''' <summary>
''' Der eine Datensatz des Moduls: Formular, Speichern/Laden und Word-Ausgabe arbeiten auf bau.
''' </summary>
Public Module GlobalBufferTMODUL

    ''' <summary>
    ''' The only record instance, shared by the form, saving/loading and the Word output. Because it
    ''' is a Structure, assigning it to another variable copies its value fields, while its arrays
    ''' stay shared by reference.
    ''' </summary>
    Public bau As gurkeTMODUL

End Module
