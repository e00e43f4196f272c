''' <summary>
''' Holds the file names of the program's data files as public module fields, turns each into a full
''' name, and reads chosen sets of those files through GesammelteDaten.LeseArmaturenDaten.
''' OriVendat_DatenbankNamen does the naming step by putting the value of
''' Utility_ProgName_OhneEndung in front of every field, so it has to run once, and only once,
''' before the OriVendat_P01xx read routines, which pass the fields unchanged. OriVendat_P0080
''' builds its names inline and does not depend on that step. Each read routine creates one
''' GesammelteDaten object, makes one LeseArmaturenDaten call per file with the same language, temp
''' directory and version arguments, and then drops the object by setting it to Nothing.
''' </summary>
Module VenDat

    '------------------------------------------------------------------------------
    '   VenDat     Datenbanknamen und Einlesen der Armaturendaten
    '------------------------------------------------------------------------------

    '                                              GA2 auf Zeichnungen
    Public GA2DINDaten As Object = "A0101$00.ADA"
    ''' <summary>
    ''' Each Daten/DatenTmp pair shares one base name and differs only in extension (.ADA versus
    ''' .IBD), so a change to a base name has to be made in both fields of the pair. This field is
    ''' declared As Object, but the &amp; concatenation in OriVendat_DatenbankNamen still produces a
    ''' String.
    ''' </summary>
    Public GA2DINDatenTmp As Object = "A0101$00.IBD"
    ''' <summary>
    ''' Base names pair up as ...01 for the DIN field and ...02 for the ASTM field throughout the
    ''' module, and the read routines pass that base name (here A0102) as the key together with the
    ''' file.
    ''' </summary>
    Public GA2ASTMDaten As Object = "A0102$00.ADA"
    Public GA2ASTMDatenTmp As Object = "A0102$00.IBD"

    '                                              Venturi Klappen auf Zeichnungen
    Public VA500DINDaten As String = "A0201$00.ADA"
    ''' <summary>
    ''' These VA fields are typed String, unlike the Object-typed GA, VR and STI groups.
    ''' OriVendat_DatenbankNamen therefore joins them with +, which does the same concatenation as
    ''' &amp; when both operands are Strings.
    ''' </summary>
    Public VA500DINDatenTmp As String = "A0201$00.IBD"
    ''' <summary>
    ''' Read under the key A0202 by both OriVendat_P0102 and OriVendat_P0103, after the prefix has
    ''' been added.
    ''' </summary>
    Public VA500ASTMDaten As String = "A0202$00.ADA"
    Public VA500ASTMDatenTmp As String = "A0202$00.IBD"
    ''' <summary>
    ''' The VA510 fields carry the A03xx base names, and OriVendat_P0102 and OriVendat_P0103 read
    ''' them under the keys A0301 and A0302.
    ''' </summary>
    Public VA510DINDaten As String = "A0301$00.ADA"
    Public VA510DINDatenTmp As String = "A0301$00.IBD"
    Public VA510ASTMDaten As String = "A0302$00.ADA"
    ''' <summary>
    ''' Like every Tmp field, this one gets the same prefix as its .ADA partner, so both names of a
    ''' pair stay under one prefix.
    ''' </summary>
    Public VA510ASTMDatenTmp As String = "A0302$00.IBD"

    '                                              Venturi Kegeldüsen auf Zeichnungen
    Public VR500DINDaten As Object = "A0401$00.ADA"
    ''' <summary>
    ''' The VR fields are Object-typed, so the naming routine joins them with &amp;. With an Object
    ''' operand, &amp; still concatenates as strings, and the field then holds the combined String.
    ''' </summary>
    Public VR500DINDatenTmp As Object = "A0401$00.IBD"
    Public VR500ASTMDaten As Object = "A0402$00.ADA"
    Public VR500ASTMDatenTmp As Object = "A0402$00.IBD"
    Public VR540DINDaten As Object = "A0501$00.ADA"
    Public VR540DINDatenTmp As Object = "A0501$00.IBD"
    Public VR540ASTMDaten As Object = "A0502$00.ADA"
    Public VR540ASTMDatenTmp As Object = "A0502$00.IBD"

    '                                              GA3 / GA1 auf Zeichnungen
    Public GA3DINDaten As Object = "A0601$00.ADA"
    ''' <summary>
    ''' GA3DINDaten and GA3ASTMDaten are read by OriVendat_P0104 under the keys A0601 and A0602,
    ''' which match their base names.
    ''' </summary>
    Public GA3DINDatenTmp As Object = "A0601$00.IBD"
    Public GA3ASTMDaten As Object = "A0602$00.ADA"
    Public GA3ASTMDatenTmp As Object = "A0602$00.IBD"
    ''' <summary>
    ''' The GA1 files use the A07xx base names and are read in OriVendat_P0104 under the keys A0701
    ''' and A0702.
    ''' </summary>
    Public GA1DINDaten As Object = "A0701$00.ADA"
    Public GA1DINDatenTmp As Object = "A0701$00.IBD"
    Public GA1ASTMDaten As Object = "A0702$00.ADA"
    Public GA1ASTMDatenTmp As Object = "A0702$00.IBD"

    '                                              STI auf Zeichnungen
    Public x171CDINDaten As Object = "A0801$00.ADA"
    ''' <summary>
    ''' Each STI group from x171C to x179J repeats the same four-field pattern: DIN, DIN Tmp, ASTM,
    ''' ASTM Tmp. OriVendat_P0103 reads only the DIN and ASTM fields of each group, using the keys
    ''' A0801 through A1402.
    ''' </summary>
    Public x171CDINDatenTmp As Object = "A0801$00.IBD"
    Public x171CASTMDaten As Object = "A0802$00.ADA"
    Public x171CASTMDatenTmp As Object = "A0802$00.IBD"
    ''' <summary>
    ''' The base names A0901/A0902 are also the keys that OriVendat_P0103 passes with these two
    ''' files.
    ''' </summary>
    Public x312_432DINDaten As Object = "A0901$00.ADA"
    Public x312_432DINDatenTmp As Object = "A0901$00.IBD"
    Public x312_432ASTMDaten As Object = "A0902$00.ADA"
    Public x312_432ASTMDatenTmp As Object = "A0902$00.IBD"
    ''' <summary>
    ''' Read in OriVendat_P0103 under the key A1001, with x312_632ASTMDaten following under A1002.
    ''' </summary>
    Public x312_632DINDaten As Object = "A1001$00.ADA"
    Public x312_632DINDatenTmp As Object = "A1001$00.IBD"
    Public x312_632ASTMDaten As Object = "A1002$00.ADA"
    Public x312_632ASTMDatenTmp As Object = "A1002$00.IBD"
    ''' <summary>
    ''' Read in OriVendat_P0103 under the key A1101, and the ASTM partner under A1102.
    ''' </summary>
    Public x172ADINDaten As Object = "A1101$00.ADA"
    Public x172ADINDatenTmp As Object = "A1101$00.IBD"
    Public x172AASTMDaten As Object = "A1102$00.ADA"
    Public x172AASTMDatenTmp As Object = "A1102$00.IBD"
    ''' <summary>
    ''' Read in OriVendat_P0103 under the key A1201, and the ASTM partner under A1202.
    ''' </summary>
    Public x172JDINDaten As Object = "A1201$00.ADA"
    Public x172JDINDatenTmp As Object = "A1201$00.IBD"
    Public x172JASTMDaten As Object = "A1202$00.ADA"
    Public x172JASTMDatenTmp As Object = "A1202$00.IBD"
    ''' <summary>
    ''' Read in OriVendat_P0103 under the key A1301, and the ASTM partner under A1302.
    ''' </summary>
    Public x179ADINDaten As Object = "A1301$00.ADA"
    Public x179ADINDatenTmp As Object = "A1301$00.IBD"
    Public x179AASTMDaten As Object = "A1302$00.ADA"
    Public x179AASTMDatenTmp As Object = "A1302$00.IBD"
    ''' <summary>
    ''' The last STI group. Its DIN and ASTM files are the final two reads of OriVendat_P0103, under
    ''' the keys A1401 and A1402.
    ''' </summary>
    Public x179JDINDaten As Object = "A1401$00.ADA"
    Public x179JDINDatenTmp As Object = "A1401$00.IBD"
    Public x179JASTMDaten As Object = "A1402$00.ADA"
    Public x179JASTMDatenTmp As Object = "A1402$00.IBD"

    '                                              Baureihen
    Public Typ155_DIN_Datenbank As String = "BR155DIN$00.DAT"
    ''' <summary>
    ''' The Typ fields are String .DAT names. They get the same prefix as every other field in
    ''' OriVendat_DatenbankNamen.
    ''' </summary>
    Public Typ155_ASME_Datenbank As String = "BR155ASME$00.DAT"
    Public Typ115_DIN_Datenbank As String = "BR115DIN$00.DAT"
    Public Typ115_ASME_Datenbank As String = "BR115ASME$00.DAT"
    Public Typ115_Duesen_Datenbank As String = "BR115DUESEN$00.DAT"
    ''' <summary>
    ''' The China variants are separate fields with their own file names. Nothing in this module
    ''' chooses between them and the non-China fields.
    ''' </summary>
    Public Typ115_DIN_Datenbank_China As String = "BR115DIN_CHINA$00.DAT"
    Public Typ115_ASME_Datenbank_China As String = "BR115ASME_CHINA$00.DAT"
    Public Typ115_Duesen_Datenbank_China As String = "BR115DUESEN_CHINA$00.DAT"
    Public Typ142L_DIN_Datenbank As String = "BR142LDIN$00.DAT"
    Public Typ142L_ASME_Datenbank As String = "BR142LASME$00.DAT"
    Public Typ142A_DIN_Datenbank As String = "BR142ADIN$00.DAT"
    Public Typ142A_ASME_Datenbank As String = "BR142AASME$00.DAT"
    Public Typ142X_DIN_Datenbank As String = "BR142XDIN$00.DAT"
    Public Typ142X_ASME_Datenbank As String = "BR142XASME$00.DAT"
    Public Typ171A_DIN_Datenbank As String = "BR171ADIN$00.DAT"
    Public Typ171A_ASME_Datenbank As String = "BR171AASME$00.DAT"
    Public Typ171C_DIN_Datenbank As String = "BR171CDIN$00.DAT"
    Public Typ171C_ASME_Datenbank As String = "BR171CASME$00.DAT"
    Public Typ140_DIN_Datenbank As String = "BR140DIN$00.DAT"
    Public Typ140_ASME_Datenbank As String = "BR140ASME$00.DAT"
    Public Typ141A_DIN_Datenbank As String = "BR141ADIN$00.DAT"
    Public Typ141A_ASME_Datenbank As String = "BR141AASME$00.DAT"

    '                                              Geometriedaten
    Public GA2DINGeo As Object = "A0101$00.ABM"
    ''' <summary>
    ''' Geometry names reuse the base name of the matching data file (for example A0101) with the
    ''' .ABM extension instead of .ADA.
    ''' </summary>
    Public GA2ASTMGeo As Object = "A0102$00.ABM"
    Public VA500DINGeo As String = "A0201$00.ABM"
    Public VA500ASTMGeo As String = "A0202$00.ABM"
    Public VA510DINGeo As String = "A0301$00.ABM"
    Public VA510ASTMGeo As String = "A0302$00.ABM"
    Public GA3DINGeo As Object = "A0601$00.ABM"
    Public GA3ASTMGeo As Object = "A0602$00.ABM"
    ''' <summary>
    ''' The two Md fields use the .MOM extension. OriVendat_P0104 reads GA3ASTMMd under the key
    ''' A0602MOM, which extends the base name instead of matching it.
    ''' </summary>
    Public GA3DINMd As Object = "A0601$00.MOM"
    Public GA3ASTMMd As Object = "A0602$00.MOM"
    Public GA1DINGeo As Object = "A0701$00.ABM"
    Public GA1ASTMGeo As Object = "A0702$00.ABM"

    '                                              Antriebe
    Public ANTRIEB_AUMA As String = "AUMA$00.DAT"
    ''' <summary>
    ''' ANTRIEB_AUMA and ANTRIEB_EMG are read by OriVendat_P0102, OriVendat_P0104 and
    ''' OriVendat_P0107. ANTRIEB_STI and ANTRIEB_NIWATEC are read only by OriVendat_P0107.
    ''' </summary>
    Public ANTRIEB_EMG As String = "EMG$00.DAT"
    Public ANTRIEB_STI As String = "STI$00.DAT"
    Public ANTRIEB_NIWATEC As String = "NIWATEC$00.DAT"
    Public ANTRIEB_STI_OH As String = "STIOH$00.DAT"
    Public ANTRIEB_STI_MH As String = "STIMH$00.DAT"
    Public ANTRIEB_STI_FS_OH As String = "STIFSOH$00.DAT"
    Public ANTRIEB_STI_FS_MH As String = "STIFSMH$00.DAT"
    Public ANTRIEB_STI_FO_OH As String = "STIFOOH$00.DAT"
    Public ANTRIEB_STI_FO_MH As String = "STIFOMH$00.DAT"

    '                                              Getriebe
    Public SEMPELLST As String = "ST$00.DAT"
    ''' <summary>
    ''' Here the read key does not follow the file name. SEMPELLKG (KG$00.DAT) is read under
    ''' GETRIEBEKG and SEMPELLST (ST$00.DAT) under GETRIEBESG, so keep that pairing if either name
    ''' changes.
    ''' </summary>
    Public SEMPELLKG As String = "KG$00.DAT"
    ''' <summary>
    ''' Read only by OriVendat_P0104, under a key equal to the field name.
    ''' </summary>
    Public MASTERGEAR As String = "MG$00.DAT"

    '----------------------------------------------------------------
    'hier werden die Datenbanknamen erzeugt
    '----------------------------------------------------------------
    Public Sub OriVendat_DatenbankNamen()
        '                                              Antriebe
        ANTRIEB_AUMA = Utility_ProgName_OhneEndung + ANTRIEB_AUMA                                'Datenbank Antrieb AUMA
        ' Every assignment in this routine reads the field's current value and puts the prefix in
        ' front of it, so a second call would prefix again. With a prefix of ab, ANTRIEB_EMG goes
        ' from EMG$00.DAT to abEMG$00.DAT after one call and to ababEMG$00.DAT after two. No
        ' separator is inserted, so the prefix itself must end in whatever joins it to a file
        ' name.
        ANTRIEB_EMG = Utility_ProgName_OhneEndung + ANTRIEB_EMG                                  'Datenbank Antrieb EMG
        ANTRIEB_STI_OH = Utility_ProgName_OhneEndung + ANTRIEB_STI_OH                            'Datenbank STI OH-Handbetrieb
        ANTRIEB_STI_MH = Utility_ProgName_OhneEndung + ANTRIEB_STI_MH                            'Datenbank STI MH-Handbetrieb
        ANTRIEB_STI_FS_OH = Utility_ProgName_OhneEndung + ANTRIEB_STI_FS_OH                      'Datenbank STI FS_OH-Handbetrieb
        ANTRIEB_STI_FS_MH = Utility_ProgName_OhneEndung + ANTRIEB_STI_FS_MH                      'Datenbank STI FS_MH-Handbetrieb
        ANTRIEB_STI_FO_OH = Utility_ProgName_OhneEndung + ANTRIEB_STI_FO_OH                      'Datenbank STI FO_OH-Handbetrieb
        ANTRIEB_STI_FO_MH = Utility_ProgName_OhneEndung + ANTRIEB_STI_FO_MH                      'Datenbank STI FO_MH-Handbetrieb
        ' ANTRIEB_STI is prefixed after its variants. The order of these lines does not matter,
        ' because each field is built only from its own value and the prefix.
        ANTRIEB_STI = Utility_ProgName_OhneEndung + ANTRIEB_STI                                  'Datenbank Antrieb STI
        ANTRIEB_NIWATEC = Utility_ProgName_OhneEndung + ANTRIEB_NIWATEC                         'Datenbank Antrieb NIWATEC

        '                                              Getriebeklappenantriebsdaten
        SEMPELLST = Utility_ProgName_OhneEndung + SEMPELLST                                     'Datenbank Getriebe SG
        SEMPELLKG = Utility_ProgName_OhneEndung + SEMPELLKG                                     'Datenbank Getriebe KG
        MASTERGEAR = Utility_ProgName_OhneEndung + MASTERGEAR                                   'Datenbank Master Gear

        ' ******************************************************  *.ADA  *****************************************************************
        '                                              Venturi Klappen auf Zeichnungen
        VA500DINDaten = Utility_ProgName_OhneEndung + VA500DINDaten                     'Datenbank A0201 DIN
        ' The Tmp names get the prefix too, so each .ADA/.IBD pair stays under the same prefix.
        VA500DINDatenTmp = Utility_ProgName_OhneEndung + VA500DINDatenTmp               'Datenbank A0201 DIN Tmp
        VA500ASTMDaten = Utility_ProgName_OhneEndung + VA500ASTMDaten                   'Datenbank A0202 ASTMD
        VA500ASTMDatenTmp = Utility_ProgName_OhneEndung + VA500ASTMDatenTmp             'Datenbank A0202 ASTMD Tmp
        VA510DINDaten = Utility_ProgName_OhneEndung + VA510DINDaten                     'Datenbank A0301 DIN KD
        VA510DINDatenTmp = Utility_ProgName_OhneEndung + VA510DINDatenTmp               'Datenbank A0301 DIN KD Tmp
        VA510ASTMDaten = Utility_ProgName_OhneEndung + VA510ASTMDaten                   'Datenbank A0302 ASTMD KD
        VA510ASTMDatenTmp = Utility_ProgName_OhneEndung + VA510ASTMDatenTmp             'Datenbank A0302 ASTMD KD Tmp

        '                                              Venturi Kegeldüsen auf Zeichnungen
        VR500DINDaten = Utility_ProgName_OhneEndung & VR500DINDaten                     'Datenbank A0401 DIN KD
        ' From here on most groups use &, because their fields are Object. For the result this
        ' makes no difference compared with + on the String fields above.
        VR500DINDatenTmp = Utility_ProgName_OhneEndung & VR500DINDatenTmp               'Datenbank A0401 DIN KD Tmp
        VR500ASTMDaten = Utility_ProgName_OhneEndung & VR500ASTMDaten                   'Datenbank A0402 ASTMD KD
        VR500ASTMDatenTmp = Utility_ProgName_OhneEndung & VR500ASTMDatenTmp             'Datenbank A0402 ASTMD KD Tmp
        VR540DINDaten = Utility_ProgName_OhneEndung & VR540DINDaten                     'Datenbank A0501 DIN RK 
        VR540DINDatenTmp = Utility_ProgName_OhneEndung & VR540DINDatenTmp               'Datenbank A0501 DIN RK Tmp
        VR540ASTMDaten = Utility_ProgName_OhneEndung & VR540ASTMDaten                   'Datenbank A0502 ASTMD RK
        VR540ASTMDatenTmp = Utility_ProgName_OhneEndung & VR540ASTMDatenTmp             'Datenbank A0502 ASTMD RK Tmp

        '                                              Venturi Klappen Geometriedaten
        VA500DINGeo = Utility_ProgName_OhneEndung + VA500DINGeo                                 'Datenbank A0201 DIN Geometrie Klappe
        ' Only the VA geometry fields are String. The remaining Geo and Md fields are Object and
        ' are prefixed further below with &.
        VA500ASTMGeo = Utility_ProgName_OhneEndung + VA500ASTMGeo                               'Datenbank A0202 ASTMD Geometrie Klappe
        VA510DINGeo = Utility_ProgName_OhneEndung + VA510DINGeo                                 'Datenbank A0301 DIN Geometrie KD
        VA510ASTMGeo = Utility_ProgName_OhneEndung + VA510ASTMGeo                               'Datenbank A0302 ASTMD Geometrie KD

        '                                              STI 171 C auf Zeichnungen
        x171CDINDaten = Utility_ProgName_OhneEndung & x171CDINDaten                     'Datenbank A0801 DIN 
        ' OriVendat_P0103 relies on the DIN and ASTM names of each STI group having been prefixed
        ' here. If this routine has not run, the bare names are passed instead.
        x171CDINDatenTmp = Utility_ProgName_OhneEndung & x171CDINDatenTmp               'Datenbank A0801 DIN Tmp
        x171CASTMDaten = Utility_ProgName_OhneEndung & x171CASTMDaten                   'Datenbank A0802 ASTMD 
        x171CASTMDatenTmp = Utility_ProgName_OhneEndung & x171CASTMDatenTmp             'Datenbank A0802 ASTMD Tmp

        '                                              STI 312 / 432 auf Zeichnungen
        x312_432DINDaten = Utility_ProgName_OhneEndung & x312_432DINDaten               'Datenbank A0901 DIN 
        ' Same four-name pattern as the x171C group, applied to the A09xx files.
        x312_432DINDatenTmp = Utility_ProgName_OhneEndung & x312_432DINDatenTmp         'Datenbank A0901 DIN Tmp
        x312_432ASTMDaten = Utility_ProgName_OhneEndung & x312_432ASTMDaten             'Datenbank A0902 ASTMD 
        x312_432ASTMDatenTmp = Utility_ProgName_OhneEndung & x312_432ASTMDatenTmp       'Datenbank A0902 ASTMD Tmp

        '                                              STI 312 / 632 auf Zeichnungen
        x312_632DINDaten = Utility_ProgName_OhneEndung & x312_632DINDaten               'Datenbank A1001 DIN 
        ' Same pattern again for the A10xx files.
        x312_632DINDatenTmp = Utility_ProgName_OhneEndung & x312_632DINDatenTmp         'Datenbank A1001 DIN Tmp
        x312_632ASTMDaten = Utility_ProgName_OhneEndung & x312_632ASTMDaten             'Datenbank A1002 ASTMD 
        x312_632ASTMDatenTmp = Utility_ProgName_OhneEndung & x312_632ASTMDatenTmp       'Datenbank A1002 ASTMD Tmp

        '                                              STI 172 A auf Zeichnungen
        x172ADINDaten = Utility_ProgName_OhneEndung & x172ADINDaten                         'Datenbank A1101 DIN 
        ' Same pattern for the A11xx files.
        x172ADINDatenTmp = Utility_ProgName_OhneEndung & x172ADINDatenTmp                   'Datenbank A1101 DIN Tmp
        x172AASTMDaten = Utility_ProgName_OhneEndung & x172AASTMDaten                       'Datenbank A1102 ASTMD 
        x172AASTMDatenTmp = Utility_ProgName_OhneEndung & x172AASTMDatenTmp                 'Datenbank A1102 ASTMD Tmp

        '                                              STI 172 J auf Zeichnungen
        x172JDINDaten = Utility_ProgName_OhneEndung & x172JDINDaten                         'Datenbank A1201 DIN 
        ' Same pattern for the A12xx files.
        x172JDINDatenTmp = Utility_ProgName_OhneEndung & x172JDINDatenTmp                   'Datenbank A1201 DIN Tmp
        x172JASTMDaten = Utility_ProgName_OhneEndung & x172JASTMDaten                       'Datenbank A1202 ASTMD 
        x172JASTMDatenTmp = Utility_ProgName_OhneEndung & x172JASTMDatenTmp                 'Datenbank A1202 ASTMD Tmp

        '                                              STI 179 A auf Zeichnungen
        x179ADINDaten = Utility_ProgName_OhneEndung & x179ADINDaten                         'Datenbank A1301 DIN 
        ' Same pattern for the A13xx files.
        x179ADINDatenTmp = Utility_ProgName_OhneEndung & x179ADINDatenTmp                   'Datenbank A1301 DIN Tmp
        x179AASTMDaten = Utility_ProgName_OhneEndung & x179AASTMDaten                       'Datenbank A1302 ASTMD 
        x179AASTMDatenTmp = Utility_ProgName_OhneEndung & x179AASTMDatenTmp                 'Datenbank A1302 ASTMD Tmp

        '                                              STI 179 J auf Zeichnungen
        x179JDINDaten = Utility_ProgName_OhneEndung & x179JDINDaten                         'Datenbank A1401 DIN 
        ' The last STI group; its DIN and ASTM names feed the final two reads of OriVendat_P0103.
        x179JDINDatenTmp = Utility_ProgName_OhneEndung & x179JDINDatenTmp                   'Datenbank A1401 DIN Tmp
        x179JASTMDaten = Utility_ProgName_OhneEndung & x179JASTMDaten                       'Datenbank A1402 ASTMD 
        x179JASTMDatenTmp = Utility_ProgName_OhneEndung & x179JASTMDatenTmp                 'Datenbank A1402 ASTMD Tmp

        '                                              GA auf Zeichnungen
        GA2DINDaten = Utility_ProgName_OhneEndung & GA2DINDaten                                 'Datenbank A0101 DIN
        ' OriVendat_P0104 and OriVendat_P0105 both pass GA2DINDaten and GA2ASTMDaten, so calling
        ' either of them before this routine sends the bare names.
        GA2DINDatenTmp = Utility_ProgName_OhneEndung & GA2DINDatenTmp                           'Datenbank A0101 DIN Tmp
        GA2ASTMDaten = Utility_ProgName_OhneEndung & GA2ASTMDaten                               'Datenbank A0102 ASTMD
        GA2ASTMDatenTmp = Utility_ProgName_OhneEndung & GA2ASTMDatenTmp                         'Datenbank A0102 ASTMD Tmp

        ' The GA3 names are prefixed here and read by OriVendat_P0104 under A0601 and A0602.
        GA3DINDaten = Utility_ProgName_OhneEndung & GA3DINDaten                                 'Datenbank A0601 DIN GA3
        GA3DINDatenTmp = Utility_ProgName_OhneEndung & GA3DINDatenTmp                           'Datenbank A0601 DIN GA3 Tmp
        GA3ASTMDaten = Utility_ProgName_OhneEndung & GA3ASTMDaten                               'Datenbank A0602 ASTMD GA3
        GA3ASTMDatenTmp = Utility_ProgName_OhneEndung & GA3ASTMDatenTmp                         'Datenbank A0602 ASTMD GA3 Tmp

        ' The GA1 names complete the .ADA block and are read in OriVendat_P0104 under A0701 and
        ' A0702.
        GA1DINDaten = Utility_ProgName_OhneEndung & GA1DINDaten                                 'Datenbank A0701 DIN 
        GA1DINDatenTmp = Utility_ProgName_OhneEndung & GA1DINDatenTmp                           'Datenbank A0701 DIN Tmp
        GA1ASTMDaten = Utility_ProgName_OhneEndung & GA1ASTMDaten                               'Datenbank A0702 ASTMD 
        GA1ASTMDatenTmp = Utility_ProgName_OhneEndung & GA1ASTMDatenTmp                         'Datenbank A0702 ASTMD Tmp

        ' ******************************************************  *.ABM  *****************************************************************
        '                                              Geometriedaten
        GA2DINGeo = Utility_ProgName_OhneEndung & GA2DINGeo                                     'Datenbank A0101 DIN Geometrie
        ' The geometry names receive the same prefix as their .ADA counterparts, so both kinds of
        ' file for one base name sit under one prefix.
        GA2ASTMGeo = Utility_ProgName_OhneEndung & GA2ASTMGeo                                   'Datenbank A0102 ASTMD Geometrie

        GA3DINGeo = Utility_ProgName_OhneEndung & GA3DINGeo                                     'Datenbank A0601 DIN GA3
        GA3ASTMGeo = Utility_ProgName_OhneEndung & GA3ASTMGeo                                   'Datenbank A0602 ASTMD GA3
        ' GA3ASTMMd, prefixed on the next line, is the file OriVendat_P0104 reads under the key
        ' A0602MOM.
        GA3DINMd = Utility_ProgName_OhneEndung & GA3DINMd                                       'Datenbank A0601 DIN GA3 2D Zeichung
        GA3ASTMMd = Utility_ProgName_OhneEndung & GA3ASTMMd                                     'Datenbank A0602 ASTMD GA3 2D Zeichnung

        ' The GA1 geometry names are prefixed exactly like the GA2 and GA3 ones.
        GA1DINGeo = Utility_ProgName_OhneEndung & GA1DINGeo                                     'Datenbank A0701 DIN 
        GA1ASTMGeo = Utility_ProgName_OhneEndung & GA1ASTMGeo                                   'Datenbank A0702 ASTMD 


        'Typ115
        Typ115_DIN_Datenbank = Utility_ProgName_OhneEndung + Typ115_DIN_Datenbank                               ' Datenbank Venturidüsen  115 DIN
        ' Each of the six Typ115 fields, China variants included, gets the prefix independently,
        ' so afterwards all six hold separate prefixed names.
        Typ115_ASME_Datenbank = Utility_ProgName_OhneEndung + Typ115_ASME_Datenbank                             ' Datenbank Venturidüsen  115 ASME
        Typ115_Duesen_Datenbank = Utility_ProgName_OhneEndung + Typ115_Duesen_Datenbank                         ' Datenbank Kreiskegeldüse 115
        Typ115_DIN_Datenbank_China = Utility_ProgName_OhneEndung + Typ115_DIN_Datenbank_China                   ' Datenbank Venturidüsen  115 DIN China
        Typ115_ASME_Datenbank_China = Utility_ProgName_OhneEndung + Typ115_ASME_Datenbank_China                 ' Datenbank Venturidüsen  115 ASME China
        Typ115_Duesen_Datenbank_China = Utility_ProgName_OhneEndung + Typ115_Duesen_Datenbank_China             ' Datenbank Kreiskegeldüse 115 China
        'Typ155
        Typ155_DIN_Datenbank = Utility_ProgName_OhneEndung + Typ155_DIN_Datenbank                               ' Datenbank Venturidüsen  155 DIN
        ' Typ155 has only a DIN and an ASME field, with no China or Duesen variant.
        Typ155_ASME_Datenbank = Utility_ProgName_OhneEndung + Typ155_ASME_Datenbank                             ' Datenbank Venturidüsen  155 ASME

        '142L
        Typ142L_DIN_Datenbank = Utility_ProgName_OhneEndung + Typ142L_DIN_Datenbank                             ' Datenbank Kreiskegeldüse   142L DIN
        ' The Typ142 series is split into L, A and X, each with its own DIN and ASME file.
        Typ142L_ASME_Datenbank = Utility_ProgName_OhneEndung + Typ142L_ASME_Datenbank                           ' Datenbank Kreiskegeldüse   142L ASME
        '142A
        Typ142A_DIN_Datenbank = Utility_ProgName_OhneEndung + Typ142A_DIN_Datenbank                             ' Datenbank Kreiskegeldüse   142A DIN
        Typ142A_ASME_Datenbank = Utility_ProgName_OhneEndung + Typ142A_ASME_Datenbank                           ' Datenbank Kreiskegeldüse   142A ASME
        '142X
        Typ142X_DIN_Datenbank = Utility_ProgName_OhneEndung + Typ142X_DIN_Datenbank                             ' Datenbank Kreiskegeldüse   142X DIN
        ' The same two-file pattern, here for the 142X names.
        Typ142X_ASME_Datenbank = Utility_ProgName_OhneEndung + Typ142X_ASME_Datenbank                           ' Datenbank Kreiskegeldüse   142X ASME

        '171A
        Typ171A_DIN_Datenbank = Utility_ProgName_OhneEndung + Typ171A_DIN_Datenbank                             ' Datenbank Kreiskegeldüse   171A DIN
        ' Typ171A and Typ171C follow the same DIN/ASME pattern.
        Typ171A_ASME_Datenbank = Utility_ProgName_OhneEndung + Typ171A_ASME_Datenbank                           ' Datenbank Kreiskegeldüse   171A ASME
        '171C
        Typ171C_DIN_Datenbank = Utility_ProgName_OhneEndung + Typ171C_DIN_Datenbank                             ' Datenbank Kreiskegeldüse   171C DIN
        Typ171C_ASME_Datenbank = Utility_ProgName_OhneEndung + Typ171C_ASME_Datenbank                           ' Datenbank Kreiskegeldüse   171C ASME

        '140
        Typ140_DIN_Datenbank = Utility_ProgName_OhneEndung + Typ140_DIN_Datenbank                               ' Datenbank Venturidüsen  140 DIN
        ' Typ140 uses the same DIN/ASME pair.
        Typ140_ASME_Datenbank = Utility_ProgName_OhneEndung + Typ140_ASME_Datenbank                             ' Datenbank Venturidüsen  140 ASME

        '141A
        Typ141A_DIN_Datenbank = Utility_ProgName_OhneEndung + Typ141A_DIN_Datenbank                             ' Datenbank Venturidüsen  141A DIN
        ' Last assignment of the routine. After this, every field declared in the module holds its
        ' prefixed name.
        Typ141A_ASME_Datenbank = Utility_ProgName_OhneEndung + Typ141A_ASME_Datenbank                           ' Datenbank Venturidüsen  141A ASME

    End Sub

    ''' <summary>
    ''' Reads the files MAXEB1 to MAXEB10, building each full name inline as the prefix plus
    ''' MAXEBn.MEG. Unlike the other read routines it uses no module field, so it works whether or
    ''' not OriVendat_DatenbankNamen has run. With a prefix of ab, the first call passes
    ''' abMAXEB1.MEG under the key MAXEB1.
    ''' </summary>
    Public Sub OriVendat_P0080()
        ' One GesammelteDaten instance serves all ten reads, and the routine sets the variable to
        ' Nothing once the last read is done.
        Dim pPLib As GesammelteDaten.GesammelteDaten
        '-----------------------------------------------------------------------------------------------------------
        'Armaturendaten aus Datei in Babsy 32 Tempdir lesen
        '-----------------------------------------------------------------------------------------------------------
        Dim k As Integer
        ' Each read gets its own NBiBericht Integer as the last argument. The R numbers skip some
        ' values, but each variable goes with exactly one call.
        Dim NBiBerichtR065 As Integer
        Dim NBiBerichtR067 As Integer
        Dim NBiBerichtR069 As Integer
        Dim NBiBerichtR070 As Integer
        Dim NBiBerichtR071 As Integer
        Dim NBiBerichtR073 As Integer
        Dim NBiBerichtR074 As Integer
        Dim NBiBerichtR075 As Integer
        Dim NBiBerichtR076 As Integer
        Dim NBiBerichtR077 As Integer


        ' k is overwritten by every call and nothing here tests it, so all ten reads are attempted
        ' in order whatever each one returns. Only an exception would stop the sequence and skip
        ' the remaining files.
        pPLib = New GesammelteDaten.GesammelteDaten
        'Maxeb1
        k = pPLib.LeseArmaturenDaten("MAXEB1", Utility_Sprache, Utility_ProgName_OhneEndung & "MAXEB1.MEG", Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR065)
        'Maxeb2
        k = pPLib.LeseArmaturenDaten("MAXEB2", Utility_Sprache, Utility_ProgName_OhneEndung & "MAXEB2.MEG", Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR067)
        'Maxeb3
        k = pPLib.LeseArmaturenDaten("MAXEB3", Utility_Sprache, Utility_ProgName_OhneEndung & "MAXEB3.MEG", Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR069)
        'Maxeb4
        k = pPLib.LeseArmaturenDaten("MAXEB4", Utility_Sprache, Utility_ProgName_OhneEndung & "MAXEB4.MEG", Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR070)
        'Maxeb5
        k = pPLib.LeseArmaturenDaten("MAXEB5", Utility_Sprache, Utility_ProgName_OhneEndung & "MAXEB5.MEG", Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR071)
        'Maxeb6
        k = pPLib.LeseArmaturenDaten("MAXEB6", Utility_Sprache, Utility_ProgName_OhneEndung & "MAXEB6.MEG", Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR073)
        'Maxeb7
        k = pPLib.LeseArmaturenDaten("MAXEB7", Utility_Sprache, Utility_ProgName_OhneEndung & "MAXEB7.MEG", Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR074)
        'Maxeb8
        k = pPLib.LeseArmaturenDaten("MAXEB8", Utility_Sprache, Utility_ProgName_OhneEndung & "MAXEB8.MEG", Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR075)
        'Maxeb9
        k = pPLib.LeseArmaturenDaten("MAXEB9", Utility_Sprache, Utility_ProgName_OhneEndung & "MAXEB9.MEG", Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR076)
        'Maxeb10
        k = pPLib.LeseArmaturenDaten("MAXEB10", Utility_Sprache, Utility_ProgName_OhneEndung & "MAXEB10.MEG", Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR077)
        'BiBericht
        pPLib = Nothing
    End Sub

    ''' <summary>
    ''' Reads ANTRIEB_AUMA, ANTRIEB_EMG, SEMPELLKG and SEMPELLST, then the VA500 and VA510 DIN and
    ''' ASTM data files, in that order. All names come from module fields, so
    ''' OriVendat_DatenbankNamen must have run first.
    ''' </summary>
    Public Sub OriVendat_P0102()
        Dim pPLib As GesammelteDaten.GesammelteDaten
        '-----------------------------------------------------------------------------------------------------------
        'Armaturendaten aus Datei in Babsy 32 Tempdir lesen
        '-----------------------------------------------------------------------------------------------------------
        Dim k As Integer
        ' NBiBerichtR151 is declared before R150 because the AUMA read uses R151 and the EMG read
        ' uses R150. The same pairing recurs in OriVendat_P0104 and OriVendat_P0107.
        Dim NBiBerichtR151 As Integer
        Dim NBiBerichtR150 As Integer
        Dim NBiBerichtR152 As Integer
        Dim NBiBerichtR153 As Integer
        Dim NBiBerichtR154 As Integer
        Dim NBiBerichtR155 As Integer
        Dim NBiBerichtR156 As Integer
        Dim NBiBerichtR157 As Integer

        ' Each literal key must stay in step with the field passed beside it; for example, A0201
        ' goes with VA500DINDaten, whose base name is A0201.
        pPLib = New GesammelteDaten.GesammelteDaten

        'Antrieb: AUMA
        k = pPLib.LeseArmaturenDaten("AUMA", Utility_Sprache, ANTRIEB_AUMA, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR151)
        'Antrieb: EMG
        k = pPLib.LeseArmaturenDaten("EMG", Utility_Sprache, ANTRIEB_EMG, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR150)
        'Getriebe: KG
        k = pPLib.LeseArmaturenDaten("GETRIEBEKG", Utility_Sprache, SEMPELLKG, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR152)
        'Getriebe: SG
        k = pPLib.LeseArmaturenDaten("GETRIEBESG", Utility_Sprache, SEMPELLST, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR153)
        'Venturi Klappe: DIN
        k = pPLib.LeseArmaturenDaten("A0201", Utility_Sprache, VA500DINDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR154)
        'Venturi Klappe: ASTMD
        k = pPLib.LeseArmaturenDaten("A0202", Utility_Sprache, VA500ASTMDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR155)
        'Venturi Kegeldüse: DIN
        k = pPLib.LeseArmaturenDaten("A0301", Utility_Sprache, VA510DINDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR156)
        'Venturi Kegeldüse: ASTMD
        k = pPLib.LeseArmaturenDaten("A0302", Utility_Sprache, VA510ASTMDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR157)
        'BiBericht
        pPLib = Nothing
    End Sub

    ''' <summary>
    ''' Reads the four VA500/VA510 data files again, then the DIN and ASTM data file of each of the
    ''' seven STI groups, eighteen reads in all through one GesammelteDaten instance.
    ''' </summary>
    Public Sub OriVendat_P0103()
        Dim pPLib As GesammelteDaten.GesammelteDaten
        '-----------------------------------------------------------------------------------------------------------
        'Armaturendaten aus Datei in Babsy 32 Tempdir lesen
        '-----------------------------------------------------------------------------------------------------------
        Dim k As Integer
        ' R154 to R157 reuse the numbers OriVendat_P0102 uses for the same four VA files. They are
        ' locals, so the two routines share no state through them.
        Dim NBiBerichtR154 As Integer
        Dim NBiBerichtR155 As Integer
        Dim NBiBerichtR156 As Integer
        Dim NBiBerichtR157 As Integer
        Dim NBiBerichtR158 As Integer
        Dim NBiBerichtR159 As Integer
        Dim NBiBerichtR160 As Integer
        Dim NBiBerichtR161 As Integer
        Dim NBiBerichtR162 As Integer
        Dim NBiBerichtR163 As Integer
        Dim NBiBerichtR164 As Integer
        Dim NBiBerichtR165 As Integer
        Dim NBiBerichtR166 As Integer
        Dim NBiBerichtR167 As Integer
        Dim NBiBerichtR168 As Integer
        Dim NBiBerichtR169 As Integer
        Dim NBiBerichtR170 As Integer
        ' The eighteen variables R154 to R171 match the eighteen calls one to one, in declaration
        ' order.
        Dim NBiBerichtR171 As Integer

        ' Each STI group is read DIN first and then ASTM, and no return value is checked before
        ' the next read.
        pPLib = New GesammelteDaten.GesammelteDaten
        'Venturi Klappe: DIN
        k = pPLib.LeseArmaturenDaten("A0201", Utility_Sprache, VA500DINDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR154)
        'Venturi Klappe: ASTMD
        k = pPLib.LeseArmaturenDaten("A0202", Utility_Sprache, VA500ASTMDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR155)
        'Venturi Kegeldüse: DIN
        k = pPLib.LeseArmaturenDaten("A0301", Utility_Sprache, VA510DINDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR156)
        'Venturi Kegeldüse: ASTMD
        k = pPLib.LeseArmaturenDaten("A0302", Utility_Sprache, VA510ASTMDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR157)
        'STI171C: DIN
        k = pPLib.LeseArmaturenDaten("A0801", Utility_Sprache, x171CDINDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR158)
        'STI171C: ASTMD
        k = pPLib.LeseArmaturenDaten("A0802", Utility_Sprache, x171CASTMDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR159)
        'STI312/432: DIN
        k = pPLib.LeseArmaturenDaten("A0901", Utility_Sprache, x312_432DINDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR160)
        'STI312/432: ASTMD
        k = pPLib.LeseArmaturenDaten("A0902", Utility_Sprache, x312_432ASTMDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR161)
        'STI312/632: DIN
        k = pPLib.LeseArmaturenDaten("A1001", Utility_Sprache, x312_632DINDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR162)
        'STI312/632: ASTMD
        k = pPLib.LeseArmaturenDaten("A1002", Utility_Sprache, x312_632ASTMDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR163)
        'STI172A: DIN
        k = pPLib.LeseArmaturenDaten("A1101", Utility_Sprache, x172ADINDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR164)
        'STI172A: ASTMD
        k = pPLib.LeseArmaturenDaten("A1102", Utility_Sprache, x172AASTMDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR165)
        'STI172J: DIN
        k = pPLib.LeseArmaturenDaten("A1201", Utility_Sprache, x172JDINDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR166)
        'STI172J: ASTMD
        k = pPLib.LeseArmaturenDaten("A1202", Utility_Sprache, x172JASTMDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR167)
        'STI179A: DIN
        k = pPLib.LeseArmaturenDaten("A1301", Utility_Sprache, x179ADINDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR168)
        'STI179A: ASTMD
        k = pPLib.LeseArmaturenDaten("A1302", Utility_Sprache, x179AASTMDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR169)
        'STI179J: DIN
        k = pPLib.LeseArmaturenDaten("A1401", Utility_Sprache, x179JDINDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR170)
        'STI179J: ASTMD
        k = pPLib.LeseArmaturenDaten("A1402", Utility_Sprache, x179JASTMDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR171)

        'BiBericht
        pPLib = Nothing

    End Sub

    ''' <summary>
    ''' Reads ANTRIEB_AUMA, ANTRIEB_EMG, SEMPELLKG, SEMPELLST and MASTERGEAR, then the GA2, GA3 and
    ''' GA1 data files and GA3ASTMMd. Every name comes from a module field, so
    ''' OriVendat_DatenbankNamen has to run first.
    ''' </summary>
    Public Sub OriVendat_P0104()
        Dim pPLib As GesammelteDaten.GesammelteDaten
        '-----------------------------------------------------------------------------------------------------------
        'Armaturendaten aus Datei in Babsy 32 Tempdir lesen
        '-----------------------------------------------------------------------------------------------------------
        Dim k As Integer
        ' R158 to R165 are tied to different files here than in OriVendat_P0103; for example, R158
        ' goes with MASTERGEAR here but with the A0801 file there. Each routine's variables are
        ' local.
        Dim NBiBerichtR151 As Integer
        Dim NBiBerichtR150 As Integer
        Dim NBiBerichtR152 As Integer
        Dim NBiBerichtR153 As Integer
        Dim NBiBerichtR158 As Integer
        Dim NBiBerichtR159 As Integer
        Dim NBiBerichtR160 As Integer
        Dim NBiBerichtR161 As Integer
        Dim NBiBerichtR162 As Integer
        Dim NBiBerichtR163 As Integer
        Dim NBiBerichtR164 As Integer
        ' Twelve variables for the twelve calls below, each used once.
        Dim NBiBerichtR165 As Integer

        ' The order is actuator fields, gear fields, GA2, GA3 and GA1. GA3ASTMMd is read right
        ' after GA3ASTMDaten, under the key A0602MOM.
        pPLib = New GesammelteDaten.GesammelteDaten
        'Antrieb: AUMA
        k = pPLib.LeseArmaturenDaten("AUMA", Utility_Sprache, ANTRIEB_AUMA, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR151)
        'Antrieb: EMG
        k = pPLib.LeseArmaturenDaten("EMG", Utility_Sprache, ANTRIEB_EMG, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR150)
        'Getriebe: KG
        k = pPLib.LeseArmaturenDaten("GETRIEBEKG", Utility_Sprache, SEMPELLKG, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR152)
        'Getriebe: SG
        k = pPLib.LeseArmaturenDaten("GETRIEBESG", Utility_Sprache, SEMPELLST, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR153)
        'Getriebe: Master Gear
        k = pPLib.LeseArmaturenDaten("MASTERGEAR", Utility_Sprache, MASTERGEAR, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR158)
        'GA2: DIN Zeichnung und Geometrie
        k = pPLib.LeseArmaturenDaten("A0101", Utility_Sprache, GA2DINDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR159)
        'GA2: ASTMD Zeichnung und Geometrie
        k = pPLib.LeseArmaturenDaten("A0102", Utility_Sprache, GA2ASTMDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR160)
        'GA3: DIN Zeichnung und Geometrie
        k = pPLib.LeseArmaturenDaten("A0601", Utility_Sprache, GA3DINDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR161)
        'GA3: ASTMD Zeichnung und Geometrie
        k = pPLib.LeseArmaturenDaten("A0602", Utility_Sprache, GA3ASTMDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR162)
        'GA3: ASTMD 2D Zeichnung
        k = pPLib.LeseArmaturenDaten("A0602MOM", Utility_Sprache, GA3ASTMMd, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR163)

        'GA1: DIN Zeichnung und Geometrie
        k = pPLib.LeseArmaturenDaten("A0701", Utility_Sprache, GA1DINDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR164)
        'GA1: ASTMD Zeichnung und Geometrie
        k = pPLib.LeseArmaturenDaten("A0702", Utility_Sprache, GA1ASTMDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR165)

        'BiBericht
        pPLib = Nothing

    End Sub

    ''' <summary>
    ''' Reads only the GA2 DIN and ASTM data files, making the same two calls as OriVendat_P0104
    ''' with the same NBiBericht variable names.
    ''' </summary>
    Public Sub OriVendat_P0105()
        Dim pPLib As GesammelteDaten.GesammelteDaten
        '-----------------------------------------------------------------------------------------------------------
        'Armaturendaten aus Datei in Babsy 32 Tempdir lesen
        '-----------------------------------------------------------------------------------------------------------
        Dim k As Integer
        Dim NBiBerichtR159 As Integer
        Dim NBiBerichtR160 As Integer

        ' As in the other routines, both results go to k without a check, and the instance is
        ' released afterwards.
        pPLib = New GesammelteDaten.GesammelteDaten
        'GA2: DIN Zeichnung und Geometrie
        k = pPLib.LeseArmaturenDaten("A0101", Utility_Sprache, GA2DINDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR159)
        'GA2: ASTMD Zeichnung und Geometrie
        k = pPLib.LeseArmaturenDaten("A0102", Utility_Sprache, GA2ASTMDaten, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR160)
        'BiBericht
        pPLib = Nothing

    End Sub

    ''' <summary>
    ''' Reads ANTRIEB_AUMA, ANTRIEB_EMG, ANTRIEB_STI and ANTRIEB_NIWATEC. None of the ANTRIEB_STI_*
    ''' variants is read here.
    ''' </summary>
    Public Sub OriVendat_P0107()
        Dim pPLib As GesammelteDaten.GesammelteDaten
        '-----------------------------------------------------------------------------------------------------------
        'Armaturendaten aus Datei in Babsy 32 Tempdir lesen
        '-----------------------------------------------------------------------------------------------------------
        Dim k As Integer
        ' Here R152 and R153 go with the STI and NIWATEC reads, while in OriVendat_P0102 and
        ' OriVendat_P0104 the same names go with the gear files.
        Dim NBiBerichtR151 As Integer
        Dim NBiBerichtR150 As Integer
        Dim NBiBerichtR152 As Integer
        Dim NBiBerichtR153 As Integer

        ' Setting the variable to Nothing after the fourth read drops the only reference this
        ' routine holds to the instance.
        pPLib = New GesammelteDaten.GesammelteDaten

        'Antrieb: AUMA
        k = pPLib.LeseArmaturenDaten("AUMA", Utility_Sprache, ANTRIEB_AUMA, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR151)
        'Antrieb: EMG
        k = pPLib.LeseArmaturenDaten("EMG", Utility_Sprache, ANTRIEB_EMG, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR150)
        'Antrieb: STI
        k = pPLib.LeseArmaturenDaten("STI", Utility_Sprache, ANTRIEB_STI, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR152)
        'Antrieb: NIWATEC
        k = pPLib.LeseArmaturenDaten("NIWATEC", Utility_Sprache, ANTRIEB_NIWATEC, Utility_Lokal_Babsy32TempDir, Utility_ModulVersionIntern, NBiBerichtR153)

        'BiBericht
        pPLib = Nothing

    End Sub

End Module
