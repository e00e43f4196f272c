Public Module GlobalBufferV3

    ''' <summary>
    ''' The single process-wide record. Module members are shared, so every form and routine reads
    ''' and writes this same instance. Nothing here locks it, so access from several threads at once
    ''' is not synchronized. A fresh gurkeV3 value starts with every number at 0, every string
    ''' Nothing and every array Nothing. Initialize must run on it before any buffer is indexed.
    ''' </summary>
    Public bauV3 As gurkeV3
    '---- Mono (6.8): room for the GC to track this large static structure (see GlobalBufferV4.bau)
    Private MonoPlatz1, MonoPlatz2 As Long

    ''' <summary>
    ''' One record for every input, intermediate and result value of a calculation, plus the texts
    ''' for the printout. It is a Structure, so assigning it or passing it ByVal copies all of its
    ''' several hundred scalar and string fields each time. The array fields are references, though,
    ''' so such a copy still shares every byte and value buffer with the original. Writing into a
    ''' buffer through the copy changes the original's buffer as well. Inside a Structure, Dim
    ''' declares a Public field, so every member is readable and writable from anywhere in the
    ''' program. Serializers that honor the Serializable attribute write every field, including the
    ''' Dummy fields, and write each array at its current length. Renaming, removing or retyping a
    ''' field therefore changes the serialized form.
    ''' </summary>
    <Serializable()> Public Structure gurkeV3
        '********* Kommentarzeilen **************************************************************

        Dim ProgName As String '                                B100V400
        Dim ModulVersion As String '12_8 2 - Da hier die Felder für die Beschreibung hin können
        Dim ModulVersionIntern As String '12_8 1 - Da hier die Felder für die Beschreibung hin können

        '********* allgemeine Beschreibung des Berechnungsganges *********
        Dim DatenDateiEndung As String
        Dim BlattzahlAusdruck As Integer
        Dim BeginnBlattNummerierung As Integer '1 - Beginn Ausdrucks-Nummerierung
        Dim Benutzer As String
        ''' <summary>
        ''' Berechnet is an Integer flag and BerechnetOK a String. They are separate fields and
        ''' nothing here keeps them in step.
        ''' </summary>
        Dim Berechnet As Integer ' 1=Berechnet
        Dim ModulBezeichnung As String ' "Berechnung nach EN 764
        Dim LokalerPC As String ' für Entwicklung sonst Leer
        Dim BerechnetOK As String

        ''' <summary>
        ''' Byte buffer that pairs by name with ModulBezeichnung, sized to 161 bytes by Initialize.
        ''' Like every _Unicode field in this record, it is separate from its string. Nothing in the
        ''' structure copies one into the other, so each must be written explicitly, or the two
        ''' disagree.
        ''' </summary>
        Dim ModulBezeichnungUnicode() As Byte
        Dim ModulFlags As String 'Spare1 - wird nicht mehr verwendet
        Dim ModulBezeichnungAlle As String '11_7 1 - Erweiterung der Modulbezeichnung für UFR
        ''' <summary>
        ''' Twenty times the bound of ModulBezeichnungUnicode plus one: Initialize gives it 3201
        ''' bytes.
        ''' </summary>
        Dim ModulBezeichnungAlleUnicode() As Byte
        Dim Dummy7 As String
        Dim Dummy8 As String
        Dim Dummy9 As String
        Dim Dummy10 As String
        Dim Dummy11 As String
        Dim Dummy12 As String
        Dim Dummy13 As String
        Dim Dummy14 As String
        Dim Dummy15 As String
        Dim Dummy16 As String
        Dim Dummy17 As String
        Dim Dummy18 As String
        Dim Dummy19 As String
        Dim Dummy20 As String

        '********* gleichzeitige Ventilauslegung *************************************************
        'Werte kleiner 1E-12 bedeuten undefiniert


        'wstnr1 Nur zur Definition, wird nicht genutzt
        Dim wstnr1_Vgwst As Single '  Verschiebungswert y-Richtung bei Nennwert
        ''' <summary>
        ''' The five groups wstnr1 to wstnr5 declare the same fields with the same types in the same
        ''' order, differing only in prefix. A field added to one group has no counterpart in the
        ''' others unless it is added there too.
        ''' </summary>
        Dim wstnr1_MitVgwst As Integer '    Box1_3
        Dim wstnr1_Wstnr As String '  "V1.2.2.1"
        Dim wstnr1_WstnrDatei As String '  "V1.2.2.0"
        Dim wstnr1_WstnrTyp As Integer '    3(nicht besetzt)
        Dim wstnr1_zmat As Single '  Matrix*0,1
        Dim wstnr1_zmpt As Single '  Innendruckspannung pt
        Dim wstnr1_zmpt20 As Single '  Innendruckspannung pt20
        Dim wstnr1_dinkb As String ' "St35.8, NBN 343/..., NF A 36 205 ???
        Dim wstnr1_wqull As String ' "III","GF3, TS3.0/TSO
        Dim wstnr1_asmev As String '' "ASME SE2-II, " Kurzbezeichnung=zeile
        Dim wstnr1_weart As String ' "Inhomogen",""Homogen,""N im Stab berücksichtigt"
        Dim wstnr1_awdrp As Integer '    0-Homogen, 1-Inhomogen
        Dim wstnr1_awdrm As Integer '    0-Homogen, 1-Inhomogen

        '***** Zugspannungswerte bei Druckbelastung für Ventilgehäuse
        Dim wstnr1_rp2at As Single '  Rp02 warm
        ''' <summary>
        ''' All strength values are Single, with about seven significant digits. Whole numbers above
        ''' 16777216 are no longer exact: 16777217 is stored as 16777216.
        ''' </summary>
        Dim wstnr1_rp2rt As Single '  Rp02 Raum
        Dim wstnr1_rp1at As Single '  Rp01 warm
        Dim wstnr1_rp1rt As Single '  Rp01 Raum
        Dim wstnr1_rmat As Single '  Rm    warm
        Dim wstnr1_rmrt As Single '  Rm    Raum
        Dim wstnr1_rpzt As Single '  Z=1%  warm
        ''' <summary>
        ''' Holds the minimum of the two values its comment names, but nothing in this structure
        ''' computes it. It keeps whatever the calculation last stored. Example: Rp0.2t 240 and Rpzt
        ''' 210 give 210.
        ''' </summary>
        Dim wstnr1_rpeht As Single '  Minimum aus Rp0.2t und Rpzt
        Dim wstnr1_rmzt As Single '  Z=1%  Raum
        ''' <summary>
        ''' Same rule for the tensile strength pair. Rmt 400 and Rmzt 380 give 380.
        ''' </summary>
        Dim wstnr1_rmeht As Single '  Minimum aus Rmt und Rmzt
        Dim wstnr1_rmzht As Single '  Minimum aus Rmt und Rmzt

        '***** Druckspannungswerte für Ventilgehäuse
        Dim wstnr1_sp2at As Single ' -Rp02 warm
        ''' <summary>
        ''' Each sp or sm field pairs with the rp or rm field of the same suffix above: sp2rt with
        ''' rp2rt, smeht with rmeht.
        ''' </summary>
        Dim wstnr1_sp2rt As Single ' -Rp02 Raum
        Dim wstnr1_sp1at As Single ' -Rp01 warm
        Dim wstnr1_sp1rt As Single ' -Rp01 Raum
        Dim wstnr1_smat As Single ' -Rm    warm
        Dim wstnr1_smrt As Single ' -Rm    Raum
        Dim wstnr1_spzt As Single ' -Z=1%  warm
        Dim wstnr1_speht As Single ' -Minimum aus Rp0.2t und Rpzt
        Dim wstnr1_smzt As Single ' -Z=1%  Raum
        Dim wstnr1_smeht As Single ' -Minimum aus Rmt und Rmzt
        Dim wstnr1_smzht As Single ' -Minimum aus Rmt und Rmzt
        Dim wstnr1_sp2pt As Single '  komprimierung als zugspannung mit RP02 bei 20 Grad
        Dim wstnr1_sp1pt As Single '  komprimierung als zugspannung mit RP01 bei 20 Grad
        Dim wstnr1_emoat As Single '  E-Modul bei Warmtemperatur
        Dim wstnr1_emort As Single '  E-Modul bei Raumtemperatur;18.12.95
        Dim wstnr1_waedd As Single '  Schweißstellenbewertungsfaktoren für den Grundwerkstoff
        Dim wstnr1_waedm As Single '  Überschritt Druck/Druckmenbranwerte
        Dim wstnr1_waelf As Single '  Überschritt Dauer/Faltenbalg
        Dim wstnr1_temlf As Single '  Temperaturlimit bei dem im Betrieb ein Faltenbalg noch verbaut werden kann == -135°C nach VDMA 24302

        'wstnr2
        Dim wstnr2_Vgwst As Single '  Verschiebungswert y-Richtung bei Nennwert
        ''' <summary>
        ''' Same fields as wstnr1, under the wstnr2 prefix.
        ''' </summary>
        Dim wstnr2_MitVgwst As Integer '    Box1_3
        Dim wstnr2_Wstnr As String '  "V1.2.2.1"
        Dim wstnr2_WstnrDatei As String '  "V1.2.2.0"
        Dim wstnr2_WstnrTyp As Integer '    3(nicht besetzt)
        Dim wstnr2_zmat As Single '  Matrix*0,1
        Dim wstnr2_zmpt As Single '  Innendruckspannung pt
        Dim wstnr2_zmpt20 As Single '  Innendruckspannung pt20
        Dim wstnr2_dinkb As String ' "St35.8, NBN 343/..., NF A 36 205 ???
        Dim wstnr2_wqull As String ' "III","GF3, TS3.0/TSO
        Dim wstnr2_asmev As String '' "ASME SE2-II, " Kurzbezeichnung=zeile
        Dim wstnr2_weart As String ' "Inhomogen",""Homogen,""N im Stab berücksichtigt"
        Dim wstnr2_awdrp As Integer '    0-Homogen, 1-Inhomogen
        Dim wstnr2_awdrm As Integer '    0-Homogen, 1-Inhomogen

        '***** Zugspannungswerte bei Druckbelastung für Ventilgehäuse
        Dim wstnr2_rp2at As Single '  Rp02 warm
        Dim wstnr2_rp2rt As Single '  Rp02 Raum
        Dim wstnr2_rp1at As Single '  Rp01 warm
        Dim wstnr2_rp1rt As Single '  Rp01 Raum
        Dim wstnr2_rmat As Single '  Rm    warm
        Dim wstnr2_rmrt As Single '  Rm    Raum
        Dim wstnr2_rpzt As Single '  Z=1%  warm
        Dim wstnr2_rpeht As Single '  Minimum aus Rp0.2t und Rpzt
        Dim wstnr2_rmzt As Single '  Z=1%  Raum
        Dim wstnr2_rmeht As Single '  Minimum aus Rmt und Rmzt
        Dim wstnr2_rmzht As Single '  Minimum aus Rmt und Rmzt

        '***** Druckspannungswerte für Ventilgehäuse
        Dim wstnr2_sp2at As Single ' -Rp02 warm
        Dim wstnr2_sp2rt As Single ' -Rp02 Raum
        Dim wstnr2_sp1at As Single ' -Rp01 warm
        Dim wstnr2_sp1rt As Single ' -Rp01 Raum
        Dim wstnr2_smat As Single ' -Rm    warm
        Dim wstnr2_smrt As Single ' -Rm    Raum
        Dim wstnr2_spzt As Single ' -Z=1%  warm
        Dim wstnr2_speht As Single ' -Minimum aus Rp0.2t und Rpzt
        Dim wstnr2_smzt As Single ' -Z=1%  Raum
        Dim wstnr2_smeht As Single ' -Minimum aus Rmt und Rmzt
        Dim wstnr2_smzht As Single ' -Minimum aus Rmt und Rmzt
        Dim wstnr2_sp2pt As Single '  komprimierung als zugspannung mit RP02 bei 20 Grad
        Dim wstnr2_sp1pt As Single '  komprimierung als zugspannung mit RP01 bei 20 Grad
        Dim wstnr2_emoat As Single '  E-Modul bei Warmtemperatur
        Dim wstnr2_emort As Single '  E-Modul bei Raumtemperatur;18.12.95
        Dim wstnr2_waedd As Single '  Schweißstellenbewertungsfaktoren für den Grundwerkstoff
        Dim wstnr2_waedm As Single '  Überschritt Druck/Druckmenbranwerte
        Dim wstnr2_waelf As Single '  Überschritt Dauer/Faltenbalg
        Dim wstnr2_temlf As Single '  Temperaturlimit bei dem im Betrieb ein Faltenbalg noch verbaut werden kann == -135°C nach VDMA 24302


        'wstnr3
        Dim wstnr3_Vgwst As Single '  Verschiebungswert y-Richtung bei Nennwert
        Dim wstnr3_MitVgwst As Integer '    Box1_3
        Dim wstnr3_Wstnr As String '  "V1.2.2.1"
        Dim wstnr3_WstnrDatei As String '  "V1.2.2.0"
        Dim wstnr3_WstnrTyp As Integer '    3(nicht besetzt)
        Dim wstnr3_zmat As Single '  Matrix*0,1
        Dim wstnr3_zmpt As Single '  Innendruckspannung pt
        Dim wstnr3_zmpt20 As Single '  Innendruckspannung pt20
        Dim wstnr3_dinkb As String ' "St35.8, NBN 343/..., NF A 36 205 ???
        Dim wstnr3_wqull As String ' "III","GF3, TS3.0/TSO
        Dim wstnr3_asmev As String '' "ASME SE2-II, " Kurzbezeichnung=zeile
        Dim wstnr3_weart As String ' "Inhomogen",""Homogen,""N im Stab berücksichtigt"
        Dim wstnr3_awdrp As Integer '    0-Homogen, 1-Inhomogen
        Dim wstnr3_awdrm As Integer '    0-Homogen, 1-Inhomogen

        '***** Zugspannungswerte bei Druckbelastung für Ventilgehäuse
        Dim wstnr3_rp2at As Single '  Rp02 warm
        Dim wstnr3_rp2rt As Single '  Rp02 Raum
        Dim wstnr3_rp1at As Single '  Rp01 warm
        Dim wstnr3_rp1rt As Single '  Rp01 Raum
        Dim wstnr3_rmat As Single '  Rm    warm
        Dim wstnr3_rmrt As Single '  Rm    Raum
        Dim wstnr3_rpzt As Single '  Z=1%  warm
        Dim wstnr3_rpeht As Single '  Minimum aus Rp0.2t und Rpzt
        Dim wstnr3_rmzt As Single '  Z=1%  Raum
        Dim wstnr3_rmeht As Single '  Minimum aus Rmt und Rmzt
        Dim wstnr3_rmzht As Single '  Minimum aus Rmt und Rmzt

        '***** Druckspannungswerte für Ventilgehäuse
        Dim wstnr3_sp2at As Single ' -Rp02 warm
        Dim wstnr3_sp2rt As Single ' -Rp02 Raum
        Dim wstnr3_sp1at As Single ' -Rp01 warm
        Dim wstnr3_sp1rt As Single ' -Rp01 Raum
        Dim wstnr3_smat As Single ' -Rm    warm
        Dim wstnr3_smrt As Single ' -Rm    Raum
        Dim wstnr3_spzt As Single ' -Z=1%  warm
        Dim wstnr3_speht As Single ' -Minimum aus Rp0.2t und Rpzt
        Dim wstnr3_smzt As Single ' -Z=1%  Raum
        Dim wstnr3_smeht As Single ' -Minimum aus Rmt und Rmzt
        Dim wstnr3_smzht As Single ' -Minimum aus Rmt und Rmzt
        Dim wstnr3_sp2pt As Single '  komprimierung als zugspannung mit RP02 bei 20 Grad
        Dim wstnr3_sp1pt As Single '  komprimierung als zugspannung mit RP01 bei 20 Grad
        Dim wstnr3_emoat As Single '  E-Modul bei Warmtemperatur
        Dim wstnr3_emort As Single '  E-Modul bei Raumtemperatur;18.12.95
        Dim wstnr3_waedd As Single '  Schweißstellenbewertungsfaktoren für den Grundwerkstoff
        Dim wstnr3_waedm As Single '  Überschritt Druck/Druckmenbranwerte
        Dim wstnr3_waelf As Single '  Überschritt Dauer/Faltenbalg
        Dim wstnr3_temlf As Single '  Temperaturlimit bei dem im Betrieb ein Faltenbalg noch verbaut werden kann == -135°C nach VDMA 24302

        'wstnr4 Nur zur Definition, wird nicht genutzt
        Dim wstnr4_Vgwst As Single '  Verschiebungswert y-Richtung bei Nennwert
        Dim wstnr4_MitVgwst As Integer '    Box1_3
        Dim wstnr4_Wstnr As String '  "V1.2.2.1"
        Dim wstnr4_WstnrDatei As String '  "V1.2.2.0"
        Dim wstnr4_WstnrTyp As Integer '    3(nicht besetzt)
        Dim wstnr4_zmat As Single '  Matrix*0,1
        Dim wstnr4_zmpt As Single '  Innendruckspannung pt
        Dim wstnr4_zmpt20 As Single '  Innendruckspannung pt20
        Dim wstnr4_dinkb As String ' "St35.8, NBN 343/..., NF A 36 205 ???
        Dim wstnr4_wqull As String ' "III","GF3, TS3.0/TSO
        Dim wstnr4_asmev As String '' "ASME SE2-II, " Kurzbezeichnung=zeile
        Dim wstnr4_weart As String ' "Inhomogen",""Homogen,""N im Stab berücksichtigt"
        Dim wstnr4_awdrp As Integer '    0-Homogen, 1-Inhomogen
        Dim wstnr4_awdrm As Integer '    0-Homogen, 1-Inhomogen

        '***** Zugspannungswerte bei Druckbelastung für Ventilgehäuse
        Dim wstnr4_rp2at As Single '  Rp02 warm
        Dim wstnr4_rp2rt As Single '  Rp02 Raum
        Dim wstnr4_rp1at As Single '  Rp01 warm
        Dim wstnr4_rp1rt As Single '  Rp01 Raum
        Dim wstnr4_rmat As Single '  Rm    warm
        Dim wstnr4_rmrt As Single '  Rm    Raum
        Dim wstnr4_rpzt As Single '  Z=1%  warm
        Dim wstnr4_rpeht As Single '  Minimum aus Rp0.2t und Rpzt
        Dim wstnr4_rmzt As Single '  Z=1%  Raum
        Dim wstnr4_rmeht As Single '  Minimum aus Rmt und Rmzt
        Dim wstnr4_rmzht As Single '  Minimum aus Rmt und Rmzt

        '***** Druckspannungswerte für Ventilgehäuse
        Dim wstnr4_sp2at As Single ' -Rp02 warm
        Dim wstnr4_sp2rt As Single ' -Rp02 Raum
        Dim wstnr4_sp1at As Single ' -Rp01 warm
        Dim wstnr4_sp1rt As Single ' -Rp01 Raum
        Dim wstnr4_smat As Single ' -Rm    warm
        Dim wstnr4_smrt As Single ' -Rm    Raum
        Dim wstnr4_spzt As Single ' -Z=1%  warm
        Dim wstnr4_speht As Single ' -Minimum aus Rp0.2t und Rpzt
        Dim wstnr4_smzt As Single ' -Z=1%  Raum
        Dim wstnr4_smeht As Single ' -Minimum aus Rmt und Rmzt
        Dim wstnr4_smzht As Single ' -Minimum aus Rmt und Rmzt
        Dim wstnr4_sp2pt As Single '  komprimierung als zugspannung mit RP02 bei 20 Grad
        Dim wstnr4_sp1pt As Single '  komprimierung als zugspannung mit RP01 bei 20 Grad
        Dim wstnr4_emoat As Single '  E-Modul bei Warmtemperatur
        Dim wstnr4_emort As Single '  E-Modul bei Raumtemperatur;18.12.95
        Dim wstnr4_waedd As Single '  Schweißstellenbewertungsfaktoren für den Grundwerkstoff
        Dim wstnr4_waedm As Single '  Überschritt Druck/Druckmenbranwerte
        Dim wstnr4_waelf As Single '  Überschritt Dauer/Faltenbalg
        Dim wstnr4_temlf As Single '  Temperaturlimit bei dem im Betrieb ein Faltenbalg noch verbaut werden kann == -135°C nach VDMA 24302


        'wstnr5 Nur zur Definition, wird nicht genutzt
        Dim wstnr5_Vgwst As Single ' &h008,  Verschiebungswert y-Richtung bei Nennwert
        Dim wstnr5_MitVgwst As Integer ' &h00C,  Box1_3
        Dim wstnr5_Wstnr As String ' &h014, ,  "V1.2.2.1"
        Dim wstnr5_WstnrDatei As String ' &h018, ,  "V1.2.2.0"
        Dim wstnr5_WstnrTyp As Integer ' &h01C, ,  3(nicht besetzt)
        Dim wstnr5_zmat As Single ' &h01E, ,  Matrix*0,1
        Dim wstnr5_zmpt As Single ' &h026,  Innendruckspannung pt
        Dim wstnr5_zmpt20 As Single ' &h02E,  Innendruckspannung pt20
        Dim wstnr5_dinkb As String ' &h036, ,  "St35.8, NBN 343/..., NF A 36 205 ???
        Dim wstnr5_wqull As String ' &h03E, ,  "III","GF3, TS3.0/TSO
        Dim wstnr5_asmev As String ' &h04E, ,  "ASME SE2-II, " Kurzbezeichnung=zeile
        Dim wstnr5_weart As String ' &h050, ,  "Inhomogen",""Homogen,""N im Stab berücksichtigt"
        Dim wstnr5_awdrp As Integer ' &h058,  0-Homogen, 1-Inhomogen
        Dim wstnr5_awdrm As Integer ' &h059,  0-Homogen, 1-Inhomogen

        '***** Zugspannungswerte bei Druckbelastung für Ventilgehäuse
        Dim wstnr5_rp2at As Single ' &h05A,  Rp02 warm
        Dim wstnr5_rp2rt As Single ' &h05E,  Rp02 Raum
        Dim wstnr5_rp1at As Single ' &h062,  Rp01 warm
        Dim wstnr5_rp1rt As Single ' &h066,  Rp01 Raum
        Dim wstnr5_rmat As Single ' &h06A,  Rm    warm
        Dim wstnr5_rmrt As Single ' &h06E,  Rm    Raum
        Dim wstnr5_rpzt As Single ' &h072,  Z=1%  warm
        Dim wstnr5_rpeht As Single ' &h076,  Minimum aus Rp0.2t und Rpzt
        Dim wstnr5_rmzt As Single ' &h07A,  Z=1%  Raum
        Dim wstnr5_rmeht As Single ' &h07E,  Minimum aus Rmt und Rmzt
        Dim wstnr5_rmzht As Single ' &h082,  Minimum aus Rmt und Rmzt

        '***** Druckspannungswerte für Ventilgehäuse
        Dim wstnr5_sp2at As Single ' &h086, -Rp02 warm
        Dim wstnr5_sp2rt As Single ' &h08A, -Rp02 Raum
        Dim wstnr5_sp1at As Single ' &h08E, -Rp01 warm
        Dim wstnr5_sp1rt As Single ' &h092, -Rp01 Raum
        Dim wstnr5_smat As Single ' &h096, -Rm    warm
        Dim wstnr5_smrt As Single ' &h09A, -Rm    Raum
        Dim wstnr5_spzt As Single ' &h09E, -Z=1%  warm
        Dim wstnr5_speht As Single ' &h0A2, -Minimum aus Rp0.2t und Rpzt
        Dim wstnr5_smzt As Single ' &h0A6, -Z=1%  Raum
        Dim wstnr5_smeht As Single ' &h0AA, -Minimum aus Rmt und Rmzt
        Dim wstnr5_smzht As Single ' &h0AE, -Minimum aus Rmt und Rmzt
        Dim wstnr5_sp2pt As Single ' &h0B2,  komprimierung als zugspannung mit RP02 bei 20 Grad
        Dim wstnr5_sp1pt As Single ' &h0B6,  komprimierung als zugspannung mit RP01 bei 20 Grad
        Dim wstnr5_emoat As Single ' &h0BA,  E-Modul bei Warmtemperatur
        Dim wstnr5_emort As Single ' &h0BE,  E-Modul bei Raumtemperatur;18.12.95
        Dim wstnr5_waedd As Single ' &h0C2,  Schweißstellenbewertungsfaktoren für den Grundwerkstoff
        Dim wstnr5_waedm As Single ' &h0C6,  Überschritt Druck/Druckmenbranwerte
        Dim wstnr5_waelf As Single ' &h0CA,  Überschritt Dauer/Faltenbalg
        Dim wstnr5_temlf As Single ' &h0CE,  Temperaturlimit bei dem im Betrieb ein Faltenbalg noch verbaut werden kann == -135°C nach VDMA 24302


        Dim spez1_MitSpezbz As Integer '  Intern=1, extern>1
        Dim spez1_Spezbz As String
        Dim spez1_SpezbzTyp As Integer
        Dim spez1_SpezbzBArt As Integer
        Dim spez1_Intern_DIN_Spezbz As String '  Interne Spezbedingungen DIN Norm
        Dim spez1_Intern_ASME_Spezbz As String '  Interne Spezbedingungen ASME Norm


        'dicbez1 vom Band entnommen
        Dim dicbez1_dicbez As String '  "DN380, PN160, Struktur"
        Dim dicbez1_da As Single '  Gehäusewanddicke urspr. 3 * de für GW2_kombi;
        Dim dicbez1_di As Single '  Gehäusewanddicke urspr. 3 * de für GW2_kombi;
        ''' <summary>
        ''' An Integer field cannot use the 1E-12 threshold from the section heading, so undefined
        ''' is marked by the code -2 instead.
        ''' </summary>
        Dim dicbez1_dicart As Integer '  0=normal 1,2=Sonderausführung -2=undefiniert
        ''' <summary>
        ''' Read da only when mitDa is 1, and di only when mitDi is 1. Otherwise a 0 in the diameter
        ''' is the default of a fresh record, not a measurement.
        ''' </summary>
        Dim dicbez1_mitDa As Integer '  0=undefiniert, 1=de vorhanden
        Dim dicbez1_mitDi As Integer '  0=undefiniert, 1=di vorhanden
        Dim dicbez1_m As Single '  Gewicht kg/m vom Originalrohr
        Dim dicbez1_Svu As Single '  Wandung ursprüngliche Sv
        Dim dicbez1_dd As Single '  in mm ging früher in Sv0d 100.32 nach VbA000
        Dim dicbez1_bd As Single '  Bandlänge in mm
        Dim dicbez1_my As Single '  Sicherheitsbeiwert
        Dim dicbez1_rdummy1 As Single
        Dim dicbez1_rdummy2 As Single
        Dim dicbez1_rdummy3 As Single
        Dim dicbez1_rdummy4 As Single
        Dim dicbez1_rdummy5 As Single
        Dim dicbez1_rdummy6 As Single
        Dim dicbez1_rdummy7 As Single
        Dim dicbez1_rdummy8 As Single
        Dim dicbez1_rdummy9 As Single
        Dim dicbez1_rdummy10 As Single
        ''' <summary>
        ''' An Integer, so the angle is stored in whole units only. Assigning 38.5 stores 38 and
        ''' assigning 37.5 stores 38, because Visual Basic rounds halves to the even integer.
        ''' </summary>
        Dim dicbez1_KNS As Integer '  Böschungswinkel Kegelnut-Schaftsicherung
        Dim dicbez1_idummy1 As Integer
        Dim dicbez1_idummy2 As Integer
        Dim dicbez1_idummy3 As Integer
        Dim dicbez1_idummy4 As Integer
        Dim dicbez1_idummy5 As Integer
        Dim dicbez1_idummy6 As Integer
        Dim dicbez1_idummy7 As Integer
        Dim dicbez1_idummy8 As Integer
        Dim dicbez1_idummy9 As Integer


        '********** Größen die aus dicbez1 unverändert übernommen werden ********************************
        '&h2e8
        Dim gewdat_p As Single '  Teilung Gewinde in mm
        ''' <summary>
        ''' Each measured diameter comes as a min and max pair. Nothing in this structure checks
        ''' that the min is at most the max.
        ''' </summary>
        Dim gewdat_dfmmin As Single '  Minimal Durchmesser Messung bei Fenster 2
        Dim gewdat_dfmmax As Single '  Maximal Durchmesser Messung bei Fenster 2
        Dim gewdat_dkmmin As Single '  Kernminimal Durchmesser Messung bei Fenster 2
        Dim gewdat_dkmmax As Single '  Kernmaximal Durchmesser Messung bei Fenster 2
        Dim gewdat_dabmax As Single '  Maximal Außendurchmesser bei Fenster 1
        Dim gewdat_dabmin As Single '  Minimal Außendurchmesser bei Fenster 1
        Dim gewdat_dfbmax As Single '  Maximal Flankendurchmesser bei Fenster 1
        Dim gewdat_dfbmin As Single '  Minimal Flankendurchmesser bei Fenster 1
        Dim gewdat_dkbmax As Single '  Kern maximal bei Fenster 1
        Dim gewdat_dkbmin As Single '  Kern minimal bei Fenster 1
        Dim gewdat_dami As Single '  Minimal Außendurchmesser der Bolzengewinde (Bolzenwerkstoff-werte)
        Dim gewdat_dama As Single '  Maximal Außendurchmesser der Bolzengewinde (Bolzenwerkstoff-werte)
        Dim gewdat_ds As Single '  Spindeldurchmesser
        Dim gewdat_df As Single '  Flankendurchmesser
        Dim gewdat_dkm As Single '  Kernwert minimum
        Dim gewdat_dmin As Single '  Minimaldurchmesser
        Dim gewdat_dspann As Single '  Spindeldurchmesser vorgegeben
        '******************************G**************************************************************
        '&h340
        Dim gewdat_phi As Single '  Reibungswinkel KS-Gewinde in Grad
        Dim gewdat_rhos As Single
        Dim gewdat_rho As Single
        Dim gewdat_hebel As Single
        Dim gewdat_schwm As Single
        Dim gewdat_din As Single
        Dim gewdat_din_schl As Single '  DIN-Schlüsselweite
        Dim gewdat_eckm As Single '  Eckmaß n.P.3940-5/11
        Dim gewdat_ringsch As Single '  Ringschlüsselweite S n.P.3940-1/84
        Dim gewdat_stecksch As Single '  Schlüsselweite S (Steckschlüssel)s.7/11
        Dim gewdat_bolzen_ds_b1 As Single
        Dim gewdat_bolzen_ds_b3 As Single
        Dim gewdat_bolzen_ss_e As Single

        '**********************************H*************************************************************

        Dim AusgabeUnit() As Single
        Dim druopt_ausgabeversion As Integer
        Dim druopt_sonderdruck0 As Integer
        Dim druopt_sonderdruck1 As Integer ' Rohrleitung als extra Ausdruck
        Dim v_123_124 As Integer

        '********************************20_3****************************************************************
        '********************************************************************************************************
        '*************** Rohrleitungsberechnung Formular 9 Ventildurchlaufformular ************************
        '********************************************************************************************************
        '********************************************************************************************************


        Dim Ergebnis_vorh_querschnitt As Single
        Dim Ergebnis_erf_querschnitt As Single
        Dim Ergebnis_rechn_alphawert As Single
        Dim Ergebnis_rechn_massenstrom As Single
        Dim Ergebnis_rechn_volumenstrom As Single
        Dim Ergebnis_wirkl_alphawert As Single
        Dim Ergebnis_wirkl_massenstrom As Single
        Dim Ergebnis_wirkl_volumenstrom As Single
        Dim Ergebnis_ueberdruck_eintritt As Single
        Dim Ergebnis_max_zeta_eintritt As Single
        Dim Ergebnis_max_le_de_eintritt As Single
        Dim Ergebnis_max_le_eintritt As Single
        Dim Ergebnis_ueberdruck_austritt As Single
        Dim Ergebnis_drohr_eintritt As Single
        Dim Ergebnis_drohr_austritt As Single
        Dim Ergebnis_zeta_eintritt As Single
        Dim Ergebnis_zeta_austritt As Single
        Dim Ergebnis_reaktionsk_eintritt As Single
        Dim Ergebnis_reaktionsk_austritt As Single
        Dim Ergebnis_druckverl_eintritt_b As Single
        Dim Ergebnis_druckverl_eintritt_p As Single
        ''' <summary>
        ''' Per second. 0.5 kg/s is 1800 kg/h, and 0.01 m3/s is 36 m3/h.
        ''' </summary>
        Dim Ergebnis_rechn_massenstrom_norm As Single ' kg/s
        Dim Ergebnis_rechn_volumenstrom_norm As Single ' m3/s
        Dim Ergebnis_teintritt_sattdampf As Single
        ''' <summary>
        ''' An absolute temperature is never below zero. For example, 20 °C corresponds to 293.15 K.
        ''' </summary>
        Dim Ergebnis_ta As Single ' für die Berechnung erforderliche absolute Temperatur

        Dim Ergebnis_lwaa As Single ' Angabe des A-bewerteten, oktavbandbezogenen Schallleistungspegels in [dB(A)]
        Dim Ergebnis_lpaa As Single ' Angabe des A-bewerteten Schalldruckpegels in [dB(A)]

        '******************************* Schalldruckarray *********************************************************

        Dim Ergebnis_lwi As Single
        ''' <summary>
        ''' Five octave bands named by frequency in Hz, each twice the one before: 500, 1000, 2000,
        ''' 4000, 8000. The plain lwi field has no band number. The form9_ and form27_ sets repeat
        ''' the same band fields.
        ''' </summary>
        Dim Ergebnis_lwi500 As Single
        Dim Ergebnis_lwi1000 As Single
        Dim Ergebnis_lwi2000 As Single
        Dim Ergebnis_lwi4000 As Single
        Dim Ergebnis_lwi8000 As Single
        Dim Ergebnis_lwa500 As Single
        Dim Ergebnis_lwa1000 As Single
        Dim Ergebnis_lwa2000 As Single
        Dim Ergebnis_lwa4000 As Single
        Dim Ergebnis_lwa8000 As Single
        ''' <summary>
        ''' Levels in dB combine logarithmically, as 10*log10 of the sum of 10^(L/10). Two bands at
        ''' 90 dB(A) give about 93 dB(A), not 180.
        ''' </summary>
        Dim Ergebnis_lwaa500 As Single
        Dim Ergebnis_lwaa1000 As Single
        Dim Ergebnis_lwaa2000 As Single
        Dim Ergebnis_lwaa4000 As Single
        Dim Ergebnis_lwaa8000 As Single
        Dim Ergebnis_lp30 As Single '   dB(A)   Schalldruck bei 0.3*Kv Luftdurchsatzwert
        Dim Ergebnis_lp1 As Single '    dB(A)   Schalldruck bei 1.0*Kv Luftdurchsatzwert

        ''' <summary>
        ''' The _z fields are text in inches and the _m fields are Single values in mm. Nothing here
        ''' converts between them, so both must be set. One inch is 25.4 mm, so 16 inches is 406.4
        ''' mm.
        ''' </summary>
        Dim Geometrie_dn_eintritt_z As String ' &h4b8,  Da Eintritt Zoll 4 1/2"
        Dim Geometrie_dn_austritt_z As String ' &h4c4,  Da Austritt Zoll 16"
        Dim Geometrie_baumass_a_z As String ' &h4d0,  Baumaß A Breite 8."
        Dim Geometrie_baumass_as_z As String ' &h4d8,  Baumaß As Breite Spindel zu groß 16."
        Dim Geometrie_baumass_b_z As String ' &h4e0,  Baumaß B Höhe 18.62"
        Dim Geometrie_baumass_c_z As String ' &h4f4,  c Abstand Rez bis IB 3.27
        Dim Geometrie_baumass_s_z As String ' &h500,  s Spindellänge bei Nennweite 12 Zoll 13.75
        Dim Geometrie_dn_eintritt_m As Single ' &h51c
        Dim Geometrie_dn_austritt_m As Single ' &h520, 406.4 ;4 1/2" Da Eintritt in mm
        Dim Geometrie_baumass_a_m As Single ' &h524, 305. ;16" Da Austritt in mm
        Dim Geometrie_baumass_as_m As Single ' &h528, 305.  ;Baumaß A 12" in mm
        Dim Geometrie_baumass_b_m As Single ' &h52C, 472.95 ;Baumaß As Breite Spindel für Bezug auf Rohrleitung bei 12"
        Dim Geometrie_baumass_c_m As Single ' &h530,     83.3 ;Baumaß B Höhe 18.62" in mm
        Dim Geometrie_baumass_s_m As Single ' &h534, 348.9   ;c Abstand Rez bis IB 3.27 in mm
        ''' <summary>
        ''' Pounds and kilograms are stored separately and not derived from each other here. 1 lb is
        ''' 0.45359237 kg, so 100 lbs is about 45.36 kg.
        ''' </summary>
        Dim Geometrie_masse_lbs As Single
        Dim Geometrie_masse_kg As Single
        ''' <summary>
        ''' Single fields, although other fields with an i prefix in this record are Integer.
        ''' </summary>
        Dim Geometrie_iclass_e As Single
        Dim Geometrie_iclass_a As Single


        '********************************* Daten für die Ventilzeichnung ******************************************
        Dim Geometrie_v_bild As String '  "3b" ;zum Kunden passendes Bild 3b, 3c
        '******************************** Die Masse vom Ventil, ohne Rohr, in kg ************************************
        Dim Geometrie_v_masse_kg As Single
        '******************************* Ventil-Mindesthöhe unterer Flansch bis Flansch ****************************
        Dim Geometrie_v_H As Single '  mm die Höhe vom V160 ohne Haube
        '******************************* Hubbegrenzung in gefetteten mm *********************************************
        Dim Geometrie_v_kh As Single
        '******************************* Versatz zwischen Mitte Ein und Ausstoß ************************************
        Dim Geometrie_v_x As Single
        '******************************* Ventil-Nenndruck in bar warm, irgendwann auch in psig =2.9 kg/cm2 *********
        Dim Geometrie_v_PN As Single
        '******************************* Ventilmaße unterer Flansch bis Flansch für Bilder an den Flanschmaßen******
        Dim Geometrie_v_0 As Single
        ''' <summary>
        ''' The seven dimensions v_0 to v_6 have text counterparts named SP_Abmasse_v_0_mm to
        ''' SP_Abmasse_v_6_mm. Updating a number here does not update its text.
        ''' </summary>
        Dim Geometrie_v_1 As Single
        Dim Geometrie_v_2 As Single
        Dim Geometrie_v_3 As Single
        Dim Geometrie_v_4 As Single
        Dim Geometrie_v_5 As Single
        Dim Geometrie_v_6 As Single

        ''' <summary>
        ''' Twenty numbered slots f01 to f20 plus formel. The same set exists under form9_ and
        ''' form27_. They are individual fields, not an array, so code cannot loop over them by
        ''' index, and a twenty-first value needs a new field.
        ''' </summary>
        Dim Ergebnis_formel As Single
        Dim Ergebnis_f01 As Single
        Dim Ergebnis_f02 As Single
        Dim Ergebnis_f03 As Single
        Dim Ergebnis_f04 As Single
        Dim Ergebnis_f05 As Single
        Dim Ergebnis_f06 As Single
        Dim Ergebnis_f07 As Single
        Dim Ergebnis_f08 As Single
        Dim Ergebnis_f09 As Single
        Dim Ergebnis_f10 As Single
        Dim Ergebnis_f11 As Single
        Dim Ergebnis_f12 As Single
        Dim Ergebnis_f13 As Single
        Dim Ergebnis_f14 As Single
        Dim Ergebnis_f15 As Single
        Dim Ergebnis_f16 As Single
        Dim Ergebnis_f17 As Single
        Dim Ergebnis_f18 As Single
        Dim Ergebnis_f19 As Single
        Dim Ergebnis_f20 As Single
        Dim Ergebnis_f650_bereich As String '  Bereich 1 Bereich 2
        Dim Ergebnis_f650_formel89 As String '  32 = ASME VIII-1-2011; A-32(d)
        Dim form1_Bemerkung1 As String
        Dim form1_Bemerkung2 As String
        Dim form1_Bemerkung3 As String
        Dim form1_Bemerkung4 As String
        Dim form1_Bemerkung1_Unicode() As Byte
        Dim form1_Bemerkung2_Unicode() As Byte
        Dim form1_Bemerkung3_Unicode() As Byte
        Dim form1_Bemerkung4_Unicode() As Byte

        Dim form1_Bemerkung5 As String
        Dim form1_Bemerkung6 As String
        Dim form1_Bemerkung7 As String
        Dim form1_Bemerkung8 As String
        Dim form1_Bemerkung5_Unicode() As Byte
        Dim form1_Bemerkung6_Unicode() As Byte
        Dim form1_Bemerkung7_Unicode() As Byte
        Dim form1_Bemerkung8_Unicode() As Byte

        ''' <summary>
        ''' Order and project texts. Each pairs by name with a 161-byte buffer below, and the string
        ''' and buffer must be written separately.
        ''' </summary>
        Dim form1_Kunde As String
        Dim form1_AnlageProjekt As String
        Dim form1_AngebotKommission As String
        Dim form1_AnfrageBestellNr As String
        Dim form1_Abnahme As String
        Dim form1_Auslieferungstermin As String
        Dim form1_KomponentenNr As String
        Dim form1_ProjektDummy2 As String
        Dim form1_ProjektDummy3 As String
        Dim form1_ProjektDummy4 As String
        Dim form1_ProjektDummy5 As String

        Dim form1_Kunde_Unicode() As Byte
        Dim form1_AnlageProjekt_Unicode() As Byte
        Dim form1_AngebotKommission_Unicode() As Byte
        Dim form1_AnfrageBestellNr_Unicode() As Byte
        Dim form1_Abnahme_Unicode() As Byte
        Dim form1_Auslieferungstermin_Unicode() As Byte
        Dim form1_KomponentenNr_Unicode() As Byte
        Dim form1_ProjektDummy2_Unicode() As Byte
        Dim form1_ProjektDummy3_Unicode() As Byte
        Dim form1_ProjektDummy4_Unicode() As Byte
        Dim form1_ProjektDummy5_Unicode() As Byte
        ''' <summary>
        ''' The _OK flags are Integer, not Boolean. In Visual Basic, CInt(True) is -1, so a flag set
        ''' from a Boolean holds -1, and a test for = 1 will not match it.
        ''' </summary>
        Dim form1_iVentilGewaehlt_OK As Integer
        Dim form1_iQuerschnittBerechnet_OK As Integer
        ''' <summary>
        ''' VentilMenge is a number, while SP_VentilMenge is a String for the printout. Changing one
        ''' does not update the other.
        ''' </summary>
        Dim form1_VentilPos As Integer
        Dim form1_VentilMenge As Integer
        Dim form1_VentilBezEndauslegung As String
        Dim form1_VentilBez As String
        Dim form1_Ventiliwahl As Integer
        Dim form1_Ventilifeld As Integer
        Dim form1_VentilBaureihe As String
        Dim form1_VentilDS As String
        Dim form1_VentilSKB As String
        Dim form1_VentilDNE As String
        Dim form1_VentilDNA As String
        Dim form1_VentilClass_E As String
        Dim form1_VentilClass_A As String
        Dim form1_VentilHaube As String
        Dim form1_VentilAusfuehrung As String
        Dim form1_VentilSerieIntern As String
        Dim form1_VentilSerie As String
        Dim form1_VentilStatus As String
        Dim form1_VentilStatus1 As String
        Dim form1_VentilStellring As String
        Dim form1_VentilMatCode As String
        Dim form1_VentilMatcodeEinsetzbar As String
        Dim form1_iSortiment As Integer
        Dim form1_iAnschluss As Integer
        Dim form1_iZeta_OK As Integer
        Dim form1_iHubblock_OK As Integer
        Dim form1_iMedium1_OK As Integer
        Dim form1_iMedium2_OK As Integer
        Dim form1_iMedium3_OK As Integer
        Dim form1_iMedium4_OK As Integer
        Dim form1_iMedium5_OK As Integer
        Dim form1_iMedium6_OK As Integer
        Dim form1_iEndauslegung_OK As Integer

        Dim form2_AusErrorWirdWarnung As Integer
        Dim form2_BereichSpezial As Integer
        Dim form2_iregelwerk As Integer
        Dim form2_imedium As Integer
        Dim form2_ueberdruck As Single
        Dim form2_ueberdruckbar As Single
        Dim form2_u_ueberdruckbar As Integer
        Dim form2_uvstamp As Integer
        Dim form2_SchallAktiviert As Integer
        Dim form2_schallnorm As Integer
        Dim form2_schallnorm1 As Integer
        Dim form2_schallnorm2 As Integer
        Dim form2_schallnorm3 As Integer
        Dim form2_ZetaAktiviert As Integer
        Dim form2_HubblockAktiviert As Integer
        Dim form2_pansprech As Single
        Dim form2_pgegen_kon As Single
        Dim form2_pgegen_var As Single
        Dim form2_temp As Single
        Dim form2_massenstrom As Single
        Dim form2_volumenstrom As Single
        Dim form2_molmasse As Single
        Dim form2_rho_fluess As Single
        Dim form2_bez_rho_gas As Single
        Dim form2_isex As Single
        Dim form2_RealGasFaktor As Single
        Dim form2_dampfueberdruck As Single
        Dim form2_bez_rho_fluess As Single
        Dim form2_visco As Single
        Dim form2_ADruckEintritt As Single
        Dim form2_ATempEintritt As Single
        Dim form2_ADruckAustritt As Single
        Dim form2_ATempAustritt As Single
        ''' <summary>
        ''' Each form2_u_ Integer pairs by name with a value field: u_pansprech with pansprech,
        ''' u_temp with temp, and so on. molmasse, isex, RealGasFaktor and the two density ratios
        ''' have no u_ partner. The u_ fields for pberechnen and peigengegendruck are declared
        ''' further down.
        ''' </summary>
        Dim form2_u_pansprech As Integer
        Dim form2_u_pgegen_kon As Integer
        Dim form2_u_pgegen_var As Integer
        Dim form2_u_temp As Integer
        Dim form2_u_massenstrom As Integer
        Dim form2_u_volumenstrom As Integer
        Dim form2_u_rho_fluess As Integer
        Dim form2_u_dampfueberdruck As Integer
        Dim form2_u_visco As Integer
        Dim form2_u_ADruckEintritt As Integer
        Dim form2_u_ATempEintritt As Integer
        Dim form2_u_ADruckAustritt As Integer
        Dim form2_u_ATempAustritt As Integer
        Dim form2_cold_diffdruck As Single
        Dim form2_cold_diffdruck_save As Single

        Dim form2_QSAlphawert As Single
        Dim form2_QSTypBezeichnung As String
        Dim form2_QSTypBezeichnungUnicode() As Byte

        Dim form2_QSFabrikat As String
        Dim form2_QSFabrikatUnicode() As Byte
        ''' <summary>
        ''' A0 areas are in mm2 and the diameter is in mm. For a circle d = sqrt(4A/pi), so 100 mm2
        ''' corresponds to about 11.28 mm.
        ''' </summary>
        Dim form2_QS_a0eff_mm2 As Single
        Dim form2_QS_a0erf_mm2 As Single
        Dim form2_QS_d0erf_mm As Single

        Dim form3_Medium As String

        Dim form3_MediumUnicode() As Byte

        ''' <summary>
        ''' All Nothing until Initialize gives each array 31 entries.
        ''' </summary>
        Dim form3_unit() As Integer
        Dim form3_werte1() As Single
        Dim form4_unit() As Integer
        Dim form4_werte1() As Single
        Dim form5_unit() As Integer
        Dim form5_werte1() As Single

        Dim form6_Medium As String
        Dim form6_MediumUnicode() As Byte
        Dim form6_unit() As Integer
        Dim form6_werte1() As Single


        Dim EndAus_Stellring As String '  Hier wird der ausgefüllte Stellringtext für das gewählte Ventil hin übernommen,
        Dim EndAus_StellringGewaehlt As String '  Hier wird der gewählte Stellring eingetragen

        Dim EndAus_Seat As String '  Seat "S"
        Dim EndAus_Cap As String '  Kappe "T"
        Dim EndAus_MatCode As String '  Material Code    "B", "H", "C" oder "D"
        Dim EndAus_FlangeE As String '  Flangenausführung: ANSI, JIS, GOST oder "ohne"
        Dim EndAus_FlangeA As String
        '*********************************** siehe unten (nicht unter Fenster 3) ******************************
        Dim EndAus_s_mat_code As String
        Dim EndAus_s_mat_code_text As String
        Dim EndAus_s_mat_body As String
        Dim EndAus_s_mat_bonnet As String
        Dim EndAus_s_mat_nozzle As String
        Dim EndAus_s_mat_disc As String
        Dim EndAus_s_mat_bellows As String
        Dim EndAus_s_mat_spring As String
        Dim EndAus_s_special_faltenbalg As Integer

        Dim EndAus_s_mat_code_Unicode() As Byte
        Dim EndAus_s_mat_code_text_Unicode() As Byte
        Dim EndAus_s_mat_body_Unicode() As Byte
        Dim EndAus_s_mat_bonnet_Unicode() As Byte
        Dim EndAus_s_mat_nozzle_Unicode() As Byte
        Dim EndAus_s_mat_disc_Unicode() As Byte
        Dim EndAus_s_mat_bellows_Unicode() As Byte
        Dim EndAus_s_mat_spring_Unicode() As Byte

        ''' <summary>
        ''' The s, sdin, vse and sm groups hold the same kind of material texts in separate fields.
        ''' The s and sdin groups have eight material fields each, while vse and sm have twelve,
        ''' adding inlet and outlet flange and thread. The sm group also has hubhilfe, declared much
        ''' further down.
        ''' </summary>
        Dim EndAus_sdin_mat_code As String
        Dim EndAus_sdin_mat_code_text As String
        Dim EndAus_sdin_mat_body As String
        Dim EndAus_sdin_mat_bonnet As String
        Dim EndAus_sdin_mat_nozzle As String
        Dim EndAus_sdin_mat_disc As String
        Dim EndAus_sdin_mat_bellows As String
        Dim EndAus_sdin_mat_spring As String
        Dim EndAus_sdin_special_faltenbalg As Integer

        Dim EndAus_sdin_mat_code_Unicode() As Byte
        Dim EndAus_sdin_mat_code_text_Unicode() As Byte
        Dim EndAus_sdin_mat_body_Unicode() As Byte
        Dim EndAus_sdin_mat_bonnet_Unicode() As Byte
        Dim EndAus_sdin_mat_nozzle_Unicode() As Byte
        Dim EndAus_sdin_mat_disc_Unicode() As Byte
        Dim EndAus_sdin_mat_bellows_Unicode() As Byte
        Dim EndAus_sdin_mat_spring_Unicode() As Byte


        ''' <summary>
        ''' Eight individual fields rather than an array. With eight slots, a ninth accessory has
        ''' nowhere to be stored.
        ''' </summary>
        Dim EndAus_ZubehoerNummer1 As String '  Sortiert nach Eingabereihenfolge
        Dim EndAus_ZubehoerNummer2 As String '  Sortiert nach Eingabereihenfolge
        Dim EndAus_ZubehoerNummer3 As String '  Sortiert nach Eingabereihenfolge
        Dim EndAus_ZubehoerNummer4 As String '  Sortiert nach Eingabereihenfolge
        Dim EndAus_ZubehoerNummer5 As String '  Sortiert nach Eingabereihenfolge
        Dim EndAus_ZubehoerNummer6 As String '  Sortiert nach Eingabereihenfolge
        Dim EndAus_ZubehoerNummer7 As String '  Sortiert nach Eingabereihenfolge
        Dim EndAus_ZubehoerNummer8 As String '  Sortiert nach Eingabereihenfolge

        ''' <summary>
        ''' Each group has eight Sonderheit texts, eight Integer companions iSonderheit1 to
        ''' iSonderheit8 and eight 161-byte buffers, matched by the number in the name.
        ''' </summary>
        Dim EndAus_s_Sonderheit1 As String
        Dim EndAus_s_Sonderheit2 As String
        Dim EndAus_s_Sonderheit3 As String
        Dim EndAus_s_Sonderheit4 As String
        Dim EndAus_s_Sonderheit5 As String
        Dim EndAus_s_Sonderheit6 As String
        Dim EndAus_s_Sonderheit7 As String
        Dim EndAus_s_Sonderheit8 As String
        Dim EndAus_s_iSonderheit1 As Integer
        Dim EndAus_s_iSonderheit2 As Integer
        Dim EndAus_s_iSonderheit3 As Integer
        Dim EndAus_s_iSonderheit4 As Integer
        Dim EndAus_s_iSonderheit5 As Integer
        Dim EndAus_s_iSonderheit6 As Integer
        Dim EndAus_s_iSonderheit7 As Integer
        Dim EndAus_s_iSonderheit8 As Integer
        Dim EndAus_s_Sonderheit1_Unicode() As Byte
        Dim EndAus_s_Sonderheit2_Unicode() As Byte
        Dim EndAus_s_Sonderheit3_Unicode() As Byte
        Dim EndAus_s_Sonderheit4_Unicode() As Byte
        Dim EndAus_s_Sonderheit5_Unicode() As Byte
        Dim EndAus_s_Sonderheit6_Unicode() As Byte
        Dim EndAus_s_Sonderheit7_Unicode() As Byte
        Dim EndAus_s_Sonderheit8_Unicode() As Byte
        Dim EndAus_sdin_Sonderheit1 As String
        Dim EndAus_sdin_Sonderheit2 As String
        Dim EndAus_sdin_Sonderheit3 As String
        Dim EndAus_sdin_Sonderheit4 As String
        Dim EndAus_sdin_Sonderheit5 As String
        Dim EndAus_sdin_Sonderheit6 As String
        Dim EndAus_sdin_Sonderheit7 As String
        Dim EndAus_sdin_Sonderheit8 As String
        Dim EndAus_sdin_iSonderheit1 As Integer
        Dim EndAus_sdin_iSonderheit2 As Integer
        Dim EndAus_sdin_iSonderheit3 As Integer
        Dim EndAus_sdin_iSonderheit4 As Integer
        Dim EndAus_sdin_iSonderheit5 As Integer
        Dim EndAus_sdin_iSonderheit6 As Integer
        Dim EndAus_sdin_iSonderheit7 As Integer
        Dim EndAus_sdin_iSonderheit8 As Integer
        Dim EndAus_sdin_Sonderheit1_Unicode() As Byte
        Dim EndAus_sdin_Sonderheit2_Unicode() As Byte
        Dim EndAus_sdin_Sonderheit3_Unicode() As Byte
        Dim EndAus_sdin_Sonderheit4_Unicode() As Byte
        Dim EndAus_sdin_Sonderheit5_Unicode() As Byte
        Dim EndAus_sdin_Sonderheit6_Unicode() As Byte
        Dim EndAus_sdin_Sonderheit7_Unicode() As Byte
        Dim EndAus_sdin_Sonderheit8_Unicode() As Byte

        Dim EndAus_vse_Sonderheit1 As String
        Dim EndAus_vse_Sonderheit2 As String
        Dim EndAus_vse_Sonderheit3 As String
        Dim EndAus_vse_Sonderheit4 As String
        Dim EndAus_vse_Sonderheit5 As String
        Dim EndAus_vse_Sonderheit6 As String
        Dim EndAus_vse_Sonderheit7 As String
        Dim EndAus_vse_Sonderheit8 As String
        Dim EndAus_vse_iSonderheit1 As Integer
        Dim EndAus_vse_iSonderheit2 As Integer
        Dim EndAus_vse_iSonderheit3 As Integer
        Dim EndAus_vse_iSonderheit4 As Integer
        Dim EndAus_vse_iSonderheit5 As Integer
        Dim EndAus_vse_iSonderheit6 As Integer
        Dim EndAus_vse_iSonderheit7 As Integer
        Dim EndAus_vse_iSonderheit8 As Integer
        Dim EndAus_vse_Sonderheit1_Unicode() As Byte
        Dim EndAus_vse_Sonderheit2_Unicode() As Byte
        Dim EndAus_vse_Sonderheit3_Unicode() As Byte
        Dim EndAus_vse_Sonderheit4_Unicode() As Byte
        Dim EndAus_vse_Sonderheit5_Unicode() As Byte
        Dim EndAus_vse_Sonderheit6_Unicode() As Byte
        Dim EndAus_vse_Sonderheit7_Unicode() As Byte
        Dim EndAus_vse_Sonderheit8_Unicode() As Byte
        Dim EndAus_vse_mat_code As String
        Dim EndAus_vse_mat_code_text As String
        Dim EndAus_vse_mat_body As String
        Dim EndAus_vse_mat_bonnet As String
        Dim EndAus_vse_mat_nozzle As String
        Dim EndAus_vse_mat_disc As String
        Dim EndAus_vse_mat_bellows As String
        Dim EndAus_vse_mat_spring As String
        Dim EndAus_vse_mat_eflange As String
        Dim EndAus_vse_mat_egew As String
        Dim EndAus_vse_mat_aflange As String
        Dim EndAus_vse_mat_agew As String
        Dim EndAus_vse_mat_code_Unicode() As Byte
        Dim EndAus_vse_mat_code_text_Unicode() As Byte
        Dim EndAus_vse_mat_body_Unicode() As Byte
        Dim EndAus_vse_mat_bonnet_Unicode() As Byte
        Dim EndAus_vse_mat_nozzle_Unicode() As Byte
        Dim EndAus_vse_mat_disc_Unicode() As Byte
        Dim EndAus_vse_mat_bellows_Unicode() As Byte
        Dim EndAus_vse_mat_spring_Unicode() As Byte
        Dim EndAus_vse_mat_eflange_Unicode() As Byte
        Dim EndAus_vse_mat_egew_Unicode() As Byte
        Dim EndAus_vse_mat_aflange_Unicode() As Byte
        Dim EndAus_vse_mat_agew_Unicode() As Byte

        '******************************* siehe oben------------------------------    18_8
        Dim EndAus_vse_special_faltenbalg As Integer
        Dim EndAus_vse_special_mat_faltenbalg As String
        Dim EndAus_MatcodeEingabe As Integer
        Dim EndAus_MatcodeMark As Integer
        Dim EndAus_pa_berechnet As Single '                  //           Berechneter Austrittsdruck
        Dim EndAus_te_berechnet As Single '                  //           Berechnete Mindesttemperatur
        Dim EndAus_blowdown As Single '    10.10.2014
        Dim EndAus_SpezialVentilAktiviert As Integer
        Dim EndAus_SpezialVentilMatZube As Integer '    24_7
        Dim EndAus_MatcodeMeld As Integer '    28_12

        ''' <summary>
        ''' Results for window 9. Besides the fields shared with Ergebnis_, this set adds
        ''' pamax_b_20, pfabanormal and pfabaverstaerkt.
        ''' </summary>
        Dim form9_rechn_massenstrom_norm As Single
        Dim form9_rechn_volumenstrom_norm As Single
        Dim form9_vorh_querschnitt As Single
        Dim form9_erf_querschnitt As Single
        Dim form9_rechn_massenstrom As Single
        Dim form9_rechn_volumenstrom As Single
        Dim form9_rechn_alphawert As Single
        Dim form9_wirkl_massenstrom As Single
        Dim form9_wirkl_volumenstrom As Single
        Dim form9_wirkl_alphawert As Single
        Dim form9_ueberdruck_eintritt As Single
        Dim form9_max_zeta_eintritt As Single
        Dim form9_max_le_de_eintritt As Single
        Dim form9_max_le_eintritt As Single
        Dim form9_drohr_eintritt As Single
        Dim form9_drohr_austritt As Single
        Dim form9_ueberdruck_austritt As Single
        Dim form9_pamax_b_20 As Single
        Dim form9_pfabanormal As Single
        Dim form9_pfabaverstaerkt As Single
        Dim form9_reaktionsk_eintritt As Single
        Dim form9_reaktionsk_austritt As Single
        'Schallpegel
        Dim form9_lwaa As Single '    dB(A)   Schallleistungspegel bei max ÜberdruckAngabe des A-bewerteten, oktavbandbezogenen Schallleistungspegels in [dB(A)]
        Dim form9_lpaa As Single '    dB(A)   Schalldruckpegel bei max ÜberdruckAngabe des A-bewerteten Schalldruckpegels in [dB(A)]
        Dim form9_lwi As Single
        Dim form9_lwi500 As Single
        Dim form9_lwi1000 As Single
        Dim form9_lwi2000 As Single
        Dim form9_lwi4000 As Single
        Dim form9_lwi8000 As Single
        Dim form9_lwa500 As Single
        Dim form9_lwa1000 As Single
        Dim form9_lwa2000 As Single
        Dim form9_lwa4000 As Single
        Dim form9_lwa8000 As Single
        Dim form9_lwaa500 As Single
        Dim form9_lwaa1000 As Single
        Dim form9_lwaa2000 As Single
        Dim form9_lwaa4000 As Single
        Dim form9_lwaa8000 As Single
        Dim form9_lp30 As Single '    dB(A)   Schalldruck bei 0.3*Kv Luftdurchsatzwert
        Dim form9_lp1 As Single '    dB(A)   Schalldruck bei 1.0*Kv Luftdurchsatzwert
        'Entwicklung12.5.98
        Dim form9_druckverl_eintritt_b As Single
        Dim form9_druckverl_eintritt_p As Single
        Dim form9_teintritt_sattdampf As Single
        Dim form9_zeta_eintritt As Single
        Dim form9_zeta_austritt As Single
        Dim form9_ta As Single ' für die Berechnung erforderliche absolute Temperatur

        Dim form9_formel As Single
        Dim form9_f01 As Single
        Dim form9_f02 As Single
        Dim form9_f03 As Single
        Dim form9_f04 As Single
        Dim form9_f05 As Single
        Dim form9_f06 As Single
        Dim form9_f07 As Single
        Dim form9_f08 As Single
        Dim form9_f09 As Single
        Dim form9_f10 As Single
        Dim form9_f11 As Single
        Dim form9_f12 As Single
        Dim form9_f13 As Single
        Dim form9_f14 As Single
        Dim form9_f15 As Single
        Dim form9_f16 As Single
        Dim form9_f17 As Single
        Dim form9_f18 As Single
        Dim form9_f19 As Single
        Dim form9_f20 As Single
        Dim form9_f650_bereich As String '  Bereich 1 Bereich 2
        Dim form9_f650_formel89 As String
        Dim EndAus_sm_mat_code As String
        Dim EndAus_sm_mat_code_text As String
        Dim EndAus_sm_mat_body As String
        Dim EndAus_sm_mat_bonnet As String
        Dim EndAus_sm_mat_nozzle As String
        Dim EndAus_sm_mat_disc As String
        Dim EndAus_sm_mat_bellows As String
        Dim EndAus_sm_mat_spring As String
        Dim EndAus_sm_mat_eflange As String
        Dim EndAus_sm_mat_egew As String
        Dim EndAus_sm_mat_aflange As String
        Dim EndAus_sm_mat_agew As String
        Dim EndAus_sm_mat_code_Unicode() As Byte
        Dim EndAus_sm_mat_code_text_Unicode() As Byte
        Dim EndAus_sm_mat_body_Unicode() As Byte
        Dim EndAus_sm_mat_bonnet_Unicode() As Byte
        Dim EndAus_sm_mat_nozzle_Unicode() As Byte
        Dim EndAus_sm_mat_disc_Unicode() As Byte
        Dim EndAus_sm_mat_bellows_Unicode() As Byte
        Dim EndAus_sm_mat_spring_Unicode() As Byte
        Dim EndAus_sm_mat_eflange_Unicode() As Byte
        Dim EndAus_sm_mat_egew_Unicode() As Byte
        Dim EndAus_sm_mat_aflange_Unicode() As Byte
        Dim EndAus_sm_mat_agew_Unicode() As Byte
        Dim EndAus_sm_special_faltenbalg As Integer

        Dim EndAus_sm_Sonderheit1 As String
        Dim EndAus_sm_Sonderheit2 As String
        Dim EndAus_sm_Sonderheit3 As String
        Dim EndAus_sm_Sonderheit4 As String
        Dim EndAus_sm_Sonderheit5 As String
        Dim EndAus_sm_Sonderheit6 As String
        Dim EndAus_sm_Sonderheit7 As String
        Dim EndAus_sm_Sonderheit8 As String
        Dim EndAus_sm_iSonderheit1 As Integer
        Dim EndAus_sm_iSonderheit2 As Integer
        Dim EndAus_sm_iSonderheit3 As Integer
        Dim EndAus_sm_iSonderheit4 As Integer
        Dim EndAus_sm_iSonderheit5 As Integer
        Dim EndAus_sm_iSonderheit6 As Integer
        Dim EndAus_sm_iSonderheit7 As Integer
        Dim EndAus_sm_iSonderheit8 As Integer
        Dim EndAus_sm_Sonderheit1_Unicode() As Byte
        Dim EndAus_sm_Sonderheit2_Unicode() As Byte
        Dim EndAus_sm_Sonderheit3_Unicode() As Byte
        Dim EndAus_sm_Sonderheit4_Unicode() As Byte
        Dim EndAus_sm_Sonderheit5_Unicode() As Byte
        Dim EndAus_sm_Sonderheit6_Unicode() As Byte
        Dim EndAus_sm_Sonderheit7_Unicode() As Byte
        Dim EndAus_sm_Sonderheit8_Unicode() As Byte

        '*************************************************************************************
        '**********************************************************************
        '********************************************************************************************************
        '********************* Kraftmessdose ********************************************************************
        '********************************************************************************************************
        '********************************************************************************************************
        'Für die Kraftmessdose wird der Einfachheit halber die Einheit Bar benutzt
        '**********************************************************************************************************
        '******************************** 16,7 ********************************************************************
        '********************************************************************************************************
        '********************************************************************************************************
        '********************** Fenster 21 Ventilgröße und Einheiten ********************************************
        '********************************************************************************************************
        '********************************************************************************************************
        Dim form21_unit() As Integer
        Dim form21_stutzeneintritt As Integer
        Dim form21_werte1() As Single
        '********************************************************************************************************
        '********************************************************************************************************
        '*****************************   Fenster 27     *********************************************************
        '********************************************************************************************************
        '********************************************************************************************************


        Dim form27_werte1() As Single
        Dim form27_qmerfblock As Single
        Dim form27_qverfblock As Single
        ''' <summary>
        ''' The stored lift has its own _Min and _Max fields. Nothing in this structure keeps the
        ''' value between them.
        ''' </summary>
        Dim form27_HubblockInMM As Single
        Dim form27_HubblockInMM_Min As Single
        Dim form27_HubblockInMM_Max As Single
        Dim form27_m_oder_v As Integer '1 = Integer, 0 = Float
        Dim form27_qm_oder_hub As Integer
        Dim form27_rechn_massenstrom_norm As Single
        Dim form27_rechn_volumenstrom_norm As Single
        Dim form27_vorh_querschnitt As Single
        Dim form27_erf_querschnitt As Single
        Dim form27_rechn_massenstrom As Single
        Dim form27_rechn_volumenstrom As Single
        Dim form27_rechn_alphawert As Single
        Dim form27_wirkl_massenstrom As Single
        Dim form27_wirkl_volumenstrom As Single
        Dim form27_wirkl_alphawert As Single
        Dim form27_ueberdruck_eintritt As Single
        Dim form27_max_zeta_eintritt As Single
        Dim form27_max_le_de_eintritt As Single
        Dim form27_max_le_eintritt As Single
        Dim form27_drohr_eintritt As Single
        Dim form27_drohr_austritt As Single
        Dim form27_ueberdruck_austritt As Single
        Dim form27_pamax_b_20 As Single
        Dim form27_pfabanormal As Single
        Dim form27_pfabaverstaerkt As Single
        Dim form27_reaktionsk_eintritt As Single
        Dim form27_reaktionsk_austritt As Single
        'Schallpegel
        Dim form27_lwaa As Single '    dB(A)   Schallleistungspegel bei max ÜberdruckAngabe des A-bewerteten, oktavbandbezogenen Schallleistungspegels in [dB(A)]
        Dim form27_lpaa As Single '    dB(A)   Schalldruckpegel bei max ÜberdruckAngabe des A-bewerteten Schalldruckpegels in [dB(A)]
        Dim form27_lwi As Single
        Dim form27_lwi500 As Single
        Dim form27_lwi1000 As Single
        Dim form27_lwi2000 As Single
        Dim form27_lwi4000 As Single
        Dim form27_lwi8000 As Single
        Dim form27_lwa500 As Single
        Dim form27_lwa1000 As Single
        Dim form27_lwa2000 As Single
        Dim form27_lwa4000 As Single
        Dim form27_lwa8000 As Single
        Dim form27_lwaa500 As Single
        Dim form27_lwaa1000 As Single
        Dim form27_lwaa2000 As Single
        Dim form27_lwaa4000 As Single
        Dim form27_lwaa8000 As Single
        Dim form27_lp30 As Single '    dB(A)   Schalldruck bei 0.3*Kv Luftdurchsatzwert
        Dim form27_lp1 As Single '    dB(A)   Schalldruck bei 1.0*Kv Luftdurchsatzwert
        'Entwicklung12.5.98
        Dim form27_druckverl_eintritt_b As Single
        Dim form27_druckverl_eintritt_p As Single
        Dim form27_teintritt_sattdampf As Single
        Dim form27_zeta_eintritt As Single
        Dim form27_zeta_austritt As Single
        Dim form27_ta As Single ' für die Berechnung erforderliche absolute Temperatur

        Dim form27_formel As Single
        Dim form27_f01 As Single
        Dim form27_f02 As Single
        Dim form27_f03 As Single
        Dim form27_f04 As Single
        Dim form27_f05 As Single
        Dim form27_f06 As Single
        Dim form27_f07 As Single
        Dim form27_f08 As Single
        Dim form27_f09 As Single
        Dim form27_f10 As Single
        Dim form27_f11 As Single
        Dim form27_f12 As Single
        Dim form27_f13 As Single
        Dim form27_f14 As Single
        Dim form27_f15 As Single
        Dim form27_f16 As Single
        Dim form27_f17 As Single
        Dim form27_f18 As Single
        Dim form27_f19 As Single
        Dim form27_f20 As Single
        Dim form27_f650_bereich As String '  Bereich 1 Bereich 2
        Dim form27_f650_formel89 As String
        '19.8.2016 Erweiterung
        Dim form28_unit() As Integer
        Dim form28_werte1() As Single
        Dim form28_bmethode As Integer '0 = Firmenmethode, 1 = Excel Tabelle
        Dim form28_bmethodewas As Integer

        ''' <summary>
        ''' Unlike the other SP_ texts, SP_Massbild has no byte buffer, so only the string carries
        ''' it.
        ''' </summary>
        Dim SP_Massbild As String '  Enthält am Ende den muss B-Namen, z.B."180 mm V2.1.1 DN2 DN15"
        Dim SP_VentilMenge As String
        Dim SP_VentilSerie As String
        Dim SP_VentilHaube As String
        Dim SP_VentilAusfuehrung As String
        Dim SP_StellringGewaehlt As String
        Dim SP_VentilDS As String
        ''' <summary>
        ''' The PN text gets the smallest SP_ buffer, 9 bytes, compared with 11 bytes for most of
        ''' its neighbours.
        ''' </summary>
        Dim SP_VentilPN As String

        Dim SP_VentilClass_E As String

        Dim SP_VentilSKB As String
        Dim SP_VentilDNE As String

        Dim SP_VentilDNA As String

        Dim SP_GewindeTextEintritt As String ' Für das Ausgabeformular geändert w. 12.12.2016
        Dim SP_GewindeTextAustritt As String ' Für das Ausgabeformular geändert w. 12.12.2016

        Dim SP_Seat As String
        Dim SP_Cap As String
        Dim SP_FlangeE As String
        Dim SP_VentilMenge_Unicode() As Byte
        Dim SP_VentilSerie_Unicode() As Byte
        Dim SP_VentilHaube_Unicode() As Byte
        Dim SP_VentilAusfuehrung_Unicode() As Byte
        Dim SP_StellringGewaehlt_Unicode() As Byte
        Dim SP_VentilDS_Unicode() As Byte
        Dim SP_VentilPN_Unicode() As Byte
        Dim SP_VentilClass_E_Unicode() As Byte
        Dim SP_VentilSKB_Unicode() As Byte
        Dim SP_VentilDNE_Unicode() As Byte
        Dim SP_VentilDNA_Unicode() As Byte
        Dim SP_GewindeTextEintritt_Unicode() As Byte
        Dim SP_GewindeTextAustritt_Unicode() As Byte
        Dim SP_Seat_Unicode() As Byte
        Dim SP_Cap_Unicode() As Byte
        Dim SP_FlangeE_Unicode() As Byte

        '********************************* Angaben für die Ventilabmessungen in zoll kg und lbs werden in V3.S.5 ausgegeben
        Dim SP_Abmasse_A_inch As String
        ''' <summary>
        ''' Inch and mm texts are stored side by side and are not derived from each other here. As a
        ''' check, 7 5/8 in is 193.675 mm.
        ''' </summary>
        Dim SP_Abmasse_B_inch As String '' "7 5/8 in", "160 mm"
        Dim SP_Abmasse_C_inch As String '' "3 1/4 in",
        Dim SP_Abmasse_S_inch As String '' "14 7/8 in",
        Dim SP_Abmasse_Gewicht_Lbs As String '' "18 7/8 lbs", "110 kg"
        Dim SP_Abmasse_A_inch_Unicode() As Byte
        Dim SP_Abmasse_B_inch_Unicode() As Byte
        Dim SP_Abmasse_C_inch_Unicode() As Byte
        Dim SP_Abmasse_S_inch_Unicode() As Byte
        Dim SP_Abmasse_Gewicht_Lbs_Unicode() As Byte
        '********* das gleiche in Metrisch
        Dim SP_Abmasse_A_mm As String
        Dim SP_Abmasse_B_mm As String '' "7 5/8 in", "160 mm"
        Dim SP_Abmasse_C_mm As String '' "3 1/4 in",
        Dim SP_Abmasse_S_mm As String '' "14 7/8 in",
        Dim SP_Abmasse_Gewicht_kg As String '' "18 7/8 lbs", "110 kg"
        Dim SP_Abmasse_A_mm_Unicode() As Byte
        Dim SP_Abmasse_B_mm_Unicode() As Byte
        Dim SP_Abmasse_C_mm_Unicode() As Byte
        Dim SP_Abmasse_S_mm_Unicode() As Byte
        Dim SP_Abmasse_Gewicht_kg_Unicode() As Byte
        '21.5.2015 Für Metrische Größen im Schaubild
        Dim SP_Abmasse_v_0_mm As String
        Dim SP_Abmasse_v_1_mm As String
        Dim SP_Abmasse_v_2_mm As String
        Dim SP_Abmasse_v_3_mm As String
        Dim SP_Abmasse_v_4_mm As String
        Dim SP_Abmasse_v_5_mm As String
        Dim SP_Abmasse_v_6_mm As String
        Dim SP_Abmasse_v_H_mm As String
        Dim SP_Abmasse_v_kH_mm As String
        Dim SP_Abmasse_v_x_mm As String
        Dim SP_Abmasse_v_PN As String
        Dim SP_Abmasse_v_masse_kg As String
        Dim SP_Abmasse_v_0_mm_Unicode() As Byte
        Dim SP_Abmasse_v_1_mm_Unicode() As Byte
        Dim SP_Abmasse_v_2_mm_Unicode() As Byte
        Dim SP_Abmasse_v_3_mm_Unicode() As Byte
        Dim SP_Abmasse_v_4_mm_Unicode() As Byte
        Dim SP_Abmasse_v_5_mm_Unicode() As Byte
        Dim SP_Abmasse_v_6_mm_Unicode() As Byte
        Dim SP_Abmasse_v_H_mm_Unicode() As Byte
        Dim SP_Abmasse_v_kH_mm_Unicode() As Byte
        Dim SP_Abmasse_v_x_mm_Unicode() As Byte
        Dim SP_Abmasse_v_PN_Unicode() As Byte
        Dim SP_Abmasse_v_masse_kg_Unicode() As Byte
        '********* Anschluss E *****************************************************************
        Dim SP_Anschluss_E_Anschlussart As String
        Dim SP_Anschluss_E_Nennweite As String
        Dim SP_Anschluss_E_Class As String
        Dim SP_Anschluss_E_Flanschausfuehrung As String
        Dim SP_Anschluss_E_Anschlussart_Unicode() As Byte
        Dim SP_Anschluss_E_Nennweite_Unicode() As Byte
        Dim SP_Anschluss_E_Class_Unicode() As Byte
        Dim SP_Anschluss_E_Flanschausfuehrung_Unicode() As Byte
        '********* Anschluss A *****************************************************************

        Dim SP_Anschluss_A_Anschlussart As String
        Dim SP_Anschluss_A_Nennweite As String
        Dim SP_Anschluss_A_Class As String
        Dim SP_Anschluss_A_Flanschausfuehrung As String
        Dim SP_Anschluss_A_Anschlussart_Unicode() As Byte
        Dim SP_Anschluss_A_Nennweite_Unicode() As Byte
        Dim SP_Anschluss_A_Class_Unicode() As Byte
        Dim SP_Anschluss_A_Flanschausfuehrung_Unicode() As Byte
        '********* Konstruktion am Ventil ******************************************************
        Dim SP_Konstruktion_SKB As String
        Dim SP_Konstruktion_Faltenbalg As String
        Dim SP_Konstruktion_Kappe As String '   16.12.2015 String '   wird in form1_VentilBez eingegeben wird
        Dim SP_Konstruktion_Sitz As String '   16.12.2015 String '   wird in form1_VentilBez eingegeben wird
        Dim SP_Konstruktion_SKB_Unicode() As Byte
        Dim SP_Konstruktion_Faltenbalg_Unicode() As Byte
        Dim SP_Konstruktion_Kappe_Unicode() As Byte
        Dim SP_Konstruktion_Sitz_Unicode() As Byte
        Dim SP_VentilBezEndauslegung As String
        Dim SP_VentilBezEndauslegung_Unicode() As Byte


        Dim form2_pberechnen As Single
        Dim form2_peigengegendruck As Single
        ''' <summary>
        ''' A cross-section in inch units is in square inches. 1 in2 is 645.16 mm2, so 0.5 in2 is
        ''' 322.58 mm2.
        ''' </summary>
        Dim form9_vorh_querschnitt_a0api_zoll As Single
        Dim form9_vorh_querschnitt_a0ist_zoll As Single
        Dim form27_vorh_querschnitt_a0api_zoll As Single
        Dim form27_vorh_querschnitt_a0ist_zoll As Single
        Dim Ergebnis_vorh_querschnitt_a0api_zoll As Single
        Dim Ergebnis_vorh_querschnitt_a0ist_zoll As Single
        Dim form27_Hubblock30ProzentinMM As Single
        'Neue Variable form9_pwl, form9_pslr, form27_pwl, form27_pslr
        Dim form9_pwl As Single
        Dim form9_pslr As Single
        Dim form27_pwl As Single
        Dim form27_pslr As Single
        Dim Ergebnis_pwl As Single
        Dim Ergebnis_pslr As Single
        Dim Ergebnis_lp30At As Single
        Dim Ergebnis_lp1At As Single
        Dim form27_lp30At As Single
        Dim form27_lp1At As Single
        Dim form9_lp30At As Single
        Dim form9_lp1At As Single


        Dim SingleDummy021 As Single
        Dim SingleDummy022 As Single
        Dim SingleDummy023 As Single
        Dim SingleDummy024 As Single
        Dim SingleDummy025 As Single
        Dim SingleDummy026 As Single
        Dim SingleDummy027 As Single
        Dim SingleDummy028 As Single
        Dim SingleDummy029 As Single
        Dim SingleDummy030 As Single
        Dim SingleDummy031 As Single
        Dim SingleDummy032 As Single
        Dim SingleDummy033 As Single
        Dim SingleDummy034 As Single
        Dim SingleDummy035 As Single
        Dim SingleDummy036 As Single
        Dim SingleDummy037 As Single
        Dim SingleDummy038 As Single
        Dim SingleDummy039 As Single
        Dim SingleDummy040 As Single
        Dim SingleDummy041 As Single
        Dim SingleDummy042 As Single
        Dim SingleDummy043 As Single
        Dim SingleDummy044 As Single
        Dim SingleDummy045 As Single
        Dim SingleDummy046 As Single
        Dim SingleDummy047 As Single
        Dim SingleDummy048 As Single
        Dim SingleDummy049 As Single
        Dim SingleDummy050 As Single
        Dim SingleDummy051 As Single
        Dim SingleDummy052 As Single
        Dim SingleDummy053 As Single
        Dim SingleDummy054 As Single
        Dim SingleDummy055 As Single
        Dim SingleDummy056 As Single
        Dim SingleDummy057 As Single
        Dim SingleDummy058 As Single
        Dim SingleDummy059 As Single
        Dim SingleDummy060 As Single
        Dim SingleDummy061 As Single
        Dim SingleDummy062 As Single
        Dim SingleDummy063 As Single
        Dim SingleDummy064 As Single
        Dim SingleDummy065 As Single
        Dim SingleDummy066 As Single
        Dim SingleDummy067 As Single
        Dim SingleDummy068 As Single
        Dim SingleDummy069 As Single
        Dim SingleDummy070 As Single
        Dim SingleDummy071 As Single
        Dim SingleDummy072 As Single
        Dim SingleDummy073 As Single
        Dim SingleDummy074 As Single
        Dim SingleDummy075 As Single
        Dim SingleDummy076 As Single
        Dim SingleDummy077 As Single
        Dim SingleDummy078 As Single
        Dim SingleDummy079 As Single
        Dim SingleDummy080 As Single
        Dim SingleDummy081 As Single
        Dim SingleDummy082 As Single
        Dim SingleDummy083 As Single
        Dim SingleDummy084 As Single
        Dim SingleDummy085 As Single
        Dim SingleDummy086 As Single
        Dim SingleDummy087 As Single
        Dim SingleDummy088 As Single
        Dim SingleDummy089 As Single
        Dim SingleDummy090 As Single
        Dim SingleDummy091 As Single
        Dim SingleDummy092 As Single
        Dim SingleDummy093 As Single
        Dim SingleDummy094 As Single
        Dim SingleDummy095 As Single
        Dim SingleDummy096 As Single
        Dim SingleDummy097 As Single
        Dim SingleDummy098 As Single
        Dim SingleDummy099 As Single
        Dim SingleDummy100 As Single

        ''' <summary>
        ''' Unit codes for form2_pberechnen and form2_peigengegendruck, declared apart from the
        ''' other form2_u_ fields.
        ''' </summary>
        Dim form2_u_pberechnen As Integer
        Dim form2_u_peigengegendruck As Integer

        Dim form9_peigengegendruck_status As Integer
        Dim form27_peigengegendruck_status As Integer
        Dim Ergebnis_peigengegendruck_status As Integer
        Dim form1_VentilOptimal As Integer
        Dim druopt_AusgabeStroemungsquerschnitt As Integer
        Dim form2_Ueberkritisch_Dampf_ASME As Integer
        Dim form9_VentilDurchFlaechenvergleich As Integer
        Dim IntegerDummy009 As Integer
        Dim IntegerDummy010 As Integer
        Dim IntegerDummy011 As Integer
        Dim IntegerDummy012 As Integer
        Dim IntegerDummy013 As Integer
        Dim IntegerDummy014 As Integer
        Dim IntegerDummy015 As Integer
        Dim IntegerDummy016 As Integer
        Dim IntegerDummy017 As Integer
        Dim IntegerDummy018 As Integer
        Dim IntegerDummy019 As Integer
        Dim IntegerDummy020 As Integer
        Dim IntegerDummy021 As Integer
        Dim IntegerDummy022 As Integer
        Dim IntegerDummy023 As Integer
        Dim IntegerDummy024 As Integer
        Dim IntegerDummy025 As Integer
        Dim IntegerDummy026 As Integer
        Dim IntegerDummy027 As Integer
        Dim IntegerDummy028 As Integer
        Dim IntegerDummy029 As Integer
        Dim IntegerDummy030 As Integer
        Dim IntegerDummy031 As Integer
        Dim IntegerDummy032 As Integer
        Dim IntegerDummy033 As Integer
        Dim IntegerDummy034 As Integer
        Dim IntegerDummy035 As Integer
        Dim IntegerDummy036 As Integer
        Dim IntegerDummy037 As Integer
        Dim IntegerDummy038 As Integer
        Dim IntegerDummy039 As Integer
        Dim IntegerDummy040 As Integer
        Dim IntegerDummy041 As Integer
        Dim IntegerDummy042 As Integer
        Dim IntegerDummy043 As Integer
        Dim IntegerDummy044 As Integer
        Dim IntegerDummy045 As Integer
        Dim IntegerDummy046 As Integer
        Dim IntegerDummy047 As Integer
        Dim IntegerDummy048 As Integer
        Dim IntegerDummy049 As Integer
        Dim IntegerDummy050 As Integer
        Dim IntegerDummy051 As Integer
        Dim IntegerDummy052 As Integer
        Dim IntegerDummy053 As Integer
        Dim IntegerDummy054 As Integer
        Dim IntegerDummy055 As Integer
        Dim IntegerDummy056 As Integer
        Dim IntegerDummy057 As Integer
        Dim IntegerDummy058 As Integer
        Dim IntegerDummy059 As Integer
        Dim IntegerDummy060 As Integer
        Dim IntegerDummy061 As Integer
        Dim IntegerDummy062 As Integer
        Dim IntegerDummy063 As Integer
        Dim IntegerDummy064 As Integer
        Dim IntegerDummy065 As Integer
        Dim IntegerDummy066 As Integer
        Dim IntegerDummy067 As Integer
        Dim IntegerDummy068 As Integer
        Dim IntegerDummy069 As Integer
        Dim IntegerDummy070 As Integer
        Dim IntegerDummy071 As Integer
        Dim IntegerDummy072 As Integer
        Dim IntegerDummy073 As Integer
        Dim IntegerDummy074 As Integer
        Dim IntegerDummy075 As Integer
        Dim IntegerDummy076 As Integer
        Dim IntegerDummy077 As Integer
        Dim IntegerDummy078 As Integer
        Dim IntegerDummy079 As Integer
        Dim IntegerDummy080 As Integer
        Dim IntegerDummy081 As Integer
        Dim IntegerDummy082 As Integer
        Dim IntegerDummy083 As Integer
        Dim IntegerDummy084 As Integer
        Dim IntegerDummy085 As Integer
        Dim IntegerDummy086 As Integer
        Dim IntegerDummy087 As Integer
        Dim IntegerDummy088 As Integer
        Dim IntegerDummy089 As Integer
        Dim IntegerDummy090 As Integer
        Dim IntegerDummy091 As Integer
        Dim IntegerDummy092 As Integer
        Dim IntegerDummy093 As Integer
        Dim IntegerDummy094 As Integer
        Dim IntegerDummy095 As Integer
        Dim IntegerDummy096 As Integer
        Dim IntegerDummy097 As Integer
        Dim IntegerDummy098 As Integer
        Dim IntegerDummy099 As Integer
        Dim IntegerDummy100 As Integer


        ''' <summary>
        ''' Belongs with the sm material fields even though it is declared after the dummy fields.
        ''' Initialize sizes its buffer to 81 bytes along with the others.
        ''' </summary>
        Dim EndAus_sm_mat_hubhilfe As String
        Dim EndAus_sm_mat_hubhilfe_unicode() As Byte

        Dim StringDummy002 As String
        Dim StringDummy003 As String
        Dim StringDummy004 As String
        Dim StringDummy005 As String
        Dim StringDummy006 As String
        Dim StringDummy007 As String
        Dim StringDummy008 As String
        Dim StringDummy009 As String
        Dim StringDummy010 As String
        Dim StringDummy011 As String
        Dim StringDummy012 As String
        Dim StringDummy013 As String
        Dim StringDummy014 As String
        Dim StringDummy015 As String
        Dim StringDummy016 As String
        Dim StringDummy017 As String
        Dim StringDummy018 As String
        Dim StringDummy019 As String
        Dim StringDummy020 As String
        Dim StringDummy021 As String
        Dim StringDummy022 As String
        Dim StringDummy023 As String
        Dim StringDummy024 As String
        Dim StringDummy025 As String
        Dim StringDummy026 As String
        Dim StringDummy027 As String
        Dim StringDummy028 As String
        Dim StringDummy029 As String
        Dim StringDummy030 As String
        Dim StringDummy031 As String
        Dim StringDummy032 As String
        Dim StringDummy033 As String
        Dim StringDummy034 As String
        Dim StringDummy035 As String
        Dim StringDummy036 As String
        Dim StringDummy037 As String
        Dim StringDummy038 As String
        Dim StringDummy039 As String
        Dim StringDummy040 As String
        Dim StringDummy041 As String
        Dim StringDummy042 As String
        Dim StringDummy043 As String
        Dim StringDummy044 As String
        Dim StringDummy045 As String
        Dim StringDummy046 As String
        Dim StringDummy047 As String
        Dim StringDummy048 As String
        Dim StringDummy049 As String
        Dim StringDummy050 As String
        Dim StringDummy051 As String
        Dim StringDummy052 As String
        Dim StringDummy053 As String
        Dim StringDummy054 As String
        Dim StringDummy055 As String
        Dim StringDummy056 As String
        Dim StringDummy057 As String
        Dim StringDummy058 As String
        Dim StringDummy059 As String
        Dim StringDummy060 As String
        Dim StringDummy061 As String
        Dim StringDummy062 As String
        Dim StringDummy063 As String
        Dim StringDummy064 As String
        Dim StringDummy065 As String
        Dim StringDummy066 As String
        Dim StringDummy067 As String
        Dim StringDummy068 As String
        Dim StringDummy069 As String
        Dim StringDummy070 As String
        Dim StringDummy071 As String
        Dim StringDummy072 As String
        Dim StringDummy073 As String
        Dim StringDummy074 As String
        Dim StringDummy075 As String
        Dim StringDummy076 As String
        Dim StringDummy077 As String
        Dim StringDummy078 As String
        Dim StringDummy079 As String
        Dim StringDummy080 As String
        Dim StringDummy081 As String
        Dim StringDummy082 As String
        Dim StringDummy083 As String
        Dim StringDummy084 As String
        Dim StringDummy085 As String
        Dim StringDummy086 As String
        Dim StringDummy087 As String
        Dim StringDummy088 As String
        Dim StringDummy089 As String
        Dim StringDummy090 As String
        Dim StringDummy091 As String
        Dim StringDummy092 As String
        Dim StringDummy093 As String
        Dim StringDummy094 As String
        Dim StringDummy095 As String
        Dim StringDummy096 As String
        Dim StringDummy097 As String
        Dim StringDummy098 As String
        Dim StringDummy099 As String
        Dim StringDummy100 As String

        ''' <summary>
        ''' Sizes every array field of the record. In Visual Basic the number in ReDim is the upper
        ''' bound, not the count, so ReDim x(160) gives 161 elements, indices 0 to 160. ReDim
        ''' without Preserve replaces each array with a new zero-filled one, so calling this a
        ''' second time discards everything held in these buffers. Copies taken earlier keep
        ''' pointing at the old arrays. Scalar and string fields are not touched: numbers, flags and
        ''' strings keep whatever they held before the call. Until this runs, every array field is
        ''' Nothing and indexing it throws NullReferenceException. Call it on a variable or field
        ''' such as bauV3 itself. Called on a copy returned by a function or property, the new
        ''' arrays land in a temporary value and are lost.
        ''' </summary>
        Public Sub Initialize()
            ' The only Single array sized here apart from the window value arrays. 52 entries,
            ' indices 0 to 51.
            ReDim AusgabeUnit(51)
            ' Eleven order and project text buffers of 161 bytes each. A buffer never grows.
            ' Indexing past 160 throws IndexOutOfRangeException, and copying more than 161 bytes
            ' in with Array.Copy or Buffer.BlockCopy throws ArgumentException.
            ReDim form1_Kunde_Unicode(160)
            ReDim form1_AnlageProjekt_Unicode(160)
            ReDim form1_AngebotKommission_Unicode(160)
            ReDim form1_AnfrageBestellNr_Unicode(160)
            ReDim form1_Abnahme_Unicode(160)
            ReDim form1_Auslieferungstermin_Unicode(160)
            ReDim form1_KomponentenNr_Unicode(160)
            ReDim form1_ProjektDummy2_Unicode(160)
            ReDim form1_ProjektDummy3_Unicode(160)
            ReDim form1_ProjektDummy4_Unicode(160)
            ReDim form1_ProjektDummy5_Unicode(160)
            ' Remark buffers get 321 bytes each, bound 320.
            ReDim form1_Bemerkung1_Unicode(320)
            ReDim form1_Bemerkung2_Unicode(320)
            ReDim form1_Bemerkung3_Unicode(320)
            ReDim form1_Bemerkung4_Unicode(320)
            ReDim form1_Bemerkung5_Unicode(320)
            ReDim form1_Bemerkung6_Unicode(320)
            ReDim form1_Bemerkung7_Unicode(320)
            ReDim form1_Bemerkung8_Unicode(320)

            ' 161 bytes for the module name and 3201 bytes for the combined name.
            ReDim ModulBezeichnungUnicode(160)
            ReDim ModulBezeichnungAlleUnicode(3200)
            ' Material code buffers are the smallest of their group: bound 4 gives 5 bytes,
            ' against 161 for the code text and 81 for each part material. The same sizes repeat
            ' for the sdin, vse and sm groups.
            ReDim EndAus_s_mat_code_Unicode(4)
            ReDim EndAus_s_mat_code_text_Unicode(160)
            ReDim EndAus_s_mat_body_Unicode(80)
            ReDim EndAus_s_mat_bonnet_Unicode(80)
            ReDim EndAus_s_mat_nozzle_Unicode(80)
            ReDim EndAus_s_mat_disc_Unicode(80)
            ReDim EndAus_s_mat_bellows_Unicode(80)
            ReDim EndAus_s_mat_spring_Unicode(80)
            ReDim EndAus_s_Sonderheit1_Unicode(160)
            ReDim EndAus_s_Sonderheit2_Unicode(160)
            ReDim EndAus_s_Sonderheit3_Unicode(160)
            ReDim EndAus_s_Sonderheit4_Unicode(160)
            ReDim EndAus_s_Sonderheit5_Unicode(160)
            ReDim EndAus_s_Sonderheit6_Unicode(160)
            ReDim EndAus_s_Sonderheit7_Unicode(160)
            ReDim EndAus_s_Sonderheit8_Unicode(160)

            ReDim EndAus_sdin_mat_code_Unicode(4)
            ReDim EndAus_sdin_mat_code_text_Unicode(160)
            ReDim EndAus_sdin_mat_body_Unicode(80)
            ReDim EndAus_sdin_mat_bonnet_Unicode(80)
            ReDim EndAus_sdin_mat_nozzle_Unicode(80)
            ReDim EndAus_sdin_mat_disc_Unicode(80)
            ReDim EndAus_sdin_mat_bellows_Unicode(80)
            ReDim EndAus_sdin_mat_spring_Unicode(80)
            ReDim EndAus_sdin_Sonderheit1_Unicode(160)
            ReDim EndAus_sdin_Sonderheit2_Unicode(160)
            ReDim EndAus_sdin_Sonderheit3_Unicode(160)
            ReDim EndAus_sdin_Sonderheit4_Unicode(160)
            ReDim EndAus_sdin_Sonderheit5_Unicode(160)
            ReDim EndAus_sdin_Sonderheit6_Unicode(160)
            ReDim EndAus_sdin_Sonderheit7_Unicode(160)
            ReDim EndAus_sdin_Sonderheit8_Unicode(160)

            ' The vse and sm groups add four flange and thread buffers that s and sdin lack, each
            ' 81 bytes.
            ReDim EndAus_vse_mat_code_Unicode(4)
            ReDim EndAus_vse_mat_code_text_Unicode(160)
            ReDim EndAus_vse_mat_body_Unicode(80)
            ReDim EndAus_vse_mat_bonnet_Unicode(80)
            ReDim EndAus_vse_mat_nozzle_Unicode(80)
            ReDim EndAus_vse_mat_disc_Unicode(80)
            ReDim EndAus_vse_mat_bellows_Unicode(80)
            ReDim EndAus_vse_mat_spring_Unicode(80)
            ReDim EndAus_vse_mat_eflange_Unicode(80)
            ReDim EndAus_vse_mat_egew_Unicode(80)
            ReDim EndAus_vse_mat_aflange_Unicode(80)
            ReDim EndAus_vse_mat_agew_Unicode(80)
            ReDim EndAus_vse_Sonderheit1_Unicode(160)
            ReDim EndAus_vse_Sonderheit2_Unicode(160)
            ReDim EndAus_vse_Sonderheit3_Unicode(160)
            ReDim EndAus_vse_Sonderheit4_Unicode(160)
            ReDim EndAus_vse_Sonderheit5_Unicode(160)
            ReDim EndAus_vse_Sonderheit6_Unicode(160)
            ReDim EndAus_vse_Sonderheit7_Unicode(160)
            ReDim EndAus_vse_Sonderheit8_Unicode(160)
            ReDim EndAus_sm_mat_code_Unicode(4)
            ReDim EndAus_sm_mat_code_text_Unicode(160)
            ReDim EndAus_sm_mat_body_Unicode(80)
            ReDim EndAus_sm_mat_bonnet_Unicode(80)
            ReDim EndAus_sm_mat_nozzle_Unicode(80)
            ReDim EndAus_sm_mat_disc_Unicode(80)
            ReDim EndAus_sm_mat_bellows_Unicode(80)
            ReDim EndAus_sm_mat_spring_Unicode(80)
            ReDim EndAus_sm_mat_eflange_Unicode(80)
            ReDim EndAus_sm_mat_egew_Unicode(80)
            ReDim EndAus_sm_mat_aflange_Unicode(80)
            ReDim EndAus_sm_mat_agew_Unicode(80)
            ' Visual Basic names are not case-sensitive, so the lower-case unicode in this name
            ' refers to the field declared with the same spelling.
            ReDim EndAus_sm_mat_hubhilfe_unicode(80)
            ReDim EndAus_sm_Sonderheit1_Unicode(160)
            ReDim EndAus_sm_Sonderheit2_Unicode(160)
            ReDim EndAus_sm_Sonderheit3_Unicode(160)
            ReDim EndAus_sm_Sonderheit4_Unicode(160)
            ReDim EndAus_sm_Sonderheit5_Unicode(160)
            ReDim EndAus_sm_Sonderheit6_Unicode(160)
            ReDim EndAus_sm_Sonderheit7_Unicode(160)
            ReDim EndAus_sm_Sonderheit8_Unicode(160)

            ' SP_ buffers are sized field by field, from 9 to 301 bytes. Check the bound here
            ' before filling one, since even neighbouring fields differ.
            ReDim SP_VentilMenge_Unicode(10)
            ReDim SP_VentilSerie_Unicode(10)
            ReDim SP_VentilHaube_Unicode(10)
            ReDim SP_VentilAusfuehrung_Unicode(10)
            ReDim SP_StellringGewaehlt_Unicode(10)
            ReDim SP_VentilDS_Unicode(10)
            ' Bound 8 gives 9 bytes, two fewer than the buffers around it.
            ReDim SP_VentilPN_Unicode(8)
            ReDim SP_VentilClass_E_Unicode(10)
            ReDim SP_VentilSKB_Unicode(10)
            ' Nominal size texts get 21 bytes each.
            ReDim SP_VentilDNE_Unicode(20)
            ReDim SP_VentilDNA_Unicode(20)
            ' Thread texts get 101 bytes each.
            ReDim SP_GewindeTextEintritt_Unicode(100)
            ReDim SP_GewindeTextAustritt_Unicode(100)
            ReDim SP_Seat_Unicode(10)
            ReDim SP_Cap_Unicode(10)
            ReDim SP_FlangeE_Unicode(10)
            ReDim SP_Abmasse_A_inch_Unicode(20)
            ReDim SP_Abmasse_B_inch_Unicode(20)
            ReDim SP_Abmasse_C_inch_Unicode(20)
            ReDim SP_Abmasse_S_inch_Unicode(20)
            ReDim SP_Abmasse_Gewicht_Lbs_Unicode(20)
            ReDim SP_Abmasse_A_mm_Unicode(20)
            ReDim SP_Abmasse_B_mm_Unicode(20)
            ReDim SP_Abmasse_C_mm_Unicode(20)
            ReDim SP_Abmasse_S_mm_Unicode(20)
            ReDim SP_Abmasse_Gewicht_kg_Unicode(20)
            ' Inlet and outlet connection texts get 61 bytes each.
            ReDim SP_Anschluss_E_Anschlussart_Unicode(60)
            ReDim SP_Anschluss_E_Nennweite_Unicode(60)
            ReDim SP_Anschluss_E_Class_Unicode(60)
            ReDim SP_Anschluss_E_Flanschausfuehrung_Unicode(60)

            ReDim SP_Anschluss_A_Anschlussart_Unicode(60)
            ReDim SP_Anschluss_A_Nennweite_Unicode(60)
            ReDim SP_Anschluss_A_Class_Unicode(60)
            ReDim SP_Anschluss_A_Flanschausfuehrung_Unicode(60)
            ReDim SP_Konstruktion_SKB_Unicode(100)
            ReDim SP_Konstruktion_Faltenbalg_Unicode(100)
            ReDim SP_Konstruktion_Kappe_Unicode(100)
            ReDim SP_Konstruktion_Sitz_Unicode(100)
            ' The largest SP_ buffer: 301 bytes, bound 300.
            ReDim SP_VentilBezEndauslegung_Unicode(300)
            ReDim SP_Abmasse_v_0_mm_Unicode(20)
            ReDim SP_Abmasse_v_1_mm_Unicode(20)
            ReDim SP_Abmasse_v_2_mm_Unicode(20)
            ReDim SP_Abmasse_v_3_mm_Unicode(20)
            ReDim SP_Abmasse_v_4_mm_Unicode(20)
            ReDim SP_Abmasse_v_5_mm_Unicode(20)
            ReDim SP_Abmasse_v_6_mm_Unicode(20)
            ReDim SP_Abmasse_v_H_mm_Unicode(20)
            ReDim SP_Abmasse_v_kH_mm_Unicode(20)
            ReDim SP_Abmasse_v_x_mm_Unicode(20)
            ReDim SP_Abmasse_v_PN_Unicode(20)
            ReDim SP_Abmasse_v_masse_kg_Unicode(20)

            ' Type and make texts get 321 bytes each, and medium names 161 bytes.
            ReDim form2_QSTypBezeichnungUnicode(320)
            ReDim form2_QSFabrikatUnicode(320)
            ReDim form3_MediumUnicode(160)
            ' Windows 3 to 6 each get a unit array and a value array of 31 entries, indices 0 to
            ' 30. Both arrays of a window therefore accept exactly the same indices, and index 31
            ' throws IndexOutOfRangeException.
            ReDim form3_unit(30)
            ReDim form3_werte1(30)
            ReDim form4_unit(30)
            ReDim form4_werte1(30)
            ReDim form5_unit(30)
            ReDim form5_werte1(30)
            ReDim form6_MediumUnicode(160)
            ReDim form6_unit(30)
            ReDim form6_werte1(30)

            ReDim form21_unit(30)
            ReDim form21_werte1(30)

            ' Window 27 gets only a value array. There is no form27 unit array to size.
            ReDim form27_werte1(30)

            ' 31 entries each, like the other windows.
            ReDim form28_unit(30)
            ReDim form28_werte1(30)
        End Sub
    End Structure

End Module
