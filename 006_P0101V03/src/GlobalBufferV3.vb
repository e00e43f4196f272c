''' <summary>
''' Holds one shared, public instance, bau, of the serializable structure gurkeV3, which gathers the
''' values the program collects from the user: general module data, five parallel blocks of
''' material-table values, seal and geometry data, form header and selection data, load-case arrays
''' and diagram point grids. Because bau is a module field, every part of the program reads and
''' writes this same copy; gurkeV3 is a value type, so assigning bau to a local variable copies its
''' scalar fields, while array fields in the copy still point at the same arrays. Every array field
''' is Nothing until Initialize runs on bau, so it must be called before any code indexes an array;
''' calling it again reallocates and refills every array and discards stored values, while scalar
''' fields keep whatever they hold. The Serializable attribute lets a serializer write the whole
''' structure, arrays included, as one object.
''' </summary>
Public Module GlobalBufferV3

#Region "Variablen"

    ''' <summary>
    ''' her kommen die vom user generierten werte hin 
    ''' </summary>
    ''' <remarks></remarks>

    Public bau As gurkeV3
    '---- Mono (6.8) keeps the references inside a static structure this large up to date only when
    '---- the module's static data is two words larger than the structure (else a GC leaves bau's
    '---- arrays and strings dangling); these two fields give it that room. Nothing reads them.
    Private MonoPlatz1, MonoPlatz2 As Long

#End Region

#Region "Structure"

    ''' <summary>
    ''' bau aufbau der structure (accessarbeit  in datenbank WERTE)
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()>
    Public Structure gurkeV3

#Region "Allgemeines"
        ''' <summary>
        ''' Scalar fields in this block start at the .NET defaults (Nothing for String, 0 for
        ''' Integer) and Initialize never assigns them, so any value here has to be set by the
        ''' caller before it is read.
        ''' </summary>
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
        ''' <summary>
        ''' Initialize gives this buffer an upper bound of 160, so it holds 161 bytes (indices 0 to
        ''' 160), every one 0 until written; the string ModulBezeichnung beside it is a separate
        ''' field and is not kept in step by any code in this structure.
        ''' </summary>
        Public ModulBezeichnungUnicode() As Byte
        Public ModulFlags As String
        Public ModulBezeichnungAlle As String
        ''' <summary>
        ''' Sized by Initialize with upper bound 3200, i.e. 3201 bytes: twenty times the 160 used
        ''' for the single-name buffers, plus one for index 0.
        ''' </summary>
        Public ModulBezeichnungAlleUnicode() As Byte
        ''' <summary>
        ''' Dummy7 to Dummy20 are further String slots that Initialize leaves at Nothing; keeping
        ''' them in the layout keeps the serialized field set unchanged when one of them is put to
        ''' use.
        ''' </summary>
        Public Dummy7 As String
        Public Dummy8 As String
        Public Dummy9 As String
        Public Dummy10 As String
        Public Dummy11 As String
        Public Dummy12 As String
        Public Dummy13 As String
        Public Dummy14 As String
        Public Dummy15 As String
        Public Dummy16 As String
        Public Dummy17 As String
        Public Dummy18 As String
        Public Dummy19 As String
        Public Dummy20 As String
#End Region

#Region "neue structure wstnr1 (aus tabelle WSTNR)"
        ''' <summary>
        ''' First of five parallel blocks with identical field names and types, differing only in
        ''' the prefix wstnr1 to wstnr5; a field added to, removed from or retyped in one block
        ''' should be mirrored in the other four so that code handling the blocks alike keeps
        ''' working.
        ''' </summary>
        Public wstnr1_Vgwst As Single
        Public wstnr1_MitVgwst As Integer
        ''' <summary>
        ''' String fields in these blocks start as Nothing rather than an empty string, so string
        ''' operations on them need a Nothing check until a value has been stored.
        ''' </summary>
        Public wstnr1_Wstnr As String
        Public wstnr1_WstnrDatei As String
        Public wstnr1_WstnrTyp As Integer
        Public wstnr1_zmat As Single
        Public wstnr1_zmpt As Single
        Public wstnr1_zmpt20 As Single
        Public wstnr1_dinkb As String
        Public wstnr1_wqull As String
        Public wstnr1_asmev As String
        Public wstnr1_weart As String
        Public wstnr1_awdrp As Integer
        Public wstnr1_awdrm As Integer

        ''' <summary>
        ''' This run of Single values is not touched by Initialize, so each starts at 0, unlike the
        ''' load-case arrays further down, which Initialize fills with 3.0E+33F.
        ''' </summary>
        Public wstnr1_rp2at As Single
        Public wstnr1_rp2rt As Single
        Public wstnr1_rp1at As Single
        Public wstnr1_rp1rt As Single
        Public wstnr1_rmat As Single
        Public wstnr1_rmrt As Single
        Public wstnr1_rpzt As Single
        Public wstnr1_rpeht As Single
        Public wstnr1_rmzt As Single
        Public wstnr1_rmeht As Single
        Public wstnr1_rmzht As Single
        Public wstnr1_sp2at As Single
        Public wstnr1_sp2rt As Single
        Public wstnr1_sp1at As Single
        Public wstnr1_sp1rt As Single
        Public wstnr1_smat As Single
        Public wstnr1_smrt As Single
        Public wstnr1_spzt As Single
        Public wstnr1_speht As Single
        Public wstnr1_smzt As Single
        Public wstnr1_smeht As Single
        Public wstnr1_smzht As Single
        Public wstnr1_sp2pt As Single
        Public wstnr1_sp1pt As Single
        Public wstnr1_emoat As Single
        Public wstnr1_emort As Single
        Public wstnr1_waedd As Single
        Public wstnr1_waedm As Single
        Public wstnr1_waelf As Single
        Public wstnr1_temlf As Single
#End Region

#Region "neue structure wstnr2 (aus tabelle WSTNR)"
        ''' <summary>
        ''' Same layout as the wstnr1 block; because the five blocks are separate named fields and
        ''' not an array, code can only reach a given block by naming its fields, never by an index.
        ''' </summary>
        Public wstnr2_Vgwst As Single
        Public wstnr2_MitVgwst As Integer
        Public wstnr2_Wstnr As String
        Public wstnr2_WstnrDatei As String
        Public wstnr2_WstnrTyp As Integer
        Public wstnr2_zmat As Single
        Public wstnr2_zmpt As Single
        Public wstnr2_zmpt20 As Single
        Public wstnr2_dinkb As String
        Public wstnr2_wqull As String
        Public wstnr2_asmev As String
        Public wstnr2_weart As String
        Public wstnr2_awdrp As Integer
        Public wstnr2_awdrm As Integer

        Public wstnr2_rp2at As Single
        Public wstnr2_rp2rt As Single
        Public wstnr2_rp1at As Single
        Public wstnr2_rp1rt As Single
        Public wstnr2_rmat As Single
        Public wstnr2_rmrt As Single
        Public wstnr2_rpzt As Single
        Public wstnr2_rpeht As Single
        Public wstnr2_rmzt As Single
        Public wstnr2_rmeht As Single
        Public wstnr2_rmzht As Single
        Public wstnr2_sp2at As Single
        Public wstnr2_sp2rt As Single
        Public wstnr2_sp1at As Single
        Public wstnr2_sp1rt As Single
        Public wstnr2_smat As Single
        Public wstnr2_smrt As Single
        Public wstnr2_spzt As Single
        Public wstnr2_speht As Single
        Public wstnr2_smzt As Single
        Public wstnr2_smeht As Single
        Public wstnr2_smzht As Single
        Public wstnr2_sp2pt As Single
        Public wstnr2_sp1pt As Single
        Public wstnr2_emoat As Single
        Public wstnr2_emort As Single
        Public wstnr2_waedd As Single
        Public wstnr2_waedm As Single
        Public wstnr2_waelf As Single
        Public wstnr2_temlf As Single
#End Region

#Region "neue structure wstnr3 (aus tabelle WSTNR)"
        ''' <summary>
        ''' Third copy of the block layout; defaults are the same as in wstnr1 (0 for numbers,
        ''' Nothing for strings).
        ''' </summary>
        Public wstnr3_Vgwst As Single
        Public wstnr3_MitVgwst As Integer
        Public wstnr3_Wstnr As String
        Public wstnr3_WstnrDatei As String
        Public wstnr3_WstnrTyp As Integer
        Public wstnr3_zmat As Single
        Public wstnr3_zmpt As Single
        Public wstnr3_zmpt20 As Single
        Public wstnr3_dinkb As String
        Public wstnr3_wqull As String
        Public wstnr3_asmev As String
        Public wstnr3_weart As String
        Public wstnr3_awdrp As Integer
        Public wstnr3_awdrm As Integer

        Public wstnr3_rp2at As Single
        Public wstnr3_rp2rt As Single
        Public wstnr3_rp1at As Single
        Public wstnr3_rp1rt As Single
        Public wstnr3_rmat As Single
        Public wstnr3_rmrt As Single
        Public wstnr3_rpzt As Single
        Public wstnr3_rpeht As Single
        Public wstnr3_rmzt As Single
        Public wstnr3_rmeht As Single
        Public wstnr3_rmzht As Single
        Public wstnr3_sp2at As Single
        Public wstnr3_sp2rt As Single
        Public wstnr3_sp1at As Single
        Public wstnr3_sp1rt As Single
        Public wstnr3_smat As Single
        Public wstnr3_smrt As Single
        Public wstnr3_spzt As Single
        Public wstnr3_speht As Single
        Public wstnr3_smzt As Single
        Public wstnr3_smeht As Single
        Public wstnr3_smzht As Single
        Public wstnr3_sp2pt As Single
        Public wstnr3_sp1pt As Single
        Public wstnr3_emoat As Single
        Public wstnr3_emort As Single
        Public wstnr3_waedd As Single
        Public wstnr3_waedm As Single
        Public wstnr3_waelf As Single
        Public wstnr3_temlf As Single
#End Region

#Region "neue structure wstnr4 (aus tabelle WSTNR)"
        ''' <summary>
        ''' Fourth copy of the block layout, kept field for field in step with wstnr1.
        ''' </summary>
        Public wstnr4_Vgwst As Single
        Public wstnr4_MitVgwst As Integer
        Public wstnr4_Wstnr As String
        Public wstnr4_WstnrDatei As String
        Public wstnr4_WstnrTyp As Integer
        Public wstnr4_zmat As Single
        Public wstnr4_zmpt As Single
        Public wstnr4_zmpt20 As Single
        Public wstnr4_dinkb As String
        Public wstnr4_wqull As String
        Public wstnr4_asmev As String
        Public wstnr4_weart As String
        Public wstnr4_awdrp As Integer
        Public wstnr4_awdrm As Integer

        Public wstnr4_rp2at As Single
        Public wstnr4_rp2rt As Single
        Public wstnr4_rp1at As Single
        Public wstnr4_rp1rt As Single
        Public wstnr4_rmat As Single
        Public wstnr4_rmrt As Single
        Public wstnr4_rpzt As Single
        Public wstnr4_rpeht As Single
        Public wstnr4_rmzt As Single
        Public wstnr4_rmeht As Single
        Public wstnr4_rmzht As Single
        Public wstnr4_sp2at As Single
        Public wstnr4_sp2rt As Single
        Public wstnr4_sp1at As Single
        Public wstnr4_sp1rt As Single
        Public wstnr4_smat As Single
        Public wstnr4_smrt As Single
        Public wstnr4_spzt As Single
        Public wstnr4_speht As Single
        Public wstnr4_smzt As Single
        Public wstnr4_smeht As Single
        Public wstnr4_smzht As Single
        Public wstnr4_sp2pt As Single
        Public wstnr4_sp1pt As Single
        Public wstnr4_emoat As Single
        Public wstnr4_emort As Single
        Public wstnr4_waedd As Single
        Public wstnr4_waedm As Single
        Public wstnr4_waelf As Single
        Public wstnr4_temlf As Single
