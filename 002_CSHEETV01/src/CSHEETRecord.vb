''' <summary>
''' Der Datensatz eines Deckblatts (CSHEET). CSHEETV01 hält ihn in bau (GlobalBufferCSHEET.vb),
''' BABSY32 liest dieselbe Struktur als BauDeckblatt aus den *.CSHEET-Dateien: diese Datei steht
''' allein, damit BABSY32 sie verlinken kann. Die ersten vier Felder sind die ModulErbse, die
''' UTILITYBauteilRecordBelegen vorab liest; Reihenfolge und Typen bestimmen das Dateiformat (FilePut).
''' </summary>
<Serializable()>
Public Structure gurkeCSHEET

    Public ProgName As String
    Public ModulVersion As String
    Public ModulVersionIntern As String
    Public DatenDateiEndung As String
    ''' <summary>
    ''' Initialize leaves BlattzahlAusdruck, BeginnBlattNummerierung and Berechnet untouched: a new
    ''' structure has 0 in each, and a reused one keeps its previous values.
    ''' </summary>
    Public BlattzahlAusdruck As Integer
    Public BeginnBlattNummerierung As Integer
    Public Benutzer As String
    Public Berechnet As Integer
    Public ModulBezeichnung As String
    Public LokalerPC As String
    Public BerechnetOK As String
    ''' <summary>
    ''' Every text field has a byte buffer beside it; Initialize sizes this one and most of the
    ''' others with upper bound 160, which means 161 bytes.
    ''' </summary>
    Public ModulBezeichnungUnicode() As Byte
    Public ModulBezeichnungAlle As String
    Public ModulBezeichnungAlleUnicode() As Byte

    'Deckblatt
    Public form1_erstellt As String
    ''' <summary>
    ''' Initialize gives 51 bytes to the names and the document number, 21 to the index fields, 511
    ''' to Anlagenkennzeichen and Spezifikation, and 161 to every other buffer of the cover sheet.
    ''' </summary>
    Public form1_erstellt_unicode() As Byte
    Public form1_geprueft As String
    Public form1_geprueft_unicode() As Byte
    Public form1_kommission As String
    Public form1_kommission_unicode() As Byte
    Public form1_dokunr As String
    Public form1_dokunr_unicode() As Byte
    Public form1_titel As String
    Public form1_titel_unicode() As Byte
    Public form1_anlage_projekt As String
    Public form1_anlage_projekt_unicode() As Byte
    Public form1_kunde As String
    Public form1_kunde_unicode() As Byte
    Public form1_bestellnummer As String
    Public form1_bestellnummer_unicode() As Byte
    Public form1_anlagenkennzeichen As String
    Public form1_anlagenkennzeichen_unicode() As Byte
    Public form1_auslegungsdaten As String
    Public form1_auslegungsdaten_unicode() As Byte
    Public form1_spezifikation As String
    Public form1_spezifikation_unicode() As Byte
    Public form1_kommission1 As String
    Public form1_kommission1_unicode() As Byte
    Public form1_welvenortyp As String
    Public form1_welvenortyp_unicode() As Byte
    Public form1_index1 As String
    Public form1_index1_unicode() As Byte
    Public form1_index2 As String
    Public form1_index2_unicode() As Byte
    Public form1_index3 As String
    Public form1_index3_unicode() As Byte
    Public form1_index4 As String
    Public form1_index4_unicode() As Byte
    Public form1_revision1 As String
    Public form1_revision1_unicode() As Byte
    Public form1_revision2 As String
    Public form1_revision2_unicode() As Byte
    Public form1_revision3 As String
    Public form1_revision3_unicode() As Byte
    Public form1_revision4 As String
    Public form1_revision4_unicode() As Byte
    Public form1_t1 As String
    Public form1_t1_unicode() As Byte
    Public form1_t2 As String
    Public form1_t2_unicode() As Byte
    Public form1_t3 As String
    Public form1_t3_unicode() As Byte
    Public form1_t4 As String
    Public form1_t4_unicode() As Byte
    Public form1_t5 As String
    Public form1_t5_unicode() As Byte
    Public form1_t6 As String
    Public form1_t6_unicode() As Byte
    Public form1_w1 As String
    Public form1_w1_unicode() As Byte
    Public form1_w2 As String
    Public form1_w2_unicode() As Byte
    Public form1_w3 As String
    Public form1_w3_unicode() As Byte
    Public form1_w4 As String
    Public form1_w4_unicode() As Byte
    Public form1_w5 As String
    Public form1_w5_unicode() As Byte
    Public form1_w6 As String
    Public form1_w6_unicode() As Byte
    ''' <summary>
    ''' This field is not set by Initialize either, so it keeps 0 or its earlier value.
    ''' </summary>
    Public form1_ideckblatt As Integer

    ''' <summary>
    ''' Initialize gives each reserve array the upper bound 1000, which means 1001 elements.
    ''' </summary>
    Public SingleDummy() As Single
    Public IntegerDummy() As Integer
    Public StringDummy() As String

    ''' <summary>
    ''' Texte leer, Unicode-Puffer und Reserven in ihrer Größe (wie Auslesen sie anlegt).
    ''' </summary>
    Public Sub Initialize()
        ' In a Structure, strings and arrays start as Nothing, so Initialize must run before the
        ' fields are used. Copying the structure copies the array references, so copies share the
        ' same buffers until Initialize allocates new ones.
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
        ' The upper bound 3200 gives a 3201-byte buffer, the largest in the record.
        ModulBezeichnungAlleUnicode = New Byte(3200) {}
        form1_erstellt = ""
        form1_erstellt_unicode = New Byte(50) {}
        form1_geprueft = ""
        form1_geprueft_unicode = New Byte(50) {}
        form1_kommission = ""
        form1_kommission_unicode = New Byte(50) {}
        form1_dokunr = ""
        form1_dokunr_unicode = New Byte(50) {}
        form1_titel = ""
        form1_titel_unicode = New Byte(160) {}
        form1_anlage_projekt = ""
        form1_anlage_projekt_unicode = New Byte(160) {}
        form1_kunde = ""
        form1_kunde_unicode = New Byte(160) {}
        form1_bestellnummer = ""
        form1_bestellnummer_unicode = New Byte(160) {}
        form1_anlagenkennzeichen = ""
        form1_anlagenkennzeichen_unicode = New Byte(510) {}
        form1_auslegungsdaten = ""
        form1_auslegungsdaten_unicode = New Byte(160) {}
        form1_spezifikation = ""
        form1_spezifikation_unicode = New Byte(510) {}
        form1_kommission1 = ""
        form1_kommission1_unicode = New Byte(160) {}
        form1_welvenortyp = ""
        form1_welvenortyp_unicode = New Byte(160) {}
        form1_index1 = ""
        form1_index1_unicode = New Byte(20) {}
        form1_index2 = ""
        form1_index2_unicode = New Byte(20) {}
        form1_index3 = ""
        form1_index3_unicode = New Byte(20) {}
        form1_index4 = ""
        form1_index4_unicode = New Byte(20) {}
        form1_revision1 = ""
        form1_revision1_unicode = New Byte(160) {}
        form1_revision2 = ""
        form1_revision2_unicode = New Byte(160) {}
        form1_revision3 = ""
        form1_revision3_unicode = New Byte(160) {}
        form1_revision4 = ""
        form1_revision4_unicode = New Byte(160) {}
        form1_t1 = ""
        form1_t1_unicode = New Byte(160) {}
        form1_t2 = ""
        form1_t2_unicode = New Byte(160) {}
        form1_t3 = ""
        form1_t3_unicode = New Byte(160) {}
        form1_t4 = ""
        form1_t4_unicode = New Byte(160) {}
        form1_t5 = ""
        form1_t5_unicode = New Byte(160) {}
        form1_t6 = ""
        form1_t6_unicode = New Byte(160) {}
        form1_w1 = ""
        form1_w1_unicode = New Byte(160) {}
        form1_w2 = ""
        form1_w2_unicode = New Byte(160) {}
        form1_w3 = ""
        form1_w3_unicode = New Byte(160) {}
        form1_w4 = ""
        form1_w4_unicode = New Byte(160) {}
        form1_w5 = ""
        form1_w5_unicode = New Byte(160) {}
        form1_w6 = ""
        form1_w6_unicode = New Byte(160) {}
        ' ReDim without Preserve discards any earlier contents; the Single and Integer elements
        ' start at 0, and the String elements start as Nothing, not "".
        ReDim SingleDummy(1000)
        ReDim IntegerDummy(1000)
        ReDim StringDummy(1000)
    End Sub

End Structure
