''' <summary>
''' Holds one shared record for a calculation session. It covers program and module identity, five
''' material data blocks, gasket and threaded-part dimensions, the inputs and results of the
''' numbered forms, material and special-feature texts, and dimension texts grouped under the SP_
''' prefix. The record is the value-type structure gurkeV2, and the module field bauV2 is the
''' instance whose public fields are reached as bauV2.name. Initialize must run before any array
''' field is indexed, because every array field of a fresh structure value is Nothing. Many text
''' values exist twice, once as a String and once as a Byte array whose fixed capacity Initialize
''' sets; numbered dummy fields at the end add spare storage of each basic type.
''' </summary>
Module GlobalBufferV2
    ''' <summary>
    ''' Because this is a module-level field, there is one instance for the lifetime of the process,
    ''' and bauV2.field reads and writes that storage in place. Its numbers start at zero and its
    ''' strings and arrays at Nothing, so call bauV2.Initialize() before writing into any buffer.
    ''' Assigning bauV2 to a local variable copies the scalar fields but only the references of the
    ''' arrays. Array edits made through that copy therefore show up in bauV2, while scalar edits
    ''' stay in the copy.
    ''' </summary>
    Public bauV2 As gurkeV2        'Name des Buffers (=Vorlage!)
    '---- Mono (6.8): room for the GC to track this large static structure (see GlobalBufferV4.bau)
    Private MonoPlatz1, MonoPlatz2 As Long

    ''' <summary>
    ''' Serializable marks the structure for runtime serialization. No field carries NonSerialized,
    ''' so every field is part of the serialized form, including the dummies and the byte buffers.
    ''' Adding, removing, renaming or retyping a field changes that form, which matters for data
    ''' written with the earlier field set. As a Structure it is copied by value on assignment and
    ''' when passed ByVal, while its array fields are shared as references.
    ''' </summary>
    <Serializable()>
    Public Structure gurkeV2
        ''' <summary>
        ''' Replaces each array field with a new, zero-filled array. ReDim without Preserve drops
        ''' earlier contents, so a second call clears every buffer and unit table. VB upper bounds
        ''' are inclusive: ReDim x(160) yields 161 elements, indexes 0 to 160. Every array field
        ''' declared in this structure gets its size here, so a new array field needs its own ReDim
        ''' line or it stays Nothing. Strings and scalars are left as they are, so resetting them
        ''' takes separate assignments.
        ''' </summary>
        Public Sub Initialize()                     'Dimensionierungen der Arrays hier einfuegen
            ' Bound 51 gives 52 Single slots, indexes 0 to 51. Code that indexes AusgabeUnit by
            ' position must stay inside that range, and the bound has to move whenever the list it
            ' is tied to changes length.
            ReDim AusgabeUnit(51)                   '51 = AusgabeInhalte.Length - 1

            ' Header buffers for form1: eleven byte arrays of 161 bytes each. The size is a
            ' capacity, not a text length. A shorter value leaves trailing zero bytes, and a
            ' longer one cannot be stored whole.
            ReDim form1_Kunde_Unicode(160)          '(Laenge_gesamt - 1) setzen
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

            ' The eight remark buffers have bound 320, so each holds 321 bytes, about twice a
            ' header buffer. Remarks 1 to 4 and 5 to 8 get the same size here, although their
            ' String fields are grouped apart in the declarations.
            ReDim form1_Bemerkung1_Unicode(320)
            ReDim form1_Bemerkung2_Unicode(320)
            ReDim form1_Bemerkung3_Unicode(320)
            ReDim form1_Bemerkung4_Unicode(320)
            ReDim form1_Bemerkung5_Unicode(320)
            ReDim form1_Bemerkung6_Unicode(320)
            ReDim form1_Bemerkung7_Unicode(320)
            ReDim form1_Bemerkung8_Unicode(320)
            ' The single module name gets 161 bytes. The combined list on the next line gets 3201
            ' bytes, its bound being twenty times 160, so the two buffers must not be swapped when
            ' data is copied between them.
            ReDim ModulBezeichnungUnicode(160)          'Laenge_gesamt - 1
            ReDim ModulBezeichnungAlleUnicode(3200)     'Laenge_gesamt - 1

            'EndAus
            ReDim EndAus_s_mat_code_Unicode(4)          'Laenge_gesamt - 1
            ' The s group sets the pattern that the sdin, vse and sm groups repeat. The code
            ' buffer just above holds 5 bytes (bound 4), the code text holds 161 bytes, and each
            ' component material (body, bonnet, nozzle, disc, bellows, spring) holds 81 bytes.
            ReDim EndAus_s_mat_code_text_Unicode(160)
            ReDim EndAus_s_mat_body_Unicode(80)
            ReDim EndAus_s_mat_bonnet_Unicode(80)
            ReDim EndAus_s_mat_nozzle_Unicode(80)
            ReDim EndAus_s_mat_disc_Unicode(80)
            ReDim EndAus_s_mat_bellows_Unicode(80)
            ReDim EndAus_s_mat_spring_Unicode(80)

            ' Eight special-feature buffers of 161 bytes for the s group, one for each
            ' EndAus_s_Sonderheit1 to 8 string. The matching Integer fields EndAus_s_iSonderheit1
            ' to 8 have no buffer.
            ReDim EndAus_s_Sonderheit1_Unicode(160)
            ReDim EndAus_s_Sonderheit2_Unicode(160)
            ReDim EndAus_s_Sonderheit3_Unicode(160)
            ReDim EndAus_s_Sonderheit4_Unicode(160)
            ReDim EndAus_s_Sonderheit5_Unicode(160)
            ReDim EndAus_s_Sonderheit6_Unicode(160)
            ReDim EndAus_s_Sonderheit7_Unicode(160)
            ReDim EndAus_s_Sonderheit8_Unicode(160)

            ' The sdin group repeats the s group field for field, with the same 5, 161 and 81 byte
            ' sizes. A size change made in only one of the two groups leaves them different.
            ReDim EndAus_sdin_mat_code_Unicode(4)
            ReDim EndAus_sdin_mat_code_text_Unicode(160)
            ReDim EndAus_sdin_mat_body_Unicode(80)
            ReDim EndAus_sdin_mat_bonnet_Unicode(80)
            ReDim EndAus_sdin_mat_nozzle_Unicode(80)
            ReDim EndAus_sdin_mat_disc_Unicode(80)
            ReDim EndAus_sdin_mat_bellows_Unicode(80)
            ReDim EndAus_sdin_mat_spring_Unicode(80)

            ' Special-feature buffers for sdin, eight of 161 bytes, the same layout as in the s
            ' group.
            ReDim EndAus_sdin_Sonderheit1_Unicode(160)
            ReDim EndAus_sdin_Sonderheit2_Unicode(160)
            ReDim EndAus_sdin_Sonderheit3_Unicode(160)
            ReDim EndAus_sdin_Sonderheit4_Unicode(160)
            ReDim EndAus_sdin_Sonderheit5_Unicode(160)
            ReDim EndAus_sdin_Sonderheit6_Unicode(160)
            ReDim EndAus_sdin_Sonderheit7_Unicode(160)
            ReDim EndAus_sdin_Sonderheit8_Unicode(160)

            ' The vse group has twelve material buffers instead of eight: the code, its text and
            ' the six component fields, plus four more from the next lines on. Its code buffer
            ' again holds 5 bytes.
            ReDim EndAus_vse_mat_code_Unicode(4)
            ReDim EndAus_vse_mat_code_text_Unicode(160)
            ReDim EndAus_vse_mat_body_Unicode(80)
            ReDim EndAus_vse_mat_bonnet_Unicode(80)
            ReDim EndAus_vse_mat_nozzle_Unicode(80)
            ReDim EndAus_vse_mat_disc_Unicode(80)
            ReDim EndAus_vse_mat_bellows_Unicode(80)
            ReDim EndAus_vse_mat_spring_Unicode(80)
            ' The four extra buffers, eflange, egew, aflange and agew, hold 81 bytes each like the
            ' component materials. The sm group below gets the same four, so vse and sm stay
            ' twelve wide.
            ReDim EndAus_vse_mat_eflange_Unicode(80)
            ReDim EndAus_vse_mat_egew_Unicode(80)
            ReDim EndAus_vse_mat_aflange_Unicode(80)
            ReDim EndAus_vse_mat_agew_Unicode(80)

            ' Special-feature buffers for vse, eight of 161 bytes, sized like those of the s and
            ' sdin groups.
            ReDim EndAus_vse_Sonderheit1_Unicode(160)
            ReDim EndAus_vse_Sonderheit2_Unicode(160)
            ReDim EndAus_vse_Sonderheit3_Unicode(160)
            ReDim EndAus_vse_Sonderheit4_Unicode(160)
            ReDim EndAus_vse_Sonderheit5_Unicode(160)
            ReDim EndAus_vse_Sonderheit6_Unicode(160)
            ReDim EndAus_vse_Sonderheit7_Unicode(160)
            ReDim EndAus_vse_Sonderheit8_Unicode(160)

            'SitzMembran
            ReDim EndAus_sm_mat_code_Unicode(4)                 'Laenge_gesamt - 1
            ' The sm group copies the vse layout: a 5-byte code buffer just above, a 161-byte code
            ' text here, then ten 81-byte material buffers.
            ReDim EndAus_sm_mat_code_text_Unicode(160)
            ReDim EndAus_sm_mat_body_Unicode(80)
            ReDim EndAus_sm_mat_bonnet_Unicode(80)
            ReDim EndAus_sm_mat_nozzle_Unicode(80)
            ReDim EndAus_sm_mat_disc_Unicode(80)
            ReDim EndAus_sm_mat_bellows_Unicode(80)
            ReDim EndAus_sm_mat_spring_Unicode(80)
            ' The sm group's extra four buffers, matching the vse eflange, egew, aflange and agew
            ' sizes of 81 bytes.
            ReDim EndAus_sm_mat_eflange_Unicode(80)
            ReDim EndAus_sm_mat_egew_Unicode(80)
            ReDim EndAus_sm_mat_aflange_Unicode(80)
            ReDim EndAus_sm_mat_agew_Unicode(80)

            ' Special-feature buffers for sm, eight of 161 bytes, the last of the four groups with
            ' this layout.
            ReDim EndAus_sm_Sonderheit1_Unicode(160)
            ReDim EndAus_sm_Sonderheit2_Unicode(160)
            ReDim EndAus_sm_Sonderheit3_Unicode(160)
            ReDim EndAus_sm_Sonderheit4_Unicode(160)
            ReDim EndAus_sm_Sonderheit5_Unicode(160)
            ReDim EndAus_sm_Sonderheit6_Unicode(160)
            ReDim EndAus_sm_Sonderheit7_Unicode(160)
            ReDim EndAus_sm_Sonderheit8_Unicode(160)

            'Stellungsgeber
            ReDim SP_VentilMenge_Unicode(10)
            ' The SP buffers are far smaller than the form1 ones. Most hold 11 bytes (bound 10),
            ' the DNE and DNA ones below hold 21, and the two thread texts hold 101. A value
            ' longer than a buffer cannot be stored here whole, even if it fits a wider field
            ' elsewhere in the structure.
            ReDim SP_VentilSerie_Unicode(10)
            ReDim SP_VentilHaube_Unicode(10)
            ReDim SP_StellringGewaehlt_Unicode(10)
            ReDim SP_VentilDS_Unicode(10)
            ' SP_VentilPN_Unicode is the only SP buffer with bound 8, so it holds 9 bytes, two
            ' fewer than its neighbours.
            ReDim SP_VentilPN_Unicode(8)
            ReDim SP_VentilClass_E_Unicode(10)
            ReDim SP_VentilSKB_Unicode(10)
            ReDim SP_VentilDNE_Unicode(20)
            ReDim SP_VentilDNA_Unicode(20)
            ' The two thread-text buffers hold 101 bytes each, the widest in this SP block except
            ' the designation buffer further down.
            ReDim SP_GewindeTextEintritt_Unicode(100)
            ReDim SP_GewindeTextAustritt_Unicode(100)
            ReDim SP_Seat_Unicode(10)
            ReDim SP_Cap_Unicode(10)
            ReDim SP_FlangeE_Unicode(10)

            ' Five dimension buffers in inch and pound units, then five metric ones from the next
            ' group on. All ten hold 21 bytes, so a dimension text has the same width limit
            ' whatever its unit.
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

            ' Connection buffers, four for the E set and four for the A set below, each 61 bytes.
            ' The two sets share field suffixes and sizes, so a change to one set's buffer size
            ' should be repeated in the other.
            ReDim SP_Anschluss_E_Anschlussart_Unicode(60)
            ReDim SP_Anschluss_E_Nennweite_Unicode(60)
            ReDim SP_Anschluss_E_Class_Unicode(60)
            ReDim SP_Anschluss_E_Flanschausfuehrung_Unicode(60)

            ReDim SP_Anschluss_A_Anschlussart_Unicode(60)
            ReDim SP_Anschluss_A_Nennweite_Unicode(60)
            ReDim SP_Anschluss_A_Class_Unicode(60)
            ReDim SP_Anschluss_A_Flanschausfuehrung_Unicode(60)

            ' Four Konstruktion buffers of 101 bytes each, the same width as the thread texts.
            ReDim SP_Konstruktion_SKB_Unicode(100)
            ReDim SP_Konstruktion_Faltenbalg_Unicode(100)
            ReDim SP_Konstruktion_Kappe_Unicode(100)
            ReDim SP_Konstruktion_Sitz_Unicode(100)

            ' The final-design designation gets 301 bytes, the largest SP buffer, against 11 bytes
            ' for most of its neighbours.
            ReDim SP_VentilBezEndauslegung_Unicode(300)

            ' Twelve v_ dimension buffers of 21 bytes, one for each SP_Abmasse_v_ string. The
            ' Geometrie_v_ Single fields further up carry the same suffixes in numeric form.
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

            'Form2
            ReDim form2_QSTypBezeichnungUnicode(320)
            ' The two form2 text buffers hold 321 bytes, like the remark buffers.
            ReDim form2_QSFabrikatUnicode(320)

            'Form3
            ReDim form3_MediumUnicode(160)
            ' The form3 unit and value tables each hold 14 entries, 0 to 13, and share an index,
            ' so a loop over the pair must use one range for both. Forms 4, 5, 6 and 28 get the
            ' same 14-entry pair.
            ReDim form3_unit(13)
            ReDim form3_werte1(13)
            'Form4
            ReDim form4_unit(13)
            ' form4 uses the same 14-entry Integer and Single pair as form3.
            ReDim form4_werte1(13)
            'Form5
            ReDim form5_unit(13)
            ' form5 uses the same 14-entry Integer and Single pair.
            ReDim form5_werte1(13)
            'Form6
            ReDim form6_MediumUnicode(160)
            ' form6 also has a 161-byte medium buffer, like form3, plus its own 14-entry unit and
            ' value tables.
            ReDim form6_unit(13)
            ReDim form6_werte1(13)

            ReDim form21_unit(3)                    '3 ist wegen IF-Abfrage so notwendig und kein Bug/Fehler!!! form11_unit(0 T/m 3)
            ' form21_werte1 keeps 14 entries while form21_unit above has only 4. The two are
            ' therefore not index-parallel past 3, and form21_unit(4) raises
            ' IndexOutOfRangeException.
            ReDim form21_werte1(13)
            ' form27_werte1 holds only 4 entries, 0 to 3, unlike the 14 of the other value tables,
            ' and form27 has no unit array.
            ReDim form27_werte1(3)
            ' form28 returns to the 14-entry pair used by forms 3 to 6.
            ReDim form28_unit(13)
            ReDim form28_werte1(13)

        End Sub

        ''' <summary>
        ''' Initialize does not touch the identity strings, so they stay Nothing until assigned.
        ''' </summary>
        Public ProgName As String
        Public ModulVersion As String
        Public ModulVersionIntern As String
        Public DatenDateiEndung As String
        ''' <summary>
        ''' Both page counters are Integers defaulting to zero until assigned.
        ''' </summary>
        Public BlattzahlAusdruck As Integer
        Public BeginnBlattNummerierung As Integer
        Public Benutzer As String
        ''' <summary>
        ''' Berechnet is an Integer while BerechnetOK is a String, so the two cannot be compared or
        ''' copied to each other without a conversion.
        ''' </summary>
        Public Berechnet As Integer
        Public ModulBezeichnung As String
        Public LokalerPC As String
        Public BerechnetOK As String
        ''' <summary>
        ''' ModulBezeichnungUnicode is the 161-byte buffer sized in Initialize. ModulBezeichnungAlle
        ''' pairs with the 3201-byte ModulBezeichnungAlleUnicode a few lines below.
        ''' </summary>
        Public ModulBezeichnungUnicode() As Byte
        Public ModulFlags As String
        Public ModulBezeichnungAlle As String
        Public ModulBezeichnungAlleUnicode() As Byte
        ''' <summary>
        ''' Fourteen spare String fields numbered 7 to 20. This structure declares no Dummy1 to
        ''' Dummy6.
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
        ''' First of five material data blocks, wstnr1 to wstnr5. Each block has the same 44 fields
        ''' in the same order: six Strings, four Integers and thirty-four Singles. A change to one
        ''' block's field list has to be made in all five to keep them parallel.
        ''' </summary>
        Public wstnr1_Vgwst As Single
        ''' <summary>
        ''' The MitVgwst Integer sits next to the Vgwst Single with the same stem, as MitDa and
        ''' MitDi do beside da and di in the dicbez1 block.
        ''' </summary>
        Public wstnr1_MitVgwst As Integer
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
        ''' The r-prefixed run here and the s-prefixed run starting at sp2at use the same eleven
        ''' suffixes in the same order: p2at, p2rt, p1at, p1rt, mat, mrt, pzt, peht, mzt, meht,
        ''' mzht. A position in one run matches the same position in the other by name.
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

        ''' <summary>
        ''' Second material block, with the same 44 suffixes and types as wstnr1 and in the same
        ''' order.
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

        ''' <summary>
        ''' Third material block, again a field-for-field copy of the wstnr1 layout.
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

        ''' <summary>
        ''' Fourth material block with the same 44-field layout.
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

        ''' <summary>
        ''' Fifth and last material block, the same 44-field layout ending at wstnr5_temlf.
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

        ''' <summary>
        ''' spez1 pairs the MitSpezbz Integer with the Spezbz String and adds two Integer type
        ''' fields and two internal String designations.
        ''' </summary>
        Public spez1_MitSpezbz As Integer
        Public spez1_Spezbz As String
        Public spez1_SpezbzTyp As Integer
        Public spez1_SpezbzBArt As Integer
        Public spez1_Intern_DIN_Spezbz As String
        Public spez1_Intern_ASME_Spezbz As String

        ''' <summary>
        ''' dicbez1 holds a designation, the da and di Singles with their mitDa and mitDi Integers,
        ''' five further Singles, and reserve fields: rdummy1 to 10 as Single, KNS, then idummy1 to
        ''' 9 as Integer.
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

        '!!!!! defined by project DB-Modul:
        '* Beginn: 'gewqt_db'
        Public gewdat_p As Single                 'max.Betriebsueberdruck
        Public gewdat_dfmmin As Single            'Durchmesser des Vordichtspaltes
        Public gewdat_dfmmax As Single            'bei j=1, 0 = Gehaeuse, 1 = Gehaeusedichtspalt
        Public gewdat_dkmmin As Single            'Verschlussteil, 2 = Kobaltmantel
        Public gewdat_dkmmax As Single
        Public gewdat_dabmax As Single            'max.Bolzendurchmesser Gehaeuse
        Public gewdat_dabmin As Single            'min.Bolzendurchmesser Gehaeuse
        Public gewdat_dfbmax As Single            'max. Bolzendurchmesser Vordichtung
        Public gewdat_dfbmin As Single            'min. Bolzendurchmesser Vordichtung
        Public gewdat_dkbmax As Single            'max.Bolzendurchmesser Verschlussteil
        Public gewdat_dkbmin As Single            'min.Bolzendurchmesser Verschlussteil
        Public gewdat_dami As Single              'Durchmesser Anschluss Innengewinde
        Public gewdat_dama As Single              'Durchmesser Anschluss Aussengewinde
        Public gewdat_ds As Single                'max. Membrandurchmesser (Durchm. der max. Ventilboeffung)
        Public gewdat_df As Single                'Sitz-Dichtdurchmesser (Durchm. der Ventilsitzdichtung)
        Public gewdat_dkm As Single               'Durchmesser des Kobaltmantels
        Public gewdat_dmin As Single              'min. Membrandurchmesser
        Public gewdat_dspann As Single            'Durchmesser der Membranspannung
        Public gewdat_phi As Single               'Reibungswinkel der Fuehrung
        Public gewdat_rhos As Single              'Dichte der Membran
        Public gewdat_rho As Single               'Dichte der Abstreifer, Fuehrungsbuchse, Kolben, Membranhalterug
        Public gewdat_hebel As Single             'Faktor nach DIN 2415-2
        Public gewdat_schwm As Single             'Schwerpunktabstand des Membranpaketes
        Public gewdat_din As Single               'Innendurchmesser des Dichtungssitzes nach DIN 2533 Form F
        Public gewdat_din_schl As Single          'Innendurchmesser des Dichtungssitzes nach DIN 2533 Form UF
        Public gewdat_eckm As Single              'Empfohlenes Kantenmass
        Public gewdat_ringsch As Single           'Ringschluessiges Innenmass nach DIN 2533
        Public gewdat_stecksch As Single          'Durchmesser der Steckschluesselaussparung (Doppelschraubenschluessel)
        ''' <summary>
        ''' The three bolzen fields have no description and are Singles like the rest of the block.
        ''' </summary>
        Public gewdat_bolzen_ds_b1 As Single
        Public gewdat_bolzen_ds_b3 As Single
        Public gewdat_bolzen_ss_e As Single
        '* Ende: 'gewqt_db'

#Region "Projektspezifischer Inhalt (von Form1-6)"

        '!!!!! project relevant
        '* Beginn: 'globale_var_ns'/'drucken_dr'
        Public AusgabeUnit() As Single
        Public druopt_ausgabeversion As Integer                 'Schalter / Ausgabeversion / (0=normal/1=Str.u.Wstoen/2=Querschnitt)
        ''' <summary>
        ''' The two special-print switches are Integers that start at zero.
        ''' </summary>
        Public druopt_sonderdruck0 As Integer
        Public druopt_sonderdruck1 As Integer
        ''' <summary>
        ''' Its default of zero is the first value listed in its comment.
        ''' </summary>
        Public v_123_124 As Integer                             'Schalter / 0=Normal / 1=BO / 100=nur Auslegung
        '* Ende: 'globale_var_ns'/'drucken_dr'

        '!!!!! project relevant
        '* Beginn: 'ausber_calc'
        Public Ergebnis_vorh_querschnitt As Single
        ''' <summary>
        ''' Result fields of the forms named at each line. Most suffixes recur as form9_ and form27_
        ''' fields further down, which hold their own forms' values under the same names.
        ''' </summary>
        Public Ergebnis_erf_querschnitt As Single               'Form1
        Public Ergebnis_rechn_alphawert As Single               'Form2
        Public Ergebnis_rechn_massenstrom As Single             'Form3
        Public Ergebnis_rechn_volumenstrom As Single            'Form3
        Public Ergebnis_wirkl_alphawert As Single               'Form4
        Public Ergebnis_wirkl_massenstrom As Single             'Form4
        Public Ergebnis_wirkl_volumenstrom As Single            'Form4
        Public Ergebnis_ueberdruck_eintritt As Single           'Form5
        Public Ergebnis_max_zeta_eintritt As Single             'Form5
        Public Ergebnis_max_le_de_eintritt As Single            'Form5
        Public Ergebnis_max_le_eintritt As Single               'Form5
        Public Ergebnis_ueberdruck_austritt As Single           'Form5
        Public Ergebnis_drohr_eintritt As Single                'Form5
        Public Ergebnis_drohr_austritt As Single                'Form5
        Public Ergebnis_zeta_eintritt As Single                 'Form5
        Public Ergebnis_zeta_austritt As Single                 'Form5
        Public Ergebnis_reaktionsk_eintritt As Single           'Form5
        Public Ergebnis_reaktionsk_austritt As Single           'Form5
        Public Ergebnis_druckverl_eintritt_b As Single          'Form5
        Public Ergebnis_druckverl_eintritt_p As Single          'Form5
        Public Ergebnis_rechn_massenstrom_norm As Single        'Form5
        Public Ergebnis_rechn_volumenstrom_norm As Single       'Form5
        Public Ergebnis_teintritt_sattdampf As Single           'Form5
        Public Ergebnis_ta As Single                            'Form5
        ''' <summary>
        ''' From here the lw and lp fields form band series: lwi, lwa and lwaa each come with
        ''' suffixes 500, 1000, 2000, 4000 and 8000, doubling each step, followed by lp30 and lp1.
        ''' </summary>
        Public Ergebnis_lwaa As Single                          'Form5
        Public Ergebnis_lpaa As Single                          'Form5
        Public Ergebnis_lwi As Single                           'Form5
        Public Ergebnis_lwi500 As Single                        'Form5
        Public Ergebnis_lwi1000 As Single                       'Form5
        Public Ergebnis_lwi2000 As Single                       'Form5
        Public Ergebnis_lwi4000 As Single                       'Form5
        Public Ergebnis_lwi8000 As Single                       'Form5
        Public Ergebnis_lwa500 As Single                        'Form5
        Public Ergebnis_lwa1000 As Single                       'Form5
        Public Ergebnis_lwa2000 As Single                       'Form5
        Public Ergebnis_lwa4000 As Single                       'Form5
        Public Ergebnis_lwa8000 As Single                       'Form5
        Public Ergebnis_lwaa500 As Single                       'Form5
        Public Ergebnis_lwaa1000 As Single                       'Form5
        Public Ergebnis_lwaa2000 As Single                       'Form5
        Public Ergebnis_lwaa4000 As Single                       'Form5
        Public Ergebnis_lwaa8000 As Single                       'Form5
        Public Ergebnis_lp30 As Single                          'Form5
        Public Ergebnis_lp1 As Single                           'Form5

        ''' <summary>
        ''' Seven String fields ending in _z and seven Single fields ending in _m share the stems
        ''' dn_eintritt, dn_austritt and baumass a, as, b, c, s. A value kept in both forms needs
        ''' both fields updated.
        ''' </summary>
        Public Geometrie_dn_eintritt_z As String             'Form8
        Public Geometrie_dn_austritt_z As String             'Form8
        Public Geometrie_baumass_a_z As String               'Form8
        Public Geometrie_baumass_as_z As String              'Form8
        Public Geometrie_baumass_b_z As String               'Form8
        Public Geometrie_baumass_c_z As String               'Form8
        Public Geometrie_baumass_s_z As String               'Form8
        Public Geometrie_dn_eintritt_m As Single             'Form8
        Public Geometrie_dn_austritt_m As Single             'Form8
        Public Geometrie_baumass_a_m As Single               'Form8
        Public Geometrie_baumass_as_m As Single              'Form8
        Public Geometrie_baumass_b_m As Single               'Form8
        Public Geometrie_baumass_c_m As Single               'Form8
        Public Geometrie_baumass_s_m As Single               'Form8
        Public Geometrie_masse_lbs As Single                 'Form8
        Public Geometrie_masse_kg As Single                  'Form8
        ''' <summary>
        ''' iclass_e and iclass_a are Single fields despite the i prefix used elsewhere for Integer
        ''' fields.
        ''' </summary>
        Public Geometrie_iclass_e As Single                  'Form8
        Public Geometrie_iclass_a As Single                  'Form8

        ''' <summary>
        ''' The v_ geometry group: v_bild is a String, and the twelve Singles after it share
        ''' suffixes with the SP_Abmasse_v_ strings and their 21-byte buffers.
        ''' </summary>
        Public Geometrie_v_bild As String                    'Form8
        Public Geometrie_v_masse_kg As Single                'Form8
        Public Geometrie_v_H As Single                       'Form8
        Public Geometrie_v_kh As Single                      'Form8
        Public Geometrie_v_x As Single                       'Form8
        Public Geometrie_v_PN As Single                      'Form8
        Public Geometrie_v_0 As Single                       'Form8
        Public Geometrie_v_1 As Single                       'Form8
        Public Geometrie_v_2 As Single                       'Form8
        Public Geometrie_v_3 As Single                       'Form8
        Public Geometrie_v_4 As Single                       'Form8
        Public Geometrie_v_5 As Single                       'Form8
        Public Geometrie_v_6 As Single                       'Form8

        ''' <summary>
        ''' formel plus f01 to f20, twenty-one Singles in all. form9_ and form27_ carry the same
        ''' twenty-one names below.
        ''' </summary>
        Public Ergebnis_formel As Single                        'Form5
        Public Ergebnis_f01 As Single                           'Form5
        Public Ergebnis_f02 As Single                           'Form5
        Public Ergebnis_f03 As Single                           'Form5
        Public Ergebnis_f04 As Single                           'Form5
        Public Ergebnis_f05 As Single                           'Form5
        Public Ergebnis_f06 As Single                           'Form5
        Public Ergebnis_f07 As Single                           'Form5
        Public Ergebnis_f08 As Single                           'Form5
        Public Ergebnis_f09 As Single                           'Form5
        Public Ergebnis_f10 As Single                           'Form5
        Public Ergebnis_f11 As Single                           'Form5
        Public Ergebnis_f12 As Single                           'Form5
        Public Ergebnis_f13 As Single                           'Form5
        Public Ergebnis_f14 As Single                           'Form5
        Public Ergebnis_f15 As Single                           'Form5
        Public Ergebnis_f16 As Single                           'Form5
        Public Ergebnis_f17 As Single                           'Form5
        Public Ergebnis_f18 As Single                           'Form5
        Public Ergebnis_f19 As Single                           'Form5
        Public Ergebnis_f20 As Single                           'Form5

        ''' <summary>
        ''' The two f650 fields are Strings, the only String results in this result block, and they
        ''' reappear as form9_ and form27_ Strings.
        ''' </summary>
        Public Ergebnis_f650_bereich As String                  'Form5
        Public Ergebnis_f650_formel89 As String                 'Form5
        '* Ende: 'ausber_calc'

        '!!!!! project relevant
        '* Beginn: 'globale_var_ns'/'drucken_dr'
        '* IMMER NACH Form1!!!!!
        Public form1_Bemerkung1 As String                   'Form1
        Public form1_Bemerkung2 As String                   'Form1
        Public form1_Bemerkung3 As String                   'Form1
        Public form1_Bemerkung4 As String                   'Form1
        Public form1_Bemerkung1_Unicode() As Byte
        Public form1_Bemerkung2_Unicode() As Byte
        Public form1_Bemerkung3_Unicode() As Byte
        Public form1_Bemerkung4_Unicode() As Byte
        Public form1_Bemerkung5 As String                   'Form7
        Public form1_Bemerkung6 As String                   'Form7
        Public form1_Bemerkung7 As String                   'Form7
        Public form1_Bemerkung8 As String                   'Form7
        Public form1_Bemerkung5_Unicode() As Byte
        Public form1_Bemerkung6_Unicode() As Byte
        Public form1_Bemerkung7_Unicode() As Byte
        Public form1_Bemerkung8_Unicode() As Byte
        ''' <summary>
        ''' Eleven header strings, each with a 161-byte buffer declared after the group. Seven are
        ''' marked for forms 1 and 8, and four are ProjektDummy fields.
        ''' </summary>
        Public form1_Kunde As String                        'Form1 'Form8
        Public form1_AnlageProjekt As String                'Form1 'Form8
        Public form1_AngebotKommission As String            'Form1 'Form8
        Public form1_AnfrageBestellNr As String             'Form1 'Form8
        Public form1_Abnahme As String                      'Form1 'Form8
        Public form1_Auslieferungstermin As String          'Form1 'Form8
        Public form1_KomponentenNr As String                'Form1 'Form8
        Public form1_ProjektDummy2 As String                'Form1
        Public form1_ProjektDummy3 As String                'Form1
        Public form1_ProjektDummy4 As String                'Form1
        Public form1_ProjektDummy5 As String                'Form1
        Public form1_Kunde_Unicode() As Byte
        Public form1_AnlageProjekt_Unicode() As Byte
        Public form1_AngebotKommission_Unicode() As Byte
        Public form1_AnfrageBestellNr_Unicode() As Byte
        Public form1_Abnahme_Unicode() As Byte
        Public form1_Auslieferungstermin_Unicode() As Byte
        Public form1_KomponentenNr_Unicode() As Byte
        Public form1_ProjektDummy2_Unicode() As Byte
        Public form1_ProjektDummy3_Unicode() As Byte
        Public form1_ProjektDummy4_Unicode() As Byte
        Public form1_ProjektDummy5_Unicode() As Byte

        ''' <summary>
        ''' Status flags kept as Integers, starting at zero until a form sets them.
        ''' </summary>
        Public form1_iVentilGewaehlt_OK As Integer          'Form1
        Public form1_iQuerschnittBerechnet_OK As Integer    'Form1
        Public form1_VentilPos As Integer                   'Form1 'Form8
        Public form1_VentilMenge As Integer                 'Form1 'Form8
        ''' <summary>
        ''' Valve selection strings start as Nothing. Unlike the header fields, none of them has a
        ''' byte buffer.
        ''' </summary>
        Public form1_VentilBezEndauslegung As String        'Form1
        Public form1_VentilBez As String                    'Form1
        Public form1_Ventiliwahl As Integer                 'Form1
        Public form1_Ventilifeld As Integer                 'Form1
        Public form1_VentilBaureihe As String               'Form1
        Public form1_VentilDS As String                     'Form1
        Public form1_VentilSKB As String                    'Form1
        Public form1_VentilDNE As String                    'Form1
        Public form1_VentilDNA As String                    'Form1
        Public form1_VentilClass_E As String                'Form1
        Public form1_VentilClass_A As String                'Form1
        Public form1_VentilHaube As String                  'Form1
        Public form1_VentilSerieIntern As String            'Form1
        Public form1_VentilSerie As String                  'Form1
        Public form1_VentilStatus As String                 'Form1
        Public form1_VentilStatus1 As String                'Form1
        Public form1_VentilStellring As String              'Form1
        Public form1_VentilMatCode As String                'Form1
        Public form1_VentilMatcodeEinsetzbar As String      'Form1

        ''' <summary>
        ''' Integer switches and OK flags for assortment, connection, zeta, stroke block, media 1 to
        ''' 6 and final design, all zero by default.
        ''' </summary>
        Public form1_iSortiment As Integer                  'Form1
        Public form1_iAnschluss As Integer                  'Form1
        Public form1_iZeta_OK As Integer                    'Form1
        Public form1_iHubblock_OK As Integer                'Form1
        Public form1_iMedium1_OK As Integer                 'Form1
        Public form1_iMedium2_OK As Integer                 'Form1
        Public form1_iMedium3_OK As Integer                 'Form1
        Public form1_iMedium4_OK As Integer                 'Form1
        Public form1_iMedium5_OK As Integer                 'Form1
        Public form1_iMedium6_OK As Integer                 'Form1
        Public form1_iEndauslegung_OK As Integer            'Form1


        ''' <summary>
        ''' form2 inputs mix Integer switches with Single process values, all at zero until the form
        ''' fills them.
        ''' </summary>
        Public form2_AusErrorWirdWarnung As Integer            'Form2
        Public form2_BereichSpezial As Integer                  'Form2
        Public form2_iregelwerk As Integer                      'Form2
        Public form2_imedium As Integer                         'Form2
        ''' <summary>
        ''' ueberdruck and ueberdruckbar are separate Singles, and only ueberdruckbar has a u_
        ''' partner, form2_u_ueberdruckbar.
        ''' </summary>
        Public form2_ueberdruck As Single                       'Form2
        Public form2_ueberdruckbar As Single                    'Form2
        Public form2_u_ueberdruckbar As Integer                 'Form2
        Public form2_uvstamp As Integer                         'Form2
        Public form2_SchallAktiviert As Integer                         'Form2
        Public form2_schallnorm As Integer                         'Form2
        Public form2_schallnorm1 As Integer                         'Form2
        Public form2_schallnorm2 As Integer                         'Form2
        Public form2_schallnorm3 As Integer                         'Form2
        Public form2_ZetaAktiviert As Integer                   'Form2
        Public form2_HubblockAktiviert As Integer                   'Form2
        Public form2_pansprech As Single                        'Form2
        Public form2_pgegen_kon As Single                       'Form2
        Public form2_pgegen_var As Single                       'Form2
        Public form2_temp As Single                             'Form2
        Public form2_massenstrom As Single                      'Form2
        Public form2_volumenstrom As Single                     'Form2
        Public form2_molmasse As Single                         'Form2
        Public form2_rho_fluess As Single                       'Form2
        Public form2_bez_rho_gas As Single                      'Form2
        Public form2_isex As Single                             'Form2
        Public form2_RealGasFaktor As Single                    'Form2
        Public form2_dampfueberdruck As Single                  'Form2
        Public form2_bez_rho_fluess As Single                   'Form2
        Public form2_visco As Single                            'Form2
        Public form2_ADruckEintritt As Single
        Public form2_ATempEintritt As Single
        Public form2_ADruckAustritt As Single
        Public form2_ATempAustritt As Single

        ''' <summary>
        ''' Each form2_u_ Integer has a form2_ Single of the same suffix, for example u_pansprech
        ''' with pansprech. Some Singles, such as molmasse, isex and RealGasFaktor, have no u_
        ''' partner.
        ''' </summary>
        Public form2_u_pansprech As Integer                     'Form2
        Public form2_u_pgegen_kon As Integer                    'Form2
        Public form2_u_pgegen_var As Integer                    'Form2
        Public form2_u_temp As Integer                          'Form2
        Public form2_u_massenstrom As Integer                   'Form2
        Public form2_u_volumenstrom As Integer                  'Form2
        Public form2_u_rho_fluess As Integer                    'Form2
        Public form2_u_dampfueberdruck As Integer               'Form2
        Public form2_u_visco As Integer                         'Form2
        Public form2_u_ADruckEintritt As Integer
        Public form2_u_ATempEintritt As Integer
        Public form2_u_ADruckAustritt As Integer
        Public form2_u_ATempAustritt As Integer
        'Querschnitt Fl. Gas
        Public form2_cold_diffdruck As Single                   'Form2
        Public form2_cold_diffdruck_save As Single              'Form2 (wird nicht ausgegeben!)
        'Querschnitt Fl. Alpha
        Public form2_QSAlphawert As Single                      'Form2
        Public form2_QSTypBezeichnung As String                 'Form2
        Public form2_QSTypBezeichnungUnicode() As Byte
        Public form2_QSFabrikat As String                       'Form2
        Public form2_QSFabrikatUnicode() As Byte
        Public form2_QS_a0eff_mm2 As Single                     'Form2
        Public form2_QS_a0erf_mm2 As Single                     'Form2
        Public form2_QS_d0erf_mm As Single                      'Form2


        ''' <summary>
        ''' form3 keeps its medium as a String with a 161-byte buffer, plus the 14-entry unit and
        ''' value tables sized in Initialize.
        ''' </summary>
        Public form3_Medium As String                           'Form3
        Public form3_MediumUnicode() As Byte
        Public form3_unit() As Integer
        Public form3_werte1() As Single

        Public form4_unit() As Integer
        Public form4_werte1() As Single

        Public form5_unit() As Integer
        Public form5_werte1() As Single

        ''' <summary>
        ''' form6 repeats the form3 medium, unit and value layout with its own fields.
        ''' </summary>
        Public form6_Medium As String                           'Form6
        Public form6_MediumUnicode() As Byte
        Public form6_unit() As Integer
        Public form6_werte1() As Single

        ''' <summary>
        ''' Final-design selection strings without byte buffers, marked for forms 1, 3 and 8.
        ''' </summary>
        Public EndAus_Stellring As String                   'Form3                  MatCodeEndAus
        Public EndAus_StellringGewaehlt As String           'Form3                  MatCodeEndAus
        Public EndAus_Seat As String                        'Form3
        Public EndAus_Cap As String                         'Form3
        Public EndAus_MatCode As String                     'Form1 'Form8
        Public EndAus_FlangeE As String                     'Form1
        Public EndAus_FlangeA As String                     'Form1

        ''' <summary>
        ''' The s group's eight material strings come first, then one Integer, then eight buffers in
        ''' the same order. The Integer has no buffer, so the string and buffer lists line up one to
        ''' one without it.
        ''' </summary>
        Public EndAus_s_mat_code As String                  'Form3
        Public EndAus_s_mat_code_text As String
        Public EndAus_s_mat_body As String
        Public EndAus_s_mat_bonnet As String
        Public EndAus_s_mat_nozzle As String
        Public EndAus_s_mat_disc As String
        Public EndAus_s_mat_bellows As String
        Public EndAus_s_mat_spring As String
        Public EndAus_s_special_faltenbalg As Integer
        Public EndAus_s_mat_code_Unicode() As Byte
        Public EndAus_s_mat_code_text_Unicode() As Byte
        Public EndAus_s_mat_body_Unicode() As Byte
        Public EndAus_s_mat_bonnet_Unicode() As Byte
        Public EndAus_s_mat_nozzle_Unicode() As Byte
        Public EndAus_s_mat_disc_Unicode() As Byte
        Public EndAus_s_mat_bellows_Unicode() As Byte
        Public EndAus_s_mat_spring_Unicode() As Byte

        ''' <summary>
        ''' The sdin group matches the s group field for field, including its special_faltenbalg
        ''' Integer.
        ''' </summary>
        Public EndAus_sdin_mat_code As String                  'Form3
        Public EndAus_sdin_mat_code_text As String
        Public EndAus_sdin_mat_body As String
        Public EndAus_sdin_mat_bonnet As String
        Public EndAus_sdin_mat_nozzle As String
        Public EndAus_sdin_mat_disc As String
        Public EndAus_sdin_mat_bellows As String
        Public EndAus_sdin_mat_spring As String
        Public EndAus_sdin_special_faltenbalg As Integer
        Public EndAus_sdin_mat_code_Unicode() As Byte
        Public EndAus_sdin_mat_code_text_Unicode() As Byte
        Public EndAus_sdin_mat_body_Unicode() As Byte
        Public EndAus_sdin_mat_bonnet_Unicode() As Byte
        Public EndAus_sdin_mat_nozzle_Unicode() As Byte
        Public EndAus_sdin_mat_disc_Unicode() As Byte
        Public EndAus_sdin_mat_bellows_Unicode() As Byte
        Public EndAus_sdin_mat_spring_Unicode() As Byte

        ''' <summary>
        ''' Eight accessory number strings with no byte buffers.
        ''' </summary>
        Public EndAus_ZubehoerNummer1 As String             'Form3
        Public EndAus_ZubehoerNummer2 As String             'Form3
        Public EndAus_ZubehoerNummer3 As String             'Form3
        Public EndAus_ZubehoerNummer4 As String             'Form3
        Public EndAus_ZubehoerNummer5 As String             'Form3
        Public EndAus_ZubehoerNummer6 As String             'Form3
        Public EndAus_ZubehoerNummer7 As String             'Form3
        Public EndAus_ZubehoerNummer8 As String             'Form3

        ''' <summary>
        ''' For each group, three parallel sets of eight follow: the Sonderheit strings, their
        ''' iSonderheit Integers and the 161-byte buffers. Index n in one set belongs to index n in
        ''' the others.
        ''' </summary>
        Public EndAus_s_Sonderheit1 As String               'Form3
        Public EndAus_s_Sonderheit2 As String               'Form3
        Public EndAus_s_Sonderheit3 As String               'Form3
        Public EndAus_s_Sonderheit4 As String               'Form3
        Public EndAus_s_Sonderheit5 As String               'Form3
        Public EndAus_s_Sonderheit6 As String               'Form3
        Public EndAus_s_Sonderheit7 As String               'Form3
        Public EndAus_s_Sonderheit8 As String               'Form3
        Public EndAus_s_iSonderheit1 As Integer             'Form3
        Public EndAus_s_iSonderheit2 As Integer             'Form3
        Public EndAus_s_iSonderheit3 As Integer             'Form3
        Public EndAus_s_iSonderheit4 As Integer             'Form3
        Public EndAus_s_iSonderheit5 As Integer             'Form3
        Public EndAus_s_iSonderheit6 As Integer             'Form3
        Public EndAus_s_iSonderheit7 As Integer             'Form3
        Public EndAus_s_iSonderheit8 As Integer             'Form3
        Public EndAus_s_Sonderheit1_Unicode() As Byte
        Public EndAus_s_Sonderheit2_Unicode() As Byte
        Public EndAus_s_Sonderheit3_Unicode() As Byte
        Public EndAus_s_Sonderheit4_Unicode() As Byte
        Public EndAus_s_Sonderheit5_Unicode() As Byte
        Public EndAus_s_Sonderheit6_Unicode() As Byte
        Public EndAus_s_Sonderheit7_Unicode() As Byte
        Public EndAus_s_Sonderheit8_Unicode() As Byte

        ''' <summary>
        ''' sdin special features, the same three sets of eight as the s group.
        ''' </summary>
        Public EndAus_sdin_Sonderheit1 As String               'Form3
        Public EndAus_sdin_Sonderheit2 As String               'Form3
        Public EndAus_sdin_Sonderheit3 As String               'Form3
        Public EndAus_sdin_Sonderheit4 As String               'Form3
        Public EndAus_sdin_Sonderheit5 As String               'Form3
        Public EndAus_sdin_Sonderheit6 As String               'Form3
        Public EndAus_sdin_Sonderheit7 As String               'Form3
        Public EndAus_sdin_Sonderheit8 As String               'Form3
        Public EndAus_sdin_iSonderheit1 As Integer             'Form3
        Public EndAus_sdin_iSonderheit2 As Integer             'Form3
        Public EndAus_sdin_iSonderheit3 As Integer             'Form3
        Public EndAus_sdin_iSonderheit4 As Integer             'Form3
        Public EndAus_sdin_iSonderheit5 As Integer             'Form3
        Public EndAus_sdin_iSonderheit6 As Integer             'Form3
        Public EndAus_sdin_iSonderheit7 As Integer             'Form3
        Public EndAus_sdin_iSonderheit8 As Integer             'Form3
        Public EndAus_sdin_Sonderheit1_Unicode() As Byte
        Public EndAus_sdin_Sonderheit2_Unicode() As Byte
        Public EndAus_sdin_Sonderheit3_Unicode() As Byte
        Public EndAus_sdin_Sonderheit4_Unicode() As Byte
        Public EndAus_sdin_Sonderheit5_Unicode() As Byte
        Public EndAus_sdin_Sonderheit6_Unicode() As Byte
        Public EndAus_sdin_Sonderheit7_Unicode() As Byte
        Public EndAus_sdin_Sonderheit8_Unicode() As Byte

        ''' <summary>
        ''' The vse group declares its special features before its material fields, the reverse of
        ''' the s and sdin order, which matters to code that walks fields in declaration order.
        ''' </summary>
        Public EndAus_vse_Sonderheit1 As String               'Form3
        Public EndAus_vse_Sonderheit2 As String               'Form3
        Public EndAus_vse_Sonderheit3 As String               'Form3
        Public EndAus_vse_Sonderheit4 As String               'Form3
        Public EndAus_vse_Sonderheit5 As String               'Form3
        Public EndAus_vse_Sonderheit6 As String               'Form3
        Public EndAus_vse_Sonderheit7 As String               'Form3
        Public EndAus_vse_Sonderheit8 As String               'Form3
        Public EndAus_vse_iSonderheit1 As Integer             'Form3
        Public EndAus_vse_iSonderheit2 As Integer             'Form3
        Public EndAus_vse_iSonderheit3 As Integer             'Form3
        Public EndAus_vse_iSonderheit4 As Integer             'Form3
        Public EndAus_vse_iSonderheit5 As Integer             'Form3
        Public EndAus_vse_iSonderheit6 As Integer             'Form3
        Public EndAus_vse_iSonderheit7 As Integer             'Form3
        Public EndAus_vse_iSonderheit8 As Integer             'Form3
        Public EndAus_vse_Sonderheit1_Unicode() As Byte
        Public EndAus_vse_Sonderheit2_Unicode() As Byte
        Public EndAus_vse_Sonderheit3_Unicode() As Byte
        Public EndAus_vse_Sonderheit4_Unicode() As Byte
        Public EndAus_vse_Sonderheit5_Unicode() As Byte
        Public EndAus_vse_Sonderheit6_Unicode() As Byte
        Public EndAus_vse_Sonderheit7_Unicode() As Byte
        Public EndAus_vse_Sonderheit8_Unicode() As Byte

        ''' <summary>
        ''' vse material strings: the six component names plus the four flange fields, twelve in
        ''' all, with twelve buffers below in the same order.
        ''' </summary>
        Public EndAus_vse_mat_code As String                  'Form3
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
        Public EndAus_vse_mat_code_Unicode() As Byte
        Public EndAus_vse_mat_code_text_Unicode() As Byte
        Public EndAus_vse_mat_body_Unicode() As Byte
        Public EndAus_vse_mat_bonnet_Unicode() As Byte
        Public EndAus_vse_mat_nozzle_Unicode() As Byte
        Public EndAus_vse_mat_disc_Unicode() As Byte
        Public EndAus_vse_mat_bellows_Unicode() As Byte
        Public EndAus_vse_mat_spring_Unicode() As Byte
        Public EndAus_vse_mat_eflange_Unicode() As Byte
        Public EndAus_vse_mat_egew_Unicode() As Byte
        Public EndAus_vse_mat_aflange_Unicode() As Byte
        Public EndAus_vse_mat_agew_Unicode() As Byte

        ''' <summary>
        ''' special_mat_faltenbalg is a String with no byte buffer, while the special_faltenbalg
        ''' field beside it is an Integer.
        ''' </summary>
        Public EndAus_vse_special_faltenbalg As Integer
        Public EndAus_vse_special_mat_faltenbalg As String


        Public EndAus_MatcodeEingabe As Integer                                             'Prinzip: Alle Form3-Daten werden durchgesehen auf "leer" und wenn nicht leer, dann ist die Variable = Index / Index beginnt bei 3
        ''' <summary>
        ''' Integer companion to MatcodeEingabe, zero until set.
        ''' </summary>
        Public EndAus_MatcodeMark As Integer
        ''' <summary>
        ''' Computed Singles with blowdown, all starting at zero.
        ''' </summary>
        Public EndAus_pa_berechnet As Single                'Form3
        Public EndAus_te_berechnet As Single                'Form3
        Public EndAus_blowdown As Single                    'Form3

        ''' <summary>
        ''' Three Integer switches for the special valve and its material message, zero by default.
        ''' </summary>
        Public EndAus_SpezialVentilAktiviert As Integer
        Public EndAus_SpezialVentilMatZube As Integer
        Public EndAus_MatcodeMeld As Integer                                                'Info-Variable fuer die Meldung Form3


        ''' <summary>
        ''' form9 results use the Ergebnis_ suffixes and add three Singles not found there:
        ''' pamax_b_20, pfabanormal and pfabaverstaerkt.
        ''' </summary>
        Public form9_rechn_massenstrom_norm As Single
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
        ''' <summary>
        ''' The three fields found only in form9 and form27, with no Ergebnis_ counterpart.
        ''' </summary>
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

        ''' <summary>
        ''' The sm group's twelve material strings and buffers match the vse group in names and
        ''' order.
        ''' </summary>
        Public EndAus_sm_mat_code As String                  'Form3
        Public EndAus_sm_mat_code_text As String
        Public EndAus_sm_mat_body As String
        Public EndAus_sm_mat_bonnet As String
        Public EndAus_sm_mat_nozzle As String
        Public EndAus_sm_mat_disc As String
        Public EndAus_sm_mat_bellows As String
        Public EndAus_sm_mat_spring As String
        Public EndAus_sm_mat_eflange As String
        Public EndAus_sm_mat_egew As String
        Public EndAus_sm_mat_aflange As String
        Public EndAus_sm_mat_agew As String
        Public EndAus_sm_mat_code_Unicode() As Byte
        Public EndAus_sm_mat_code_text_Unicode() As Byte
        Public EndAus_sm_mat_body_Unicode() As Byte
        Public EndAus_sm_mat_bonnet_Unicode() As Byte
        Public EndAus_sm_mat_nozzle_Unicode() As Byte
        Public EndAus_sm_mat_disc_Unicode() As Byte
        Public EndAus_sm_mat_bellows_Unicode() As Byte
        Public EndAus_sm_mat_spring_Unicode() As Byte
        Public EndAus_sm_mat_eflange_Unicode() As Byte
        Public EndAus_sm_mat_egew_Unicode() As Byte
        Public EndAus_sm_mat_aflange_Unicode() As Byte
        Public EndAus_sm_mat_agew_Unicode() As Byte

        ''' <summary>
        ''' The sm group's special_faltenbalg Integer. Unlike vse, sm has no String
        ''' special_mat_faltenbalg.
        ''' </summary>
        Public EndAus_sm_special_faltenbalg As Integer

        ''' <summary>
        ''' sm special features: strings, iSonderheit Integers and 161-byte buffers, eight of each.
        ''' </summary>
        Public EndAus_sm_Sonderheit1 As String               'Form3
        Public EndAus_sm_Sonderheit2 As String               'Form3
        Public EndAus_sm_Sonderheit3 As String               'Form3
        Public EndAus_sm_Sonderheit4 As String               'Form3
        Public EndAus_sm_Sonderheit5 As String               'Form3
        Public EndAus_sm_Sonderheit6 As String               'Form3
        Public EndAus_sm_Sonderheit7 As String               'Form3
        Public EndAus_sm_Sonderheit8 As String               'Form3
        Public EndAus_sm_iSonderheit1 As Integer             'Form3
        Public EndAus_sm_iSonderheit2 As Integer             'Form3
        Public EndAus_sm_iSonderheit3 As Integer             'Form3
        Public EndAus_sm_iSonderheit4 As Integer             'Form3
        Public EndAus_sm_iSonderheit5 As Integer             'Form3
        Public EndAus_sm_iSonderheit6 As Integer             'Form3
        Public EndAus_sm_iSonderheit7 As Integer             'Form3
        Public EndAus_sm_iSonderheit8 As Integer             'Form3
        Public EndAus_sm_Sonderheit1_Unicode() As Byte
        Public EndAus_sm_Sonderheit2_Unicode() As Byte
        Public EndAus_sm_Sonderheit3_Unicode() As Byte
        Public EndAus_sm_Sonderheit4_Unicode() As Byte
        Public EndAus_sm_Sonderheit5_Unicode() As Byte
        Public EndAus_sm_Sonderheit6_Unicode() As Byte
        Public EndAus_sm_Sonderheit7_Unicode() As Byte
        Public EndAus_sm_Sonderheit8_Unicode() As Byte


        ''' <summary>
        ''' form21_unit has only 4 entries, fewer than form21_werte1 two lines down.
        ''' </summary>
        Public form21_unit() As Integer
        ''' <summary>
        ''' Integer field between the two form21 arrays, zero until set.
        ''' </summary>
        Public form21_stutzeneintritt As Integer
        Public form21_werte1() As Single

        ''' <summary>
        ''' Four-entry value table, and form27's only array.
        ''' </summary>
        Public form27_werte1() As Single
        ''' <summary>
        ''' Stroke-block quantities as Singles, including a minimum and maximum pair for
        ''' HubblockInMM.
        ''' </summary>
        Public form27_qmerfblock As Single
        Public form27_qverfblock As Single
        Public form27_HubblockInMM As Single
        Public form27_HubblockInMM_Min As Single
        Public form27_HubblockInMM_Max As Single
        ''' <summary>
        ''' Two Integer selectors whose names suggest a choice between two options each. Their
        ''' default is zero.
        ''' </summary>
        Public form27_m_oder_v As Integer
        Public form27_qm_oder_hub As Integer


        ''' <summary>
        ''' form27 results use the same field names and order as the form9 set above, including the
        ''' three fields absent from Ergebnis_.
        ''' </summary>
        Public form27_rechn_massenstrom_norm As Single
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


        ''' <summary>
        ''' form28's 14-entry unit and value tables plus two Integer method fields.
        ''' </summary>
        Public form28_unit() As Integer
        Public form28_werte1() As Single
        Public form28_bmethode As Integer
        Public form28_bmethodewas As Integer

#End Region
        '* Ende: 'globale_var_ns'

#Region "Form8 Stellungsgeber"

        '!!!!! project relevant
        '* Beginn: 'globale_var_ns'
        '* IMMER NACH Form1!!!!!
        Public SP_Massbild As String                        'Form1
        ''' <summary>
        ''' Fifteen SP strings, each with a buffer sized in Initialize. SP_Massbild, just above, has
        ''' none.
        ''' </summary>
        Public SP_VentilMenge As String                     'Form1
        Public SP_VentilSerie As String                     'Form1
        Public SP_VentilHaube As String                     'Form1
        Public SP_StellringGewaehlt As String               'Form1
        Public SP_VentilDS As String                        'Form1
        Public SP_VentilPN As String                        'Form1
        Public SP_VentilClass_E As String                   'Form1
        Public SP_VentilSKB As String                       'Form1
        Public SP_VentilDNE As String                       'Form1
        Public SP_VentilDNA As String                       'Form1
        Public SP_GewindeTextEintritt As String             'Form2
        Public SP_GewindeTextAustritt As String             'Form2
        Public SP_Seat As String                            'Form2
        Public SP_Cap As String                             'Form2
        Public SP_FlangeE As String                         'Form2

        ''' <summary>
        ''' Buffers for the fifteen strings above, in the same order. Most hold 11 bytes,
        ''' SP_VentilPN_Unicode holds 9, the DNE and DNA ones 21 and the thread texts 101.
        ''' </summary>
        Public SP_VentilMenge_Unicode() As Byte
        Public SP_VentilSerie_Unicode() As Byte
        Public SP_VentilHaube_Unicode() As Byte
        Public SP_StellringGewaehlt_Unicode() As Byte
        Public SP_VentilDS_Unicode() As Byte
        Public SP_VentilPN_Unicode() As Byte
        Public SP_VentilClass_E_Unicode() As Byte
        Public SP_VentilSKB_Unicode() As Byte
        Public SP_VentilDNE_Unicode() As Byte
        Public SP_VentilDNA_Unicode() As Byte
        Public SP_GewindeTextEintritt_Unicode() As Byte
        Public SP_GewindeTextAustritt_Unicode() As Byte
        Public SP_Seat_Unicode() As Byte
        Public SP_Cap_Unicode() As Byte
        Public SP_FlangeE_Unicode() As Byte

        ''' <summary>
        ''' Inch and pound dimensions stored as Strings, not numbers, so their text form is what the
        ''' 21-byte buffers hold.
        ''' </summary>
        Public SP_Abmasse_A_inch As String
        Public SP_Abmasse_B_inch As String
        Public SP_Abmasse_C_inch As String
        Public SP_Abmasse_S_inch As String
        Public SP_Abmasse_Gewicht_Lbs As String

        ''' <summary>
        ''' 21-byte buffers for the five inch and pound strings.
        ''' </summary>
        Public SP_Abmasse_A_inch_Unicode() As Byte
        Public SP_Abmasse_B_inch_Unicode() As Byte
        Public SP_Abmasse_C_inch_Unicode() As Byte
        Public SP_Abmasse_S_inch_Unicode() As Byte
        Public SP_Abmasse_Gewicht_Lbs_Unicode() As Byte


        ''' <summary>
        ''' Metric dimension strings, the counterparts of the inch fields above.
        ''' </summary>
        Public SP_Abmasse_A_mm As String
        Public SP_Abmasse_B_mm As String
        Public SP_Abmasse_C_mm As String
        Public SP_Abmasse_S_mm As String
        Public SP_Abmasse_Gewicht_kg As String

        ''' <summary>
        ''' 21-byte buffers for the five metric strings.
        ''' </summary>
        Public SP_Abmasse_A_mm_Unicode() As Byte
        Public SP_Abmasse_B_mm_Unicode() As Byte
        Public SP_Abmasse_C_mm_Unicode() As Byte
        Public SP_Abmasse_S_mm_Unicode() As Byte
        Public SP_Abmasse_Gewicht_kg_Unicode() As Byte


        ''' <summary>
        ''' Twelve v_ dimension strings matching the Geometrie_v_ Singles by suffix.
        ''' </summary>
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

        ''' <summary>
        ''' 21-byte buffers for the twelve v_ strings, in the same order.
        ''' </summary>
        Public SP_Abmasse_v_0_mm_Unicode() As Byte
        Public SP_Abmasse_v_1_mm_Unicode() As Byte
        Public SP_Abmasse_v_2_mm_Unicode() As Byte
        Public SP_Abmasse_v_3_mm_Unicode() As Byte
        Public SP_Abmasse_v_4_mm_Unicode() As Byte
        Public SP_Abmasse_v_5_mm_Unicode() As Byte
        Public SP_Abmasse_v_6_mm_Unicode() As Byte
        Public SP_Abmasse_v_H_mm_Unicode() As Byte
        Public SP_Abmasse_v_kH_mm_Unicode() As Byte
        Public SP_Abmasse_v_x_mm_Unicode() As Byte
        Public SP_Abmasse_v_PN_Unicode() As Byte
        Public SP_Abmasse_v_masse_kg_Unicode() As Byte


        ''' <summary>
        ''' E-side connection strings, four fields.
        ''' </summary>
        Public SP_Anschluss_E_Anschlussart As String
        Public SP_Anschluss_E_Nennweite As String
        Public SP_Anschluss_E_Class As String
        Public SP_Anschluss_E_Flanschausfuehrung As String

        ''' <summary>
        ''' 61-byte buffers for the E-side strings.
        ''' </summary>
        Public SP_Anschluss_E_Anschlussart_Unicode() As Byte
        Public SP_Anschluss_E_Nennweite_Unicode() As Byte
        Public SP_Anschluss_E_Class_Unicode() As Byte
        Public SP_Anschluss_E_Flanschausfuehrung_Unicode() As Byte


        ''' <summary>
        ''' A-side connection strings, with the same four suffixes as the E side.
        ''' </summary>
        Public SP_Anschluss_A_Anschlussart As String
        Public SP_Anschluss_A_Nennweite As String
        Public SP_Anschluss_A_Class As String
        Public SP_Anschluss_A_Flanschausfuehrung As String

        ''' <summary>
        ''' 61-byte buffers for the A-side strings.
        ''' </summary>
        Public SP_Anschluss_A_Anschlussart_Unicode() As Byte
        Public SP_Anschluss_A_Nennweite_Unicode() As Byte
        Public SP_Anschluss_A_Class_Unicode() As Byte
        Public SP_Anschluss_A_Flanschausfuehrung_Unicode() As Byte


        ''' <summary>
        ''' Four Konstruktion strings.
        ''' </summary>
        Public SP_Konstruktion_SKB As String
        Public SP_Konstruktion_Faltenbalg As String
        Public SP_Konstruktion_Kappe As String
        Public SP_Konstruktion_Sitz As String

        ''' <summary>
        ''' 101-byte buffers for the Konstruktion strings.
        ''' </summary>
        Public SP_Konstruktion_SKB_Unicode() As Byte
        Public SP_Konstruktion_Faltenbalg_Unicode() As Byte
        Public SP_Konstruktion_Kappe_Unicode() As Byte
        Public SP_Konstruktion_Sitz_Unicode() As Byte


        ''' <summary>
        ''' The full designation and its 301-byte buffer, the largest SP buffer.
        ''' </summary>
        Public SP_VentilBezEndauslegung As String
        Public SP_VentilBezEndauslegung_Unicode() As Byte
        '* Ende: 'globale_var_ns'

#End Region


        '**************************************************************************************************
        '*                                                                                                *
        '* hier haben die Dummies ihren Platz im internen Speicher                                        *
        '* Dummy-Name so wie vorgeschlagen einsetzen, dann ist alles sortiert                             *
        '* =>am Anfang erinnern FEHLER Dummy001 statt richtig Dummy1                                      *
        '*                                                                                                *
        '**************************************************************************************************

        Public SingleDummy000 As Single         'Dummy 000
        ''' <summary>
        ''' One hundred and one spare Singles, numbered 000 to 100, all zero until used. Renaming a
        ''' dummy changes the serialized field set just as adding a field would.
        ''' </summary>
        Public SingleDummy001 As Single         'Dummy 001
        Public SingleDummy002 As Single         'Dummy 002
        Public SingleDummy003 As Single         'Dummy 003
        Public SingleDummy004 As Single         'Dummy 004
        Public SingleDummy005 As Single         'Dummy 005
        Public SingleDummy006 As Single         'Dummy 006
        Public SingleDummy007 As Single         'Dummy 007
        Public SingleDummy008 As Single         'Dummy 008
        Public SingleDummy009 As Single         'Dummy 009
        Public SingleDummy010 As Single         'Dummy 010
        Public SingleDummy011 As Single         'Dummy 011
        Public SingleDummy012 As Single         'Dummy 012
        Public SingleDummy013 As Single         'Dummy 013
        Public SingleDummy014 As Single         'Dummy 014
        Public SingleDummy015 As Single         'Dummy 015
        Public SingleDummy016 As Single         'Dummy 016
        Public SingleDummy017 As Single         'Dummy 017
        Public SingleDummy018 As Single         'Dummy 018
        Public SingleDummy019 As Single         'Dummy 019

        Public SingleDummy020 As Single         'Dummy 020
        Public SingleDummy021 As Single         'Dummy 021
        Public SingleDummy022 As Single         'Dummy 022
        Public SingleDummy023 As Single         'Dummy 023
        Public SingleDummy024 As Single         'Dummy 024
        Public SingleDummy025 As Single         'Dummy 025
        Public SingleDummy026 As Single         'Dummy 026
        Public SingleDummy027 As Single         'Dummy 027
        Public SingleDummy028 As Single         'Dummy 028
        Public SingleDummy029 As Single         'Dummy 029

        Public SingleDummy030 As Single         'Dummy 030
        Public SingleDummy031 As Single         'Dummy 031
        Public SingleDummy032 As Single         'Dummy 032
        Public SingleDummy033 As Single         'Dummy 033
        Public SingleDummy034 As Single         'Dummy 034
        Public SingleDummy035 As Single         'Dummy 035
        Public SingleDummy036 As Single         'Dummy 036
        Public SingleDummy037 As Single         'Dummy 037
        Public SingleDummy038 As Single         'Dummy 038
        Public SingleDummy039 As Single         'Dummy 039

        Public SingleDummy040 As Single         'Dummy 040
        Public SingleDummy041 As Single         'Dummy 041
        Public SingleDummy042 As Single         'Dummy 042
        Public SingleDummy043 As Single         'Dummy 043
        Public SingleDummy044 As Single         'Dummy 044
        Public SingleDummy045 As Single         'Dummy 045
        Public SingleDummy046 As Single         'Dummy 046
        Public SingleDummy047 As Single         'Dummy 047
        Public SingleDummy048 As Single         'Dummy 048
        Public SingleDummy049 As Single         'Dummy 049

        Public SingleDummy050 As Single         'Dummy 050
        Public SingleDummy051 As Single         'Dummy 051
        Public SingleDummy052 As Single         'Dummy 052
        Public SingleDummy053 As Single         'Dummy 053
        Public SingleDummy054 As Single         'Dummy 054
        Public SingleDummy055 As Single         'Dummy 055
        Public SingleDummy056 As Single         'Dummy 056
        Public SingleDummy057 As Single         'Dummy 057
        Public SingleDummy058 As Single         'Dummy 058
        Public SingleDummy059 As Single         'Dummy 059

        Public SingleDummy060 As Single         'Dummy 060
        Public SingleDummy061 As Single         'Dummy 061
        Public SingleDummy062 As Single         'Dummy 062
        Public SingleDummy063 As Single         'Dummy 063
        Public SingleDummy064 As Single         'Dummy 064
        Public SingleDummy065 As Single         'Dummy 065
        Public SingleDummy066 As Single         'Dummy 066
        Public SingleDummy067 As Single         'Dummy 067
        Public SingleDummy068 As Single         'Dummy 068
        Public SingleDummy069 As Single         'Dummy 069

        Public SingleDummy070 As Single         'Dummy 070
        Public SingleDummy071 As Single         'Dummy 071
        Public SingleDummy072 As Single         'Dummy 072
        Public SingleDummy073 As Single         'Dummy 073
        Public SingleDummy074 As Single         'Dummy 074
        Public SingleDummy075 As Single         'Dummy 075
        Public SingleDummy076 As Single         'Dummy 076
        Public SingleDummy077 As Single         'Dummy 077
        Public SingleDummy078 As Single         'Dummy 078
        Public SingleDummy079 As Single         'Dummy 079

        Public SingleDummy080 As Single         'Dummy 080
        Public SingleDummy081 As Single         'Dummy 081
        Public SingleDummy082 As Single         'Dummy 082
        Public SingleDummy083 As Single         'Dummy 083
        Public SingleDummy084 As Single         'Dummy 084
        Public SingleDummy085 As Single         'Dummy 085
        Public SingleDummy086 As Single         'Dummy 086
        Public SingleDummy087 As Single         'Dummy 087
        Public SingleDummy088 As Single         'Dummy 088
        Public SingleDummy089 As Single         'Dummy 089

        Public SingleDummy090 As Single         'Dummy 090
        Public SingleDummy091 As Single         'Dummy 091
        Public SingleDummy092 As Single         'Dummy 092
        Public SingleDummy093 As Single         'Dummy 093
        Public SingleDummy094 As Single         'Dummy 094
        Public SingleDummy095 As Single         'Dummy 095
        Public SingleDummy096 As Single         'Dummy 096
        Public SingleDummy097 As Single         'Dummy 097
        Public SingleDummy098 As Single         'Dummy 098
        Public SingleDummy099 As Single         'Dummy 099

        ''' <summary>
        ''' SingleDummy100 is the one hundred and first Single dummy, since numbering starts at 000.
        ''' </summary>
        Public SingleDummy100 As Single         'Dummy 100

        '**************************************************************************************************

        Public IntegerDummy000 As Integer       'Dummy 000
        ''' <summary>
        ''' One hundred and one spare Integers numbered 000 to 100, zero by default.
        ''' </summary>
        Public IntegerDummy001 As Integer       'Dummy 001
        Public IntegerDummy002 As Integer       'Dummy 002
        Public IntegerDummy003 As Integer       'Dummy 003
        Public IntegerDummy004 As Integer       'Dummy 004
        Public IntegerDummy005 As Integer       'Dummy 005
        Public IntegerDummy006 As Integer       'Dummy 006
        Public IntegerDummy007 As Integer       'Dummy 007
        Public IntegerDummy008 As Integer       'Dummy 008
        Public IntegerDummy009 As Integer       'Dummy 009

        Public IntegerDummy010 As Integer       'Dummy 010
        Public IntegerDummy011 As Integer       'Dummy 011
        Public IntegerDummy012 As Integer       'Dummy 012
        Public IntegerDummy013 As Integer       'Dummy 013
        Public IntegerDummy014 As Integer       'Dummy 014
        Public IntegerDummy015 As Integer       'Dummy 015
        Public IntegerDummy016 As Integer       'Dummy 016
        Public IntegerDummy017 As Integer       'Dummy 017
        Public IntegerDummy018 As Integer       'Dummy 018
        Public IntegerDummy019 As Integer       'Dummy 019

        Public IntegerDummy020 As Integer       'Dummy 020
        Public IntegerDummy021 As Integer       'Dummy 021
        Public IntegerDummy022 As Integer       'Dummy 022
        Public IntegerDummy023 As Integer       'Dummy 023
        Public IntegerDummy024 As Integer       'Dummy 024
        Public IntegerDummy025 As Integer       'Dummy 025
        Public IntegerDummy026 As Integer       'Dummy 026
        Public IntegerDummy027 As Integer       'Dummy 027
        Public IntegerDummy028 As Integer       'Dummy 028
        Public IntegerDummy029 As Integer       'Dummy 029

        Public IntegerDummy030 As Integer       'Dummy 030
        Public IntegerDummy031 As Integer       'Dummy 031
        Public IntegerDummy032 As Integer       'Dummy 032
        Public IntegerDummy033 As Integer       'Dummy 033
        Public IntegerDummy034 As Integer       'Dummy 034
        Public IntegerDummy035 As Integer       'Dummy 035
        Public IntegerDummy036 As Integer       'Dummy 036
        Public IntegerDummy037 As Integer       'Dummy 037
        Public IntegerDummy038 As Integer       'Dummy 038
        Public IntegerDummy039 As Integer       'Dummy 039

        Public IntegerDummy040 As Integer       'Dummy 040
        Public IntegerDummy041 As Integer       'Dummy 041
        Public IntegerDummy042 As Integer       'Dummy 042
        Public IntegerDummy043 As Integer       'Dummy 043
        Public IntegerDummy044 As Integer       'Dummy 044
        Public IntegerDummy045 As Integer       'Dummy 045
        Public IntegerDummy046 As Integer       'Dummy 046
        Public IntegerDummy047 As Integer       'Dummy 047
        Public IntegerDummy048 As Integer       'Dummy 048
        Public IntegerDummy049 As Integer       'Dummy 049

        Public IntegerDummy050 As Integer       'Dummy 050
        Public IntegerDummy051 As Integer       'Dummy 051
        Public IntegerDummy052 As Integer       'Dummy 052
        Public IntegerDummy053 As Integer       'Dummy 053
        Public IntegerDummy054 As Integer       'Dummy 054
        Public IntegerDummy055 As Integer       'Dummy 055
        Public IntegerDummy056 As Integer       'Dummy 056
        Public IntegerDummy057 As Integer       'Dummy 057
        Public IntegerDummy058 As Integer       'Dummy 058
        Public IntegerDummy059 As Integer       'Dummy 059

        Public IntegerDummy060 As Integer       'Dummy 060
        Public IntegerDummy061 As Integer       'Dummy 061
        Public IntegerDummy062 As Integer       'Dummy 062
        Public IntegerDummy063 As Integer       'Dummy 063
        Public IntegerDummy064 As Integer       'Dummy 064
        Public IntegerDummy065 As Integer       'Dummy 065
        Public IntegerDummy066 As Integer       'Dummy 066
        Public IntegerDummy067 As Integer       'Dummy 067
        Public IntegerDummy068 As Integer       'Dummy 068
        Public IntegerDummy069 As Integer       'Dummy 069

        Public IntegerDummy070 As Integer       'Dummy 070
        Public IntegerDummy071 As Integer       'Dummy 071
        Public IntegerDummy072 As Integer       'Dummy 072
        Public IntegerDummy073 As Integer       'Dummy 073
        Public IntegerDummy074 As Integer       'Dummy 074
        Public IntegerDummy075 As Integer       'Dummy 075
        Public IntegerDummy076 As Integer       'Dummy 076
        Public IntegerDummy077 As Integer       'Dummy 077
        Public IntegerDummy078 As Integer       'Dummy 078
        Public IntegerDummy079 As Integer       'Dummy 079

        Public IntegerDummy080 As Integer       'Dummy 080
        Public IntegerDummy081 As Integer       'Dummy 081
        Public IntegerDummy082 As Integer       'Dummy 082
        Public IntegerDummy083 As Integer       'Dummy 083
        Public IntegerDummy084 As Integer       'Dummy 084
        Public IntegerDummy085 As Integer       'Dummy 085
        Public IntegerDummy086 As Integer       'Dummy 086
        Public IntegerDummy087 As Integer       'Dummy 087
        Public IntegerDummy088 As Integer       'Dummy 088
        Public IntegerDummy089 As Integer       'Dummy 089

        Public IntegerDummy090 As Integer       'Dummy 090
        Public IntegerDummy091 As Integer       'Dummy 091
        Public IntegerDummy092 As Integer       'Dummy 092
        Public IntegerDummy093 As Integer       'Dummy 093
        Public IntegerDummy094 As Integer       'Dummy 094
        Public IntegerDummy095 As Integer       'Dummy 095
        Public IntegerDummy096 As Integer       'Dummy 096
        Public IntegerDummy097 As Integer       'Dummy 097
        Public IntegerDummy098 As Integer       'Dummy 098
        Public IntegerDummy099 As Integer       'Dummy 099

        ''' <summary>
        ''' Last Integer dummy, number 100.
        ''' </summary>
        Public IntegerDummy100 As Integer       'Dummy 100

        '**************************************************************************************************

        Public StringDummy000 As String       'Dummy 000
        ''' <summary>
        ''' One hundred and one spare Strings numbered 000 to 100. They start as Nothing, not as
        ''' text, because Initialize does not set them.
        ''' </summary>
        Public StringDummy001 As String       'Dummy 001
        Public StringDummy002 As String       'Dummy 002
        Public StringDummy003 As String       'Dummy 003
        Public StringDummy004 As String       'Dummy 004
        Public StringDummy005 As String       'Dummy 005
        Public StringDummy006 As String       'Dummy 006
        Public StringDummy007 As String       'Dummy 007
        Public StringDummy008 As String       'Dummy 008
        Public StringDummy009 As String       'Dummy 009

        Public StringDummy010 As String       'Dummy 010
        Public StringDummy011 As String       'Dummy 011
        Public StringDummy012 As String       'Dummy 012
        Public StringDummy013 As String       'Dummy 013
        Public StringDummy014 As String       'Dummy 014
        Public StringDummy015 As String       'Dummy 015
        Public StringDummy016 As String       'Dummy 016
        Public StringDummy017 As String       'Dummy 017
        Public StringDummy018 As String       'Dummy 018
        Public StringDummy019 As String       'Dummy 019

        Public StringDummy020 As String       'Dummy 020
        Public StringDummy021 As String       'Dummy 021
        Public StringDummy022 As String       'Dummy 022
        Public StringDummy023 As String       'Dummy 023
        Public StringDummy024 As String       'Dummy 024
        Public StringDummy025 As String       'Dummy 025
        Public StringDummy026 As String       'Dummy 026
        Public StringDummy027 As String       'Dummy 027
        Public StringDummy028 As String       'Dummy 028
        Public StringDummy029 As String       'Dummy 029

        Public StringDummy030 As String       'Dummy 030
        Public StringDummy031 As String       'Dummy 031
        Public StringDummy032 As String       'Dummy 032
        Public StringDummy033 As String       'Dummy 033
        Public StringDummy034 As String       'Dummy 034
        Public StringDummy035 As String       'Dummy 035
        Public StringDummy036 As String       'Dummy 036
        Public StringDummy037 As String       'Dummy 037
        Public StringDummy038 As String       'Dummy 038
        Public StringDummy039 As String       'Dummy 039

        Public StringDummy040 As String       'Dummy 040
        Public StringDummy041 As String       'Dummy 041
        Public StringDummy042 As String       'Dummy 042
        Public StringDummy043 As String       'Dummy 043
        Public StringDummy044 As String       'Dummy 044
        Public StringDummy045 As String       'Dummy 045
        Public StringDummy046 As String       'Dummy 046
        Public StringDummy047 As String       'Dummy 047
        Public StringDummy048 As String       'Dummy 048
        Public StringDummy049 As String       'Dummy 049

        Public StringDummy050 As String       'Dummy 050
        Public StringDummy051 As String       'Dummy 051
        Public StringDummy052 As String       'Dummy 052
        Public StringDummy053 As String       'Dummy 053
        Public StringDummy054 As String       'Dummy 054
        Public StringDummy055 As String       'Dummy 055
        Public StringDummy056 As String       'Dummy 056
        Public StringDummy057 As String       'Dummy 057
        Public StringDummy058 As String       'Dummy 058
        Public StringDummy059 As String       'Dummy 059

        Public StringDummy060 As String       'Dummy 060
        Public StringDummy061 As String       'Dummy 061
        Public StringDummy062 As String       'Dummy 062
        Public StringDummy063 As String       'Dummy 063
        Public StringDummy064 As String       'Dummy 064
        Public StringDummy065 As String       'Dummy 065
        Public StringDummy066 As String       'Dummy 066
        Public StringDummy067 As String       'Dummy 067
        Public StringDummy068 As String       'Dummy 068
        Public StringDummy069 As String       'Dummy 069

        Public StringDummy070 As String       'Dummy 070
        Public StringDummy071 As String       'Dummy 071
        Public StringDummy072 As String       'Dummy 072
        Public StringDummy073 As String       'Dummy 073
        Public StringDummy074 As String       'Dummy 074
        Public StringDummy075 As String       'Dummy 075
        Public StringDummy076 As String       'Dummy 076
        Public StringDummy077 As String       'Dummy 077
        Public StringDummy078 As String       'Dummy 078
        Public StringDummy079 As String       'Dummy 079

        Public StringDummy080 As String       'Dummy 080
        Public StringDummy081 As String       'Dummy 081
        Public StringDummy082 As String       'Dummy 082
        Public StringDummy083 As String       'Dummy 083
        Public StringDummy084 As String       'Dummy 084
        Public StringDummy085 As String       'Dummy 085
        Public StringDummy086 As String       'Dummy 086
        Public StringDummy087 As String       'Dummy 087
        Public StringDummy088 As String       'Dummy 088
        Public StringDummy089 As String       'Dummy 089

        Public StringDummy090 As String       'Dummy 090
        Public StringDummy091 As String       'Dummy 091
        Public StringDummy092 As String       'Dummy 092
        Public StringDummy093 As String       'Dummy 093
        Public StringDummy094 As String       'Dummy 094
        Public StringDummy095 As String       'Dummy 095
        Public StringDummy096 As String       'Dummy 096
        Public StringDummy097 As String       'Dummy 097
        Public StringDummy098 As String       'Dummy 098
        Public StringDummy099 As String       'Dummy 099

        ''' <summary>
        ''' Last String dummy and the last field of the structure.
        ''' </summary>
        Public StringDummy100 As String       'Dummy 100

    End Structure

End Module