#End Region

#Region "neue structure wstnr5 (aus tabelle WSTNR)"
        ''' <summary>
        ''' Last of the five parallel blocks; adding a sixth means declaring every field again with
        ''' a new prefix, since no collection holds them.
        ''' </summary>
        Public wstnr5_Vgwst As Single
        Public wstnr5_MitVgwst As Integer
        Public wstnr5_Wstnr As String
        Public wstnr5_WstnrDatei As String
        Public wstnr5_WstnrTyp As Integer
        Public wstnr5_zmat As Single
        Public wstnr5_zmpt As Single
        Public wstnr5_zmpt20 As Single
        Public wstnr5_dinkb As String
        Public wstnr5_wqull As String
        Public wstnr5_asmev As String
        Public wstnr5_weart As String
        Public wstnr5_awdrp As Integer
        Public wstnr5_awdrm As Integer

        Public wstnr5_rp2at As Single
        Public wstnr5_rp2rt As Single
        Public wstnr5_rp1at As Single
        Public wstnr5_rp1rt As Single
        Public wstnr5_rmat As Single
        Public wstnr5_rmrt As Single
        Public wstnr5_rpzt As Single
        Public wstnr5_rpeht As Single
        Public wstnr5_rmzt As Single
        Public wstnr5_rmeht As Single
        Public wstnr5_rmzht As Single
        Public wstnr5_sp2at As Single
        Public wstnr5_sp2rt As Single
        Public wstnr5_sp1at As Single
        Public wstnr5_sp1rt As Single
        Public wstnr5_smat As Single
        Public wstnr5_smrt As Single
        Public wstnr5_spzt As Single
        Public wstnr5_speht As Single
        Public wstnr5_smzt As Single
        Public wstnr5_smeht As Single
        Public wstnr5_smzht As Single
        Public wstnr5_sp2pt As Single
        Public wstnr5_sp1pt As Single
        Public wstnr5_emoat As Single
        Public wstnr5_emort As Single
        Public wstnr5_waedd As Single
        Public wstnr5_waedm As Single
        Public wstnr5_waelf As Single
        Public wstnr5_temlf As Single
