''' <summary>
''' Holds one program-wide record, bauV1, of the serializable structure gurkeV1. The structure is a
''' flat list of more than a thousand Single, Integer, String and byte-array fields, grouped only by
''' name prefix and with no nested types. All code that names GlobalBufferV1.bauV1 reads and writes
''' this one instance in place. Assigning the record to another variable, or passing it ByVal,
''' copies the numbers and String references, but both copies keep pointing at the same arrays.
''' Numbers start at 0 and Strings at Nothing, while array fields stay Nothing until Initialize, the
''' structure's only method, allocates them at fixed sizes. Because the type is marked Serializable,
''' .NET binary serialization can store and restore the whole record, arrays included.
''' </summary>
Public Module GlobalBufferV1

    ''' <summary>
    ''' This is the single shared instance of the record. Because it is a module field of a
    ''' structure type, a line such as bauV1.wstnr1_zmat = x changes the stored record directly.
    ''' Copying bauV1 into a local variable duplicates every scalar field, but the copy's byte and
    ''' value arrays are the same objects as bauV1's, so writing into them also changes bauV1. Its
    ''' arrays are Nothing until bauV1.Initialize() has run, and indexing one before that throws
    ''' NullReferenceException.
    ''' </summary>
    Public bauV1 As gurkeV1
    '---- Mono (6.8): room for the GC to track this large static structure (see GlobalBufferV4.bau)
    Private MonoPlatz1, MonoPlatz2 As Long

    ' wichtig! die größe der array -  belegung sollte möglichst mit vers 1 übereinstimmen weil in der vers 1 z.b. 
    ' Dim GewDat_()                    As Single So legte ich früher (Vers.1) meine Datensätze an (im Modul_GUV1f031.bas)
    '' das ist wichtig für einspielfähigkeit von ==* Korr.vers (aus alter Vers 1 einlesen) oder 
    ' Vers.1 Var's & grob Diagramm's Kopiere ins neue Datenformat.

    ' neue Variablen nur den Ende g/n/o ... 

    ''' <summary>
    ''' Brinevan Universal Format Structure
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()>
    Public Structure gurkeV1

        ' hier kann übrigens was ein "string" eine begrenzung bekommen.
        Dim ProgName As String
        ''' <summary>
        ''' The header Strings from ModulVersion onward are plain String members. Like every String
        ''' in this structure, they start as Nothing rather than as text. Code that reads one before
        ''' it is set must allow for Nothing: VB's Len returns 0 for Nothing, but calling .Length or
        ''' .Trim on it throws NullReferenceException.
        ''' </summary>
        Dim ModulVersion As String
        Dim ModulVersionIntern As String
        Dim DatenDateiEndung As String
        ''' <summary>
        ''' Integer in VB.NET is a 32-bit Int32, so these counters hold values from -2,147,483,648
        ''' to 2,147,483,647. A new record starts them at 0, and Initialize does not change that.
        ''' </summary>
        Dim BlattzahlAusdruck As Integer
        Dim BeginnBlattNummerierung As Integer
        Dim Benutzer As String
        Dim Berechnet As Integer
        Dim ModulBezeichnung As String
        Dim LokalerPC As String
        Dim BerechnetOK As String
        ''' <summary>
        ''' The matching ReDim in Initialize uses upper bound 160, so this buffer gets 161 bytes,
        ''' indexed 0 to 160. Until Initialize runs, the field is Nothing.
        ''' </summary>
        Dim ModulBezeichnungUnicode() As Byte '161
        Dim ModulFlags As String
        Dim ModulBezeichnungAlle As String
        ''' <summary>
        ''' Initialize gives this buffer upper bound 3200, which is twenty times the 160 of
        ''' ModulBezeichnungUnicode, so it holds 3201 bytes. An array does not grow when written
        ''' past its end: writing index 3201 raises IndexOutOfRangeException, and enlarging the
        ''' buffer needs ReDim Preserve.
        ''' </summary>
        Dim ModulBezeichnungAlleUnicode() As Byte '3201
        ''' <summary>
        ''' Dummy7 through Dummy20 are fourteen String fields that nothing in this structure sets,
        ''' so they stay Nothing until other code assigns them. Reusing one of them for new text
        ''' keeps the number and order of fields unchanged, whereas declaring a new field shifts the
        ''' position of everything after it for any reader that walks the fields in order.
        ''' </summary>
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

        ' neue Variablen immer unten anfügen
        ' Neue String variablen immer mit fester länge. siehe Endauslegung,f600, Ventil[...]

        ' *** Wstnr 1 ***
        Dim wstnr1_Vgwst As Single
        ''' <summary>
        ''' Group 1 consists of 44 fields, from wstnr1_Vgwst to wstnr1_temlf, mixing Single, Integer
        ''' and String. Groups 2 to 5 below repeat exactly the same suffixes, types and order, with
        ''' only the number in the prefix changed. No array or nested structure ties the five groups
        ''' together, so code that handles all of them must name every field explicitly, and a field
        ''' added to one group does not appear in the others.
        ''' </summary>
        Dim wstnr1_MitVgwst As Integer
        Dim wstnr1_Wstnr As String
        Dim wstnr1_WstnrDatei As String
        Dim wstnr1_WstnrTyp As Integer
        Dim wstnr1_zmat As Single
        Dim wstnr1_zmpt As Single
        Dim wstnr1_zmpt20 As Single
        Dim wstnr1_dinkb As String
        Dim wstnr1_wqull As String
        Dim wstnr1_asmev As String
        Dim wstnr1_weart As String
        Dim wstnr1_awdrp As Integer
        Dim wstnr1_awdrm As Integer
        ''' <summary>
        ''' The values from here to temlf are Single, which carries about seven significant digits.
        ''' A figure such as 123456.78 is stored as 123456.78125 and shown as 123456.8. Equality
        ''' tests on results of arithmetic therefore need a small tolerance, and values needing more
        ''' precision would need Double.
        ''' </summary>
        Dim wstnr1_rp2at As Single
        Dim wstnr1_rp2rt As Single
        Dim wstnr1_rp1at As Single
        Dim wstnr1_rp1rt As Single
        Dim wstnr1_rmat As Single
        Dim wstnr1_rmrt As Single
        Dim wstnr1_rpzt As Single
        Dim wstnr1_rpeht As Single
        Dim wstnr1_rmzt As Single
        Dim wstnr1_rmeht As Single
        Dim wstnr1_rmzht As Single
        Dim wstnr1_sp2at As Single
        Dim wstnr1_sp2rt As Single
        Dim wstnr1_sp1at As Single
        Dim wstnr1_sp1rt As Single
        Dim wstnr1_smat As Single
        Dim wstnr1_smrt As Single
        Dim wstnr1_spzt As Single
        Dim wstnr1_speht As Single
        Dim wstnr1_smzt As Single
        Dim wstnr1_smeht As Single
        Dim wstnr1_smzht As Single
        Dim wstnr1_sp2pt As Single
        Dim wstnr1_sp1pt As Single
        Dim wstnr1_emoat As Single
        Dim wstnr1_emort As Single
        Dim wstnr1_waedd As Single
        Dim wstnr1_waedm As Single
        Dim wstnr1_waelf As Single
        Dim wstnr1_temlf As Single

        ' *** Wstnr 2 ***
        Dim wstnr2_Vgwst As Single
        ''' <summary>
        ''' Group 2 uses the same 44-field layout as group 1, field for field. A change made to
        ''' group 1's list reaches this group only if it is repeated here by hand.
        ''' </summary>
        Dim wstnr2_MitVgwst As Integer
        Dim wstnr2_Wstnr As String
        Dim wstnr2_WstnrDatei As String
        Dim wstnr2_WstnrTyp As Integer
        Dim wstnr2_zmat As Single
        Dim wstnr2_zmpt As Single
        Dim wstnr2_zmpt20 As Single
        Dim wstnr2_dinkb As String
        Dim wstnr2_wqull As String
        Dim wstnr2_asmev As String
        Dim wstnr2_weart As String
        Dim wstnr2_awdrp As Integer
        Dim wstnr2_awdrm As Integer
        Dim wstnr2_rp2at As Single
        Dim wstnr2_rp2rt As Single
        Dim wstnr2_rp1at As Single
        Dim wstnr2_rp1rt As Single
        Dim wstnr2_rmat As Single
        Dim wstnr2_rmrt As Single
        Dim wstnr2_rpzt As Single
        Dim wstnr2_rpeht As Single
        Dim wstnr2_rmzt As Single
        Dim wstnr2_rmeht As Single
        Dim wstnr2_rmzht As Single
        Dim wstnr2_sp2at As Single
        Dim wstnr2_sp2rt As Single
        Dim wstnr2_sp1at As Single
        Dim wstnr2_sp1rt As Single
        Dim wstnr2_smat As Single
        Dim wstnr2_smrt As Single
        Dim wstnr2_spzt As Single
        Dim wstnr2_speht As Single
        Dim wstnr2_smzt As Single
        Dim wstnr2_smeht As Single
        Dim wstnr2_smzht As Single
        Dim wstnr2_sp2pt As Single
        Dim wstnr2_sp1pt As Single
        Dim wstnr2_emoat As Single
        Dim wstnr2_emort As Single
        Dim wstnr2_waedd As Single
        Dim wstnr2_waedm As Single
        Dim wstnr2_waelf As Single
        Dim wstnr2_temlf As Single

        ' *** Wstnr 3 ***
        Dim wstnr3_Vgwst As Single
        ''' <summary>
        ''' Group 3 follows the same 44-field pattern as groups 1 and 2, in the same order.
        ''' </summary>
        Dim wstnr3_MitVgwst As Integer
        Dim wstnr3_Wstnr As String
        Dim wstnr3_WstnrDatei As String
        Dim wstnr3_WstnrTyp As Integer
        Dim wstnr3_zmat As Single
        Dim wstnr3_zmpt As Single
        Dim wstnr3_zmpt20 As Single
        Dim wstnr3_dinkb As String
        Dim wstnr3_wqull As String
        Dim wstnr3_asmev As String
        Dim wstnr3_weart As String
        Dim wstnr3_awdrp As Integer
        Dim wstnr3_awdrm As Integer
        Dim wstnr3_rp2at As Single
        Dim wstnr3_rp2rt As Single
        Dim wstnr3_rp1at As Single
        Dim wstnr3_rp1rt As Single
        Dim wstnr3_rmat As Single
        Dim wstnr3_rmrt As Single
        Dim wstnr3_rpzt As Single
        Dim wstnr3_rpeht As Single
        Dim wstnr3_rmzt As Single
        Dim wstnr3_rmeht As Single
        Dim wstnr3_rmzht As Single
        Dim wstnr3_sp2at As Single
        Dim wstnr3_sp2rt As Single
        Dim wstnr3_sp1at As Single
        Dim wstnr3_sp1rt As Single
        Dim wstnr3_smat As Single
        Dim wstnr3_smrt As Single
        Dim wstnr3_spzt As Single
        Dim wstnr3_speht As Single
        Dim wstnr3_smzt As Single
        Dim wstnr3_smeht As Single
        Dim wstnr3_smzht As Single
        Dim wstnr3_sp2pt As Single
        Dim wstnr3_sp1pt As Single
        Dim wstnr3_emoat As Single
        Dim wstnr3_emort As Single
        Dim wstnr3_waedd As Single
        Dim wstnr3_waedm As Single
        Dim wstnr3_waelf As Single
        Dim wstnr3_temlf As Single

        ' *** Wstnr 4 ***
        Dim wstnr4_Vgwst As Single
        ''' <summary>
        ''' Group 4 uses the same 44-field pattern. Its _Wstnr, _WstnrDatei, _dinkb, _wqull, _asmev
        ''' and _weart entries are Strings and start as Nothing.
        ''' </summary>
        Dim wstnr4_MitVgwst As Integer
        Dim wstnr4_Wstnr As String
        Dim wstnr4_WstnrDatei As String
        Dim wstnr4_WstnrTyp As Integer
        Dim wstnr4_zmat As Single
        Dim wstnr4_zmpt As Single
        Dim wstnr4_zmpt20 As Single
        Dim wstnr4_dinkb As String
        Dim wstnr4_wqull As String
        Dim wstnr4_asmev As String
        Dim wstnr4_weart As String
        Dim wstnr4_awdrp As Integer
        Dim wstnr4_awdrm As Integer
        Dim wstnr4_rp2at As Single
        Dim wstnr4_rp2rt As Single
        Dim wstnr4_rp1at As Single
        Dim wstnr4_rp1rt As Single
        Dim wstnr4_rmat As Single
        Dim wstnr4_rmrt As Single
        Dim wstnr4_rpzt As Single
        Dim wstnr4_rpeht As Single
        Dim wstnr4_rmzt As Single
        Dim wstnr4_rmeht As Single
        Dim wstnr4_rmzht As Single
        Dim wstnr4_sp2at As Single
        Dim wstnr4_sp2rt As Single
        Dim wstnr4_sp1at As Single
        Dim wstnr4_sp1rt As Single
        Dim wstnr4_smat As Single
        Dim wstnr4_smrt As Single
        Dim wstnr4_spzt As Single
        Dim wstnr4_speht As Single
        Dim wstnr4_smzt As Single
        Dim wstnr4_smeht As Single
        Dim wstnr4_smzht As Single
        Dim wstnr4_sp2pt As Single
        Dim wstnr4_sp1pt As Single
        Dim wstnr4_emoat As Single
        Dim wstnr4_emort As Single
        Dim wstnr4_waedd As Single
        Dim wstnr4_waedm As Single
        Dim wstnr4_waelf As Single
        Dim wstnr4_temlf As Single

        ' *** Wstnr 5 ***
        Dim wstnr5_Vgwst As Single
        ''' <summary>
        ''' Group 5 is the last repetition of the 44-field pattern. After it the record continues
        ''' with spez1_, which has only a single numbered group.
        ''' </summary>
        Dim wstnr5_MitVgwst As Integer
        Dim wstnr5_Wstnr As String
        Dim wstnr5_WstnrDatei As String
        Dim wstnr5_WstnrTyp As Integer
        Dim wstnr5_zmat As Single
        Dim wstnr5_zmpt As Single
        Dim wstnr5_zmpt20 As Single
        Dim wstnr5_dinkb As String
        Dim wstnr5_wqull As String
        Dim wstnr5_asmev As String
        Dim wstnr5_weart As String
        Dim wstnr5_awdrp As Integer
        Dim wstnr5_awdrm As Integer
        Dim wstnr5_rp2at As Single
        Dim wstnr5_rp2rt As Single
        Dim wstnr5_rp1at As Single
        Dim wstnr5_rp1rt As Single
        Dim wstnr5_rmat As Single
        Dim wstnr5_rmrt As Single
        Dim wstnr5_rpzt As Single
        Dim wstnr5_rpeht As Single
        Dim wstnr5_rmzt As Single
        Dim wstnr5_rmeht As Single
        Dim wstnr5_rmzht As Single
        Dim wstnr5_sp2at As Single
        Dim wstnr5_sp2rt As Single
        Dim wstnr5_sp1at As Single
        Dim wstnr5_sp1rt As Single
        Dim wstnr5_smat As Single
        Dim wstnr5_smrt As Single
        Dim wstnr5_spzt As Single
        Dim wstnr5_speht As Single
        Dim wstnr5_smzt As Single
        Dim wstnr5_smeht As Single
        Dim wstnr5_smzht As Single
        Dim wstnr5_sp2pt As Single
        Dim wstnr5_sp1pt As Single
        Dim wstnr5_emoat As Single
        Dim wstnr5_emort As Single
        Dim wstnr5_waedd As Single
        Dim wstnr5_waedm As Single
        Dim wstnr5_waelf As Single
        Dim wstnr5_temlf As Single


        ' *** Spezbz 1 ***
        Dim spez1_MitSpezbz As Integer
        ''' <summary>
        ''' spez1_MitSpezbz above and the five fields here make up the only specification group. No
        ''' spez2_ or higher exists, unlike the five numbered groups above.
        ''' </summary>
        Dim spez1_Spezbz As String
        Dim spez1_SpezbzTyp As Integer
        Dim spez1_SpezbzBArt As Integer
        Dim spez1_Intern_DIN_Spezbz As String
        Dim spez1_Intern_ASME_Spezbz As String


        ' *** Dichtbez 1 ***
        Dim dicbez1_dicbez As String
        ''' <summary>
        ''' dicbez1_da and dicbez1_di are Singles that sit next to the Integers dicbez1_mitDa and
        ''' dicbez1_mitDi below. They are linked only by name. All four start at 0 in a new record,
        ''' and nothing in the structure changes one when another is set.
        ''' </summary>
        Dim dicbez1_da As Single
        Dim dicbez1_di As Single
        Dim dicbez1_dicart As Integer
        Dim dicbez1_mitDa As Integer
        Dim dicbez1_mitDi As Integer

        Dim dicbez1_m As Single
        Dim dicbez1_Svu As Single
        Dim dicbez1_dd As Single
        Dim dicbez1_bd As Single
        Dim dicbez1_my As Single
        ''' <summary>
        ''' Ten spare Singles, rdummy1 to rdummy10, come first. After dicbez1_KNS follow nine spare
        ''' Integers, idummy1 to idummy9. Initialize does not touch them, so they read 0 until code
        ''' assigns them.
        ''' </summary>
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
        Dim dicbez1_KNS As Integer
        Dim dicbez1_idummy1 As Integer
        Dim dicbez1_idummy2 As Integer
        Dim dicbez1_idummy3 As Integer
        Dim dicbez1_idummy4 As Integer
        Dim dicbez1_idummy5 As Integer
        Dim dicbez1_idummy6 As Integer
        Dim dicbez1_idummy7 As Integer
        Dim dicbez1_idummy8 As Integer
        Dim dicbez1_idummy9 As Integer

        ' *** GewDat ***
            Dim gewdat_p As Single
            ''' <summary>
            ''' gewdat_p and the 30 fields below form a run of 31 Singles, with no Strings or arrays
            ''' among them. Because of that, the block can be filled from, or copied into, a Single
            ''' array element by element in declaration order.
            ''' </summary>
            Dim gewdat_dfmmin As Single
            Dim gewdat_dfmmax As Single
            Dim gewdat_dkmmin As Single
            Dim gewdat_dkmmax As Single
            Dim gewdat_dabmax As Single
            Dim gewdat_dabmin As Single
            Dim gewdat_dfbmax As Single
            Dim gewdat_dfbmin As Single
            Dim gewdat_dkbmax As Single
            Dim gewdat_dkbmin As Single
            Dim gewdat_dami As Single
            Dim gewdat_dama As Single
            Dim gewdat_ds As Single
            Dim gewdat_df As Single
            Dim gewdat_dkm As Single
            Dim gewdat_dmin As Single
            Dim gewdat_dspann As Single
            Dim gewdat_phi As Single
            Dim gewdat_rhos As Single
            Dim gewdat_rho As Single
            Dim gewdat_hebel As Single
            Dim gewdat_schwm As Single
            Dim gewdat_din As Single
            Dim gewdat_din_schl As Single
            Dim gewdat_eckm As Single
            Dim gewdat_ringsch As Single
            Dim gewdat_stecksch As Single
            Dim gewdat_bolzen_ds_b1 As Single
            Dim gewdat_bolzen_ds_b3 As Single
            Dim gewdat_bolzen_ss_e As Single


        ' ***  Ausgabe Einheiten
            ' an form1.Load versteckte Einheit Speichern.
        Dim AusgabeUnit() As Single
            ' 13 worte für 13 zeilen / spalten
            ' 0 = egal
            ' 1 = metrisch
            ' 2 = engl 1
            ' 3 = engl 2


        ' *** variablen für den ausdruck ***
        ' Ausdruck mit oder Ohne Unicode
        ' immer in den Ausdruckoption initialisieren
        ' False / True
        Dim druopt_ausgabeversion As Integer
            ' Frei für neues Projekt
        Dim druopt_sonderdruck0 As Integer
            ' Frei für neuen Kunden
        Dim druopt_sonderdruck1 As Integer
            ' Frei für neue Ansprechpartner

        Dim v_123_124 As Integer

        ' *** Ergebnisse ***

        Dim Ergebnis_vorh_querschnitt As Single          ' 7.0 ' in mm2
        ''' <summary>
        ''' The Ergebnis_ fields form the shared result set. form9_ and form27_ further down repeat
        ''' many of the same suffixes, such as rechn_massenstrom, erf_querschnitt and zeta_eintritt,
        ''' as fields of their own. Writing a result here does not update those other sets, and the
        ''' reverse is also true.
        ''' </summary>
        Dim Ergebnis_erf_querschnitt As Single           ' 7.1 ' in mm2
        Dim Ergebnis_rechn_alphawert As Single           ' 7.2 ' alpha-w - Wert -
        Dim Ergebnis_rechn_massenstrom As Single              ' 7.3
        Dim Ergebnis_rechn_volumenstrom As Single        ' 7.4 ' in inm3 / sec
        Dim Ergebnis_wirkl_alphawert As Single
        Dim Ergebnis_wirkl_massenstrom As Single              ' 7.3
        Dim Ergebnis_wirkl_volumenstrom As Single        ' 7.4 ' in inm3 / sec
        '*** Endauslegung
        Dim Ergebnis_ueberdruck_eintritt As Single       ' ' 7.5
        ''' <summary>
        ''' Results for the inlet and outlet side are kept as separate Singles, for example
        ''' ueberdruck_eintritt and ueberdruck_austritt, or zeta_eintritt and zeta_austritt. Each is
        ''' written on its own.
        ''' </summary>
        Dim Ergebnis_max_zeta_eintritt As Single         ' ' 7.6
        Dim Ergebnis_max_le_de_eintritt As Single            ' Leitung_lang_zu_DE - 7.7
        Dim Ergebnis_max_le_eintritt As Single           ' 7.8
        Dim Ergebnis_ueberdruck_austritt As Single
        Dim Ergebnis_drohr_eintritt As Single                ' 7.9
        Dim Ergebnis_drohr_austritt As Single                ' 7.10
        Dim Ergebnis_zeta_eintritt As Single             ' 7.11
        Dim Ergebnis_zeta_austritt As Single             ' 7.12
        Dim Ergebnis_reaktionsk_eintritt As Single
        Dim Ergebnis_reaktionsk_austritt As Single
        ''' <summary>
        ''' The pair with suffixes _b and _p holds one quantity twice. The structure does not derive
        ''' one from the other, so after one of them changes the other keeps its old value until
        ''' code sets it.
        ''' </summary>
        Dim Ergebnis_druckverl_eintritt_b As Single
        Dim Ergebnis_druckverl_eintritt_p As Single

        ' *** Neue Variablen immer ganz unten anfügen

        Dim Ergebnis_rechn_massenstrom_norm As Single
        Dim Ergebnis_rechn_volumenstrom_norm As Single
        Dim Ergebnis_teintritt_sattdampf As Single       ' am 3.3.09 durch ta ersetzt

        Dim Ergebnis_ta As Single  ' TA/Ta / zustandstemperatur am austritt
        ' **** geräuschberechnungen ***
        Dim Ergebnis_lwaa As Single
        ''' <summary>
        ''' Together with Ergebnis_lwaa above, this group holds 20 Singles. Fifteen of them are
        ''' three runs of five whose names end in 500, 1000, 2000, 4000 and 8000, one run each for
        ''' lwi, lwa and lwaa. The other five are lwaa, lpaa, lwi, lp30 and lp1. form9_ and form27_
        ''' repeat the same 20 names.
        ''' </summary>
        Dim Ergebnis_lpaa As Single
        Dim Ergebnis_lwi As Single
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
        Dim Ergebnis_lwaa500 As Single
        Dim Ergebnis_lwaa1000 As Single
        Dim Ergebnis_lwaa2000 As Single
        Dim Ergebnis_lwaa4000 As Single
        Dim Ergebnis_lwaa8000 As Single
        Dim Ergebnis_lp30 As Single
        Dim Ergebnis_lp1 As Single

        ' *** Ausgabegrößen der Geometrie Berechnung
        ' zoll
        Dim Geometrie_dn_eintritt_z As String ' Eintrittsteil als Nennweite in zoll (') 
        ''' <summary>
        ''' Each dimension exists twice: as a String with the _z suffix and as a Single with the _m
        ''' suffix below. The two are not linked, so a change of unit or value has to write both the
        ''' text and the number.
        ''' </summary>
        Dim Geometrie_dn_austritt_z As String ' Austrittsteil als Nennweite in zoll (') 
        Dim Geometrie_baumass_a_z As String
        Dim Geometrie_baumass_as_z As String
        Dim Geometrie_baumass_b_z As String
        Dim Geometrie_baumass_c_z As String
        Dim Geometrie_baumass_s_z As String
        ' mm
        Dim Geometrie_dn_eintritt_m As Single ' Eintrittsteil als Nennweite in mm 
        Dim Geometrie_dn_austritt_m As Single ' Austritttsteil als Nennweite in mm 
        Dim Geometrie_baumass_a_m As Single
        Dim Geometrie_baumass_as_m As Single
        Dim Geometrie_baumass_b_m As Single
        Dim Geometrie_baumass_c_m As Single
        Dim Geometrie_baumass_s_m As Single
        ' Gewichte
        Dim Geometrie_masse_lbs As Single
        Dim Geometrie_masse_kg As Single
        ' sonstige
        Dim Geometrie_iclass_e As Single
        Dim Geometrie_iclass_a As Single
        Dim Geometrie_v_bild As String
        Dim Geometrie_v_masse_kg As Single

        '****************************************
        ' Neu 9/2012 ausgabe aus f650
        ' *** Menge 3 ***
        Dim Geometrie_v_H As Single
        Dim Geometrie_v_kh As Single
        Dim Geometrie_v_x As Single
        Dim Geometrie_v_PN As Single
        Dim Geometrie_v_0 As Single
        Dim Geometrie_v_1 As Single
        Dim Geometrie_v_2 As Single
        Dim Geometrie_v_3 As Single
        Dim Geometrie_v_4 As Single
        Dim Geometrie_v_5 As Single
        Dim Geometrie_v_6 As Single

        ' *** Ergebnisse Liste f650 ***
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
        Dim Ergebnis_f650_bereich As String
        Dim Ergebnis_f650_formel89 As String

        '***************************************************************************
        '*** ab hier sind ja die neuen variablem als String               ***
        '**** geändert am 26.5.09                                             ***
        '**** geändert am 27.5.09                                             ***
        '**** geändert am 28.5.09                                             ***
        '*** bis alle initiert, unicode lücke bis zu den einzelnen abschtnitten ***
        '***************************************************************************
        '*** Seite 1 Projekt Bemerkung Wstoffe

        ' *** *** form 1 *** ***
        ' *** *** Kompo *** ***

        ' *** *** Projekt Bemerkung *** ***
        '*** Liste Formular         
        '*** Kunden-/-Anlagen    
        '*** Angebots-Bestell-Nr.
        '*** Abnahme             
        '*** Bestimmung          
        '*** Auslieferungstermin 
        '*** Bemerkung           
        ' *** *** form 1 *** ***
        ' *** *** Kompo *** ***

        Dim form1_Bemerkung1 As String
        ''' <summary>
        ''' Each of the eight remark Strings has a byte array with the same number further down.
        ''' Initialize sizes those arrays to 321 bytes (upper bound 320), twice the 160 upper bound
        ''' used for the other form1 text buffers. The String and its byte array are separate
        ''' fields, so filling one does not fill the other.
        ''' </summary>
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
        ''' There are eleven project Strings, from form1_Kunde to form1_ProjektDummy5. Each has a
        ''' _Unicode byte array further down, declared in the same order, which Initialize sizes to
        ''' 161 bytes, indices 0 to 160.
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

        ' *** *** form 1 *** ***


        ' *** *** Komponenten *** ***
        ' *** Module 1 ***

        '*** Module 1 mit Nennweite ***
        '*** Modulüberschrift ***
        '*** DIN / ASME Nennweite Eintritt  ***
        '*** DIN / ASME Nennweite Austritt  ***
        '*** ASME Class Eintritt            ***
        '*** ASME Class Austritt            ***

        'Module1 Flags
        'Dauer
        'Bezeichnung
        '+ Dummy 1-10

        ' *** *** form 1 *** (module1) *** ***
        ' *** *** Komponenten *** ***
        ' *** Module 1 ***
        Dim form1_iVentilGewaehlt_OK As Integer ' OK Wert = 123 oder 124
        Dim form1_iQuerschnitt_OK As Integer    ' OK Wert = 125
        Dim form1_VentilPos As Integer
        Dim form1_VentilMenge As Integer      ' Anzahl oder Position, gibt es doppelt
        Dim form1_VentilBezEndauslegung As String       ' String(255)
        Dim form1_VentilBez As String
        Dim form1_Ventiliwahl As Integer      ' 1=manuell 2=assistent 3=Schnellauswahl
        Dim form1_Ventilifeld As Integer      ' 1=schnellauswahl fertig  2=assistent fertig
        Dim form1_VentilBaureihe As String
        Dim form1_VentilDS As String
        Dim form1_VentilSKB As String
        Dim form1_VentilDNE As String
        Dim form1_VentilDNA As String
        Dim form1_VentilClass_E As String
        Dim form1_VentilClass_A As String
        Dim form1_VentilHaube As String
        Dim form1_VentilSerieIntern As String
        Dim form1_VentilSerie As String
        Dim form1_VentilStatus As String
        Dim form1_VentilStatus1 As String
        Dim form1_VentilStellring As String
        Dim form1_VentilMatCode As String
        Dim form1_VentilMatcodeEinsetzbar As String
        Dim form1_iSortiment As Integer  ' 0= totale                      1=nicht mehr in der auswahl
        Dim form1_iAnschluss As Integer  ' 0= überhaupt keine anschlüsse  1=gewindeanschlüsse 2=100-1000
        ' *** *** form 1 *** ***

        ' *** *** form 2 *** ***
        ' *** Seite 2 PDS  ***

        Dim form1_iZeta_OK As Integer ' OK Wert = 135
        Dim form1_iHubblock_OK As Integer ' OK Wert = 140
        Dim form1_iMedium1_OK As Integer ' OK Wert = 131
        Dim form1_iMedium2_OK As Integer ' OK Wert = 132
        Dim form1_iMedium3_OK As Integer ' OK Wert = 277
        Dim form1_iMedium4_OK As Integer ' OK Wert = 278
        Dim form1_iMedium5_OK As Integer ' OK Wert = xxx
        Dim form1_iMedium6_OK As Integer ' OK Wert = xxx
        Dim form1_iEndauslegung_OK As Integer ' OK Wert = 134

        'Neue Flags für das Ventil
        ' 0 = nicht vorhanden  
        ' 1 = vorhanden         
        ' 3 = nachbestellung, vorhanden aber muß nachbestellt werden       

        ' *** *** form 2 *** ***

        ' *** Seite 2 PDS  grid[0,0]*** ***       

        Dim form2_AusErrorWirdWarnung As Integer
        Dim form2_BereichSpezial As Integer
        Dim form2_iregelwerk As Integer
        Dim form2_imedium As Integer
            ' 1 = wasser  /  2 = dampf

        ' *** Seite 2 PDS ***    

        Dim form2_ueberdruck As Single

        ''' <summary>
        ''' Value fields and unit Integers are separate fields, paired only by name:
        ''' form2_ueberdruckbar goes with form2_u_ueberdruckbar, form2_pansprech with
        ''' form2_u_pansprech, and so on. The structure neither converts nor checks either field of
        ''' a pair when the other changes.
        ''' </summary>
        Dim form2_ueberdruckbar As Single
        Dim form2_u_ueberdruckbar As Integer

        Dim form2_uvstamp As Integer  'no f05h

        ''' <summary>
        ''' The Aktiviert switches and the other flags here are Integers, not Booleans. If True is
        ''' assigned to one of them, it is stored as -1, because CInt(True) is -1. A test for = 1
        ''' would then miss it, while a test for &lt;&gt; 0 accepts both 1 and -1.
        ''' </summary>
        Dim form2_SchallAktiviert As Integer
        Dim form2_schallnorm As Integer

        Dim form2_schallnorm1 As Integer
        Dim form2_schallnorm2 As Integer
        Dim form2_schallnorm3 As Integer

        Dim form2_ZetaAktiviert As Integer
        Dim form2_HubblockAktiviert As Integer

            ''' <summary>
            ''' pansprech, pgegen_kon, pgegen_var and temp are Singles that are read together with
            ''' their form2_u_ partners further down. A number read without its unit Integer cannot
            ''' be told apart from the same number in another unit.
            ''' </summary>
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


        '*** Neue Var's von Brinevan
        Dim form2_dampfueberdruck As Single  ' grid 3,5   (psig)
        Dim form2_bez_rho_fluess As Single  ' grid 1,7
        '*** Neue Var's von Brinevan
        'Viskosit/Niveau  grid 3,6  Masseinheit: Pa s or mPa s
        Dim form2_visco As Single  ' grid 3,6

        Dim form2_ADruckEintritt As Single  ' grid 1,9
        Dim form2_ATempEintritt As Single  ' grid 3,9
        Dim form2_ADruckAustritt As Single  ' grid 1,10
        Dim form2_ATempAustritt As Single  ' grid 3,10

        ''' <summary>
        ''' Thirteen unit Integers follow, one for each form2_ value field of the same name without
        ''' u_. form2_molmasse, form2_bez_rho_gas, form2_isex, form2_RealGasFaktor and
        ''' form2_bez_rho_fluess have no such partner.
        ''' </summary>
        Dim form2_u_pansprech As Integer
        Dim form2_u_pgegen_kon As Integer
        Dim form2_u_pgegen_var As Integer 'grid[3,1]           
        Dim form2_u_temp As Integer        'grid[1,2]
        Dim form2_u_massenstrom As Integer
        Dim form2_u_volumenstrom As Integer
        Dim form2_u_rho_fluess As Integer
        Dim form2_u_dampfueberdruck As Integer
        Dim form2_u_visco As Integer
        Dim form2_u_ADruckEintritt As Integer
        Dim form2_u_ATempEintritt As Integer
        Dim form2_u_ADruckAustritt As Integer
        Dim form2_u_ATempAustritt As Integer

        ''' <summary>
        ''' The structure keeps both Singles as plain fields. Any copy from one to the other is done
        ''' by the code that uses them, not here.
        ''' </summary>
        Dim form2_cold_diffdruck As Single
        Dim form2_cold_diffdruck_save As Single

        ''' <summary>
        ''' form2_QSTypBezeichnung and form2_QSFabrikat are the only form2_ Strings, and each has
        ''' its own byte buffer. Initialize gives each buffer 321 bytes.
        ''' </summary>
        Dim form2_QSAlphawert As Single
        Dim form2_QSTypBezeichnung As String
        Dim form2_QSTypBezeichnungUnicode() As Byte
        Dim form2_QSFabrikat As String
        Dim form2_QSFabrikatUnicode() As Byte
        Dim form2_QS_a0eff_mm2 As Single
        Dim form2_QS_a0erf_mm2 As Single
        Dim form2_QS_d0erf_mm As Single

        ' *** *** form 2 *** ***
        ' *** Seite 2 Chart ***
        ' *** *** form 2 *** ***

        ' *** *** form 3 *** ***
        Dim form3_Medium As String
        Dim form3_MediumUnicode() As Byte
        Dim form3_unit() As Integer
        Dim form3_werte1() As Single
        ' *** temperatur / Spez.vol. ***
        ' *** Seite 3 WDM ***
        ' *** *** form 3 *** ***

        ' *** *** form 4 *** ***
        Dim form4_unit() As Integer
        Dim form4_werte1() As Single
        ' *** *** form 4 *** ***

        ' *** *** form 5 *** ***
        Dim form5_unit() As Integer
        Dim form5_werte1() As Single
        ' *** *** form 5 *** ***

        ' *** *** form 6 *** ***
        Dim form6_Medium As String
        Dim form6_MediumUnicode() As Byte
        Dim form6_unit() As Integer
        Dim form6_werte1() As Single
        ' *** *** form 6 *** ***

        ' *** *** End *** ***
        ' *** Seite Stoff - Baustoff Auswahl ***
        ' de bedeutet die endauslegung 
        Dim EndAus_Stellring As String
        ''' <summary>
        ''' These seven EndAus_ Strings, from EndAus_Stellring to EndAus_FlangeA, have no byte-array
        ''' partners. Initialize leaves them Nothing.
        ''' </summary>
        Dim EndAus_StellringGewaehlt As String
        Dim EndAus_Seat As String
        Dim EndAus_Cap As String
        Dim EndAus_MatCode As String
        Dim EndAus_FlangeE As String
        Dim EndAus_FlangeA As String

        ' *****************************************************************
        ' * variablen für die form_BaustoffDIN und CODE
        ' *****************************************************************

            Dim EndAus_s_mat_code As String               '(4) 
            Dim EndAus_s_mat_code_text As String             '(160)
            Dim EndAus_s_mat_body As String
            Dim EndAus_s_mat_bonnet As String
            Dim EndAus_s_mat_nozzle As String
            Dim EndAus_s_mat_disc As String
            Dim EndAus_s_mat_bellows As String
            Dim EndAus_s_mat_spring As String
            ''' <summary>
            ''' The s_, sdin_ and sm_ sets keep this setting only as an Integer. vse_ has both an
            ''' Integer, EndAus_vse_special_faltenbalg, and a String,
            ''' EndAus_vse_special_mat_faltenbalg.
            ''' </summary>
            Dim EndAus_s_special_faltenbalg As Integer ' no   ' 0 = enthalten keine oder standart ungleich 0 = gewählter sonderdruck
            '***** UNICODE-Variablen *****

            Dim EndAus_s_mat_code_Unicode() As Byte
            Dim EndAus_s_mat_code_text_Unicode() As Byte
            Dim EndAus_s_mat_body_Unicode() As Byte
            Dim EndAus_s_mat_bonnet_Unicode() As Byte
            Dim EndAus_s_mat_nozzle_Unicode() As Byte
            Dim EndAus_s_mat_disc_Unicode() As Byte
            Dim EndAus_s_mat_bellows_Unicode() As Byte
            Dim EndAus_s_mat_spring_Unicode() As Byte

        '***** TEXT -Variablen *****

        Dim EndAus_sdin_mat_code As String               '(4) 
            ''' <summary>
            ''' The sdin_ set repeats the s_ set with the same eight Strings and one Integer, so
            ''' Initialize gives its buffers the same sizes.
            ''' </summary>
            Dim EndAus_sdin_mat_code_text As String             '(160)
            Dim EndAus_sdin_mat_body As String
            Dim EndAus_sdin_mat_bonnet As String
            Dim EndAus_sdin_mat_nozzle As String
            Dim EndAus_sdin_mat_disc As String
            Dim EndAus_sdin_mat_bellows As String

        Dim EndAus_sdin_mat_spring As String
            Dim EndAus_sdin_special_faltenbalg As Integer ' no   ' 0 = enthalten keine oder standart ungleich 0 = gewählter sonderdruck

        '***** UNICODE-Variablen *****

        Dim EndAus_sdin_mat_code_Unicode() As Byte
            Dim EndAus_sdin_mat_code_text_Unicode() As Byte
            Dim EndAus_sdin_mat_body_Unicode() As Byte
            Dim EndAus_sdin_mat_bonnet_Unicode() As Byte
            Dim EndAus_sdin_mat_nozzle_Unicode() As Byte
            Dim EndAus_sdin_mat_disc_Unicode() As Byte
            Dim EndAus_sdin_mat_bellows_Unicode() As Byte
            Dim EndAus_sdin_mat_spring_Unicode() As Byte

        '** zubehöre
        Dim EndAus_ZubehoerNummer1 As String
            Dim EndAus_ZubehoerNummer2 As String
            Dim EndAus_ZubehoerNummer3 As String
        Dim EndAus_ZubehoerNummer4 As String
            Dim EndAus_ZubehoerNummer5 As String
            Dim EndAus_ZubehoerNummer6 As String
            Dim EndAus_ZubehoerNummer7 As String
            Dim EndAus_ZubehoerNummer8 As String

        ''' <summary>
        ''' Each of the four material sets also has eight Sonderheit Strings, eight iSonderheit
        ''' Integers and eight Sonderheit byte buffers. Initialize sizes every Sonderheit buffer to
        ''' 161 bytes. Slot n of the String, the Integer and the buffer belong together only through
        ''' the number in their names.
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

        '** zubehöre Ende

        '****************************************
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
        ' *****************************************************************
        ' *** ende der form_BaustoffDIN und CODE
        ' *****************************************************************
        ' *****************************************************************
        ' *** Neue form_BaustoffVSE (Seite 15) 
        ' *****************************************************************
            '***** Sonderheitsnummerierung *****       
        Dim EndAus_vse_Sonderheit1 As String
            Dim EndAus_vse_Sonderheit2 As String
            Dim EndAus_vse_Sonderheit3 As String
            Dim EndAus_vse_Sonderheit4 As String
            Dim EndAus_vse_Sonderheit5 As String
            Dim EndAus_vse_Sonderheit6 As String
            Dim EndAus_vse_Sonderheit7 As String
            Dim EndAus_vse_Sonderheit8 As String
            ' *** hinzugefügt aus GalvotecMatCalc 2015
            Dim EndAus_vse_iSonderheit1 As Integer
            Dim EndAus_vse_iSonderheit2 As Integer
            Dim EndAus_vse_iSonderheit3 As Integer
            Dim EndAus_vse_iSonderheit4 As Integer
            Dim EndAus_vse_iSonderheit5 As Integer
            Dim EndAus_vse_iSonderheit6 As Integer
            Dim EndAus_vse_iSonderheit7 As Integer
            Dim EndAus_vse_iSonderheit8 As Integer

        '***** UNICODE-Variablen ***** 

        Dim EndAus_vse_Sonderheit1_Unicode() As Byte
            Dim EndAus_vse_Sonderheit2_Unicode() As Byte
            Dim EndAus_vse_Sonderheit3_Unicode() As Byte
            Dim EndAus_vse_Sonderheit4_Unicode() As Byte
            Dim EndAus_vse_Sonderheit5_Unicode() As Byte
            Dim EndAus_vse_Sonderheit6_Unicode() As Byte
            Dim EndAus_vse_Sonderheit7_Unicode() As Byte
            Dim EndAus_vse_Sonderheit8_Unicode() As Byte

        '***** TEXT-Variablen ***** 
        ' *** hinzugefügt aus GalvotecMatCalc 2015

        Dim EndAus_vse_mat_code As String              '(4) 
            Dim EndAus_vse_mat_code_text As String             '(160)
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

        '***** UNICODE-Variablen ***** 

        Dim EndAus_vse_mat_code_Unicode() As Byte
            Dim EndAus_vse_mat_code_text_Unicode() As Byte
            ' *** 5 x 80 inkl. Feld selbst aber nur 4 mal erlaubt ??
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

            Dim EndAus_vse_special_faltenbalg As Integer
            Dim EndAus_vse_special_mat_faltenbalg As String
            ' *** ende der form_BaustoffVSE 
        ' *****************************************************************

        Dim EndAus_MatcodeEingabe As Integer
        Dim EndAus_MatcodeMark As Integer

        ' *** *** End *** ***
        ' *** Seite Stoff - Baustoff Auswahl  Ende ***

        ' *** *** End *** ***
        ' *** Seite 10 Formel  ***

        '**** Var nur für den Warnmeldungsausdruck
        Dim EndAus_pa_berechnet As Single
        Dim EndAus_te_berechnet As Single
        Dim EndAus_blowdown As Single
        Dim EndAus_SpezialVentilAktiviert As Integer
        Dim EndAus_SpezialVentilMatZube As Integer
        Dim EndAus_MatcodeMeld As Integer
        ' *** *** End *** ***
        ' *** Seite 10 Formel Ende ***

        '***** TEXT-Variablen *****
        '*** Sonderheit as String varible
        ' * Varible als Unicode definiert

        ' ********************************************************************************************************
        ' *** *** form 9 *** *** Neu form9 eingefügt (Seite 9 = T5 Index) End Auslegung für Gaszuschlag ***  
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
        Dim form9_lwaa As Single
        Dim form9_lpaa As Single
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
        Dim form9_lp30 As Single
        Dim form9_lp1 As Single
        Dim form9_druckverl_eintritt_b As Single
        Dim form9_druckverl_eintritt_p As Single
        Dim form9_teintritt_sattdampf As Single
        Dim form9_zeta_eintritt As Single
        Dim form9_zeta_austritt As Single
        Dim form9_ta As Single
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
        Dim form9_f650_bereich As String
        Dim form9_f650_formel89 As String

        Dim EndAus_sm_mat_code As String ' Materialcode - volle "1234" gibt nur nummer  wenn nicht mit 4 stellen "1234T" gibt code + sondercode
        Dim EndAus_sm_mat_code_text As String  ' Materialcode als volle nummer inkl. sonderbez. "DIN" gibt din / 1234 = gibt geräte-nr. / 1234/HT/F01 = geräteNr+sonderbez.
        Dim EndAus_sm_mat_body As String
        Dim EndAus_sm_mat_bonnet As String
        Dim EndAus_sm_mat_nozzle As String
        Dim EndAus_sm_mat_disc As String
        Dim EndAus_sm_mat_bellows As String
        Dim EndAus_sm_mat_spring As String
        '*** hinzugefügt aus GalvotecMatCalc 2015
        Dim EndAus_sm_mat_eflange As String
        Dim EndAus_sm_mat_egew As String
        Dim EndAus_sm_mat_aflange As String
        Dim EndAus_sm_mat_agew As String
        '***** UNICODE-Variablen ***** 
        Dim EndAus_sm_mat_code_Unicode() As Byte
        Dim EndAus_sm_mat_code_text_Unicode() As Byte
        Dim EndAus_sm_mat_body_Unicode() As Byte
        Dim EndAus_sm_mat_bonnet_Unicode() As Byte
        Dim EndAus_sm_mat_nozzle_Unicode() As Byte
        Dim EndAus_sm_mat_disc_Unicode() As Byte
        Dim EndAus_sm_mat_bellows_Unicode() As Byte
        Dim EndAus_sm_mat_spring_Unicode() As Byte
        '*** hinzugefügt aus GalvotecMatCalc 2015am 15.April
        Dim EndAus_sm_mat_eflange_Unicode() As Byte
        Dim EndAus_sm_mat_egew_Unicode() As Byte
        Dim EndAus_sm_mat_aflange_Unicode() As Byte
        Dim EndAus_sm_mat_agew_Unicode() As Byte
        '*** hinzugefügt aus GalvotecMatCalc 2015am 15.April
        Dim EndAus_sm_special_faltenbalg As Integer ' no   ' 0 = enthalten keine oder standart ungleich 0 = gewählter sonderdruck


        '***** Sonderheitsnummerierung *****       
        Dim EndAus_sm_Sonderheit1 As String
        Dim EndAus_sm_Sonderheit2 As String
        Dim EndAus_sm_Sonderheit3 As String
            Dim EndAus_sm_Sonderheit4 As String
            Dim EndAus_sm_Sonderheit5 As String
            Dim EndAus_sm_Sonderheit6 As String
            Dim EndAus_sm_Sonderheit7 As String
        Dim EndAus_sm_Sonderheit8 As String 'V7.P.0100.00 / neueres Program.(über 4.2aj) !!!!!   
        ' *** hinzugefügt aus GalvotecMatCalc 2015
        Dim EndAus_sm_iSonderheit1 As Integer
            Dim EndAus_sm_iSonderheit2 As Integer
            Dim EndAus_sm_iSonderheit3 As Integer
            Dim EndAus_sm_iSonderheit4 As Integer
            Dim EndAus_sm_iSonderheit5 As Integer
            Dim EndAus_sm_iSonderheit6 As Integer
            Dim EndAus_sm_iSonderheit7 As Integer
        Dim EndAus_sm_iSonderheit8 As Integer       'V7.P.0100.00 / neueres Program.(über 4.2aj) !!!!!  
        '***** UNICODE-Variablen ***** 
        Dim EndAus_sm_Sonderheit1_Unicode() As Byte
            Dim EndAus_sm_Sonderheit2_Unicode() As Byte
            Dim EndAus_sm_Sonderheit3_Unicode() As Byte
            Dim EndAus_sm_Sonderheit4_Unicode() As Byte
            Dim EndAus_sm_Sonderheit5_Unicode() As Byte
            Dim EndAus_sm_Sonderheit6_Unicode() As Byte
            Dim EndAus_sm_Sonderheit7_Unicode() As Byte
        Dim EndAus_sm_Sonderheit8_Unicode() As Byte 'V7.P.0100.00 / neueres Program.(über 4.2aj) !!!!! 

        ''' <summary>
        ''' Initialize gives form21_unit only 4 elements (upper bound 3) but form21_werte1 14.
        ''' Unlike the form3_ to form6_ pairs, an index from 4 to 13 is valid in werte1 and out of
        ''' range in unit.
        ''' </summary>
        Dim form21_unit() As Integer
            Dim form21_stutzeneintritt As Integer
            Dim form21_werte1() As Single

        ''' <summary>
        ''' form27_werte1 gets only four elements, indices 0 to 3, and there is no form27_unit
        ''' field.
        ''' </summary>
        Dim form27_werte1() As Single
            Dim form27_qmerfblock As Single
            Dim form27_qverfblock As Single

            ''' <summary>
            ''' These three Singles hold one setting and its lower and upper bound. The record does
            ''' not clamp HubblockInMM into that range.
            ''' </summary>
            Dim form27_HubblockInMM As Single
            Dim form27_HubblockInMM_Min As Single
            Dim form27_HubblockInMM_Max As Single

            Dim form27_m_oder_v As Integer
            Dim form27_qm_oder_hub As Integer

            ''' <summary>
            ''' form27_ is a third result set with the same field names as form9_, from
            ''' rechn_massenstrom_norm to f650_formel89, in the same order. Because the order
            ''' matches, a copy between form9_ and form27_ can pair the fields line by line.
            ''' </summary>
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

            Dim form27_lwaa As Single
            Dim form27_lpaa As Single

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
            Dim form27_lp30 As Single
            Dim form27_lp1 As Single

            Dim form27_druckverl_eintritt_b As Single
            Dim form27_druckverl_eintritt_p As Single
            Dim form27_teintritt_sattdampf As Single
            Dim form27_zeta_eintritt As Single
            Dim form27_zeta_austritt As Single
            Dim form27_ta As Single

            '   Liste der formeln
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
        Dim form27_f650_bereich As String
            Dim form27_f650_formel89 As String

        ''' <summary>
        ''' form28_unit and form28_werte1 get 14 elements each, like the form3_ to form6_ pairs.
        ''' </summary>
        Dim form28_unit() As Integer
            Dim form28_werte1() As Single

        Dim form28_bmethode As Integer   ' so berechnen wird wenn mach - 0=qm  1=v 2=qm_VentilMap  3=v_VentilMap   4=hub   / 0=qm 1=v 2=hub
        Dim form28_bmethodewas As Integer ' was soll berechnet werden        
        ' *** *** End *** ***
        ' *** *** Stutzenbelastung Ende ***

        'CV1 bis V6 Abmasse Module1 / for Frame Berechnung alltogether

        ' *****************************************
        ' *** Stutzenpositionierung
        ' *****************************************

        ' ** TEXT diesmal für alles drumherum.
        Dim SP_Massbild As String
        ''' <summary>
        ''' Most SP_ Strings here have a byte buffer declared in the same order below; SP_Massbild
        ''' has none. Initialize gives these buffers 11 bytes, except SP_VentilPN with 9, the two DN
        ''' buffers with 21 and the two thread-text buffers with 101.
        ''' </summary>
        Dim SP_VentilMenge As String
        Dim SP_VentilSerie As String
        Dim SP_VentilHaube As String
        Dim SP_StellringGewaehlt As String
        Dim SP_VentilDS As String
        Dim SP_VentilPN As String
        Dim SP_VentilClass_E As String
        Dim SP_VentilSKB As String
        Dim SP_VentilDNE As String
        Dim SP_VentilDNA As String
        Dim SP_GewindeTextEintritt As String
        Dim SP_GewindeTextAustritt As String
        Dim SP_Seat As String
        Dim SP_Cap As String
        Dim SP_FlangeE As String
        '*** UNICODE ***
        Dim SP_VentilMenge_Unicode() As Byte
        Dim SP_VentilSerie_Unicode() As Byte
        Dim SP_VentilHaube_Unicode() As Byte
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


        ' *** die Body-/Austriktvariablen speichern und später den abmessungen / bzw.szich zuweisen  ***
        ' altes Ventil Body B und Austritt , wird als Abmasse B und Abmasse C abgespeichert

        ' *** geänderte abmasse_0 bis abmasse_6 und Konstruktionsänderung am 17.5.12 wegen neuer PDS
        ' ** sollte das kleine a = e , kein kleines abmasse_1_a / abmasse_6_e / sondern V1 bis V6 genommen werden .... irgendwann mal überdenken
        ' ** zur vereinfachung der Variablen namen und um code zeilen zu sparen ...

        Dim SP_Abmasse_A_inch As String
        Dim SP_Abmasse_B_inch As String
        Dim SP_Abmasse_C_inch As String
        Dim SP_Abmasse_S_inch As String

        ' infor gewicht Gewicht = body + bonnet + acht muter - nur externe 8 mutter!
        Dim SP_Abmasse_Gewicht_Lbs As String

        ' unicode
        Dim SP_Abmasse_A_inch_Unicode() As Byte
        Dim SP_Abmasse_B_inch_Unicode() As Byte
        Dim SP_Abmasse_C_inch_Unicode() As Byte
        Dim SP_Abmasse_S_inch_Unicode() As Byte

        ' infor gewicht Gewicht = body + bonnet + acht muter - nur externe 8 mutter!
        Dim SP_Abmasse_Gewicht_Lbs_Unicode() As Byte

        ' infor metric
        Dim SP_Abmasse_A_mm As String
        Dim SP_Abmasse_B_mm As String
        Dim SP_Abmasse_C_mm As String
        Dim SP_Abmasse_S_mm As String

        ' infor gewicht Gewicht = body + bonnet + acht muter - nur externe 8 mutter!
        Dim SP_Abmasse_Gewicht_kg As String

        ' unicode
        Dim SP_Abmasse_A_mm_Unicode() As Byte
        Dim SP_Abmasse_B_mm_Unicode() As Byte
        Dim SP_Abmasse_C_mm_Unicode() As Byte
        Dim SP_Abmasse_S_mm_Unicode() As Byte

        ' infor gewicht Gewicht = body + bonnet + acht muter - nur externe 8 mutter!
        Dim SP_Abmasse_Gewicht_kg_Unicode() As Byte


        'new abmasse 0 bis 6 für f43** am 8.7.13
        ' *** neue abmasse_0 bis 6 am 17.5.12 & Konstruktionsänderung wegen neuer PDS
        ' metric / unicode
        Dim SP_Abmasse_v_0_mm As String
        ''' <summary>
        ''' Twelve dimension Strings and twelve 21-byte buffers follow, in matching order. They
        ''' carry the suffixes of the numeric Geometrie_v_ fields plus a mass, but as text, so
        ''' nothing keeps them equal to those Singles.
        ''' </summary>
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


        ' *** Anschluss 1 --- != gesamt-Anschlussart.
        ' Anschlussart Eintritt ' metrisch/zoll/ausbau/ohne für Sonderausdruck
        Dim SP_Anschluss_E_Anschlussart As String
        ''' <summary>
        ''' The _E_ and _A_ groups each have the same four Strings and four buffers. Initialize
        ''' sizes all eight buffers to 61 bytes.
        ''' </summary>
        Dim SP_Anschluss_E_Nennweite As String
        Dim SP_Anschluss_E_Class As String
        Dim SP_Anschluss_E_Flanschausfuehrung As String
        Dim SP_Anschluss_E_Anschlussart_Unicode() As Byte
        Dim SP_Anschluss_E_Nennweite_Unicode() As Byte
        Dim SP_Anschluss_E_Class_Unicode() As Byte
        Dim SP_Anschluss_E_Flanschausfuehrung_Unicode() As Byte
        ' *** Anschluss 2 --- != gesamt-Anschlussart
        ' Anschlussart Austritt ' metrisch/zoll/ausbau/ohne für Sonderausdruck
        Dim SP_Anschluss_A_Anschlussart As String
        Dim SP_Anschluss_A_Nennweite As String
        Dim SP_Anschluss_A_Class As String
        Dim SP_Anschluss_A_Flanschausfuehrung As String
        Dim SP_Anschluss_A_Anschlussart_Unicode() As Byte
        Dim SP_Anschluss_A_Nennweite_Unicode() As Byte
        Dim SP_Anschluss_A_Class_Unicode() As Byte
        Dim SP_Anschluss_A_Flanschausfuehrung_Unicode() As Byte


        ' *** Konstruktion 1 ***
        ' SKB Variable
        Dim SP_Konstruktion_SKB As String
        ' Faltenbalg Variable
        Dim SP_Konstruktion_Faltenbalg As String
        ' Kappen variable von A21800A003 und A12 , ' z.b. workinger und normal genannt
        Dim SP_Konstruktion_Kappe As String
        ' Kappen variable von A21800A003 und A12 , ' z.b. VSR29, VSR41 oder VRM / VBS50-NE        
        Dim SP_Konstruktion_Sitz As String

        ' Unicode
        Dim SP_Konstruktion_SKB_Unicode() As Byte
        ''' <summary>
        ''' Initialize gives all four Konstruktion buffers 101 bytes each.
        ''' </summary>
        Dim SP_Konstruktion_Faltenbalg_Unicode() As Byte
        Dim SP_Konstruktion_Kappe_Unicode() As Byte
        Dim SP_Konstruktion_Sitz_Unicode() As Byte


        ' *** neu am 9.3.2010 / für Baureihe und bezeichnung, dn und class in EndAusformular Ausgabe ***
        Dim SP_VentilBezEndauslegung As String   ' String(255)
        ''' <summary>
        ''' At 301 bytes, this is the largest SP_ buffer that Initialize allocates.
        ''' </summary>
        Dim SP_VentilBezEndauslegung_Unicode() As Byte


        ' *** -- Ende des Problems - neue 250 Variablen -- ******
        ' *****************************************************************
        ' **************** Variablen schnell auf neuste version heben *****
        ' *****************************************************************
        ' 4.2l am 14.4.2011   
        ' **************************************************************** 
            ' Single Dummy to add additionally
        Dim SingleDummy000 As Single
            ''' <summary>
            ''' SingleDummy000 to SingleDummy100 are 101 spare Singles. Initialize does not touch
            ''' them, so they read 0 until code assigns them, and giving one a meaning keeps the
            ''' field count and order unchanged.
            ''' </summary>
            Dim SingleDummy001 As Single
            Dim SingleDummy002 As Single
            Dim SingleDummy003 As Single
            Dim SingleDummy004 As Single
            Dim SingleDummy005 As Single
            Dim SingleDummy006 As Single
            Dim SingleDummy007 As Single
            Dim SingleDummy008 As Single
            Dim SingleDummy009 As Single
            Dim SingleDummy010 As Single
            Dim SingleDummy011 As Single
            Dim SingleDummy012 As Single
            Dim SingleDummy013 As Single
            Dim SingleDummy014 As Single
            Dim SingleDummy015 As Single
            Dim SingleDummy016 As Single
            Dim SingleDummy017 As Single
            Dim SingleDummy018 As Single
            Dim SingleDummy019 As Single
            Dim SingleDummy020 As Single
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
        ' *****************************************************************
        ' ********************** Variablen für spätere versionen **********
        ' *****************************************************************
            ' added Integer Dummy
        ' hinzugefügt am 26.9.12 i10 bis i14 als wasserdampf
        Dim IntegerDummy000 As Integer
            ''' <summary>
            ''' IntegerDummy000 to IntegerDummy100 are 101 spare Integers, all 0 in a new record and
            ''' left alone by Initialize.
            ''' </summary>
            Dim IntegerDummy001 As Integer
            Dim IntegerDummy002 As Integer
            Dim IntegerDummy003 As Integer
            Dim IntegerDummy004 As Integer
            Dim IntegerDummy005 As Integer
            Dim IntegerDummy006 As Integer
            Dim IntegerDummy007 As Integer
            Dim IntegerDummy008 As Integer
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

            ' added zu 3.96ai (VSE) am 27.4.11
            Dim StringDummy000 As String
            ''' <summary>
            ''' StringDummy000 to StringDummy100 are 101 spare Strings. Each is Nothing until
            ''' assigned, and none has a byte buffer.
            ''' </summary>
            Dim StringDummy001 As String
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
        ' *** aber ist der bei neuer version nich weg  jetzt
        ' *** ende

        Public Sub Initialize()

            ' Initialize allocates each array field of the structure at a fixed size. ReDim x(n)
            ' creates n + 1 zero-filled elements, indices 0 to n, so AusgabeUnit holds 52 Singles.
            ' ReDim without Preserve discards old contents, so calling this after data was loaded
            ' or copied in wipes every buffer and list, while Strings, Integers and Singles stay
            ' as they were. Call it as bauV1.Initialize() on the module field; called on a copy,
            ' only the copy gets the arrays.
            ReDim AusgabeUnit(51)

            ' Eleven project buffers at 161 bytes each come to 1771 bytes together.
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
            ' Eight remark buffers at 321 bytes each come to 2568 bytes.
            ReDim form1_Bemerkung1_Unicode(320)
            ReDim form1_Bemerkung2_Unicode(320)
            ReDim form1_Bemerkung3_Unicode(320)
            ReDim form1_Bemerkung4_Unicode(320)
            ReDim form1_Bemerkung5_Unicode(320)
            ReDim form1_Bemerkung6_Unicode(320)
            ReDim form1_Bemerkung7_Unicode(320)
            ReDim form1_Bemerkung8_Unicode(320)
            ' ModulBezeichnungUnicode gets 161 bytes and ModulBezeichnungAlleUnicode 3201.
            ReDim ModulBezeichnungUnicode(160)
            ReDim ModulBezeichnungAlleUnicode(3200)
            ' For the s_ set: 5 bytes for the code, 161 for code_text and 81 for each of six
            ' parts, 5 + 161 + 6 × 81 = 652 bytes in all.
            ReDim EndAus_s_mat_code_Unicode(4)
            ReDim EndAus_s_mat_code_text_Unicode(160)
            ReDim EndAus_s_mat_body_Unicode(80)
            ReDim EndAus_s_mat_bonnet_Unicode(80)
            ReDim EndAus_s_mat_nozzle_Unicode(80)
            ReDim EndAus_s_mat_disc_Unicode(80)
            ReDim EndAus_s_mat_bellows_Unicode(80)
            ReDim EndAus_s_mat_spring_Unicode(80)

            ' Eight Sonderheit buffers at 161 bytes each come to 1288 bytes per set, and the same
            ' applies to sdin_, vse_ and sm_ below.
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

            ' The vse_ set has ten part buffers, so it totals 5 + 161 + 10 × 81 = 976 bytes.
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

            ' The sm_ set matches vse_ at 976 bytes.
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

            ReDim EndAus_sm_Sonderheit1_Unicode(160)
            ReDim EndAus_sm_Sonderheit2_Unicode(160)
            ReDim EndAus_sm_Sonderheit3_Unicode(160)
            ReDim EndAus_sm_Sonderheit4_Unicode(160)
            ReDim EndAus_sm_Sonderheit5_Unicode(160)
            ReDim EndAus_sm_Sonderheit6_Unicode(160)
            ReDim EndAus_sm_Sonderheit7_Unicode(160)
            ReDim EndAus_sm_Sonderheit8_Unicode(160)

            ' SP_VentilPN, with upper bound 8, is the only buffer here with 9 bytes. The others
            ' have 11, 21 or 101.
            ReDim SP_VentilMenge_Unicode(10)
            ReDim SP_VentilSerie_Unicode(10)
            ReDim SP_VentilHaube_Unicode(10)
            ReDim SP_StellringGewaehlt_Unicode(10)
            ReDim SP_VentilDS_Unicode(10)
            ReDim SP_VentilPN_Unicode(8)
            ReDim SP_VentilClass_E_Unicode(10)
            ReDim SP_VentilSKB_Unicode(10)
            ReDim SP_VentilDNE_Unicode(20)
            ReDim SP_VentilDNA_Unicode(20)
            ReDim SP_GewindeTextEintritt_Unicode(100)
            ReDim SP_GewindeTextAustritt_Unicode(100)
            ReDim SP_Seat_Unicode(10)
            ReDim SP_Cap_Unicode(10)
            ReDim SP_FlangeE_Unicode(10)

            ' All ten inch and millimetre dimension buffers use upper bound 20, which gives 21
            ' bytes each.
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

            ' All eight connection buffers use upper bound 60, which gives 61 bytes each.
            ReDim SP_Anschluss_E_Anschlussart_Unicode(60)
            ReDim SP_Anschluss_E_Nennweite_Unicode(60)
            ReDim SP_Anschluss_E_Class_Unicode(60)
            ReDim SP_Anschluss_E_Flanschausfuehrung_Unicode(60)
            ReDim SP_Anschluss_A_Anschlussart_Unicode(60)
            ReDim SP_Anschluss_A_Nennweite_Unicode(60)
            ReDim SP_Anschluss_A_Class_Unicode(60)
            ReDim SP_Anschluss_A_Flanschausfuehrung_Unicode(60)
            ' Each construction buffer gets 101 bytes.
            ReDim SP_Konstruktion_SKB_Unicode(100)
            ReDim SP_Konstruktion_Faltenbalg_Unicode(100)
            ReDim SP_Konstruktion_Kappe_Unicode(100)
            ReDim SP_Konstruktion_Sitz_Unicode(100)
            ReDim SP_VentilBezEndauslegung_Unicode(300)

            ' The twelve SP_Abmasse_v_ buffers each get 21 bytes, the same as the older dimension
            ' buffers above.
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

            ' Both form2_ text buffers get 321 bytes, the same as the form1 remark buffers.
            ReDim form2_QSTypBezeichnungUnicode(320)
            ReDim form2_QSFabrikatUnicode(320)

            ' form3_ gets a 161-byte medium buffer plus two 14-element arrays, and form4_ to
            ' form6_ below use the same array size.
            ReDim form3_MediumUnicode(160)
            ReDim form3_unit(13)
            ReDim form3_werte1(13)

            ReDim form4_unit(13)
            ReDim form4_werte1(13)

            ReDim form5_unit(13)
            ReDim form5_werte1(13)

            ReDim form6_MediumUnicode(160)
            ReDim form6_unit(13)
            ReDim form6_werte1(13)

            ' Here the unit array gets upper bound 3 (4 elements) while the value array gets 13
            ' (14 elements).
            ReDim form21_unit(3)
            ReDim form21_werte1(13)

            ' form27_ has a single four-element Single array and no unit array.
            ReDim form27_werte1(3)

            ' form28_ returns to the 14 + 14 pattern of form3_ to form6_.
            ReDim form28_unit(13)
            ReDim form28_werte1(13)

        End Sub
    End Structure

End Module
