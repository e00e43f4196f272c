Option Strict Off
Option Explicit On

Public Module GlobalBufferV4

    ''' <summary>
    ''' This is the single shared record for the whole program: every form reads and writes this one
    ''' module-level instance. All fields are Public with no checks, so nothing here keeps a string
    ''' and its byte buffer in step.
    ''' </summary>
    Public bau As gurkeV4
    '---- Mono (6.8) keeps the references inside a static structure this large up to date only when
    '---- the module's static data is two words larger than the structure (else a GC leaves bau's
    '---- arrays and strings dangling); these two fields give it that room. Nothing reads them.
    Private MonoPlatz1, MonoPlatz2 As Long

    ''' <summary>
    ''' Because of Serializable, every field takes part in runtime serialization, since none is
    ''' marked NonSerialized. That includes the spare Dummy members and the arrays at their current
    ''' lengths. Renaming a field or changing its type therefore changes the serialized form.
    ''' </summary>
    <Serializable()> _
Public Structure gurkeV4
        ''' <summary>
        ''' Call this before any array field is touched. Until then every Byte(), Integer() and
        ''' Single() member is Nothing, and indexing one throws a NullReferenceException. VB
        ''' structures cannot give instance fields initializers, so all sizes are set here rather
        ''' than on the declarations.
        ''' </summary>
        Sub Initialize()
            ' ReDim without Preserve creates 52 Singles at indices 0 to 51, all zero, and drops
            ' whatever the array held before.
            ReDim AusgabeUnit(51)                      'wird in v_start_Form1 erst wieder abgefragt beim Ladevorgang, in Unit_to_gurke wird dann wieder gesetzt
            ' An upper bound of 160 gives 161 bytes. Read as two-byte UTF-16, that holds 80
            ' characters with one byte left over. Writing past index 160 throws an
            ' IndexOutOfRangeException, and nothing here grows the buffer.
            form1_Kunde_Unicode = New Byte(160) {}
            form1_AnlageProjekt_Unicode = New Byte(160) {}
            form1_AngebotKommission_Unicode = New Byte(160) {}
            form1_AnfrageBestellNr_Unicode = New Byte(160) {}
            form1_Abnahme_Unicode = New Byte(160) {}
            form1_Auslieferungstermin_Unicode = New Byte(160) {}
            form1_KomponentenNr_Unicode = New Byte(160) {}
            form1_ProjektDummy2_Unicode = New Byte(160) {}
            form1_ProjektDummy3_Unicode = New Byte(160) {}
            form1_ProjektDummy4_Unicode = New Byte(160) {}
            form1_ProjektDummy5_Unicode = New Byte(160) {}
            ' The remark buffers have upper bound 320, which gives 321 bytes. That is twice the
            ' 160 bound of the project-field buffers, or 160 characters at two bytes each.
            form1_Bemerkung1_Unicode = New Byte(320) {}
            form1_Bemerkung2_Unicode = New Byte(320) {}
            form1_Bemerkung3_Unicode = New Byte(320) {}
            form1_Bemerkung4_Unicode = New Byte(320) {}
            form1_Bemerkung5_Unicode = New Byte(320) {}
            form1_Bemerkung6_Unicode = New Byte(320) {}
            form1_Bemerkung7_Unicode = New Byte(320) {}
            form1_Bemerkung8_Unicode = New Byte(320) {}
            ModulBezeichnungUnicode = New Byte(160) {}
            ' Upper bound 3200 gives 3201 bytes, twenty times the 160 bound of
            ' ModulBezeichnungUnicode.
            ModulBezeichnungAlleUnicode = New Byte(3200) {}
            ' Upper bound 4 gives 5 bytes. The mat_code buffer of every set (s, sdin, sep, vse,
            ' sm) has this size.
            EndAus_s_mat_code_Unicode = New Byte(4) {}
            EndAus_s_mat_code_text_Unicode = New Byte(160) {}
            ' Each component material buffer is 81 bytes, and the sizes are the same in all five
            ' sets.
            EndAus_s_mat_body_Unicode = New Byte(80) {}
            EndAus_s_mat_bonnet_Unicode = New Byte(80) {}
            EndAus_s_mat_nozzle_Unicode = New Byte(80) {}
            EndAus_s_mat_disc_Unicode = New Byte(80) {}
            EndAus_s_mat_bellows_Unicode = New Byte(80) {}
            EndAus_s_mat_spring_Unicode = New Byte(80) {}
            EndAus_s_Sonderheit1_Unicode = New Byte(160) {}
            EndAus_s_Sonderheit2_Unicode = New Byte(160) {}
            EndAus_s_Sonderheit3_Unicode = New Byte(160) {}
            EndAus_s_Sonderheit4_Unicode = New Byte(160) {}
            EndAus_s_Sonderheit5_Unicode = New Byte(160) {}
            EndAus_s_Sonderheit6_Unicode = New Byte(160) {}
            EndAus_s_Sonderheit7_Unicode = New Byte(160) {}
            EndAus_s_Sonderheit8_Unicode = New Byte(160) {}
            ' The sdin set repeats the s set exactly: a 5-byte code, a 161-byte code text, 81
            ' bytes per component and 161 bytes per Sonderheit.
            EndAus_sdin_mat_code_Unicode = New Byte(4) {}
            EndAus_sdin_mat_code_text_Unicode = New Byte(160) {}
            EndAus_sdin_mat_body_Unicode = New Byte(80) {}
            EndAus_sdin_mat_bonnet_Unicode = New Byte(80) {}
            EndAus_sdin_mat_nozzle_Unicode = New Byte(80) {}
            EndAus_sdin_mat_disc_Unicode = New Byte(80) {}
            EndAus_sdin_mat_bellows_Unicode = New Byte(80) {}
            EndAus_sdin_mat_spring_Unicode = New Byte(80) {}
            EndAus_sdin_Sonderheit1_Unicode = New Byte(160) {}
            EndAus_sdin_Sonderheit2_Unicode = New Byte(160) {}
            EndAus_sdin_Sonderheit3_Unicode = New Byte(160) {}
            EndAus_sdin_Sonderheit4_Unicode = New Byte(160) {}
            EndAus_sdin_Sonderheit5_Unicode = New Byte(160) {}
            EndAus_sdin_Sonderheit6_Unicode = New Byte(160) {}
            EndAus_sdin_Sonderheit7_Unicode = New Byte(160) {}
            EndAus_sdin_Sonderheit8_Unicode = New Byte(160) {}
            ' The sep set has the same sizes as the s and sdin sets.
            EndAus_sep_mat_code_Unicode = New Byte(4) {}
            EndAus_sep_mat_code_text_Unicode = New Byte(160) {}
            EndAus_sep_mat_body_Unicode = New Byte(80) {}
            EndAus_sep_mat_bonnet_Unicode = New Byte(80) {}
            EndAus_sep_mat_nozzle_Unicode = New Byte(80) {}
            EndAus_sep_mat_disc_Unicode = New Byte(80) {}
            EndAus_sep_mat_bellows_Unicode = New Byte(80) {}
            EndAus_sep_mat_spring_Unicode = New Byte(80) {}
            EndAus_sep_Sonderheit1_Unicode = New Byte(160) {}
            EndAus_sep_Sonderheit2_Unicode = New Byte(160) {}
            EndAus_sep_Sonderheit3_Unicode = New Byte(160) {}
            EndAus_sep_Sonderheit4_Unicode = New Byte(160) {}
            EndAus_sep_Sonderheit5_Unicode = New Byte(160) {}
            EndAus_sep_Sonderheit6_Unicode = New Byte(160) {}
            EndAus_sep_Sonderheit7_Unicode = New Byte(160) {}
            EndAus_sep_Sonderheit8_Unicode = New Byte(160) {}
            EndAus_vse_mat_code_Unicode = New Byte(4) {}
            EndAus_vse_mat_code_text_Unicode = New Byte(160) {}
            EndAus_vse_mat_body_Unicode = New Byte(80) {}
            EndAus_vse_mat_bonnet_Unicode = New Byte(80) {}
            EndAus_vse_mat_nozzle_Unicode = New Byte(80) {}
            EndAus_vse_mat_disc_Unicode = New Byte(80) {}
            EndAus_vse_mat_bellows_Unicode = New Byte(80) {}
            EndAus_vse_mat_spring_Unicode = New Byte(80) {}
            ' Only the vse and sm sets have the four buffers eflange, egew, aflange and agew, each
            ' 81 bytes.
            EndAus_vse_mat_eflange_Unicode = New Byte(80) {}
            EndAus_vse_mat_egew_Unicode = New Byte(80) {}
            EndAus_vse_mat_aflange_Unicode = New Byte(80) {}
            EndAus_vse_mat_agew_Unicode = New Byte(80) {}
            EndAus_vse_Sonderheit1_Unicode = New Byte(160) {}
            EndAus_vse_Sonderheit2_Unicode = New Byte(160) {}
            EndAus_vse_Sonderheit3_Unicode = New Byte(160) {}
            EndAus_vse_Sonderheit4_Unicode = New Byte(160) {}
            EndAus_vse_Sonderheit5_Unicode = New Byte(160) {}
            EndAus_vse_Sonderheit6_Unicode = New Byte(160) {}
            EndAus_vse_Sonderheit7_Unicode = New Byte(160) {}
            EndAus_vse_Sonderheit8_Unicode = New Byte(160) {}
            EndAus_sm_mat_code_Unicode = New Byte(4) {}
            EndAus_sm_mat_code_text_Unicode = New Byte(160) {}
            EndAus_sm_mat_body_Unicode = New Byte(80) {}
            EndAus_sm_mat_bonnet_Unicode = New Byte(80) {}
            EndAus_sm_mat_nozzle_Unicode = New Byte(80) {}
            EndAus_sm_mat_disc_Unicode = New Byte(80) {}
            EndAus_sm_mat_bellows_Unicode = New Byte(80) {}
            EndAus_sm_mat_spring_Unicode = New Byte(80) {}
            EndAus_sm_mat_eflange_Unicode = New Byte(80) {}
            EndAus_sm_mat_egew_Unicode = New Byte(80) {}
            EndAus_sm_mat_aflange_Unicode = New Byte(80) {}
            EndAus_sm_mat_agew_Unicode = New Byte(80) {}
            ' The hubhilfe buffer exists only in the sm set.
            EndAus_sm_mat_hubhilfe_unicode = New Byte(80) {}
            EndAus_sm_Sonderheit1_Unicode = New Byte(160) {}
            EndAus_sm_Sonderheit2_Unicode = New Byte(160) {}
            EndAus_sm_Sonderheit3_Unicode = New Byte(160) {}
            EndAus_sm_Sonderheit4_Unicode = New Byte(160) {}
            EndAus_sm_Sonderheit5_Unicode = New Byte(160) {}
            EndAus_sm_Sonderheit6_Unicode = New Byte(160) {}
            EndAus_sm_Sonderheit7_Unicode = New Byte(160) {}
            EndAus_sm_Sonderheit8_Unicode = New Byte(160) {}
            ' Upper bound 10 gives 11 bytes per buffer.
            SP_VentilMenge_Unicode = New Byte(10) {}
            SP_VentilSerie_Unicode = New Byte(10) {}
            SP_VentilHaube_Unicode = New Byte(10) {}
            SP_VentilAusfuehrung_Unicode = New Byte(10) {}
            SP_StellringGewaehlt_Unicode = New Byte(10) {}
            SP_VentilDS_Unicode = New Byte(10) {}
            ' Upper bound 8 gives 9 bytes, two fewer than the neighbouring SP buffers.
            SP_VentilPN_Unicode = New Byte(8) {}
            SP_VentilClass_E_Unicode = New Byte(10) {}
            SP_VentilSKB_Unicode = New Byte(10) {}
            ' Upper bound 20 gives 21 bytes for each of the DNE and DNA texts.
            SP_VentilDNE_Unicode = New Byte(20) {}
            SP_VentilDNA_Unicode = New Byte(20) {}
            ' Upper bound 100 gives 101 bytes for each thread text.
            SP_GewindeTextEintritt_Unicode = New Byte(100) {}
            SP_GewindeTextAustritt_Unicode = New Byte(100) {}
            SP_Seat_Unicode = New Byte(10) {}
            SP_Cap_Unicode = New Byte(10) {}
            SP_FlangeE_Unicode = New Byte(10) {}
            ' Each dimension buffer is 21 bytes, and the same holds for the mm and v_ dimension
            ' buffers below.
            SP_Abmasse_A_inch_Unicode = New Byte(20) {}
            SP_Abmasse_B_inch_Unicode = New Byte(20) {}
            SP_Abmasse_C_inch_Unicode = New Byte(20) {}
            SP_Abmasse_S_inch_Unicode = New Byte(20) {}
            SP_Abmasse_Gewicht_Lbs_Unicode = New Byte(20) {}
            SP_Abmasse_A_mm_Unicode = New Byte(20) {}
            SP_Abmasse_B_mm_Unicode = New Byte(20) {}
            SP_Abmasse_C_mm_Unicode = New Byte(20) {}
            SP_Abmasse_S_mm_Unicode = New Byte(20) {}
            SP_Abmasse_Gewicht_kg_Unicode = New Byte(20) {}
            ' Each connection text is 61 bytes, for the inlet (E) and outlet (A) fields alike.
            SP_Anschluss_E_Anschlussart_Unicode = New Byte(60) {}
            SP_Anschluss_E_Nennweite_Unicode = New Byte(60) {}
            SP_Anschluss_E_Class_Unicode = New Byte(60) {}
            SP_Anschluss_E_Flanschausfuehrung_Unicode = New Byte(60) {}
            SP_Anschluss_A_Anschlussart_Unicode = New Byte(60) {}
            SP_Anschluss_A_Nennweite_Unicode = New Byte(60) {}
            SP_Anschluss_A_Class_Unicode = New Byte(60) {}
            SP_Anschluss_A_Flanschausfuehrung_Unicode = New Byte(60) {}
            ' Each construction text is 101 bytes.
            SP_Konstruktion_SKB_Unicode = New Byte(100) {}
            SP_Konstruktion_Faltenbalg_Unicode = New Byte(100) {}
            SP_Konstruktion_Kappe_Unicode = New Byte(100) {}
            SP_Konstruktion_Sitz_Unicode = New Byte(100) {}
            ' Upper bound 300 gives 301 bytes.
            SP_VentilBezEndauslegung_Unicode = New Byte(300) {}
            SP_Abmasse_v_0_mm_Unicode = New Byte(20) {}
            SP_Abmasse_v_1_mm_Unicode = New Byte(20) {}
            SP_Abmasse_v_2_mm_Unicode = New Byte(20) {}
            SP_Abmasse_v_3_mm_Unicode = New Byte(20) {}
            SP_Abmasse_v_4_mm_Unicode = New Byte(20) {}
            SP_Abmasse_v_5_mm_Unicode = New Byte(20) {}
            SP_Abmasse_v_6_mm_Unicode = New Byte(20) {}
            SP_Abmasse_v_H_mm_Unicode = New Byte(20) {}
            SP_Abmasse_v_kH_mm_Unicode = New Byte(20) {}
            SP_Abmasse_v_x_mm_Unicode = New Byte(20) {}
            SP_Abmasse_v_PN_Unicode = New Byte(20) {}
            SP_Abmasse_v_masse_kg_Unicode = New Byte(20) {}
            ' This buffer is 321 bytes, the same size as the remark buffers.
            form2_QSTypBezeichnungUnicode = New Byte(320) {}
            form2_QSFabrikatUnicode = New Byte(320) {}
            form3_MediumUnicode = New Byte(160) {}
            ' Each form gets a unit array and a value array of 31 elements each, at indices 0 to
            ' 30. Because both have the same length, one index is valid in both.
            ReDim form3_unit(30)
            ReDim form3_werte1(30)
            ReDim form4_unit(30)
            ReDim form4_werte1(30)
            ReDim form5_unit(30)
            ReDim form5_werte1(30)
            form6_MediumUnicode = New Byte(160) {}
            ReDim form6_unit(30)
            ReDim form6_werte1(30)
            ReDim form21_unit(30)
            ReDim form21_werte1(30)
            ' form27 gets only a value array here; the record has no form27_unit member.
            ReDim form27_werte1(30)
            ReDim form28_unit(30)
            ReDim form28_werte1(30)
            ReDim form24_unit(30)
            ReDim form24_werte1(30)

        End Sub

        ''' <summary>
        ''' String fields start as Nothing, not as an empty string, and Initialize sets none of
        ''' them. Single and Integer fields start at 0.
        ''' </summary>
        Public ProgName As String                                                          ' Name des Standarddruckes 'VSB' und '\Modul' fehlt
        Public ModulVersion As String
        Public ModulVersionIntern As String
        Public DatenDateiEndung As String
        Public BlattzahlAusdruck As Integer                                                ' Anzahl der gedruckten Blätter
        Public BeginnBlattNummerierung As Integer                                          ' ab welchem Blatt wird der Ausdruck paginiert
        Public Benutzer As String
        Public Berechnet As Integer
        Public ModulBezeichnung As String
        Public LokalerPC As String
        Public BerechnetOK As String
        ''' <summary>
        ''' Allocated by Initialize at 161 bytes and Nothing before that call.
        ''' </summary>
        Public ModulBezeichnungUnicode As Byte()
        Public ModulFlags As String


        Public ModulBezeichnungAlle As String           'gibt gleich zwei
        Public ModulBezeichnungAlleUnicode As Byte()    '(Modulbezeichnung 2x ?? (first last)

        ''' <summary>
        ''' Dummy7 through Dummy20 are 14 strings that start as Nothing. Because the structure is
        ''' Serializable, they are part of its serialized form even when empty.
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

        ''' <summary>
        ''' wstnr1_ through wstnr5_ are five blocks with the same 44 members in the same order, so a
        ''' given suffix holds the same quantity in every block.
        ''' </summary>
        Public wstnr1_Vgwst As Single                               'Ventilgrundwert in mm
        Public wstnr1_MitVgwst As Integer
        Public wstnr1_Wstnr As String               'Ventilwerkstoffnummer
        Public wstnr1_WstnrDatei As String          'Ventilwerkstoffnummer in der Datei
        Public wstnr1_WstnrTyp As Integer           '0=unbekannt/1=Klämmke/2=VDTÜV/3=TÜV-WGR/4=BayÜV/5=BGVA/6=NDS-WGR/7=SV
        Public wstnr1_zmat As Single                'Ventilzugfestigkeit bei Temperatur
        Public wstnr1_zmpt As Single                'Ventilstreckgrenze bei Temperatur
        Public wstnr1_zmpt20 As Single              'Ventilstreckgrenze bei 20 °C
        Public wstnr1_dinkb As String               'Kerbschlagwerte des Werkstoffes 27/40/60 Joule/cm²
        Public wstnr1_wqull As String               'Werkstoffqualitätsniveau
        Public wstnr1_asmev As String               'ASME V oder IX
        Public wstnr1_weart As String               'Werkstoffart 1=Stahl 2=Nichtrostender Stahl 3=Nichteisenmetall 4=Schmiedestück aus ungehärtetem Stahl
        Public wstnr1_awdrp As Integer              'Anheizfaktor 0=Basis, 1=Ausnahme, 2=Anwendung ausgeschlossen
        Public wstnr1_awdrm As Integer              'Anheizfaktor 0=Basis, 1=Ausnahme, 2=Anwendung ausgeschlossen
        Public wstnr1_rp2at As Single               'Ventilstreckgrenze bei Auslegungstemperatur (rp0,2 bzw. rp0,2/ta)
        Public wstnr1_rp2rt As Single               'Ventilstreckgrenze bei vorhandener Temperatur (rp0,2 bzw. rp0,2/t)
        Public wstnr1_rp1at As Single               'Ventilstreckgrenze bei Auslegungstemperatur (rp1 bzw. rp1/ta)
        Public wstnr1_rp1rt As Single               'Ventilstreckgrenze bei vorhandener Temperatur (rp1 bzw. rp1/t)
        Public wstnr1_rmat As Single                'Ventilzugfestigkeit bei Auslegungstemperatur nach DIN, ASME V
        Public wstnr1_rmrt As Single                'Ventilzugfestigkeit bei vorhandener Temperatur nach DIN, ASME V
        Public wstnr1_rpzt As Single                'Ventilgrundwert Stahl in mm nach DIN
        Public wstnr1_rpeht As Single               'Ventilgrundwert Rotguß, Buntmetall in mm      "
        Public wstnr1_rmzt As Single                'Ventilzugfestigkeit für Gehäuse nach DIN
        Public wstnr1_rmeht As Single               'Ventilzugfestigkeit für Verschlußschraube nach DIN
        Public wstnr1_rmzht As Single               'Hilfsvariable zur Berechnung des Ventilgrundwertes nach DIN
        Public wstnr1_sp2at As Single               'Ventilstreckgrenze bei Auslegungstemperatur nach ASME IX (rp0,2/ta)
        Public wstnr1_sp2rt As Single               'Ventilstreckgrenze bei vorhandener Temperatur (rp0,2 bzw. rp0,2/t)
        Public wstnr1_sp1at As Single               'Ventilstreckgrenze bei Auslegungstemperatur nach ASME IX (rp1/ta)
        Public wstnr1_sp1rt As Single               'Ventilstreckgrenze bei vorhandener Temperatur (rp0,2 bzw. rp0,2/t)
        Public wstnr1_smat As Single                'Ventilzugfestigkeit bei Auslegungstemperatur nach ASME IX
        Public wstnr1_smrt As Single                'Ventilzugfestigkeit bei vorhandener Temperatur nach ASME IX
        Public wstnr1_spzt As Single                'Ventilgrundwert Stahl in mm nach ASME IX
        Public wstnr1_speht As Single               'Ventilgrundwert Rotguß, Buntmetall in mm      "
        Public wstnr1_smzt As Single                'Ventilzugfestigkeit für Gehäuse nach ASME IX
        Public wstnr1_smeht As Single               'Ventilzugfestigkeit für Verschlußschraube nach ASME IX
        Public wstnr1_smzht As Single               'Hilfsvariable zur Berechnung des Ventilgrundwertes nach ASME IX
        Public wstnr1_sp2pt As Single               'Verhältnisfaktor f. geprüfte Stoffe, Werkstoffe > 3 Jahre  (nach Abnahmezeugnis)
        Public wstnr1_sp1pt As Single               'Verhältnisfaktor f. ungeprüfte Stoffe, Werkstoffe < 3 Jahre
        Public wstnr1_emoat As Single               'Elastizitätsmodul bei Auslegungstemperatur
        Public wstnr1_emort As Single               'Elastizitätsmodul bei vorhandener Temperatur
        Public wstnr1_waedd As Single               'Anheizfaktor bei Dampf als Mediumsart
        Public wstnr1_waedm As Single               'Anheizfaktor weitere Mediumsarten
        Public wstnr1_waelf As Single               'Anheizfaktor lieferbar
        Public wstnr1_temlf As Single               'Temperaturbereich lieferbar

        ''' <summary>
        ''' Same members and order as wstnr1_.
        ''' </summary>
        Public wstnr2_Vgwst As Single               'Ventilgrundwert in mm
        Public wstnr2_MitVgwst As Integer
        Public wstnr2_Wstnr As String               'Ventilwerkstoffnummer
        Public wstnr2_WstnrDatei As String          'Ventilwerkstoffnummer in der Datei
        Public wstnr2_WstnrTyp As Integer           '0=unbekannt/1=Klämmke/2=VDTÜV/3=TÜV-WGR/4=BayÜV/5=BGVA/6=NDS-WGR/7=SV
        Public wstnr2_zmat As Single                'Ventilzugfestigkeit bei Temperatur
        Public wstnr2_zmpt As Single                'Ventilstreckgrenze bei Temperatur
        Public wstnr2_zmpt20 As Single              'Ventilstreckgrenze bei 20 °C
        Public wstnr2_dinkb As String               'Kerbschlagwerte des Werkstoffes 27/40/60 Joule/cm²
        Public wstnr2_wqull As String               'Werkstoffqualitätsniveau
        Public wstnr2_asmev As String               'ASME V oder IX
        Public wstnr2_weart As String               'Werkstoffart 1=Stahl 2=Nichtrostender Stahl 3=Nichteisenmetall 4=Schmiedestück aus ungehärtetem Stahl
        Public wstnr2_awdrp As Integer              'Anheizfaktor 0=Basis, 1=Ausnahme, 2=Anwendung ausgeschlossen
        Public wstnr2_awdrm As Integer              'Anheizfaktor 0=Basis, 1=Ausnahme, 2=Anwendung ausgeschlossen
        Public wstnr2_rp2at As Single               'Ventilstreckgrenze bei Auslegungstemperatur (rp0,2 bzw. rp0,2/ta)
        Public wstnr2_rp2rt As Single               'Ventilstreckgrenze bei vorhandener Temperatur (rp0,2 bzw. rp0,2/t)
        Public wstnr2_rp1at As Single               'Ventilstreckgrenze bei Auslegungstemperatur (rp1 bzw. rp1/ta)
        Public wstnr2_rp1rt As Single               'Ventilstreckgrenze bei vorhandener Temperatur (rp1 bzw. rp1/t)
        Public wstnr2_rmat As Single                'Ventilzugfestigkeit bei Auslegungstemperatur nach DIN, ASME V
        Public wstnr2_rmrt As Single                'Ventilzugfestigkeit bei vorhandener Temperatur nach DIN, ASME V
        Public wstnr2_rpzt As Single                'Ventilgrundwert Stahl in mm nach DIN
        Public wstnr2_rpeht As Single               'Ventilgrundwert Rotguß, Buntmetall in mm      "
        Public wstnr2_rmzt As Single                'Ventilzugfestigkeit für Gehäuse nach DIN
        Public wstnr2_rmeht As Single               'Ventilzugfestigkeit für Verschlußschraube nach DIN
        Public wstnr2_rmzht As Single               'Hilfsvariable zur Berechnung des Ventilgrundwertes nach DIN
        Public wstnr2_sp2at As Single               'Ventilstreckgrenze bei Auslegungstemperatur nach ASME IX (rp0,2/ta)
        Public wstnr2_sp2rt As Single               'Ventilstreckgrenze bei vorhandener Temperatur (rp0,2 bzw. rp0,2/t)
        Public wstnr2_sp1at As Single               'Ventilstreckgrenze bei Auslegungstemperatur nach ASME IX (rp1/ta)
        Public wstnr2_sp1rt As Single               'Ventilstreckgrenze bei vorhandener Temperatur (rp0,2 bzw. rp0,2/t)
        Public wstnr2_smat As Single                'Ventilzugfestigkeit bei Auslegungstemperatur nach ASME IX
        Public wstnr2_smrt As Single                'Ventilzugfestigkeit bei vorhandener Temperatur nach ASME IX
        Public wstnr2_spzt As Single                'Ventilgrundwert Stahl in mm nach ASME IX
        Public wstnr2_speht As Single               'Ventilgrundwert Rotguß, Buntmetall in mm      "
        Public wstnr2_smzt As Single                'Ventilzugfestigkeit für Gehäuse nach ASME IX
        Public wstnr2_smeht As Single               'Ventilzugfestigkeit für Verschlußschraube nach ASME IX
        Public wstnr2_smzht As Single               'Hilfsvariable zur Berechnung des Ventilgrundwertes nach ASME IX
        Public wstnr2_sp2pt As Single               'Verhältnisfaktor f. geprüfte Stoffe, Werkstoffe > 3 Jahre  (nach Abnahmezeugnis)
        Public wstnr2_sp1pt As Single               'Verhältnisfaktor f. ungeprüfte Stoffe, Werkstoffe < 3 Jahre
        Public wstnr2_emoat As Single               'Elastizitätsmodul bei Auslegungstemperatur
        Public wstnr2_emort As Single               'Elastizitätsmodul bei vorhandener Temperatur
        Public wstnr2_waedd As Single               'Anheizfaktor bei Dampf als Mediumsart
        Public wstnr2_waedm As Single               'Anheizfaktor weitere Mediumsarten
        Public wstnr2_waelf As Single               'Anheizfaktor lieferbar
        Public wstnr2_temlf As Single               'Temperaturbereich lieferbar

        ''' <summary>
        ''' Same members and order as wstnr1_.
        ''' </summary>
        Public wstnr3_Vgwst As Single               'Ventilgrundwert in mm
        Public wstnr3_MitVgwst As Integer
        Public wstnr3_Wstnr As String               'Ventilwerkstoffnummer
        Public wstnr3_WstnrDatei As String          'Ventilwerkstoffnummer in der Datei
        Public wstnr3_WstnrTyp As Integer           '0=unbekannt/1=Klämmke/2=VDTÜV/3=TÜV-WGR/4=BayÜV/5=BGVA/6=NDS-WGR/7=SV
        Public wstnr3_zmat As Single                'Ventilzugfestigkeit bei Temperatur
        Public wstnr3_zmpt As Single                'Ventilstreckgrenze bei Temperatur
        Public wstnr3_zmpt20 As Single              'Ventilstreckgrenze bei 20 °C
        Public wstnr3_dinkb As String               'Kerbschlagwerte des Werkstoffes 27/40/60 Joule/cm²
        Public wstnr3_wqull As String               'Werkstoffqualitätsniveau
        Public wstnr3_asmev As String               'ASME V oder IX
        Public wstnr3_weart As String               'Werkstoffart 1=Stahl 2=Nichtrostender Stahl 3=Nichteisenmetall 4=Schmiedestück aus ungehärtetem Stahl
        Public wstnr3_awdrp As Integer              'Anheizfaktor 0=Basis, 1=Ausnahme, 2=Anwendung ausgeschlossen
        Public wstnr3_awdrm As Integer              'Anheizfaktor 0=Basis, 1=Ausnahme, 2=Anwendung ausgeschlossen
        Public wstnr3_rp2at As Single               'Ventilstreckgrenze bei Auslegungstemperatur (rp0,2 bzw. rp0,2/ta)
        Public wstnr3_rp2rt As Single               'Ventilstreckgrenze bei vorhandener Temperatur (rp0,2 bzw. rp0,2/t)
        Public wstnr3_rp1at As Single               'Ventilstreckgrenze bei Auslegungstemperatur (rp1 bzw. rp1/ta)
        Public wstnr3_rp1rt As Single               'Ventilstreckgrenze bei vorhandener Temperatur (rp1 bzw. rp1/t)
        Public wstnr3_rmat As Single                'Ventilzugfestigkeit bei Auslegungstemperatur nach DIN, ASME V
        Public wstnr3_rmrt As Single                'Ventilzugfestigkeit bei vorhandener Temperatur nach DIN, ASME V
        Public wstnr3_rpzt As Single                'Ventilgrundwert Stahl in mm nach DIN
        Public wstnr3_rpeht As Single               'Ventilgrundwert Rotguß, Buntmetall in mm      "
        Public wstnr3_rmzt As Single                'Ventilzugfestigkeit für Gehäuse nach DIN
        Public wstnr3_rmeht As Single               'Ventilzugfestigkeit für Verschlußschraube nach DIN
        Public wstnr3_rmzht As Single               'Hilfsvariable zur Berechnung des Ventilgrundwertes nach DIN
        Public wstnr3_sp2at As Single               'Ventilstreckgrenze bei Auslegungstemperatur nach ASME IX (rp0,2/ta)
        Public wstnr3_sp2rt As Single               'Ventilstreckgrenze bei vorhandener Temperatur (rp0,2 bzw. rp0,2/t)
        Public wstnr3_sp1at As Single               'Ventilstreckgrenze bei Auslegungstemperatur nach ASME IX (rp1/ta)
        Public wstnr3_sp1rt As Single               'Ventilstreckgrenze bei vorhandener Temperatur (rp0,2 bzw. rp0,2/t)
        Public wstnr3_smat As Single                'Ventilzugfestigkeit bei Auslegungstemperatur nach ASME IX
        Public wstnr3_smrt As Single                'Ventilzugfestigkeit bei vorhandener Temperatur nach ASME IX
        Public wstnr3_spzt As Single                'Ventilgrundwert Stahl in mm nach ASME IX
        Public wstnr3_speht As Single               'Ventilgrundwert Rotguß, Buntmetall in mm      "
        Public wstnr3_smzt As Single                'Ventilzugfestigkeit für Gehäuse nach ASME IX
        Public wstnr3_smeht As Single               'Ventilzugfestigkeit für Verschlußschraube nach ASME IX
        Public wstnr3_smzht As Single               'Hilfsvariable zur Berechnung des Ventilgrundwertes nach ASME IX
        Public wstnr3_sp2pt As Single               'Verhältnisfaktor f. geprüfte Stoffe, Werkstoffe > 3 Jahre  (nach Abnahmezeugnis)
        Public wstnr3_sp1pt As Single               'Verhältnisfaktor f. ungeprüfte Stoffe, Werkstoffe < 3 Jahre
        Public wstnr3_emoat As Single               'Elastizitätsmodul bei Auslegungstemperatur
        Public wstnr3_emort As Single               'Elastizitätsmodul bei vorhandener Temperatur
        Public wstnr3_waedd As Single               'Anheizfaktor bei Dampf als Mediumsart
        Public wstnr3_waedm As Single               'Anheizfaktor weitere Mediumsarten
        Public wstnr3_waelf As Single               'Anheizfaktor lieferbar
        Public wstnr3_temlf As Single               'Temperaturbereich lieferbar

        ''' <summary>
        ''' Same members and order as wstnr1_.
        ''' </summary>
        Public wstnr4_Vgwst As Single               'Ventilgrundwert in mm
        Public wstnr4_MitVgwst As Integer
        Public wstnr4_Wstnr As String               'Ventilwerkstoffnummer
        Public wstnr4_WstnrDatei As String          'Ventilwerkstoffnummer in der Datei
        Public wstnr4_WstnrTyp As Integer           '0=unbekannt/1=Klämmke/2=VDTÜV/3=TÜV-WGR/4=BayÜV/5=BGVA/6=NDS-WGR/7=SV
        Public wstnr4_zmat As Single                'Ventilzugfestigkeit bei Temperatur
        Public wstnr4_zmpt As Single                'Ventilstreckgrenze bei Temperatur
        Public wstnr4_zmpt20 As Single              'Ventilstreckgrenze bei 20 °C
        Public wstnr4_dinkb As String               'Kerbschlagwerte des Werkstoffes 27/40/60 Joule/cm²
        Public wstnr4_wqull As String               'Werkstoffqualitätsniveau
        Public wstnr4_asmev As String               'ASME V oder IX
        Public wstnr4_weart As String               'Werkstoffart 1=Stahl 2=Nichtrostender Stahl 3=Nichteisenmetall 4=Schmiedestück aus ungehärtetem Stahl
        Public wstnr4_awdrp As Integer              'Anheizfaktor 0=Basis, 1=Ausnahme, 2=Anwendung ausgeschlossen
        Public wstnr4_awdrm As Integer              'Anheizfaktor 0=Basis, 1=Ausnahme, 2=Anwendung ausgeschlossen
        Public wstnr4_rp2at As Single               'Ventilstreckgrenze bei Auslegungstemperatur (rp0,2 bzw. rp0,2/ta)
        Public wstnr4_rp2rt As Single               'Ventilstreckgrenze bei vorhandener Temperatur (rp0,2 bzw. rp0,2/t)
        Public wstnr4_rp1at As Single               'Ventilstreckgrenze bei Auslegungstemperatur (rp1 bzw. rp1/ta)
        Public wstnr4_rp1rt As Single               'Ventilstreckgrenze bei vorhandener Temperatur (rp1 bzw. rp1/t)
        Public wstnr4_rmat As Single                'Ventilzugfestigkeit bei Auslegungstemperatur nach DIN, ASME V
        Public wstnr4_rmrt As Single                'Ventilzugfestigkeit bei vorhandener Temperatur nach DIN, ASME V
        Public wstnr4_rpzt As Single                'Ventilgrundwert Stahl in mm nach DIN
        Public wstnr4_rpeht As Single               'Ventilgrundwert Rotguß, Buntmetall in mm      "
        Public wstnr4_rmzt As Single                'Ventilzugfestigkeit für Gehäuse nach DIN
        Public wstnr4_rmeht As Single               'Ventilzugfestigkeit für Verschlußschraube nach DIN
        Public wstnr4_rmzht As Single               'Hilfsvariable zur Berechnung des Ventilgrundwertes nach DIN
        Public wstnr4_sp2at As Single               'Ventilstreckgrenze bei Auslegungstemperatur nach ASME IX (rp0,2/ta)
        Public wstnr4_sp2rt As Single               'Ventilstreckgrenze bei vorhandener Temperatur (rp0,2 bzw. rp0,2/t)
        Public wstnr4_sp1at As Single               'Ventilstreckgrenze bei Auslegungstemperatur nach ASME IX (rp1/ta)
        Public wstnr4_sp1rt As Single               'Ventilstreckgrenze bei vorhandener Temperatur (rp0,2 bzw. rp0,2/t)
        Public wstnr4_smat As Single                'Ventilzugfestigkeit bei Auslegungstemperatur nach ASME IX
        Public wstnr4_smrt As Single                'Ventilzugfestigkeit bei vorhandener Temperatur nach ASME IX
        Public wstnr4_spzt As Single                'Ventilgrundwert Stahl in mm nach ASME IX
        Public wstnr4_speht As Single               'Ventilgrundwert Rotguß, Buntmetall in mm      "
        Public wstnr4_smzt As Single                'Ventilzugfestigkeit für Gehäuse nach ASME IX
        Public wstnr4_smeht As Single               'Ventilzugfestigkeit für Verschlußschraube nach ASME IX
        Public wstnr4_smzht As Single               'Hilfsvariable zur Berechnung des Ventilgrundwertes nach ASME IX
        Public wstnr4_sp2pt As Single               'Verhältnisfaktor f. geprüfte Stoffe, Werkstoffe > 3 Jahre  (nach Abnahmezeugnis)
        Public wstnr4_sp1pt As Single               'Verhältnisfaktor f. ungeprüfte Stoffe, Werkstoffe < 3 Jahre
        Public wstnr4_emoat As Single               'Elastizitätsmodul bei Auslegungstemperatur
        Public wstnr4_emort As Single               'Elastizitätsmodul bei vorhandener Temperatur
        Public wstnr4_waedd As Single               'Anheizfaktor bei Dampf als Mediumsart
        Public wstnr4_waedm As Single               'Anheizfaktor weitere Mediumsarten
        Public wstnr4_waelf As Single               'Anheizfaktor lieferbar
        Public wstnr4_temlf As Single               'Temperaturbereich lieferbar

        ''' <summary>
        ''' Same members and order as wstnr1_.
        ''' </summary>
        Public wstnr5_Vgwst As Single               'Ventilgrundwert in mm
        Public wstnr5_MitVgwst As Integer
        Public wstnr5_Wstnr As String               'Ventilwerkstoffnummer
        Public wstnr5_WstnrDatei As String          'Ventilwerkstoffnummer in der Datei
        Public wstnr5_WstnrTyp As Integer           '0=unbekannt/1=Klämmke/2=VDTÜV/3=TÜV-WGR/4=BayÜV/5=BGVA/6=NDS-WGR/7=SV
        Public wstnr5_zmat As Single                'Ventilzugfestigkeit bei Temperatur
        Public wstnr5_zmpt As Single                'Ventilstreckgrenze bei Temperatur
        Public wstnr5_zmpt20 As Single              'Ventilstreckgrenze bei 20 °C
        Public wstnr5_dinkb As String               'Kerbschlagwerte des Werkstoffes 27/40/60 Joule/cm²
        Public wstnr5_wqull As String               'Werkstoffqualitätsniveau
        Public wstnr5_asmev As String               'ASME V oder IX
        Public wstnr5_weart As String               'Werkstoffart 1=Stahl 2=Nichtrostender Stahl 3=Nichteisenmetall 4=Schmiedestück aus ungehärtetem Stahl
        Public wstnr5_awdrp As Integer              'Anheizfaktor 0=Basis, 1=Ausnahme, 2=Anwendung ausgeschlossen
        Public wstnr5_awdrm As Integer              'Anheizfaktor 0=Basis, 1=Ausnahme, 2=Anwendung ausgeschlossen
        Public wstnr5_rp2at As Single               'Ventilstreckgrenze bei Auslegungstemperatur (rp0,2 bzw. rp0,2/ta)
        Public wstnr5_rp2rt As Single               'Ventilstreckgrenze bei vorhandener Temperatur (rp0,2 bzw. rp0,2/t)
        Public wstnr5_rp1at As Single               'Ventilstreckgrenze bei Auslegungstemperatur (rp1 bzw. rp1/ta)
        Public wstnr5_rp1rt As Single               'Ventilstreckgrenze bei vorhandener Temperatur (rp1 bzw. rp1/t)
        Public wstnr5_rmat As Single                'Ventilzugfestigkeit bei Auslegungstemperatur nach DIN, ASME V
        Public wstnr5_rmrt As Single                'Ventilzugfestigkeit bei vorhandener Temperatur nach DIN, ASME V
        Public wstnr5_rpzt As Single                'Ventilgrundwert Stahl in mm nach DIN
        Public wstnr5_rpeht As Single               'Ventilgrundwert Rotguß, Buntmetall in mm      "
        Public wstnr5_rmzt As Single                'Ventilzugfestigkeit für Gehäuse nach DIN
        Public wstnr5_rmeht As Single               'Ventilzugfestigkeit für Verschlußschraube nach DIN
        Public wstnr5_rmzht As Single               'Hilfsvariable zur Berechnung des Ventilgrundwertes nach DIN
        Public wstnr5_sp2at As Single               'Ventilstreckgrenze bei Auslegungstemperatur nach ASME IX (rp0,2/ta)
        Public wstnr5_sp2rt As Single               'Ventilstreckgrenze bei vorhandener Temperatur (rp0,2 bzw. rp0,2/t)
        Public wstnr5_sp1at As Single               'Ventilstreckgrenze bei Auslegungstemperatur nach ASME IX (rp1/ta)
        Public wstnr5_sp1rt As Single               'Ventilstreckgrenze bei vorhandener Temperatur (rp0,2 bzw. rp0,2/t)
        Public wstnr5_smat As Single                'Ventilzugfestigkeit bei Auslegungstemperatur nach ASME IX
        Public wstnr5_smrt As Single                'Ventilzugfestigkeit bei vorhandener Temperatur nach ASME IX
        Public wstnr5_spzt As Single                'Ventilgrundwert Stahl in mm nach ASME IX
        Public wstnr5_speht As Single               'Ventilgrundwert Rotguß, Buntmetall in mm      "
        Public wstnr5_smzt As Single                'Ventilzugfestigkeit für Gehäuse nach ASME IX
        Public wstnr5_smeht As Single               'Ventilzugfestigkeit für Verschlußschraube nach ASME IX
        Public wstnr5_smzht As Single               'Hilfsvariable zur Berechnung des Ventilgrundwertes nach ASME IX
        Public wstnr5_sp2pt As Single               'Verhältnisfaktor f. geprüfte Stoffe, Werkstoffe > 3 Jahre  (nach Abnahmezeugnis)
        Public wstnr5_sp1pt As Single               'Verhältnisfaktor f. ungeprüfte Stoffe, Werkstoffe < 3 Jahre
        Public wstnr5_emoat As Single               'Elastizitätsmodul bei Auslegungstemperatur
        Public wstnr5_emort As Single               'Elastizitätsmodul bei vorhandener Temperatur
        Public wstnr5_waedd As Single               'Anheizfaktor bei Dampf als Mediumsart
        Public wstnr5_waedm As Single               'Anheizfaktor weitere Mediumsarten
        Public wstnr5_waelf As Single               'Anheizfaktor lieferbar
        Public wstnr5_temlf As Single               'Temperaturbereich lieferbar
        '
        Public spez1_MitSpezbz As Integer
        Public spez1_Spezbz As String
        Public spez1_SpezbzTyp As Integer
        Public spez1_SpezbzBArt As Integer
        Public spez1_Intern_DIN_Spezbz As String
        Public spez1_Intern_ASME_Spezbz As String
        '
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
        Public dicbez1_idummy1 As Integer
        Public dicbez1_idummy2 As Integer
        Public dicbez1_idummy3 As Integer
        Public dicbez1_idummy4 As Integer
        Public dicbez1_idummy5 As Integer
        Public dicbez1_idummy6 As Integer
        Public dicbez1_idummy7 As Integer
        Public dicbez1_idummy8 As Integer
        Public dicbez1_idummy9 As Integer

        ' .............. Feld für übertragene Daten aus P0510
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
        ' .............. Feld für Speicherung der in v_start_Form1 aktuellen Ausgabeeinheiten
        Public AusgabeUnit() As Single 'Hiervon diktiert die Anzahl der Felder, in welchem Form die AusgabeModi gespeichert werden
        ' .............. Druckoptionen
        Public druopt_ausgabeversion As Integer
        Public druopt_sonderdruck0 As Integer 'Nennweitentabelle
        Public druopt_sonderdruck1 As Integer 'Standarddruck + Schall + Kupplungstabelle + Bolzen....
        Public druopt_AusgabeStroemungsquerschnitt As Integer
        Public v_123_124 As Integer ' welche Version 0 = ICH oder 1 = Kundenausgabe (KA)
        '----------------- Messergebnisse --------------------
        Public Ergebnis_vorh_querschnitt As Single
        ''' <summary>
        ''' A Single holds about seven significant digits. For example, 16777217 is stored as
        ''' 16777216. The form9_ and form27_ result fields have the same precision.
        ''' </summary>
        Public Ergebnis_erf_querschnitt As Single
        Public Ergebnis_rechn_alphawert As Single
        Public Ergebnis_rechn_massenstrom As Single
        Public Ergebnis_rechn_volumenstrom As Single
        Public Ergebnis_wirkl_alphawert As Single
        Public Ergebnis_wirkl_massenstrom As Single
        Public Ergebnis_wirkl_volumenstrom As Single
        Public Ergebnis_ueberdruck_eintritt As Single
        Public Ergebnis_max_zeta_eintritt As Single
        Public Ergebnis_max_le_de_eintritt As Single
        Public Ergebnis_max_le_eintritt As Single
        Public Ergebnis_ueberdruck_austritt As Single
        Public Ergebnis_drohr_eintritt As Single
        Public Ergebnis_drohr_austritt As Single
        Public Ergebnis_zeta_eintritt As Single
        Public Ergebnis_zeta_austritt As Single
        Public Ergebnis_reaktionsk_eintritt As Single
        Public Ergebnis_reaktionsk_austritt As Single
        Public Ergebnis_druckverl_eintritt_b As Single
        Public Ergebnis_druckverl_eintritt_p As Single
        Public Ergebnis_rechn_massenstrom_norm As Single
        Public Ergebnis_rechn_volumenstrom_norm As Single
        Public Ergebnis_teintritt_sattdampf As Single
        Public Ergebnis_ta As Single
        Public Ergebnis_vorh_querschnitt_a0api_zoll As Single
        Public Ergebnis_vorh_querschnitt_a0ist_zoll As Single
        Public Ergebnis_pwl As Single
        Public Ergebnis_pslr As Single
        Public Ergebnis_lp30At As Single
        Public Ergebnis_lp1At As Single
        ''' <summary>
        ''' This is the only Integer in the Ergebnis_ result block, and form9_ and form27_ carry it
        ''' under the same name.
        ''' </summary>
        Public Ergebnis_peigengegendruck_status As Integer
        Public Ergebnis_lwaa As Single
        Public Ergebnis_lpaa As Single
        Public Ergebnis_lwi As Single
        Public Ergebnis_lwi500 As Single
        Public Ergebnis_lwi1000 As Single
        Public Ergebnis_lwi2000 As Single
        Public Ergebnis_lwi4000 As Single
        Public Ergebnis_lwi8000 As Single
        Public Ergebnis_lwa500 As Single
        Public Ergebnis_lwa1000 As Single
        Public Ergebnis_lwa2000 As Single
        Public Ergebnis_lwa4000 As Single
        Public Ergebnis_lwa8000 As Single
        Public Ergebnis_lwaa500 As Single
        Public Ergebnis_lwaa1000 As Single
        Public Ergebnis_lwaa2000 As Single
        Public Ergebnis_lwaa4000 As Single
        Public Ergebnis_lwaa8000 As Single
        Public Ergebnis_lp30 As Single
        Public Ergebnis_lp1 As Single
        '----------------- Geometrie-Grössen --------------------
        Public Geometrie_dn_eintritt_z As String
        Public Geometrie_dn_austritt_z As String
        Public Geometrie_baumass_a_z As String
        Public Geometrie_baumass_as_z As String
        Public Geometrie_baumass_b_z As String
        Public Geometrie_baumass_c_z As String
        Public Geometrie_baumass_s_z As String
        '   inches ...
        Public Geometrie_dn_eintritt_m As Single
        Public Geometrie_dn_austritt_m As Single
        Public Geometrie_baumass_a_m As Single
        Public Geometrie_baumass_as_m As Single
        Public Geometrie_baumass_b_m As Single
        Public Geometrie_baumass_c_m As Single
        Public Geometrie_baumass_s_m As Single
        Public Geometrie_masse_lbs As Single
        '   Dimesnionen in metric...
        Public Geometrie_masse_kg As Single
        ' --------------------------
        Public Geometrie_iclass_e As Single
        Public Geometrie_iclass_a As Single
        Public Geometrie_baumass_bs_m As Single
        Public Geometrie_baumass_h1_m As Single
        ' --------------------------
        Public Geometrie_v_bild As String
        Public Geometrie_v_masse_kg As Single
        Public Geometrie_v_H As Single
        Public Geometrie_v_kh As Single
        Public Geometrie_v_x As Single
        Public Geometrie_v_PN As Single
        Public Geometrie_v_0 As Single
        Public Geometrie_v_1 As Single
        Public Geometrie_v_2 As Single
        Public Geometrie_v_3 As Single
        Public Geometrie_v_4 As Single
        Public Geometrie_v_5 As Single
        Public Geometrie_v_6 As Single
        ' -------------- Individual results for formula (s) according m49 -------------------
        Public Ergebnis_formel As Single
        Public Ergebnis_f01 As Single
        Public Ergebnis_f02 As Single
        Public Ergebnis_f03 As Single
        Public Ergebnis_f04 As Single
        Public Ergebnis_f05 As Single
        Public Ergebnis_f06 As Single
        Public Ergebnis_f07 As Single
        Public Ergebnis_f08 As Single
        Public Ergebnis_f09 As Single
        Public Ergebnis_f10 As Single
        Public Ergebnis_f11 As Single
        Public Ergebnis_f12 As Single
        Public Ergebnis_f13 As Single
        Public Ergebnis_f14 As Single
        Public Ergebnis_f15 As Single
        Public Ergebnis_f16 As Single
        Public Ergebnis_f17 As Single
        Public Ergebnis_f18 As Single
        Public Ergebnis_f19 As Single
        Public Ergebnis_f20 As Single
        Public Ergebnis_f650_bereich As String
        Public Ergebnis_f650_formel89 As String
        '---------------------------------------
        '----------------- Form1 -------------------------
        Public form1_Bemerkung1 As String                     ' Bemerkungsfeld 1-4
        Public form1_Bemerkung2 As String
        Public form1_Bemerkung3 As String
        Public form1_Bemerkung4 As String
        ''' <summary>
        ''' These buffers are allocated in Initialize at 321 bytes each and are separate from the
        ''' Bemerkung strings.
        ''' </summary>
        Public form1_Bemerkung1_Unicode As Byte()
        Public form1_Bemerkung2_Unicode As Byte()
        Public form1_Bemerkung3_Unicode As Byte()
        Public form1_Bemerkung4_Unicode As Byte()
        '
        Public form1_Bemerkung5 As String                     ' Bemerkungsfeld 5-8 auf weichem Ausdruck
        Public form1_Bemerkung6 As String
        Public form1_Bemerkung7 As String
        Public form1_Bemerkung8 As String
        Public form1_Bemerkung5_Unicode As Byte()
        Public form1_Bemerkung6_Unicode As Byte()
        Public form1_Bemerkung7_Unicode As Byte()
        Public form1_Bemerkung8_Unicode As Byte()
        '
        Public form1_Kunde As String                          'Form1.Kunde.Text
        Public form1_AnlageProjekt As String                  'Form1.AnlageProjekt.Text
        Public form1_AngebotKommission As String               'Form1.AngebotKommission.Text
        Public form1_AnfrageBestellNr As String                'Form1.AnfrageBestellNr.Text
        Public form1_Abnahme As String                        'Form1.Abnahme.Text
        Public form1_Auslieferungstermin As String       'Form1.Auslieferungstermin.Text
        Public form1_KomponentenNr As String                        'Form1.KomponentenNr.Text
        Public form1_ProjektDummy2 As String
        Public form1_ProjektDummy3 As String
        Public form1_ProjektDummy4 As String
        Public form1_ProjektDummy5 As String
        '
        Public form1_Kunde_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public form1_AnlageProjekt_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public form1_AngebotKommission_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public form1_AnfrageBestellNr_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public form1_Abnahme_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public form1_Auslieferungstermin_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public form1_KomponentenNr_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public form1_ProjektDummy2_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public form1_ProjektDummy3_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public form1_ProjektDummy4_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public form1_ProjektDummy5_Unicode As Byte() '= New Byte(160) {} set by Redim
        '
        Public form1_iVentilGewaehlt_OK As Integer
        Public form1_iQuerschnittBerechnet_OK As Integer
        Public form1_VentilPos As Integer              'Position markiert
        Public form1_VentilMenge As Integer
        Public form1_VentilBezEndauslegung As String          'd.z. nicht genutzt -???
        Public form1_VentilBez As String                      '= Form1.VentilBez.Text

        Public form1_Ventiliwahl As Integer                    'Ventilart intern 1...x
        Public form1_Ventilifeld As Integer                    'Auswahlfeld    0,3,4,5,... 
        Public form1_VentilBaureihe As String                 'Serie
        Public form1_VentilDS As String                       'Nenndruckstufe
        Public form1_VentilDSa As String
        Public form1_VentilSKB As String                      'Spindelkopfbohrung
        Public form1_VentilDNE As String
        Public form1_VentilDNA As String
        Public form1_VentilDNEzoll As String
        Public form1_VentilDNAzoll As String
        Public form1_VentilClass_E As String
        Public form1_VentilClass_A As String
        Public form1_VentilHaube As String
        Public form1_VentilAusfuehrung As String
        Public form1_VentilSerieIntern As String
        Public form1_VentilSerie As String                    '? gleichwertig mit VentilBaureiehe
        Public form1_VentilStatus As String                   'Ventilstatus beschreibend (kann alles sein)
        Public form1_VentilStatus1 As String
        Public form1_VentilStellring As String
        Public form1_VentilMatCode As String                  ' Matcode eingesetzt
        Public form1_VentilMatcodeEinsetzbar As String        ' Matcode einsetzbar
        Public form1_VentilSchweissende As String
        Public form1_Ventild0ist As Single
        Public form1_iSortiment As Integer
        Public form1_iAnschluss As Integer
        Public form1_iZeta_OK As Integer
        Public form1_iHubblock_OK As Integer
        Public form1_iMedium1_OK As Integer
        Public form1_iMedium2_OK As Integer
        Public form1_iMedium3_OK As Integer
        Public form1_iMedium4_OK As Integer
        Public form1_iMedium5_OK As Integer
        Public form1_iMedium6_OK As Integer
        Public form1_iEndauslegung_OK As Integer
        Public form1_VentilOptimal As Integer             'ist eine kleiner Ventilgröße die mit dem Ventilquerschnitt (die nächste form5.standortdialog = jboVFlaeche + 1 oder -1 )
        ' möglich wäre aber nicht vorhanden, deshalb unterschied zu form1.standortdialog (aktuelles Ventil) / = -1 = kein oder unterer Vergleich / default = 1 = oberer Vergleich

        '--------------- Form2 -------------
        Public form2_AusErrorWirdWarnung As Integer          ' 1 = Warnung statt Error ?
        Public form2_BereichSpezial As Integer              'Spezialfunktionen (1) oder nicht (0)
        Public form2_iregelwerk As Integer                  'Regelwerkindex form2.cbRegelwerk.SelectedIndex
        Public form2_imedium As Integer                     'Index für das eingesetzte Medium gas=1 / kWater = 2 / overhH = 3 / SattH = 4
        Public form2_ueberdruck As Single
        Public form2_ueberdruckbar As Single
        Public form2_u_ueberdruckbar As Integer
        Public form2_uvstamp As Integer
        Public form2_vstamp As Integer
        Public form2_SchallAktiviert As Integer
        Public form2_schallnorm As Integer
        Public form2_schallnorm1 As Integer
        Public form2_schallnorm2 As Integer
        Public form2_schallnorm3 As Integer
        Public form2_ZetaAktiviert As Integer
        Public form2_HubblockAktiviert As Integer
        '
        Public form2_pansprech As Single                  ' Druck Ansprechdruck
        Public form2_pgegen_kon As Single                 ' Druck Gegendruck konstant
        Public form2_pgegen_var As Single                 ' Druck Gegendruck variabel
        Public form2_temp As Single                       ' Temperatur Betriebstemperatur
        Public form2_massenstrom As Single
        Public form2_volumenstrom As Single               ' bzw. Volumenstrom
        Public form2_molmasse As Single
        Public form2_rho_fluess As Single
        Public form2_bez_rho_gas As Single
        Public form2_isex As Single
        Public form2_RealGasFaktor As Single
        Public form2_dampfueberdruck As Single            ' Dampfüberdruck (max. zul. Betriebsdruck im TRD-Bereich)
        Public form2_bez_rho_fluess As Single
        Public form2_visco As Single                      ' Viskosität
        ' additional error corrections
        Public form2_ADruckEintritt As Single                 ' Beträge aus Form7 Allgemeine Berechnungsdaten
        Public form2_ATempEintritt As Single
        Public form2_ADruckAustritt As Single
        Public form2_ATempAustritt As Single
        'Units for Form 2
        Public form2_u_pansprech As Integer                  ' Anzeige/Ausgabe Modus       1=mbar 2=mm WS 3=Pa  4=Torr  5=kPa 6= bar  7=at 8=mmHg/Torr 9=psi
        Public form2_u_pgegen_kon As Integer               ' Anzeige/Ausgabe Modus       1=mbar 2=mm WS 3=Pa  4=Torr  5=kPa 6= bar  7=at 8=mmHg/Torr 9=psi
        Public form2_u_pgegen_var As Integer             ' Anzeige/Ausgabe Modus       1=mbar 2=mm WS 3=Pa  4=Torr  5=kPa 6= bar  7=at 8=mmHg/Torr 9=psi
        Public form2_u_temp As Integer                     ' Anzeige/Ausgabe Modus       1=°C 2=K
        Public form2_u_massenstrom As Integer          ' Anzeige/Ausgabe Modus       1=kg/h 2=Te/h  'default=kg/h (bei Punkt bleiben !!)
        Public form2_u_volumenstrom As Integer         ' Anzeige/Ausgabe Modus       1=sm‚/h 2=Nm‚/h 3=m‚/h 4=ft‚/h 5=lGal/min             'default = sm‚/h
        Public form2_u_rho_fluess As Integer              ' Anzeige/Ausgabe Modus       0=kg/m‚
        Public form2_u_dampfueberdruck As Integer     ' Anzeige/Ausgabe Modus       1=mbar 2=bar 3=at + abs. Druck 4=bar + abs. Druck
        Public form2_u_visco As Integer                        ' Anzeige/Ausgabe Modus       1=cSt
        'for adding ADA DNA ADE DNE ADP DPS, ADAt ADEt
        Public form2_u_ADruckEintritt As Integer
        Public form2_u_ATempEintritt As Integer
        Public form2_u_ADruckAustritt As Integer
        Public form2_u_ATempAustritt As Integer
        'for Sattdampftemperaturberechnung im Überkritischen berech.
        Public form2_cold_diffUeberdruck As Single
        Public form2_cold_diffUeberdruck_save As Single
        ' ------------------ Querschnitte form11 ------------------------------
        Public form2_QSAlphawert As Single
        Public form2_QSTypBezeichnung As String   ' Ventilbezeichnung aus DB ( cprbez )
        Public form2_QSTypBezeichnungUnicode As Byte()
        Public form2_QSFabrikat As String              ' Fabrikat des Ventils aus QS Datenbank
        Public form2_QSFabrikatUnicode As Byte()
        Public form2_QS_a0eff_mm2 As Single
        Public form2_QS_a0erf_mm2 As Single
        Public form2_QS_d0erf_mm As Single
        Public form2_pberechnen As Single              ' Druckwert, welcher in form2 errechnet wurde
        Public form2_peigengegendruck As Single      ' Hier wird der Druck für Abströmvorgang gespeichert, hier wird nur Druck rein-raus
        Public form2_u_pberechnen As Integer        ' =1-9 möglich je nach Anzeigeeinheit Druck mbar-psi
        Public form2_u_peigengegendruck As Integer  ' =1-9 möglich je nach Anzeigeeinheit Druck mbar-psi
        Public form2_Ueberkritisch_Dampf_ASME As Integer      'für Ausnahme von Druck-Iterationsberechnung bei überkritischem Betriebszustand bei Dampf ASME I
        '
        '-------------------------------------------------------------------------
        '-------------------------- Form3 -------------------------------
        Public form3_Medium As String
        Public form3_MediumUnicode As Byte()
        ''' <summary>
        ''' form3_unit and form3_werte1 are Nothing until Initialize gives each of them 31 elements.
        ''' </summary>
        Public form3_unit As Integer()
        Public form3_werte1 As Single()
        '
        Public form4_unit As Integer()
        Public form4_werte1() As Single
        '
        Public form5_unit() As Integer
        Public form5_werte1() As Single
        '
        '-------------------------- Form6 -------------------------------
        Public form6_Medium As String
        Public form6_MediumUnicode As Byte()
        Public form6_unit() As Integer
        Public form6_werte1() As Single
        '
        '---------------------- Querschnitt form11 ------------
        Public EndAus_Stellring As String
        Public EndAus_StellringGewaehlt As String
        Public EndAus_Seat As String
        Public EndAus_Cap As String
        Public EndAus_MatCode As String
        Public EndAus_FlangeE As String
        Public EndAus_FlangeA As String
        Public EndAus_FailSafeStatus As String
        Public EndAus_Pneumatik As String
        Public EndAus_Pneumatik_H1_mm As String
        Public EndAus_Pneumatik_G_kg As String
        Public EndAus_PneumatikDruckProzent As Single       '= 60%
        Public EndAus_PneumatikDruck As Single              'bar
        Public EndAus_Pneumatik_DK_mm As Single             ' gewählte Kolben Ø in mm
        Public EndAus_Pneumatik_DKBerechnet_mm As Single    ' Kolbenberechnung Ø in mm
        Public EndAus_Pneumatik_DiffDruck_barg As Single    ' Differenzdruck für Kolbenberechnung
        Public EndAus_Pneumatik_WieBerechnet As Integer     ' Berechnung 0=ausgeschaltet // 1=gem. AD B.10
        '
        '-------------------------- ASME ---------------------------------------
        Public EndAus_s_mat_code As String
        Public EndAus_s_mat_code_text As String
        Public EndAus_s_mat_body As String
        Public EndAus_s_mat_bonnet As String
        Public EndAus_s_mat_nozzle As String
        Public EndAus_s_mat_disc As String
        Public EndAus_s_mat_bellows As String
        Public EndAus_s_mat_spring As String
        Public EndAus_s_special_faltenbalg As Integer
        ' unicy
        Public EndAus_s_mat_code_Unicode As Byte() '= New Byte(4) {} set by Redim
        Public EndAus_s_mat_code_text_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_s_mat_body_Unicode As Byte() '= New Byte(80) {} set by Redim
        Public EndAus_s_mat_bonnet_Unicode As Byte() '= New Byte(80) {} set by Redim
        Public EndAus_s_mat_nozzle_Unicode As Byte() '= New Byte(80) {} set by Redim
        Public EndAus_s_mat_disc_Unicode As Byte() '= New Byte(80) {} set by Redim
        Public EndAus_s_mat_bellows_Unicode As Byte() '= New Byte(80) {} set by Redim
        Public EndAus_s_mat_spring_Unicode As Byte() '= New Byte(80) {} set by Redim

        '-------------------------- DIN ---------------------------------------
        Public EndAus_sdin_mat_code As String
        Public EndAus_sdin_mat_code_text As String
        Public EndAus_sdin_mat_body As String
        Public EndAus_sdin_mat_bonnet As String
        Public EndAus_sdin_mat_nozzle As String
        Public EndAus_sdin_mat_disc As String
        Public EndAus_sdin_mat_bellows As String
        Public EndAus_sdin_mat_spring As String
        Public EndAus_sdin_special_faltenbalg As Integer
        ' unicy
        Public EndAus_sdin_mat_code_Unicode As Byte() '= New Byte(4) {} set by Redim
        Public EndAus_sdin_mat_code_text_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_sdin_mat_body_Unicode As Byte() '= New Byte(80) {} set by Redim
        Public EndAus_sdin_mat_bonnet_Unicode As Byte() '= New Byte(80) {} set by Redim
        Public EndAus_sdin_mat_nozzle_Unicode As Byte() '= New Byte(80) {} set by Redim
        Public EndAus_sdin_mat_disc_Unicode As Byte() '= New Byte(80) {} set by Redim
        Public EndAus_sdin_mat_bellows_Unicode As Byte() '= New Byte(80) {} set by Redim
        Public EndAus_sdin_mat_spring_Unicode As Byte() '= New Byte(80) {} set by Redim

        '-------------------------- IBR ---------------------------------------
        Public EndAus_sep_mat_code As String
        Public EndAus_sep_mat_code_text As String
        Public EndAus_sep_mat_body As String
        Public EndAus_sep_mat_bonnet As String
        Public EndAus_sep_mat_nozzle As String
        Public EndAus_sep_mat_disc As String
        Public EndAus_sep_mat_bellows As String
        Public EndAus_sep_mat_spring As String
        Public EndAus_sep_special_faltenbalg As Integer
        ' unicy
        Public EndAus_sep_mat_code_Unicode As Byte() '= New Byte(4) {} set by Redim
        Public EndAus_sep_mat_code_text_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_sep_mat_body_Unicode As Byte() '= New Byte(80) {} set by Redim
        Public EndAus_sep_mat_bonnet_Unicode As Byte() '= New Byte(80) {} set by Redim
        Public EndAus_sep_mat_nozzle_Unicode As Byte() '= New Byte(80) {} set by Redim
        Public EndAus_sep_mat_disc_Unicode As Byte() '= New Byte(80) {} set by Redim
        Public EndAus_sep_mat_bellows_Unicode As Byte() '= New Byte(80) {} set by Redim
        Public EndAus_sep_mat_spring_Unicode As Byte() '= New Byte(80) {} set by Redim

        Public EndAus_ZubehoerNummer1 As String
        Public EndAus_ZubehoerNummer2 As String
        Public EndAus_ZubehoerNummer3 As String
        Public EndAus_ZubehoerNummer4 As String
        Public EndAus_ZubehoerNummer5 As String
        Public EndAus_ZubehoerNummer6 As String
        Public EndAus_ZubehoerNummer7 As String
        Public EndAus_ZubehoerNummer8 As String
        'ASME
        Public EndAus_s_Sonderheit1 As String
        Public EndAus_s_Sonderheit2 As String
        Public EndAus_s_Sonderheit3 As String
        Public EndAus_s_Sonderheit4 As String
        Public EndAus_s_Sonderheit5 As String
        Public EndAus_s_Sonderheit6 As String
        Public EndAus_s_Sonderheit7 As String
        Public EndAus_s_Sonderheit8 As String
        Public EndAus_s_iSonderheit1 As Integer
        Public EndAus_s_iSonderheit2 As Integer
        Public EndAus_s_iSonderheit3 As Integer
        Public EndAus_s_iSonderheit4 As Integer
        Public EndAus_s_iSonderheit5 As Integer
        Public EndAus_s_iSonderheit6 As Integer
        Public EndAus_s_iSonderheit7 As Integer
        Public EndAus_s_iSonderheit8 As Integer
        'unicy
        Public EndAus_s_Sonderheit1_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_s_Sonderheit2_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_s_Sonderheit3_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_s_Sonderheit4_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_s_Sonderheit5_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_s_Sonderheit6_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_s_Sonderheit7_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_s_Sonderheit8_Unicode As Byte() '= New Byte(160) {} set by Redim

        'DIN
        Public EndAus_sdin_Sonderheit1 As String
        Public EndAus_sdin_Sonderheit2 As String
        Public EndAus_sdin_Sonderheit3 As String
        Public EndAus_sdin_Sonderheit4 As String
        Public EndAus_sdin_Sonderheit5 As String
        Public EndAus_sdin_Sonderheit6 As String
        Public EndAus_sdin_Sonderheit7 As String
        Public EndAus_sdin_Sonderheit8 As String
        Public EndAus_sdin_iSonderheit1 As Integer
        Public EndAus_sdin_iSonderheit2 As Integer
        Public EndAus_sdin_iSonderheit3 As Integer
        Public EndAus_sdin_iSonderheit4 As Integer
        Public EndAus_sdin_iSonderheit5 As Integer
        Public EndAus_sdin_iSonderheit6 As Integer
        Public EndAus_sdin_iSonderheit7 As Integer
        Public EndAus_sdin_iSonderheit8 As Integer
        'unicy
        Public EndAus_sdin_Sonderheit1_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_sdin_Sonderheit2_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_sdin_Sonderheit3_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_sdin_Sonderheit4_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_sdin_Sonderheit5_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_sdin_Sonderheit6_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_sdin_Sonderheit7_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_sdin_Sonderheit8_Unicode As Byte() '= New Byte(160) {} set by Redim

        'IBR
        Public EndAus_sep_Sonderheit1 As String
        Public EndAus_sep_Sonderheit2 As String
        Public EndAus_sep_Sonderheit3 As String
        Public EndAus_sep_Sonderheit4 As String
        Public EndAus_sep_Sonderheit5 As String
        Public EndAus_sep_Sonderheit6 As String
        Public EndAus_sep_Sonderheit7 As String
        Public EndAus_sep_Sonderheit8 As String
        ' unicy
        Public EndAus_sep_iSonderheit1 As Integer
        Public EndAus_sep_iSonderheit2 As Integer
        Public EndAus_sep_iSonderheit3 As Integer
        Public EndAus_sep_iSonderheit4 As Integer
        Public EndAus_sep_iSonderheit5 As Integer
        Public EndAus_sep_iSonderheit6 As Integer
        Public EndAus_sep_iSonderheit7 As Integer
        Public EndAus_sep_iSonderheit8 As Integer
        'unicy
        Public EndAus_sep_Sonderheit1_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_sep_Sonderheit2_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_sep_Sonderheit3_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_sep_Sonderheit4_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_sep_Sonderheit5_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_sep_Sonderheit6_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_sep_Sonderheit7_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_sep_Sonderheit8_Unicode As Byte() '= New Byte(160) {} set by Redim

        'VSE
        Public EndAus_vse_Sonderheit1 As String
        Public EndAus_vse_Sonderheit2 As String
        Public EndAus_vse_Sonderheit3 As String
        Public EndAus_vse_Sonderheit4 As String
        Public EndAus_vse_Sonderheit5 As String
        Public EndAus_vse_Sonderheit6 As String
        Public EndAus_vse_Sonderheit7 As String
        Public EndAus_vse_Sonderheit8 As String
        Public EndAus_vse_iSonderheit1 As Integer
        Public EndAus_vse_iSonderheit2 As Integer
        Public EndAus_vse_iSonderheit3 As Integer
        Public EndAus_vse_iSonderheit4 As Integer
        Public EndAus_vse_iSonderheit5 As Integer
        Public EndAus_vse_iSonderheit6 As Integer
        Public EndAus_vse_iSonderheit7 As Integer
        Public EndAus_vse_iSonderheit8 As Integer
        'unicy
        Public EndAus_vse_Sonderheit1_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_vse_Sonderheit2_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_vse_Sonderheit3_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_vse_Sonderheit4_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_vse_Sonderheit5_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_vse_Sonderheit6_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_vse_Sonderheit7_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_vse_Sonderheit8_Unicode As Byte() '= New Byte(160) {} set by Redim

        Public EndAus_vse_mat_code As String
        Public EndAus_vse_mat_code_text As String
        Public EndAus_vse_mat_body As String
        Public EndAus_vse_mat_bonnet As String
        Public EndAus_vse_mat_nozzle As String
        Public EndAus_vse_mat_disc As String
        Public EndAus_vse_mat_bellows As String
        Public EndAus_vse_mat_spring As String
        Public EndAus_vse_mat_eflange As String
        Public EndAus_vse_mat_egew As String
        Public EndAus_vse_mat_aflange As String
        Public EndAus_vse_mat_agew As String
        ' unicy
        Public EndAus_vse_mat_code_Unicode As Byte() '= New Byte(4) {} set by Redim
        Public EndAus_vse_mat_code_text_Unicode As Byte() '= New Byte(160) {} set by Redim
        Public EndAus_vse_mat_body_Unicode As Byte() '= New Byte(80) {} set by Redim
        Public EndAus_vse_mat_bonnet_Unicode As Byte() '= New Byte(80) {} set by Redim
        Public EndAus_vse_mat_nozzle_Unicode As Byte() '= New Byte(80) {} set by Redim
        Public EndAus_vse_mat_disc_Unicode As Byte() '= New Byte(80) {} set by Redim
        Public EndAus_vse_mat_bellows_Unicode As Byte() '= New Byte(80) {} set by Redim
        Public EndAus_vse_mat_spring_Unicode As Byte() '= New Byte(80) {} set by Redim
        Public EndAus_vse_mat_eflange_Unicode As Byte() '= New Byte(80) {} set by Redim
        Public EndAus_vse_mat_egew_Unicode As Byte() '= New Byte(80) {} set by Redim
        Public EndAus_vse_mat_aflange_Unicode As Byte() '= New Byte(80) {} set by Redim
        Public EndAus_vse_mat_agew_Unicode As Byte() '= New Byte(80) {} set by Redim
        Public EndAus_vse_special_faltenbalg As Integer
        Public EndAus_vse_special_mat_faltenbalg As String

        '--------------------------- SPÜ/SPE/Querschnitte ------------------------------------------------
        Public EndAus_MatcodeEingabe As Integer
        Public EndAus_MatcodeMark As Integer
        Public EndAus_pa_berechnet As Single          ' Ausblasedruck berechnet
        Public EndAus_te_berechnet As Single          ' Ausblasetemperatur berechnet
        Public EndAus_blowdown As Single         ' Temperatur berechnet
        Public EndAus_SpezialVentilAktiviert As Integer
        Public EndAus_SpezialVentilMatZube As Integer
        Public EndAus_MatcodeMeld As Integer               ' Hinweis auf zu betreibenden Matcode
        Public EndAus_PneumatikMark As Integer
        '
        '---------------- Form9 ---- Sammelmessergebnisse -------------
        Public form9_rechn_massenstrom_norm As Single
        ''' <summary>
        ''' form9_ repeats the Ergebnis_ result names. It adds pamax_b_20, pfabanormal,
        ''' pfabaverstaerkt and VentilDurchFlaechenvergleich, which Ergebnis_ lacks, so a
        ''' field-by-field copy between the two must handle these four separately.
        ''' </summary>
        Public form9_rechn_volumenstrom_norm As Single
        Public form9_vorh_querschnitt As Single
        Public form9_erf_querschnitt As Single
        Public form9_rechn_massenstrom As Single
        Public form9_rechn_volumenstrom As Single
        Public form9_rechn_alphawert As Single
        Public form9_wirkl_massenstrom As Single
        Public form9_wirkl_volumenstrom As Single
        Public form9_wirkl_alphawert As Single
        Public form9_ueberdruck_eintritt As Single
        Public form9_max_zeta_eintritt As Single
        Public form9_max_le_de_eintritt As Single
        Public form9_max_le_eintritt As Single
        Public form9_drohr_eintritt As Single
        Public form9_drohr_austritt As Single
        Public form9_ueberdruck_austritt As Single
        Public form9_pamax_b_20 As Single
        Public form9_pfabanormal As Single
        Public form9_pfabaverstaerkt As Single
        Public form9_reaktionsk_eintritt As Single
        Public form9_reaktionsk_austritt As Single
        Public form9_lwaa As Single
        Public form9_lpaa As Single
        Public form9_lwi As Single
        Public form9_lwi500 As Single
        Public form9_lwi1000 As Single
        Public form9_lwi2000 As Single
        Public form9_lwi4000 As Single
        Public form9_lwi8000 As Single
        Public form9_lwa500 As Single
        Public form9_lwa1000 As Single
        Public form9_lwa2000 As Single
        Public form9_lwa4000 As Single
        Public form9_lwa8000 As Single
        Public form9_lwaa500 As Single
        Public form9_lwaa1000 As Single
        Public form9_lwaa2000 As Single
        Public form9_lwaa4000 As Single
        Public form9_lwaa8000 As Single
        Public form9_lp30 As Single
        Public form9_lp1 As Single
        Public form9_druckverl_eintritt_b As Single
        Public form9_druckverl_eintritt_p As Single
        Public form9_teintritt_sattdampf As Single
        Public form9_zeta_eintritt As Single
        Public form9_zeta_austritt As Single
        Public form9_ta As Single
        Public form9_formel As Single
        Public form9_f01 As Single
        Public form9_f02 As Single
        Public form9_f03 As Single
        Public form9_f04 As Single
        Public form9_f05 As Single
        Public form9_f06 As Single
        Public form9_f07 As Single
        Public form9_f08 As Single
        Public form9_f09 As Single
        Public form9_f10 As Single
        Public form9_f11 As Single
        Public form9_f12 As Single
        Public form9_f13 As Single
        Public form9_f14 As Single
        Public form9_f15 As Single
        Public form9_f16 As Single
        Public form9_f17 As Single
        Public form9_f18 As Single
        Public form9_f19 As Single
        Public form9_f20 As Single
        Public form9_f650_bereich As String
        Public form9_f650_formel89 As String
        Public form9_vorh_querschnitt_a0api_zoll As Single
        Public form9_vorh_querschnitt_a0ist_zoll As Single
        Public form9_pwl As Single
        Public form9_pslr As Single
        Public form9_lp30At As Single
        Public form9_lp1At As Single
        Public form9_peigengegendruck_status As Integer
        Public form9_VentilDurchFlaechenvergleich As Integer     '1=aktuelles 0=unteres/niedrigeres Ventil
        '
        '------------------- Spezialmessung ----------------------
        '------------------ beginn ADP267n ------------------------
        '-------- matcode --------norm------
        Public EndAus_sm_mat_code      As String    'form40_EndAus_Ventil267_mat_code
        Public EndAus_sm_mat_code_text As String    'form40_EndAus_Ventil267_mat_code_text
        Public EndAus_sm_mat_body      As String    'form40_EndAus_Ventil267_mat_code_body
        Public EndAus_sm_mat_bonnet    As String    'form40_EndAus_Ventil267_mat_code_bonnet
        Public EndAus_sm_mat_nozzle    As String    'form40_EndAus_Ventil267_mat_code_nozzle
        Public EndAus_sm_mat_disc      As String    'form40_EndAus_Ventil267_mat_code_disc
        Public EndAus_sm_mat_bellows   As String    'form40_EndAus_Ventil267_mat_code_bellows
        Public EndAus_sm_mat_spring    As String    'form40_EndAus_Ventil267_mat_code_spring
        Public EndAus_sm_mat_eflange   As String    'form40_EndAus_Ventil267_mat_code_eflange
        Public EndAus_sm_mat_egew      As String    'form40_EndAus_Ventil267_mat_code_egew      ' Schraube / Dichtung
        Public EndAus_sm_mat_aflange   As String    'form40_EndAus_Ventil267_mat_code_aflange
        Public EndAus_sm_mat_agew      As String    'form40_EndAus_Ventil267_mat_code_agew      ' Schraube / Dichtung
        '------ matcode -------unicy------------
        Public EndAus_sm_mat_code_Unicode      As Byte()    ' form40_EndAus_Ventil267_mat_code_Unicode 
        Public EndAus_sm_mat_code_text_Unicode As Byte()    ' form40_EndAus_Ventil267_mat_code_text_Unicode 
        Public EndAus_sm_mat_body_Unicode      As Byte()    ' form40_EndAus_Ventil267_mat_body_Unicode
        Public EndAus_sm_mat_bonnet_Unicode    As Byte()    ' form40_EndAus_Ventil267_mat_bonnet_Unicode
        Public EndAus_sm_mat_nozzle_Unicode    As Byte()    ' form40_EndAus_Ventil267_mat_nozzle_Unicode
        Public EndAus_sm_mat_disc_Unicode      As Byte()    ' form40_EndAus_Ventil267_mat_disc_Unicode
        Public EndAus_sm_mat_bellows_Unicode   As Byte()    ' form40_EndAus_Ventil267_mat_bellows_Unicode
        Public EndAus_sm_mat_spring_Unicode    As Byte()    ' form40_EndAus_Ventil267_mat_spring_Unicode
        Public EndAus_sm_mat_eflange_Unicode   As Byte()    ' form40_EndAus_Ventil267_mat_eflange_Unicode
        Public EndAus_sm_mat_egew_Unicode      As Byte()    ' form40_EndAus_Ventil267_mat_egew_Unicode 
        Public EndAus_sm_mat_aflange_Unicode   As Byte()    ' form40_EndAus_Ventil267_mat_aflange_Unicode
        Public EndAus_sm_mat_agew_Unicode      As Byte()    ' form40_EndAus_Ventil267_mat_agew_Unicode 
        ''' <summary>
        ''' This is an Integer, not a byte buffer, and Initialize allocates nothing for it.
        ''' </summary>
        Public EndAus_sm_special_faltenbalg    As Integer   ' form40_EndAus_Ventil267_mat_bellows__Unicode
        '--------- Sonderheiten --norm --------------
        Public EndAus_sm_Sonderheit1  As String     'form40_EndAus_Ventil267_Sonderheit1.Text
        Public EndAus_sm_Sonderheit2  As String     'form40_EndAus_Ventil267_Sonderheit2.Text
        Public EndAus_sm_Sonderheit3  As String     'form40_EndAus_Ventil267_Sonderheit3.Text
        Public EndAus_sm_Sonderheit4  As String     'form40_EndAus_Ventil267_Sonderheit4.Text
        Public EndAus_sm_Sonderheit5  As String     'form40_EndAus_Ventil267_Sonderheit5.Text
        Public EndAus_sm_Sonderheit6  As String     'form40_EndAus_Ventil267_Sonderheit6.Text
        Public EndAus_sm_Sonderheit7  As String     'form40_EndAus_Ventil267_Sonderheit7.Text
        Public EndAus_sm_Sonderheit8  As String     'form40_EndAus_Ventil267_Sonderheit8.Text
        '--------- Sonderheiten --checked--------------
        Public EndAus_sm_iSonderheit1 As Integer    'form40_EndAus_Ventil267_checkSonderheit1.Checked
        Public EndAus_sm_iSonderheit2 As Integer    'form40_EndAus_Ventil267_checkSonderheit2.Checked
        Public EndAus_sm_iSonderheit3 As Integer    'form40_EndAus_Ventil267_checkSonderheit3.Checked
        Public EndAus_sm_iSonderheit4 As Integer    'form40_EndAus_Ventil267_checkSonderheit4.Checked
        Public EndAus_sm_iSonderheit5 As Integer    'form40_EndAus_Ventil267_checkSonderheit5.Checked
        Public EndAus_sm_iSonderheit6 As Integer    'form40_EndAus_Ventil267_checkSonderheit6.Checked
        Public EndAus_sm_iSonderheit7 As Integer    'form40_EndAus_Ventil267_checkSonderheit7.Checked
        Public EndAus_sm_iSonderheit8 As Integer    'form40_EndAus_Ventil267_checkSonderheit8.Checked
        '--------- Sonderheiten --unicy--------------
        Public EndAus_sm_Sonderheit1_Unicode As Byte() 'form40_EndAus_Ventil267_Sonderheit1_Unicode
        Public EndAus_sm_Sonderheit2_Unicode As Byte() 'form40_EndAus_Ventil267_Sonderheit2_Unicode
        Public EndAus_sm_Sonderheit3_Unicode As Byte() 'form40_EndAus_Ventil267_Sonderheit3_Unicode
        Public EndAus_sm_Sonderheit4_Unicode As Byte() 'form40_EndAus_Ventil267_Sonderheit4_Unicode
        Public EndAus_sm_Sonderheit5_Unicode As Byte() 'form40_EndAus_Ventil267_Sonderheit5_Unicode
        Public EndAus_sm_Sonderheit6_Unicode As Byte() 'form40_EndAus_Ventil267_Sonderheit6_Unicode
        Public EndAus_sm_Sonderheit7_Unicode As Byte() 'form40_EndAus_Ventil267_Sonderheit7_Unicode
        Public EndAus_sm_Sonderheit8_Unicode As Byte() 'form40_EndAus_Ventil267_Sonderheit8_Unicode
        '--------- Hubhilfe -------------
        Public EndAus_sm_mat_hubhilfe As String       'form40_EndAus_Ventil267_mat_hubhilfe.Text
        '--------- Hubhilfe ------unicy--------------
        Public EndAus_sm_mat_hubhilfe_unicode As Byte() 'form40_EndAus_Ventil267_mat_hubhilfe_unicode
        '------------------ end ADP267n ------------------------
        '
        '=============== ENDAUSLEGUNG für die Unterformulare 27 bis 4 mit Medien und Werte und Unit =================
        'Form31 ADP21x
        Public form21_unit As Integer()
        Public form21_stutzeneintritt As Integer
        Public form21_werte1 As Single()
        'Form38 ADK35 in Endausgabe of St.....SPU
        Public form27_werte1 As Single()
        Public form27_qmerfblock As Single         ' Massenstrom-Durchsatz zur Erreichung des Marginal
        Public form27_qverfblock As Single         ' Volumenstrom-Durchsatz zur Erreichung des Marginal
        Public form27_HubblockInMM As Single
        Public form27_HubblockInMM_Min As Single
        Public form27_HubblockInMM_Max As Single
        Public form27_m_oder_v As Integer
        Public form27_qm_oder_hub As Integer
        '
        Public form27_rechn_massenstrom_norm As Single
        ''' <summary>
        ''' form27_ has the same result names as form9_, except that it lacks
        ''' VentilDurchFlaechenvergleich and adds Hubblock30ProzentinMM.
        ''' </summary>
        Public form27_rechn_volumenstrom_norm As Single
        Public form27_vorh_querschnitt As Single
        Public form27_erf_querschnitt As Single
        Public form27_rechn_massenstrom As Single
        Public form27_rechn_volumenstrom As Single
        Public form27_rechn_alphawert As Single
        Public form27_wirkl_massenstrom As Single
        Public form27_wirkl_volumenstrom As Single
        Public form27_wirkl_alphawert As Single
        Public form27_ueberdruck_eintritt As Single
        Public form27_max_zeta_eintritt As Single
        Public form27_max_le_de_eintritt As Single
        Public form27_max_le_eintritt As Single
        Public form27_drohr_eintritt As Single
        Public form27_drohr_austritt As Single
        Public form27_ueberdruck_austritt As Single
        Public form27_pamax_b_20 As Single
        Public form27_pfabanormal As Single
        Public form27_pfabaverstaerkt As Single
        Public form27_reaktionsk_eintritt As Single
        Public form27_reaktionsk_austritt As Single
        Public form27_lwaa As Single
        Public form27_lpaa As Single
        Public form27_lwi As Single
        Public form27_lwi500 As Single
        Public form27_lwi1000 As Single
        Public form27_lwi2000 As Single
        Public form27_lwi4000 As Single
        Public form27_lwi8000 As Single
        Public form27_lwa500 As Single
        Public form27_lwa1000 As Single
        Public form27_lwa2000 As Single
        Public form27_lwa4000 As Single
        Public form27_lwa8000 As Single
        Public form27_lwaa500 As Single
        Public form27_lwaa1000 As Single
        Public form27_lwaa2000 As Single
        Public form27_lwaa4000 As Single
        Public form27_lwaa8000 As Single
        Public form27_lp30 As Single
        Public form27_lp1 As Single
        Public form27_druckverl_eintritt_b As Single
        Public form27_druckverl_eintritt_p As Single
        Public form27_teintritt_sattdampf As Single
        Public form27_zeta_eintritt As Single
        Public form27_zeta_austritt As Single
        Public form27_ta As Single
        Public form27_formel As Single
        Public form27_f01 As Single
        Public form27_f02 As Single
        Public form27_f03 As Single
        Public form27_f04 As Single
        Public form27_f05 As Single
        Public form27_f06 As Single
        Public form27_f07 As Single
        Public form27_f08 As Single
        Public form27_f09 As Single
        Public form27_f10 As Single
        Public form27_f11 As Single
        Public form27_f12 As Single
        Public form27_f13 As Single
        Public form27_f14 As Single
        Public form27_f15 As Single
        Public form27_f16 As Single
        Public form27_f17 As Single
        Public form27_f18 As Single
        Public form27_f19 As Single
        Public form27_f20 As Single
        Public form27_f650_bereich As String
        Public form27_f650_formel89 As String
        Public form27_vorh_querschnitt_a0api_zoll As Single
        Public form27_vorh_querschnitt_a0ist_zoll As Single
        Public form27_Hubblock30ProzentinMM As Single
        Public form27_pwl As Single
        Public form27_pslr As Single
        Public form27_lp30At As Single
        Public form27_lp1At As Single
        Public form27_peigengegendruck_status As Integer
        'Form39 ADK7x
        Public form28_unit As Integer()
        Public form28_werte1 As Single()                  ' Größenvergleich 1=oberer 0=unterer
        Public form28_bmethode As Integer                 ' Methode 1=ADK70_divF_BodyF / 0=ADK71_markCalc
        Public form28_bmethodewas As Integer              ' BerechnungsMethode per Spezial für die Endauslegung automatisch
        'Form38 ADK50
        Public form24_unit As Integer()
        Public form24_werte1 As Single()
        'Strings für Ausgabe
        Public SP_Massbild As String                    'SP_Masse dort alles.text (inch mm kg ...)
        Public SP_VentilMenge As String
        Public SP_VentilSerie As String
        Public SP_VentilHaube As String
        Public SP_VentilAusfuehrung As String
        Public SP_StellringGewaehlt As String
        Public SP_VentilDS As String
        Public SP_VentilPN As String
        Public SP_VentilClass_E As String
        Public SP_VentilSKB As String
        Public SP_VentilDNE As String
        Public SP_VentilDNA As String
        Public SP_GewindeTextEintritt As String
        Public SP_GewindeTextAustritt As String
        Public SP_Seat As String
        Public SP_Cap As String
        Public SP_FlangeE As String
        '----------------------------------
        Public SP_VentilMenge_Unicode As Byte() '= New Byte(10) {} set by Redim
        Public SP_VentilSerie_Unicode As Byte() '= New Byte(10) {} set by Redim
        Public SP_VentilHaube_Unicode As Byte() '= New Byte(10) {} set by Redim
        Public SP_VentilAusfuehrung_Unicode As Byte() '= New Byte(10) {} set by Redim
        Public SP_StellringGewaehlt_Unicode As Byte() '= New Byte(10) {} set by Redim
        Public SP_VentilDS_Unicode As Byte() '= New Byte(10) {} set by Redim
        Public SP_VentilPN_Unicode As Byte() '= New Byte(8) {} set by Redim
        Public SP_VentilClass_E_Unicode As Byte() '= New Byte(10) {} set by Redim
        Public SP_VentilSKB_Unicode As Byte() '= New Byte(10) {} set by Redim
        Public SP_VentilDNE_Unicode As Byte() '= New Byte(20) {} set by Redim
        Public SP_VentilDNA_Unicode As Byte() '= New Byte(20) {} set by Redim
        Public SP_GewindeTextEintritt_Unicode As Byte() '= New Byte(100) {} set by Redim
        Public SP_GewindeTextAustritt_Unicode As Byte() '= New Byte(100) {} set by Redim
        Public SP_Seat_Unicode As Byte() '= New Byte(10) {} set by Redim
        Public SP_Cap_Unicode As Byte() '= New Byte(10) {} set by Redim
        Public SP_FlangeE_Unicode As Byte() '= New Byte(10) {} set by Redim
        'Abmessungswerte ------------------- inch -----------------
        Public SP_Abmasse_A_inch As String
        Public SP_Abmasse_B_inch As String
        Public SP_Abmasse_C_inch As String
        Public SP_Abmasse_S_inch As String
        Public SP_Abmasse_Gewicht_Lbs As String
        Public SP_Abmasse_A_inch_Unicode As Byte() '= New Byte(20) {} set by Redim
        Public SP_Abmasse_B_inch_Unicode As Byte() '= New Byte(20) {} set by Redim
        Public SP_Abmasse_C_inch_Unicode As Byte() '= New Byte(20) {} set by Redim
        Public SP_Abmasse_S_inch_Unicode As Byte() '= New Byte(20) {} set by Redim
        Public SP_Abmasse_Gewicht_Lbs_Unicode As Byte() '= New Byte(20) {} set by Redim
        'Abmessungswerte ------------------- mm -----------------
        Public SP_Abmasse_A_mm As String
        Public SP_Abmasse_B_mm As String
        Public SP_Abmasse_C_mm As String
        Public SP_Abmasse_S_mm As String
        Public SP_Abmasse_Gewicht_kg As String
        Public SP_Abmasse_A_mm_Unicode As Byte() '= New Byte(20) {} set by Redim
        Public SP_Abmasse_B_mm_Unicode As Byte() '= New Byte(20) {} set by Redim
        Public SP_Abmasse_C_mm_Unicode As Byte() '= New Byte(20) {} set by Redim
        Public SP_Abmasse_S_mm_Unicode As Byte() '= New Byte(20) {} set by Redim
        Public SP_Abmasse_Gewicht_kg_Unicode As Byte() '= New Byte(20) {} set by Redim
        '
        Public SP_Abmasse_v_0_mm As String
        Public SP_Abmasse_v_1_mm As String
        Public SP_Abmasse_v_2_mm As String
        Public SP_Abmasse_v_3_mm As String
        Public SP_Abmasse_v_4_mm As String
        Public SP_Abmasse_v_5_mm As String
        Public SP_Abmasse_v_6_mm As String
        Public SP_Abmasse_v_H_mm As String
        Public SP_Abmasse_v_kH_mm As String
        Public SP_Abmasse_v_x_mm As String
        Public SP_Abmasse_v_PN As String
        Public SP_Abmasse_v_masse_kg As String
        Public SP_Abmasse_v_0_mm_Unicode As Byte() '= New Byte(20) {} set by Redim
        Public SP_Abmasse_v_1_mm_Unicode As Byte() '= New Byte(20) {} set by Redim
        Public SP_Abmasse_v_2_mm_Unicode As Byte() '= New Byte(20) {} set by Redim
        Public SP_Abmasse_v_3_mm_Unicode As Byte() '= New Byte(20) {} set by Redim
        Public SP_Abmasse_v_4_mm_Unicode As Byte() '= New Byte(20) {} set by Redim
        Public SP_Abmasse_v_5_mm_Unicode As Byte() '= New Byte(20) {} set by Redim
        Public SP_Abmasse_v_6_mm_Unicode As Byte() '= New Byte(20) {} set by Redim
        Public SP_Abmasse_v_H_mm_Unicode As Byte() '= New Byte(20) {} set by Redim
        Public SP_Abmasse_v_kH_mm_Unicode As Byte() '= New Byte(20) {} set by Redim
        Public SP_Abmasse_v_x_mm_Unicode As Byte() '= New Byte(20) {} set by Redim
        Public SP_Abmasse_v_PN_Unicode As Byte() '= New Byte(20) {} set by Redim
        Public SP_Abmasse_v_masse_kg_Unicode As Byte() '= New Byte(20) {} set by Redim

        'Anschluss += Konstruktion ------------------------------
        'Anschluss Eintritt
        Public SP_Anschluss_E_Anschlussart As String
        Public SP_Anschluss_E_Nennweite As String
        Public SP_Anschluss_E_Class As String
        Public SP_Anschluss_E_Flanschausfuehrung As String
        Public SP_Anschluss_E_Anschlussart_Unicode As Byte() '= New Byte(60) {} set by Redim
        Public SP_Anschluss_E_Nennweite_Unicode As Byte() '= New Byte(60) {} set by Redim
        Public SP_Anschluss_E_Class_Unicode As Byte() '= New Byte(60) {} set by Redim
        Public SP_Anschluss_E_Flanschausfuehrung_Unicode As Byte() '= New Byte(60) {} set by Redim
        'Anschluss Austritt
        Public SP_Anschluss_A_Anschlussart As String
        Public SP_Anschluss_A_Nennweite As String
        Public SP_Anschluss_A_Class As String
        Public SP_Anschluss_A_Flanschausfuehrung As String
        Public SP_Anschluss_A_Anschlussart_Unicode As Byte() '= New Byte(60) {} set by Redim
        Public SP_Anschluss_A_Nennweite_Unicode As Byte() '= New Byte(60) {} set by Redim
        Public SP_Anschluss_A_Class_Unicode As Byte() '= New Byte(60) {} set by Redim
        Public SP_Anschluss_A_Flanschausfuehrung_Unicode As Byte() '= New Byte(60) {} set by Redim
        'Konstruktion
        Public SP_Konstruktion_SKB As String
        Public SP_Konstruktion_Faltenbalg As String
        Public SP_Konstruktion_Kappe As String
        Public SP_Konstruktion_Sitz As String
        Public SP_Konstruktion_SKB_Unicode As Byte() '= New Byte(100) {} set by Redim
        Public SP_Konstruktion_Faltenbalg_Unicode As Byte() '= New Byte(100) {} set by Redim
        Public SP_Konstruktion_Kappe_Unicode As Byte() '= New Byte(100) {} set by Redim
        Public SP_Konstruktion_Sitz_Unicode As Byte() '= New Byte(100) {} set by Redim
        '
        Public SP_VentilBezEndauslegung As String
        ''' <summary>
        ''' Allocated by Initialize at 301 bytes.
        ''' </summary>
        Public SP_VentilBezEndauslegung_Unicode As Byte() '= New Byte(300) {} set by Redim

        Public form2_MolaresNormvolumen As Single
        '
        Public SingleDummy001 As Single
        Public SingleDummy002 As Single
        Public SingleDummy003 As Single
        Public SingleDummy004 As Single
        Public SingleDummy005 As Single
        Public SingleDummy006 As Single
        Public SingleDummy007 As Single
        Public SingleDummy008 As Single
        Public SingleDummy009 As Single
        Public SingleDummy010 As Single
        Public SingleDummy011 As Single
        Public SingleDummy012 As Single
        Public SingleDummy013 As Single
        Public SingleDummy014 As Single
        Public SingleDummy015 As Single
        Public SingleDummy016 As Single
        Public SingleDummy017 As Single
        Public SingleDummy018 As Single
        Public SingleDummy019 As Single
        Public SingleDummy020 As Single
        Public SingleDummy021 As Single
        Public SingleDummy022 As Single
        Public SingleDummy023 As Single
        Public SingleDummy024 As Single
        Public SingleDummy025 As Single
        Public SingleDummy026 As Single
        Public SingleDummy027 As Single
        Public SingleDummy028 As Single
        Public SingleDummy029 As Single
        Public SingleDummy030 As Single
        Public SingleDummy031 As Single
        Public SingleDummy032 As Single
        Public SingleDummy033 As Single
        Public SingleDummy034 As Single
        Public SingleDummy035 As Single
        Public SingleDummy036 As Single
        Public SingleDummy037 As Single
        Public SingleDummy038 As Single
        Public SingleDummy039 As Single
        Public SingleDummy040 As Single
        Public SingleDummy041 As Single
        Public SingleDummy042 As Single
        Public SingleDummy043 As Single
        Public SingleDummy044 As Single
        Public SingleDummy045 As Single
        Public SingleDummy046 As Single
        Public SingleDummy047 As Single
        Public SingleDummy048 As Single
        Public SingleDummy049 As Single
        Public SingleDummy050 As Single
        Public SingleDummy051 As Single
        Public SingleDummy052 As Single
        Public SingleDummy053 As Single
        Public SingleDummy054 As Single
        Public SingleDummy055 As Single
        Public SingleDummy056 As Single
        Public SingleDummy057 As Single
        Public SingleDummy058 As Single
        Public SingleDummy059 As Single
        Public SingleDummy060 As Single
        Public SingleDummy061 As Single
        Public SingleDummy062 As Single
        Public SingleDummy063 As Single
        Public SingleDummy064 As Single
        Public SingleDummy065 As Single
        Public SingleDummy066 As Single
        Public SingleDummy067 As Single
        Public SingleDummy068 As Single
        Public SingleDummy069 As Single
        Public SingleDummy070 As Single
        Public SingleDummy071 As Single
        Public SingleDummy072 As Single
        Public SingleDummy073 As Single
        Public SingleDummy074 As Single
        Public SingleDummy075 As Single
        Public SingleDummy076 As Single
        Public SingleDummy077 As Single
        Public SingleDummy078 As Single
        Public SingleDummy079 As Single
        Public SingleDummy080 As Single
        Public SingleDummy081 As Single
        Public SingleDummy082 As Single
        Public SingleDummy083 As Single
        Public SingleDummy084 As Single
        Public SingleDummy085 As Single
        Public SingleDummy086 As Single
        Public SingleDummy087 As Single
        Public SingleDummy088 As Single
        Public SingleDummy089 As Single
        Public SingleDummy090 As Single
        Public SingleDummy091 As Single
        Public SingleDummy092 As Single
        Public SingleDummy093 As Single
        Public SingleDummy094 As Single
        Public SingleDummy095 As Single
        Public SingleDummy096 As Single
        Public SingleDummy097 As Single
        Public SingleDummy098 As Single
        Public SingleDummy099 As Single
        Public SingleDummy100 As Single
        '
        Public IntegerDummy000 As Integer
        ''' <summary>
        ''' Together with IntegerDummy000 above, there are 101 Integer fields, and all start at 0.
        ''' </summary>
        Public IntegerDummy001 As Integer
        Public IntegerDummy002 As Integer
        Public IntegerDummy003 As Integer
        Public IntegerDummy004 As Integer
        Public IntegerDummy005 As Integer
        Public IntegerDummy006 As Integer
        Public IntegerDummy007 As Integer
        Public IntegerDummy008 As Integer
        Public IntegerDummy009 As Integer
        Public IntegerDummy010 As Integer
        Public IntegerDummy011 As Integer
        Public IntegerDummy012 As Integer
        Public IntegerDummy013 As Integer
        Public IntegerDummy014 As Integer
        Public IntegerDummy015 As Integer
        Public IntegerDummy016 As Integer
        Public IntegerDummy017 As Integer
        Public IntegerDummy018 As Integer
        Public IntegerDummy019 As Integer
        Public IntegerDummy020 As Integer
        Public IntegerDummy021 As Integer
        Public IntegerDummy022 As Integer
        Public IntegerDummy023 As Integer
        Public IntegerDummy024 As Integer
        Public IntegerDummy025 As Integer
        Public IntegerDummy026 As Integer
        Public IntegerDummy027 As Integer
        Public IntegerDummy028 As Integer
        Public IntegerDummy029 As Integer
        Public IntegerDummy030 As Integer
        Public IntegerDummy031 As Integer
        Public IntegerDummy032 As Integer
        Public IntegerDummy033 As Integer
        Public IntegerDummy034 As Integer
        Public IntegerDummy035 As Integer
        Public IntegerDummy036 As Integer
        Public IntegerDummy037 As Integer
        Public IntegerDummy038 As Integer
        Public IntegerDummy039 As Integer
        Public IntegerDummy040 As Integer
        Public IntegerDummy041 As Integer
        Public IntegerDummy042 As Integer
        Public IntegerDummy043 As Integer
        Public IntegerDummy044 As Integer
        Public IntegerDummy045 As Integer
        Public IntegerDummy046 As Integer
        Public IntegerDummy047 As Integer
        Public IntegerDummy048 As Integer
        Public IntegerDummy049 As Integer
        Public IntegerDummy050 As Integer
        Public IntegerDummy051 As Integer
        Public IntegerDummy052 As Integer
        Public IntegerDummy053 As Integer
        Public IntegerDummy054 As Integer
        Public IntegerDummy055 As Integer
        Public IntegerDummy056 As Integer
        Public IntegerDummy057 As Integer
        Public IntegerDummy058 As Integer
        Public IntegerDummy059 As Integer
        Public IntegerDummy060 As Integer
        Public IntegerDummy061 As Integer
        Public IntegerDummy062 As Integer
        Public IntegerDummy063 As Integer
        Public IntegerDummy064 As Integer
        Public IntegerDummy065 As Integer
        Public IntegerDummy066 As Integer
        Public IntegerDummy067 As Integer
        Public IntegerDummy068 As Integer
        Public IntegerDummy069 As Integer
        Public IntegerDummy070 As Integer
        Public IntegerDummy071 As Integer
        Public IntegerDummy072 As Integer
        Public IntegerDummy073 As Integer
        Public IntegerDummy074 As Integer
        Public IntegerDummy075 As Integer
        Public IntegerDummy076 As Integer
        Public IntegerDummy077 As Integer
        Public IntegerDummy078 As Integer
        Public IntegerDummy079 As Integer
        Public IntegerDummy080 As Integer
        Public IntegerDummy081 As Integer
        Public IntegerDummy082 As Integer
        Public IntegerDummy083 As Integer
        Public IntegerDummy084 As Integer
        Public IntegerDummy085 As Integer
        Public IntegerDummy086 As Integer
        Public IntegerDummy087 As Integer
        Public IntegerDummy088 As Integer
        Public IntegerDummy089 As Integer
        Public IntegerDummy090 As Integer
        Public IntegerDummy091 As Integer
        Public IntegerDummy092 As Integer
        Public IntegerDummy093 As Integer
        Public IntegerDummy094 As Integer
        Public IntegerDummy095 As Integer
        Public IntegerDummy096 As Integer
        Public IntegerDummy097 As Integer
        Public IntegerDummy098 As Integer
        Public IntegerDummy099 As Integer
        Public IntegerDummy100 As Integer

        ''' <summary>
        ''' There are 101 String fields here, from 000 to 100, and all start as Nothing.
        ''' </summary>
        Public StringDummy000 As String
        Public StringDummy001 As String
        Public StringDummy002 As String
        Public StringDummy003 As String
        Public StringDummy004 As String
        Public StringDummy005 As String
        Public StringDummy006 As String
        Public StringDummy007 As String
        Public StringDummy008 As String
        Public StringDummy009 As String
        Public StringDummy010 As String
        Public StringDummy011 As String
        Public StringDummy012 As String
        Public StringDummy013 As String
        Public StringDummy014 As String
        Public StringDummy015 As String
        Public StringDummy016 As String
        Public StringDummy017 As String
        Public StringDummy018 As String
        Public StringDummy019 As String
        Public StringDummy020 As String
        Public StringDummy021 As String
        Public StringDummy022 As String
        Public StringDummy023 As String
        Public StringDummy024 As String
        Public StringDummy025 As String
        Public StringDummy026 As String
        Public StringDummy027 As String
        Public StringDummy028 As String
        Public StringDummy029 As String
        Public StringDummy030 As String
        Public StringDummy031 As String
        Public StringDummy032 As String
        Public StringDummy033 As String
        Public StringDummy034 As String
        Public StringDummy035 As String
        Public StringDummy036 As String
        Public StringDummy037 As String
        Public StringDummy038 As String
        Public StringDummy039 As String
        Public StringDummy040 As String
        Public StringDummy041 As String
        Public StringDummy042 As String
        Public StringDummy043 As String
        Public StringDummy044 As String
        Public StringDummy045 As String
        Public StringDummy046 As String
        Public StringDummy047 As String
        Public StringDummy048 As String
        Public StringDummy049 As String
        Public StringDummy050 As String
        Public StringDummy051 As String
        Public StringDummy052 As String
        Public StringDummy053 As String
        Public StringDummy054 As String
        Public StringDummy055 As String
        Public StringDummy056 As String
        Public StringDummy057 As String
        Public StringDummy058 As String
        Public StringDummy059 As String
        Public StringDummy060 As String
        Public StringDummy061 As String
        Public StringDummy062 As String
        Public StringDummy063 As String
        Public StringDummy064 As String
        Public StringDummy065 As String
        Public StringDummy066 As String
        Public StringDummy067 As String
        Public StringDummy068 As String
        Public StringDummy069 As String
        Public StringDummy070 As String
        Public StringDummy071 As String
        Public StringDummy072 As String
        Public StringDummy073 As String
        Public StringDummy074 As String
        Public StringDummy075 As String
        Public StringDummy076 As String
        Public StringDummy077 As String
        Public StringDummy078 As String
        Public StringDummy079 As String
        Public StringDummy080 As String
        Public StringDummy081 As String
        Public StringDummy082 As String
        Public StringDummy083 As String
        Public StringDummy084 As String
        Public StringDummy085 As String
        Public StringDummy086 As String
        Public StringDummy087 As String
        Public StringDummy088 As String
        Public StringDummy089 As String
        Public StringDummy090 As String
        Public StringDummy091 As String
        Public StringDummy092 As String
        Public StringDummy093 As String
        Public StringDummy094 As String
        Public StringDummy095 As String
        Public StringDummy096 As String
        Public StringDummy097 As String
        Public StringDummy098 As String
        Public StringDummy099 As String
        Public StringDummy100 As String


    End Structure

End Module