#End Region

#Region "Dicht- und Baustoffbezeichnung"
        ''' <summary>
        ''' These fields are never assigned by Initialize, so integers start at 0 and strings at
        ''' Nothing.
        ''' </summary>
        Public spez1_MitSpezbz As Integer
        Public spez1_Spezbz As String
        Public spez1_SpezbzTyp As Integer
        Public spez1_SpezbzBArt As Integer
        Public spez1_Intern_DIN_Spezbz As String
        Public spez1_Intern_ASME_Spezbz As String
#End Region

#Region "Dicht- und Baustoffbezeichnung (360 Grad Anlage)"
        ''' <summary>
        ''' Numeric fields in this block start at 0; only dicbez1_dicbez, a String, starts as
        ''' Nothing.
        ''' </summary>
        Public dicbez1_dicbez As String
        Public dicbez1_da As Single
        Public dicbez1_di As Single
        Public dicbez1_dicart As Integer
        Public dicbez1_mitDa As Integer
        Public dicbez1_mitDi As Integer
        Public dicbez1_m As Single
        Public dicbez1_Svu As Single
        Public dicbez1_dd As Single
        Public dicbez1_bd As Single
        Public dicbez1_my As Single
        ''' <summary>
        ''' dicbez1_rdummy1 to dicbez1_rdummy10 are spare Single slots, all left at 0 by Initialize.
        ''' </summary>
        Public dicbez1_rdummy1 As Single
        Public dicbez1_rdummy2 As Single
        Public dicbez1_rdummy3 As Single
        Public dicbez1_rdummy4 As Single
        Public dicbez1_rdummy5 As Single
        Public dicbez1_rdummy6 As Single
        Public dicbez1_rdummy7 As Single
        Public dicbez1_rdummy8 As Single
        Public dicbez1_rdummy9 As Single
        Public dicbez1_rdummy10 As Single
        Public dicbez1_KNS As Integer
        ''' <summary>
        ''' dicbez1_idummy1 to dicbez1_idummy9 are spare Integer slots, likewise left at 0.
        ''' </summary>
        Public dicbez1_idummy1 As Integer
        Public dicbez1_idummy2 As Integer
        Public dicbez1_idummy3 As Integer
        Public dicbez1_idummy4 As Integer
        Public dicbez1_idummy5 As Integer
        Public dicbez1_idummy6 As Integer
        Public dicbez1_idummy7 As Integer
        Public dicbez1_idummy8 As Integer
        Public dicbez1_idummy9 As Integer
#End Region

