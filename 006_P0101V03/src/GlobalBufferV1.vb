''' <summary>
''' Der Datensatz der Version 1 (Dateiendung ...01). VersionKonvert liest ihn mit FileGet und
''' überträgt ihn Feld für Feld in gurkeV2: die 102 Felder, die BauteilbufferKonvert_V1_auf_V2
''' liest, in der Reihenfolge und mit den Typen von gurkeV2; die Medienwerte der Version 1
''' (Dichte, Winkel, Geschwindigkeiten, Druckverlust, Zeta, Medium) sind einfache Werte.
''' </summary>
Public Module GlobalBufferV1

    ''' <summary>
    ''' The attribute marks the structure as serializable; FileGet fills a structure field by field
    ''' in declaration order, so inserting, removing or reordering a field shifts every later field
    ''' when existing version-1 files are read.
    ''' </summary>
    <Serializable()>
    Public Structure gurkeV1
        ''' <summary>
        ''' Texts are held twice, as String and as a byte array with the suffix Unicode; both are
        ''' part of the record.
        ''' </summary>
        Public ModulBezeichnung As String
        Public ModulBezeichnungUnicode() As Byte
        Public ModulBezeichnungAlle As String
        Public ModulBezeichnungAlleUnicode() As Byte
        Public wstnr1_Vgwst As Single
        Public wstnr1_MitVgwst As Integer
        Public wstnr1_Wstnr As String
        Public wstnr1_WstnrDatei As String
        Public wstnr1_WstnrTyp As Integer
        Public wstnr1_weart As String
        Public spez1_MitSpezbz As Integer
        Public spez1_Spezbz As String
        Public spez1_SpezbzTyp As Integer
        Public spez1_SpezbzBArt As Integer
        Public dicbez1_dicbez As String
        Public dicbez1_da As Single
        Public dicbez1_di As Single
        Public dicbez1_dicart As Integer
        ''' <summary>
        ''' The arrays of this structure are declared without bounds, so each is Nothing until the
        ''' record is read or a value is assigned.
        ''' </summary>
        Public AusgabeUnit() As Single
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
        ''' The fourteen byte arrays follow the fourteen form1 texts above in the same order.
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
        ''' <summary>
        ''' Selections are kept per series in separate fields for 803 new, 803 old, 801 and 802:
        ''' type, drive, connection, drive choice, transducer choice and damper type.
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
        Public form1_dnpos As Integer
        Public form1_dn As Single
        Public form1_d0 As Single
        ''' <summary>
        ''' Unit codes are Integer while the value arrays are Single; there is no form1_werte2 in
        ''' this record.
        ''' </summary>
        Public form1_unit() As Integer
        Public form1_werte1() As Single
        Public form1_803neu_KMasseFlag As Integer
        Public form1_801_KMasseFlag As Integer
        Public form1_802_KMasseFlag As Integer
        Public form1_werte3() As Single
        Public form1_werte4() As Single
        Public form1_werte5() As Single
        Public form1_werte6() As Single
        Public form1_dichte As Single
        Public form1_alpha As Single
        Public form1_v_dn As Single
        Public form1_v_d0 As Single
        Public form1_pv As Single
        Public form1_zeta_dn As Single
        Public form1_zeta_d0 As Single
        Public form1_medium_art As Integer
        Public form1_typbez803neu As String
        Public form1_typbez803alt As String
        Public form1_typbez801 As String
        Public form1_typbez802 As String
        ''' <summary>
        ''' The dummy arrays of each type take part in the field order like any other member.
        ''' </summary>
        Public SingleDummy() As Single
        Public IntegerDummy() As Integer
        Public StringDummy() As String
    End Structure

End Module