#Region "Geometriedaten"
        ''' <summary>
        ''' Every field in this block is a Single that Initialize leaves at 0, so a zero here can
        ''' mean either an entered zero or a value never set.
        ''' </summary>
        Public gewdat_p As Single
        Public gewdat_dfmmin As Single
        Public gewdat_dfmmax As Single
        Public gewdat_dkmmin As Single
        Public gewdat_dkmmax As Single
        Public gewdat_dabmax As Single
        Public gewdat_dabmin As Single
        Public gewdat_dfbmax As Single
        Public gewdat_dfbmin As Single
        Public gewdat_dkbmax As Single
        Public gewdat_dkbmin As Single
        Public gewdat_dami As Single
        Public gewdat_dama As Single
        Public gewdat_ds As Single
        Public gewdat_df As Single
        Public gewdat_dkm As Single
        Public gewdat_dmin As Single
        Public gewdat_dspann As Single
        Public gewdat_phi As Single
        Public gewdat_rhos As Single
        Public gewdat_rho As Single
        Public gewdat_hebel As Single
        Public gewdat_schwm As Single
        Public gewdat_din As Single
        Public gewdat_din_schl As Single
        Public gewdat_eckm As Single
        Public gewdat_ringsch As Single
        Public gewdat_stecksch As Single
        Public gewdat_bolzen_ds_b1 As Single
        Public gewdat_bolzen_ds_b3 As Single
        Public gewdat_bolzen_ss_e As Single
#End Region

#Region "Ausgabeunits"
        '0 GENERAL
        '1 STATIC FORCES CALCULATION
        '2 MATERIAL PROPERTIES
        '3 STATIC FORCES CHECK AND ALLOW. STRESES
        '4 NOMINAL STRESES CHECK
        '5 FATIGUE STRENGTH CHECK
        '6 FLANGE CALCULATION ACC. TO AD-MERKBLATT B9
        '7 CHECK OF BOLTS FOR COVER
        '8 CHECK OF STUDS FOR CASING
        '9 OTHER WALL THICKNESS CHECKS
        '10 CHECK OF AXIAL REACTIONS
        '11 FRACTURE CONTROL ACC. TO EN 1092-1 ANNEX F
        '12 FRACTURE CONTROL ACC. TO DIN 19704-1990
        '13 CHECK OF FLANGE JOINTS ACC. TO DNV
        '14 35A02A
        '15 35A02B
        '16 35A02C
        '17 35A02D
        '18 35A02E
        '19 35A02F
        '20 35A02G
        '21 35A02H
        '22 35A02I
        '23 35A02J
        '24 35A02K
        '25 35A02L
        '26 35A02M
        '27 35A02N
        '28 35A02O
        '29 35A02P
        '30 35A02Q
        '31 35A02R
        '32 35A02S
        '33 35A02T
        '34 35A02U
        '35 35A02V
        '36 35A02W
        '37 35A02X
        '38 35A02Y
        '39 35A02Z
        '40 35A03
        '41 35A04
        '42 35A05
        '43 35A06
        '44 35A07
        '45 35A08
        '46 35A09
        '47 35A10
        '48 35A11
        '49 35A12 A
        '50 35A12 B
        '51 35B06 A
        '52 35B06 B
        '53 35B06 C
        '54 35B06 D
        '55 35B06 E
        '56 35B06 F
        '57 35B06 G
        '58 35B06 H
        '59 35B06 I
        '60 35B06 J
        '61 35B06 K
        '62 35B06 L
        '63 35B06 M
        '64 35B06 N
        '65 35B06 O
        '66 35B06 P
        '67 35B06 Q
        '68 35B06 R
        '69 35B06 S
        '70 35B06 T
        '71 35B06 U
        '72 35B06 V
        '73 35B06 W
        '74 35B06 X

        ''' <summary>
        ''' '0 GENERAL
        '1 STATIC FORCES CALCULATION
        '2 MATERIAL PROPERTIES
        '3 STATIC FORCES CHECK AND ALLOW. STRESES
        '4 NOMINAL STRESES CHECK
        '5 FATIGUE STRENGTH CHECK
        '6 FLANGE CALCULATION ACC. TO AD-MERKBLATT B9
        '7 CHECK OF BOLTS FOR COVER
        '8 CHECK OF STUDS FOR CASING
        '9 OTHER WALL THICKNESS CHECKS
        '10 CHECK OF AXIAL REACTIONS
        '11 FRACTURE CONTROL ACC. TO EN 1092-1 ANNEX F
        '12 FRACTURE CONTROL ACC. TO DIN 19704-1990
        '13 CHECK OF FLANGE JOINTS ACC. TO DNV
        '14 35A02A
        '15 35A02B
        '16 35A02C
        '17 35A02D
        '18 35A02E
        '19 35A02F
        '20 35A02G
        '21 35A02H
        '22 35A02I
        '23 35A02J
        '24 35A02K
        '25 35A02L
        '26 35A02M
        '27 35A02N
        '28 35A02O
        '29 35A02P
        '30 35A02Q
        '31 35A02R
        '32 35A02S
        '33 35A02T
        '34 35A02U
        '35 35A02V
        '36 35A02W
        '37 35A02X
        '38 35A02Y
        '39 35A02Z
        '40 35A03
        '41 35A04
        '42 35A05
        '43 35A06
        '44 35A07
        '45 35A08
        '46 35A09
        '47 35A10
        '48 35A11
        '49 35A12 A
        '50 35A12 B
        '51 35B06 A
        '52 35B06 B
        '53 35B06 C
        '54 35B06 D
        '55 35B06 E
        '56 35B06 F
        '57 35B06 G
        '58 35B06 H
        '59 35B06 I
        '60 35B06 J
        '61 35B06 K
        '62 35B06 L
        '63 35B06 M
        '64 35B06 N
        '65 35B06 O
        '66 35B06 P
        '67 35B06 Q
        '68 35B06 R
        '69 35B06 S
        '70 35B06 T
        '71 35B06 U
        '72 35B06 V
        '73 35B06 W
        '74 35B06 X
        ''' </summary>
        ''' <remarks></remarks>
        Public AusgabeUnit() As Single
#End Region

#Region "Form1-Kopfdaten"
        ''' <summary>
        ''' Header strings start as Nothing and Initialize never resets them, so they survive a
        ''' second call to Initialize.
        ''' </summary>
        Public form1_Anlage As String
        Public form1_TurbinenNummer As String
        Public form1_AngebotNummer As String
        Public form1_AngebotPosition As String
        Public form1_KommissionNummer As String
        Public form1_KommissionPosition As String
        Public form1_BestellNummer As String
        Public form1_Anschlusswerkstoff As String
        Public form1_GehaeuseWerkstoff As String
        Public form1_Schweissende As String
        Public form1_Fugenform As String
        Public form1_Flansch As String
        Public form1_Entwaesserung As String
        Public form1_EntwaesserungWerkstoff As String

        ''' <summary>
        ''' Each of these byte buffers is created by Initialize with upper bound 160 (161 bytes, all
        ''' 0); a buffer and the string of the same name above it are independent fields.
        ''' </summary>
        Public form1_AnlageUnicode() As Byte
        Public form1_TurbinenNummerUnicode() As Byte
        Public form1_AngebotNummerUnicode() As Byte
        Public form1_AngebotPositionUnicode() As Byte
        Public form1_KommissionNummerUnicode() As Byte
        Public form1_KommissionPositionUnicode() As Byte
        Public form1_BestellNummerUnicode() As Byte
        Public form1_AnschlusswerkstoffUnicode() As Byte
        Public form1_GehaeuseWerkstoffUnicode() As Byte
        Public form1_SchweissendeUnicode() As Byte
        Public form1_FugenformUnicode() As Byte
        Public form1_FlanschUnicode() As Byte
        Public form1_EntwaesserungUnicode() As Byte
        Public form1_EntwaesserungWerkstoffUnicode() As Byte
#End Region

#Region "Form1-Auswahlmask"

        ''' <summary>
        ''' Selection values in this block keep their defaults (0 for Integer, Nothing for String)
        ''' through Initialize.
        ''' </summary>
        Public form1_GewaehlteSerie As Integer
        Public form1_GewaehlterTyp803neu As Integer
        Public form1_GewaehlterTyp803alt As Integer
        Public form1_GewaehlterTyp801 As Integer
        Public form1_GewaehlterTyp802 As Integer
        Public form1_GewaehlterAntrieb803neu As Integer
        Public form1_GewaehlterAntrieb803alt As Integer
        Public form1_GewaehlterAntrieb801 As Integer
        Public form1_GewaehlterAntrieb802 As Integer
        Public form1_WSTNRGehaeuse As Integer
        Public form1_WSTNRAnschluss As Integer
        Public form1_WSTNREntwaesserung As Integer
        Public form1_GewaehlterAnschluss803neu As String
        Public form1_GewaehlterAnschluss803alt As String
        Public form1_GewaehlterAnschluss801 As String
        Public form1_GewaehlterAnschluss802 As String
        Public form1_GewaehltMitAntrieb803neu As String
        Public form1_GewaehltMitAntrieb803alt As String
        Public form1_GewaehltMitAntrieb801 As String
        Public form1_GewaehltMitAntrieb802 As String
        Public form1_GewaehltMitMessumformer803neu As String
        Public form1_GewaehltMitMessumformer803alt As String
        Public form1_GewaehltMitMessumformer801 As String
        Public form1_GewaehltMitMessumformer802 As String
        Public form1_GewaehlterKlappentyp803neu As String
        Public form1_GewaehlterKlappentyp803alt As String
        Public form1_GewaehlterKlappentyp801 As String
        Public form1_GewaehlterKlappentyp802 As String
        Public form1_dnpos As Integer 'Form 1 Eingabe von MF5
#End Region

#Region "1.Lastdefinition Klappe"
        ''' <summary>
        ''' Plain Single fields: unlike the per-load-case arrays below, they start at 0 and are not
        ''' set to 3.0E+33F by Initialize.
        ''' </summary>
        Public form1_dn As Single                           '1. lastdefinition
        Public form1_d0 As Single                           '1. lastdefinition

        ''' <summary>
        ''' Initialize gives each of these arrays upper bound 26, i.e. 27 slots indexed 0 to 26, and
        ''' fills them in one loop so the same index lines up across all the per-load-case arrays.
        ''' </summary>
        Public form1_Lastfall() As Integer       '2.Lastdefinition
        Public form1_Lastfall_Bez() As String    '2.Lastdefinition
        ''' <summary>
        ''' Example after Initialize: form1_Lastfall_pb(5) is 3.0E+33F, form1_Lastfall(5) is 0 and
        ''' form1_Lastfall_Bez(5) is an empty string.
        ''' </summary>
        Public form1_Lastfall_pb() As Single     '2.Lastdefinition
        Public form1_Lastfall_tb() As Single     '2.Lastdefinition
        Public form1_Lastfall_qm() As Single     '2.Lastdefinition

        ''' <summary>
        ''' Twenty-six buffers, one per letter A to Z, each sized by Initialize to 161 bytes (upper
        ''' bound 160) and left at 0.
        ''' </summary>
        Public form1_LastfallA_Bez_Unicode() As Byte       '2.Lastdefinition
        Public form1_LastfallB_Bez_Unicode() As Byte       '2.Lastdefinition
        Public form1_LastfallC_Bez_Unicode() As Byte       '2.Lastdefinition
        Public form1_LastfallD_Bez_Unicode() As Byte       '2.Lastdefinition
        Public form1_LastfallE_Bez_Unicode() As Byte       '2.Lastdefinition
        Public form1_LastfallF_Bez_Unicode() As Byte       '2.Lastdefinition
        Public form1_LastfallG_Bez_Unicode() As Byte       '2.Lastdefinition
        Public form1_LastfallH_Bez_Unicode() As Byte       '2.Lastdefinition
        Public form1_LastfallI_Bez_Unicode() As Byte       '2.Lastdefinition
        Public form1_LastfallJ_Bez_Unicode() As Byte       '2.Lastdefinition
        Public form1_LastfallK_Bez_Unicode() As Byte       '2.Lastdefinition
        Public form1_LastfallL_Bez_Unicode() As Byte       '2.Lastdefinition
        Public form1_LastfallM_Bez_Unicode() As Byte       '2.Lastdefinition
        Public form1_LastfallN_Bez_Unicode() As Byte       '2.Lastdefinition
        Public form1_LastfallO_Bez_Unicode() As Byte       '2.Lastdefinition
        Public form1_LastfallP_Bez_Unicode() As Byte       '2.Lastdefinition
        Public form1_LastfallQ_Bez_Unicode() As Byte       '2.Lastdefinition
        Public form1_LastfallR_Bez_Unicode() As Byte       '2.Lastdefinition
        Public form1_LastfallS_Bez_Unicode() As Byte       '2.Lastdefinition
        Public form1_LastfallT_Bez_Unicode() As Byte       '2.Lastdefinition
        Public form1_LastfallU_Bez_Unicode() As Byte       '2.Lastdefinition
        Public form1_LastfallV_Bez_Unicode() As Byte       '2.Lastdefinition
        Public form1_LastfallW_Bez_Unicode() As Byte       '2.Lastdefinition
        Public form1_LastfallX_Bez_Unicode() As Byte       '2.Lastdefinition
        Public form1_LastfallY_Bez_Unicode() As Byte       '2.Lastdefinition
        Public form1_LastfallZ_Bez_Unicode() As Byte       '2.Lastdefinition

        ''' <summary>
        ''' Upper bound 15 gives 16 slots each; Initialize does not fill them, so every element
        ''' stays 0.
        ''' </summary>
        Public form1_unit() As Integer                    '3.Lastdefinition
        Public form1_werte1() As Single                   '3.Lastdefinition

        ''' <summary>
        ''' Integer flags that Initialize leaves at 0.
        ''' </summary>
        Public form1_803neu_KMasseFlag As Integer           '4.Lastdefinition
        Public form1_801_KMasseFlag As Integer              '4.Lastdefinition
        Public form1_802_KMasseFlag As Integer              '4.Lastdefinition

        ''' <summary>
        ''' form1_werte3 to form1_werte5 get upper bound 21 (22 slots), form1_werte6 gets upper
        ''' bound 20 (21 slots); none is filled, so all elements are 0.
        ''' </summary>
        Public form1_werte3() As Single                   '5.Lastdefinition
        Public form1_werte4() As Single                   '5.Lastdefinition
        Public form1_werte5() As Single                   '5.Lastdefinition
        Public form1_werte6() As Single                   '6.Lastdefinition
        ''' <summary>
        ''' form1_dichte through form1_zeta_d0_prozent share the 27-slot size and the fill loop of
        ''' the load-case arrays; form1_medium_art, an Integer array, is filled with 0, the Single
        ''' arrays with 3.0E+33F.
        ''' </summary>
        Public form1_dichte() As Single                   '7.Lastdefinition 
        Public form1_alpha() As Single                    '8.Lastdefinition
        Public form1_v_dn() As Single                     '9.Lastdefinition
        Public form1_v_d0() As Single                     '10.Lastdefinition
        Public form1_pv() As Single                       '11.Lastdefinition
        Public form1_zeta_dn() As Single                  '12.Lastdefinition
        Public form1_zeta_d0() As Single                  '12.Lastdefinition
        Public form1_medium_art() As Integer '13.Lastdefinition 
        Public form1_m10Grad() As Single                  '14.Lastdefinition
        Public form1_zeta_d0_prozent() As Single          '15.Lastdefinition
#End Region

#Region "2.Typbezeichnung.1 Klappe"
        ''' <summary>
        ''' Type strings keep their Nothing default through Initialize.
        ''' </summary>
        Public form1_typbez803neu As String
        Public form1_typbez803alt As String
        Public form1_typbez801 As String
        Public form1_typbez802 As String
#End Region

#Region "2.Typbezeichnung.2 Belastungsdiagramm"
        ''' <summary>
        ''' Not reset by Initialize, so it keeps its value across repeated calls, while the diagram
        ''' arrays below are refilled.
        ''' </summary>
        Public form1_Berechnungsmethode As Integer 'neu Form 1 (Auswahl der Berechnungsmethode)
        ''' <summary>
        ''' Each diagram array is allocated by Initialize as (6, 60), i.e. 7 rows by 61 columns =
        ''' 427 Double cells; the X and Y arrays of the same number share indices, so DXdia1(i, j)
        ''' and DYdia1(i, j) belong together.
        ''' </summary>
        Public form1_DXdia1(,) As Double
        ''' <summary>
        ''' The fill value 3.0E+33F is a Single literal widened to Double, so the stored cell equals
        ''' CDbl(3.0E+33F), which differs from the Double literal 3.0E+33; a test against the fill
        ''' value must use the Single form or the comparison is false.
        ''' </summary>
        Public form1_DYdia1(,) As Double
        Public form1_DXdia2(,) As Double
        Public form1_DYdia2(,) As Double
        Public form1_DXdia3(,) As Double
        Public form1_DYdia3(,) As Double
        Public form1_DXdia4(,) As Double
        Public form1_DYdia4(,) As Double
        Public form1_DXdia5(,) As Double
        Public form1_DYdia5(,) As Double
        Public form1_DXdia6(,) As Double
        Public form1_DYdia6(,) As Double
        Public form1_DXdia7(,) As Double
        Public form1_DYdia7(,) As Double
        Public form1_DXdia8(,) As Double
        Public form1_DYdia8(,) As Double
        Public form1_DXdia9(,) As Double
        Public form1_DYdia9(,) As Double
        ''' <summary>
        ''' Seven Integer slots (indices 0 to 6), one per diagram row, reset to 0 by Initialize.
        ''' </summary>
        Public form1_XCfm1() As Integer
        Public form1_MitDiagramm As Integer 'wenn = 1 dann ist min. ein diagramm enthalten
        ''' <summary>
        ''' Reset to 0 by Initialize together with form1_MitDiagramm.
        ''' </summary>
        Public form1_NachPetkovic As Integer 'neu Form 1 (Auswahl der Berechnungsmethode)

#End Region

#Region "Dummyvariablen"

        ''' <summary>
        ''' Initialize sizes this to 1001 elements (upper bound 1000) and fills each with 3.0E+33F.
        ''' </summary>
        Public SingleDummy() As Single

        ''' <summary>
        ''' 1001 elements, each reset to 0 by Initialize.
        ''' </summary>
        Public IntegerDummy() As Integer

        ''' <summary>
        ''' 1001 elements, each set to an empty string by Initialize, so unlike the other String
        ''' fields these are never Nothing after the call.
        ''' </summary>
        Public StringDummy() As String

#End Region

        ''' <summary>
        ''' Allocates every array field and writes its starting values; it must be called on bau
        ''' itself (bau.Initialize()), because calling it on a copy of the structure would only set
        ''' up the copy's fields. ReDim without Preserve replaces each array, so a repeated call
        ''' discards all stored array data, while scalar fields are left untouched.
        ''' </summary>
        Public Sub Initialize()
            ' One counter reused by every loop in this method; the inner diagram loop declares its
            ' own jj.
            Dim ii As Integer


            'setzen der arraysize
            ReDim AusgabeUnit(51)
            ' ReDim takes an upper bound, not a count: 160 yields indices 0 to 160, i.e. 161
            ' bytes.
            ReDim ModulBezeichnungUnicode(160)
            ReDim ModulBezeichnungAlleUnicode(3200)
            ReDim form1_AnlageUnicode(160)
            ReDim form1_TurbinenNummerUnicode(160)
            ReDim form1_AngebotNummerUnicode(160)
            ReDim form1_AngebotPositionUnicode(160)
            ReDim form1_KommissionNummerUnicode(160)
            ReDim form1_KommissionPositionUnicode(160)
            ReDim form1_BestellNummerUnicode(160)
            ReDim form1_AnschlusswerkstoffUnicode(160)
            ReDim form1_GehaeuseWerkstoffUnicode(160)
            ReDim form1_SchweissendeUnicode(160)
            ReDim form1_FugenformUnicode(160)
            ReDim form1_FlanschUnicode(160)
            ReDim form1_EntwaesserungUnicode(160)
            ReDim form1_EntwaesserungWerkstoffUnicode(160)

            ' All twenty-six letter buffers get the same 161-byte size.
            ReDim form1_LastfallA_Bez_Unicode(160)
            ReDim form1_LastfallB_Bez_Unicode(160)
            ReDim form1_LastfallC_Bez_Unicode(160)
            ReDim form1_LastfallD_Bez_Unicode(160)
            ReDim form1_LastfallE_Bez_Unicode(160)
            ReDim form1_LastfallF_Bez_Unicode(160)
            ReDim form1_LastfallG_Bez_Unicode(160)
            ReDim form1_LastfallH_Bez_Unicode(160)
            ReDim form1_LastfallI_Bez_Unicode(160)
            ReDim form1_LastfallJ_Bez_Unicode(160)
            ReDim form1_LastfallK_Bez_Unicode(160)
            ReDim form1_LastfallL_Bez_Unicode(160)
            ReDim form1_LastfallM_Bez_Unicode(160)
            ReDim form1_LastfallN_Bez_Unicode(160)
            ReDim form1_LastfallO_Bez_Unicode(160)
            ReDim form1_LastfallP_Bez_Unicode(160)
            ReDim form1_LastfallQ_Bez_Unicode(160)
            ReDim form1_LastfallR_Bez_Unicode(160)
            ReDim form1_LastfallS_Bez_Unicode(160)
            ReDim form1_LastfallT_Bez_Unicode(160)
            ReDim form1_LastfallU_Bez_Unicode(160)
            ReDim form1_LastfallV_Bez_Unicode(160)
            ReDim form1_LastfallW_Bez_Unicode(160)
            ReDim form1_LastfallX_Bez_Unicode(160)
            ReDim form1_LastfallY_Bez_Unicode(160)
            ReDim form1_LastfallZ_Bez_Unicode(160)

            ' These arrays must be allocated here before the loop below writes to indices 0 to 26;
            ' writing first would throw a NullReferenceException.
            ReDim form1_Lastfall(26)
            ReDim form1_Lastfall_Bez(26)
            ReDim form1_Lastfall_pb(26)
            ReDim form1_Lastfall_tb(26)
            ReDim form1_Lastfall_qm(26)
            ReDim form1_dichte(26)
            ReDim form1_alpha(26)
            ReDim form1_v_dn(26)
            ReDim form1_v_d0(26)
            ReDim form1_pv(26)
            ReDim form1_zeta_dn(26)
            ReDim form1_zeta_d0(26)
            ReDim form1_medium_art(26)
            ReDim form1_m10Grad(26)
            ReDim form1_zeta_d0_prozent(26)

            ' The loop bound 26 matches the ReDim bound above; if one of these arrays gets a
            ' smaller bound, the loop's last iterations raise IndexOutOfRangeException.
            For ii = 0 To (26)

                form1_Lastfall(ii) = 0
                form1_Lastfall_Bez(ii) = ""
                ' Single arrays get 3.0E+33F rather than staying at 0, so a reader can tell a slot
                ' still at its starting value from one holding an entered 0.
                form1_Lastfall_pb(ii) = 3.0E+33F
                form1_Lastfall_tb(ii) = 3.0E+33F
                form1_Lastfall_qm(ii) = 3.0E+33F
                form1_dichte(ii) = 3.0E+33F
                form1_alpha(ii) = 3.0E+33F
                form1_v_dn(ii) = 3.0E+33F
                form1_v_d0(ii) = 3.0E+33F
                form1_pv(ii) = 3.0E+33F
                form1_zeta_dn(ii) = 3.0E+33F
                form1_zeta_d0(ii) = 3.0E+33F
                ' Integer array, so it takes 0 instead of the Single fill value.
                form1_medium_art(ii) = 0
                form1_m10Grad(ii) = 3.0E+33F
                form1_zeta_d0_prozent(ii) = 3.0E+33F

            Next

            ' Allocated without a fill loop, so the new elements keep the Integer and Single
            ' default 0.
            ReDim form1_unit(15)
            ReDim form1_werte1(15)

            ' Three arrays of 22 elements (upper bound 21), all left at 0.
            ReDim form1_werte3(21)
            ReDim form1_werte4(21)
            ReDim form1_werte5(21)
            ' One element fewer than form1_werte3 to form1_werte5: upper bound 20 gives 21
            ' elements.
            ReDim form1_werte6(20)

            ' Eighteen grids of 7 by 61, filled by the nested loop that follows.
            ReDim form1_DXdia1(6, 60)
            ReDim form1_DYdia1(6, 60)
            ReDim form1_DXdia2(6, 60)
            ReDim form1_DYdia2(6, 60)
            ReDim form1_DXdia3(6, 60)
            ReDim form1_DYdia3(6, 60)
            ReDim form1_DXdia4(6, 60)
            ReDim form1_DYdia4(6, 60)
            ReDim form1_DXdia5(6, 60)
            ReDim form1_DYdia5(6, 60)
            ReDim form1_DXdia6(6, 60)
            ReDim form1_DYdia6(6, 60)
            ReDim form1_DXdia7(6, 60)
            ReDim form1_DYdia7(6, 60)
            ReDim form1_DXdia8(6, 60)
            ReDim form1_DYdia8(6, 60)
            ReDim form1_DXdia9(6, 60)
            ReDim form1_DYdia9(6, 60)

            ' Seven slots, matching the row count 0 to 6 of the diagram grids.
            ReDim form1_XCfm1(6)

            ' Outer loop over the 7 rows shared by form1_XCfm1 and all eighteen grids.
            For ii = 0 To 6

                form1_XCfm1(ii) = 0

                ' Inner loop over the 61 columns; its bound 60 must equal the second ReDim bound
                ' of every grid.
                For jj As Integer = 0 To 60

                    ' Example: after the loops form1_DXdia1(0, 0) and form1_DYdia9(6, 60) both
                    ' hold CDbl(3.0E+33F), and no cell keeps the Double default 0.
                    form1_DXdia1(ii, jj) = 3.0E+33F
                    form1_DYdia1(ii, jj) = 3.0E+33F
                    form1_DXdia2(ii, jj) = 3.0E+33F
                    form1_DYdia2(ii, jj) = 3.0E+33F
                    form1_DXdia3(ii, jj) = 3.0E+33F
                    form1_DYdia3(ii, jj) = 3.0E+33F
                    form1_DXdia4(ii, jj) = 3.0E+33F
                    form1_DYdia4(ii, jj) = 3.0E+33F
                    form1_DXdia5(ii, jj) = 3.0E+33F
                    form1_DYdia5(ii, jj) = 3.0E+33F
                    form1_DXdia6(ii, jj) = 3.0E+33F
                    form1_DYdia6(ii, jj) = 3.0E+33F
                    form1_DXdia7(ii, jj) = 3.0E+33F
                    form1_DYdia7(ii, jj) = 3.0E+33F
                    form1_DXdia8(ii, jj) = 3.0E+33F
                    form1_DYdia8(ii, jj) = 3.0E+33F
                    form1_DXdia9(ii, jj) = 3.0E+33F
                    form1_DYdia9(ii, jj) = 3.0E+33F

                Next

            Next

            ' Both flags are reset here with the arrays, so after Initialize no diagram is marked
            ' as present.
            form1_MitDiagramm = 0
            form1_NachPetkovic = 0

            ' Each dummy array has upper bound 1000, i.e. 1001 elements.
            ReDim SingleDummy(1000)
            ReDim IntegerDummy(1000)
            ReDim StringDummy(1000)

            'setzen der dummys
            For ii = 0 To UBound(SingleDummy)
                ' UBound keeps the loop in step with the ReDim above; for SingleDummy it returns
                ' 1000, so indices 0 to 1000 are filled.
                SingleDummy(ii) = 3.0E+33F
            Next

            ' Explicitly writes 0, the same value the new array already holds.
            For ii = 0 To UBound(IntegerDummy)
                IntegerDummy(ii) = 0
            Next

            ' Replaces the Nothing that ReDim leaves in each String element with an empty string.
            For ii = 0 To UBound(StringDummy)
                StringDummy(ii) = ""
            Next

        End Sub

    End Structure

#End Region

End Module
